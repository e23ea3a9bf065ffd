' Sets up and drives the annual salary TDS entry screen for one assessee, and makes sure the
' database table behind it exists with its current columns. On load the form styles itself from
' frmAssesseeIndex and sizes its panels and grids to the MDI parent. It then prepares the
' per-tax-year transaction table, fills the deductee and branch lists, and adds cell types that
' depend on the financial year in lblFY. After that it loads existing transactions through
' LoadAllTransaction. F5, whether from the key, the button or a Y answer in the save prompt, ends
' in SaveTransaction.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic

Partial Public Class frmAnnualSalaryComputationFY1819New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level shortcuts: F5, F6 and F7 are forwarded to their button handlers only when neither
    ''' Ctrl nor Alt is held, so Shift+F5 still saves but Ctrl+F5 does nothing here. The
    ''' KeyEventArgs is passed on as the handlers' EventArgs.
    ''' </summary>
    Private Sub frmAnnualSalaryComputation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control = False And e.Alt = False Then
            Select Case e.KeyCode
                Case Keys.F5
                    btnF5_Click(sender, e)
                Case Keys.F6
                    btnF6_Click(sender, e)
                Case Keys.F7
                    btnF7_Click(sender, e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs the setup in a fixed order. The transaction table is checked before any data is read.
    ''' Deductees are loaded before the branch combo is filled. Transactions are loaded last, after
    ''' the FY-dependent cell types are in place.
    ''' </summary>
    Private Sub frmAnnualSalaryComputationFY1819New_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Stays raised while the branch combo is being filled and its first item selected, and is
        ' cleared again at the very end of the load.
        blnFormLoad = True
        Me.BackColor = frmAssesseeIndex.BackColor
        ' Builds one date cell type and assigns it to both grid cells at rows 4 and 5, column 1,
        ' so both share its settings.
        Dim objDateCellType As New DateTimeCellType
        objDateCellType.DateTimeFormat = DateTimeFormat.UserDefined
        objDateCellType.CalendarDayFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        objDateCellType.CalendarSurroundingDaysColor = SystemColors.GrayText
        objDateCellType.DateTimeFormat = DateTimeFormat.UserDefined
        objDateCellType.EditorValue = CType(2, DateTimeEditorValue)
        objDateCellType.TimeDefault = Date.Today
        objDateCellType.UserDefinedFormat = "dd/MM/yyyy"
        ' Chooses the default calendar date from the current month. January (-3), February (-4)
        ' and December (-2) all land in October, e.g. 15 Feb moves to 15 Oct of the previous year.
        ' April, June, September and November step back one month, e.g. 10 Jun becomes 10 May.
        ' Every other month keeps today.
        Select Case Date.Now.Month
            Case 1
                objDateCellType.DateDefault = Date.Now.AddMonths(-3)
            Case 2
                objDateCellType.DateDefault = Date.Now.AddMonths(-4)
            Case 4, 6, 9, 11
                objDateCellType.DateDefault = Date.Now.AddMonths(-1)
            Case 12
                objDateCellType.DateDefault = Date.Now.AddMonths(-2)
            Case Else
                objDateCellType.DateDefault = Date.Now
        End Select
        ' Rows 4 and 5, column 1, of sprEntry_Sheet1 get the dd/MM/yyyy date editor built above.
        Me.sprEntry_Sheet1.Cells(4, 1).CellType = objDateCellType
        Me.sprEntry_Sheet1.Cells(5, 1).CellType = objDateCellType

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Me.Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.Panel1.BackgroundImageLayout = ImageLayout.Stretch
        ' Me.MdiParent is dereferenced here, so the form must be shown as an MDI child. Each panel
        ' is 30 narrower than the parent and each grid is 30 narrower than its panel.
        Me.Panel2.Width = Me.MdiParent.Width - 30
        Me.sprEntry.Width = Me.Panel2.Width - 30
        Me.Panel3.Width = Me.MdiParent.Width - 30
        Me.sprTransDetails.Width = Me.Panel3.Width - 30
        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Must come before LoadAllTransaction so that the year's table and its newer columns exist
        ' when transactions are read.
        CheckAnnualSalaryTDSTransactionTable()
        lblDeductorName.Text = strAssesseeName.ToUpper
        ' cboBranch has not been filled yet at this point. If its text is still empty,
        ' LoadDeducteeMaster takes its all-branches query.
        LoadDeducteeMaster()
        LoadBranchCombo()
        ' Selects "All", which LoadBranchCombo always places at index 0.
        cboBranch.SelectedIndex = 0
        blnFormLoad = False
        ' The PAN validation checkbox starts from the global blnAlwaysDoPANVerification setting.
        If blnAlwaysDoPANVerification = True Then
            chkValidatePAN.Checked = True
        Else
            chkValidatePAN.Checked = False
        End If

        ' Financial years are compared as strings, character by character. With the fixed
        ' yyyy-yyyy layout, "2022-2023" sorts after "2021-2022" at the fourth character, so this
        ' branch applies from 2021-2022 onward.
        If lblFY.Text >= "2021-2022" Then
            ' Replaces the editor of row 1, column 1 with an editable drop-down of category codes.
            ' Because it is editable, free text is also accepted. MaxDrop 6 shows all six items
            ' without scrolling.
            Dim CBCT3 As New ComboBoxCellType
            Dim arynewregime() As String = {"W-Women", "S-Senior Citizon", "G-Other", "O-Super Senior Citizen", "S-Senior Citizon(194P)", "O-Super Senior Citizen(194P)"}
            CBCT3.Editable = True
            CBCT3.Items = arynewregime
            CBCT3.MaxDrop = 6
            CBCT3.ListWidth = 0
            Me.sprEntry_Sheet1.Cells(1, 1).CellType = CBCT3
        End If

        LoadAllTransaction()
        Me.Text = Me.Text & "- " & strAssesseeName
        ' From 2023-2024 on, cell (14,6) is labelled for the old-regime option and the two extra
        ' link labels are shown. For earlier years they are hidden.
        If lblFY.Text >= "2023-2024" Then
            sprEntry_Sheet1.Cells(14, 6).Text = "Opted old Tax regime"
            Me.LinkLabel3.Visible = True
            Me.LinkLabel4.Visible = True
        Else
            Me.LinkLabel3.Visible = False
            Me.LinkLabel4.Visible = False
        End If
        blnFormLoad = False

    End Sub

    ''' <summary>
    ''' Fills cboBranch with "All" followed by each distinct branch recorded for this assessee's
    ''' Form 24Q deductees. A null branch is mapped to "" by IIf and skipped, so blank branches
    ''' never appear as items.
    ''' </summary>
    Private Sub LoadBranchCombo()
        Dim StrQuery As String = ""
        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")
        ' AssesseeNo is spliced in as an unquoted number taken from lblAssesseeNo, so that label
        ' must hold a numeric value for the query to parse.
        StrQuery = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='24Q'"
        ' Uses the SQL Server or the MySQL reader type, depending on blnIsMySql. Both loops read
        ' the same column and close their reader when finished.
        If Not blnIsMySql Then
            Dim drCombo As SqlClient.SqlDataReader
            drCombo = GetReader(StrQuery)
            Do While drCombo.Read()
                If IIf(IsDBNull(drCombo.Item("Branch")), "", drCombo.Item("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(drCombo.Item("Branch")), "", drCombo.Item("Branch")))
                End If
            Loop
            drCombo.Close()
        Else
            Dim drCombo As MySql.Data.MySqlClient.MySqlDataReader
            drCombo = GetReaderMysql(StrQuery)
            Do While drCombo.Read()
                If IIf(IsDBNull(drCombo.Item("Branch")), "", drCombo.Item("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(drCombo.Item("Branch")), "", drCombo.Item("Branch")))
                End If
            Loop
            drCombo.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the deductees that the entry grid's first cell offers. The query is narrowed by the
    ''' branch in cboBranch and, unless the hidden-deductee checkbox is ticked, by HideFlag. The
    ''' result is kept in the form-level dtPAN, and the cell displays names while storing IDs.
    ''' </summary>
    Private Sub LoadDeducteeMaster()
        Dim strQ As String = ""
        Dim strHidden As String = ""
        ' Null-handling function names differ by dialect: ISNULL for SQL Server, IFNULL for MySQL.
        ' A missing HideFlag counts as 0, i.e. not hidden.
        If blnIsMySql = False Then
            strHidden = "ISNULL(HideFlag,0)=0"
        Else
            strHidden = "IfNULL(HideFlag,0)=0"
        End If

        ' "All", an empty text and "(Blank)" all mean no branch filter. Any other text is matched
        ' exactly, with single quotes doubled so a name like O'Neil stays inside the SQL literal.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then
            ' Ticked: hidden deductees are listed too, so the HideFlag condition is left out of
            ' the query.
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                strQ = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And FormNo='24Q'  Order by DeducteeName"
            Else
                strQ = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And FormNo='24Q' And " & strHidden & " Order by DeducteeName"
            End If
        Else
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                strQ = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And FormNo='24Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "'  Order by DeducteeName"
            Else
                strQ = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And FormNo='24Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And " & strHidden & "  Order by DeducteeName"
            End If
        End If
        dtPAN = GetTable(strQ)
        Dim CBCT1 As New ComboBoxCellType
        Dim CBCT2 As New ComboBoxCellType
        CBCT1.Editable = False
        CBCT1.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        CBCT1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        CBCT1.AutoCompleteSource = AutoCompleteSource.ListItems
        CBCT1.ListWidth = 300
        CBCT1.MaxDrop = 25
        ' Two parallel arrays sized to the row count: names for display and IDs as item data.
        ' Position i in each refers to the same dtPAN row. With no rows, the upper bound -1 gives
        ' empty arrays and the drop-down is empty.
        Dim str1(dtPAN.Rows.Count - 1), str2(dtPAN.Rows.Count - 1) As String
        Dim RowCount As Integer = 0
        For RowCount = 0 To dtPAN.Rows.Count - 1
            str1(RowCount) = dtPAN.Rows(RowCount)("DeducteeName").ToString
            str2(RowCount) = dtPAN.Rows(RowCount)("ID").ToString
        Next
        ' Rows come back ordered by DeducteeName, so the list is alphabetical. Two deductees with
        ' the same name still keep distinct IDs.
        CBCT1.Items = str1
        CBCT1.ItemData = str2
        ' With EditorValue set to ItemData, the cell's value becomes the selected deductee's ID
        ' rather than the displayed name.
        CBCT1.EditorValue = EditorValue.ItemData
        Me.sprEntry_Sheet1.Cells(0, 1).CellType = CBCT1

    End Sub

    ''' <summary>
    ''' Ensures the table TDS_AnnualSalaryTDSTransactionNew_&lt;strTaxYear&gt; exists for the
    ''' current tax year. On SQL Server it either creates the table with the full column set, or, if
    ''' the table exists, adds the newer columns to it. On MySQL it creates the table if absent and
    ''' then always attempts the column adds.
    ''' </summary>
    Sub CheckAnnualSalaryTDSTransactionTable(Optional ByVal strTabName As String = "")
        Dim strq As String
        Dim strTableName As String = "TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear
        If blnIsMySql = False Then
            ' Existence test: Getsqlvalue's result is converted to a string, and any non-empty
            ' value is taken to mean that sys.Tables has a row with this name.
            strq = "Select * from sys.Tables where name ='" & strTableName & "'"
            If Connect.Getsqlvalue(strq, Nothing).ToString <> "" Then
                ' SQL Server rejects ADD for a column that already exists, so on tables that
                ' already hold these columns the statements are expected to fail. Each column is
                ' issued as its own statement through RunSqlResumeNext, so a failure concerns only
                ' that column.
                strq = "alter table [" & strTableName & "] add [OtherTDSTCS] float Null"
                RunSqlResumeNext(strq)
                strq = "alter table [" & strTableName & "] add [OtherSplAllow10of14] float Null"
                RunSqlResumeNext(strq)
                strq = "alter table [" & strTableName & "] add [DedCont80CCHGrossAmt] float Null"
                RunSqlResumeNext(strq)
                strq = "alter table [" & strTableName & "] add [DedCont80CCHDedAmt] float Null"
                RunSqlResumeNext(strq)
                strq = "alter table [" & strTableName & "] add [DedCenGov80CCHGrossAmt] float Null"
                RunSqlResumeNext(strq)
                strq = "alter table [" & strTableName & "] add [DedCenGov80CCHDedAmt] float Null"
                RunSqlResumeNext(strq)
                strq = "alter table [" & strTableName & "] add [Section94P] nvarchar(50) Null"
                RunSqlResumeNext(strq)
                ' Here OptedNewRegime is added as nvarchar(100), while the CREATE below declares
                ' it nvarchar(10). Its width therefore depends on which statement produced the
                ' column.
                strq = "alter table [" & strTableName & "] add [OptedNewRegime] nvarchar(100) Null"
                RunSqlResumeNext(strq)
                Exit Sub
            Else
                ' Fresh table: ID is an IDENTITY(1,1) bigint, the clustered primary key, starting
                ' at 1. The newer columns are already in this column list, so a table created here
                ' needs none of the ALTERs above.
                strq = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                       "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                       "[AssesseeNo] [bigint] NULL," & _
                       "[ReturnType] [nvarchar](10) NULL," & _
                       "[UpdationMode] [nvarchar](10) NULL," & _
                       "[EmployeeName] [nvarchar](150) NULL," & _
                       "[Category] [nvarchar](20) NULL," & _
                       "[PAN] [nvarchar](20) NULL," & _
                       "[Designation] [nvarchar](50) NULL," & _
                       "[PeriodFrom] [nvarchar](20) NULL," & _
                       "[PeriodTo] [nvarchar](20) NULL," & _
                       "[SalaryAndAllow] [float] NULL," & _
                       "[Perquisites] [float] NULL," & _
                       "[ProfitInLieu] [float] NULL," & _
                       "[CurrEmplrTaxableAmt] [float] NULL," & _
                       "[PrevEmplrTaxableAmt] [float] NULL," & _
                       "[TotalSalary] [float] NULL," & _
                       "[TravelConcession10Of5] [float] NULL," & _
                       "[Gratuity10of10] [float] NULL," & _
                       "[CommutedPension10of10A] [float] NULL," & _
                       "[LeaveEncashment10Of10AA] [float] NULL," & _
                       "[HRA10of13A] [float] NULL," & _
                       "[OtherSection10Exempt] [float] NULL," & _
                       "[Allow10] [float] NULL," & _
                       "[StandDeduction16ia] [float] NULL," & _
                       "[EntertainmentTax] [float] NULL," & _
                       "[ProfTax] [float] NULL," & _
                       "[TotalSalaryIncome] [float] NULL," & _
                       "[HPIncome] [float] NULL," & _
                       "[OtherIncome] [float] NULL," & _
                       "[GrossTotalIncome] [float] NULL," & _
                       "[Ded80CCE] [float] NULL," & _
                       "[OtherDedChapVIA] [float] NULL," & _
                       "[TotalChapVIADeduction] [float] NULL," & _
                       "[TotalTaxableIncome] [float] NULL," & _
                       "[TaxOnIncome] [float] NULL," & _
                       "[Rebate87A] [float] NULL," & _
                       "[Surcharge] [float] NULL," & _
                       "[EduCess] [float] NULL," & _
                       "[Relief89] [float] NULL," & _
                       "[TotalTaxPayable] [float] NULL," & _
                       "[TDSCurrEmployer] [float] NULL," & _
                       "[TDSPrevEmployer] [float] NULL," & _
                       "[TotalTDS] [float] NULL," & _
                       "[ExcessShortfall] [float] NULL," & _
                       "[WhetherHigherRate] [nvarchar](10) NULL," & _
                       "[WhetherHRAClaim] [nvarchar](3) NULL," & _
                       "[PANOfLandlord1] [nvarchar](20) NULL," & _
                       "[NameOfLandlord1] [nvarchar](max) NULL," & _
                       "[PANOfLandlord2] [nvarchar](20) NULL," & _
                       "[NameOfLandlord2] [nvarchar](max) NULL," & _
                       "[PANOfLandlord3] [nvarchar](20) NULL," & _
                       "[NameOfLandlord3] [nvarchar](max) NULL," & _
                       "[PANOfLandlord4] [nvarchar](20) NULL," & _
                       "[NameOfLandlord4] [nvarchar](max) NULL," & _
                       "[WhetherInterestPaidToLender] [nvarchar](3) NULL," & _
                       "[PANOfLender1] [nvarchar](20) NULL," & _
                       "[NameOfLender1] [nvarchar](max) NULL," & _
                       "[PANOfLender2] [nvarchar](20) NULL," & _
                       "[NameOfLender2] [nvarchar](max) NULL," & _
                       "[PANOfLender3] [nvarchar](20) NULL," & _
                       "[NameOfLender3] [nvarchar](max) NULL," & _
                       "[PANOfLender4] [nvarchar](20) NULL," & _
                       "[NameOfLender4] [nvarchar](max) NULL," & _
                       "[WhetherContributionsPaidByTrusteesSuperannuationFund] [nvarchar](3) NULL," & _
                       "[NameOfSuperannuationFund] [nvarchar](max) NULL," & _
                       "[DateFromWhichContributed] [nvarchar](20) NULL," & _
                       "[DateToWhichContributed] [nvarchar](20) NULL," & _
                       "[AmountOfContributionRepaid] [float] NULL," & _
                       "[AverageRateOfDeductionOfTax] [float] NULL," & _
                       "[AmountOfTaxDeductedOnSuperannuationFund] [float] NULL," & _
                       "[GrossTotalIncomeIncludingContribution] [float] NULL," & _
                       "[Branch] [nvarchar](50) NULL," & _
                       "[PANFlag] [nvarchar](10) NULL," & _
                       "[PANCounter] [nvarchar](10) NULL," & _
                       "[LastGrossTotalIncome] [float] NULL," & _
                       "[SalDetRecNo] [bigint] NULL," & _
                       "[OldSalaryId] [bigint] NULL," & _
                       "[OptedNewRegime] nvarchar(10) NULL," & _
                       "[Section94P] [nvarchar](50) NULL," & _
                       "[OtherSplAllow10of14] float Null," & _
                       "[DedCont80CCHGrossAmt] float Null," & _
                       "[DedCont80CCHDedAmt] float Null," & _
                       "[DedCenGov80CCHGrossAmt] float Null," & _
                       "[DedCenGov80CCHDedAmt] float Null," & _
                       "[OtherTDSTCS] float Null," & _
                       "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ([ID] ASC  " & _
                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                          ") ON [PRIMARY]"
                RunSqlResumeNext(strq)
                Exit Sub
            End If
        Else
            ' IF NOT EXISTS makes this a no-op when the table is already present. The column list
            ' matches the SQL Server one, with Double for float and nvarchar(500) for
            ' nvarchar(max). ID is AUTO_INCREMENT and is the primary key.
            strq = "CREATE TABLE IF NOT EXISTS `" & strTableName & "`" & _
                             "(ID bigint NOT NULL AUTO_INCREMENT," & _
                            "AssesseeNo bigint NULL," & _
                            "ReturnType nvarchar(10) NULL," & _
                            "UpdationMode nvarchar(10) NULL," & _
                            "EmployeeName nvarchar(150) NULL," & _
                            "Category nvarchar(20) NULL," & _
                            "PAN nvarchar(20) NULL," & _
                            "Designation nvarchar(50) NULL," & _
                            "PeriodFrom nvarchar(20) NULL," & _
                            "PeriodTo nvarchar(20) NULL," & _
                            "SalaryAndAllow Double NULL," & _
                            "Perquisites Double NULL," & _
                            "ProfitInLieu Double NULL," & _
                            "CurrEmplrTaxableAmt Double NULL," & _
                            "PrevEmplrTaxableAmt Double NULL," & _
                            "TotalSalary Double NULL," & _
                            "TravelConcession10Of5 Double NULL," & _
                            "Gratuity10of10 Double NULL," & _
                            "CommutedPension10of10A Double NULL," & _
                            "LeaveEncashment10Of10AA Double NULL," & _
                            "HRA10of13A Double NULL," & _
                            "OtherSection10Exempt Double NULL," & _
                            "Allow10 Double NULL," & _
                            "StandDeduction16ia Double NULL," & _
                            "EntertainmentTax Double NULL," & _
                            "ProfTax Double NULL," & _
                            "TotalSalaryIncome Double NULL," & _
                            "HPIncome Double NULL," & _
                            "OtherIncome Double NULL," & _
                            "GrossTotalIncome Double NULL," & _
                            "Ded80CCE Double NULL," & _
                            "OtherDedChapVIA Double NULL," & _
                            "TotalChapVIADeduction Double NULL," & _
                            "TotalTaxableIncome Double NULL," & _
                            "TaxOnIncome Double NULL," & _
                            "Rebate87A Double NULL," & _
                            "Surcharge Double NULL," & _
                            "EduCess Double NULL," & _
                            "Relief89 Double NULL," & _
                            "TotalTaxPayable Double NULL," & _
                            "TDSCurrEmployer Double NULL," & _
                            "TDSPrevEmployer Double NULL," & _
                            "TotalTDS Double NULL," & _
                            "ExcessShortfall Double NULL," & _
                            "WhetherHigherRate nvarchar(10) NULL," & _
                            "WhetherHRAClaim nvarchar(3) NULL," & _
                            "PANOfLandlord1 nvarchar(20) NULL," & _
                            "NameOfLandlord1 nvarchar(500) NULL," & _
                            "PANOfLandlord2 nvarchar(20) NULL," & _
                            "NameOfLandlord2 nvarchar(500) NULL," & _
                            "PANOfLandlord3 nvarchar(20) NULL," & _
                            "NameOfLandlord3 nvarchar(500) NULL," & _
                            "PANOfLandlord4 nvarchar(20) NULL," & _
                            "NameOfLandlord4 nvarchar(500) NULL," & _
                            "WhetherInterestPaidToLender nvarchar(3) NULL," & _
                            "PANOfLender1 nvarchar(20) NULL," & _
                            "NameOfLender1 nvarchar(500) NULL," & _
                            "PANOfLender2 nvarchar(20) NULL," & _
                            "NameOfLender2 nvarchar(500) NULL," & _
                            "PANOfLender3 nvarchar(20) NULL," & _
                            "NameOfLender3 nvarchar(500) NULL," & _
                            "PANOfLender4 nvarchar(20) NULL," & _
                            "NameOfLender4 nvarchar(500) NULL," & _
                            "WhetherContributionsPaidByTrusteesSuperannuationFund nvarchar(3) NULL," & _
                            "NameOfSuperannuationFund nvarchar(500) NULL," & _
                            "DateFromWhichContributed nvarchar(20) NULL," & _
                            "DateToWhichContributed nvarchar(20) NULL," & _
                            "AmountOfContributionRepaid Double NULL," & _
                            "AverageRateOfDeductionOfTax Double NULL," & _
                            "AmountOfTaxDeductedOnSuperannuationFund Double NULL," & _
                            "GrossTotalIncomeIncludingContribution Double NULL," & _
                            "Branch nvarchar(50) NULL," & _
                            "PANFlag nvarchar(10) NULL," & _
                            "PANCounter nvarchar(10) NULL," & _
                            "LastGrossTotalIncome Double NULL," & _
                            "SalDetRecNo bigint NULL," & _
                            "OptedNewRegime nvarchar(10) NULL," & _
                            "Section94P nvarchar(50) NULL," & _
                            "OtherSplAllow10of14 float Null," & _
                            "DedCont80CCHGrossAmt float Null," & _
                            "DedCont80CCHDedAmt float Null," & _
                            "DedCenGov80CCHGrossAmt float Null," & _
                            "DedCenGov80CCHDedAmt float Null," & _
                            "OtherTDSTCS float Null,OldSalaryId bigint NULL ,PRIMARY KEY (`ID`));"
            RunSqlResumeNext(strq)

            ''Otherwise Cause will be old mysql version
            strq = "alter table `" & strTableName & "` add OtherTDSTCS Double NULL"
            RunSqlResumeNext(strq)
            strq = "alter table `" & strTableName & "` add OptedNewRegime nvarchar(100) Null"
            RunSqlResumeNext(strq)
            strq = "alter table `" & strTableName & "` add Section94P nvarchar(50) Null"
            RunSqlResumeNext(strq)
            ' These columns are declared float in the CREATE above but are added here as Double,
            ' so their MySQL type depends on which statement created them.
            strq = "alter table `" & strTableName & "` add OtherSplAllow10of14 Double NULL"
            RunSqlResumeNext(strq)
            strq = "alter table `" & strTableName & "` add DedCont80CCHGrossAmt Double NULL"
            RunSqlResumeNext(strq)
            strq = "alter table `" & strTableName & "` add DedCont80CCHDedAmt Double NULL"
            RunSqlResumeNext(strq)
            strq = "alter table `" & strTableName & "` add DedCenGov80CCHGrossAmt Double NULL"
            RunSqlResumeNext(strq)
            strq = "alter table `" & strTableName & "` add DedCenGov80CCHDedAmt Double NULL"
            RunSqlResumeNext(strq)
        End If
    End Sub

    ''' <summary>
    ''' Key handler for the save prompt. Y saves through btnF5_Click, and N or Escape cancels. In
    ''' both cases the prompt group is hidden and the entry grid re-enabled. Any other key leaves
    ''' the prompt open.
    ''' </summary>
    Private Sub txtSave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSave.KeyDown
        If e.KeyCode = Keys.Y Then
            ' The save runs while the prompt is still visible and sprEntry still disabled. Both
            ' are restored only after SaveTransaction returns.
            btnF5_Click(sender, e)
            grpSaveTransaction.Visible = False
            Me.sprEntry.Enabled = True
        ElseIf e.KeyCode = Keys.N Or e.KeyCode = Keys.Escape Then
            grpSaveTransaction.Visible = False
            Me.sprEntry.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The F5 button, the F5 key and the Y answer in the save prompt all arrive here, so
    ''' SaveTransaction is the single save path for the form.
    ''' </summary>
    Private Sub btnF5_Click(sender As Object, e As EventArgs) Handles btnF5.Click
        SaveTransaction()
    End Sub

End Class
