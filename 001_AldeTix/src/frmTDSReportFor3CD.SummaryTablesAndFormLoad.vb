' Makes sure three 3CD summary tables exist in the TDS database and, when the report form loads,
' prepares the query strings it reads with. Each Check method asks sys.Tables for one table name
' and issues a CREATE TABLE only when no row comes back, so running it on every load leaves an
' existing table and its rows untouched. The Load handler styles the form from frmAssesseeIndex
' and runs the three checks. It then builds the year's computation table names and the per-quarter
' derived-table strings into variables outside the method, where they stay after Load returns.
Imports System.Data.SqlClient

Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates TDS_TDSTCSSummary_3CD when it is missing. Its columns hold section-wise payment and
    ''' deduction totals for an assessee and year, and all of them are nullable apart from the
    ''' identity ID.
    ''' </summary>
    Private Sub CheckTDSSummaryTable()
        ' Any failure here, including one in the connection check, shows a message and jumps to
        ' PROC_EXIT. The error therefore never reaches the Load handler, and loading carries on
        ' with the next check.
        On Error GoTo PROC_ERR

        Call CheckDatabaseConnection()

        Dim strTableName As String = "TDS_TDSTCSSummary_3CD"
        Dim strSQL As String

        ' The name is matched in any schema, so a table with this name outside dbo also counts as
        ' present and no table is created.
        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        Dim cmdCheckTable As New SqlCommand(strSQL, cnTPTDS)
        Dim rdsCheckTable As SqlDataReader

        rdsCheckTable = cmdCheckTable.ExecuteReader

        ' Only whether a row exists matters; the reader's contents are never read.
        If rdsCheckTable.HasRows = True Then
            rdsCheckTable.Close()
            cmdCheckTable = Nothing
        Else
            ' The reader is closed before the CREATE runs on the same connection, because ADO.NET
            ' refuses a second command while a data reader is open on it unless multiple active
            ' result sets are enabled.
            rdsCheckTable.Close()
            cmdCheckTable = Nothing

            ' ID is a bigint identity and the clustered primary key, so inserts need not supply
            ' it. Amounts are float columns, and the text columns are nvarchar(max).
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[FY] [nvarchar](10) NULL," & _
                                            "[TAN] [nvarchar](max) NULL,[SectionCode] [nvarchar](max) NULL,[NatureOfPayment] [nvarchar](max) NULL,[TotalAmtPaymentOrReceipt] [float] NULL," & _
                                            "[TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4] [float] NULL,[TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5] [float] NULL,[AmtOfTaxDeductedOutOf6] [float] NULL," & _
                                            "[TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7] [float] NULL,[AmtOfTaxDeductedOn8] [float] NULL," & _
                                            "[AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8] [float] NULL,CONSTRAINT [PK_TDS_TDSTCSSummary_3CD] " & _
                                            "PRIMARY KEY CLUSTERED ([ID] ASC) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, " & _
                                            "ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"

            cmdCheckTable = New SqlCommand(strSQL, cnTPTDS)
            cmdCheckTable.ExecuteNonQuery()

        End If

        cmdCheckTable = Nothing

PROC_EXIT:
        ' rdsCheckTable is still Nothing when the failure happened before ExecuteReader returned,
        ' which is why it is tested before Close.
        If Not rdsCheckTable Is Nothing Then
            cmdCheckTable = Nothing
            rdsCheckTable.Close()
        End If

        cmdCheckTable = Nothing

        Exit Sub
PROC_ERR:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSSummaryTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Uses the same check-then-create steps for TDS_TDSReturnFileSummary_3CD, which records filing
    ''' details per return such as form type, due date and date furnished, all stored as text.
    ''' </summary>
    Private Sub CheckTDSReturnFileSummaryTable()
        On Error GoTo PROC_ERR

        Call CheckDatabaseConnection()

        Dim strTableName As String = "TDS_TDSReturnFileSummary_3CD"
        Dim strSQL As String

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        Dim cmdCheckTable As New SqlCommand(strSQL, cnTPTDS)
        Dim rdsCheckTable As SqlDataReader

        rdsCheckTable = cmdCheckTable.ExecuteReader

        If rdsCheckTable.HasRows = True Then
            rdsCheckTable.Close()
            cmdCheckTable = Nothing
        Else
            rdsCheckTable.Close()
            cmdCheckTable = Nothing

            ' The dates are kept as nvarchar(10) and WhetherContainAllInfo as nvarchar(3). Under
            ' SQL Server's default settings, longer values are rejected by the insert that writes
            ' them.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[TAN] [nvarchar](20) NULL,[FY] [nvarchar](10) NULL," & _
                                            "[TypeOfForm] [nvarchar](10) NULL,[DueDate] [nvarchar](10) NULL,[DateOfFurnish] [nvarchar](10) NULL,[WhetherContainAllInfo] [nvarchar](3) NULL," & _
                                            "[TransDetails] [nvarchar](max) NULL,CONSTRAINT [PK_TDS_TDSReturnFileSummary_3CD] " & _
                                            "PRIMARY KEY CLUSTERED([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, " & _
                                            "ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            cmdCheckTable = New SqlCommand(strSQL, cnTPTDS)
            cmdCheckTable.ExecuteNonQuery()

        End If

        cmdCheckTable = Nothing

PROC_EXIT:
        If Not rdsCheckTable Is Nothing Then
            cmdCheckTable = Nothing
            rdsCheckTable.Close()
        End If

        cmdCheckTable = Nothing

        Exit Sub
PROC_ERR:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSReturnFileSummaryTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Uses the same steps for TDS_TDSInterestPaidSummary_3CD, which holds interest payable and
    ''' paid together with the challan's date, serial number and BSR code.
    ''' </summary>
    Private Sub CheckTDSInterestPaidSummaryTable()
        On Error GoTo PROC_ERR

        Call CheckDatabaseConnection()

        Dim strTableName As String = "TDS_TDSInterestPaidSummary_3CD"
        Dim strSQL As String

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        Dim cmdCheckTable As New SqlCommand(strSQL, cnTPTDS)
        Dim rdsCheckTable As SqlDataReader

        rdsCheckTable = cmdCheckTable.ExecuteReader

        If rdsCheckTable.HasRows = True Then
            rdsCheckTable.Close()
            cmdCheckTable = Nothing
        Else
            rdsCheckTable.Close()
            cmdCheckTable = Nothing

            strSQL = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[TAN] [nvarchar](20) NULL,[FY] [nvarchar](10) NULL," & _
                                             "[AmountOfInterestPayable] [float] NULL,[AmountOfInterestPaid] [float] NULL,[DateOfPayment] [nvarchar](10) NULL,[ChallanSrNo] [nvarchar](10) NULL," & _
                                             "[BSRCode] [nvarchar](10) NULL,CONSTRAINT [PK_TDS_TDSInterestPaidSummary_3CD] " & _
                                             "PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, " & _
                                             "ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            cmdCheckTable = New SqlCommand(strSQL, cnTPTDS)
            cmdCheckTable.ExecuteNonQuery()

        End If

        cmdCheckTable = Nothing

PROC_EXIT:
        If Not rdsCheckTable Is Nothing Then
            cmdCheckTable = Nothing
            rdsCheckTable.Close()
        End If

        cmdCheckTable = Nothing

        Exit Sub
PROC_ERR:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSInterestPaidSummaryTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' lblFY is filled from frmAssesseeIndex.cboFY before the table names are built, because every
    ''' name and query string below is derived from its text.
    ''' </summary>
    Private Sub frmTDSReportFor3CD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        ' Each check traps its own errors, so a failure shows a message but does not stop the rest
        ' of the load.
        CheckTDSSummaryTable()
        CheckTDSReturnFileSummaryTable()
        CheckTDSInterestPaidSummaryTable()

        Dim im As New FarPoint.Win.Spread.InputMap

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch

        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        btnGenerateTDSSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        lblFY.Text = frmAssesseeIndex.cboFY.Text

        'Below function is used to load the status
        LoadStatus()

        ' The computation forms keep a year's rows in one table, each row marked with its quarter,
        ' and the return forms read the same table: 001's Forms 138/140/144/143 name it with the
        ' year's "_", 006's 24Q/26Q/27Q/27EQ forms with the year as shown. Each quarter is read from
        ' it under the column names the statements below use, and its challans from
        ' TDS_ComputationChallan, those its rows are tagged to (TagedChallanID). Form 140 saves a
        ' section as its return code ("94C" for 194C), which is read under the section the report
        ' lists.
        If Me.GetType.Namespace = "ObtaNex" Then
            ' This branch appends the year exactly as lblFY shows it, hyphen included. The square
            ' brackets around the names in the queries below let such a name be used as written.
            strSalaryComputationTable = "TDS_SalaryTDSTransaction_" & lblFY.Text
            strNonSalaryComputationTable = "TDS_NonSalaryTDSTransaction_" & lblFY.Text
            strNonResidentComputationTable = "TDS_NonResidentTDSTransaction_" & lblFY.Text
            strTCSComputationTable = "TDS_NonSalaryTCSTransaction_" & lblFY.Text
        Else
            ' Here each hyphen in the year becomes an underscore, so a year shown as A-B gives a
            ' name ending in A_B.
            strSalaryComputationTable = "TDSForm138_SalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
            strNonSalaryComputationTable = "TDSForm140_NonSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
            strNonResidentComputationTable = "TDSForm144_NonResidentTDSTransaction_" & lblFY.Text.Replace("-", "_")
            strTCSComputationTable = "TDSForm143_NonSalaryTCSTransaction_" & lblFY.Text.Replace("-", "_")
        End If
        ' The four year-table variables take the computation table names, so the query strings
        ' below come from one set of names whichever branch ran.
        strYearTable24Q = strSalaryComputationTable
        strYearTable26Q = strNonSalaryComputationTable
        strYearTable27Q = strNonResidentComputationTable
        strYearTable27EQ = strTCSComputationTable
        ' Each of these strings stops just after the opening quote of Quarter = '. The quarter
        ' label and the closing ') T are appended below, which turns the string into a derived
        ' table aliased T that a FROM clause can use.
        Dim str24Q As String = "(Select AssesseeNo, ReturnType, UpdationMode, TDSSection As SectionCode, AmountPaid, ReasonForDeduction As Reason, TotalTDS As TotalTDSDeducted, TagedChallanID As ChallanNo From [" & strYearTable24Q & "] Where Quarter = '"
        ' The Case rewrites only sections that begin with 9. A section saved as 194C already
        ' begins with 1 and passes through as stored.
        Dim str26Q As String = "(Select AssesseeNo, ReturnType, UpdationMode, Case When TDSSection Like '9%' Then '1' + TDSSection Else TDSSection End As SectionCode, AmountPaid As AmountOfPayment, ReasonForDeduction As ReasonForNonDed, TotalTDS As TotalTaxDeducted, TagedChallanID As ChallanRowNo From [" & strYearTable26Q & "] Where Quarter = '"
        Dim str27Q As String = "(Select AssesseeNo, ReturnType, UpdationMode, TDSSection As SectionCode, AmountPaid As AmountOfPayment, ReasonForDeduction As ReasonForNonDed, TotalTDS As TotalTaxDeducted, TagedChallanID As ChallanRowNo From [" & strYearTable27Q & "] Where Quarter = '"
        ' TCS rows expose the section as CollectionCode and the total as TotalTaxCollected,
        ' instead of the deduction names the other three strings use.
        Dim str27EQ As String = "(Select AssesseeNo, ReturnType, UpdationMode, TDSSection As CollectionCode, AmountPaid As AmountOfPayment, ReasonForDeduction As ReasonForNonDed, TotalTDS As TotalTaxCollected, TagedChallanID As ChallanRowNo From [" & strYearTable27EQ & "] Where Quarter = '"
        ' ChallanNo, BSRCode and DateOfDeposit also appear under second names, so a quarter's
        ' challans can be read under either set of column names.
        Dim strChallan As String = "(Select AssesseeNo, ReturnType, UpdationMode, Interest, ChallanNo, BSRCode, DateOfDeposit, ChallanNo As ChallanDDOSNo, BSRCode As BankBranchCodeReceiptNo, BSRCode As BankBranchCode, DateOfDeposit As DateOfChallan From TDS_ComputationChallan Where ChallanID IN (Select TagedChallanID From ["

        ' For Q1 this yields (Select ... From [year table] Where Quarter = 'Q1') T.
        strTable24Q1 = str24Q & "Q1') T"
        strTable24Q2 = str24Q & "Q2') T"
        strTable24Q3 = str24Q & "Q3') T"
        strTable24Q4 = str24Q & "Q4') T"

        strTable26Q1 = str26Q & "Q1') T"
        strTable26Q2 = str26Q & "Q2') T"
        strTable26Q3 = str26Q & "Q3') T"
        strTable26Q4 = str26Q & "Q4') T"

        strTable27Q1 = str27Q & "Q1') T"
        strTable27Q2 = str27Q & "Q2') T"
        strTable27Q3 = str27Q & "Q3') T"
        strTable27Q4 = str27Q & "Q4') T"
        strTable27EQ1 = str27EQ & "Q1') T"
        strTable27EQ2 = str27EQ & "Q2') T"
        strTable27EQ3 = str27EQ & "Q3') T"
        strTable27EQ4 = str27EQ & "Q4') T"

        ' The string ends inside the IN subquery's opening bracket, so appending the table name
        ' and "] Where Quarter = 'Q1')) T" closes both the subquery and the derived table. Only
        ' challans whose ChallanID is tagged by that quarter's rows are returned.
        strChallanTable24Q1 = strChallan & strYearTable24Q & "] Where Quarter = 'Q1')) T"
        strChallanTable24Q2 = strChallan & strYearTable24Q & "] Where Quarter = 'Q2')) T"
        strChallanTable24Q3 = strChallan & strYearTable24Q & "] Where Quarter = 'Q3')) T"
        strChallanTable24Q4 = strChallan & strYearTable24Q & "] Where Quarter = 'Q4')) T"

        strChallanTable26Q1 = strChallan & strYearTable26Q & "] Where Quarter = 'Q1')) T"
        strChallanTable26Q2 = strChallan & strYearTable26Q & "] Where Quarter = 'Q2')) T"
        strChallanTable26Q3 = strChallan & strYearTable26Q & "] Where Quarter = 'Q3')) T"
        strChallanTable26Q4 = strChallan & strYearTable26Q & "] Where Quarter = 'Q4')) T"

        strChallanTable27Q1 = strChallan & strYearTable27Q & "] Where Quarter = 'Q1')) T"
        strChallanTable27Q2 = strChallan & strYearTable27Q & "] Where Quarter = 'Q2')) T"
        strChallanTable27Q3 = strChallan & strYearTable27Q & "] Where Quarter = 'Q3')) T"
        strChallanTable27Q4 = strChallan & strYearTable27Q & "] Where Quarter = 'Q4')) T"

        strChallanTable27EQ1 = strChallan & strYearTable27EQ & "] Where Quarter = 'Q1')) T"
        strChallanTable27EQ2 = strChallan & strYearTable27EQ & "] Where Quarter = 'Q2')) T"
        strChallanTable27EQ3 = strChallan & strYearTable27EQ & "] Where Quarter = 'Q3')) T"
        strChallanTable27EQ4 = strChallan & strYearTable27EQ & "] Where Quarter = 'Q4')) T"

        ' Appends to whatever caption the form already has when it loads.
        Me.Text = Me.Text & "- " & strAssesseeName

        'Below function is used to build the form section name
        BuildFormSectionList()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' An error anywhere above skips the remaining steps, so the strings not yet built keep
        ' whatever values they held before.
        MsgBox("Error at frmETDSReport : frmETDSReport_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

End Class
