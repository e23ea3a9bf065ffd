' Builds one half-yearly statement for each assessee, year and half-year. The load event copies
' the name, TAN, year and a composed address from frmAssesseeIndex and makes sure the TDS_Form61
' table exists. It then selects the first period, so the period-change handler can read any saved
' row over those defaults. Saving and loading both go through Form61Adapter, which selects the
' rows matching lblAssesseeNo, lblFY and cboPeriod, so a save either updates that row or inserts a
' new one. Print and preview rebuild the shared ReportToView from the report file, fill its text
' objects from the controls and apply the left and top margins, storing the margins first if their
' boxes were edited.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient
' Form 61 stands nowhere in the code: written from its caller (MDIParent1's Form 61 menu item, which
' sets the assessee number, shows it and disables Save for read-only users) in the way of Form 60:
' the half-yearly statement of the declarations received in Form No. 60 (rule 114D), one per
' assessee, year and half-year, kept in TDS_Form61 and printed through the report Form61.rpt.
Public Class frmForm61

    ''' <summary>
    ''' Any edit of the margin boxes sets this flag, and load clears it after filling them, so
    ''' LoadReport61 stores margins only when they were changed after loading.
    ''' </summary>
    Dim blnMarginCHange As Boolean
    Private Sub frmForm61_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        Me.MdiParent = MDIParent1
        ' The year label is one of the three keys Form61Adapter filters on, along with the
        ' assessee number and the period.
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        txtName.Text = strAssesseeName
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        txtAdd.Text = ""
        ' Flat, premises and city are joined with ", " without doubling it. For example, flat
        ' "12", premises "Park View" and city "Pune" give "12, ", then "12, Park View", then an
        ' added ", " and finally "12, Park View, Pune". With premises blank, "12, " already ends
        ' with ", ", so the result is "12, Pune". With all three blank, only the city remains.
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtAdd.Text = txtAdd.Text & frmAssesseeIndex.txtFlat.Text & ", "
        End If
        txtAdd.Text = txtAdd.Text & frmAssesseeIndex.txtPremises.Text
        If txtAdd.Text <> "" AndAlso Not txtAdd.Text.EndsWith(", ") Then
            txtAdd.Text = txtAdd.Text & ", "
        End If
        txtAdd.Text = txtAdd.Text & frmAssesseeIndex.txtCity.Text
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        ' This default is kept as day-first text, is saved as that text in FormDate, and is
        ' replaced by the saved value when a row exists.
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        txtVarName.Text = strAssesseeName
        ' The table must stand before the saved statement of the first half-year is read.
        checkForm61()
        ' Changing the selection raises SelectedIndexChanged, which calls LoadForm61, so the saved
        ' values for the first period overwrite the defaults set above.
        cboPeriod.SelectedIndex = 0
        Dim L, t As Double
        ' L and t are read back after the call as the stored left and top margins for "Form61".
        GetMargin("Form61", L, t)
        txtLeft.Text = L
        txtTop.Text = t
        ' Filling the two margin boxes just raised their TextChanged handlers, which set the flag,
        ' so it is cleared here and loading alone never counts as an edit.
        blnMarginCHange = False
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm61 : frmForm61_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub checkForm61()
        On Error GoTo ErrHandler
        Dim Sql As String
        DataGateway.CheckDatabaseConnection()
        Dim tbl As String
        tbl = "TDS_Form61"
        ' On SQL Server the name is looked up in sys.Tables, and the method returns when a row is
        ' found, closing the reader on both paths. The MySQL branch leaves the check to IF NOT
        ' EXISTS.
        If Not blnIsMySql Then
            Sql = "Select * from sys.Tables where name ='" & tbl & "'"
            Dim dr As SqlDataReader
            dr = GetReader(Sql)
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            End If
            dr.Close()

            Sql = "CREATE TABLE [dbo].[" & tbl & "](" &
                    "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                    "[AssesseeNo] [bigint] NULL," &
                    "[FY] [nvarchar](10) NULL," &
                    "[Period] [nvarchar](50) NULL," &
                    "[Name] [nvarchar](200) NULL," &
                    "[Address] [nvarchar](max) NULL," &
                    "[TAN] [nvarchar](10) NULL," &
                    "[NoOfDeclarations] [int] NULL," &
                    "[VarName] [nvarchar](150) NULL," &
                    "[Designation] [nvarchar](100) NULL," &
                    "[FormDate] [nvarchar](20) NULL," &
                    "[Place] [nvarchar](50) NULL," &
                    "CONSTRAINT [PK_" & tbl & "] PRIMARY KEY CLUSTERED ([ID] ASC)) ON [PRIMARY]"
            RunSql(Sql)
        Else
            ' Address holds up to 500 characters here but is unbounded in the SQL Server table.
            Sql = "CREATE TABLE IF NOT EXISTS " & tbl & "(" &
                    "ID bigint NOT NULL AUTO_INCREMENT," &
                    "AssesseeNo bigint NULL," &
                    "FY nvarchar(10) NULL," &
                    "Period nvarchar(50) NULL," &
                    "Name nvarchar(200) NULL," &
                    "Address nvarchar(500) NULL," &
                    "TAN nvarchar(10) NULL," &
                    "NoOfDeclarations int NULL," &
                    "VarName nvarchar(150) NULL," &
                    "Designation nvarchar(100) NULL," &
                    "FormDate nvarchar(20) NULL," &
                    "Place nvarchar(50) NULL ,PRIMARY KEY (`ID`));"
            RunSql(Sql)
        End If
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm61: checkForm61 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' The adapter of this assessee's statement for the year and half-year shown, with the
    ''' commands that write its row back.
    ''' </summary>
    Private Function Form61Adapter() As Object
        ' The query is parameterised on the three keys. SELECT * brings back ID, the primary key,
        ' which the command builder needs to generate commands that write back changed rows.
        Const Sql As String = "Select * From TDS_Form61 Where AssesseeNo=@AssesseeNo And FY=@FY And Period=@Period"
        DataGateway.CheckDatabaseConnection()
        ' Returning Object and using late binding lets callers call Fill and Update the same way
        ' for either provider.
        Dim cmd As Object = If(blnIsMySql, CObj(New MySqlCommand(Sql, cnTPTDSMySql)), New SqlCommand(Sql, cnTPTDS))
        cmd.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
        cmd.Parameters.AddWithValue("@FY", lblFY.Text)
        cmd.Parameters.AddWithValue("@Period", cboPeriod.Text)
        If blnIsMySql Then
            Dim adp As New MySqlDataAdapter(CType(cmd, MySqlCommand))
            ' The builder is never used by name. Creating it attaches it to the adapter, which is
            ' what lets Update write new and changed rows.
            Dim cb As New MySqlCommandBuilder(adp)
            Return adp
        Else
            Dim adp As New SqlDataAdapter(CType(cmd, SqlCommand))
            Dim cb As New SqlCommandBuilder(adp)
            Return adp
        End If
    End Function

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo ErrHandler
        LoadReport61()
        frmPrint.Show()
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm61: btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>Form 61's report with this statement's fields and the margins shown (kept when changed).</summary>
    Private Sub LoadReport61()
        ' Margins are stored before the report is built only when they were edited, so the next
        ' load shows them.
        If blnMarginCHange = True Then
            AddUpdateMargin("Form61", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ' ReportToView is shared: preview hands it to the viewer, and print shows frmPrint after
        ' it has been rebuilt.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form61.rpt", OpenReportMethod.OpenReportByDefault)
        Populate61()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim PgMargin As PageMargins
        ' The values in the boxes are scaled by 56.7 before being applied. For example, 10 gives
        ' 567, and non-numeric text gives 0 through Val.
        PgMargin.leftMargin = Val(txtLeft.Text) * 56.7
        PgMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PgMargin)
    End Sub

    Private Sub Populate61()
        ' A text object missing from the report, or any other failure, skips only that field, and
        ' the rest are still filled.
        On Error Resume Next
        SetCrText(ReportToView, "txtName", txtName.Text)
        SetCrText(ReportToView, "txtAdd", txtAdd.Text)
        SetCrText(ReportToView, "txtTAN", txtTAN.Text)
        SetCrText(ReportToView, "txtFY", lblFY.Text)
        SetCrText(ReportToView, "txtPeriod", cboPeriod.Text)
        SetCrText(ReportToView, "txtNoOfDeclarations", txtNoOfDeclarations.Text)
        SetCrText(ReportToView, "txtVarName", txtVarName.Text)
        SetCrText(ReportToView, "txtDesignation", txtDesignation.Text)
        SetCrText(ReportToView, "txtPlace", txtPlace.Text)
        SetCrText(ReportToView, "mskDate", mskDate.Text)
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo ErrHandler
        LoadReport61()
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm61 : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveForm61()
    End Sub
    ''' <summary>
    ''' Keeps one row for each assessee, year and period: Fill brings back the matching row if there
    ''' is one, its fields are overwritten from the controls, and Update inserts or updates it.
    ''' </summary>
    Private Sub SaveForm61()
        On Error GoTo ErrHandler
        Dim tblForm61 As New DataTable
        Dim adp As Object = Form61Adapter()
        adp.Fill(tblForm61)
        Dim row As DataRow
        If tblForm61.Rows.Count = 0 Then
            row = tblForm61.NewRow
        Else
            row = tblForm61.Rows(0)
        End If
        row.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        row.Item("FY") = lblFY.Text
        row.Item("Period") = cboPeriod.Text
        row.Item("Name") = txtName.Text
        row.Item("Address") = txtAdd.Text
        row.Item("TAN") = txtTAN.Text
        ' Val takes the leading number, so "12" and "12 forms" both save 12, and a blank box saves
        ' 0.
        row.Item("NoOfDeclarations") = Val(txtNoOfDeclarations.Text)
        row.Item("VarName") = txtVarName.Text
        row.Item("Designation") = txtDesignation.Text
        row.Item("FormDate") = mskDate.Text
        row.Item("Place") = txtPlace.Text
        ' NewRow does not add the row to the table, so for a new statement the count is still 0
        ' here and the row must be added before Update.
        If tblForm61.Rows.Count = 0 Then
            tblForm61.Rows.Add(row)
        End If
        ' If Update fails, the handler reports the error and the success message is skipped.
        adp.Update(tblForm61)
        MsgBox("Data Saved Successfully")
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm61 : SaveForm61 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>Shows the saved statement of the half-year chosen; the fields stay as they are when none is saved.</summary>
    Private Sub LoadForm61()
        On Error GoTo ErrHandler
        Dim tblForm61 As New DataTable
        Form61Adapter().Fill(tblForm61)
        ' Only the first matching row is read, and the year and assessee number labels are never
        ' changed here. When no row exists, the previous period's values stay on screen, and a
        ' save then writes them under the newly chosen period.
        If tblForm61.Rows.Count > 0 Then
            Dim row As DataRow
            row = tblForm61.Rows(0)
            ' Null columns show as empty text, and the stored declaration count shows as its
            ' integer text.
            txtName.Text = IIf(IsDBNull(row.Item("Name")), "", row.Item("Name"))
            txtAdd.Text = IIf(IsDBNull(row.Item("Address")), "", row.Item("Address"))
            txtTAN.Text = IIf(IsDBNull(row.Item("TAN")), "", row.Item("TAN"))
            txtNoOfDeclarations.Text = IIf(IsDBNull(row.Item("NoOfDeclarations")), "", row.Item("NoOfDeclarations"))
            txtVarName.Text = IIf(IsDBNull(row.Item("VarName")), "", row.Item("VarName"))
            txtDesignation.Text = IIf(IsDBNull(row.Item("Designation")), "", row.Item("Designation"))
            mskDate.Text = IIf(IsDBNull(row.Item("FormDate")), "", row.Item("FormDate"))
            txtPlace.Text = IIf(IsDBNull(row.Item("Place")), "", row.Item("Place"))
        End If
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm61 : LoadForm61" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub cboPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged
        ' Each period change reloads the statement, and this handler also runs when load first
        ' selects a period.
        LoadForm61()
    End Sub

    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginCHange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginCHange = True
    End Sub

End Class
