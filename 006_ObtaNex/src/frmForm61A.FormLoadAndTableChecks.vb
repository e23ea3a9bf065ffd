' Fills the Form 61A screen from the assessee index form when it opens, keeps the district list in
' step with the chosen state, makes sure the return and transaction tables exist, and turns
' single-letter codes into display text. Load raises blnLoadingTransaction and blnFormLoad, copies
' names, address, status and financial year across, and clears every flag again at ExitHandler on
' success and on error. The state handler and DistrictNameToCode both read district rows from the
' shared dtCode table. CheckAIR_Form_61A_Trans_Detail_Table builds its table name from lblFY, so
' it depends on Load having set that label first.
Imports System.Data.SqlClient

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    Private Sub frmForm61A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any runtime error jumps to ErrHandler, which shows the message and resumes at
        ' ExitHandler, so the flags and the cursor are still reset after a failure.
        On Error GoTo ErrHandler
        Dim intLeft As Short
        Dim intTop As Short

        Cursor = Cursors.WaitCursor
        ' These flags stay raised for the whole load and are cleared together at ExitHandler,
        ' whether the load finished or failed.
        blnLoadingTransaction = True
        blnFormLoad = True
        blnForm61AChanged = False

        LoadCodeList()

        MdiParent = MDIParent1

        ' This new InputMap is replaced at the next assignment by the grid's own focused-mode map,
        ' and only that map gets the F2 binding.
        Dim sprIM As New FarPoint.Win.Spread.InputMap

        ' The Load Data button is shown only when blnAlwaysLoadChallanWiseData is True.
        If blnAlwaysLoadChallanWiseData = True Then
            btnLoadData.Visible = True
        Else
            btnLoadData.Visible = False
        End If
        sprIM = sprTranDetail.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)

        ' Pressing F2 in the focused grid starts editing the current cell.
        sprIM.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        ' Widths cascade from the MDI parent: the tab is 30 narrower, the group boxes 20 narrower
        ' than the tab, txtError 30 narrower than grpValidation, and the grid 20 narrower than
        ' GroupBox4; for a parent 1200 wide that gives 1170, 1150, 1120 and 1130.
        tab61A.Width = MDIParent1.Width - 30
        GroupBox1.Width = tab61A.Width - 20
        GroupBox3.Width = tab61A.Width - 20
        grpValidation.Width = tab61A.Width - 20
        txtError.Width = grpValidation.Width - 30
        GroupBox4.Width = tab61A.Width - 20
        sprTranDetail.Width = GroupBox4.Width - 20

        ' This city value is overwritten further down by the responsible person's city, so that
        ' later assignment is the one that stays.
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        ' Today's date as two-digit day, two-digit month and four-digit year separated by slashes.
        txtDate.Text = DateTime.Today.ToString("dd/MM/yyyy")

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        tab61A.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab61A.BackgroundImageLayout = ImageLayout.Stretch

        ' This is a string comparison, and year ranges written as "YYYY-YYYY" sort in year order.
        ' Any year from 2016-2017 onward is pinned to "2015-2016", while earlier years pass
        ' through unchanged. lblFY later names the transaction table.
        If frmAssesseeIndex.cboFY.Text >= "2016-2017" Then
            lblFY.Text = "2015-2016"
            mskFY.Text = "2015-2016"
        Else
            lblFY.Text = frmAssesseeIndex.cboFY.Text
            mskFY.Text = frmAssesseeIndex.cboFY.Text
        End If

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateEAIR.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNilReturn.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnVerifyPAN.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnOpenValidationUtility.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnOpenExcelTemplate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnRemoveSpecialCharacter.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' The Form61A print margins are shown as text; if GetMargin leaves the two Short variables
        ' untouched, both show as 0.
        Report.GetMargin("Form61A", intLeft, intTop)
        txtLeft.Text = CStr(intLeft)
        txtTop.Text = CStr(intTop)

        txtName.Text = strAssesseeName
        ' PAN and TAN are trimmed and upper-cased before display.
        txtPAN.Text = UCase(Trim(frmAssesseeIndex.txtPAN.Text))
        txtTAN.Text = UCase(Trim(frmAssesseeIndex.txtTAN.Text))

        txtFlat.Text = frmAssesseeIndex.txtFlat.Text
        ' Building, road and colony are cut to their first 25 characters, and shorter text is kept
        ' whole. Flat and city are copied without a limit.
        txtBuilding.Text = Microsoft.VisualBasic.Left(frmAssesseeIndex.txtPremises.Text, 25)
        txtRoad.Text = Microsoft.VisualBasic.Left(frmAssesseeIndex.txtRoad.Text, 25)
        txtColony.Text = Microsoft.VisualBasic.Left(frmAssesseeIndex.txtArea.Text, 25)
        txtCity.Text = frmAssesseeIndex.txtCity.Text
        cboDistrict.Text = frmAssesseeIndex.txtDistrict.Text
        ' UTTARAKHAND is shown as UTTARANCHAL and every other state is copied as is. Setting the
        ' text can select a matching item and fire cboState_SelectedIndexChanged, which refills
        ' the district list and sets blnForm61AChanged; ExitHandler sets that flag back to False.
        If frmAssesseeIndex.cboState.Text = "UTTARAKHAND" Then
            cboState.Text = "UTTARANCHAL"
        Else
            cboState.Text = frmAssesseeIndex.cboState.Text
        End If

        ' Only the first six characters of the masked PIN are kept.
        txtPin.Text = Microsoft.VisualBasic.Left(frmAssesseeIndex.mskPIN.Text, 6)
        txtPRName.Text = frmAssesseeIndex.txtPRNAme.Text
        txtPRFatherName.Text = frmAssesseeIndex.txtPRFatherName.Text
        txtDesignation.Text = frmAssesseeIndex.txtPRDesignation.Text
        txtPlace.Text = frmAssesseeIndex.txtPRCity.Text

        ' Individual and HUF map to their full names, the four firm kinds map to Firm, and the
        ' three company kinds map to Company. Every other status, including an empty one, clears
        ' the selection with index -1.
        Select Case frmAssesseeIndex.cboStatus.Text
            Case "Individual"
                cboStatus.Text = "Individual"
            Case "HUF"
                cboStatus.Text = "Hindu Undivided Family"
            Case "Firm",
                "Professional Firm",
                "Unregistered Firm",
                "Limited Liability Firm"
                cboStatus.Text = "Firm"

            Case "AOP" : cboStatus.SelectedIndex = -1
            Case "AOP (Trusts)" : cboStatus.SelectedIndex = -1
            Case "BOI" : cboStatus.SelectedIndex = -1

            Case "Artificial Juridical Person" : cboStatus.SelectedIndex = -1
            Case "Co-operative Society" : cboStatus.SelectedIndex = -1

            Case "Public Company",
                "Private Company",
                "Foreign Company"
                cboStatus.Text = "Company"
            Case "Local Authority"
                cboStatus.SelectedIndex = -1
            Case Else
                cboStatus.SelectedIndex = -1
        End Select

        ' Lets queued window messages, such as painting and the events fired by the assignments
        ' above, run before loading continues.
        System.Windows.Forms.Application.DoEvents()
        ' When challan-wise data is not always loaded, blnFormLoad is dropped before the return
        ' type is set to its first item. Otherwise it stays True through LoadForm61AInfo.
        If blnAlwaysLoadChallanWiseData = False Then
            blnFormLoad = False
        End If
        cboReturnType.SelectedIndex = 0

        If blnAlwaysLoadChallanWiseData = True Then
            LoadForm61AInfo()
        End If

        System.Windows.Forms.Application.DoEvents()
        ' The third tab page is taken off the tab control on every load.
        tab61A.TabPages.Remove(TabPage3)
        blnMarginChange = False
        ' The assessee name is appended to the existing title after "- ".
        Me.Text = Me.Text & "- " & strAssesseeName
