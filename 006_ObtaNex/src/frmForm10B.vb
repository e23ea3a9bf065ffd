Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Public Class frmForm10B
    ''' <summary>
    ''' Set True by any edit of txtLeft or txtTop. Preview and Print save the margins only while it
    ''' is True and then clear it, so unchanged margins are not written again.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Private Sub frmForm10B_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failure below shows a message and skips the rest of the load. ErrProc is the last
        ' statement, so no Resume is needed to leave.
        On Error GoTo ErrProc
        Dim lngTop As Short, lngLeft As Short

        ' Opened as a child of MDIParent1. The form and its panels take their colour and
        ' background picture from the default instance of frmAssesseeIndex so they match that
        ' screen.
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        GroupBox2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        GroupBox2.BackgroundImageLayout = ImageLayout.Stretch
        pnlMain.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        pnlMain.BackgroundImageLayout = ImageLayout.Stretch
        grpAnnexureI.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        grpAnnexureI.BackgroundImageLayout = ImageLayout.Stretch
        grpAnnexureII.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        grpAnnexureII.BackgroundImageLayout = ImageLayout.Stretch
        grpAnnexureIII.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        grpAnnexureIII.BackgroundImageLayout = ImageLayout.Stretch

        ' The map created by New is replaced at once by the grid's focused-mode map. Adding F2 to
        ' it lets the user start editing the current Annexure III cell from the keyboard.
        Dim inp As New FarPoint.Win.Spread.InputMap
        inp = sprAnn3.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        inp.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        ' The tables must exist before LoadForm10B and LoadForm10BAnnIII query them further down.
        ' Each check handles its own errors, so a failure in one does not stop the other or the
        ' load.
        CheckForm10B()
        CheckForm10BAnn3()
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        ' lblFY becomes half of the AssesseeNo/FY key that every load, save and report query here
        ' filters on.
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        txtName.Text = TaxPro_TDS.strAssesseeName
        txtCity.Text = frmAssesseeIndex.txtCity.Text
        ' The date is kept as text in day/month/year form with leading zeros and is saved
        ' unchanged to the text column Date.
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        ' Place and the balance field both start as the city from the assessee index. These are
        ' only defaults for a year with nothing saved.
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        txtBalance.Text = frmAssesseeIndex.txtCity.Text
        txtYear.Text = frmAssesseeIndex.cboFY.Text

        ' The main panel is the section shown first; the three annexure groups stay hidden until
        ' their radio button is chosen.
        pnlMain.Visible = True
        pnlMain.BringToFront()
        grpAnnexureI.Visible = False


        grpAnnexureII.Visible = False


        grpAnnexureIII.Visible = False


        pnlMain.Left = 7
        pnlMain.Top = 159
        pnlMain.Width = 1070
        pnlMain.Height = 460

        ' Loading runs after the defaults above so that saved values win. When no row exists for
        ' this assessee and year, the defaults stay as they are.
        LoadForm10B()
        LoadForm10BAnnIII()
        ' The margins stored for "Form10B" are shown in the boxes. Filling the boxes fires their
        ' TextChanged handlers, so blnMarginChange is cleared just after to mark the margins as
        ' unchanged.
        GetMargin("Form10B", lngLeft, lngTop)
        txtLeft.Text = lngLeft
        txtTop.Text = lngTop
        blnMarginChange = False
        Me.Text = Me.Text & "- " & TaxPro_TDS.strAssesseeName

        Exit Sub
ErrProc:
        MsgBox("Error at frmForm10B :frmForm10B_Load" & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Makes sure the main table exists, using the SQL dialect chosen by blnIsMySql, so that loads
    ''' and saves of the single Form 10B row can run.
    ''' </summary>
    Private Sub CheckForm10B()
        On Error GoTo ErrHandler
        Dim strSql As String, strTable As String
        Dim drTemp As SqlDataReader

        strTable = "TDS_Form10B"
        ' On SQL Server the catalog view sys.Tables is asked for a table of this name. Any row
        ' returned means the table exists and nothing is created.
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTable & "'"
            drTemp = GetReader(strSql)
            If drTemp.HasRows = True Then
                drTemp.Close()
                Exit Sub
            Else
                drTemp.Close()
                ' One row per assessee and year is expected, holding every text field of the form.
                ' The annexure columns are nvarchar(max) here but nvarchar(300) in the MySQL
                ' branch, so text over 300 characters fits only on SQL Server.
                strSql = "CREATE TABLE [dbo].[" & strTable & "]" &
                "([ID] [bigint] IDENTITY(1,1) NOT NULL," &
                "[AssesseeNo] [bigint] NULL," &
                "[FY] [nvarchar](20) NULL," &
                "[Name] [nvarchar](150) NULL," &
                "[City] [nvarchar](100) NULL," &
                "[Balance] [nvarchar](100) NULL," &
                "[Year] [nvarchar](50) NULL," &
                "[Place] [nvarchar](100) NULL," &
                "[Date] [nvarchar](20) NULL," &
                "[AnnexureI1] [nvarchar](max) NULL," &
                "[AnnexureI2] [nvarchar](max) NULL," &
                "[AnnexureI3] [nvarchar](max) NULL," &
                "[AnnexureI4] [nvarchar](max) NULL," &
                "[AnnexureI5] [nvarchar](max) NULL," &
                "[AnnexureI6] [nvarchar](max) NULL," &
                "[AnnexureI7] [nvarchar](max) NULL," &
                "[AnnexureI8a] [nvarchar](max) NULL," &
                "[AnnexureI8b] [nvarchar](max) NULL," &
                "[AnnexureI8c] [nvarchar](max) NULL," &
                "[AnnexureII1] [nvarchar](max) NULL," &
                "[AnnexureII2] [nvarchar](max) NULL," &
                "[AnnexureII3] [nvarchar](max) NULL," &
                "[AnnexureII4] [nvarchar](max) NULL," &
                "[AnnexureII5] [nvarchar](max) NULL," &
                "[AnnexureII6] [nvarchar](max) NULL," &
                "[AnnexureII7] [nvarchar](max) NULL," &
                "[AnnexureII8] [nvarchar](max) NULL," &
                "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " &
                "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " &
                "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSqlResumeNext(strSql)
            End If
        Else
            ' MySQL needs no separate existence check because CREATE TABLE IF NOT EXISTS does
            ' nothing when the table is already there. AddAutoIcrementinID is then called for this
            ' table in the MySQL branch only.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTable & "(" &
                "ID bigint NOT NULL AUTO_INCREMENT," &
                "AssesseeNo bigint NULL," &
                "FY nvarchar(20) NULL," &
                "Name nvarchar(150) NULL," &
                "City nvarchar(100) NULL," &
                "Balance nvarchar(100) NULL," &
                "Year nvarchar(50) NULL," &
                "Place nvarchar(100) NULL," &
                "Date nvarchar(20) NULL," &
                "AnnexureI1 nvarchar(300) NULL," &
                "AnnexureI2 nvarchar(300) NULL," &
                "AnnexureI3 nvarchar(300) NULL," &
                "AnnexureI4 nvarchar(300) NULL," &
                "AnnexureI5 nvarchar(300) NULL," &
                "AnnexureI6 nvarchar(300) NULL," &
                "AnnexureI7 nvarchar(300) NULL," &
                "AnnexureI8a nvarchar(300) NULL," &
                "AnnexureI8b nvarchar(300) NULL," &
                "AnnexureI8c nvarchar(300) NULL," &
                "AnnexureII1 nvarchar(300) NULL," &
                "AnnexureII2 nvarchar(300) NULL," &
                "AnnexureII3 nvarchar(300) NULL," &
                "AnnexureII4 nvarchar(300) NULL," &
                "AnnexureII5 nvarchar(300) NULL," &
                "AnnexureII6 nvarchar(300) NULL," &
                "AnnexureII7 nvarchar(300) NULL," &
                "AnnexureII8 nvarchar(300) NULL ," &
                "PRIMARY KEY (`ID`));"
            RunSqlResumeNext(strSql)
            clsCreateTable.AddAutoIcrementinID(strTable)
        End If
Exit_ErrHandler:
        Exit Sub

' Errors are logged and reported, then control resumes at the exit label, so the form load goes on
' even if the table could not be checked or created.
ErrHandler:
        Dim strError As String = "Error at frmForm10B: CheckForm10B "
        LogError(strError)
        ReportErrors()
        Resume Exit_ErrHandler
    End Sub
    ''' <summary>
    ''' Follows the same pattern as CheckForm10B for the Annexure III table. That table holds one
    ''' row per grid line, ordered by SrNo and renumbered by grid position on each save.
    ''' </summary>
    Private Sub CheckForm10BAnn3()
        On Error GoTo ErrHandler
        Dim strSql As String, strTable As String, intCounter As Integer, lngRows As Long
        Dim drTemp As SqlDataReader

        ' The connection is checked before the catalog query here, which CheckForm10B, run just
        ' before this, does not do.
        DataGateway.CheckDatabaseConnection()
        strTable = "TDS_Form10BAnnIII"
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTable & "'"
            drTemp = GetReader(strSql)
            If drTemp.HasRows = True Then
                drTemp.Close()
                Exit Sub
            Else
                drTemp.Close()
                strSql = "CREATE TABLE [dbo].[" & strTable & "]" &
                "([ID] [bigint] IDENTITY(1,1) NOT NULL," &
                "[AssesseeNo] [bigint] NULL," &
                "[FY] [nvarchar](20) NULL," &
                "[SrNo] [bigint] NULL," &
                "[Name] [nvarchar](max) NULL," &
                "[Concern] [nvarchar](max) NULL," &
                "[NominalValue] [float] NULL," &
                "[InvestmentIncome] [float] NULL," &
                "[YesNo] [nvarchar](10) NULL," &
                "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " &
                "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " &
                "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSqlResumeNext(strSql)
            End If
        Else
            strSql = "CREATE TABLE IF NOT EXISTS " & strTable & "(" &
                "ID bigint NOT NULL AUTO_INCREMENT," &
                "AssesseeNo bigint NULL," &
                "FY nvarchar(20) NULL," &
                "SrNo bigint NULL," &
                "Name nvarchar(300) NULL," &
                "Concern nvarchar(300) NULL," &
                "NominalValue Double NULL," &
                "InvestmentIncome Double NULL," &
                "YesNo nvarchar(10) NULL ,PRIMARY KEY (`ID`));"

            RunSqlResumeNext(strSql)
            clsCreateTable.AddAutoIcrementinID(strTable)
        End If
Exit_ErrHandler:
        Exit Sub

ErrHandler:
        Dim strError As String = "Error at frmForm10B: CheckForm10BAnn3 "
        LogError(strError)
        ReportErrors()
        Resume Exit_ErrHandler
    End Sub


    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles radAnnexureI.CheckedChanged
        grpAnnexureI.Visible = True
        grpAnnexureI.BringToFront()

        grpAnnexureII.Visible = False

        grpAnnexureIII.Visible = False

        grpAnnexureI.Left = 8
        grpAnnexureI.Top = 170
        grpAnnexureI.Width = 1068
        grpAnnexureI.Height = 447
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles radAnnexureII.CheckedChanged
        grpAnnexureII.Visible = True
        grpAnnexureII.BringToFront()
        grpAnnexureI.Visible = False

        grpAnnexureIII.Visible = False

        grpAnnexureII.Left = 8
        grpAnnexureII.Top = 158
        grpAnnexureII.Width = 1068
        grpAnnexureII.Height = 447
    End Sub

    ''' <summary>
    ''' Same pattern for the Annexure III grid group.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles radAnnexureIII.CheckedChanged
        grpAnnexureIII.Visible = True
        grpAnnexureIII.BringToFront()
        grpAnnexureI.Visible = False

        grpAnnexureII.Visible = False

        grpAnnexureIII.Left = 8
        grpAnnexureIII.Top = 168
        grpAnnexureIII.Width = 1068
        grpAnnexureIII.Height = 447
    End Sub

    ''' <summary>
    ''' Builds the report and shows it in frmPreview. The steps must stay in this order, because the
    ''' fields and subreport can only be filled after the .rpt file is loaded.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo ErrProc

        ' Margins are saved before the report is built, so the values used below are also the ones
        ' stored for next time.
        If blnMarginChange = True Then
            AddUpdateMargin("Form10B", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        ' Report.ReportToView is a shared slot. Each preview or print replaces it with a fresh
        ' document loaded from Reports\Form10B.rpt under the application folder.
        Report.ReportToView = Nothing
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form10B.rpt", OpenReportMethod.OpenReportByDefault)
        Populate10B()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Dim myNewPageMargins As CrystalDecisions.Shared.PageMargins
        ' Val reads the typed number, and a blank or non-numeric box gives 0. The value is scaled
        ' by 56.7 into the units PageMargins takes, so a left margin of 10 becomes 567.
        myNewPageMargins.leftMargin = Val(txtLeft.Text) * 56.7
        myNewPageMargins.topMargin = Val(txtTop.Text) * 56.7

        Report.ReportToView.PrintOptions.ApplyPageMargins(myNewPageMargins)
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView

        frmPreview.Show()
Exit_ErrProc:
        Exit Sub
ErrProc:
        MsgBox("Error at frmForm10B : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_ErrProc
    End Sub

    ''' <summary>
    ''' Copies the on-screen text into the report's named text objects, so unsaved edits to the text
    ''' boxes do appear. The Annexure III subreport instead reads the stored rows, so grid changes
    ''' appear only after Save.
    ''' </summary>
    Private Sub Populate10B()
        On Error GoTo ErrProc
        Dim strSQL As String
        Dim dtTable As DataTable

        SetCrText(Report.ReportToView, "txtName", txtName.Text)
        SetCrText(Report.ReportToView, "txtCity", txtCity.Text)
        SetCrText(Report.ReportToView, "txtBalance", txtBalance.Text)
        SetCrText(Report.ReportToView, "txtYear", txtYear.Text)
        SetCrText(Report.ReportToView, "txtPlace", txtPlace.Text)
        SetCrText(Report.ReportToView, "mskDate", mskDate.Text)
        SetCrText(Report.ReportToView, "txtAnnexureI1", txtAnnexureI1.Text)
        SetCrText(Report.ReportToView, "txtAnnexureI2", txtAnnexureI2.Text)
        SetCrText(Report.ReportToView, "txtAnnexureI3", txtAnnexureI3.Text)
        SetCrText(Report.ReportToView, "txtAnnexureI4", txtAnnexureI4.Text)
        SetCrText(Report.ReportToView, "txtAnnexureI5", txtAnnexureI5.Text)
        SetCrText(Report.ReportToView, "txtAnnexureI6", txtAnnexureI6.Text)
        SetCrText(Report.ReportToView, "txtAnnexureI7", txtAnnexureI7.Text)
        SetCrText(Report.ReportToView, "txtAnnexureI8a", txtAnnexureI8a.Text)
        SetCrText(Report.ReportToView, "txtAnnexureI8b", txtAnnexureI8b.Text)
        SetCrText(Report.ReportToView, "txtAnnexureI8c", txtAnnexureI8c.Text)
        SetCrText(Report.ReportToView, "txtAnnII1", txtAnnII1.Text)
        SetCrText(Report.ReportToView, "txtAnnII2", txtAnnII2.Text)
        SetCrText(Report.ReportToView, "txtAnnII3", txtAnnII3.Text)
        SetCrText(Report.ReportToView, "txtAnnII4", txtAnnII4.Text)
        SetCrText(Report.ReportToView, "txtAnnII5", txtAnnII5.Text)
        SetCrText(Report.ReportToView, "txtAnnII6", txtAnnII6.Text)
        SetCrText(Report.ReportToView, "txtAnnII7", txtAnnII7.Text)
        SetCrText(Report.ReportToView, "txtAnnII8", txtAnnII8.Text)

        ' Val turns the assessee label into a number, e.g. "12A" gives 12 and a blank gives 0.
        ' Each single quote in the year is doubled, so O'x is sent as 'O''x' and the string
        ' literal stays intact.
        strSQL = "SELECT  * from TDS_Form10BAnnIII as Form10BAnnIII  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' "
        dtTable = GetTable(strSQL)
        ' The subreport must be named Form10BAnnIII inside Form10B.rpt. If it is not, the error
        ' handler here shows a message and the caller still goes on to open the main report.
        Report.ReportToView.OpenSubreport("Form10BAnnIII").SetDataSource(dtTable)

Exit_ErrProc:
        Exit Sub
ErrProc:
        MsgBox("Error at frmForm10B : Populate10B " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_ErrProc
    End Sub


    ''' <summary>
    ''' Returns to the main section. Its bounds were fixed once in the load, so only visibility
    ''' changes here.
    ''' </summary>
    Private Sub radMain_CheckedChanged(sender As Object, e As EventArgs) Handles radMain.CheckedChanged
        pnlMain.Visible = True
        pnlMain.BringToFront()
        grpAnnexureI.Visible = False

        grpAnnexureII.Visible = False

        grpAnnexureIII.Visible = False

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Label14_Click(sender As Object, e As EventArgs) Handles Label14.Click

    End Sub

    ''' <summary>
    ''' Prints with the same report build as Preview, but first blocks users whose licence is the
    ''' standard product.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        On Error GoTo Err_Handler

        ' The block applies only when blnETDSStandard is False, the licence type is LIC_VERSION
        ' and the product is ETDS_STANDARD. Every other product falls through Case Else and
        ' prints.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
                Case Else
            End Select
        End If

        If blnMarginChange = True Then
            AddUpdateMargin("Form10B", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        Report.ReportToView = Nothing
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form10B.rpt", OpenReportMethod.OpenReportByDefault)
        Populate10B()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim myNewPageMargins As CrystalDecisions.Shared.PageMargins
        myNewPageMargins.leftMargin = Val(txtLeft.Text) * 56.7
        myNewPageMargins.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(myNewPageMargins)

        ' Unlike Preview, no viewer's ReportSource is set here. frmPrint is only shown, with the
        ' built document left in Report.ReportToView.
        frmPrint.Show()


Exit_Err_Handler:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm10B : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Saves the main row first and then the grid. Each routine catches its own errors and shows
    ''' its own success message, so the second still runs after a failure in the first, and a full
    ''' save shows two messages.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveForm10B()
        SaveForm10BAnnIII()

    End Sub
    ''' <summary>
    ''' Writes the Annexure III grid for this assessee and year, updating rows whose ID is in column
    ''' 0 and inserting rows without one, then reloads the grid.
    ''' </summary>
    Private Sub SaveForm10BAnnIII()
        On Error GoTo ErrProc
        Dim strSql As String, lngRows As Long, intCtr As Integer, lngID As Long
        Dim dtTable As DataTable, drNewRow As DataRow

        strSql = "Select * From TDS_Form10BAnnIII Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "'"
        ' The table is loaded with every stored row so that existing rows can be found by ID. Rows
        ' no longer in the grid stay in the database, since only DeleteRowToolStripMenuItem
        ' removes them.
        dtTable = GetTable(strSql)
        ' NonEmptyRowCount minus one is the last index to visit. With nothing entered it is -1 and
        ' the loop does not run, but the table is still sent and the success message still shows.
        lngRows = sprAnn3_Sheet1.NonEmptyRowCount - 1

        For intCtr = 0 To lngRows
            ' Column 0 holds the database ID bound by LoadForm10BAnnIII. A blank or zero there
            ' marks a line not yet saved.
            lngID = Val(sprAnn3_Sheet1.Cells(intCtr, 0).Value)
            If lngID = 0 Then
                drNewRow = dtTable.NewRow
            Else
                ' Select returns the stored row with this ID. If none matches, indexing (0) fails
                ' and the error handler logs it, so nothing is written.
                drNewRow = dtTable.Select("Id=" & lngID.ToString)(0)
            End If
            drNewRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            drNewRow("FY") = lblFY.Text
            ' SrNo is renumbered from the grid position on every save, e.g. the third line gets 3,
            ' so the order on screen becomes the order LoadForm10BAnnIII reads back.
            drNewRow("SrNo") = intCtr + 1
            drNewRow("Name") = sprAnn3_Sheet1.Cells(intCtr, 1).Text
            drNewRow("Concern") = sprAnn3_Sheet1.Cells(intCtr, 2).Text
            ' Val turns a blank or non-numeric cell into 0 for the float columns.
            drNewRow("NominalValue") = Val(sprAnn3_Sheet1.Cells(intCtr, 3).Value)
            drNewRow("InvestmentIncome") = Val(sprAnn3_Sheet1.Cells(intCtr, 4).Value)
            drNewRow("YesNo") = sprAnn3_Sheet1.Cells(intCtr, 5).Text
            ' Only new rows are added. Fetched rows are already in the table, and their changed
            ' values go out through UpdateDataSet.
            If lngID = 0 Then dtTable.Rows.Add(drNewRow)
        Next
        UpdateDataSet(strSql, dtTable)
        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
        ' Reloading puts the new IDs into column 0. Without it, a second save would see zeros
        ' again and insert the same lines twice.
        LoadForm10BAnnIII()

Exit_ErrProc:
        Exit Sub
ErrProc:
        Dim strError As String = "Error at frmForm10B : SaveFormForm10BAnnIII "
        LogError(strError)
        ReportErrors()
        Resume Exit_ErrProc
    End Sub

    ''' <summary>
    ''' Fills the grid with the stored Annexure III rows in SrNo order. ID is selected first because
    ''' saving and deleting read it from column 0.
    ''' </summary>
    Private Sub LoadForm10BAnnIII()
        On Error GoTo ErrProc
        Dim strSql As String, lngRows As Long
        Dim dtTable As DataTable

        DataGateway.CheckDatabaseConnection()
        strSql = "Select ID,Name,Concern,NominalValue,InvestmentIncome,YesNo From TDS_Form10BAnnIII Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "'" & " Order by SrNo"
        dtTable = GetTable(strSql)
        ' Clearing the rows before binding drops any lines from an earlier load.
        sprAnn3_Sheet1.RowCount = 0
        sprAnn3_Sheet1.DataSource = dtTable
        ' With fewer than five stored lines, the grid is grown to ten rows so there are blank
        ' lines to type into, e.g. 3 stored lines leave 7 blank. With five or more, only the
        ' stored lines show and more come from the Advance handler.
        If dtTable.Rows.Count < 5 Then
            sprAnn3_Sheet1.RowCount = 10
        End If

Exit_ErrProc:
        Exit Sub
ErrProc:
        MsgBox("Error at frmForm10B : LoadForm10BAnnIII " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_ErrProc
    End Sub

    ''' <summary>
    ''' Writes the one main row for this assessee and year from the text boxes, updating it when it
    ''' exists and inserting it otherwise.
    ''' </summary>
    Private Sub SaveForm10B()
        On Error GoTo ErrProc
        Dim strSql As String
        Dim dtTable As DataTable, drNewRow As DataRow

        strSql = "Select * From TDS_Form10B Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "'"
        dtTable = GetTable(strSql)
        ' With no stored row a new detached row is made. NewRow does not add it, so the count is
        ' still 0 at the Add below and the row is added exactly once.
        If dtTable.Rows.Count = 0 Then
            drNewRow = dtTable.NewRow
        Else
            ' Only the first matching row is used; if more than one existed, the others would be
            ' left unchanged.
            drNewRow = dtTable.Rows(0)
        End If
        drNewRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        drNewRow("FY") = lblFY.Text
        drNewRow("Year") = txtYear.Text
        drNewRow("Name") = txtName.Text
        drNewRow("City") = txtCity.Text
        drNewRow("Balance") = txtBalance.Text
        drNewRow("Place") = txtPlace.Text
        drNewRow("Date") = mskDate.Text
        drNewRow("AnnexureI1") = txtAnnexureI1.Text
        drNewRow("AnnexureI2") = txtAnnexureI2.Text
        drNewRow("AnnexureI3") = txtAnnexureI3.Text
        drNewRow("AnnexureI4") = txtAnnexureI4.Text
        drNewRow("AnnexureI5") = txtAnnexureI5.Text
        drNewRow("AnnexureI6") = txtAnnexureI6.Text
        drNewRow("AnnexureI7") = txtAnnexureI7.Text
        drNewRow("AnnexureI8a") = txtAnnexureI8a.Text
        drNewRow("AnnexureI8b") = txtAnnexureI8b.Text
        drNewRow("AnnexureI8c") = txtAnnexureI8c.Text
        drNewRow("AnnexureII1") = txtAnnII1.Text
        drNewRow("AnnexureII2") = txtAnnII2.Text
        drNewRow("AnnexureII3") = txtAnnII3.Text
        drNewRow("AnnexureII4") = txtAnnII4.Text
        drNewRow("AnnexureII5") = txtAnnII5.Text
        drNewRow("AnnexureII6") = txtAnnII6.Text
        drNewRow("AnnexureII7") = txtAnnII7.Text
        drNewRow("AnnexureII8") = txtAnnII8.Text

        If dtTable.Rows.Count = 0 Then dtTable.Rows.Add(drNewRow)
        UpdateDataSet(strSql, dtTable)
        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)

Exit_ErrProc:
        Exit Sub
ErrProc:
        MsgBox("Error at frmForm10B : SaveForm10B " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_ErrProc
    End Sub

    ''' <summary>
    ''' Puts the stored main row into the text boxes. With no row for this assessee and year nothing
    ''' changes, and a NULL column becomes an empty box.
    ''' </summary>
    Private Sub LoadForm10B()
        On Error GoTo ErrProc
        Dim strSql As String
        Dim drRow As DataRow
        Dim dtTable As DataTable

        strSql = "Select * From TDS_Form10B Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "'"
        dtTable = GetTable(strSql)
        If dtTable.Rows.Count > 0 Then

            drRow = dtTable.Rows(0)
            ' IIf evaluates both branches, but reading a DBNull value from the row does not fail,
            ' so the check only picks the text shown.
            txtYear.Text = IIf(IsDBNull(drRow("Year")) = True, "", drRow("Year"))
            txtName.Text = IIf(IsDBNull(drRow("Name")) = True, "", drRow("Name"))
            txtCity.Text = IIf(IsDBNull(drRow("City")) = True, "", drRow("City"))
            txtBalance.Text = IIf(IsDBNull(drRow("Balance")) = True, "", drRow("Balance"))
            txtPlace.Text = IIf(IsDBNull(drRow("Place")) = True, "", drRow("Place"))
            mskDate.Text = IIf(IsDBNull(drRow("Date")) = True, "", drRow("Date"))
            txtAnnexureI1.Text = IIf(IsDBNull(drRow("AnnexureI1")) = True, "", drRow("AnnexureI1"))
            txtAnnexureI2.Text = IIf(IsDBNull(drRow("AnnexureI2")) = True, "", drRow("AnnexureI2"))
            txtAnnexureI3.Text = IIf(IsDBNull(drRow("AnnexureI3")) = True, "", drRow("AnnexureI3"))
            txtAnnexureI4.Text = IIf(IsDBNull(drRow("AnnexureI4")) = True, "", drRow("AnnexureI4"))
            txtAnnexureI5.Text = IIf(IsDBNull(drRow("AnnexureI5")) = True, "", drRow("AnnexureI5"))
            txtAnnexureI6.Text = IIf(IsDBNull(drRow("AnnexureI6")) = True, "", drRow("AnnexureI6"))
            txtAnnexureI7.Text = IIf(IsDBNull(drRow("AnnexureI7")) = True, "", drRow("AnnexureI7"))
            txtAnnexureI8a.Text = IIf(IsDBNull(drRow("AnnexureI8a")) = True, "", drRow("AnnexureI8a"))
            txtAnnexureI8b.Text = IIf(IsDBNull(drRow("AnnexureI8b")) = True, "", drRow("AnnexureI8b"))
            txtAnnexureI8c.Text = IIf(IsDBNull(drRow("AnnexureI8c")) = True, "", drRow("AnnexureI8c"))
            txtAnnII1.Text = IIf(IsDBNull(drRow("AnnexureII1")) = True, "", drRow("AnnexureII1"))
            txtAnnII2.Text = IIf(IsDBNull(drRow("AnnexureII2")) = True, "", drRow("AnnexureII2"))
            txtAnnII3.Text = IIf(IsDBNull(drRow("AnnexureII3")) = True, "", drRow("AnnexureII3"))
            txtAnnII4.Text = IIf(IsDBNull(drRow("AnnexureII4")) = True, "", drRow("AnnexureII4"))
            txtAnnII5.Text = IIf(IsDBNull(drRow("AnnexureII5")) = True, "", drRow("AnnexureII5"))
            txtAnnII6.Text = IIf(IsDBNull(drRow("AnnexureII6")) = True, "", drRow("AnnexureII6"))
            txtAnnII7.Text = IIf(IsDBNull(drRow("AnnexureII7")) = True, "", drRow("AnnexureII7"))
            txtAnnII8.Text = IIf(IsDBNull(drRow("AnnexureII8")) = True, "", drRow("AnnexureII8"))
        End If

Exit_ErrProc:
        Exit Sub
ErrProc:
        MsgBox("Error at frmForm10B : LoadForm10B " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_ErrProc
    End Sub

    ''' <summary>
    ''' Selecting all text on entry lets typing replace the whole value; the same applies to each
    ''' Enter handler below.
    ''' </summary>
    Private Sub txtName_Enter(sender As Object, e As EventArgs) Handles txtName.Enter
        txtName.SelectAll()
    End Sub

    Private Sub txtCity_Enter(sender As Object, e As EventArgs) Handles txtCity.Enter
        txtCity.SelectAll()
    End Sub

    Private Sub txtBalance_Enter(sender As Object, e As EventArgs) Handles txtBalance.Enter
        txtBalance.SelectAll()
    End Sub

    Private Sub txtYear_Enter(sender As Object, e As EventArgs) Handles txtYear.Enter
        txtYear.SelectAll()
    End Sub

    Private Sub txtPlace_Enter(sender As Object, e As EventArgs) Handles txtPlace.Enter
        txtPlace.SelectAll()
    End Sub

    Private Sub mskDate_Enter(sender As Object, e As EventArgs) Handles mskDate.Enter
        mskDate.SelectAll()
    End Sub

    Private Sub txtLeft_Enter(sender As Object, e As EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub

    ''' <summary>
    ''' Any change to the left margin marks the margins for saving at the next Preview or Print, and
    ''' the top margin handler below does the same.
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

    ''' <summary>
    ''' Hovering shows btnImage's foreground picture as the button background, and leaving restores
    ''' the normal background. The same pair is repeated for each button and radio button below.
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

    Private Sub radMain_MouseHover(sender As Object, e As EventArgs) Handles radMain.MouseHover
        radMain.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub

    Private Sub radMain_MouseLeave(sender As Object, e As EventArgs) Handles radMain.MouseLeave
        radMain.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub radAnnexureI_MouseHover(sender As Object, e As EventArgs) Handles radAnnexureI.MouseHover
        radAnnexureI.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub radAnnexureI_MouseLeave(sender As Object, e As EventArgs) Handles radAnnexureI.MouseLeave
        radAnnexureI.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub radAnnexureII_MouseHover(sender As Object, e As EventArgs) Handles radAnnexureII.MouseHover
        radAnnexureII.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub radAnnexureII_MouseLeave(sender As Object, e As EventArgs) Handles radAnnexureII.MouseLeave
        radAnnexureII.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub radAnnexureIII_MouseHover(sender As Object, e As EventArgs) Handles radAnnexureIII.MouseHover
        radAnnexureIII.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub radAnnexureIII_MouseLeave(sender As Object, e As EventArgs) Handles radAnnexureIII.MouseLeave
        radAnnexureIII.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Moving forward past the last cell adds one row, so entry can continue beyond the rows set by
    ''' LoadForm10BAnnIII. Moving backward adds nothing.
    ''' </summary>
    Private Sub sprAnn3_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAnn3.Advance
        If e.AdvanceNext Then sprAnn3_Sheet1.RowCount = sprAnn3_Sheet1.RowCount + 1
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell only when it is selected and not locked. The change
    ''' reaches the database only at the next Save.
    ''' </summary>
    Private Sub sprAnn3_KeyDown(sender As Object, e As KeyEventArgs) Handles sprAnn3.KeyDown
        Dim intRow As Integer, intCol As Integer
        intRow = sprAnn3_Sheet1.ActiveRowIndex
        intCol = sprAnn3_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprAnn3_Sheet1.IsSelected(intRow, intCol) = True And sprAnn3_Sheet1.Cells(intRow, intCol).Locked = False Then
                sprAnn3_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prints or previews the grid control itself rather than the Form 10B report, so it shows the
    ''' lines as they stand on screen.
    ''' </summary>
    Private Sub PreviewPrintSheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintSheetToolStripMenuItem.Click
        PrintSpreadSheet(sprAnn3, "", "TaxPro e-TDS")

    End Sub

    ''' <summary>
    ''' Removes the active grid line after confirmation. A line with a stored ID is deleted from the
    ''' database at once, without waiting for Save.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo ErrHandler
        Dim cmd As SqlCommand = New SqlCommand
        Dim long_ID As Long, strSQL As String
        If MsgBox("Do you want to delete the selected row?", vbQuestion + vbYesNo) = vbYes Then

            ' The ID comes from column 0. Zero means the line was never saved, so only the grid
            ' row is removed.
            long_ID = Val(sprAnn3_Sheet1.Cells(sprAnn3_Sheet1.ActiveRowIndex, 0).Value)
            If long_ID > 0 Then
                DataGateway.CheckDatabaseConnection()
                ' The remaining lines keep their old SrNo in the database until the next Save
                ' renumbers them.
                strSQL = "Delete From TDS_Form10BAnnIII Where ID =" & long_ID.ToString
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
                cmd = Nothing
                sprAnn3_Sheet1.RemoveRows(sprAnn3_Sheet1.ActiveRowIndex, 1)
            Else
                sprAnn3_Sheet1.RemoveRows(sprAnn3_Sheet1.ActiveRowIndex, 1)
            End If
        End If
        cmd = Nothing

Exit_ErrHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm10B : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_ErrHandler
    End Sub

    Private Sub txtAnnII1_Enter(sender As Object, e As EventArgs) Handles txtAnnII1.Enter
        txtAnnII1.SelectAll()
    End Sub

    Private Sub txtAnnII2_Enter(sender As Object, e As EventArgs) Handles txtAnnII2.Enter
        txtAnnII2.SelectAll()
    End Sub

    Private Sub txtAnnII3_Enter(sender As Object, e As EventArgs) Handles txtAnnII3.Enter
        txtAnnII3.SelectAll()
    End Sub

    Private Sub txtAnnII4_Enter(sender As Object, e As EventArgs) Handles txtAnnII4.Enter
        txtAnnII4.SelectAll()
    End Sub

    Private Sub txtAnnII5_Enter(sender As Object, e As EventArgs) Handles txtAnnII5.Enter
        txtAnnII5.SelectAll()
    End Sub

    Private Sub txtAnnII6_Enter(sender As Object, e As EventArgs) Handles txtAnnII6.Enter
        txtAnnII6.SelectAll()
    End Sub

    Private Sub txtAnnII7_Enter(sender As Object, e As EventArgs) Handles txtAnnII7.Enter
        txtAnnII7.SelectAll()
    End Sub

    Private Sub txtAnnII8_Enter(sender As Object, e As EventArgs) Handles txtAnnII8.Enter
        txtAnnII8.SelectAll()
    End Sub

    Private Sub txtAnnexureI1_Enter(sender As Object, e As EventArgs) Handles txtAnnexureI1.Enter
        txtAnnexureI1.SelectAll()
    End Sub
    Private Sub txtAnnexureI2_Enter(sender As Object, e As EventArgs) Handles txtAnnexureI2.Enter
        txtAnnexureI2.SelectAll()
    End Sub
    Private Sub txtAnnexureI3_Enter(sender As Object, e As EventArgs) Handles txtAnnexureI3.Enter
        txtAnnexureI3.SelectAll()
    End Sub
    Private Sub txtAnnexureI4_Enter(sender As Object, e As EventArgs) Handles txtAnnexureI4.Enter
        txtAnnexureI4.SelectAll()
    End Sub
    Private Sub txtAnnexureI5_Enter(sender As Object, e As EventArgs) Handles txtAnnexureI5.Enter
        txtAnnexureI5.SelectAll()
    End Sub
    Private Sub txtAnnexureI6_Enter(sender As Object, e As EventArgs) Handles txtAnnexureI6.Enter
        txtAnnexureI6.SelectAll()
    End Sub

    Private Sub txtAnnexureI7_Enter(sender As Object, e As EventArgs) Handles txtAnnexureI7.Enter
        txtAnnexureI7.SelectAll()
    End Sub

    Private Sub txtAnnexureI8a_Enter(sender As Object, e As EventArgs) Handles txtAnnexureI8a.Enter
        txtAnnexureI8a.SelectAll()
    End Sub

    Private Sub txtAnnexureI8b_Enter(sender As Object, e As EventArgs) Handles txtAnnexureI8b.Enter
        txtAnnexureI8b.SelectAll()
    End Sub

    Private Sub txtAnnexureI8c_Enter(sender As Object, e As EventArgs) Handles txtAnnexureI8c.Enter
        txtAnnexureI8c.SelectAll()
    End Sub


End Class
