' Written from frmTDSChart.designer.vb's fields (its designer holds no InitializeComponent): the
' rate chart window - option buttons on top, one grid per chart, the one chosen shown in the rest.
Partial Class frmTDSChart

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel With {.Name = "Panel1", .Dock = DockStyle.Top, .Height = 64}
        Me.Panel2 = New System.Windows.Forms.Panel With {.Name = "Panel2", .Dock = DockStyle.Bottom, .Height = 40}
        Me.Label1 = New System.Windows.Forms.Label With {.Name = "Label1", .Text = "TDS / TCS Rate Chart", .Location = New Point(8, 6), .AutoSize = True}
        Me.Label2 = New System.Windows.Forms.Label With {.Name = "Label2", .Location = New Point(8, 40), .AutoSize = True}
        Me.Label3 = New System.Windows.Forms.Label With {.Name = "Label3", .Location = New Point(600, 6), .AutoSize = True}
        Me.radSalary = New System.Windows.Forms.RadioButton With {.Name = "radSalary", .Text = "Salary", .Location = New Point(180, 4), .AutoSize = True}
        Me.radNonSalary = New System.Windows.Forms.RadioButton With {.Name = "radNonSalary", .Text = "Non Salary", .Location = New Point(260, 4), .AutoSize = True}
        Me.radTCS = New System.Windows.Forms.RadioButton With {.Name = "radTCS", .Text = "TCS", .Location = New Point(360, 4), .AutoSize = True}
        Me.radDueDate = New System.Windows.Forms.RadioButton With {.Name = "radDueDate", .Text = "Due Dates", .Location = New Point(430, 4), .AutoSize = True}
        Me.radNewTDS = New System.Windows.Forms.RadioButton With {.Name = "radNewTDS", .Text = "Proposed TDS Rates", .Location = New Point(520, 4), .AutoSize = True}
        Me.btnPreview = New System.Windows.Forms.Button With {.Name = "btnPreview", .Text = "Preview", .Location = New Point(8, 8), .Size = New Size(100, 26)}
        Me.btnExportCertificate = New System.Windows.Forms.Button With {.Name = "btnExportCertificate", .Text = "Export", .Location = New Point(116, 8), .Size = New Size(100, 26)}
        Me.btnClose = New System.Windows.Forms.Button With {.Name = "btnClose", .Text = "Close", .Location = New Point(224, 8), .Size = New Size(100, 26)}
        Me.Panel1.Controls.AddRange(New Control() {Me.Label1, Me.Label2, Me.Label3, Me.radSalary, Me.radNonSalary, Me.radTCS, Me.radDueDate, Me.radNewTDS})
        Me.Panel2.Controls.AddRange(New Control() {Me.btnPreview, Me.btnExportCertificate, Me.btnClose})
        Me.sprSalary = NewGrid("sprSalary", Me.sprSalary_Sheet1)
        Me.sprSalaryFY18 = NewGrid("sprSalaryFY18", Me.sprSalaryFY18_Sheet1)
        Me.sprNonSalary = NewGrid("sprNonSalary", Me.sprNonSalary_Sheet1)
        Me.sprNonSalaryFY18 = NewGrid("sprNonSalaryFY18", Me.sprNonSalaryFY18_Sheet1)
        Me.sprTCS = NewGrid("sprTCS", Me.sprTCS_Sheet1)
        Me.sprTCSFY18 = NewGrid("sprTCSFY18", Me.sprTCSFY18_Sheet1)
        Me.sprDueDateChart = NewGrid("sprDueDateChart", Me.sprDueDateChart_Sheet1)
        Me.sprproposedTDSRate = NewGrid("sprproposedTDSRate", Me.sprproposedTDSRate_Sheet1)
        Me.Controls.AddRange(New Control() {Me.sprSalary, Me.sprSalaryFY18, Me.sprNonSalary, Me.sprNonSalaryFY18, Me.sprTCS, Me.sprTCSFY18, Me.sprDueDateChart, Me.sprproposedTDSRate, Me.Panel2, Me.Panel1})
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Name = "frmTDSChart"
        Me.Text = "TDS Rate Chart"
    End Sub

    ''' <summary>
    ''' Every grid starts hidden and fills whatever space the docked panels leave, so a grid shown
    ''' later takes that area.
    ''' </summary>
    Private Function NewGrid(ByVal strName As String, ByRef sheet As FarPoint.Win.Spread.SheetView) As FarPoint.Win.Spread.FpSpread
        Dim spr As New FarPoint.Win.Spread.FpSpread With {.Name = strName, .Dock = DockStyle.Fill, .Visible = False}
        ' ByRef gives the caller's sheet field the same SheetView that this grid holds.
        sheet = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        spr.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {sheet})
        Return spr
    End Function
End Class