' Reached both at normal completion and through Resume from ErrHandler. It also clears the
' transaction and margin change flags, so the form starts with nothing marked as changed.
ExitHandler:
        blnFormLoad = False
        blnLoadingTransaction = False
        blnForm61AChanged = False
        blnForm61ATransactionChange = False
        blnMarginChange = False
        Cursor = Cursors.Default

        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm61A : Form_Load " + vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    Private Sub cboState_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboState.SelectedIndexChanged

        Dim intCounter As Integer
        Dim intCount As Integer

        Cursor = Cursors.WaitCursor
        ' An empty selection clears the district list and leaves without marking the form as
        ' changed.
        If cboState.SelectedIndex = -1 Then
            cboDistrict.Items.Clear()
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' Any real state selection marks the form as changed.
        blnForm61AChanged = True
        ' On cboState_Change event, Change the districts populated in the districts combo

        If dtCode.Select("StateName='" & cboState.Text & "'").Length > 0 Then
            ' Each Select call uses the same filter, so it returns the same rows in the same
            ' order. The count taken here therefore matches the rows indexed in the loop. For a
            ' state with three districts the count is 3 and the loop adds rows 0 to 2.
            intCount = dtCode.Select("StateName='" & cboState.Text & "'").Length
        Else
            intCount = 0
        End If

        ' The list is cleared first so that districts of the previous state never remain. With a
        ' count of 0 the loop runs 0 To -1 and adds nothing.
        cboDistrict.Items.Clear()
        For intCounter = 0 To intCount - 1
            cboDistrict.Items.Add(dtCode.Select("StateName='" & cboState.Text & "'")(intCounter).Item("DistrictName").ToString())
        Next
        Cursor = Cursors.Default
    End Sub
    Private Sub CheckAIR_Form_No_61ATable()
        On Error GoTo ErrHAndler
        Dim rs As SqlDataReader
        Dim strSQL As String
        Dim strTable As String

        ' The database connection is checked before any query is sent.
        Call CheckDatabaseConnection()

        strTable = "AIR_Form_No_61A"

        ' blnIsMySql chooses the dialect. SQL Server looks the table up in sys.Tables, while MySQL
        ' relies on CREATE TABLE IF NOT EXISTS.
        If Not blnIsMySql Then
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            rs = GetReader(strSQL)

            ' The table already exists, so the reader is closed and nothing is created. The reader
            ' is closed on both paths before leaving or before the CREATE runs.
            If rs.HasRows = True Then
                rs.Close()
                Exit Sub
            End If

            rs.Close()

            ' Every column is nullable and there is no key. Dates are kept as text and only
            ' ValueOfTransaction is numeric (float). The column list must stay in step with the
            ' MySQL statement below.
            strSQL = "CREATE TABLE [dbo].[" & strTable & "]([AssesseeNo] [bigint] NULL,[Name] [nvarchar](150) NULL,[ReturnType] [nvarchar](10) NULL,[FlatNo] [nvarchar](50) NULL,[FloorNo] [nvarchar](50) NULL,[BuildingName] [nvarchar](150) NULL,[BlockSector] [nvarchar](50) NULL,[Road] [nvarchar](200) NULL,[City] [nvarchar](100) NULL,[District] [nvarchar](50) NULL,[State] [nvarchar](150) NULL,[Pin] [nvarchar](10) NULL,[Status] [nvarchar](50) NULL,[FY] [nvarchar](10) NULL,[AddressCIB] [nvarchar](150) NULL,[NoOfTransaction] [nvarchar](50) NULL,[ValueOfTransaction] [float] NULL,[CITCode] [nvarchar](50) NULL,[PRName] [nvarchar](150) NULL,[PRDesignation] [nvarchar](100) NULL,[PRFatherName] [nvarchar](100) NULL,[DateOfReturn] [nvarchar](10) NULL,[VerificationPlace] [nvarchar](50) NULL,[VerificationDate] [nvarchar](10) NULL,[VeriFicationName] [nvarchar](150) NULL,[Medium] [nvarchar](50) NULL,[SupplementryNo] [bigint] NULL,[OriginalRRRNumber] [nvarchar](50) NULL,[OriginalRRRDate] [nvarchar](50) NULL,[PreviousRRRNumber] [nvarchar](50) NULL,[PreviousRRRDate] [nvarchar](50) NULL,[ResponseTypeFlag] [nvarchar](150) NULL,[CITLetterDate] [nvarchar](20) NULL,[CITLetterRefNumber] [nvarchar](50) NULL,[Colony] [nvarchar](50) NULL) ON [PRIMARY]"
            Call RunSql(strSQL)
        Else

            ' The same columns as the SQL Server table, with Double for the float column. The IF
            ' NOT EXISTS clause makes running this again harmless.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTable & "(AssesseeNo bigint NULL,Name nvarchar(150) NULL,ReturnType nvarchar(10) NULL,FlatNo nvarchar(50) NULL,FloorNo nvarchar(50) NULL,BuildingName nvarchar(150) NULL,BlockSector nvarchar(50) NULL,Road nvarchar(200) NULL,City nvarchar(100) NULL,District nvarchar(50) NULL,State nvarchar(150) NULL,Pin nvarchar(10) NULL,Status nvarchar(50) NULL,FY nvarchar(10) NULL,AddressCIB nvarchar(150) NULL,NoOfTransaction nvarchar(50) NULL,ValueOfTransaction Double NULL,CITCode nvarchar(50) NULL,PRName nvarchar(150) NULL,PRDesignation nvarchar(100) NULL,PRFatherName nvarchar(100) NULL,DateOfReturn nvarchar(10) NULL,VerificationPlace nvarchar(50) NULL,VerificationDate nvarchar(10) NULL,VeriFicationName nvarchar(150) NULL,Medium nvarchar(50) NULL,SupplementryNo bigint NULL,OriginalRRRNumber nvarchar(50) NULL,OriginalRRRDate nvarchar(50) NULL,PreviousRRRNumber nvarchar(50) NULL,PreviousRRRDate nvarchar(50) NULL,ResponseTypeFlag nvarchar(150) NULL,CITLetterDate nvarchar(20) NULL,CITLetterRefNumber nvarchar(50) NULL,Colony nvarchar(50) NULL)"
            Call RunSql(strSQL)
        End If

