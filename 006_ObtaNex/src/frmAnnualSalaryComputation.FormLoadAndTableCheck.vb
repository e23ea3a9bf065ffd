' Prepares the annual salary computation form and the per-financial-year transaction table it
' works on. The Load handler sets up the date cells, sizes the panels to the MDI parent and
' creates or widens the year's table. It then fills the deductee combo and the branch list and
' loads the transactions. blnFormLoad is True from the start of Load until just before
' LoadAllTransaction, so cboBranch.SelectedIndex is set while it is still True, and the L0 exit
' clears it again after an error. Each data routine has a SQL Server path and a MySQL path, chosen
' by blnIsMySql. Saving is reached from the F5 button or by answering Y in the txtSave prompt.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Web
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model

Partial Public Class frmAnnualSalaryComputation
    Inherits System.Windows.Forms.Form

    Private Sub frmAnnualSalaryComputation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any error jumps to L1, which shows a message box and resumes at L0, so the rest of the
        ' load steps after the failing line are skipped but blnFormLoad is still reset.
        On Error GoTo L1

        blnFormLoad = True

        Me.BackColor = frmAssesseeIndex.BackColor
        ' Despite its name, strType is a date cell type, and the same instance is later given to
        ' two cells of the entry sheet.
        Dim strType = New FarPoint.Win.Spread.CellType.DateTimeCellType()

        strType.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        strType.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular,
                                    System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        strType.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        strType.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        strType.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.String
        ' TimeDefault gets today's date, but the user format below shows only day, month and year,
        ' so only the date part is visible.
        strType.TimeDefault = Date.Today
        strType.UserDefinedFormat = "dd/MM/yyyy"
        ' The default calendar date is shifted by a month-dependent amount. For example, on 15
        ' February AddMonths(-4) gives 15 October of the previous year, and in January -3 also
        ' lands in October. April, June, September and November step back one month, December
        ' steps back two months to October, and the other months keep today.
        Select Case Date.Now.Month
            Case 1
                strType.DateDefault = Date.Now.AddMonths(-3)
            Case 2
                strType.DateDefault = Date.Now.AddMonths(-4)
            Case 4, 6, 9, 11
                strType.DateDefault = Date.Now.AddMonths(-1)
            Case 12
                strType.DateDefault = Date.Now.AddMonths(-2)
            Case Else
                strType.DateDefault = Date.Now
        End Select
        ' Rows 4 and 5 of column 1 share one cell type object, so changing its properties later
        ' changes both cells.
        sprEntry_Sheet1.Cells(4, 1).CellType = strType
        sprEntry_Sheet1.Cells(5, 1).CellType = strType


        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        ' Me.MdiParent must be set before Load runs. If it is Nothing, the width lines fail,
        ' control goes to L1 and nothing after this point runs, including the table check and the
        ' data loads.
        Panel2.Width = Me.MdiParent.Width - 30
        sprEntry.Width = Panel2.Width - 30

        Panel3.Width = Me.MdiParent.Width - 30
        sprTransDetails.Width = Panel3.Width - 30

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' The table check runs before any data loading, so the year's table already exists with
        ' its newer columns by the time LoadAllTransaction runs.
        CheckAnnualSalaryTDSTransactionTable()
        lblDeductorName.Text = strAssesseeName.ToUpper
        ' cboBranch has not yet been filled by LoadBranchCombo at this point, so its Text is
        ' normally empty and LoadDeducteeMaster uses its all-branches query.
        LoadDeducteeMaster()
        LoadBranchCombo()
        ' Index 0 is the "All" entry that LoadBranchCombo always adds first, so this selects no
        ' branch filter.
        cboBranch.SelectedIndex = 0
        blnFormLoad = False
        If blnAlwaysDoPANVerification = True Then
            chkValidatePAN.Checked = True
        Else
            chkValidatePAN.Checked = False
        End If
        ' LoadAllTransaction runs after blnFormLoad has already been cleared on the line above,
        ' unlike the loaders called before it.
        LoadAllTransaction()


        ' The assessee name is appended to the caption only when every step above succeeds,
        ' because an error jumps straight to L1.
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        blnFormLoad = False
        Exit Sub
