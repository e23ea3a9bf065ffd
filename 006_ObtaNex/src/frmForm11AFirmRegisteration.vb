' Edits one Form 11A record for the current assessee and year: a single header row in TDS_Form11A,
' plus two grids stored row by row in TDS_Form11ATable1 and TDS_Form11ATable2. Load makes sure the
' tables exist, fills default text, then overlays any saved values. Save writes the header and
' then both grids, and each grid save reloads its grid so that new database IDs reach column 0.
' Preview and Print rebuild a Crystal report from the saved grid rows and the current text boxes.
' Every query is keyed on lblAssesseeNo and txtAssessmentYear, so both must hold the intended
' values before any load, save or report runs.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmForm11AFirmRegisteration
    ''' <summary>
    ''' Set True by the TextChanged handlers of txtLeft and txtTop. Preview and Print store the
    ''' margins only while it is True, and Load clears it after filling in the stored margins.
    ''' </summary>
    Dim blnMarginChange As Boolean
    ''' <summary>
    ''' Set by a save routine when it reports an error, so that Save does not claim success.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    ''' <summary>
    ''' Order matters here. The table checks run before any load, and the defaults (firm name, the
    ''' three year boxes, today's date) are set before LoadForm11A, so a saved header row overwrites
    ''' them and a missing one leaves them in place. Any error stops the rest of the setup and shows
    ''' one message.
    ''' </summary>
    Private Sub frmForm11AFirmRegisteration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo AddError

        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        checkForm11A()
        checkForm11ATable1()
        checkForm11ATable2()

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        sprPerticularAppointment.Width = MDIParent1.Width - 50
        sprPerticularsOfFirm.Width = MDIParent1.Width - 50

        txtNameOfFirm.Text = strAssesseeName
        ' Takes the last four characters of the financial-year combo and appends the following
        ' year. For example, "2022-2023" gives "2023" and then "2023-2024". The same value keys
        ' every query through txtAssessmentYear.
        txtAssessmentYear.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & CStr(Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1)
        txtAssessmentYear1.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & CStr(Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1)
        txtAssessmentYear2.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & CStr(Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1)

        mskDate.Text = System.DateTime.Today.ToString("dd/MM/yyyy")
        ' In both grids, F2 starts editing the focused cell.
        Dim myInputMap As New FarPoint.Win.Spread.InputMap
        myInputMap = sprPerticularAppointment.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        myInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        myInputMap = sprPerticularsOfFirm.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        myInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        LoadForm11A()
        LoadForm11ATable1()
        LoadForm11ATable2()

        Dim intleft As Short
        Dim inttop As Short
        ' GetMargin fills intleft and inttop by reference from the margins stored under the key
        ' "Form11A".
        GetMargin("Form11A", intleft, inttop)
        txtLeft.Text = CStr(intleft)
        txtTop.Text = CStr(inttop)
        ' Writing txtLeft.Text and txtTop.Text just above fires their TextChanged handlers.
        ' Resetting the flag here means margins are only stored again after the user edits them.
        blnMarginChange = False

        Me.Text = Me.Text & "- " & strAssesseeName

        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegisteration : frmForm11AFirmRegisteration_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Refuses to preview for the restricted licence product, stores edited margins, then builds a
    ''' fresh report. The grid data comes from the database, so unsaved grid edits do not appear,
    ''' while the header fields come from the current text boxes.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo AddError

        ' The block applies only when blnETDSStandard is False, the licence type is LIC_VERSION
        ' and the product is ETDS_STANDARD. Every other product falls through to the preview.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", vbInformation)
                    Exit Sub
                Case Else
            End Select
        End If
        If blnMarginChange Then
            AddUpdateMargin("Form11A", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
        End If

        ' Each preview replaces the shared ReportToView with a new document, so the viewer always
        ' shows a freshly loaded report.
        ReportToView = Nothing
        ReportToView = New ReportDocument

        ' The report file is read from Reports\Form11A.rpt under the application's startup folder.
        ' If loading fails, control jumps to AddError and no preview window opens.
        ReportToView.Load(Application.StartupPath & "\Reports\Form11A.rpt", OpenReportMethod.OpenReportByDefault)

        ' This must follow Load, because PopulateForm11 opens the subreports and text objects of
        ' the loaded document.
        PopulateForm11()

        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' Treats the box values as millimetres and converts them to twips, at about 56.7 twips per
        ' millimetre. For example, 10 becomes 567 and 15 becomes 851 (850.5 rounded).
        Dim intLeftMargin As Integer = CInt(Val(txtLeft.Text) * 56.7)
        Dim intTopMargin As Integer = CInt(Val(txtTop.Text) * 56.7)
        Dim MyCRPageMargins As PageMargins
        MyCRPageMargins.leftMargin = intLeftMargin
        MyCRPageMargins.topMargin = intTopMargin
        ReportToView.PrintOptions.ApplyPageMargins(MyCRPageMargins)

        ' The viewer receives the report object itself, so it shows whatever PopulateForm11
        ' managed to fill.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegistration : btnPreview_Click " & vbCrLf & Err.Description, vbInformation)
    End Sub
    ''' <summary>
    ''' Feeds the report its two subreport tables and seven header text objects. Under On Error
    ''' Resume Next a failing step is skipped silently, so a missing subreport or text object leaves
    ''' that part blank and shows no message. The rows are selected for the same assessee number and
    ''' year used when saving.
    ''' </summary>
    Private Sub PopulateForm11()
        On Error Resume Next
        Dim DtType1 As New DataTable
        Dim strSql As String = "Select * From TDS_Form11ATable1 Form11ADetail1 Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "'"
        CheckDatabaseConnection()
        DtType1 = GetTable(strSql)
        Dim DtType2 As New DataTable
        strSql = "Select * From TDS_Form11ATable2 Form11ADetail2 Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "'"
        DtType2 = GetTable(strSql)

        ' The subreport names "Form11ADetail1" and "Form11ADetail2" must match the subreports in
        ' Form11A.rpt. The first gets the Table1 rows and the second the Table2 rows.
        ReportToView.OpenSubreport("Form11ADetail1").SetDataSource(DtType1)
        ReportToView.OpenSubreport("Form11ADetail2").SetDataSource(DtType2)

        ' Header values come straight from the text boxes, so they reflect edits that have not
        ' been saved.
        SetCrText(ReportToView, "txtAssessingOfficer", txtAssessingOfficer.Text)
        SetCrText(ReportToView, "txtAssessmentYear1", txtAssessmentYear1.Text)
        SetCrText(ReportToView, "txtNameOfFirm", txtNameOfFirm.Text)
        SetCrText(ReportToView, "txtAssessmentYear2", txtAssessmentYear2.Text)
        SetCrText(ReportToView, "txtAdd1", txtAdd1.Text)
        SetCrText(ReportToView, "txtAdd2", txtAdd2.Text)
        SetCrText(ReportToView, "mskDate", mskDate.Text)
    End Sub

    ''' <summary>
    ''' Follows the same steps as Preview, but ends by showing frmPrint instead of setting a viewer
    ''' source here. It also stores the margins under a second key every time, whether or not they
    ''' were edited.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        On Error GoTo AddError

        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", vbInformation)
                    Exit Sub
                Case Else
            End Select
        End If

        If blnMarginChange Then
            AddUpdateMargin("Form11A", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
        End If

        ' Runs unconditionally, unlike the "Form11A" update above, so the key
        ' "Firm11AFirmRegisteration" is written on every print.
        AddUpdateMargin("Firm11AFirmRegisteration", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))

        ReportToView = Nothing
        ReportToView = New ReportDocument

        ReportToView.Load(Application.StartupPath & "\Reports\Form11A.rpt", OpenReportMethod.OpenReportByDefault)

        PopulateForm11()

        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        Dim intLeftMargin As Integer = CInt(Val(txtLeft.Text) * 56.7)
        Dim intTopMargin As Integer = CInt(Val(txtTop.Text) * 56.7)
        Dim MyCRPageMargins As PageMargins
        MyCRPageMargins.leftMargin = intLeftMargin
        MyCRPageMargins.topMargin = intTopMargin
        ReportToView.PrintOptions.ApplyPageMargins(MyCRPageMargins)
        frmPrint.Show()
        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegisteration : btnPrint_Click " & vbCrLf & Err.Description, vbInformation)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Each save handles and reports its own errors. This message appears only if none of them
        ' failed.
        blnSaveFailed = False
        ' The header is saved first, then the firm grid, then the appointment grid. Each save
        ' traps its own error, so a failure in one does not stop the later ones.
        SaveForm11A()
        SaveForm11ATable1()
        SaveForm11ATable2()
        If Not blnSaveFailed Then
            MsgBox("Data Saved Successfully")
        End If
    End Sub

#Region "Form11A Firm Registeration Table 1"
    ''' <summary>
    ''' Merges the firm grid into TDS_Form11ATable1. It fetches every stored row for this assessee
    ''' and year, updates rows whose grid column 0 holds an ID, adds rows whose ID is blank or zero,
    ''' and writes the table back through UpdateDataSet. Rows removed from the grid are not deleted
    ''' here, because the Delete Row menu removes them from the database at once.
    ''' </summary>
    Private Sub SaveForm11ATable1()
        On Error GoTo AddError
        Dim strSql As String
        Dim dt1 As New DataTable
        CheckDatabaseConnection()
        checkForm11ATable1()

        strSql = "Select * From TDS_Form11ATable1" & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "'"
        dt1 = GetTable(strSql)

        Dim dtRow As DataRow
        ' Only the sheet's non-empty rows are visited, so the blank padding rows added by the load
        ' and by Advance are not written.
        For I = 0 To sprPerticularsOfFirm_Sheet1.NonEmptyRowCount - 1
            Dim ID As Long
            ' Column 0 is bound to the ID column by LoadForm11ATable1. An empty cell gives Val = 0
            ' and makes the row count as new.
            ID = Val(sprPerticularsOfFirm_Sheet1.Cells(I, 0).Value)
            If ID = 0 Then
                dtRow = dt1.NewRow
            Else
                ' Picks the fetched row with the same ID. It is edited in place, so it is not
                ' added again below.
                dtRow = dt1.Select("Id=" & ID.ToString)(0)
            End If
            dtRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dtRow("AY") = txtAssessmentYear.Text
            ' Serial numbers are rewritten from grid position on every save; for example, the
            ' third visible row gets SrNo 3. Load orders by SrNo, so the saved order is the order
            ' on screen.
            dtRow("SrNo") = I + 1
            dtRow("Name") = sprPerticularsOfFirm_Sheet1.Cells(I, 1).Text
            dtRow("Address") = sprPerticularsOfFirm_Sheet1.Cells(I, 2).Text
            ' The date is kept as the cell's text, and the column is a 20-character string in both
            ' schemas.
            dtRow("Date") = sprPerticularsOfFirm_Sheet1.Cells(I, 3).Text
            ' Val turns a blank cell into 0 and keeps only a leading number, so "12abc" is stored
            ' as 12.
            dtRow("Intrest") = Val(sprPerticularsOfFirm_Sheet1.Cells(I, 4).Value)
            dtRow("Salary") = Val(sprPerticularsOfFirm_Sheet1.Cells(I, 5).Value)
            dtRow("Percentage") = Val(sprPerticularsOfFirm_Sheet1.Cells(I, 6).Value)
            dtRow("Remark") = sprPerticularsOfFirm_Sheet1.Cells(I, 7).Text

            If ID = 0 Then
                dt1.Rows.Add(dtRow)
            End If
        Next

        ' A False result from UpdateDataSet marks the save as failed, but the grid is still
        ' reloaded.
        If Not UpdateDataSet(strSql, dt1) Then blnSaveFailed = True
        ' Reloading puts the database-generated IDs of new rows into column 0. Without it, a
        ' second Save would insert those rows again as new ones.
        LoadForm11ATable1()
        Exit Sub
AddError:
        blnSaveFailed = True
        MsgBox("Error at frmForm11AFirmRegisteration : SaveForm11ATable1 " & vbCrLf & Err.Description, vbInformation)
    End Sub
    ''' <summary>
    ''' Binds the firm grid to the stored rows for this assessee and year, ordered by SrNo. ID is
    ''' selected first so that column 0 carries the key that save and delete rely on.
    ''' </summary>
    Private Sub LoadForm11ATable1()
        On Error GoTo AddError
        Dim strSql As String
        Dim DtTable1 As New DataTable
        CheckDatabaseConnection()
        checkForm11ATable1()
        strSql = "Select ID,Name,Address,Date,Intrest,Salary,Percentage,Remark From TDS_Form11ATable1" _
            & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "' Order by SrNo"
        DtTable1 = GetTable(strSql)
        ' Clears the sheet before rebinding so that no rows from an earlier load remain.
        sprPerticularsOfFirm_Sheet1.RowCount = 0
        sprPerticularsOfFirm_Sheet1.DataSource = DtTable1
        ' With fewer than five stored rows, the grid is padded to ten rows. For example, 3 saved
        ' rows show 7 blank rows beneath them, while 6 saved rows show exactly 6.
        If DtTable1.Rows.Count < 5 Then
            sprPerticularsOfFirm_Sheet1.RowCount = 10
        End If
        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegisteration : LoadForm11ATable1 " & vbCrLf & Err.Description, vbInformation)
    End Sub
    ''' <summary>
    ''' Creates TDS_Form11ATable1 if it is absent. On SQL Server it looks the name up in sys.Tables
    ''' and returns early when found. On MySQL it always runs CREATE TABLE IF NOT EXISTS. ID is
    ''' generated by the database in both, which is why the save code never assigns it.
    ''' </summary>
    Private Sub checkForm11ATable1()
        On Error GoTo AddError
        Dim strSql As String
        CheckDatabaseConnection()
        Dim tblname As String = "TDS_Form11ATable1"
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & tblname & "'"
            Dim rstTable As SqlClient.SqlDataReader
            rstTable = GetReader(strSql)
            ' The reader is closed on both branches before returning or creating the table.
            If rstTable.HasRows Then
                rstTable.Close()
                Exit Sub
            Else
                rstTable.Close()
            End If

            ' These column names (Name, Address, Date, Intrest, Salary, Percentage, Remark) are
            ' the ones the save, load and report code use by name. Renaming one here needs
            ' matching changes there and in the MySQL statement below.
            strSql = "CREATE TABLE [dbo].[" & tblname & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," _
                       & "[AssesseeNo] [bigint] NULL,[AY] [nvarchar](20) NULL,[SrNo] [bigint] NULL," _
                       & "[Name] [nvarchar](max) NULL,[Address] [nvarchar](max) NULL,[Date] [nvarchar](20) NULL," _
                       & "[Intrest] [float] NULL,[Salary] [float] NULL,[Percentage] [float] NULL," _
                       & "[Remark] [nvarchar](max) NULL,CONSTRAINT [PK_" & tblname & "] PRIMARY KEY CLUSTERED" _
                       & "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF," _
                       & " ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSql(strSql)
        Else
            strSql = "CREATE TABLE IF NOT EXISTS " & tblname & "(ID bigint NOT NULL AUTO_INCREMENT," _
                & "AssesseeNo bigint NULL,AY nvarchar(20) NULL,SrNo bigint NULL,Name nvarchar(1000) NULL," _
                & "Address nvarchar(1000) NULL,Date nvarchar(20) NULL,Intrest Double NULL,Salary Double NULL," _
                & "Percentage Double NULL,Remark nvarchar(1000) NULL ,PRIMARY KEY (`ID`));"
            RunSql(strSql)
        End If

        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegisteration: checkForm11ATable1 " & vbCrLf & Err.Description, vbInformation)
    End Sub
#End Region

#Region "Form11A Firm Registeration Table 2"
    ''' <summary>
    ''' Does the same merge as SaveForm11ATable1, but for the appointment grid and
    ''' TDS_Form11ATable2. Blank or zero IDs become new rows, known IDs update their stored row,
    ''' SrNo follows grid position, and the grid is reloaded to pick up new IDs.
    ''' </summary>
    Private Sub SaveForm11ATable2()
        On Error GoTo AddError
        Dim strSql As String
        Dim dt1 As New DataTable
        CheckDatabaseConnection()
        checkForm11ATable2()

        strSql = "Select * From TDS_Form11ATable2" & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "'"
        dt1 = GetTable(strSql)

        Dim dtRow As DataRow
        For I = 0 To sprPerticularAppointment_Sheet1.NonEmptyRowCount - 1
            Dim ID As Long
            ID = Val(sprPerticularAppointment_Sheet1.Cells(I, 0).Value)
            If ID = 0 Then
                dtRow = dt1.NewRow
            Else
                dtRow = dt1.Select("Id=" & ID.ToString)(0)
            End If
            dtRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dtRow("AY") = txtAssessmentYear.Text
            dtRow("SrNo") = I + 1
            dtRow("Name") = sprPerticularAppointment_Sheet1.Cells(I, 1).Text
            dtRow("Address") = sprPerticularAppointment_Sheet1.Cells(I, 2).Text
            dtRow("Date") = sprPerticularAppointment_Sheet1.Cells(I, 3).Text
            dtRow("Intrest") = Val(sprPerticularAppointment_Sheet1.Cells(I, 4).Value)
            dtRow("Salary") = Val(sprPerticularAppointment_Sheet1.Cells(I, 5).Value)
            dtRow("Percentage") = Val(sprPerticularAppointment_Sheet1.Cells(I, 6).Value)
            dtRow("Remark") = sprPerticularAppointment_Sheet1.Cells(I, 7).Text

            If ID = 0 Then
                dt1.Rows.Add(dtRow)
            End If
        Next

        ' As with Table1, a False result only sets the failure flag, and the reload below still
        ' runs.
        If Not UpdateDataSet(strSql, dt1) Then blnSaveFailed = True
        LoadForm11ATable2()
        Exit Sub
AddError:
        blnSaveFailed = True
        MsgBox("Error at frmForm11AFirmRegisteration : SaveForm11ATable2 " & vbCrLf & Err.Description, vbInformation)
    End Sub
    ''' <summary>
    ''' Binds the appointment grid with ID in column 0, ordered by SrNo. It pads to ten rows when
    ''' fewer than five are stored.
    ''' </summary>
    Private Sub LoadForm11ATable2()
        On Error GoTo AddError
        Dim strSql As String
        Dim DtTable1 As New DataTable
        CheckDatabaseConnection()
        checkForm11ATable2()
        strSql = "Select ID,Name,Address,Date,Intrest,Salary,Percentage,Remark From TDS_Form11ATable2" _
            & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "' Order by SrNo"
        DtTable1 = GetTable(strSql)
        sprPerticularAppointment_Sheet1.RowCount = 0
        sprPerticularAppointment_Sheet1.DataSource = DtTable1
        If DtTable1.Rows.Count < 5 Then
            sprPerticularAppointment_Sheet1.RowCount = 10
        End If
        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegisteration : LoadForm11ATable2 " & vbCrLf & Err.Description, vbInformation)
    End Sub
    ''' <summary>
    ''' Uses the same existence check and schema as checkForm11ATable1, applied to
    ''' TDS_Form11ATable2.
    ''' </summary>
    Private Sub checkForm11ATable2()
        On Error GoTo AddError
        Dim strSql As String
        CheckDatabaseConnection()
        Dim tblname As String = "TDS_Form11ATable2"
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & tblname & "'"
            Dim rstTable As SqlClient.SqlDataReader
            rstTable = GetReader(strSql)
            If rstTable.HasRows Then
                rstTable.Close()
                Exit Sub
            Else
                rstTable.Close()
            End If

            strSql = "CREATE TABLE [dbo].[" & tblname & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," _
                       & "[AssesseeNo] [bigint] NULL,[AY] [nvarchar](20) NULL,[SrNo] [bigint] NULL," _
                       & "[Name] [nvarchar](max) NULL,[Address] [nvarchar](max) NULL,[Date] [nvarchar](20) NULL," _
                       & "[Intrest] [float] NULL,[Salary] [float] NULL,[Percentage] [float] NULL," _
                       & "[Remark] [nvarchar](max) NULL,CONSTRAINT [PK_" & tblname & "] PRIMARY KEY CLUSTERED " _
                       & "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF," _
                       & " ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            RunSql(strSql)
        Else
            strSql = "CREATE TABLE IF NOT EXISTS " & tblname & "(ID bigint NOT NULL AUTO_INCREMENT," _
                & "AssesseeNo bigint NULL,AY nvarchar(20) NULL,SrNo bigint NULL,Name nvarchar(1000) NULL," _
                & "Address nvarchar(1000) NULL,Date nvarchar(20) NULL,Intrest Double NULL,Salary Double NULL," _
                & "Percentage Double NULL,Remark nvarchar(1000) NULL ,PRIMARY KEY (`ID`));"
            RunSql(strSql)
        End If

        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegisteration: checkForm11ATable2 " & vbCrLf & Err.Description, vbInformation)
    End Sub

#End Region

#Region "Form11AFirmRegisterationMain Table"
    ''' <summary>
    ''' Keeps one header row per assessee and year. It updates the first fetched row if there is
    ''' one, otherwise adds a new row. Unlike the grid saves it does not reload, because the text
    ''' boxes already show what was saved.
    ''' </summary>
    Private Sub SaveForm11A()
        On Error GoTo AddError
        Dim strSql As String
        Dim dt As New DataTable
        CheckDatabaseConnection()
        checkForm11A()
        strSql = "Select * From TDS_Form11A" & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "'"
        dt = GetTable(strSql)
        Dim dtRow As DataRow
        ' When several rows share this assessee and year, only the first fetched row is updated.
        If dt.Rows.Count = 0 Then
            dtRow = dt.NewRow
        Else
            dtRow = dt.Rows(0)
        End If

        dtRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        dtRow("AY") = txtAssessmentYear.Text
        dtRow("AssessingOfficer") = txtAssessingOfficer.Text
        dtRow("AssessmentYear1") = txtAssessmentYear1.Text
        dtRow("NameOfFirm") = txtNameOfFirm.Text
        dtRow("AssessmentYear2") = txtAssessmentYear2.Text
        dtRow("Date") = mskDate.Text
        dtRow("Address1") = txtAdd1.Text
        dtRow("Address2") = txtAdd2.Text

        If dt.Rows.Count = 0 Then
            dt.Rows.Add(dtRow)
        End If

        If Not UpdateDataSet(strSql, dt) Then blnSaveFailed = True
        Exit Sub
AddError:
        blnSaveFailed = True
        MsgBox("Error at frmForm11AFirmRegisteration : SaveForm11A " & vbCrLf & Err.Description, vbInformation)
    End Sub
    ''' <summary>
    ''' Overwrites the header boxes only when a stored row exists, so a new year keeps the defaults
    ''' set in Load. Null columns become empty text.
    ''' </summary>
    Private Sub LoadForm11A()
        On Error GoTo AddError

        Dim strSql As String
        Dim dt As New DataTable

        ' checkForm11A also opens the database connection before the query below runs.
        checkForm11A()

        strSql = "Select * From TDS_Form11A" & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAssessmentYear.Text, "'", "''") & "'"
        dt = GetTable(strSql)
        If dt.Rows.Count > 0 Then
            Dim dtRow As DataRow = dt.Rows(0)
            txtAssessingOfficer.Text = IIf(IsDBNull(dtRow("AssessingOfficer")), "", dtRow("AssessingOfficer"))
            txtAssessmentYear1.Text = IIf(IsDBNull(dtRow("AssessmentYear1")), "", dtRow("AssessmentYear1"))
            txtAssessmentYear2.Text = IIf(IsDBNull(dtRow("AssessmentYear2")), "", dtRow("AssessmentYear2"))
            txtNameOfFirm.Text = IIf(IsDBNull(dtRow("NameOfFirm")), "", dtRow("NameOfFirm"))
            mskDate.Text = IIf(IsDBNull(dtRow("Date")), "", dtRow("Date"))
            txtAdd1.Text = IIf(IsDBNull(dtRow("Address1")), "", dtRow("Address1"))
            txtAdd2.Text = IIf(IsDBNull(dtRow("Address2")), "", dtRow("Address2"))
        End If
        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegisteration : LoadForm11A " & vbCrLf & Err.Description, vbInformation)
    End Sub
    ''' <summary>
    ''' Creates TDS_Form11A if it is absent. The SQL Server path checks sys.Tables first, and the
    ''' MySQL path relies on IF NOT EXISTS. Its columns match the fields written by SaveForm11A and
    ''' read by LoadForm11A.
    ''' </summary>
    Private Sub checkForm11A()
        On Error GoTo AddError
        Dim strSql As String
        CheckDatabaseConnection()
        Dim tblname As String = "TDS_Form11A"
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & tblname & "'"
            Dim rstTable As SqlClient.SqlDataReader
            rstTable = GetReader(strSql)
            If rstTable.HasRows Then
                rstTable.Close()
                Exit Sub
            Else
                rstTable.Close()
            End If

            strSql = "CREATE TABLE [dbo].[" & tblname & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," _
                & "[AssesseeNo] [bigint] NULL,[AY] [nvarchar](20) NULL,[AssessingOfficer] [nvarchar](max) NULL," _
                & "[AssessmentYear1] [nvarchar](20) NULL,[NameOfFirm] [nvarchar](max) NULL,[AssessmentYear2] [nvarchar](20) NULL," _
                & "[Date] [nvarchar](20) NULL,[Address1] [nvarchar](max) NULL,[Address2] [nvarchar](max) NULL," _
                & "CONSTRAINT [PK_" & tblname & "] PRIMARY KEY CLUSTERED" _
                & "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF," _
                & " ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSql(strSql)
        Else
            strSql = "CREATE TABLE IF NOT EXISTS " & tblname & "(ID bigint NOT NULL AUTO_INCREMENT," _
                & "AssesseeNo bigint NULL,AY nvarchar(20) NULL,AssessingOfficer nvarchar(1000) NULL," _
                & "AssessmentYear1 nvarchar(20) NULL,NameOfFirm nvarchar(1000) NULL,AssessmentYear2 nvarchar(20) NULL," _
                & "Date nvarchar(20) NULL,Address1 nvarchar(1000) NULL,Address2 nvarchar(1000) NULL ,PRIMARY KEY (`ID`));"
            RunSql(strSql)
        End If

        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegisteration: checkForm11A " & vbCrLf & Err.Description, vbInformation)
    End Sub
#End Region

    ''' <summary>
    ''' Each GotFocus handler selects the whole text, so typing replaces the previous value.
    ''' </summary>
    Private Sub txtAssessmentYear1_GotFocus(sender As Object, e As EventArgs) Handles txtAssessmentYear1.GotFocus
        txtAssessmentYear1.SelectAll()
    End Sub

    Private Sub txtAssessingOfficer_GotFocus(sender As Object, e As EventArgs) Handles txtAssessingOfficer.GotFocus
        txtAssessingOfficer.SelectAll()
    End Sub

    Private Sub txtNameOfFirm_GotFocus(sender As Object, e As EventArgs) Handles txtNameOfFirm.GotFocus
        txtNameOfFirm.SelectAll()
    End Sub

    Private Sub txtAssessmentYear2_GotFocus(sender As Object, e As EventArgs) Handles txtAssessmentYear2.GotFocus
        txtAssessmentYear2.SelectAll()
    End Sub

    Private Sub mskDate_GotFocus(sender As Object, e As EventArgs) Handles mskDate.GotFocus
        mskDate.SelectAll()
    End Sub

    Private Sub txtAdd1_GotFocus(sender As Object, e As EventArgs) Handles txtAdd1.GotFocus
        txtAdd1.SelectAll()
    End Sub

    Private Sub txtAdd2_GotFocus(sender As Object, e As EventArgs) Handles txtAdd2.GotFocus
        txtAdd2.SelectAll()
    End Sub

    Private Sub txtAssessmentYear_GotFocus(sender As Object, e As EventArgs) Handles txtAssessmentYear.GotFocus
        txtAssessmentYear.SelectAll()
    End Sub

    ''' <summary>
    ''' For the firm grid, asks for confirmation and then deletes the active row. A row with a
    ''' stored ID is removed from TDS_Form11ATable1 at once, without waiting for Save. A row with no
    ''' ID is only removed from the grid. The remaining rows get new serial numbers at the next
    ''' save.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo AddError
        If MsgBox("Do you want to delete the selected row?", vbQuestion + vbYesNo) = vbYes Then

            Dim strSql As String
            Dim lngID As Long
            lngID = Val(sprPerticularsOfFirm_Sheet1.Cells(sprPerticularsOfFirm_Sheet1.ActiveRowIndex, 0).Value)

            If lngID > 0 Then
                CheckDatabaseConnection()
                strSql = "Delete From TDS_Form11ATable1 Where ID =" & lngID.ToString
                RunSql(strSql)
                sprPerticularsOfFirm_Sheet1.RemoveRows(sprPerticularsOfFirm_Sheet1.ActiveRowIndex, 1)
            Else
                sprPerticularsOfFirm_Sheet1.RemoveRows(sprPerticularsOfFirm_Sheet1.ActiveRowIndex, 1)
            End If
        End If
        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegisteration : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, vbInformation)
    End Sub

    ''' <summary>
    ''' Prints the firm grid as shown on screen, including unsaved edits.
    ''' </summary>
    Private Sub PreviewPrintSheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintSheetToolStripMenuItem.Click
        PrintSpreadSheet(sprPerticularsOfFirm, "", "GalreRen e-TDS")
    End Sub

    ''' <summary>
    ''' Prints the appointment grid as shown on screen.
    ''' </summary>
    Private Sub PreviewPrintSheetToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PreviewPrintSheetToolStripMenuItem1.Click
        PrintSpreadSheet(sprPerticularAppointment, "", "GalreRen e-TDS")
    End Sub

    ''' <summary>
    ''' Same as the firm-grid delete, but for the appointment grid and TDS_Form11ATable2.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem1.Click
        On Error GoTo AddError
        If MsgBox("Do you want to delete the selected row?", vbQuestion + vbYesNo) = vbYes Then

            Dim strSql As String
            Dim lngID As Long
            lngID = Val(sprPerticularAppointment_Sheet1.Cells(sprPerticularAppointment_Sheet1.ActiveRowIndex, 0).Value)

            If lngID > 0 Then
                CheckDatabaseConnection()
                strSql = "Delete From TDS_Form11ATable2 Where ID =" & lngID.ToString
                RunSql(strSql)
                sprPerticularAppointment_Sheet1.RemoveRows(sprPerticularAppointment_Sheet1.ActiveRowIndex, 1)
            Else
                sprPerticularAppointment_Sheet1.RemoveRows(sprPerticularAppointment_Sheet1.ActiveRowIndex, 1)
            End If
        End If
        Exit Sub
AddError:
        MsgBox("Error at frmForm11AFirmRegisteration : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, vbInformation)
    End Sub

    ''' <summary>
    ''' When the user advances forward out of the last cell, one row is appended so entry can
    ''' continue past the padded rows.
    ''' </summary>
    Private Sub sprPerticularAppointment_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPerticularAppointment.Advance
        If e.AdvanceNext = True Then
            sprPerticularAppointment_Sheet1.RowCount = sprPerticularAppointment_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Appends one row to the firm grid when the user advances forward past its end.
    ''' </summary>
    Private Sub sprPerticularsOfFirm_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPerticularsOfFirm.Advance
        If e.AdvanceNext = True Then
            sprPerticularsOfFirm_Sheet1.RowCount = sprPerticularsOfFirm_Sheet1.RowCount + 1
        End If

    End Sub

    Private Sub txtLeft_GotFocus(sender As Object, e As EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub

    ''' <summary>
    ''' Any edit sets the flag, even retyping the same value, so the next Preview or Print stores
    ''' the margins.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_GotFocus(sender As Object, e As EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text only if the cell is selected and neither its
    ''' column nor the cell itself is locked. Locked cells keep their value.
    ''' </summary>
    Private Sub sprPerticularAppointment_KeyDown(sender As Object, e As KeyEventArgs) Handles sprPerticularAppointment.KeyDown
        Dim intI As Integer
        Dim intJ As Integer
        intI = sprPerticularAppointment_Sheet1.ActiveRowIndex
        intJ = sprPerticularAppointment_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPerticularAppointment_Sheet1.IsSelected(intI, intJ) And Not sprPerticularAppointment_Sheet1.Columns(intJ).Locked Then
                If Not sprPerticularAppointment_Sheet1.Cells(intI, intJ).Locked Then
                    sprPerticularAppointment_Sheet1.Cells(intI, intJ).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then
        End If
    End Sub

    ''' <summary>
    ''' Applies the same clearing rule to the firm grid.
    ''' </summary>
    Private Sub sprPerticularsOfFirm_KeyDown(sender As Object, e As KeyEventArgs) Handles sprPerticularsOfFirm.KeyDown
        Dim intI As Integer
        Dim intJ As Integer
        intI = sprPerticularsOfFirm_Sheet1.ActiveRowIndex
        intJ = sprPerticularsOfFirm_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPerticularsOfFirm_Sheet1.IsSelected(intI, intJ) And Not sprPerticularsOfFirm_Sheet1.Columns(intJ).Locked Then
                If Not sprPerticularsOfFirm_Sheet1.Cells(intI, intJ).Locked Then
                    sprPerticularsOfFirm_Sheet1.Cells(intI, intJ).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then
        End If

    End Sub

    ''' <summary>
    ''' On hover each button shows btnImage.Image, and on leave it returns to
    ''' btnImage.BackgroundImage, which Load set as the starting image.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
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

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
