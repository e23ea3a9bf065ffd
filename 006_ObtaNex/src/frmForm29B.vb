' Edits one TDS_Form29B record per assessee number and assessment year, creating that table on
' first use, and previews or prints it through a Crystal Reports template. On load the form makes
' sure the table exists. It then fills defaults from the year and assessee chosen on
' frmAssesseeIndex and overwrites them with any saved row, so saved data wins over master data.
' Save writes the controls back to the same row, inserting one when none matches. Preview and
' print each rebuild the shared ReportToView document from the .rpt file, copy the control values
' into its text objects, and apply A4 paper and the margins typed in txtLeft and txtTop; a few
' TextChanged handlers keep the derived profit and MAT boxes in step with their inputs.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmForm29B
    ''' <summary>
    ''' Marks that the margin boxes have been edited, so preview stores the margins through
    ''' AddUpdateMargin; it is raised by the load routine and by both margin TextChanged handlers,
    ''' and nothing in this form sets it back to False.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        ' Any runtime error jumps to L1, which shows Err.Description and resumes at L0 to leave
        ' the handler, so a failed step ends the preview after the message box.
        On Error GoTo L1
        Dim strReportFilePath As String
        Dim CRMargin As PageMargins
        ' Under a version licence with blnETDSStandard off, only the ETDS_STANDARD product is
        ' stopped here with a message; every other product falls through the Select Case and goes
        ' on to the preview.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct

                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        ' Because the flag is raised during load, this normally stores the current margins under
        ' the key "Form29B"; Val turns blank or non-numeric text into 0, so an empty box is stored
        ' as a 0 margin.
        If blnMarginChange = True Then
            AddUpdateMargin("Form29B", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ' The previous report held in the shared ReportToView is disposed before a new one
        ' replaces it, releasing the document it had loaded.
        If ReportToView IsNot Nothing Then ReportToView.Dispose()
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ' The template is read from the Reports folder beside the executable; if Load fails, the
        ' handler ends through L1 without showing a preview.
        strReportFilePath = Application.StartupPath & "\Reports\Form29B.rpt"
        ReportToView.Load(strReportFilePath, OpenReportMethod.OpenReportByDefault)
        ' Fields are filled after Load and before the print options are set, since the text
        ' objects only exist once the template has been loaded.
        Call Populate29B()
        ' Paper size is fixed to A4 on the loaded document, whatever the template itself
        ' specifies.
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' Each margin box is scaled by 56.7 before use, e.g. a left value of 10 gives 567 and a
        ' blank top value gives 0; only the left and top members of the margins are assigned here.
        CRMargin.leftMargin = Val(txtLeft.Text) * 56.7
        CRMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(CRMargin)
        ' The viewer on frmPreview is bound to the ReportToView instance just built and filled.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm29B : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Copies each on-screen value into the report text object of the matching name through
    ''' SetCrText; On Error Resume Next lets the remaining fields still be filled if one call fails.
    ''' </summary>
    Private Sub Populate29B()
        On Error Resume Next
        SetCrText(ReportToView, "txtName", txtName.Text)
        SetCrText(ReportToView, "txtAddress1", txtAddress1.Text)
        SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        SetCrText(ReportToView, "txtBussNature", txtBussNature.Text)
        SetCrText(ReportToView, "txtYearEnded", txtYearEnded.Text)
        SetCrText(ReportToView, "txtAY", txtAY.Text)
        SetCrText(ReportToView, "txtTaxPayable", txtTaxPayable.Text)
        SetCrText(ReportToView, "txtForName", txtForName.Text)
        SetCrText(ReportToView, "txtCA", txtCA.Text)
        SetCrText(ReportToView, "cmbName", cmbName.Text)
        SetCrText(ReportToView, "mskDate", mskDate.Text)
        SetCrText(ReportToView, "txtAssesseeName", txtAssesseeName.Text)
        SetCrText(ReportToView, "txtAssesseeAddr1", txtAssesseeAddr1.Text)
        SetCrText(ReportToView, "txtAssesseePAN", txtAssesseePAN.Text)
        SetCrText(ReportToView, "txtAssesseeAY", txtAssesseeAY.Text)
        SetCrText(ReportToView, "txtCoTotalIncome", txtCoTotalIncome.Text)
        SetCrText(ReportToView, "txtITPayable", txtITPayable.Text)
        SetCrText(ReportToView, "txtNetProfit", txtNetProfit.Text)
        SetCrText(ReportToView, "txtPositiveAdj", txtPositiveAdj.Text)
        SetCrText(ReportToView, "txtNegativeAdj", txtNegativeAdj.Text)
        SetCrText(ReportToView, "txtBookProfit", txtBookProfit.Text)
        SetCrText(ReportToView, "txt75OfBookProfit", txt75OfBookProfit.Text)
        SetCrText(ReportToView, "txtMAT", txtMAT.Text)
        ' The four check boxes write the marker string only when ticked; an unticked box leaves
        ' that report object's design-time text unchanged.
        If chkYES1.Checked = True Then SetCrText(ReportToView, "chkYes1", "ü")
        If chkYES2.Checked = True Then SetCrText(ReportToView, "chkYes2", "ü")
        If chkNO1.Checked = True Then SetCrText(ReportToView, "chkNo1", "ü")
        If chkNO2.Checked = True Then SetCrText(ReportToView, "chkNo2", "ü")

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prepares the report the same way as preview but stores the margins every time, regardless of
    ''' blnMarginChange, and leaves the finished document in ReportToView before opening frmPrint
    ''' instead of binding a viewer.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        Dim strReportFilePath As String
        Dim CRMargin As PageMargins
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct

                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        AddUpdateMargin("Form29B", Val(txtLeft.Text), Val(txtTop.Text))
        ReportToView = Nothing
        ReportToView = New ReportDocument
        strReportFilePath = Application.StartupPath & "\Reports\Form29B.rpt"
        ReportToView.Load(strReportFilePath, OpenReportMethod.OpenReportByDefault)
        Call Populate29B()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        CRMargin.leftMargin = Val(txtLeft.Text) * 56.7
        CRMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(CRMargin)
        ' frmPrint is opened only after ReportToView is populated and its paper size and margins
        ' are set.
        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm29B : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Call SaveForm29B()
    End Sub
    ''' <summary>
    ''' Upserts the row for the current assessee and year: it reads rows matching lblAssesseeNo and
    ''' lblAY, edits the first one or a new row when none match, and hands the table back to
    ''' Connect.UpdateDataSet with the same query.
    ''' </summary>
    Private Sub SaveForm29B()
        On Error GoTo L1

        Dim strSql As String
        Dim tblForm29B As New DataTable
        Dim row29B As DataRow

        DataGateway.CheckDatabaseConnection()
        ' The assessee number passes through Val, so it is always numeric, e.g. "" becomes 0; the
        ' year text has each single quote doubled so it stays inside the quoted literal, e.g.
        ' lblAY "2023-2024" gives AssessmentYear ='2023-2024'.
        strSql = "Select * From TDS_Form29B Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AssessmentYear ='" & Replace(lblAY.Text, "'", "''") & "'"

        tblForm29B = Connect.GetTable(strSql)
        ' Only the first matching row is edited; any further rows for the same assessee and year
        ' are left as they are.
        If tblForm29B.Rows.Count = 0 Then
            row29B = tblForm29B.NewRow()
        Else
            row29B = tblForm29B.Rows(0)
        End If

        ' Key columns are written on every save so a new row carries the same assessee number and
        ' year the query filters on, and the next load finds it.
        row29B.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        row29B.Item("AssessmentYear") = lblAY.Text
        row29B.Item("Name") = txtName.Text
        row29B.Item("Address1") = txtAddress1.Text
        row29B.Item("PAN") = txtPAN.Text
        row29B.Item("BussNature") = txtBussNature.Text
        row29B.Item("YearEnded") = txtYearEnded.Text
        row29B.Item("AY") = txtAY.Text
        ' Numeric columns go through Val, so blank or non-numeric text is saved as 0 and comes
        ' back as "0" on the next load; "12,500" would be saved as 12 because Val stops at the
        ' comma.
        row29B.Item("TaxPayeble") = Val(txtTaxPayable.Text)
        row29B.Item("ForName") = txtForName.Text
        row29B.Item("CA") = txtCA.Text
        row29B.Item("cmbName") = cmbName.Text
        ' The date is stored as the text in the masked box, not as a date value, so it comes back
        ' in whatever format the box held, by default dd/MM/yyyy from the load routine.
        row29B.Item("FormDate") = mskDate.Text
        row29B.Item("AssesseeName") = txtAssesseeName.Text
        row29B.Item("AssesseeAdd1") = txtAssesseeAddr1.Text
        row29B.Item("AssesseePAN") = txtAssesseePAN.Text
        row29B.Item("AssesseeAY") = txtAssesseeAY.Text
        row29B.Item("CoTotalIncome") = Val(txtCoTotalIncome.Text)
        row29B.Item("ITPayeble") = Val(txtITPayable.Text)
        row29B.Item("NetProfit") = Val(txtNetProfit.Text)
        row29B.Item("PositiveAdj") = Val(txtPositiveAdj.Text)
        row29B.Item("NegativeAdj") = Val(txtNegativeAdj.Text)
        row29B.Item("BookProfit") = Val(txtBookProfit.Text)
        row29B.Item("BookProfit1") = Val(txt75OfBookProfit.Text)
        row29B.Item("MAT") = Val(txtMAT.Text)

        ' Each check box is stored as 1 when ticked and 0 otherwise; LoadForm29B treats only the
        ' text "1" as ticked.
        If chkYES1.Checked = True Then
            row29B.Item("chkYes1") = 1
        Else
            row29B.Item("chkYes1") = 0
        End If
        If chkNO1.Checked = True Then
            row29B.Item("chkNo1") = 1
        Else
            row29B.Item("chkNo1") = 0
        End If
        If chkYES2.Checked = True Then
            row29B.Item("chkYes2") = 1
        Else
            row29B.Item("chkYes2") = 0
        End If
        If chkNO2.Checked = True Then
            row29B.Item("chkNo2") = 1
        Else
            row29B.Item("chkNo2") = 0
        End If
        ' A new row is attached to the table only after all its fields are set; an existing row
        ' already belongs to the table and carries the edits made above.
        If tblForm29B.Rows.Count = 0 Then
            tblForm29B.Rows.Add(row29B)
        End If

        ' The success message follows the update, so it appears only when UpdateDataSet returned
        ' without raising an error.
        Call Connect.UpdateDataSet(strSql, tblForm29B)

        MsgBox("Data Saved Successfully")
L0:
        Exit Sub
L1:
        MsgBox("Error at frmPANCorrectionForm : SaveNewPANForm " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub


    ''' <summary>
    ''' Load order matters: the table is ensured before any query, lblAY is set before LoadForm29B
    ''' builds its filter, master defaults are filled before the saved row so that saved values
    ''' overwrite them, and margins are read last.
    ''' </summary>
    Private Sub frmForm29B_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim intLeft As Short
        Dim intTop As Short

        On Error GoTo L1

        ' The form opens as a child of MDIParent1 and takes its colour and background image from
        ' frmAssesseeIndex.
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch


        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        ' Runs before LoadForm29B so the select in that method finds the table even on first use.
        Call CheckForm29B()
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        chkNO2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        chkNO1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        chkYES1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        chkYES2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Today's date is only a default; LoadForm29B replaces it with the stored text when a
        ' saved row exists.
        mskDate.Text = DateTime.Today.ToString("dd/MM/yyyy")
        ' The year comes from the last four characters of the financial year picked on
        ' frmAssesseeIndex; arithmetic binds tighter than &, so a selection ending in "2023" gives
        ' "2023-" & 2024, i.e. "2023-2024", while a non-numeric ending such as "abcd" gives
        ' "abcd-1".
        lblAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1
        ' YearEnded holds just the four-character ending, e.g. "2023".
        txtYearEnded.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4)
        txtAssesseeAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1

        txtAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1

        ' Master values are filled before LoadForm29B, so a first visit shows master data while a
        ' saved row overrides them field by field, including blanking fields stored as null.
        Call FillFromMaster()

        LoadForm29B()

        ' intLeft and intTop start at 0 and are shown in the margin boxes after GetMargin has been
        ' given them.
        Call GetMargin("Form29B", intLeft, intTop)
        ' Assigning these boxes fires their TextChanged handlers, which already raise
        ' blnMarginChange before the explicit assignment below.
        txtLeft.Text = intLeft
        txtTop.Text = intTop

        blnMarginChange = True

        ' Appends the assessee name to the caption each time the form loads.
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm29B : frmForm29B_Load" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Builds the name and a one-line address from the assessee shown on frmAssesseeIndex. Each
    ''' non-empty part is appended with ", " and the PIN closes it, so flat "12", city "Metro" and
    ''' PIN "411001" give "12, Metro,  Pin-411001" with two spaces before Pin; the text is appended
    ''' to whatever txtAddress1 already holds.
    ''' </summary>
    Private Sub FillFromMaster()
        txtName.Text = frmAssesseeIndex.txtPrefix.Text & " " & strAssesseeName
        If frmAssesseeIndex.txtFlat.Text <> "" Then txtAddress1.Text = txtAddress1.Text & frmAssesseeIndex.txtFlat.Text & ", "
        If frmAssesseeIndex.txtPremises.Text <> "" Then txtAddress1.Text = txtAddress1.Text & frmAssesseeIndex.txtPremises.Text & ", "
        If frmAssesseeIndex.txtRoad.Text <> "" Then txtAddress1.Text = txtAddress1.Text & frmAssesseeIndex.txtRoad.Text & ", "
        If frmAssesseeIndex.txtArea.Text <> "" Then txtAddress1.Text = txtAddress1.Text & frmAssesseeIndex.txtArea.Text & ", "
        If frmAssesseeIndex.txtCity.Text <> "" Then txtAddress1.Text = txtAddress1.Text & frmAssesseeIndex.txtCity.Text & ", "
        If frmAssesseeIndex.txtDistrict.Text <> "" Then txtAddress1.Text = txtAddress1.Text & frmAssesseeIndex.txtDistrict.Text & ", "
        ' The PIN part is added even when the PIN box is empty, so the address always ends with "
        ' Pin-" and the PIN text.
        txtAddress1.Text = txtAddress1.Text & " Pin-" & frmAssesseeIndex.mskPIN.Text
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtAssesseeName.Text = strAssesseeName
        ' The assessee block repeats the same address and PAN, but its name is strAssesseeName
        ' without the prefix from txtPrefix.
        txtAssesseeAddr1.Text = txtAddress1.Text
        txtAssesseePAN.Text = frmAssesseeIndex.txtPAN.Text

        ' The signing lines use the company name shown on MDIParent1 and a fixed designation.
        txtForName.Text = "for " & MDIParent1.lblCompanyName.Text
        txtCA.Text = "CHARTERED ACCOUNTANTS"
    End Sub

    ''' <summary>
    ''' Makes sure TDS_Form29B exists with the columns SaveForm29B and LoadForm29B use. SQL Server
    ''' is checked through sys.Tables and the table is created only if absent; MySQL relies on
    ''' CREATE TABLE IF NOT EXISTS. An existing table is never altered here, so a new form field
    ''' needs its column in both statements and separately in tables already created.
    ''' </summary>
    Private Sub CheckForm29B()
        On Error GoTo L1

        Dim strSQL As String
        Dim tblName As String
        DataGateway.CheckDatabaseConnection()
        tblName = "TDS_Form29B"

        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & tblName & "'"

            ' The reader is closed on both paths, before returning or before running the CREATE
            ' statement.
            Dim RdrTDSForm As SqlDataReader = Connect.GetReader(strSQL)

            If RdrTDSForm.HasRows = True Then
                RdrTDSForm.Close()
                Exit Sub
            End If
            RdrTDSForm.Close()
            ' The SQL Server definition uses nvarchar(max) for the long text columns and float for
            ' amounts; ID is an identity primary key that SaveForm29B never sets.
            strSQL = "CREATE TABLE [dbo].[" & tblName & "](" & _
                                   "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                                   "[AssesseeNo] [bigint] NULL," & _
                                    "[AssessmentYear] [nvarchar](20) NULL," & _
                                    "[Name] [nvarchar](150) NULL," & _
                                    "[Address1] [nvarchar](max) NULL," & _
                                    "[PAN] [nvarchar](20) NULL," & _
                                    "[BussNature] [nvarchar](max) NULL," & _
                                    "[YearEnded] [nvarchar](30) NULL," & _
                                    "[AY] [nvarchar](30) NULL," & _
                                    "[TaxPayeble] [float] NULL," & _
                                    "[ForName] [nvarchar](150) NULL," & _
                                    "[CA] [nvarchar](150) NULL," & _
                                    "[cmbName] [nvarchar](max) NULL," & _
                                    "[FormDate] [nvarchar](20) NULL," & _
                                    "[AssesseeName] [nvarchar](150) NULL," & _
                                    "[AssesseeAdd1] [nvarchar](max) NULL," & _
                                    "[AssesseePAN] [nvarchar](20) NULL," & _
                                    "[AssesseeAY] [nvarchar](30) NULL," & _
                                    "[CoTotalIncome] [float] NULL," & _
                                    "[ITPayeble] [float] NULL," & _
                                    "[chkYes1] [tinyint] NULL," & _
                                    "[chkNo1] [tinyint] NULL," & _
                                    "[chkYes2] [tinyint] NULL," & _
                                    "[chkNo2] [tinyint] NULL," & _
                                    "[NetProfit] [float] NULL," & _
                                    "[PositiveAdj] [float] NULL," & _
                                    "[NegativeAdj] [float] NULL," & _
                                    "[BookProfit] [float] NULL," & _
                                    "[BookProfit1] [float] NULL," & _
                                    "[MAT] [float] NULL," & _
                                      "CONSTRAINT [PK_" & tblName & "] PRIMARY KEY CLUSTERED " & _
                                    "([ID] ASC)WITH " & _
                                     "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " & _
                                    "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, " & _
                                    "ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            Connect.RunSqlResumeNext(strSQL)


        Else
            ' The MySQL definition mirrors the SQL Server columns, with nvarchar(500) in place of
            ' nvarchar(max) and Double for amounts, so long text such as addresses is limited to
            ' 500 characters here.
            strSQL = "CREATE TABLE IF NOT EXISTS " & tblName & "(" & _
                                           "ID bigint NOT NULL AUTO_INCREMENT," & _
                                           "AssesseeNo bigint NULL," & _
                                            "AssessmentYear nvarchar(20) NULL," & _
                                            "Name nvarchar(150) NULL," & _
                                            "Address1 nvarchar(500) NULL," & _
                                            "PAN nvarchar(20) NULL," & _
                                            "BussNature nvarchar(500) NULL," & _
                                            "YearEnded nvarchar(30) NULL," & _
                                            "AY nvarchar(30) NULL," & _
                                            "TaxPayeble Double NULL," & _
                                            "ForName nvarchar(150) NULL," & _
                                            "CA nvarchar(150) NULL," & _
                                            "cmbName nvarchar(500) NULL," & _
                                            "FormDate nvarchar(20) NULL," & _
                                            "AssesseeName nvarchar(150) NULL," & _
                                            "AssesseeAdd1 nvarchar(500) NULL," & _
                                            "AssesseePAN nvarchar(20) NULL," & _
                                            "AssesseeAY nvarchar(30) NULL," & _
                                            "CoTotalIncome Double NULL," & _
                                            "ITPayeble Double NULL," & _
                                            "chkYes1 tinyint NULL," & _
                                            "chkNo1 tinyint NULL," & _
                                            "chkYes2 tinyint NULL," & _
                                            "chkNo2 tinyint NULL," & _
                                            "NetProfit Double NULL," & _
                                            "PositiveAdj Double NULL," & _
                                            "NegativeAdj Double NULL," & _
                                            "BookProfit Double NULL," & _
                                            "BookProfit1 Double NULL," & _
                                            "MAT Double NULL" & _
                                            " ,PRIMARY KEY (`ID`));"
            Connect.RunSqlResumeNext(strSQL)
            ' Runs after the create statement, so it applies to the table whether it was just
            ' created or already existed.
            clsCreateTable.AddAutoIcrementinID(tblName)

        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm29B: checkForm29B " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Reads the first row for the current assessee and year into the controls; when none exists,
    ''' the defaults set by the load routine stay. Every null column becomes an empty string, so a
    ''' saved null clears the default already in the box.
    ''' </summary>
    Private Sub LoadForm29B()
        On Error GoTo L1

        Dim strSql As String
        Dim tblForm29B As New DataTable
        Dim row29B As DataRow

        ' Uses the same filter as SaveForm29B, so both methods address the same row; lblAY must
        ' already hold the year when this runs.
        strSql = "Select * From TDS_Form29B Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AssessmentYear ='" & Replace(lblAY.Text, "'", "''") & "'"

        tblForm29B = Connect.GetTable(strSql)

        If tblForm29B.Rows.Count > 0 Then
            row29B = tblForm29B.Rows(0)

            ' IIf evaluates both branches, which is harmless here because each only reads the same
            ' column; numeric columns become text through their default string form, e.g. 18500
            ' shows as "18500".
            txtName.Text = IIf(IsDBNull(row29B.Item("Name")) = True, "", row29B.Item("Name"))
            txtAddress1.Text = IIf(IsDBNull(row29B.Item("Address1")) = True, "", row29B.Item("Address1"))
            txtPAN.Text = IIf(IsDBNull(row29B.Item("PAN")) = True, "", row29B.Item("PAN"))
            txtBussNature.Text = IIf(IsDBNull(row29B.Item("BussNature")) = True, "", row29B.Item("BussNature"))
            txtYearEnded.Text = IIf(IsDBNull(row29B.Item("YearEnded")) = True, "", row29B.Item("YearEnded"))
            txtAY.Text = IIf(IsDBNull(row29B.Item("AY")) = True, "", row29B.Item("AY"))
            txtTaxPayable.Text = IIf(IsDBNull(row29B.Item("TaxPayeble")) = True, "", row29B.Item("TaxPayeble"))
            txtForName.Text = IIf(IsDBNull(row29B.Item("ForName")) = True, "", row29B.Item("ForName"))
            txtCA.Text = IIf(IsDBNull(row29B.Item("CA")) = True, "", row29B.Item("CA"))
            cmbName.Text = IIf(IsDBNull(row29B.Item("cmbName")) = True, "", row29B.Item("cmbName"))
            mskDate.Text = IIf(IsDBNull(row29B.Item("FormDate")) = True, "", row29B.Item("FormDate"))
            txtAssesseeName.Text = IIf(IsDBNull(row29B.Item("AssesseeName")) = True, "", row29B.Item("AssesseeName"))
            txtAssesseeAddr1.Text = IIf(IsDBNull(row29B.Item("AssesseeAdd1")) = True, "", row29B.Item("AssesseeAdd1"))
            txtAssesseePAN.Text = IIf(IsDBNull(row29B.Item("AssesseePAN")) = True, "", row29B.Item("AssesseePAN"))
            txtAssesseeAY.Text = IIf(IsDBNull(row29B.Item("AssesseeAY")) = True, "", row29B.Item("AssesseeAY"))
            ' Setting txtITPayable fires its TextChanged handler, which recomputes txtMAT from the
            ' box values of that moment; the later assignment to txtMAT restores the stored value.
            txtCoTotalIncome.Text = IIf(IsDBNull(row29B.Item("CoTotalIncome")) = True, "", row29B.Item("CoTotalIncome"))
            txtITPayable.Text = IIf(IsDBNull(row29B.Item("ITPayeble")) = True, "", row29B.Item("ITPayeble"))
            txtNetProfit.Text = IIf(IsDBNull(row29B.Item("NetProfit")) = True, "", row29B.Item("NetProfit"))
            txtPositiveAdj.Text = IIf(IsDBNull(row29B.Item("PositiveAdj")) = True, "", row29B.Item("PositiveAdj"))
            txtNegativeAdj.Text = IIf(IsDBNull(row29B.Item("NegativeAdj")) = True, "", row29B.Item("NegativeAdj"))
            ' Setting txtBookProfit fires its handler and recalculates txt75OfBookProfit, but the
            ' next line overwrites that with the stored value and the line after overwrites
            ' txtMAT, so the boxes end up showing what was saved.
            txtBookProfit.Text = IIf(IsDBNull(row29B.Item("BookProfit")) = True, "", row29B.Item("BookProfit"))
            txt75OfBookProfit.Text = IIf(IsDBNull(row29B.Item("BookProfit1")) = True, "", row29B.Item("BookProfit1"))
            txtMAT.Text = IIf(IsDBNull(row29B.Item("MAT")) = True, "", row29B.Item("MAT"))

            ' Null becomes "" and so reads as unticked; only a value whose text is "1" ticks the
            ' box, matching the 1 and 0 written by SaveForm29B.
            If IIf(IsDBNull(row29B.Item("chkYes1")) = True, "", row29B.Item("chkYes1")).ToString = "1" Then
                chkYES1.Checked = True
            Else
                chkYES1.Checked = False
            End If

            If IIf(IsDBNull(row29B.Item("chkNo1")) = True, "", row29B.Item("chkNo1")).ToString = "1" Then
                chkNO1.Checked = True
            Else
                chkNO1.Checked = False
            End If
            If IIf(IsDBNull(row29B.Item("chkYes2")) = True, "", row29B.Item("chkYes2")).ToString = "1" Then
                chkYES2.Checked = True
            Else
                chkYES2.Checked = False
            End If

            If IIf(IsDBNull(row29B.Item("chkNo2")) = True, "", row29B.Item("chkNo2")).ToString = "1" Then
                chkNO2.Checked = True
            Else
                chkNO2.Checked = False
            End If

        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm29B : LoadForm29B" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Each Enter handler like this selects the whole contents, so typing replaces the old value
    ''' instead of inserting into it.
    ''' </summary>
    Private Sub txtName_Enter(sender As Object, e As EventArgs) Handles txtName.Enter
        txtName.SelectAll()
    End Sub

    Private Sub txtAddress1_Enter(sender As Object, e As EventArgs) Handles txtAddress1.Enter
        txtAddress1.SelectAll()
    End Sub

    Private Sub txtPAN_Enter(sender As Object, e As EventArgs) Handles txtPAN.Enter
        txtPAN.SelectAll()
    End Sub

    Private Sub txtBussNature_Enter(sender As Object, e As EventArgs) Handles txtBussNature.Enter
        txtBussNature.SelectAll()
    End Sub

    Private Sub txtYearEnded_Enter(sender As Object, e As EventArgs) Handles txtYearEnded.Enter
        txtYearEnded.SelectAll()
    End Sub

    Private Sub txtAY_Enter(sender As Object, e As EventArgs) Handles txtAY.Enter
        txtAY.SelectAll()
    End Sub

    Private Sub txtTaxPayable_Enter(sender As Object, e As EventArgs) Handles txtTaxPayable.Enter
        txtTaxPayable.SelectAll()
    End Sub

    Private Sub mskDate_Enter(sender As Object, e As EventArgs) Handles mskDate.Enter
        mskDate.SelectAll()
    End Sub

    Private Sub txtForName_Enter(sender As Object, e As EventArgs) Handles txtForName.Enter
        txtForName.SelectAll()
    End Sub

    Private Sub txtCA_Enter(sender As Object, e As EventArgs) Handles txtCA.Enter
        txtCA.SelectAll()
    End Sub

    Private Sub cmbName_Enter(sender As Object, e As EventArgs) Handles cmbName.Enter
        cmbName.SelectAll()
    End Sub

    Private Sub txtAssesseeName_Enter(sender As Object, e As EventArgs) Handles txtAssesseeName.Enter
        txtAssesseeName.SelectAll()
    End Sub

    Private Sub txtAssesseeAddr1_Enter(sender As Object, e As EventArgs) Handles txtAssesseeAddr1.Enter
        txtAssesseeAddr1.SelectAll()
    End Sub

    Private Sub txtAssesseePAN_Enter(sender As Object, e As EventArgs) Handles txtAssesseePAN.Enter
        txtAssesseePAN.SelectAll()
    End Sub

    Private Sub txtAssesseeAY_Enter(sender As Object, e As EventArgs) Handles txtAssesseeAY.Enter
        txtAssesseeAY.SelectAll()
    End Sub

    Private Sub txtCoTotalIncome_Enter(sender As Object, e As EventArgs) Handles txtCoTotalIncome.Enter
        txtCoTotalIncome.SelectAll()
    End Sub

    Private Sub txtITPayable_Enter(sender As Object, e As EventArgs) Handles txtITPayable.Enter
        txtITPayable.SelectAll()
    End Sub

    Private Sub txtNetProfit_Enter(sender As Object, e As EventArgs) Handles txtNetProfit.Enter
        txtNetProfit.SelectAll()
    End Sub

    Private Sub txtPositiveAdj_Enter(sender As Object, e As EventArgs) Handles txtPositiveAdj.Enter
        txtPositiveAdj.SelectAll()
    End Sub

    Private Sub txtNegativeAdj_Enter(sender As Object, e As EventArgs) Handles txtNegativeAdj.Enter
        txtNegativeAdj.SelectAll()
    End Sub

    Private Sub txtBookProfit_Enter(sender As Object, e As EventArgs) Handles txtBookProfit.Enter
        txtBookProfit.SelectAll()
    End Sub

    Private Sub txt75OfBookProfit_Enter(sender As Object, e As EventArgs) Handles txt75OfBookProfit.Enter
        txt75OfBookProfit.SelectAll()
    End Sub

    Private Sub txtMAT_Enter(sender As Object, e As EventArgs) Handles txtMAT.Enter
        txtMAT.SelectAll()
    End Sub

    ''' <summary>
    ''' Hovering shows btnImage's Image as the background and leaving restores btnImage's
    ''' BackgroundImage, the image set during load; the four buttons and four check boxes all follow
    ''' this pair of handlers.
    ''' </summary>
    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub chkYES1_MouseHover(sender As Object, e As EventArgs) Handles chkYES1.MouseHover
        chkYES1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub chkYES1_MouseLeave(sender As Object, e As EventArgs) Handles chkYES1.MouseLeave
        chkYES1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub chkNO1_MouseHover(sender As Object, e As EventArgs) Handles chkNO1.MouseHover
        chkNO1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub chkNO1_MouseLeave(sender As Object, e As EventArgs) Handles chkNO1.MouseLeave
        chkNO1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub chkYES2_MouseHover(sender As Object, e As EventArgs) Handles chkYES2.MouseHover
        chkYES2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub chkYES2_MouseLeave(sender As Object, e As EventArgs) Handles chkYES2.MouseLeave
        chkYES2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub chkNO2_MouseHover(sender As Object, e As EventArgs) Handles chkNO2.MouseHover
        chkNO2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub chkNO2_MouseLeave(sender As Object, e As EventArgs) Handles chkNO2.MouseLeave
        chkNO2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub txtLeft_Enter(sender As Object, e As EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub

    ''' <summary>
    ''' Any edit to a margin box, including the assignment during load, marks the margins for saving
    ''' on the next preview.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_Enter(sender As Object, e As EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub cboPendingPAN_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Derives the second book-profit figure as book profit times 0.185, rounded by Math.Round's
    ''' default to-even handling of halves: 100000 gives 18500, 10 gives 2 and blank gives 0. The
    ''' assignment fires txt75OfBookProfit_TextChanged, which then recomputes txtMAT.
    ''' </summary>
    Private Sub txtBookProfit_TextChanged(sender As Object, e As EventArgs) Handles txtBookProfit.TextChanged
        txt75OfBookProfit.Text = Math.Round(Val(txtBookProfit.Text) * 0.185)
    End Sub

    ''' <summary>
    ''' txtMAT takes the txt75OfBookProfit value when income tax payable is less than it and is
    ''' cleared otherwise; with 18500 from the example above, a payable of 12000 sets MAT to 18500,
    ''' while 20000 or exactly 18500 blanks it because the test is strict.
    ''' </summary>
    Private Sub txtITPayable_TextChanged(sender As Object, e As EventArgs) Handles txtITPayable.TextChanged
        If Val(txtITPayable.Text) < Val(txt75OfBookProfit.Text) Then
            txtMAT.Text = txt75OfBookProfit.Text
        Else
            txtMAT.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the income-tax handler, so MAT stays current whichever of the two inputs
    ''' changes, including when a book-profit edit rewrites this box.
    ''' </summary>
    Private Sub txt75OfBookProfit_TextChanged(sender As Object, e As EventArgs) Handles txt75OfBookProfit.TextChanged
        If Val(txtITPayable.Text) < Val(txt75OfBookProfit.Text) Then
            txtMAT.Text = txt75OfBookProfit.Text
        Else
            txtMAT.Text = ""
        End If
    End Sub
End Class
