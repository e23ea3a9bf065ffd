' Maps the comma-split fields of an FVU-format file into form controls and DataRows, and makes
' sure the per-tax-year tables for the salary computation exist in SQL Server or MySQL.
' ReadBatchHeader fills the deductor and responsible-person controls, including lblFY and
' cboQuarter. ReadChallanDetails and ReadDeducteeDetails later copy those two controls into each
' row they build, so the batch header should be read first. ReadChallanDetails and
' ReadDeducteeDetails each build a new row and append it to the table passed in. ReadSalaryDetails
' only fills a row that the caller supplies. The Check...Table methods share the connection
' cnTPTDS, the flag blnIsMySql and strTaxYear, which suffixes every table name.
Imports System.IO.StreamReader
Imports System.IO.StreamWriter
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Import FVU CSV File Functions..............07-07-2022"
    ''' <summary>
    ''' Fills an existing row in place and does not add it to any table, so the caller must create
    ''' it first and add or save it afterwards. Every field is read by a fixed position in
    ''' FVUFields, so the array must hold at least 39 entries for the Revised or Consolidate layout
    ''' and 38 otherwise. Otherwise an index error is raised.
    ''' </summary>
    Private Sub ReadSalaryDetails(ByVal FVUFields() As String, ByRef drRow As DataRow)
        ' Lets the form repaint and update lblStatus between records during a long import.
        System.Windows.Forms.Application.DoEvents()
        lblStatus.Text = "Importing Salary Rec:" & (lnSalDetailRecordNo + 1).ToString
        ' Val returns 0 when the label text is not numeric, so a blank assessee label yields
        ' AssesseeNo 0.
        drRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        drRow("ReturnType") = cboReturnType.Text
        drRow("UpdationMode") = ""
        drRow("EmployeeName") = FVUFields(8).ToString.Trim()
        drRow("Category") = FVUFields(9).ToString.Trim()
        drRow("PAN") = FVUFields(6).ToString.Trim()
        drRow("Designation") = ""
        ' Turns an 8-character ddmmyyyy field into dd/mm/yyyy text. For example, "01042023" gives
        ' "01" & "/" & "04" & "/" & "2023" = "01/04/2023". The column is text, so no date
        ' validation happens here.
        drRow("PeriodFrom") = Microsoft.VisualBasic.Left(FVUFields(10), 2) & "/" & Mid(FVUFields(10), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(10), 4)
        drRow("PeriodTo") = Microsoft.VisualBasic.Left(FVUFields(11), 2) & "/" & Mid(FVUFields(11), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(11), 4)
        ' Revised returns and Consolidate files carry one more column before the salary amounts,
        ' so every amount in this block is read one position later. For example, SalaryAndAllow
        ' comes from field 34 here but from field 33 in the Else branch. TotalTDS is field 28 in
        ' both layouts.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            ' SalaryAndAllow and CurrEmplrTaxableAmt receive the same value.
            drRow("SalaryAndAllow") = Val(FVUFields(34))
            drRow("CurrEmplrTaxableAmt") = Val(FVUFields(34))
            drRow("PrevEmplrTaxableAmt") = Val(FVUFields(35))
            drRow("TDSCurrEmployer") = Val(FVUFields(36))
            drRow("TDSPrevEmployer") = Val(FVUFields(37))
            drRow("TotalTDS") = Val(FVUFields(28))
            ' If the flag is neither "Y" nor "N", WhetherHigherRate is not assigned and keeps
            ' whatever the row already held.
            If FVUFields(38) = "Y" Then drRow("WhetherHigherRate") = "Yes" Else If FVUFields(38) = "N" Then drRow("WhetherHigherRate") = "No"
        Else
            drRow("SalaryAndAllow") = Val(FVUFields(33))
            drRow("CurrEmplrTaxableAmt") = Val(FVUFields(33))
            drRow("PrevEmplrTaxableAmt") = Val(FVUFields(34))
            drRow("TDSCurrEmployer") = Val(FVUFields(35))
            drRow("TDSPrevEmployer") = Val(FVUFields(36))
            drRow("TotalTDS") = Val(FVUFields(28))
            If FVUFields(37) = "Y" Then drRow("WhetherHigherRate") = "Yes" Else If FVUFields(37) = "N" Then drRow("WhetherHigherRate") = "No"
        End If
        ' These three amounts are not read from the record and are always stored as zero.
        drRow("Perquisites") = 0
        drRow("ProfitInLieu") = 0
        drRow("Allow10") = 0
        drRow("TotalSalaryIncome") = Val(FVUFields(12))
        drRow("OtherIncome") = Val(FVUFields(17))
        drRow("GrossTotalIncome") = Val(FVUFields(18))
        drRow("TotalTaxableIncome") = Val(FVUFields(22))
        drRow("TaxOnIncome") = Val(FVUFields(23))
        ' Rebate87A is forced to zero, so TaxAfterRebate below simply repeats TaxOnIncome from
        ' field 23.
        drRow("Rebate87A") = 0
        drRow("TaxAfterRebate") = Val(FVUFields(23))
        drRow("Surcharge") = Val(FVUFields(24))
        drRow("EduCess") = Val(FVUFields(25))
        ' The total is computed rather than read. For example, tax 10000, surcharge 0 and cess 400
        ' give 10400. A non-numeric field counts as 0 through Val.
        drRow("TotalTaxPayable") = Val(FVUFields(23)) + Val(FVUFields(24)) + Val(FVUFields(25))
        drRow("Relief89") = Val(FVUFields(26))
        drRow("TaxAfterRelief") = Val(FVUFields(27))
        drRow("ExcessShortfall") = Val(FVUFields(29))
        ' A branch is stored only when a specific branch is selected. With "All" or a blank
        ' selection the column keeps its existing value.
        If cboBranch.Text <> "" And cboBranch.Text <> "All" Then
            drRow("Branch") = cboBranch.Text
        End If
        ' PANFlag and PANCounter are copied as raw text without Val, unlike the amounts.
        drRow("PANFlag") = FVUFields(30)
        drRow("PANCounter") = FVUFields(31)
        ' LastGrossTotalIncome takes the same field 18 as GrossTotalIncome, so both start out
        ' equal after import.
        drRow("LastGrossTotalIncome") = Val(FVUFields(18))
        drRow("SalDetRecNo") = Val(FVUFields(3))
    End Sub
    ''' <summary>
    ''' Ensures the annual salary transaction table for strTaxYear exists. On SQL Server it looks
    ''' the name up in sys.Tables and creates the table only when no row comes back. On MySQL it
    ''' relies on CREATE TABLE IF NOT EXISTS instead. Both branches define the same column list, but
    ''' text maxima differ (nvarchar(max) versus nvarchar(500)), and float is used on SQL Server
    ''' where Double is used on MySQL.
    ''' </summary>
    Private Sub CheckAnnualSalaryTDSTransactionTableNew()
        Dim strQuery As String
        CheckDatabaseConnection()
        ' The table name can be passed as a parameter in the lookup query. An identifier cannot be
        ' a parameter in DDL, so the same name is concatenated into the CREATE TABLE text below.
        Dim strTableName As String = "TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear
        If blnIsMySql = False Then
            strQuery = "Select * from sys.Tables where name = @TableName"
            Dim sqlComm As SqlCommand = New SqlCommand(strQuery, cnTPTDS)
            sqlComm.Parameters.AddWithValue("@TableName", strTableName)

            Dim dtrReader As SqlDataReader
            dtrReader = sqlComm.ExecuteReader()
            ' The reader is closed in both branches because a SqlConnection normally allows only
            ' one open reader. The ExecuteNonQuery that follows on cnTPTDS needs it closed.
            If (dtrReader.HasRows) Then
                dtrReader.Close()
            Else
                dtrReader.Close()
                ' ID is an IDENTITY column and the clustered primary key, so inserted rows get
                ' their ID from the database.
                strQuery = "CREATE TABLE [dbo].[" & strTableName & "](" _
                    & "[ID] [bigint] IDENTITY(1,1) NOT NULL," _
                    & "[AssesseeNo] [bigint] NULL," _
                    & "[ReturnType] [nvarchar](10) NULL," _
                    & "[UpdationMode] [nvarchar](10) NULL," _
                    & "[EmployeeName] [nvarchar](150) NULL," _
                    & "[Category] [nvarchar](20) NULL," _
                    & "[PAN] [nvarchar](20) NULL," _
                    & "[Designation] [nvarchar](50) NULL," _
                    & "[PeriodFrom] [nvarchar](20) NULL," _
                    & "[PeriodTo] [nvarchar](20) NULL," _
                    & "[SalaryAndAllow] [float] NULL," _
                    & "[Perquisites] [float] NULL," _
                    & "[ProfitInLieu] [float] NULL," _
                    & "[CurrEmplrTaxableAmt] [float] NULL," _
                    & "[PrevEmplrTaxableAmt] [float] NULL," _
                    & "[TotalSalary] [float] NULL," _
                    & "[TravelConcession10Of5] [float] NULL," _
                    & "[Gratuity10of10] [float] NULL," _
                    & "[CommutedPension10of10A] [float] NULL," _
                    & "[LeaveEncashment10Of10AA] [float] NULL," _
                    & "[HRA10of13A] [float] NULL," _
                    & "[OtherSection10Exempt] [float] NULL," _
                    & "[Allow10] [float] NULL," _
                    & "[StandDeduction16ia] [float] NULL," _
                    & "[EntertainmentTax] [float] NULL," _
                    & "[ProfTax] [float] NULL," _
                    & "[TotalSalaryIncome] [float] NULL," _
                    & "[HPIncome] [float] NULL," _
                    & "[OtherIncome] [float] NULL," _
                    & "[GrossTotalIncome] [float] NULL," _
                    & "[Ded80CCE] [float] NULL," _
                    & "[OtherDedChapVIA] [float] NULL," _
                    & "[TotalChapVIADeduction] [float] NULL," _
                    & "[TotalTaxableIncome] [float] NULL," _
                    & "[TaxOnIncome] [float] NULL," _
                    & "[Rebate87A] [float] NULL," _
                    & "[Surcharge] [float] NULL," _
                    & "[EduCess] [float] NULL," _
                    & "[Relief89] [float] NULL," _
                    & "[TotalTaxPayable] [float] NULL," _
                    & "[TDSCurrEmployer] [float] NULL," _
                    & "[TDSPrevEmployer] [float] NULL," _
                    & "[TotalTDS] [float] NULL," _
                    & "[ExcessShortfall] [float] NULL," _
                    & "[WhetherHigherRate] [nvarchar](10) NULL," _
                    & "[WhetherHRAClaim] [nvarchar](3) NULL," _
                    & "[PANOfLandlord1] [nvarchar](20) NULL," _
                    & "[NameOfLandlord1] [nvarchar](max) NULL," _
                    & "[PANOfLandlord2] [nvarchar](20) NULL," _
                    & "[NameOfLandlord2] [nvarchar](max) NULL," _
                    & "[PANOfLandlord3] [nvarchar](20) NULL," _
                    & "[NameOfLandlord3] [nvarchar](max) NULL," _
                    & "[PANOfLandlord4] [nvarchar](20) NULL," _
                    & "[NameOfLandlord4] [nvarchar](max) NULL," _
                    & "[WhetherInterestPaidToLender] [nvarchar](3) NULL," _
                    & "[PANOfLender1] [nvarchar](20) NULL," _
                    & "[NameOfLender1] [nvarchar](max) NULL," _
                    & "[PANOfLender2] [nvarchar](20) NULL," _
                    & "[NameOfLender2] [nvarchar](max) NULL," _
                    & "[PANOfLender3] [nvarchar](20) NULL," _
                    & "[NameOfLender3] [nvarchar](max) NULL," _
                    & "[PANOfLender4] [nvarchar](20) NULL," _
                    & "[NameOfLender4] [nvarchar](max) NULL," _
                    & "[WhetherContributionsPaidByTrusteesSuperannuationFund] [nvarchar](3) NULL," _
                    & "[NameOfSuperannuationFund] [nvarchar](max) NULL," _
                    & "[DateFromWhichContributed] [nvarchar](20) NULL," _
                    & "[DateToWhichContributed] [nvarchar](20) NULL," _
                    & "[AmountOfContributionRepaid] [float] NULL," _
                    & "[AverageRateOfDeductionOfTax] [float] NULL," _
                    & "[AmountOfTaxDeductedOnSuperannuationFund] [float] NULL," _
                    & "[GrossTotalIncomeIncludingContribution] [float] NULL," _
                    & "[Branch] [nvarchar](50) NULL," _
                    & "[PANFlag] [nvarchar](10) NULL," _
                    & "[PANCounter] [nvarchar](10) NULL," _
                    & "[LastGrossTotalIncome] [float] NULL," _
                    & "[SalDetRecNo] [bigint] NULL," _
                    & "[OtherTDSTCS] [float] NULL," _
                    & "[OldSalaryId] [bigint] NULL," _
                    & "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ("
                ' Completes the primary-key clause that the previous statement left open after
                ' "PRIMARY KEY CLUSTERED (".
                strQuery = strQuery _
                    & "[ID] ASC  " _
                    & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                sqlComm = New SqlCommand(strQuery, cnTPTDS)
                sqlComm.ExecuteNonQuery()
            End If
        Else
            ' IF NOT EXISTS makes this statement a no-op when the table is already present, so
            ' repeated calls are harmless. No separate existence query is needed.
            strQuery = "CREATE TABLE  IF NOT EXISTS `" & strTableName & "`(" _
                & "ID bigint NOT NULL AUTO_INCREMENT," _
                & "AssesseeNo bigint NULL," _
                & "ReturnType nvarchar(10) NULL," _
                & "UpdationMode nvarchar(10) NULL," _
                & "EmployeeName nvarchar(150) NULL," _
                & "Category nvarchar(20) NULL," _
                & "PAN nvarchar(20) NULL," _
                & "Designation nvarchar(50) NULL," _
                & "PeriodFrom nvarchar(20) NULL," _
                & "PeriodTo nvarchar(20) NULL," _
                & "SalaryAndAllow Double NULL," _
                & "Perquisites Double NULL," _
                & "ProfitInLieu Double NULL," _
                & "CurrEmplrTaxableAmt Double NULL," _
                & "PrevEmplrTaxableAmt Double NULL," _
                & "TotalSalary Double NULL," _
                & "TravelConcession10Of5 Double NULL," _
                & "Gratuity10of10 Double NULL," _
                & "CommutedPension10of10A Double NULL," _
                & "LeaveEncashment10Of10AA Double NULL," _
                & "HRA10of13A Double NULL," _
                & "OtherSection10Exempt Double NULL," _
                & "Allow10 Double NULL," _
                & "StandDeduction16ia Double NULL," _
                & "EntertainmentTax Double NULL," _
                & "ProfTax Double NULL," _
                & "TotalSalaryIncome Double NULL," _
                & "HPIncome Double NULL," _
                & "OtherIncome Double NULL," _
                & "GrossTotalIncome Double NULL," _
                & "Ded80CCE Double NULL," _
                & "OtherDedChapVIA Double NULL," _
                & "TotalChapVIADeduction Double NULL," _
                & "TotalTaxableIncome Double NULL," _
                & "TaxOnIncome Double NULL," _
                & "Rebate87A Double NULL," _
                & "Surcharge Double NULL," _
                & "EduCess Double NULL," _
                & "Relief89 Double NULL," _
                & "TotalTaxPayable Double NULL," _
                & "TDSCurrEmployer Double NULL," _
                & "TDSPrevEmployer Double NULL," _
                & "TotalTDS Double NULL," _
                & "ExcessShortfall Double NULL," _
                & "WhetherHigherRate nvarchar(10) NULL," _
                & "WhetherHRAClaim nvarchar(3) NULL," _
                & "PANOfLandlord1 nvarchar(20) NULL," _
                & "NameOfLandlord1 nvarchar(500) NULL," _
                & "PANOfLandlord2 nvarchar(20) NULL," _
                & "NameOfLandlord2 nvarchar(500) NULL," _
                & "PANOfLandlord3 nvarchar(20) NULL," _
                & "NameOfLandlord3 nvarchar(500) NULL," _
                & "PANOfLandlord4 nvarchar(20) NULL," _
                & "NameOfLandlord4 nvarchar(500) NULL," _
                & "WhetherInterestPaidToLender nvarchar(3) NULL," _
                & "PANOfLender1 nvarchar(20) NULL," _
                & "NameOfLender1 nvarchar(500) NULL," _
                & "PANOfLender2 nvarchar(20) NULL," _
                & "NameOfLender2 nvarchar(500) NULL," _
                & "PANOfLender3 nvarchar(20) NULL," _
                & "NameOfLender3 nvarchar(500) NULL," _
                & "PANOfLender4 nvarchar(20) NULL," _
                & "NameOfLender4 nvarchar(500) NULL," _
                & "WhetherContributionsPaidByTrusteesSuperannuationFund nvarchar(3) NULL," _
                & "NameOfSuperannuationFund nvarchar(500) NULL," _
                & "DateFromWhichContributed nvarchar(20) NULL," _
                & "DateToWhichContributed nvarchar(20) NULL," _
                & "AmountOfContributionRepaid Double NULL," _
                & "AverageRateOfDeductionOfTax Double NULL," _
                & "AmountOfTaxDeductedOnSuperannuationFund Double NULL," _
                & "GrossTotalIncomeIncludingContribution Double NULL," _
                & "Branch nvarchar(50) NULL," _
                & "PANFlag nvarchar(10) NULL," _
                & "PANCounter nvarchar(10) NULL," _
                & "LastGrossTotalIncome Double NULL," _
                & "SalDetRecNo bigint NULL," _
                & "OtherTDSTCS Double Null," _
                & "OldSalaryId bigint NULL ,PRIMARY KEY (`ID`));"
            ' This branch runs through RunSql, while the two detail-table checks below use
            ' RunSqlResumeNext for the same kind of statement.
            RunSql(strQuery)
        End If
    End Sub
    ''' <summary>
    ''' Same check-then-create pattern for the per-tax-year Section 10 details table. Each row
    ''' carries an amount plus AssesseeNo, ReturnType, SalaryID and PAN columns.
    ''' </summary>
    Private Sub CheckComputationUnderSection10DetailsTable()
        Dim strQuery As String
        CheckDatabaseConnection()
        Dim strTableName As String = "TDS_ComputationUnderSection10Details_" & strTaxYear
        If blnIsMySql = False Then
            strQuery = "Select * from sys.Tables where name = @TableName"
            Dim sqlComm As SqlCommand = New SqlCommand(strQuery, cnTPTDS)
            sqlComm.Parameters.AddWithValue("@TableName", strTableName)

            Dim dtrReader As SqlDataReader
            ' The lookup returns rows only if a table with this exact name already exists. An
            ' empty result leads to the CREATE below.
            dtrReader = sqlComm.ExecuteReader()
            If (dtrReader.HasRows) Then
                dtrReader.Close()
            Else
                dtrReader.Close()
                strQuery = "CREATE TABLE [dbo].[" & strTableName & "](" _
                    & "[ID] [bigint] IDENTITY(1,1) NOT NULL," _
                    & "[AssesseeNo] [bigint] NULL," _
                    & "[ReturnType] [nvarchar](50) NULL," _
                    & "[Section] [nvarchar](20) NULL," _
                    & "[DeductionFor] [nvarchar](max) NULL," _
                    & "[Amount] [float] NULL," _
                    & "[SalaryID] [bigint] NULL," _
                    & "[PAN] [nvarchar](50) NULL," _
                    & "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ( " _
                    & "[ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                sqlComm = New SqlCommand(strQuery, cnTPTDS)
                sqlComm.ExecuteNonQuery()
            End If
        Else
            ' The MySQL form caps DeductionFor at 500 characters, where the SQL Server form allows
            ' nvarchar(max).
            strQuery = "CREATE TABLE  IF NOT EXISTS `" & strTableName & "`(" _
                    & "ID bigint NOT NULL AUTO_INCREMENT," _
                    & "AssesseeNo bigint NULL," _
                    & "ReturnType nvarchar(50) NULL," _
                    & "Section nvarchar(20) NULL," _
                    & "DeductionFor nvarchar(500) NULL," _
                    & "Amount Double NULL," _
                    & "SalaryID bigint NULL," _
                    & "PAN nvarchar(50) NULL ,PRIMARY KEY (`ID`));"
            RunSqlResumeNext(strQuery)
        End If
    End Sub
    ''' <summary>
    ''' Same check-then-create pattern for the per-tax-year Chapter VI details table. Each row holds
    ''' a section ID with gross, qualifying and deductible amounts.
    ''' </summary>
    Private Sub CheckComputationChapVIDetailsTable()
        Dim strQuery As String
        CheckDatabaseConnection()
        Dim strTableName As String = "TDS_ComputationChapVIDetails_" & strTaxYear
        If blnIsMySql = False Then
            strQuery = "Select * from sys.Tables where name = @TableName"
            Dim sqlComm As SqlCommand = New SqlCommand(strQuery, cnTPTDS)
            sqlComm.Parameters.AddWithValue("@TableName", strTableName)

            Dim dtrReader As SqlDataReader
            dtrReader = sqlComm.ExecuteReader()
            ' Closes the reader before any further command is issued on the shared connection.
            If (dtrReader.HasRows) Then
                dtrReader.Close()
            Else
                dtrReader.Close()
                strQuery = "CREATE TABLE [dbo].[" & strTableName & "](" _
                    & "[ID] [bigint] IDENTITY(1,1) NOT NULL," _
                    & "[AssesseeNo] [bigint] NULL," _
                    & "[ReturnType] [nvarchar](50) NULL," _
                    & "[SalaryID] [bigint] NULL," _
                    & "[SectionID] [nvarchar](50) NULL," _
                    & "[DeductionFor] [nvarchar](max) NULL," _
                    & "[GrossAmount] [float] NULL," _
                    & "[QualifyingAmount] [float] NULL," _
                    & "[DeductibleAmount] [float] NULL," _
                    & "[PAN] [nvarchar](50) NULL," _
                    & "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ( " _
                    & "[ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                sqlComm = New SqlCommand(strQuery, cnTPTDS)
                sqlComm.ExecuteNonQuery()
            End If
        Else
            strQuery = "CREATE TABLE  IF NOT EXISTS `" & strTableName & "`(" _
            & "ID bigint NOT NULL AUTO_INCREMENT," _
            & "AssesseeNo bigint NULL," _
            & "ReturnType nvarchar(50) NULL," _
            & "SalaryID bigint NULL," _
            & "SectionID nvarchar(50) NULL," _
            & "DeductionFor nvarchar(500) NULL," _
            & "GrossAmount Double NULL," _
            & "QualifyingAmount Double NULL," _
            & "DeductibleAmount Double NULL," _
            & "PAN nvarchar(50) NULL ,PRIMARY KEY (`ID`));"
            RunSqlResumeNext(strQuery)
        End If
    End Sub
    ''' <summary>
    ''' Copies the batch header fields into the deductor, responsible-person and ministry controls.
    ''' lblFY and cboQuarter are set here and are later read by ReadChallanDetails and
    ''' ReadDeducteeDetails.
    ''' </summary>
    Private Sub ReadBatchHeader(ByVal FVUFields() As String)
        On Error GoTo Err_ReadBatchHeader
        lblStatus.Text = "Please Wait Loading Deductor Info"
        txtPAN.Text = FVUFields(14)
        ' Builds the financial-year label from a six-character field. For example, "202324" gives
        ' "2023" & "-20" & "24" = "2023-2024".
        lblFY.Text = Microsoft.VisualBasic.Left(FVUFields(16), 4) & "-20" & Microsoft.VisualBasic.Right(FVUFields(16), 2)
        ' blnFormLoad is True only while cboQuarter is assigned. Any code that checks this flag
        ' during the quarter change sees True and sees False afterwards.
        blnFormLoad = True
        cboQuarter.Text = FVUFields(17)
        blnFormLoad = False

        txtDeductorName.Text = FVUFields(18)
        txtBranch.Text = FVUFields(19)
        txtFlatNo.Text = FVUFields(20)
        txtPremise.Text = FVUFields(21)
        txtRoad.Text = FVUFields(22)
        txtArea.Text = FVUFields(23)
        txtCity.Text = FVUFields(24)
        ' State fields arrive as codes and are shown through DecodeState. The responsible person's
        ' state and the ministry state below are handled the same way.
        cboState.Text = DecodeState(FVUFields(25))
        txtPIN.Text = FVUFields(26)
        txtEmail.Text = FVUFields(27)
        txtSTD.Text = FVUFields(28)
        txtPhone.Text = FVUFields(29)
        ' A code that decodes to an empty string leaves both deductor-type combo boxes at their
        ' previous selection. A known code sets both to the same value.
        If DecodeDeductorType(FVUFields(31)) <> "" Then
            cboDeductorType.Text = DecodeDeductorType(FVUFields(31))
            cboLastDeductorType.Text = DecodeDeductorType(FVUFields(31))
        End If
        ' The "last deductor type" box is shown whether or not a type was decoded.
        cboLastDeductorType.Visible = True
        txtPRName.Text = FVUFields(32)
        txtPRDesignation.Text = FVUFields(33)
        txtPRFlat.Text = FVUFields(34)
        txtPRPremise.Text = FVUFields(35)
        txtPRRoad.Text = FVUFields(36)
        txtPRArea.Text = FVUFields(37)
        txtPRTown.Text = FVUFields(38)
        cboPRState.Text = DecodeState(FVUFields(39))
        txtPRPIN.Text = FVUFields(40)
        txtPREmail.Text = FVUFields(41)
        txtPRCountry.Text = FVUFields(42)
        txtPRSTD.Text = FVUFields(43)
        txtPRPhone.Text = FVUFields(44)
        txtMinistryOther.Text = FVUFields(57)
        cboMinistryState.Text = DecodeState(FVUFields(53))
        ' The ministry is chosen by index, so DecodeMinistryName must return a position valid for
        ' cboMinistry's item list. An invalid index raises an error and goes to the handler.
        cboMinistry.SelectedIndex = DecodeMinistryName(FVUFields(56))
        ' From here on, errors are ignored. If the header line is too short for fields 58, 67 or
        ' 8, those assignments are skipped and the method still ends normally.
        On Error Resume Next
        txtPRPAN.Text = FVUFields(58)
        txtAIN.Text = FVUFields(67)
        txtPreviousAckNo.Text = FVUFields(8)
