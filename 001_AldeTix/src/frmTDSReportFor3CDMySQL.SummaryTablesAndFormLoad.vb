' Prepares the 3CD TDS report form when it loads: it makes sure three MySQL summary tables exist
' on the shared connection cnTPTDSMySql, then builds the form's year-specific query fragments. The
' load handler runs the three table checks before clsCreateTable.AddAutoIcrementinID is called on
' the same three table names. It reads the financial year from frmAssesseeIndex.cboFY into lblFY
' before any table name is built from it. Each quarter's transaction and challan fragment is
' stored in a form field as a parenthesised derived table aliased T, shaped to follow a FROM. Each
' method catches its own errors and shows them in a message box instead of raising them.
Imports AldeTix.GalreRen_TDS
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports DataAccessLayer.DataGateway
Imports Microsoft.Win32

Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the TDS/TCS summary table only when it is absent, so reopening the form keeps
    ''' earlier rows. On success, control falls through Err_Renamed and exits. On any failure,
    ''' including in the connection check, the error text is shown and Resume jumps to the same
    ''' exit, so the caller carries on either way.
    ''' </summary>
    Private Sub CheckTDSSummaryTable()
        On Error GoTo L1
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTDSSummaryTable As String

        'TDS_TDSTCSSummary Table
        strTDSSummaryTable = "TDS_TDSTCSSummary_3CD"
        ' ID is the only NOT NULL column and the primary key; every other column, AssesseeNo and
        ' FY included, may be left null by inserts.
        strSQL = "CREATE TABLE IF NOT EXISTS " & strTDSSummaryTable & "(" &
                        "ID bigint NOT NULL AUTO_INCREMENT," &
                        "AssesseeNo bigint NULL," &
                        "FY nvarchar(10) NULL," &
                        "TAN nvarchar(500) NULL," &
                        "SectionCode nvarchar(500) NULL," &
                        "NatureOfPayment nvarchar(500) NULL," &
                        "TotalAmtPaymentOrReceipt Double NULL," &
                        "TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 Double NULL," &
                        "TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 Double NULL," &
                        "AmtOfTaxDeductedOutOf6 Double NULL," &
                        "TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 Double NULL," &
                        "AmtOfTaxDeductedOn8 Double NULL," &
                        "AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 Double NULL " &
                        ",PRIMARY KEY (`ID`));"

        Dim myCommand As New MySqlCommand(strSQL, cnTPTDSMySql)
        myCommand.ExecuteNonQuery()
        myCommand = Nothing

Err_Renamed:
        myCommand = Nothing
        Exit Sub

L1:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSSummaryTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Err_Renamed
    End Sub

    ''' <summary>
    ''' Same create-if-absent pattern for return filing details. Dates are kept as nvarchar(10) text
    ''' rather than DATE columns, and WhetherContainAllInfo holds at most three characters.
    ''' </summary>
    Private Sub CheckTDSReturnFileSummaryTable()
        On Error GoTo L1
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strReturnSummaryTable As String

        strReturnSummaryTable = "TDS_TDSReturnFileSummary_3CD"
        strSQL = "CREATE TABLE IF NOT EXISTS " & strReturnSummaryTable & "(" &
                        "ID bigint NOT NULL AUTO_INCREMENT," &
                        "AssesseeNo bigint NULL," &
                        "TAN nvarchar(20) NULL," &
                        "FY nvarchar(10) NULL," &
                        "TypeOfForm nvarchar(10) NULL," &
                        "DueDate nvarchar(10) NULL," &
                        "DateOfFurnish nvarchar(10) NULL," &
                        "WhetherContainAllInfo nvarchar(3) NULL," &
                        "TransDetails nvarchar(500) NULL " &
                        ",PRIMARY KEY (`ID`));"

        Dim myCommand As New MySqlCommand(strSQL, cnTPTDSMySql)

        myCommand.ExecuteNonQuery()
        myCommand = Nothing

Err_Renamed:
        myCommand = Nothing
        Exit Sub

L1:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSReturnFileSummaryTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Err_Renamed
    End Sub

    ''' <summary>
    ''' Same create-if-absent pattern for interest per TAN and year. Amounts are Double, while the
    ''' payment date, challan serial and BSR code are text of up to ten characters.
    ''' </summary>
    Private Sub CheckTDSInterestPaidSummaryTable()
        On Error GoTo L1
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strInterestPaidSummaryTable As String

        strInterestPaidSummaryTable = "TDS_TDSInterestPaidSummary_3CD"
        strSQL = "CREATE TABLE IF NOT EXISTS " & strInterestPaidSummaryTable & "(" &
                        "ID bigint NOT NULL AUTO_INCREMENT," &
                        "AssesseeNo bigint NULL," &
                        "TAN nvarchar(20) NULL," &
                        "FY nvarchar(10) NULL," &
                        "AmountOfInterestPayable Double NULL," &
                        "AmountOfInterestPaid Double NULL," &
                        "DateOfPayment nvarchar(10) NULL," &
                        "ChallanSrNo nvarchar(10) NULL," &
                        "BSRCode nvarchar(10) NULL " &
                        ",PRIMARY KEY (`ID`));"

        Dim myCommand As New MySqlCommand(strSQL, cnTPTDSMySql)
        myCommand.ExecuteNonQuery()

