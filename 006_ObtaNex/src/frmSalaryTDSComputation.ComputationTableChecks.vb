' Turns records of a delimited return file, already split into string arrays, into form controls
' and data rows, and creates the per-year tables those rows go into. ReadBatchHeader fills the
' deductor and responsible-person controls and sets lblFY. The four Check methods build their
' table names from lblFY, so the header must be read before any of them runs. ReadSalaryDetails
' maps one salary-detail record onto a DataRow whose column names all appear in the table made by
' CheckAnnualSalaryTDSTransactionTable. Several field positions move up by one when the return
' type is Revised or strTypeOfFile is Consolidate.
Imports VB = Microsoft.VisualBasic

Partial Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies one salary-detail record into drRow, field by field, using fixed indexes into
    ''' FVUFields. The caller owns the row and adds it to its table. Several columns are filled with
    ''' constants or derived values rather than read from the file.
    ''' </summary>
    Private Sub ReadSalaryDetails(ByVal FVUFields() As String, ByRef drRow As DataRow)
        ' Any runtime error, such as an index past the end of a short record, shows a message and
        ' leaves the sub. Columns already assigned to drRow before the error keep their values.
        On Error GoTo L1
        ' Lets the status label repaint and keeps the form responsive while many records are
        ' imported in a loop.
        Application.DoEvents()
        ' Shows a 1-based record count. lnSalDetailRecordNo is only read here, so the caller must
        ' advance it.
        lblStatus.Text = "Importing Salary Rec:" & (lnSalDetailRecordNo + 1).ToString

        ' Val gives 0 when the label holds no leading number, so an empty assessee label stores 0
        ' rather than failing.
        drRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        drRow("ReturnType") = cboReturnType.Text
        drRow("UpdationMode") = ""

        ' Text fields are trimmed of padding. PANFlag and PANCounter further down are stored
        ' without trimming.
        drRow("EmployeeName") = FVUFields(8).ToString.Trim
        drRow("Category") = FVUFields(9).ToString.Trim
        drRow("PAN") = FVUFields(6).ToString.Trim
        drRow("Designation") = ""
        ' Turns an 8-character day-month-year field into slashed text. For example "01042019"
        ' gives Left 2 "01", Mid(3,2) "04" and Right 4 "2019", so "01/04/2019". The result is
        ' stored as text, not as a date.
        drRow("PeriodFrom") = VB.Left(FVUFields(10), 2) & "/" & Mid(FVUFields(10), 3, 2) & "/" & VB.Right(FVUFields(10), 4)
        drRow("PeriodTo") = VB.Left(FVUFields(11), 2) & "/" & Mid(FVUFields(11), 3, 2) & "/" & VB.Right(FVUFields(11), 4)
        ' Revised and consolidated files carry one extra field before the salary amounts, so
        ' fields 33–37 of a regular file are read from 34–38 here. TotalTDS stays at index 28 in
        ' both layouts.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            ' SalaryAndAllow and CurrEmplrTaxableAmt both take the same field value.
            drRow("SalaryAndAllow") = Val(FVUFields(34))
            drRow("CurrEmplrTaxableAmt") = Val(FVUFields(34))
            drRow("PrevEmplrTaxableAmt") = Val(FVUFields(35))
            drRow("TDSCurrEmployer") = Val(FVUFields(36))
            drRow("TDSPrevEmployer") = Val(FVUFields(37))
            drRow("TotalTDS") = Val(FVUFields(28))
            ' Only "Y" and "N" are mapped. Any other value leaves WhetherHigherRate as the row
            ' already held it.
            If FVUFields(38) = "Y" Then
                drRow("WhetherHigherRate") = "Yes"
            ElseIf FVUFields(38) = "N" Then
                drRow("WhetherHigherRate") = "No"
            End If
        Else
            ' Regular-layout positions, each one lower than in the Revised/Consolidate branch
            ' above.
            drRow("SalaryAndAllow") = Val(FVUFields(33))
            drRow("CurrEmplrTaxableAmt") = Val(FVUFields(33))
            drRow("PrevEmplrTaxableAmt") = Val(FVUFields(34))
            drRow("TDSCurrEmployer") = Val(FVUFields(35))
            drRow("TDSPrevEmployer") = Val(FVUFields(36))
            drRow("TotalTDS") = Val(FVUFields(28))
            If FVUFields(37) = "Y" Then
                drRow("WhetherHigherRate") = "Yes"
            ElseIf FVUFields(37) = "N" Then
                drRow("WhetherHigherRate") = "No"
            End If
        End If
        ' These three amounts are not read from the file. They are always stored as zero.
        drRow("Perquisites") = 0
        drRow("ProfitInLieu") = 0
        drRow("Allow10") = 0
        drRow("TotalSalaryIncome") = Val(FVUFields(12))
        drRow("OtherIncome") = Val(FVUFields(17))
        drRow("GrossTotalIncome") = Val(FVUFields(18))
        drRow("TotalTaxableIncome") = Val(FVUFields(22))
        drRow("TaxOnIncome") = Val(FVUFields(23))
        ' Rebate is fixed at zero, so TaxAfterRebate repeats TaxOnIncome from field 23.
        drRow("Rebate87A") = 0
        drRow("TaxAfterRebate") = Val(FVUFields(23))
        drRow("Surcharge") = Val(FVUFields(24))
        drRow("EduCess") = Val(FVUFields(25))
        ' TotalTaxPayable is summed here rather than read from the file. For example, tax 10000,
        ' surcharge 0 and cess 400 store 10400.
        drRow("TotalTaxPayable") = Val(FVUFields(23)) + Val(FVUFields(24)) + Val(FVUFields(25))
        drRow("Relief89") = Val(FVUFields(26))
        drRow("TaxAfterRelief") = Val(FVUFields(27))
        drRow("ExcessShortfall") = Val(FVUFields(29))

        ' A branch is stored only when a specific one is chosen. A blank selection or "All" leaves
        ' the column untouched.
        If cboBranch.Text <> "" And cboBranch.Text <> "All" Then
            drRow("Branch") = cboBranch.Text
        End If
        ' Kept as raw strings, since the table declares both columns as nvarchar(10).
        drRow("PANFlag") = FVUFields(30)
        drRow("PANCounter") = FVUFields(31)
        ' LastGrossTotalIncome starts equal to GrossTotalIncome, both taken from field 18.
        drRow("LastGrossTotalIncome") = Val(FVUFields(18))
        ' Record number taken from the file itself, not from lnSalDetailRecordNo.
        drRow("SalDetRecNo") = Val(FVUFields(3))
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSalaryTDSComputation - ReadSalaryDetails :" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state, then leaves through L0.
        Resume L0
    End Sub
    ''' <summary>
    ''' Makes sure the annual salary table for the year in lblFY exists, creating it on SQL Server
    ''' or MySQL as blnIsMySql selects. Calling it again when the table exists changes nothing.
    ''' </summary>
    Private Sub CheckAnnualSalaryTDSTransactionTable()
        Dim strAnnSalTDSTrans As String
        Dim strSQL As String
        On Error GoTo L1

        ' Called first so that cnTPTDS is usable for the reader and the CREATE command below.
        Call DataGateway.CheckDatabaseConnection()

        ' Uses lblFY as it stands, hyphen included. For example "2019-2020" gives
        ' TDS_AnnualSalaryTDSTransaction_2019-2020. That name is legal only because it is bracket-
        ' or backtick-quoted below.
        Dim strTable As String = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text

        If blnIsMySql = False Then
            '---  Create TDS_AnnualSalaryTDSTransaction FY table if not exists
            strSQL = "Select * from sys.Tables where name = @TableName"
            ' The table name is passed as a parameter for the existence lookup in sys.Tables.
            Dim cmdCheckTable As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnTPTDS)
            cmdCheckTable.Parameters.AddWithValue("@TableName", strTable)
            Dim dtrCheckTable As SqlClient.SqlDataReader = cmdCheckTable.ExecuteReader()
            ' A matching row means the table exists. The reader is closed before leaving because
            ' the connection cannot run another command while a reader is open.
            If dtrCheckTable.HasRows Then
                dtrCheckTable.Close()
                Exit Sub
            End If
            dtrCheckTable.Close()
            ' A table name cannot be a SQL parameter, so it is concatenated into the DDL. ID is an
            ' identity clustered primary key, amounts are float, and periods are nvarchar text.
            strAnnSalTDSTrans = "CREATE TABLE [dbo].[" & strTable & "](" & _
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
                            "[Allow10] [float] NULL," & _
                            "[CurrEmplrTaxableAmt] [float] NULL," & _
                            "[PrevEmplrTaxableAmt] [float] NULL," & _
                            "[TotalSalaryIncome] [float] NULL," & _
                            "[EntertainmentTax] [float] NULL," & _
                            "[ProfTax] [float] NULL," & _
                            "[OtherIncome] [float] NULL," & _
                            "[GrossTotalIncome] [float] NULL," & _
                            "[Ded80CCE] [float] NULL," & _
                            "[Ded80CCG] [float] NULL," & _
                            "[DedChapVIA] [float] NULL," & _
                            "[TotalTaxableIncome] [float] NULL," & _
                            "[TaxOnIncome] [float] NULL," & _
                            "[Rebate87A] [float] NULL," & _
                            "[TaxAfterRebate] [float] NULL," & _
                            "[Surcharge] [float] NULL," & _
                            "[EduCess] [float] NULL," & _
                            "[TotalTaxPayable] [float] NULL," & _
                            "[Relief89] [float] NULL," & _
                            "[TaxAfterRelief] [float] NULL," & _
                            "[TDSCurrEmployer] [float] NULL," & _
                            "[TDSPrevEmployer] [float] NULL," & _
                            "[TotalTDS] [float] NULL," & _
                            "[ExcessShortfall] [float] NULL," & _
                            "[WhetherHigherRate] [nvarchar](10) NULL," & _
                            "[Branch] [nvarchar](50) NULL," & _
                            "[PANFlag] [nvarchar](10) NULL," & _
                            "[PANCounter] [nvarchar](10) NULL," & _
                            "[LastGrossTotalIncome] [float] NULL," & _
                            "[SalDetRecNo] [bigint] NULL," & _
                            "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED" & _
                            "([ID] ASC" & _
                            ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                            ") ON [PRIMARY]"
            ' Runs only when the probe found no table, so it never meets an existing table of the
            ' same name.
            Dim cmdtable As SqlClient.SqlCommand = New SqlClient.SqlCommand(strAnnSalTDSTrans, cnTPTDS)
            cmdtable.ExecuteNonQuery()
        Else
            ' MySQL needs no probe, because IF NOT EXISTS makes the statement a no-op for an
            ' existing table. Double stands in for SQL Server float, and the column list mirrors
            ' the SQL Server one.
            strSQL = "CREATE TABLE  IF NOT EXISTS `" & strTable & "`(" & _
            "ID bigint NOT NULL AUTO_INCREMENT," & _
                "AssesseeNo bigint NULL," & _
                "ReturnType nvarchar(10)  NULL," & _
                "UpdationMode nvarchar(10)  NULL," & _
                "EmployeeName nvarchar(150)  NULL," & _
                "Category nvarchar(20)  NULL," & _
                "PAN nvarchar(20)  NULL," & _
                "Designation nvarchar(50)  NULL," & _
                "PeriodFrom nvarchar(20)  NULL," & _
                "PeriodTo nvarchar(20)  NULL," & _
                "SalaryAndAllow Double NULL," & _
                "Perquisites Double NULL," & _
                "ProfitInLieu Double NULL," & _
                "Allow10 Double NULL," & _
                "CurrEmplrTaxableAmt Double NULL," & _
                "PrevEmplrTaxableAmt Double NULL," & _
                "TotalSalaryIncome Double NULL," & _
                "EntertainmentTax Double NULL," & _
                "ProfTax Double NULL," & _
                "OtherIncome Double NULL," & _
                "GrossTotalIncome Double NULL," & _
                "Ded80CCE Double NULL," & _
                "Ded80CCG Double NULL," & _
                "DedChapVIA Double NULL," & _
                "TotalTaxableIncome Double NULL," & _
                "TaxOnIncome Double NULL," & _
                "Rebate87A Double NULL," & _
                "TaxAfterRebate Double NULL," & _
                "Surcharge Double NULL," & _
                "EduCess Double NULL," & _
                "TotalTaxPayable Double NULL," & _
                "Relief89 Double NULL," & _
                "TaxAfterRelief Double NULL," & _
                "TDSCurrEmployer Double NULL," & _
                "TDSPrevEmployer Double NULL," & _
                "TotalTDS Double NULL," & _
                "ExcessShortfall Double NULL," & _
                "WhetherHigherRate nvarchar(10)  NULL," & _
                "Branch nvarchar(50)  NULL," & _
                "PANFlag nvarchar(10)  NULL," & _
                "PANCounter nvarchar(10)  NULL," & _
                "LastGrossTotalIncome Double Null," & _
                "SalDetRecNo bigint Null ," & _
                "PRIMARY KEY (`ID`));"
            Call Connect.RunSql(strSQL)
        End If

L0:
        Exit Sub
L1:
        ' Reports the failure in a message box and returns normally, so the caller carries on.
        MsgBox("Error at frmSalaryTDSComputation : CheckAnnualSalaryTDSTransactionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Ensures the wider per-year salary table exists. It adds exemption breakdowns, landlord and
    ''' lender PANs, and superannuation columns. It has no TaxAfterRebate or TaxAfterRelief columns,
    ''' so a row filled by ReadSalaryDetails does not match it column for column. It has no On Error
    ''' handler, so a database error propagates to the caller.
    ''' </summary>
    Private Sub CheckAnnualSalaryTDSTransactionTableNew()
        Dim strAnnSalTDSTransNew As String, cmdAnnSalTDSTransNew As SqlClient.SqlCommand, rdrAnnSalTDSTransNew As SqlClient.SqlDataReader
        Call DataGateway.CheckDatabaseConnection()
        Dim strSQL As String
        ' Named from the raw lblFY text, with the hyphen kept, just like the older annual table.
        Dim strTable As String = "TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text

        If blnIsMySql = False Then

            '---  Create TDS_AnnualSalaryTDSTransactionNew FY table if not exists
            strSQL = "Select * from sys.Tables where name = @TableName"
            cmdAnnSalTDSTransNew = New SqlClient.SqlCommand(strSQL, cnTPTDS)
            cmdAnnSalTDSTransNew.Parameters.AddWithValue("@TableName", strTable)
            ' Same sys.Tables probe as the older table. The reader is closed on both paths before
            ' any further command.
            rdrAnnSalTDSTransNew = cmdAnnSalTDSTransNew.ExecuteReader()
            If rdrAnnSalTDSTransNew.HasRows Then
                rdrAnnSalTDSTransNew.Close()
                Exit Sub
            End If
            rdrAnnSalTDSTransNew.Close()
            ' Name columns are nvarchar(max) here but nvarchar(500) in the MySQL version, so MySQL
            ' truncates or rejects longer names where SQL Server accepts them.
            strAnnSalTDSTransNew = "CREATE TABLE [dbo].[" & strTable & "](" & _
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
                "[OtherTDSTCS] [float] NULL," & _
                "[OldSalaryId] [bigint] NULL," & _
                "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED" & _
                "([ID] ASC" & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                ") ON [PRIMARY]"
            ' The same command variable is reused for the CREATE statement once the probe reader
            ' is closed.
            cmdAnnSalTDSTransNew = New SqlClient.SqlCommand(strAnnSalTDSTransNew, cnTPTDS)
            cmdAnnSalTDSTransNew.ExecuteNonQuery()
        Else
            ' MySQL form of the same layout. It is created with IF NOT EXISTS, so it is safe to
            ' repeat.
            strSQL = "CREATE TABLE  IF NOT EXISTS `" & strTable & "`(" & _
            "ID bigint NOT NULL AUTO_INCREMENT," & _
                "AssesseeNo bigint NULL," & _
                "ReturnType nvarchar(10)  NULL," & _
                "UpdationMode nvarchar(10)  NULL," & _
                "EmployeeName nvarchar(150)  NULL," & _
                "Category nvarchar(20)  NULL," & _
                "PAN nvarchar(20)  NULL," & _
                "Designation nvarchar(50)  NULL," & _
                "PeriodFrom nvarchar(20)  NULL," & _
                "PeriodTo nvarchar(20)  NULL," & _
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
                "WhetherHigherRate nvarchar(10)  NULL," & _
                "WhetherHRAClaim nvarchar(3)  NULL," & _
                "PANOfLandlord1 nvarchar(20)  NULL," & _
                "NameOfLandlord1 nvarchar(500)  NULL," & _
                "PANOfLandlord2 nvarchar(20)  NULL," & _
                "NameOfLandlord2 nvarchar(500)  NULL," & _
                "PANOfLandlord3 nvarchar(20)  NULL," & _
                "NameOfLandlord3 nvarchar(500)  NULL," & _
                "PANOfLandlord4 nvarchar(20)  NULL," & _
                "NameOfLandlord4 nvarchar(500)  NULL," & _
                "WhetherInterestPaidToLender nvarchar(3)  NULL," & _
                "PANOfLender1 nvarchar(20)  NULL," & _
                "NameOfLender1 nvarchar(500)  NULL," & _
                "PANOfLender2 nvarchar(20)  NULL," & _
                "NameOfLender2 nvarchar(500)  NULL," & _
                "PANOfLender3 nvarchar(20)  NULL," & _
                "NameOfLender3 nvarchar(500)  NULL," & _
                "PANOfLender4 nvarchar(20)  NULL," & _
                "NameOfLender4 nvarchar(500)  NULL," & _
                "WhetherContributionsPaidByTrusteesSuperannuationFund nvarchar(3)  NULL," & _
                "NameOfSuperannuationFund nvarchar(500)  NULL," & _
                "DateFromWhichContributed nvarchar(20)  NULL," & _
                "DateToWhichContributed nvarchar(20)  NULL," & _
                "AmountOfContributionRepaid Double NULL," & _
                "AverageRateOfDeductionOfTax Double NULL," & _
                "AmountOfTaxDeductedOnSuperannuationFund Double NULL," & _
                "GrossTotalIncomeIncludingContribution Double NULL," & _
                "Branch nvarchar(50)  NULL," & _
                "PANFlag nvarchar(10)  NULL," & _
                "PANCounter nvarchar(10)  NULL," & _
                "LastGrossTotalIncome Double NULL," & _
                "SalDetRecNo bigint NULL," & _
                "OtherTDSTCS Double Null," & _
                "OldSalaryId bigint NULL ," & _
                "PRIMARY KEY (`ID`));"
            Call Connect.RunSql(strSQL)
        End If

    End Sub
    ''' <summary>
    ''' Ensures the per-year detail table for section 10 amounts exists. Each row holds a section, a
    ''' description and an amount. SalaryID and PAN are plain columns with no declared foreign key.
    ''' </summary>
    Private Sub CheckComputationUnderSection10DetailsTable()
        Dim strComputationUnderSectionDet As String, cmdComputionDet As SqlClient.SqlCommand, rdrComputionDeteails As SqlClient.SqlDataReader
        Dim strSQL As String
        On Error GoTo L1
        Call DataGateway.CheckDatabaseConnection()

        ' Unlike the salary tables, hyphens in the year are replaced. "2019-2020" becomes
        ' TDS_ComputationUnderSection10Details_2019_2020.
        Dim strTable As String = "TDS_ComputationUnderSection10Details_" & lblFY.Text.Replace("-", "_")
        If blnIsMySql = False Then

            '---  Create TDS_ComputationUnderSection10Details FY table if not exists
            strSQL = "Select * from sys.Tables where name = @TableName"
            cmdComputionDet = New SqlClient.SqlCommand(strSQL, cnTPTDS)
            cmdComputionDet.Parameters.AddWithValue("@TableName", strTable)
            rdrComputionDeteails = cmdComputionDet.ExecuteReader()
            ' An existing table ends the method before any DDL runs.
            If rdrComputionDeteails.HasRows Then
                rdrComputionDeteails.Close()
                Exit Sub
            End If
            rdrComputionDeteails.Close()
            ' The column list is shorter than in the salary tables: ReturnType is nvarchar(50) and
            ' DeductionFor is nvarchar(max).
            strComputationUnderSectionDet = "CREATE TABLE [dbo].[" & strTable & "](" & _
                "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                "[AssesseeNo] [bigint] NULL," & _
                "[ReturnType] [nvarchar](50) NULL," & _
                "[Section] [nvarchar](20) NULL," & _
                "[DeductionFor] [nvarchar](max) NULL," & _
                "[Amount] [float] NULL," & _
                "[SalaryID] [bigint] NULL,[PAN] [nvarchar](50) NULL," & _
                "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " & _
                "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                ") ON [PRIMARY]"
            cmdComputionDet = New SqlClient.SqlCommand(strComputationUnderSectionDet, cnTPTDS)
            cmdComputionDet.ExecuteNonQuery()
        Else
            strSQL = "CREATE TABLE  IF NOT EXISTS `" & strTable & "`(" & _
           "ID bigint NOT NULL AUTO_INCREMENT," & _
                "AssesseeNo bigint NULL," & _
                "ReturnType nvarchar(50)  NULL," & _
                "Section nvarchar(20)  NULL," & _
                "DeductionFor nvarchar(500)  NULL," & _
                "Amount Double NULL," & _
                "SalaryID bigint NULL,PAN nvarchar(50)  NULL ," & _
                "PRIMARY KEY (`ID`));"
            ' Uses RunSqlResumeNext rather than the RunSql call that the annual salary method
            ' uses.
            Call Connect.RunSqlResumeNext(strSQL)

        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmSalaryTDSComputation : CheckComputationUnderSection10DetailsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Ensures the per-year Chapter VI detail table exists. Each row keeps gross, qualifying and
    ''' deductible amounts for one section, tied to a salary by the plain SalaryID and PAN columns.
    ''' </summary>
    Private Sub CheckComputationChapVIDetailsTable()
        Dim strComputationChapVISectionDet As String, cmdComputionDet As SqlClient.SqlCommand, rdrComputionDeteails As SqlClient.SqlDataReader
        Dim strSQL As String
        On Error GoTo L1
        Call DataGateway.CheckDatabaseConnection()
        ' The year is normalised with underscores, the same way as the section 10 detail table.
        Dim strTable As String = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
        If blnIsMySql = False Then
            '---  Create TDS_ComputationChapVIDetails FY table if not exists
            strSQL = "Select * from sys.Tables where name = @TableName"
            cmdComputionDet = New SqlClient.SqlCommand(strSQL, cnTPTDS)
            cmdComputionDet.Parameters.AddWithValue("@TableName", strTable)
            rdrComputionDeteails = cmdComputionDet.ExecuteReader()
            ' Returns as soon as sys.Tables shows the table, after closing the reader.
            If rdrComputionDeteails.HasRows Then
                rdrComputionDeteails.Close()
                Exit Sub
            End If
            rdrComputionDeteails.Close()
            strComputationChapVISectionDet = "CREATE TABLE [dbo].[" & strTable & "](" & _
                "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                "[AssesseeNo] [bigint] NULL," & _
                "[ReturnType] [nvarchar](50) NULL," & _
                "[SalaryID] [bigint] NULL," & _
                "[SectionID] [nvarchar](50) NULL," & _
                "[DeductionFor] [nvarchar](max) NULL," & _
                "[GrossAmount] [float] NULL," & _
                "[QualifyingAmount] [float] NULL," & _
                "[DeductibleAmount] [float] NULL," & _
                "[PAN] [nvarchar](50) NULL," & _
                "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " & _
                "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                ") ON [PRIMARY]"
            cmdComputionDet = New SqlClient.SqlCommand(strComputationChapVISectionDet, cnTPTDS)
            cmdComputionDet.ExecuteNonQuery()
        Else
            ' MySQL variant. DeductionFor is capped at nvarchar(500) instead of nvarchar(max).
            strSQL = "CREATE TABLE  IF NOT EXISTS `" & strTable & "`(" & _
                "ID bigint NOT NULL AUTO_INCREMENT," & _
                "AssesseeNo bigint NULL," & _
                "ReturnType nvarchar(50)  NULL," & _
                "SalaryID bigint NULL," & _
                "SectionID nvarchar(50)  NULL," & _
                "DeductionFor nvarchar(500)  NULL," & _
                "GrossAmount Double NULL," & _
                "QualifyingAmount Double NULL," & _
                "DeductibleAmount Double NULL," & _
                "PAN nvarchar(50)  NULL ," & _
                "PRIMARY KEY (`ID`));"
            Call Connect.RunSqlResumeNext(strSQL)
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmSalaryTDSComputation : CheckComputationChapVIDetailsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Loads the batch header record into the deductor, responsible-person and government-office
    ''' controls. It also sets lblFY, which the table-check methods use for their names. The
    ''' Revised/Consolidate field shift depends on cboReturnType and strTypeOfFile being set before
    ''' the call.
    ''' </summary>
    Private Sub ReadBatchHeader(ByVal FVUFields() As String)
        On Error GoTo L1

        lblStatus.Text = "Please Wait Loading Deductor Info"

        ' Deductor PAN, from field 14.
        txtPAN.Text = FVUFields(14)

        ' Builds the year label from a 6-character field. For example "201920" gives "2019" &
        ' "-20" & "20", which is "2019-2020".
        lblFY.Text = VB.Left(FVUFields(16), 4) & "-20" & VB.Right(FVUFields(16), 2)

        ' blnFormLoad is True only while the quarter is assigned. Any code that runs on that
        ' change and checks the flag sees True.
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
        ' State codes go through DecodeState. The raw file code is never shown.
        cboState.Text = DecodeState(FVUFields(25))
        txtPIN.Text = FVUFields(26)
        txtEmail.Text = FVUFields(27)
        txtSTD.Text = FVUFields(28)
        txtPhone.Text = FVUFields(29)
        ' Only "Y" becomes Yes. Any other value, blank included, becomes No.
        If FVUFields(30) = "Y" Then
            cboAddressChange.Text = "Yes"
        Else
            cboAddressChange.Text = "No"
        End If
        ' An empty decode result leaves both deductor-type combos as they were. A known code sets
        ' both to the same text.
        If Not DecodeDeductorType(FVUFields(31)) = "" Then
            cboDeductorType.Text = DecodeDeductorType(FVUFields(31))
            cboLastDeductorType.Text = (DecodeDeductorType(FVUFields(31)))
        End If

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
        ' Mobile number position differs by layout: field 47 for Revised or Consolidate, field 42
        ' otherwise.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            txtPRMobileNo.Text = FVUFields(47)
        Else
            txtPRMobileNo.Text = FVUFields(42)
        End If
        txtPRSTD.Text = FVUFields(43)
        txtPRPhone.Text = FVUFields(44)
        If FVUFields(45) = "Y" Then
            cboPRChangeINAddress.Text = "Yes"
        Else
            cboPRChangeINAddress.Text = "No"
        End If

        ' Receipt numbers from fields 7 and 8 are loaded only for revised returns.
        If cboReturnType.Text = "Revised" Then
            txtOrgReceiptNo.Text = FVUFields(7)
            txtPreviousReceiptNo.Text = FVUFields(8)
        End If

        txtPAORegNo.Text = FVUFields(59)
        txtDDORegNo.Text = FVUFields(60)
        txtPAOCode.Text = FVUFields(54)
        txtDDOCode.Text = FVUFields(55)
        txtMinistryOther.Text = FVUFields(57)

        cboMinistryState.Text = DecodeState(FVUFields(53))
        ' The decoded ministry number is 1-based, so subtracting 1 gives the list index. For
        ' example, 3 selects the third entry. An out-of-range index still jumps to L1, which skips
        ' every assignment below.
        cboMinistry.SelectedIndex = DecodeMinistryName(FVUFields(56)) - 1
        ' From here on, errors are ignored line by line. A short record without the trailing
        ' fields leaves those controls unchanged instead of aborting the load.
        On Error Resume Next

        ' Field 58 goes to the TAN registration box only when it is exactly 12 characters long.
        ' Any other length, blank included, fills txtPRPAN.
        If FVUFields(58).ToString.Length = 12 Then
            txtTANRegNo.Text = FVUFields(58)
        Else
            txtPRPAN.Text = FVUFields(58)
        End If
        ' Alternate contact fields sit one position later in Revised or Consolidate files, 62–68
        ' instead of 61–67.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            txtAltSTD.Text = FVUFields(62)
            txtAltPhone.Text = FVUFields(63)
            txtAltEmail.Text = FVUFields(64)
            txtPRAltSTD.Text = FVUFields(65)
            txtPRAltPhone.Text = FVUFields(66)
            txtPRAltEmail.Text = FVUFields(67)
            txtAIN.Text = FVUFields(68)
        Else
            txtAltSTD.Text = FVUFields(61)
            txtAltPhone.Text = FVUFields(62)
            txtAltEmail.Text = FVUFields(63)
            txtPRAltSTD.Text = FVUFields(64)
            txtPRAltPhone.Text = FVUFields(65)
            txtPRAltEmail.Text = FVUFields(66)
            txtAIN.Text = FVUFields(67)
            ' Field 8 fills txtPreviousAckNo only in the regular layout. For a Consolidate file
            ' that is not Revised, field 8 is not loaded anywhere.
            txtPreviousAckNo.Text = FVUFields(8)
        End If
L0:
        Exit Sub
L1:
        ' Reports the error, then leaves through L0 with the controls filled so far kept.
        MsgBox("Error at frmSalaryTDSComputation - ReadBatchHeader" & vbCrLf & Err.Description)
        Resume L0
    End Sub
End Class