' Normal exit point, also reached from the error handler through Resume.
Exit_ReadBatchHeader:
        Exit Sub
Err_ReadBatchHeader:
        ' The message names this form and method, so the failing step can be found.
        MsgBox("Error at frm138_SalaryTDSComputation - ReadBatchHeader" & vbCrLf & Err.Description)
        Resume Exit_ReadBatchHeader
    End Sub
    ''' <summary>
    ''' Builds one challan row from a challan record and appends it to dtChallan. FY, Quarter and
    ''' ReturnType come from the form controls, not from the record. FormType is always "138".
    ''' </summary>
    Private Sub ReadChallanDetails(ByVal FVUFields() As String, ByRef dtChallan As DataTable)
        System.Windows.Forms.Application.DoEvents()
        Dim drNewRow As DataRow
        drNewRow = dtChallan.NewRow
        ' The status shows the next record number, so a counter value of 0 displays as 1.
        lblStatus.Text = "Importing Challan:" & (lnChallanRecordNo + 1).ToString
        drNewRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        drNewRow("FY") = lblFY.Text
        drNewRow("Quarter") = cboQuarter.Text
        drNewRow("ReturnType") = cboReturnType.Text
        drNewRow("FormType") = "138"
        drNewRow("ChallanMatchStatus") = ""
        drNewRow("UpdationMode") = ""
        drNewRow("TDSSection") = ""
        drNewRow("TDS") = Val(FVUFields(7))
        drNewRow("Interest") = Val(FVUFields(8))
        drNewRow("Fees") = Val(FVUFields(9))
        drNewRow("Other") = Val(FVUFields(10))
        drNewRow("TotalTaxDeposited") = Val(FVUFields(11))
        ' Only "B" and "C" map to a deposit mode. Any other code stores an empty string.
        If FVUFields(12) = "B" Then
            drNewRow("ModeOfDeposite") = "Book Adustment"
        ElseIf FVUFields(12) = "C" Then
            drNewRow("ModeOfDeposite") = "Challan"
        Else
            drNewRow("ModeOfDeposite") = ""
        End If


        ' The file carries each value twice. The Last* columns take the first copy (fields 13, 15,
        ' 17) and the current columns take the second (fields 14, 16, 18).
        drNewRow("LastBSRCode") = FVUFields(13)
        drNewRow("BSRCode") = FVUFields(14)
        ' Only the last five characters of the challan number are kept. For example, "0012345"
        ' becomes "12345", and a value shorter than five characters is kept whole.
        drNewRow("LastChallanNo") = Microsoft.VisualBasic.Right(FVUFields(15), 5)
        drNewRow("ChallanNo") = Microsoft.VisualBasic.Right(FVUFields(16), 5)
        drNewRow("LastDateOfDeposit") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
        drNewRow("ChallanDate") = Microsoft.VisualBasic.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(18), 4)
        ' ChallanDate and DateOfDeposit are both built from field 18, so they always match on
        ' import.
        drNewRow("DateOfDeposit") = Microsoft.VisualBasic.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(18), 4)
        drNewRow("LastTotalTaxDeposited") = Val(FVUFields(19))
        ' Only codes 200, 400 and 100 set MinorHead. Any other code leaves the column unassigned
        ' in the new row.
        If FVUFields(22) = "200" Then
            drNewRow("MinorHead") = "200-TDS payable by taxpayer"
        ElseIf FVUFields(22) = "400" Then
            drNewRow("MinorHead") = "400-TDS regular assessment (Raised by I. T, Dept.)"
        ElseIf FVUFields(22) = "100" Then
            drNewRow("MinorHead") = "100-Advance Tax"
        End If

        drNewRow("Interest2") = Val(FVUFields(20))
        drNewRow("Other2") = Val(FVUFields(21))

        ' The row is only added to the in-memory table. Saving it is left to the caller.
        dtChallan.Rows.Add(drNewRow)
    End Sub
    ''' <summary>
    ''' Builds one deductee row and appends it to dtTDS. Each row is tagged with the challan ID held
    ''' in lnFileChallanID at the moment of the call, so that value must already refer to the
    ''' challan these deductee records belong to.
    ''' </summary>
    Private Sub ReadDeducteeDetails(ByVal FVUFields() As String, ByRef dtTDS As DataTable)
        System.Windows.Forms.Application.DoEvents()
        lblStatus.Text = "Importing TDS Record :" & (lnDeducteeDetailRecordNo + 1).ToString
        Dim drNewRow As DataRow
        drNewRow = dtTDS.NewRow
        drNewRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        drNewRow("Quarter") = cboQuarter.Text
        drNewRow("ReturnType") = cboReturnType.Text

        drNewRow("EmpRefNo") = FVUFields(3)
        drNewRow("PAN") = FVUFields(7)
        ' Surrounding spaces and every double quote are removed from the name. For example, a
        ' field holding "Ravi Kumar" with quotes becomes Ravi Kumar.
        drNewRow("EmployeeName") = FVUFields(8).Trim.Replace("""", "")
        ' The value from field 14 goes into the TDSSection column. The column named
        ' ReasonForDeduction is filled separately from field 31.
        Dim strReason As String = FVUFields(14)
        drNewRow("TDSSection") = strReason
        drNewRow("TDSYesNo") = FVUFields(17)
        drNewRow("PaymentDate") = Microsoft.VisualBasic.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(18), 4)
        drNewRow("AmountPaid") = Val(FVUFields(19))
        ' TotalTaxDeducted and TotalTDS both take field 24, while TDS takes field 23.
        drNewRow("TotalTaxDeducted") = Val(FVUFields(24))
        drNewRow("TDS") = Val(FVUFields(23))
        drNewRow("TotalTDS") = Val(FVUFields(24))
        drNewRow("DeductionDate") = Microsoft.VisualBasic.Left(FVUFields(26), 2) & "/" & Mid(FVUFields(26), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(26), 4)
        drNewRow("ReasonForDeduction") = FVUFields(31)
        drNewRow("CertNo") = FVUFields(32)
        drNewRow("TagedChallanID") = lnFileChallanID
        ' The net amount is computed rather than read. For example, amount paid 50000 minus TDS
        ' 5000 gives 45000. Val treats a non-numeric field as 0.
        drNewRow("AmtAfterTDS") = Val(FVUFields(19)) - Val(FVUFields(23))

        dtTDS.Rows.Add(drNewRow)
    End Sub
#End Region


End Class