L1:
        MsgBox("Error at frmAnnualSalaryComputation : frmSalaryTDSComputation_Load " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

    ''' <summary>
    ''' Fills cboBranch with "All" followed by each distinct non-empty Branch of this assessee's 24Q
    ''' deductees. lblAssesseeNo.Text is concatenated unquoted, so it must hold a number for the
    ''' query to run.
    ''' </summary>
    Private Sub LoadBranchCombo()
        On Error GoTo L1
        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")

        Dim strSql As String = ""
        strSql = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='24Q'"

        If blnIsMySql = False Then
            Dim dtrBrn As SqlDataReader
            dtrBrn = GetReader(strSql)
            Do While dtrBrn.Read
                ' IIf turns a DBNull branch into "" before the comparison, so null and empty
                ' branches are both skipped.
                If IIf(IsDBNull(dtrBrn("Branch")) = True, "", dtrBrn("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(dtrBrn("Branch")) = True, "", dtrBrn("Branch")))
                End If
            Loop
            dtrBrn.Close()
        Else
            Dim dtrBrn As MySql.Data.MySqlClient.MySqlDataReader
            dtrBrn = GetReaderMysql(strSql)
            Do While dtrBrn.Read
                ' On the MySQL path ToString turns DBNull into "", so the same null and empty
                ' branches are filtered out.
                If dtrBrn("Branch").ToString <> "" Then
                    cboBranch.Items.Add(dtrBrn("Branch").ToString)
                End If
            Loop
            dtrBrn.Close()
        End If
L0:
        Exit Sub
L1:
        LogError("Error at frmAnnualSalaryComputation : LoadBranchCombo")
        ReportErrors()
        Resume L0
    End Sub
    ''' <summary>
    ''' Rebuilds the name combo in cell (0,1) from one of four queries. The branch filter applies
    ''' only when cboBranch holds a real branch name, and the HideFlag filter applies only when the
    ''' hidden-deductee checkbox is unchecked.
    ''' </summary>
    Private Sub LoadDeducteeMaster()
        On Error GoTo L1
        Dim strSql As String = ""
        ' "All", an empty text and "(Blank)" are all treated as no branch filter.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='24Q'  Order by DeducteeName"
            Else
                ' ISNULL(HideFlag,0)=0 counts a deductee with a null flag as visible.
                strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='24Q' And ISNULL(HideFlag,0)=0 Order by DeducteeName"
            End If
        Else
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                ' Single quotes in the branch name are doubled for the SQL literal, so a branch
                ' named St. John's is sent as 'St. John''s'.
                strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='24Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "'  Order by DeducteeName"
            Else
                strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='24Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And ISNULL(HideFlag,0)=0  Order by DeducteeName"
            End If
        End If
        ' dtPAN is a form-level field, so the fetched deductee rows remain available after this
        ' method returns.
        dtPAN = GetTable(strSql)

        Dim cmb As ComboBoxCellType
        Dim cmbPan As ComboBoxCellType
        cmb = New ComboBoxCellType()
        cmbPan = New ComboBoxCellType()
        cmb.Editable = False
        cmb.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cmb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmb.AutoCompleteSource = AutoCompleteSource.ListItems
        cmb.ListWidth = 300
        cmb.MaxDrop = 25

        ' The upper bound is Rows.Count - 1, so an empty result gives zero-length arrays and the
        ' combo gets an empty list instead of failing.
        Dim AutoCompleteList(dtPAN.Rows.Count - 1) As String
        Dim AutoCompletePAN(dtPAN.Rows.Count - 1) As String

        Dim intCnt As Integer = 0
        ' The two arrays are parallel, and index i holds the name and the ID of the same row.
        ' Despite its name, AutoCompletePAN holds IDs, not PANs.
        For intCnt = 0 To dtPAN.Rows.Count - 1
            AutoCompleteList(intCnt) = IIf(IsDBNull(dtPAN.Rows(intCnt)("DeducteeName")) = True, "", dtPAN.Rows(intCnt)("DeducteeName"))
            AutoCompletePAN(intCnt) = IIf(IsDBNull(dtPAN.Rows(intCnt)("ID")) = True, "", dtPAN.Rows(intCnt)("ID"))
        Next

        cmb.Items = AutoCompleteList
        cmb.ItemData = AutoCompletePAN
        ' With ItemData as the editor value, the cell's value is the chosen deductee's ID, not the
        ' displayed name. For example, picking the third name stores the third row's ID.
        cmb.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        sprEntry_Sheet1.Cells(0, 1).CellType = cmb

L0:
        Exit Sub
L1:
        LogError("frmAnnualSalaryComputation -LoadDeducteeMaster :")
        ReportErrors()
        Resume L0
    End Sub
    ''' <summary>
    ''' Makes sure the financial year's transaction table exists in its full form. An existing table
    ''' gets the newer HRA, lender and superannuation columns added, and a missing one is created
    ''' with the whole column list.
    ''' </summary>
    Public Sub CheckAnnualSalaryTDSTransactionTable(Optional strTabName As String = "")
        On Error GoTo L1
        Dim strsql As String
        ' One table per financial year, named from lblFY (on MySQL with "_" for its "-", as the
        ' 24Q return reads it), so lblFY must be filled before Load runs or the name ends in an
        ' empty suffix.
        Dim strTableName As String = "TDS_AnnualSalaryTDSTransaction_" & IIf(blnIsMySql, lblFY.Text.Replace("-", "_"), lblFY.Text)
        If blnIsMySql = False Then
            ' sys.Tables is matched by table name only. Any row at all means the table exists.
            strsql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dtrT As SqlDataReader
            dtrT = GetReader(strsql)
            If dtrT.HasRows = True Then
                dtrT.Close()
                ' From here on, errors are ignored instead of going to L1. An ADD of a column that
                ' already exists fails, and because the columns are added in a single ALTER
                ' statement, they are only ever added all together.
                On Error Resume Next
                strsql = "Alter Table [" & strTableName & "] Add [WhetherHRAClaim] [nvarchar](3) NULL," &
                    "[PANOfLandlord1] [nvarchar](20) NULL,[NameOfLandlord1] [nvarchar](max) NULL," &
                    "[PANOfLandlord2] [nvarchar](20) NULL,[NameOfLandlord2] [nvarchar](max) NULL," &
                    "[WhetherInterestPaidToLender] [nvarchar](3) NULL," &
                    "[PANOfLender1] [nvarchar](20) NULL,[NameOfLender1] [nvarchar](max) NULL," &
                    "[PANOfLender2] [nvarchar](20) NULL,[NameOfLender2] [nvarchar](max) NULL," &
                    "[WhetherContributionsPaidByTrusteesSuperannuationFund] [nvarchar](3) NULL," &
                    "[NameOfSuperannuationFund] [nvarchar](max) NULL," &
                    "[DateFromWhichContributed] [nvarchar](20) NULL,[DateToWhichContributed] [nvarchar](20) NULL," &
                    "[AmountOfContributionRepaid] [float] NULL,[AverageRateOfDeductionOfTax] [float] NULL," &
                    "[AmountOfTaxDeductedOnSuperannuationFund] [float] NULL," &
                    "[GrossTotalIncomeIncludingContribution] [float] NULL"

                RunSqlResumeNext(strsql)
            Else
                dtrT.Close()
                ' A new table gets an identity ID as its clustered primary key, named PK_ plus the
                ' table name. Its column list already ends with the columns the ALTER above adds,
                ' so both lists must stay in step.
                strsql = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," &
                    "[AssesseeNo] [bigint] NULL,[ReturnType] [nvarchar](10) NULL,[UpdationMode] [nvarchar](10) NULL," &
                    "[EmployeeName] [nvarchar](150) NULL,[Category] [nvarchar](20) NULL,[PAN] [nvarchar](20) NULL," &
                    "[Designation] [nvarchar](50) NULL,[PeriodFrom] [nvarchar](20) NULL,[PeriodTo] [nvarchar](20) NULL," &
                    "[SalaryAndAllow] [float] NULL,[Perquisites] [float] NULL,[ProfitInLieu] [float] NULL," &
                    "[Allow10] [float] NULL,[CurrEmplrTaxableAmt] [float] NULL,[PrevEmplrTaxableAmt] [float] NULL," &
                    "[TotalSalaryIncome] [float] NULL,[EntertainmentTax] [float] NULL,[ProfTax] [float] NULL," &
                    "[OtherIncome] [float] NULL,[GrossTotalIncome] [float] NULL,[Ded80CCE] [float] NULL," &
                    "[Ded80CCG] [float] NULL,[DedChapVIA] [float] NULL,[TotalTaxableIncome] [float] NULL," &
                    "[TaxOnIncome] [float] NULL,[Rebate87A] [float] NULL,[TaxAfterRebate] [float] NULL," &
                    "[Surcharge] [float] NULL,[EduCess] [float] NULL,[TotalTaxPayable] [float] NULL," &
                    "[Relief89] [float] NULL,[TaxAfterRelief] [float] NULL,[TDSCurrEmployer] [float] NULL," &
                    "[TDSPrevEmployer] [float] NULL,[TotalTDS] [float] NULL,[ExcessShortfall] [float] NULL," &
                    "[WhetherHigherRate] [nvarchar](10) NULL,[Branch] [nvarchar](50) NULL,[PANFlag] [nvarchar](10) NULL," &
                    "[PANCounter] [nvarchar](10) NULL,[LastGrossTotalIncome] [float] NULL,[SalDetRecNo] [bigint] NULL," &
                    "[WhetherHRAClaim] [nvarchar](3) NULL," &
                    "[PANOfLandlord1] [nvarchar](20) NULL,[NameOfLandlord1] [nvarchar](max) NULL," &
                    "[PANOfLandlord2] [nvarchar](20) NULL,[NameOfLandlord2] [nvarchar](max) NULL," &
                    "[WhetherInterestPaidToLender] [nvarchar](3) NULL," &
                    "[PANOfLender1] [nvarchar](20) NULL,[NameOfLender1] [nvarchar](max) NULL," &
                    "[PANOfLender2] [nvarchar](20) NULL,[NameOfLender2] [nvarchar](max) NULL," &
                    "[WhetherContributionsPaidByTrusteesSuperannuationFund] [nvarchar](3) NULL," &
                    "[NameOfSuperannuationFund] [nvarchar](max) NULL," &
                    "[DateFromWhichContributed] [nvarchar](20) NULL,[DateToWhichContributed] [nvarchar](20) NULL," &
                    "[AmountOfContributionRepaid] [float] NULL,[AverageRateOfDeductionOfTax] [float] NULL," &
                    "[AmountOfTaxDeductedOnSuperannuationFund] [float] NULL," &
                    "[GrossTotalIncomeIncludingContribution] [float] NULL," &
                    "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ([ID] ASC  )" &
                    "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

                ' The L1 handler is still active on this branch, so a failed CREATE is logged and
                ' reported.
                RunSql(strsql)
            End If
        Else
            strsql = "SELECT Table_name as TablesName from information_schema.tables where Table_name ='" & strTableName & "'"
            ' An empty result from information_schema is taken to mean the table does not exist
            ' yet.
            If Getsqlvalue(strsql, Nothing).ToString <> "" Then
                ' As on the SQL Server path, errors are ignored here so that columns which already
                ' exist do not reach the L1 report.
                On Error Resume Next
                ' Same column list as the SQL Server branch, in MySQL's form as in the CREATE below;
                ' keep them in step.
                strsql = "Alter Table `" & strTableName & "` Add (WhetherHRAClaim nvarchar(3) NULL," &
                    "PANOfLandlord1 nvarchar(20) NULL,NameOfLandlord1 nvarchar(500) NULL," &
                    "PANOfLandlord2 nvarchar(20) NULL,NameOfLandlord2 nvarchar(500) NULL," &
                    "WhetherInterestPaidToLender nvarchar(3) NULL," &
                    "PANOfLender1 nvarchar(20) NULL,NameOfLender1 nvarchar(500) NULL," &
                    "PANOfLender2 nvarchar(20) NULL,NameOfLender2 nvarchar(500) NULL," &
                    "WhetherContributionsPaidByTrusteesSuperannuationFund nvarchar(3) NULL," &
                    "NameOfSuperannuationFund nvarchar(500) NULL," &
                    "DateFromWhichContributed nvarchar(20) NULL,DateToWhichContributed nvarchar(20) NULL," &
                    "AmountOfContributionRepaid Double NULL,AverageRateOfDeductionOfTax Double NULL," &
                    "AmountOfTaxDeductedOnSuperannuationFund Double NULL," &
                    "GrossTotalIncomeIncludingContribution Double NULL)"

                RunSqlResumeNext(strsql)

            Else
                ' This is the MySQL form of the same table: backtick quoting, AUTO_INCREMENT in
                ' place of IDENTITY, Double for float and nvarchar(500) for nvarchar(max).
                strsql = "CREATE TABLE `" & strTableName & "`(ID bigint NOT NULL AUTO_INCREMENT," &
                    "AssesseeNo bigint NULL,ReturnType nvarchar(10) NULL,UpdationMode nvarchar(10) NULL," &
                    "EmployeeName nvarchar(150) NULL,Category nvarchar(20) NULL,PAN nvarchar(20) NULL," &
                    "Designation nvarchar(50) NULL,PeriodFrom nvarchar(20) NULL,PeriodTo nvarchar(20) NULL," &
                    "SalaryAndAllow Double NULL,Perquisites Double NULL,ProfitInLieu Double NULL," &
                    "Allow10 Double NULL,CurrEmplrTaxableAmt Double NULL,PrevEmplrTaxableAmt Double NULL," &
                    "TotalSalaryIncome Double NULL,EntertainmentTax Double NULL,ProfTax Double NULL," &
                    "OtherIncome Double NULL,GrossTotalIncome Double NULL,Ded80CCE Double NULL," &
                    "Ded80CCG Double NULL,DedChapVIA Double NULL,TotalTaxableIncome Double NULL," &
                    "TaxOnIncome Double NULL,Rebate87A Double NULL,TaxAfterRebate Double NULL," &
                    "Surcharge Double NULL,EduCess Double NULL,TotalTaxPayable Double NULL," &
                    "Relief89 Double NULL,TaxAfterRelief Double NULL,TDSCurrEmployer Double NULL," &
                    "TDSPrevEmployer Double NULL,TotalTDS Double NULL,ExcessShortfall Double NULL," &
                    "WhetherHigherRate nvarchar(10) NULL,Branch nvarchar(50) NULL,PANFlag nvarchar(10) NULL," &
                    "PANCounter nvarchar(10) NULL,LastGrossTotalIncome Double NULL,SalDetRecNo bigint NULL," &
                    "WhetherHRAClaim nvarchar(3) NULL," &
                    "PANOfLandlord1 nvarchar(20) NULL,NameOfLandlord1 nvarchar(500) NULL," &
                    "PANOfLandlord2 nvarchar(20) NULL,NameOfLandlord2 nvarchar(500) NULL," &
                    "WhetherInterestPaidToLender nvarchar(3) NULL," &
                    "PANOfLender1 nvarchar(20) NULL,NameOfLender1 nvarchar(500) NULL," &
                    "PANOfLender2 nvarchar(20) NULL,NameOfLender2 nvarchar(500) NULL," &
                    "WhetherContributionsPaidByTrusteesSuperannuationFund nvarchar(3) NULL," &
                    "NameOfSuperannuationFund nvarchar(500) NULL," &
                    "DateFromWhichContributed nvarchar(20) NULL,DateToWhichContributed nvarchar(20) NULL," &
                    "AmountOfContributionRepaid Double NULL,AverageRateOfDeductionOfTax Double NULL," &
                    "AmountOfTaxDeductedOnSuperannuationFund Double NULL," &
                    "GrossTotalIncomeIncludingContribution Double NULL," &
                    "PRIMARY KEY (ID))"

                RunSql(strsql)
            End If
        End If
L0:
        Exit Sub
L1:
        LogError("Error at frmAnnualSalaryComputation : CheckAnnualSalaryTDSTransactionTable ")
        ReportErrors()
        Resume L0
    End Sub

    ''' <summary>
    ''' Handles the answer typed into the save prompt. Y saves first and then hides the prompt and
    ''' re-enables the grid. N or Escape only hide the prompt, and any other key leaves the prompt
    ''' open.
    ''' </summary>
    Private Sub txtSave_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSave.KeyDown
        If e.KeyCode = Keys.Y Then
            ' The KeyEventArgs is passed on as plain EventArgs, so the Y key takes the same save
            ' path as clicking F5.
            btnF5_Click(sender, e)
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        ElseIf e.KeyCode = Keys.N Or e.KeyCode = Keys.Escape Then
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The F5 button and the Y answer in txtSave both reach SaveTransaction through this handler.
    ''' </summary>
    Private Sub btnF5_Click(sender As Object, e As EventArgs) Handles btnF5.Click
        SaveTransaction()
    End Sub

End Class