Err_Renamed:
        Exit Sub

L1:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSInterestPaidSummaryTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Err_Renamed
    End Sub

    ''' <summary>
    ''' Any error raised directly in this handler shows a message and resumes at L0, which skips
    ''' every later step, so the query fields below are not rebuilt if, for example, LoadStatus
    ''' fails. The table checks handle their own errors, so a failed CREATE does not stop the load.
    ''' </summary>
    Private Sub frmTDSReportFor3CD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L1

        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        ' The tables are created first, so AddAutoIcrementinID is called with the same names
        ' against tables that exist, unless a check failed.
        CheckTDSSummaryTable()
        CheckTDSReturnFileSummaryTable()
        CheckTDSInterestPaidSummaryTable()

        Dim objCreateTable As New clsCreateTable
        clsCreateTable.AddAutoIcrementinID("TDS_TDSTCSSummary_3CD")
        clsCreateTable.AddAutoIcrementinID("TDS_TDSReturnFileSummary_3CD")
        clsCreateTable.AddAutoIcrementinID("TDS_TDSInterestPaidSummary_3CD")
        Dim input_map As FarPoint.Win.Spread.InputMap

        input_map = New FarPoint.Win.Spread.InputMap

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateTDSSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Every computation table name below is built from this label's text, so it must be set
        ' first.
        lblFY.Text = frmAssesseeIndex.cboFY.Text

        LoadStatus()

        ' The computation forms keep a year's rows in one table, each row marked with its quarter,
        ' and the return forms read the same table: 001's Forms 138/140/144/143 name it with the
        ' year's "_", 006's 24Q/26Q/27Q/27EQ forms with the year as shown. Each quarter is read from
        ' it under the column names the statements below use, and its challans from
        ' TDS_ComputationChallan, those its rows are tagged to (TagedChallanID). Form 140 saves a
        ' section as its return code ("94C" for 194C), which is read under the section the report
        ' lists.
        If Me.GetType.Namespace = "ObtaNex" Then
            ' The year text is appended unchanged, hyphen included. This is why every statement
            ' below wraps the table name in backticks: MySQL does not accept a hyphen in an
            ' unquoted identifier.
            strSalaryComputationTable = "TDS_SalaryTDSTransaction_" & lblFY.Text
            strNonSalaryComputationTable = "TDS_NonSalaryTDSTransaction_" & lblFY.Text
            strNonResidentComputationTable = "TDS_NonResidentTDSTransaction_" & lblFY.Text
            strTCSComputationTable = "TDS_NonSalaryTCSTransaction_" & lblFY.Text
        Else
            ' Here the hyphen is replaced, so a year shown as A-B yields
            ' TDSForm140_NonSalaryTDSTransaction_A_B.
            strSalaryComputationTable = "TDSForm138_SalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
            strNonSalaryComputationTable = "TDSForm140_NonSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
            strNonResidentComputationTable = "TDSForm144_NonResidentTDSTransaction_" & lblFY.Text.Replace("-", "_")
            strTCSComputationTable = "TDSForm143_NonSalaryTCSTransaction_" & lblFY.Text.Replace("-", "_")
        End If
        ' These fields hold the same names under return-type labels: 24Q salary, 26Q non-salary,
        ' 27Q non-resident and 27EQ TCS.
        strYearTable24Q = strSalaryComputationTable
        strYearTable26Q = strNonSalaryComputationTable
        strYearTable27Q = strNonResidentComputationTable
        strYearTable27EQ = strTCSComputationTable
        ' Each fragment stops just after the opening quote of the quarter value. The suffixes
        ' below must therefore supply the quarter, the closing quote, the closing parenthesis and
        ' the alias. The 24Q fragment uses its own aliases (Reason, TotalTDSDeducted, ChallanNo),
        ' which differ from the 26Q and 27Q ones.
        Dim str24Q As String = "(Select AssesseeNo, ReturnType, UpdationMode, TDSSection As SectionCode, AmountPaid, ReasonForDeduction As Reason, TotalTDS As TotalTDSDeducted, TagedChallanID As ChallanNo From `" & strYearTable24Q & "` Where Quarter = '"
        ' Only codes starting with 9 get the leading 1. A stored 94J comes out as 194J, while a
        ' stored 194C or 195 fails LIKE '9%' and passes through unchanged.
        Dim str26Q As String = "(Select AssesseeNo, ReturnType, UpdationMode, If(TDSSection Like '9%', Concat('1', TDSSection), TDSSection) As SectionCode, AmountPaid As AmountOfPayment, ReasonForDeduction As ReasonForNonDed, TotalTDS As TotalTaxDeducted, TagedChallanID As ChallanRowNo From `" & strYearTable26Q & "` Where Quarter = '"
        Dim str27Q As String = "(Select AssesseeNo, ReturnType, UpdationMode, TDSSection As SectionCode, AmountPaid As AmountOfPayment, ReasonForDeduction As ReasonForNonDed, TotalTDS As TotalTaxDeducted, TagedChallanID As ChallanRowNo From `" & strYearTable27Q & "` Where Quarter = '"
        ' TCS rows expose their section as CollectionCode and their tax as TotalTaxCollected, in
        ' place of SectionCode and TotalTaxDeducted.
        Dim str27EQ As String = "(Select AssesseeNo, ReturnType, UpdationMode, TDSSection As CollectionCode, AmountPaid As AmountOfPayment, ReasonForDeduction As ReasonForNonDed, TotalTDS As TotalTaxCollected, TagedChallanID As ChallanRowNo From `" & strYearTable27EQ & "` Where Quarter = '"
        ' A challan row is returned once per matching ChallanID, not once per tagged transaction,
        ' because IN ignores duplicate TagedChallanID values. The same column is repeated under
        ' several aliases so that one fragment serves queries that name the challan number, bank
        ' branch code and date differently.
        Dim strChallan As String = "(Select AssesseeNo, ReturnType, UpdationMode, Interest, ChallanNo, BSRCode, DateOfDeposit, ChallanNo As ChallanDDOSNo, BSRCode As BankBranchCodeReceiptNo, BSRCode As BankBranchCode, DateOfDeposit As DateOfChallan From TDS_ComputationChallan Where ChallanID IN (Select TagedChallanID From `"

        ' For example, str24Q & "Q1') T" gives (Select ... From `<salary table>` Where Quarter =
        ' 'Q1') T, a derived table that can follow FROM or JOIN.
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

        ' Challan suffixes close two parentheses, the first ending the IN subquery and the second
        ' the derived table, then add alias T. The quarter filter applies to the transaction
        ' table, so a challan is picked by the quarter of the rows tagged to it, not by its own
        ' deposit date.
        strChallanTable24Q1 = strChallan & strYearTable24Q & "` Where Quarter = 'Q1')) T"
        strChallanTable24Q2 = strChallan & strYearTable24Q & "` Where Quarter = 'Q2')) T"
        strChallanTable24Q3 = strChallan & strYearTable24Q & "` Where Quarter = 'Q3')) T"
        strChallanTable24Q4 = strChallan & strYearTable24Q & "` Where Quarter = 'Q4')) T"

        strChallanTable26Q1 = strChallan & strYearTable26Q & "` Where Quarter = 'Q1')) T"
        strChallanTable26Q2 = strChallan & strYearTable26Q & "` Where Quarter = 'Q2')) T"
        strChallanTable26Q3 = strChallan & strYearTable26Q & "` Where Quarter = 'Q3')) T"
        strChallanTable26Q4 = strChallan & strYearTable26Q & "` Where Quarter = 'Q4')) T"

        strChallanTable27Q1 = strChallan & strYearTable27Q & "` Where Quarter = 'Q1')) T"
        strChallanTable27Q2 = strChallan & strYearTable27Q & "` Where Quarter = 'Q2')) T"
        strChallanTable27Q3 = strChallan & strYearTable27Q & "` Where Quarter = 'Q3')) T"
        strChallanTable27Q4 = strChallan & strYearTable27Q & "` Where Quarter = 'Q4')) T"

        strChallanTable27EQ1 = strChallan & strYearTable27EQ & "` Where Quarter = 'Q1')) T"
        strChallanTable27EQ2 = strChallan & strYearTable27EQ & "` Where Quarter = 'Q2')) T"
        strChallanTable27EQ3 = strChallan & strYearTable27EQ & "` Where Quarter = 'Q3')) T"
        strChallanTable27EQ4 = strChallan & strYearTable27EQ & "` Where Quarter = 'Q4')) T"

        ' The assessee name is appended to the caption each time this handler runs.
        Me.Text = Me.Text & "- " & GalreRen_TDS.strAssesseeName

        ' BuildFormSectionList is called only after every quarter fragment has been assigned.
        Call BuildFormSectionList()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmETDSReport : frmETDSReport_Load " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
