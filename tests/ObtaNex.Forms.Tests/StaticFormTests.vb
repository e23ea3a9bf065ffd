' The static income-tax forms (10A ... 64B, AIN, 27C, 28A) share one path: opened from the
' Forms / Other TDS Form menus, saved where they keep data, and previewed through the report
' stand-in. One test goes through that path for forms its openers reach in their different ways
' (default instance, new instance, With block).
Public Class StaticFormTests

    Private Shared ReadOnly Forms As String(,) = {
        {"Form10AToolStripMenuItem7_Click", "frmForm10A"},
        {"Form27CToolStripMenuItem_Click", "frmForm27C"},
        {"FormNo28AToolStripMenuItem_Click", "frmForm28A"},
        {"Form64BToolStripMenu_Click", "frmForm64B"},
        {"AINApplicationToolStripMenuItem7_Click", "frmFormAIN"}}

    <Fact>
    Public Sub StaticForms_AreSavedAndPreviewed()
        For i = 0 To Forms.GetUpperBound(0)
            Dim form = Forms(i, 1)
            Dim f = OpenByMenu(Forms(i, 0), form)
            Ui.Run(Sub()
                       If Field(Of Object)(f, "btnSave") IsNot Nothing Then Press(f, "btnSave")
                       Press(f, "btnPreview")
                   End Sub)
            Assert.True(OpenForm("frmPreview") IsNot Nothing, form & ": no preview; messages: " & String.Join(" | ", Ui.Messages))
            Assert.False(Ui.Messages.Any(Function(m) m.StartsWith("Error")), form & ": " & String.Join(" | ", Ui.Messages))
            CloseForm("frmPreview")
            CloseForm(form)
        Next
    End Sub

    ' On a freshly opened Form 27C a declaration saved twice stays one row.
    <Fact>
    Public Sub Form27C_SavedTwice_IsOneRow()
        Dim buyer = "BUYER " & DateTime.Now.Ticks
        Dim f = OpenByMenu("Form27CToolStripMenuItem_Click", "frmForm27C")
        Ui.Run(Sub()
                   SetText(f, "txtBuyerName", buyer)
                   Press(f, "btnSave")
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal(1, CInt(Sql("Select Count(*) From TDS_Form27C Where txtBuyerName='" & buyer & "'")))
        CloseForm("frmForm27C")
    End Sub

    ' Form 29B reopened shows the signing accountant saved before, so saving it again keeps him.
    <Fact>
    Public Sub Form29B_KeepsTheSignedAccountantWhenSavedAgain()
        Dim no = TheAssessee()
        Dim accountant = "CA " & DateTime.Now.Ticks
        Dim f = OpenByMenu("Form29BToolStripMenuItem_Click", "frmForm29B")
        Ui.Run(Sub()
                   SetText(f, "cmbName", accountant)
                   Press(f, "btnSave")
               End Sub)
        CloseForm("frmForm29B")
        f = OpenByMenu("Form29BToolStripMenuItem_Click", "frmForm29B")
        Ui.Run(Sub() Press(f, "btnSave"))
        Assert.Equal(accountant, CStr(Sql("Select cmbName From TDS_Form29B Where AssesseeNo=" & no)))
        CloseForm("frmForm29B")
    End Sub

    <Fact>
    Public Sub Form36Old_OpensInsideTheMainWindowAndSaves()
        Dim no = TheAssessee()
        Dim appeal = "ITA " & DateTime.Now.Ticks
        Dim f = OpenByMenu("Form36ToolStripMenuItem_Click", "frmForm36")
        Ui.Run(Sub()
                   SetText(f, "txtAppealNo", appeal)
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal({"Data Saved Successfully"}, Ui.Messages)
        Assert.Equal(no, CStr(Sql("Select AssesseeNo From TDS_Form36 Where AppealNo='" & appeal & "'")))
        Assert.True(Ui.Run(Function() f.MdiParent Is DefaultForm("MDIParent1")))
        CloseForm("frmForm36")
    End Sub

    ' The accountant's name typed in the Form 10CCC name list is the one saved.
    <Fact>
    Public Sub Form10CCC_NameInTheListIsSaved()
        Dim no = TheAssessee()
        Dim ca = "CA " & DateTime.Now.Ticks
        Dim f = OpenByMenu("Form10CCCToolStripMenuItem_Click", "frmForm10CCC")
        Ui.Run(Sub()
                   SetText(f, "cboCAName", ca)
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal({"Data Saved Successfully"}, Ui.Messages)
        Assert.Equal(ca, CStr(Sql("Select CAName From TDS_Form10CCC Where AssesseeNo=" & no)))
        CloseForm("frmForm10CCC")
    End Sub

    ' Form 36 with the first state of its list picked saves that state's name as listed.
    <Fact>
    Public Sub Form36Old_FirstState_IsSavedAsItsName()
        TheAssessee()
        Dim appeal = "ITA " & DateTime.Now.Ticks
        Dim f = OpenByMenu("Form36ToolStripMenuItem_Click", "frmForm36")
        Ui.Run(Sub()
                   SetText(f, "txtAppealNo", appeal)
                   Field(Of ComboBox)(f, "cboState").SelectedIndex = 0
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal("ANDAMAN AND NICOBAR ISLANDS", CStr(Sql("Select State From TDS_Form36 Where AppealNo='" & appeal & "'")))
        CloseForm("frmForm36")
    End Sub

    ' Form 35 saved for two assessment years is previewed with the row of the year shown only.
    <Fact>
    Public Sub Form35_Preview_HasOnlyTheShownYearsRow()
        TheAssessee()
        Dim f = OpenByMenu("Form35ToolStripMenuItem_Click", "frmForm35")
        Ui.Run(Sub()
                   Dim ay = Field(Of ComboBox)(f, "cboAssessmentYear")
                   ay.SelectedIndex = 0
                   Press(f, "btnSave")
                   ay.SelectedIndex = 1
                   Press(f, "btnSave")
                   Press(f, "btnPreview")
               End Sub)
        Dim rpt = GetType(ObtaNex.MDIParent1).Assembly.GetType("ObtaNex.Report").GetField("ReportToView").GetValue(Nothing)
        Dim rows = CType(Field(Of Object)(rpt, "_tables"), List(Of DataTable)).Single().Rows.Cast(Of DataRow)()
        Assert.Equal({"2015-2016"}, rows.Select(Function(r) CStr(r("AY"))).ToArray())
        CloseForm("frmPreview")
        CloseForm("frmForm35")
    End Sub
End Class

' Form 61, the half-yearly statement of the Form 60 declarations received, from the Forms
' menu: saved for its half-year, shown again when reopened and previewed through its report.
Public Class Form61Tests
    <Fact>
    Public Sub Statement_IsSavedReloadedAndPreviewed()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form61ToolStripMenuItem10_Click", "frmForm61")
        Ui.Run(Sub()
                   Field(Of ComboBox)(f, "cboPeriod").SelectedIndex = 1
                   SetText(f, "txtNoOfDeclarations", "12")
                   SetText(f, "txtDesignation", "Branch Manager")
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal(12, CInt(Sql("Select NoOfDeclarations from TDS_Form61 where AssesseeNo=" & no & " and Period='October to March'")))
        CloseForm("frmForm61")
        f = OpenByMenu("Form61ToolStripMenuItem10_Click", "frmForm61")
        Ui.Run(Sub()
                   Field(Of ComboBox)(f, "cboPeriod").SelectedIndex = 1
                   Assert.Equal("Branch Manager", Field(Of Control)(f, "txtDesignation").Text)
                   Press(f, "btnPreview")
               End Sub)
        Assert.True(OpenForm("frmPreview") IsNot Nothing, "no preview; messages: " & String.Join(" | ", Ui.Messages))
        Assert.Equal("12", ReportText("txtNoOfDeclarations"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmPreview")
        CloseForm("frmForm61")
    End Sub
End Class

' The sheet-print settings of the TDS rate chart, from its Preview button.
Public Class SheetPrintSettingsTests
    ' Its Insert menu item on the preview sheet adds a row and no column.
    <Fact>
    Public Sub InsertOnThePreviewSheet_AddsARowOnly()
        Dim f = OpenByMenu("TDSRateChartToolStripMenuItem_Click", "frmTDSChart")
        Dim kept = Ui.DialogHandler
        Dim size As Integer() = Nothing
        Ui.DialogHandler = Function(d As Form)
                               If d.Name <> "frmSheetPrintSettings" Then Return kept(d)
                               Field(Of ToolStripMenuItem)(d, "InsertRowsToolStripMenuItem").PerformClick()
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(d, "sprPreview_Sheet1")
                               size = {sheet.RowCount, sheet.ColumnCount}
                               Press(d, "btnPrintCancel")
                               Return True
                           End Function
        Try
            Ui.Run(Sub() Press(f, "btnPreview"))
        Finally
            Ui.DialogHandler = kept
            CloseForm("frmTDSChart")
        End Try
        Assert.Equal({6, 1}, size)
    End Sub
End Class
