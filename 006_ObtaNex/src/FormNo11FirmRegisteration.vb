' Edits one firm-registration header and a grid of per-person rows for the assessee in
' lblAssesseeNo and the year in txtAssessmentYear. The header is stored in TDS_Form11FirmReg and
' the grid rows in TDS_Form11FirmRegTable; either table is created on first use for SQL Server or
' MySQL. On load, both tables are checked, the fields get default values, and then any saved
' values replace them. Save writes the header and then the rows, and reloads the grid. Preview and
' Print both fill the Form11 Crystal report through PopulateForm11, with the same key and the page
' margins kept in the margin store.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Public Class FormNo11FirmRegisteration
    ''' <summary>
    ''' Set to True by any edit of txtLeft or txtTop. Preview and Print save the margins through
    ''' AddUpdateMargin only while it is True.
    ''' </summary>
    Dim blnMarginChange As Boolean
    ''' <summary>
    ''' The order matters. The tables are ensured before anything is read, and the defaults are
    ''' filled before LoadForm11FirmReg so that stored values overwrite them. The margins are shown
    ''' last, and then the dirty flag is cleared.
    ''' </summary>
    Private Sub FormNo11FirmRegisteration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        Dim lngLeft As Short
        Dim lngTop As Short
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        CheckForm11FirmReg()
        checkForm11FirmRegTable()

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        txtNameOfFirm.Text = strAssesseeName
        ' Stretches the grid to the MDI parent's width, less 50, so the particulars columns fit
        ' the window.
        sprPerticularsOfFirm.Width = MDIParent1.Width - 50
        ' Takes the last four characters of the financial-year combo and appends the next year.
        ' Because + binds tighter than &, a combo text ending in "2023" gives "2023-2024". This
        ' text is the AY key for every query on this form.
        txtAssessmentYear.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1
        txtAssessmentYear1.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1
        txtAssessmentYear2.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1
        ' Today's date is only a default; a saved header row replaces it in LoadForm11FirmReg.
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        Dim InputMap1 As InputMap = New InputMap()
        ' Maps F2 to start editing the focused grid cell, in addition to the grid's existing key
        ' bindings.
        InputMap1 = sprPerticularsOfFirm.GetInputMap(InputMapMode.WhenFocused)
        InputMap1.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)
        ' LoadForm11FirmReg sets txtAssessmentYear1 and txtAssessmentYear2 but never
        ' txtAssessmentYear, so the key computed above stays in force for the grid load.
        LoadForm11FirmReg()
        LoadForm11FirmRegTable()

        ' The margins stored under "Form11" are read into lngLeft and lngTop and shown in the
        ' margin boxes. Those assignments raise TextChanged, which sets blnMarginChange.
        Call GetMargin("Form11", lngLeft, lngTop)
        txtLeft.Text = lngLeft
        txtTop.Text = lngTop


        ' Clears the flag that the margin assignments just set, so that only a real user edit
        ' causes the margins to be saved again.
        blnMarginChange = False

        Me.Text = Me.Text & "- " & strAssesseeName

ExitHandler:
        Exit Sub
ErrHandler:
        ' Any failure shows its message and skips the rest of the load, including the margins and
        ' the title.
        MsgBox("Error at FormNo11FirmRegisteration : FormNo11FirmRegisteration_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim pm As PageMargins
        On Error GoTo ErrHandler
        ' Blocks the report only for a licensed copy whose product is ETDS_STANDARD while
        ' blnETDSStandard is False. Every other combination goes on to build the report.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange = True Then
            Call AddUpdateMargin("Form11", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ' A new ReportDocument is loaded from Reports\Form11.rpt under the application folder each
        ' time, so no data from an earlier preview carries over.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form11.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        ' Must follow Load, because PopulateForm11 opens a subreport and sets text objects of the
        ' loaded document.
        Call PopulateForm11()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' Each margin box value is multiplied by 56.7, so 10 becomes 567. Only the left and top
        ' margins are set; right and bottom keep the structure's zero defaults.
        pm.leftMargin = Val(txtLeft.Text) * 56.7
        pm.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(pm)
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm11AFirmRegistration : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Fills the report's subreport with every column of the stored grid rows for this assessee and
    ''' year, and copies the header fields into the report text objects. On Error Resume Next means
    ''' a failing step is skipped and the later ones still run.
    ''' </summary>
    Private Sub PopulateForm11()
        Dim strSQL As String
        On Error Resume Next
        Dim dt As New DataTable
        ' The assessee number goes through Val and CLng, so a blank or non-numeric label gives 0.
        ' Quotes in the year are doubled, so O'1 is sent as O''1.
        strSQL = "SELECT  * from TDS_Form11FirmRegTable  Form11FirmRegTable  " & _
                "Where AssesseeNo = " & CLng(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "' "
        dt = GetTable(strSQL)
        ReportToView.OpenSubreport("Form11FirmRegTable").SetDataSource(dt)
        SetCrText(ReportToView, "txtAssessingOfficer", txtAssessingOfficer.Text)
        ' The report field names are offset from the form's: report txtAssessmentYear takes
        ' txtAssessmentYear1, and report txtAssessmentYear1 takes txtAssessmentYear2.
        SetCrText(ReportToView, "txtAssessmentYear", txtAssessmentYear1.Text)
        SetCrText(ReportToView, "txtNameOfFirm", txtNameOfFirm.Text)
        SetCrText(ReportToView, "txtAssessmentYear1", txtAssessmentYear2.Text)
        SetCrText(ReportToView, "txtAdd1", txtAdd1.Text)
        SetCrText(ReportToView, "txtAdd2", txtAdd2.Text)
        SetCrText(ReportToView, "mskDate", mskDate.Text)
    End Sub

    ''' <summary>
    ''' The header is saved before the rows. Each save catches and reports its own errors, and the
    ''' row save reloads the grid.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call SaveForm11FirmReg()
        Call SaveForm11FirmRegTable()
        MsgBox("Data Saved Successfully")
    End Sub

    ''' <summary>
    ''' Merges the grid into the stored rows for this key. Column 0 holds the row ID: 0 means a new
    ''' row, and any other value edits the matching stored row in place.
    ''' </summary>
    Private Sub SaveForm11FirmRegTable()
        On Error GoTo ErrHandler
        Dim strSQL As String
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim intCtr As Integer
        Dim lngPeriodID As Long

        Call CheckDatabaseConnection()
        ' Re-ensures that the table exists, because this can run before or apart from the form
        ' load.
        checkForm11FirmRegTable()
        strSQL = "Select * From TDS_Form11FirmRegTable Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "'"
        dt = GetTable(strSQL)

        ' The loop runs from row 0 up to NonEmptyRowCount minus 1.
        For intCtr = 0 To sprPerticularsOfFirm_Sheet1.NonEmptyRowCount - 1
            ' An empty ID cell gives Val of nothing, which is 0, so the row is treated as new.
            lngPeriodID = Val(sprPerticularsOfFirm_Sheet1.Cells(intCtr, 0).Value)
            If lngPeriodID = 0 Then
                dr = dt.NewRow
            Else
                ' If no fetched row has this ID, Select returns an empty array and index 0 raises
                ' an error. The handler then exits before UpdateDataSet, so none of the grid is
                ' written.
                dr = dt.Select("Id=" & lngPeriodID.ToString)(0)
            End If
            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr("AY") = txtAssessmentYear.Text
            ' SrNo is renumbered from the grid position on every save. The third grid row gets 3,
            ' which keeps the stored order equal to the grid order that LoadForm11FirmRegTable
            ' sorts by.
            dr("SrNo") = intCtr + 1
            dr("Name") = sprPerticularsOfFirm_Sheet1.Cells(intCtr, 1).Text
            dr("Address") = sprPerticularsOfFirm_Sheet1.Cells(intCtr, 2).Text
            dr("Date") = sprPerticularsOfFirm_Sheet1.Cells(intCtr, 3).Text
            dr("Intrest") = Val(sprPerticularsOfFirm_Sheet1.Cells(intCtr, 4).Value)
            dr("Salary") = Val(sprPerticularsOfFirm_Sheet1.Cells(intCtr, 5).Value)
            dr("Percentage") = Val(sprPerticularsOfFirm_Sheet1.Cells(intCtr, 6).Value)
            dr("Remark") = sprPerticularsOfFirm_Sheet1.Cells(intCtr, 7).Text
            ' Existing rows already belong to dt, so only new rows are added.
            If lngPeriodID = 0 Then dt.Rows.Add(dr)
        Next

        ' UpdateDataSet is given the same SELECT that produced dt. The reload that follows puts
        ' the new IDs into column 0; without it, a second save would insert the same new rows
        ' again.
        UpdateDataSet(strSQL, dt)
        Call LoadForm11FirmRegTable()

ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at FormNo11FirmRegisteration : SaveForm11FirmRegTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Binds the stored rows for the key to the grid in SrNo order. ID is selected first so that
    ''' column 0 carries the ID that the save and delete code read.
    ''' </summary>
    Private Sub LoadForm11FirmRegTable()
        On Error GoTo ErrHandler
        Dim strSQL As String
        Dim dt As New DataTable
        Call CheckDatabaseConnection()
        checkForm11FirmRegTable()
        strSQL = "Select ID,Name,Address,Date,Intrest,Salary,Percentage,Remark From TDS_Form11FirmRegTable Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "' Order by SrNo"
        dt = GetTable(strSQL)
        sprPerticularsOfFirm_Sheet1.RowCount = 0
        sprPerticularsOfFirm_Sheet1.DataSource = dt
        ' With fewer than 5 stored rows, the grid is set to 10 rows to leave blank entry rows; 3
        ' stored rows show as 3 filled and 7 blank. With 5 or more rows no blank rows are added,
        ' and the Advance handler adds rows as the user moves on.
        If dt.Rows.Count < 5 Then
            sprPerticularsOfFirm_Sheet1.RowCount = 10
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at FormNo11FirmRegisteration : LoadForm11FirmRegTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Creates TDS_Form11FirmRegTable when it is missing, using columns that match what
    ''' SaveForm11FirmRegTable writes. It is called on load, on save and on grid load, so it must do
    ''' nothing when the table exists.
    ''' </summary>
    Private Sub checkForm11FirmRegTable()
        On Error GoTo ErrHandler
        Dim strSQL As String
        Call CheckDatabaseConnection()
        Dim dtrReader As SqlDataReader
        Dim strTableName As String = "TDS_Form11FirmRegTable"
        If blnIsMySql = False Then
            ' On SQL Server, existence is tested by looking up the name in sys.Tables. The reader
            ' is closed on both paths before any further command is run.
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            dtrReader = GetReader(strSQL)
            If dtrReader.HasRows = True Then
                dtrReader.Close()
            Else
                dtrReader.Close()
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" _
                       & "[ID] [bigint] IDENTITY(1,1) NOT NULL," _
                       & "[AssesseeNo] [bigint] NULL," _
                       & "[AY] [nvarchar](20) NULL," _
                       & "[SrNo] [bigint] NULL," _
                       & "[Name] [nvarchar](max) NULL," _
                       & "[Address] [nvarchar](max) NULL," _
                       & "[Date] [nvarchar](20) NULL," _
                       & "[Intrest] [float] NULL," _
                       & "[Salary] [float] NULL," _
                       & "[Percentage] [float] NULL," _
                       & "[Remark] [nvarchar](max) NULL," _
                       & "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED" _
                       & "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF," _
                       & " IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON)" _
                       & " ON [PRIMARY]) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' On MySQL, CREATE TABLE IF NOT EXISTS is run on every call, and text columns are
            ' nvarchar(1000) in place of nvarchar(max).
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "" _
                   & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,AY nvarchar(20) NULL," _
                   & "SrNo bigint NULL,Name nvarchar(1000) NULL,Address nvarchar(1000) NULL," _
                   & "Date nvarchar(20) NULL,Intrest Double NULL,Salary Double NULL,Percentage Double NULL," _
                   & "Remark nvarchar(1000) NULL " _
                   & ",PRIMARY KEY (`ID`));"
            RunSql(strSQL)
        End If

ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at FormNo11FirmRegisteration: checkForm11FirmRegTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Keeps one header row per assessee and year. The first matching row is updated, or a new one
    ''' is added when none exists. If several rows match, only the first is changed.
    ''' </summary>
    Private Sub SaveForm11FirmReg()
        On Error GoTo ErrHandler
        Dim strSQL As String
        Dim dt As New DataTable
        Dim dr As DataRow
        Call CheckDatabaseConnection()
        CheckForm11FirmReg()
        strSQL = "Select * From TDS_Form11FirmReg Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "'"
        dt = GetTable(strSQL)
        If dt.Rows.Count = 0 Then
            dr = dt.NewRow
        Else
            dr = dt.Rows(0)
        End If
        dr("AssesseeNo") = Val(lblAssesseeNo.Text)
        ' AY stores the key from txtAssessmentYear, while AssessmentYear1 and AssessmentYear2
        ' store the two editable year fields separately.
        dr("AY") = txtAssessmentYear.Text
        dr("AssessingOfficer") = txtAssessingOfficer.Text
        dr("AssessmentYear1") = txtAssessmentYear1.Text
        dr("NameOfFirm") = txtNameOfFirm.Text
        dr("AssessmentYear2") = txtAssessmentYear2.Text
        dr("Date") = mskDate.Text
        dr("Address1") = txtAdd1.Text
        dr("Address2") = txtAdd2.Text
        If dt.Rows.Count = 0 Then
            dt.Rows.Add(dr)
        End If
        UpdateDataSet(strSQL, dt)


ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at FormNo11FirmRegisteration : SaveForm11FirmReg " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Copies the first stored header row for the key into the fields, turning DBNull into "". If
    ''' no row exists, the defaults set in the form load remain.
    ''' </summary>
    Private Sub LoadForm11FirmReg()
        On Error GoTo ErrHandler
        Dim strSQL As String
        Dim dt As New DataTable
        Dim dr As DataRow
        CheckForm11FirmReg()
        strSQL = "Select * From TDS_Form11FirmReg Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "'"
        dt = GetTable(strSQL)
        If dt.Rows.Count > 0 Then
            dr = dt.Rows(0)
            txtAssessingOfficer.Text = IIf(IsDBNull(dr("AssessingOfficer")), "", dr("AssessingOfficer"))
            txtAssessmentYear1.Text = IIf(IsDBNull(dr("AssessmentYear1")), "", dr("AssessmentYear1"))
            txtAssessmentYear2.Text = IIf(IsDBNull(dr("AssessmentYear2")), "", dr("AssessmentYear2"))
            txtNameOfFirm.Text = IIf(IsDBNull(dr("NameOfFirm")), "", dr("NameOfFirm"))
            mskDate.Text = IIf(IsDBNull(dr("Date")), "", dr("Date"))
            txtAdd1.Text = IIf(IsDBNull(dr("Address1")), "", dr("Address1"))
            txtAdd2.Text = IIf(IsDBNull(dr("Address2")), "", dr("Address2"))
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at FormNo11FirmRegisteration : LoadForm11FirmReg " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Does the same check-or-create work for TDS_Form11FirmReg, with columns that match what
    ''' SaveForm11FirmReg writes and LoadForm11FirmReg reads.
    ''' </summary>
    Private Sub CheckForm11FirmReg()
        On Error GoTo ErrHandler
        Dim strSQL As String
        Call CheckDatabaseConnection()
        Dim dtrReader As SqlDataReader
        Dim strTableName As String = "TDS_Form11FirmReg"
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            dtrReader = GetReader(strSQL)
            If dtrReader.HasRows = True Then
                dtrReader.Close()
            Else
                dtrReader.Close()
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" _
                       & "[ID] [bigint] IDENTITY(1,1) NOT NULL," _
                       & "[AssesseeNo] [bigint] NULL," _
                       & "[AY] [nvarchar](20) NULL," _
                       & "[AssessingOfficer] [nvarchar](max) NULL," _
                       & "[AssessmentYear1] [nvarchar](20) NULL," _
                       & "[NameOfFirm] [nvarchar](max) NULL," _
                       & "[AssessmentYear2] [nvarchar](20) NULL," _
                       & "[Date] [nvarchar](20) NULL," _
                       & "[Address1] [nvarchar](max) NULL," _
                       & "[Address2] [nvarchar](max) NULL," _
                       & "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED" _
                       & " ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF," _
                       & " IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON)" _
                       & " ON [PRIMARY]) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "" _
                   & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,AY nvarchar(20) NULL," _
                   & "AssessingOfficer nvarchar(1000) NULL,AssessmentYear1 nvarchar(20) NULL,NameOfFirm nvarchar(1000) NULL," _
                   & "AssessmentYear2 nvarchar(20) NULL,Date nvarchar(20) NULL,Address1 nvarchar(1000) NULL," _
                   & "Address2 nvarchar(1000) NULL " _
                   & ",PRIMARY KEY (`ID`));"
            RunSql(strSQL)
        End If

ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at FormNo11FirmRegisteration: checkForm11FirmReg " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prepares ReportToView in the same way as btnPreview_Click, including the license gate and
    ''' margin save, then shows frmPrint instead of the preview viewer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim pm As PageMargins
        On Error GoTo ErrHandler
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange = True Then
            Call AddUpdateMargin("Form11", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form11.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Call PopulateForm11()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        pm.leftMargin = Val(txtLeft.Text) * 56.7
        pm.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(pm)
        frmPrint.Show()
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at FormNo11FirmRegisteration : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Each GotFocus handler selects the whole text, so typing replaces the value instead of
    ''' inserting into it.
    ''' </summary>
    Private Sub txtAssessmentYear1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssessmentYear1.GotFocus
        txtAssessmentYear1.SelectAll()
    End Sub


    Private Sub txtAssessingOfficer_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssessingOfficer.GotFocus
        txtAssessingOfficer.SelectAll()
    End Sub

    Private Sub txtNameOfFirm_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameOfFirm.GotFocus
        txtNameOfFirm.SelectAll()
    End Sub

    Private Sub txtAssessmentYear2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssessmentYear2.GotFocus
        txtAssessmentYear2.SelectAll()
    End Sub

    Private Sub mskDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDate.GotFocus
        mskDate.SelectAll()
    End Sub

    Private Sub txtAdd1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdd1.GotFocus
        txtAdd1.SelectAll()
    End Sub

    Private Sub txtAdd2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdd2.GotFocus
        txtAdd2.SelectAll()
    End Sub
    Private Sub txtAssessmentYear_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssessmentYear.GotFocus
        txtAssessmentYear.SelectAll()
    End Sub


    ''' <summary>
    ''' Delete or Escape clears only the text of the active cell, and only when that cell is
    ''' selected and unlocked. Rows and stored data are left unchanged.
    ''' </summary>
    Private Sub sprPerticularsOfFirm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprPerticularsOfFirm.KeyDown
        Dim intRow As Integer = sprPerticularsOfFirm_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprPerticularsOfFirm_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPerticularsOfFirm_Sheet1.IsSelected(intRow, intCol) And sprPerticularsOfFirm_Sheet1.Cells(intRow, intCol).Locked = False Then
                sprPerticularsOfFirm_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, a row whose column 0 holds a stored ID is deleted from the database at
    ''' once, without waiting for Save, and then removed from the grid. A row with no ID is only
    ''' removed from the grid. The SrNo values of the remaining rows are renumbered on the next
    ''' save.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo ErrHandler
        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim strSQL As String
            Dim lngPeriodID As Long = Val(sprPerticularsOfFirm_Sheet1.Cells(sprPerticularsOfFirm_Sheet1.ActiveRowIndex, 0).Value)
            If lngPeriodID > 0 Then
                CheckDatabaseConnection()
                strSQL = "Delete From TDS_Form11FirmRegTable Where ID =" & lngPeriodID.ToString
                RunSql(strSQL)
                sprPerticularsOfFirm_Sheet1.RemoveRows(sprPerticularsOfFirm_Sheet1.ActiveRowIndex, 1)
            Else
                sprPerticularsOfFirm_Sheet1.RemoveRows(sprPerticularsOfFirm_Sheet1.ActiveRowIndex, 1)
            End If

        End If

ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at FormNo11FirmRegisteration : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Sends the particulars grid to PrintSpreadSheet with an empty first text argument and "TaxPro
    ''' e-TDS" as the second.
    ''' </summary>
    Private Sub PreviewPrintSheetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreviewPrintSheetToolStripMenuItem.Click
        PrintSpreadSheet(sprPerticularsOfFirm, "", "TaxPro e-TDS")
    End Sub

    ''' <summary>
    ''' When the user moves forward past the grid's edge, a row is appended so that entry can
    ''' continue.
    ''' </summary>
    Private Sub sprPerticularsOfFirm_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPerticularsOfFirm.Advance
        If e.AdvanceNext Then
            sprPerticularsOfFirm_Sheet1.RowCount = sprPerticularsOfFirm_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub txtLeft_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub

    ''' <summary>
    ''' Both margin boxes mark the margins as edited, so the next preview or print saves them.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Each button shows btnImage.Image while hovered and gets btnImage.BackgroundImage back on
    ''' leave, which is the same image the form load gave it.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


End Class
