' Keeps three tables used by the non-salary TCS screen in the shape the rest of the form expects,
' on SQL Server or MySQL depending on blnIsMySql. Each check method looks the table up, then
' either runs a CREATE that already holds every current column or, if the table exists, runs
' ALTERs that add the columns introduced later. All three share the module state blnIsMySql,
' strTaxYear and strMySQLDBname and the helpers GetReader, Getsqlvalue, RunSql and
' RunSqlResumeNext. Errors before the ALTER pass show a message box naming the method, and then
' the method returns.
Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ensures the transaction table for the current tax year exists, so each year gets its own
    ''' table whose name is built from strTaxYear.
    ''' </summary>
    Public Sub CheckTDSNonSalaryTCSTransactionTable(Optional strTabName As String = "")
        On Error GoTo L1

        CheckDatabaseConnection()
        Dim strSqlchk As String = ""
        Dim strTab As String

        ' If strTaxYear held "2024_25", SQL Server gets TDSForm143_NonSalaryTCSTransaction_2024_25
        ' and MySQL gets the same name wrapped in backticks, MySQL's identifier quoting. The
        ' information_schema lookup strips the backticks again.
        If blnIsMySql = False Then
            strTab = "TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & ""
        Else
            strTab = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
        End If


        ' This catalog query is run only on the SQL Server path. It returns a row when a table of
        ' that name exists in the current database.
        strSqlchk = "Select * from sys.Tables where name ='" & strTab & "'"
        If blnIsMySql = False Then

            Dim FetchReader As SqlClient.SqlDataReader
            FetchReader = GetReader(strSqlchk)

            ' A row means the table exists and only the later columns may be missing. No row means
            ' the table must be created whole.
            If FetchReader.HasRows = True Then
                Dim strSql1 As String
                ' From here on, errors no longer jump to L1. Adding a column that already exists
                ' fails in the database, and Resume Next lets the remaining ALTERs run anyway, so
                ' this pass can be repeated on every call.
                On Error Resume Next
                ' The reader is closed before any ALTER runs, so it is not left open while further
                ' commands use the database.
                FetchReader.Close()
                ' Each ALTER adds one nullable column. Existing rows stay valid and receive NULL
                ' in the new column.
                strSql1 = "Alter Table [" & strTab & "] Add [Surcharge] [float] NULL"
                RunSqlResumeNext(strSql1)

                strSql1 = "Alter Table [" & strTab & "] Add [EduCess] [float] NULL"
                RunSqlResumeNext(strSql1)

                FetchReader.Close()

                strSql1 = "Alter Table [" & strTab & "] Add [TaxOptOut115BAC] [nvarchar](5) NULL" '140 from 24-25
                RunSqlResumeNext(strSql1)

                strSql1 = "Alter Table [" & strTab & "] Add [IsPermanentEstIndia] [nvarchar](5) NULL"
                RunSqlResumeNext(strSql1)

                strSql1 = "Alter Table [" & strTab & "] Add [CentGovtPayYN] [nvarchar](50) NULL"
                RunSqlResumeNext(strSql1)

                strSql1 = "Alter Table [" & strTab & "] Add [CentGovtPayChallan] [nvarchar](10) NULL"
                RunSqlResumeNext(strSql1)

                strSql1 = "Alter Table [" & strTab & "] Add [CentGovtPayDate] [nvarchar](20) NULL"
                RunSqlResumeNext(strSql1)

                strSql1 = "Alter Table [" & strTab & "] Add [TDSYesNo] [nvarchar](50) NULL"
                RunSqlResumeNext(strSql1)

            Else
                FetchReader.Close()
                Dim strSql1 As String

                ' The CREATE already lists every column the ALTER branch adds, so a newly created
                ' table needs no ALTER pass. ID is an identity primary key, and the key constraint
                ' is named PK_ plus the table name.
                strSql1 = "CREATE TABLE [dbo]." & strTab & "([ID] [BIGINT] IDENTITY(1,1) Not NULL," _
                    & "[AssesseeNo] [BIGINT] NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[UpdationMode] [nvarchar](10) NULL,[DeducteeName] [nvarchar](150) NULL," _
                    & "[PAN] [nvarchar](50) NULL,[PaymentDate] [nvarchar](20) NULL,[DeductionDate] [nvarchar](20) NULL,[TDSSection] [nvarchar](10) NULL,[Rate] [nvarchar](10) NULL,[ManualRate] [nvarchar](10) NULL,[AmountPaid] [float] NULL," _
                    & "[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[TotalTDS] [float] NULL,[AmtAfterTDS] [float] NULL,[ReasonForDeduction] [nvarchar](10) NULL," _
                    & "[CertNo] [nvarchar](20) NULL,[ChallanStatus] [nvarchar](20) NULL,[TagedChallanID] [BIGINT] NULL,[DeducteeCode] [nvarchar](10) NULL,[NatureOfPayment] [nvarchar](200) NULL,[DeducteeStatus] [nvarchar](30) NULL," _
                    & "[ResStatus] [nvarchar](20) NULL,[IsPermanentEstIndia] [nvarchar](5) NULL,[DeducteeRecNo] [nvarchar](20) NULL,[PANFlag] [nvarchar](5) NULL,[Pancounter] [nvarchar](5) NULL,[ReturnSecCode] [nvarchar](50) NULL,[Branch] [nvarchar](50) NULL," _
                    & "[CentGovtPayYN] [nvarchar](20) NULL,[CentGovtPayChallan] [nvarchar](50) NULL,[CentGovtPayDate] [nvarchar](20) NULL,[TaxOptOut115BAC] [nvarchar](5) NULL,[TDSYesNo] [nvarchar](50) NULL,CONSTRAINT [PK_" & strTab & "] PRIMARY KEY CLUSTERED " _
                    & "([ID] ASC  )With (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = On, ALLOW_PAGE_LOCKS  = On) On [PRIMARY]) On [PRIMARY]" 'TY_21_22
                RunSqlResumeNext(strSql1)
            End If
        Else

            Dim strSql1 As String
            ' MySQL has no sys.Tables, so existence is checked in information_schema.tables for
            ' the schema named in strMySQLDBname. The backticks are removed because the stored
            ' table name has none.
            strSql1 = "Select Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTab.Replace("`", "") & "' "
            ' A returned name means the table exists. Otherwise the Else branch creates it.
            If Getsqlvalue(strSql1, Nothing).ToString <> "" Then
                ' MySQL needs ADD COLUMN syntax and Double instead of float. The columns are the
                ' same eight as on the SQL Server path.
                strSql1 = "Alter Table " & strTab & " Add COLUMN Surcharge Double NULL"
                RunSqlResumeNext(strSql1)
                strSql1 = "Alter Table " & strTab & " Add COLUMN EduCess Double NULL"
                RunSqlResumeNext(strSql1)
                strSql1 = "Alter Table " & strTab & " Add COLUMN  TaxOptOut115BAC nvarchar(5) NULL"
                RunSqlResumeNext(strSql1)
                strSql1 = "Alter Table " & strTab & " Add COLUMN IsPermanentEstIndia nvarchar(5) NULL"
                RunSqlResumeNext(strSql1)
                strSql1 = "Alter Table " & strTab & " Add COLUMN CentGovtPayYN nvarchar(50) NULL"
                RunSqlResumeNext(strSql1)
                strSql1 = "Alter Table " & strTab & " Add COLUMN CentGovtPayChallan nvarchar(10) NULL"
                RunSqlResumeNext(strSql1)
                strSql1 = "Alter Table " & strTab & " Add COLUMN CentGovtPayDate nvarchar(20) NULL"
                RunSqlResumeNext(strSql1)
                strSql1 = "Alter Table " & strTab & " Add COLUMN TDSYesNo nvarchar(50) NULL"
                RunSqlResumeNext(strSql1)
            Else
                ' IF NOT EXISTS makes the CREATE a no-op if the table appears between the lookup
                ' and this statement. The AUTO_INCREMENT ID is declared as the primary key, which
                ' MySQL requires of an auto-increment column.
                strSql1 = "CREATE TABLE IF NOT EXISTS " & strTab & "(ID BIGINT NOT NULL AUTO_INCREMENT,AssesseeNo BIGINT NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,UpdationMode nvarchar(10) NULL,DeducteeName nvarchar(150) NULL," _
            & "PAN nvarchar(50) NULL,PaymentDate nvarchar(20) NULL,DeductionDate nvarchar(20) NULL,TDSSection nvarchar(10) NULL,Rate nvarchar(10) NULL,ManualRate nvarchar(10) NULL,AmountPaid Double NULL," _
            & "TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,TotalTDS Double NULL,AmtAfterTDS Double NULL,ReasonForDeduction nvarchar(10) NULL," _
            & "CertNo nvarchar(20) NULL,ChallanStatus nvarchar(20) NULL,TagedChallanID bigint NULL,DeducteeCode nvarchar(10) NULL,NatureOfPayment nvarchar(200) NULL,DeducteeStatus nvarchar(30) NULL," _
            & "ResStatus nvarchar(20) NULL,IsPermanentEstIndia nvarchar(5) NULL,DeducteeRecNo nvarchar(20) NULL,PANFlag nvarchar(5) NULL,Pancounter nvarchar(5) NULL,ReturnSecCode nvarchar(50) NULL,Branch nvarchar(50) NULL," _
            & "CentGovtPayYN nvarchar(20) NULL,CentGovtPayChallan nvarchar(50) NULL,CentGovtPayDate nvarchar(20) NULL,TDSYesNo nvarchar(50) NULL,TaxOptOut115BAC nvarchar(5) NULL," _
            & "PRIMARY KEY (`ID`));" 'TY_21_22
                RunSqlResumeNext(strSql1)
            End If
        End If
' Both the normal path and the error path end here. The error handler is switched off before the
' method leaves.
L0:     On Error GoTo 0
        Exit Sub
L1:
        ' The message names the form and the method, so a user report shows which schema check
        ' failed. Err.Description carries the driver's text.
        MsgBox("Error at frm143_NonSalaryTCS : CheckTDSNonSalaryTCSTransactionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume L0 clears the pending error and leaves through the common exit, not the statement
        ' that failed.
        Resume L0
    End Sub

    ''' <summary>
    ''' Does the same check for the shared challan table. Its name is fixed, not tied to a tax year.
    ''' </summary>
    Private Sub CheckTDSComputationChallanTable()
        On Error GoTo L1

        CheckDatabaseConnection()
        Dim strSqlChk As String = ""
        Dim strTab As String = "TDS_ComputationChallan"

        ' This query is built on both paths but read only by the SQL Server branch below.
        strSqlChk = "Select * from sys.Tables where name ='" & strTab & "'"
        If blnIsMySql = False Then

            Dim FetchReader As SqlClient.SqlDataReader
            FetchReader = GetReader(strSqlChk)

            If FetchReader.HasRows = True Then
                Dim strSql1 As String
                FetchReader.Close()
                ' Resume Next is switched on only after the reader is closed. A failure in
                ' GetReader or HasRows still reaches L1.
                On Error Resume Next
                strSql1 = "Alter Table " & strTab & " Add [FormType] [nvarchar](10) NULL"
                RunSqlResumeNext(strSql1)

                ' This brings MinorHead on older tables to nvarchar(max), matching the width used
                ' by the CREATE below. Re-running it on a table that already has that width leaves
                ' the table unchanged.
                strSql1 = "Alter Table TDS_ComputationChallan Alter Column MinorHead nvarchar(max) null"
                RunSqlResumeNext(strSql1)
            Else
                FetchReader.Close()
                Dim strSql1 As String

                ' ChallanID is an identity clustered primary key. FormType and the wide MinorHead
                ' are already included, so new tables match what the ALTER branch produces.
                strSql1 = "CREATE TABLE [dbo]." & strTab & "([ChallanID] [bigint] IDENTITY(1,1) NOT NULL," _
                            & "[AssesseeNo] [bigint] NULL,[UpdationMode] [nvarchar](20) NULL,[FY] [nvarchar](10) NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[TDSSection] [nvarchar](10) NULL,[TDS] [float] NULL,[Surcharge] [float] NULL," _
                            & "[EduCess] [float] NULL,[Interest] [float] NULL,[Fees] [float] NULL,[Other] [float] NULL,[TotalTaxDeposited] [float] NULL," _
                            & "[ModeOfDeposite] [nvarchar](50) NULL,[BSRCode] [nvarchar](10) NULL,[ChallanNo] [nvarchar](10) NULL,[DateOfDeposit] [nvarchar](20) NULL,[MinorHead] [nvarchar](max) NULL,[Interest2] [float] NULL,[Other2] [float] NULL,[MajorHead] [nvarchar](50) NULL,[Utilization] [float] NULL," _
                            & "[PendingBalance] [float] NULL,[LastTotalTaxDeposited] [float] NULL,[ChallanMatchStatus] [nvarchar](1) NULL,[LastBSRCode] [nvarchar](10) NULL,[LastChallanNo] [nvarchar](10) NULL,[LastDateOfDeposit] [nvarchar](20) NULL,[ChallanDate] [nvarchar](20) NULL," _
                            & "[ChequeNo] [nvarchar](50) NULL,[ChequeDate] [nvarchar](20) NULL,[DrawanOnBank] [nvarchar](100) NULL,[ReceivingBank] [nvarchar](100) NULL,[FormType] [nvarchar](10) NULL,CONSTRAINT [PK_" & strTab & "] PRIMARY KEY CLUSTERED ([ChallanID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " _
                            & "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"  'TY_21_22
                ' The L1 handler is still active on this path, so an error raised while creating
                ' the table shows the message box instead of being skipped.
                RunSql(strSql1)
            End If
        Else

            Dim strSql1 As String
            strSql1 = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTab & "' "
            If Getsqlvalue(strSql1, Nothing).ToString <> "" Then
                ' With Resume Next active, RunSql failures here do not stop the method. Adding an
                ' existing column or re-modifying MinorHead is skipped over on later runs.
                On Error Resume Next
                strSql1 = "Alter Table " & strTab & " Add COLUMN FormType nvarchar(10) NULL"
                RunSql(strSql1)

                ' MySQL uses MODIFY to change a column and has no nvarchar(max), so MinorHead is
                ' set to nvarchar(500). The MySQL CREATE uses the same width.
                strSql1 = "Alter Table TDS_ComputationChallan Modify MinorHead nvarchar(500) null"
                RunSql(strSql1)
            Else
                ' This is the MySQL form of the challan table, with ChallanID as the
                ' AUTO_INCREMENT primary key and Double for every amount column.
                strSql1 = "CREATE TABLE IF NOT EXISTS " & strTab & "(ChallanID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,UpdationMode nvarchar(20) NULL,FY nvarchar(10) NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,TDSSection nvarchar(10) NULL,TDS Double NULL,Surcharge Double NULL," _
            & "EduCess Double NULL,Interest Double NULL,Fees Double NULL,Other Double NULL,TotalTaxDeposited Double NULL,ModeOfDeposite nvarchar(50) NULL,BSRCode nvarchar(10) NULL,ChallanNo nvarchar(10) NULL,DateOfDeposit nvarchar(20) NULL,MinorHead nvarchar(500) NULL,Interest2 Double NULL,Other2 Double NULL,MajorHead nvarchar(50) NULL,Utilization Double NULL," _
            & "PendingBalance Double NULL,LastTotalTaxDeposited Double NULL,ChallanMatchStatus nvarchar(1) NULL,LastBSRCode nvarchar(10) NULL,LastChallanNo nvarchar(10) NULL,LastDateOfDeposit nvarchar(20) NULL,ChallanDate nvarchar(20) NULL," _
            & "ChequeNo nvarchar(50) NULL,ChequeDate nvarchar(20) NULL,DrawanOnBank nvarchar(100) NULL,ReceivingBank nvarchar(100) NULL,FormType nvarchar(10) NULL ,PRIMARY KEY (`ChallanID`));" 'TY_21_22
                RunSql(strSql1)
            End If
        End If
L0:     On Error GoTo 0
        Exit Sub
L1:
        MsgBox("Error at frm143_NonSalaryTCS : CheckTDSComputationChallanTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Does the same check for the deductor-details table, which holds deductor, address, ministry
    ''' and responsible-person fields.
    ''' </summary>
    Private Sub CheckTDSComputationDeductorInfoTable()
        On Error GoTo L1

        CheckDatabaseConnection()
        Dim strSQLChk As String = ""
        ' The table name is fixed, so one table serves every form, year and quarter. Rows are told
        ' apart by their AssesseeNo, Form, FY and Quarter values.
        Dim strTab As String = "TDSComputationDeductorInfoTY"

        strSQLChk = "Select * from sys.Tables where name ='" & strTab & "'"
        If blnIsMySql = False Then

            Dim FetchReader As SqlClient.SqlDataReader
            FetchReader = GetReader(strSQLChk)

            If FetchReader.HasRows = True Then
                Dim strSql1 As String
                FetchReader.Close()
                ' Errors are ignored from here on, so a column that already exists does not stop
                ' the later ALTERs.
                On Error Resume Next
                ' PreviousAckNo, PRPAN and PRCountry are the columns added after the table was
                ' first created. Any new column has to be added both here and in the CREATE
                ' statements.
                strSql1 = "Alter Table " & strTab & " Add [PreviousAckNo] [nvarchar](20) NULL" 'added w.e.f. q1 24-25
                RunSqlResumeNext(strSql1)
                strSql1 = "Alter Table " & strTab & " Add [PRPAN] [nvarchar](20) NULL" 'ADDED W.E.F. Q2 22-23
                RunSqlResumeNext(strSql1)
                strSql1 = "Alter Table " & strTab & " Add [PRCountry] [nvarchar](50) NULL" 'ADDED W.E.F. Q2 22-23
                RunSqlResumeNext(strSql1)

            Else
                FetchReader.Close()
                Dim strSql1 As String

                ' Unlike the other two tables, this one has no identity column and no primary key,
                ' so the schema does not stop duplicate rows.
                strSql1 = "CREATE TABLE [dbo]." & strTab & "([AssesseeNo] [bigint] NULL,[Form] [nvarchar](5) NULL,[FY] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[Quarter] [nvarchar](5) NULL," _
              & "[PAN] [nvarchar](20) NULL,[TanRegNo] [nvarchar](20) NULL,[DeductorName] [nvarchar](150) NULL,[Branch] [nvarchar](100) NULL,[DeductorType] [nvarchar](150) NULL,[LastDeductorType] [nvarchar](150) NULL," _
              & "[FlatNo] [nvarchar](50) NULL,[Premise] [nvarchar](50) NULL,[Road] [nvarchar](50) NULL,[Area] [nvarchar](50) NULL,[City] [nvarchar](50) NULL,[State] [nvarchar](150) NULL,[PIN] [nvarchar](10) NULL,[ChangeInAddress] [nvarchar](10) NULL," _
              & "[STD1] [nvarchar](10) NULL,[Phone1] [nvarchar](50) NULL,[STD2] [nvarchar](10) NULL,[Phone2] [nvarchar](50) NULL,[Email1] [nvarchar](50) NULL,[Email2] [nvarchar](50) NULL,[PAOCode] [nvarchar](20) NULL," _
              & "[PAORegNo] [nvarchar](20) NULL,[DDOCode] [nvarchar](20) NULL,[DDORegNo] [nvarchar](20) NULL,[AIN] [nvarchar](20) NULL,[MinistryState] [nvarchar](150) NULL,[MinistryName] [nvarchar](200) NULL,[MinistryOtherName] [nvarchar](75) NULL," _
              & "[PRName] [nvarchar](100) NULL,[PRPAN] [nvarchar](20) NULL,[PRDesignation] [nvarchar](75) NULL,[PRFlat] [nvarchar](50) NULL,[PRPremises] [nvarchar](50) NULL,[PRRoad] [nvarchar](50) NULL,[PRArea] [nvarchar](50) NULL,[PRCity] [nvarchar](50) NULL," _
              & "[PRState] [nvarchar](50) NULL,[PRPIN] [nvarchar](50) NULL,[PRChangeINAddress] [nvarchar](50) NULL,[PRSTD1] [nvarchar](20) NULL,[PRPhone1] [nvarchar](50) NULL,[PRSTD2] [nvarchar](20) NULL,[PRPhone2] [nvarchar](50) NULL," _
              & "[PREmail1] [nvarchar](75) NULL,[PREmail2] [nvarchar](75) NULL,[PRCountry] [nvarchar](50) NULL,[PRMobile] [nvarchar](50) NULL,[PreviousAckNo] [nvarchar](20) NULL,[OriginalReceiptNo] [nvarchar](20) NULL,[PreviousReceiptNo] [nvarchar](20) NULL,[ConsolidateHashCode] [nvarchar](30) NULL) ON [PRIMARY]"
                RunSql(strSql1)
            End If
        Else

            Dim strSql1 As String
            strSql1 = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTab & "' "
            If Getsqlvalue(strSql1, Nothing).ToString <> "" Then
                ' RunSql runs under Resume Next here, so each of the three ADD COLUMN statements
                ' is tried even if an earlier one fails.
                On Error Resume Next

                strSql1 = "Alter Table " & strTab & " Add COLUMN PreviousAckNo nvarchar(20) NULL"
                RunSql(strSql1)

                strSql1 = "Alter Table " & strTab & " Add COLUMN PRPAN nvarchar(20) NULL"
                RunSql(strSql1)

                strSql1 = "Alter Table " & strTab & " Add COLUMN PRCountry nvarchar(50) NULL"
                RunSql(strSql1)
            Else
                ' The MySQL CREATE holds the same column set as the SQL Server one, only in a
                ' different order. Both include the three columns the ALTER branches add.
                strSql1 = "CREATE TABLE IF NOT EXISTS " & strTab & "(AssesseeNo bigint NULL,Form nvarchar(5) NULL,FY nvarchar(10) NULL,ReturnType nvarchar(10) NULL,Quarter nvarchar(5) NULL," _
              & "PAN nvarchar(20) NULL,TanRegNo nvarchar(20) NULL,DeductorName nvarchar(150) NULL,Branch nvarchar(100) NULL,DeductorType nvarchar(150) NULL,LastDeductorType nvarchar(150) NULL," _
              & "FlatNo nvarchar(50) NULL,Premise nvarchar(50) NULL,Road nvarchar(50) NULL,Area nvarchar(50) NULL,City nvarchar(50) NULL,State nvarchar(150) NULL,PIN nvarchar(10) NULL,ChangeInAddress nvarchar(10) NULL," _
              & "STD1 nvarchar(10) NULL,Phone1 nvarchar(50) NULL,STD2 nvarchar(10) NULL,Phone2 nvarchar(50) NULL,Email1 nvarchar(50) NULL,Email2 nvarchar(50) NULL,PAOCode nvarchar(20) NULL," _
              & "PAORegNo nvarchar(20) NULL,DDOCode nvarchar(20) NULL,DDORegNo nvarchar(20) NULL,AIN nvarchar(20) NULL,MinistryState nvarchar(150) NULL,MinistryName nvarchar(200) NULL,MinistryOtherName nvarchar(75) NULL," _
              & "PRName nvarchar(100) NULL,PRPAN nvarchar(20) NULL,PRDesignation nvarchar(75) NULL,PRFlat nvarchar(50) NULL,PRPremises nvarchar(50) NULL,PRRoad nvarchar(50) NULL,PRArea nvarchar(50) NULL,PRCity nvarchar(50) NULL," _
              & "PRState nvarchar(50) NULL,PRPIN nvarchar(50) NULL,PRChangeINAddress nvarchar(50) NULL,PRSTD1 nvarchar(20) NULL,PRPhone1 nvarchar(50) NULL,PRSTD2 nvarchar(20) NULL,PRPhone2 nvarchar(50) NULL," _
              & "PREmail1 nvarchar(75) NULL,PREmail2 nvarchar(75) NULL,PRMobile nvarchar(50) NULL,PRCountry nvarchar(50) NULL,PreviousAckNo nvarchar(20) NULL,OriginalReceiptNo nvarchar(20) NULL,PreviousReceiptNo nvarchar(20) NULL,ConsolidateHashCode nvarchar(30) NULL)" ' removed SeniorOfficeState,SeniorOffice w.e.f. 25-26
                RunSql(strSql1)
            End If
        End If
L0:     On Error GoTo 0
        Exit Sub
L1:
        ' Same reporting as the other checks. The text names this method so the failing table can
        ' be identified.
        MsgBox("Error at frm143_NonSalaryTCS : CheckTDSComputationDeductorInfoTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