ExitHandler:
        Exit Sub

ErrHAndler:
        MsgBox("Error at frmForm61A : CheckAIR_Form_No_61ATable " + vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    Private Sub CheckAIR_Form_61A_Trans_Detail_Table()
        On Error GoTo ErrHAndler
        Dim rs As SqlDataReader
        Dim strSQL As String
        Dim strTable As String

        Call CheckDatabaseConnection()
        ' Both branches build the same name. Hyphens in the financial year become underscores, so
        ' "2015-2016" gives AIR_Form_61A_Trans_Detail_2015_2016, one table per year, read from
        ' lblFY as set during Load.
        If blnIsMySql = False Then
            strTable = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")
        Else
            strTable = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")
        End If

        If Not blnIsMySql Then
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            rs = GetReader(strSQL)

            ' For an existing SQL Server table, errors are ignored from here on while PANFlag is
            ' added. If the ALTER fails, for example when the column is already there, it does not
            ' reach ErrHAndler, and the procedure leaves without creating anything.
            If rs.HasRows = True Then
                rs.Close()
                On Error Resume Next
                strSQL = "Alter Table [" & strTable & "] Add PANFlag [nvarchar](5) NULL"
                Call RunSqlResumeNext(strSQL)
                Exit Sub
            End If

            rs.Close()

            ' ID is an identity starting at 1 and stepping by 1, with a clustered primary key
            ' named PK_ plus the table name. TPName and TransCode are nvarchar(max). Each Last
            ' column mirrors a current column of the same transaction row.
            strSQL = "CREATE TABLE [dbo].[" & strTable & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[SrNo] [nvarchar](50) NULL,[JointTransPartyCount] [nvarchar](10) NULL,[DateOfTransaction] [nvarchar](20) NULL,[TPName] [nvarchar](max) NULL,[TPPAN] [nvarchar](20) NULL,[Form61Indicator] [nvarchar](10) NULL,[GovtIndicator] [nvarchar](10) NULL,[TPFlatNo] [nvarchar](50) NULL,[TPFloorNo] [nvarchar](50) NULL,[TPBuildName] [nvarchar](150) NULL,[TPSector] [nvarchar](50) NULL,[TPRoad] [nvarchar](150) NULL,[TPColony] [nvarchar](50) NULL,[TPCity] [nvarchar](50) NULL,[TPDistrict] [nvarchar](50) NULL,[TPState] [nvarchar](150) NULL,[TPPin] [nvarchar](10) NULL,[ModeOfTrans] [nvarchar](50) NULL,[TransAmount] [float] NULL,[TransCode] [nvarchar](max) NULL,[OffName] [nvarchar](150) NULL,[OffFlatNo] [nvarchar](50) NULL,[OffFloorNo] [nvarchar](50) NULL,[OffBuildName] [nvarchar](150) NULL,[OffSectorNo] [nvarchar](50) NULL,[OffRoad] [nvarchar](150) NULL,[OffColony] [nvarchar](50) NULL,[OffCity] [nvarchar](50) NULL,[OffDistrict] [nvarchar](50) NULL,[OffState] [nvarchar](150) NULL,[OffPin] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[RevisionMode] [nvarchar](10) NULL,[TransactionDetailRecordNo] [nvarchar](20) NULL,[LastJointTransPartyCount] [nvarchar](10) NULL,[LastDateOfTransaction] [nvarchar](20) NULL,[LastTPName] [nvarchar](150) NULL,[LastTPPAN] [nvarchar](20) NULL,[LastForm61Indicator] [nvarchar](10) NULL,[LastGovtIndicator] [nvarchar](10) NULL,[LastTPFlatNo] [nvarchar](50) NULL,[LastTPFloorNo] [nvarchar](50) NULL,[LastTPBuildName] [nvarchar](150) NULL,[LastTPSector] [nvarchar](50) NULL,[LastTPRoad] [nvarchar](150) NULL,[LastTPColony] [nvarchar](50) NULL,[LastTPCity] [nvarchar](50) NULL,[LastTPDistrict] [nvarchar](50) NULL,[LastTPState] [nvarchar](150) NULL,[LastTPPin] [nvarchar](10) NULL,[LastModeOfTrans] [nvarchar](20) NULL,[LastTransAmount] [float] NULL,[LastTransCode] [nvarchar](max) NULL,[LastOffName] [nvarchar](150) NULL,[LastOffFlatNo] [nvarchar](50) NULL,[LastOffFloorNo] [nvarchar](50) NULL,[LastOffBuildName] [nvarchar](150) NULL,[LastOffSectorNo] [nvarchar](50) NULL,[LastOffRoad] [nvarchar](150) NULL,[LastOffColony] [nvarchar](50) NULL,[LastOffCity] [nvarchar](150) NULL,[LastOffDistrict] [nvarchar](50) NULL,[LastOffState] [nvarchar](150) NULL,[LastOffPin] [nvarchar](10) NULL,[LastTransactionDetailRecordNo] [nvarchar](20) NULL,[PANFlag] [nvarchar](5) NULL,CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"
            Call RunSql(strSQL)
        Else
            ' The MySQL table uses an AUTO_INCREMENT primary key on ID, limits TPName and
            ' TransCode to 500 characters, and includes PANFlag from the start.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTable & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,SrNo nvarchar(50) NULL,JointTransPartyCount nvarchar(10) NULL,DateOfTransaction nvarchar(20) NULL,TPName nvarchar(500) NULL,TPPAN nvarchar(20) NULL,Form61Indicator nvarchar(10) NULL,GovtIndicator nvarchar(10) NULL,TPFlatNo nvarchar(50) NULL,TPFloorNo nvarchar(50) NULL,TPBuildName nvarchar(150) NULL,TPSector nvarchar(50) NULL,TPRoad nvarchar(150) NULL,TPColony nvarchar(50) NULL,TPCity nvarchar(50) NULL,TPDistrict nvarchar(50) NULL,TPState nvarchar(150) NULL,TPPin nvarchar(10) NULL,ModeOfTrans nvarchar(50) NULL,TransAmount Double NULL,TransCode nvarchar(500) NULL,OffName nvarchar(150) NULL,OffFlatNo nvarchar(50) NULL,OffFloorNo nvarchar(50) NULL,OffBuildName nvarchar(150) NULL,OffSectorNo nvarchar(50) NULL,OffRoad nvarchar(150) NULL,OffColony nvarchar(50) NULL,OffCity nvarchar(50) NULL,OffDistrict nvarchar(50) NULL,OffState nvarchar(150) NULL,OffPin nvarchar(10) NULL,ReturnType nvarchar(10) NULL,RevisionMode nvarchar(10) NULL,TransactionDetailRecordNo nvarchar(20) NULL,LastJointTransPartyCount nvarchar(10) NULL,LastDateOfTransaction nvarchar(20) NULL,LastTPName nvarchar(150) NULL,LastTPPAN nvarchar(20) NULL,LastForm61Indicator nvarchar(10) NULL,LastGovtIndicator nvarchar(10) NULL,LastTPFlatNo nvarchar(50) NULL,LastTPFloorNo nvarchar(50) NULL,LastTPBuildName nvarchar(150) NULL,LastTPSector nvarchar(50) NULL,LastTPRoad nvarchar(150) NULL,LastTPColony nvarchar(50) NULL,LastTPCity nvarchar(50) NULL,LastTPDistrict nvarchar(50) NULL,LastTPState nvarchar(150) NULL,LastTPPin nvarchar(10) NULL,LastModeOfTrans nvarchar(20) NULL,LastTransAmount Double NULL,LastTransCode nvarchar(500) NULL,LastOffName nvarchar(150) NULL,LastOffFlatNo nvarchar(50) NULL,LastOffFloorNo nvarchar(50) NULL,LastOffBuildName nvarchar(150) NULL,LastOffSectorNo nvarchar(50) NULL,LastOffRoad nvarchar(150) NULL,LastOffColony nvarchar(50) NULL,LastOffCity nvarchar(150) NULL,LastOffDistrict nvarchar(50) NULL,LastOffState nvarchar(150) NULL,LastOffPin nvarchar(10) NULL,LastTransactionDetailRecordNo nvarchar(20) NULL,PANFlag nvarchar(5) NULL ,PRIMARY KEY (`ID`));"
            Call RunSql(strSQL)
        End If

ExitHandler:
        Exit Sub

ErrHAndler:
        MsgBox("Error at frmForm61A : CheckAIR_Form_61A_Trans_Detail_Table " + vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    Private Sub sprTranDetail_Advance(ByVal eventSender As Object, ByVal eventArgs As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprTranDetail.Advance
        ' Advance fires when the user moves past the edge of the grid. Moving forward appends one
        ' row so entry can continue, and moving backward adds nothing.
        If eventArgs.AdvanceNext Then
            sprTranDetail_Sheet1.RowCount = sprTranDetail_Sheet1.RowCount + 1
        End If
    End Sub

''' <summary>
''' Declared without a return type, so it returns Object. The result is the DistrictCode of the
''' first dtCode row matching both state and district, or "" when none match. After an error it
''' shows a message and returns Nothing, because no value was assigned.
''' </summary>
Public Function DistrictNameToCode(ByVal strDistrict As String, ByVal strState As String)

        On Error GoTo ErrHandler

        If dtCode.Select("StateName='" & strState & "' And DistrictName='" & strDistrict & "'").Length > 0 Then
            Return dtCode.Select("StateName='" & strState & "' And DistrictName='" & strDistrict & "'")(0).Item("DistrictCode").ToString()
        Else
            Return ""
        End If
ExitHandler:
        Exit Function
ErrHandler:
        MsgBox("Error at frmForm61A : DistrictNameToCode " + vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Function

    ''' <summary>
    ''' The result is assigned through the function name, and any code not listed gives "". The
    ''' letters overlap with CodeToTransactionMode, where D means DEMAND DRAFT rather than DVD, so
    ''' the converter must match the column being read.
    ''' </summary>
    Private Function CodeToMedium(ByVal strMedium As String)

        On Error GoTo Errhandler


        Select Case strMedium
            Case "C"
                CodeToMedium = "CD"
            Case "F"
                CodeToMedium = "FLOPPY"
            Case "D"
                CodeToMedium = "DVD"
            Case "I"
                CodeToMedium = "INTERNET ONLINE"
            Case "O"
                CodeToMedium = "OTHER"
            Case Else
                CodeToMedium = ""
        End Select
ExitHandler:
        Exit Function
Errhandler:
        MsgBox("Error at frmForm61A : CodeToMedium " + vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler

    End Function

    ''' <summary>
    ''' C, Q, R, D and O map to the printed transaction modes and any other value gives "". Like the
    ''' other converters it returns Object, and after an error it returns Nothing.
    ''' </summary>
    Public Function CodeToTransactionMode(ByVal strMode As String)

        On Error GoTo Errhandler


        Select Case strMode
            Case "C"
                CodeToTransactionMode = "CASH"
            Case "Q"
                CodeToTransactionMode = "CHEQUE"
            Case "R"
                CodeToTransactionMode = "CREDIT CARD"
            Case "D"
                CodeToTransactionMode = "DEMAND DRAFT"
            Case "O"
                CodeToTransactionMode = "OTHERS"
            Case Else
                CodeToTransactionMode = ""
        End Select
ExitHandler:
        Exit Function
Errhandler:
        MsgBox("Error at frmForm61A : CodeToTransactionMode " + vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler

    End Function

End Class
