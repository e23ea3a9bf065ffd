' Keeps three database tables used by this form in the shape its code expects, on either SQL
' Server or MySQL as chosen by blnIsMySql. Each method first asks the server's catalog whether its
' table exists: sys.Tables on SQL Server, or information_schema.tables within strMySQLDBname on
' MySQL. It then either creates the table with its full column list or issues ALTER statements for
' a few columns an existing table may lack. The non-resident transaction table is named per tax
' year from strTaxYear, while the challan and deductor-info tables have fixed names. None of the
' methods calls another, so they can run in any order.
Imports System.Data.SqlClient
Imports AldeTix.TaxPro_TDS
Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ensures the per-tax-year non-resident transaction table exists and has the columns
    ''' Surcharge, EduCess, TDSYesNo and TIN, whichever branch is taken.
    ''' </summary>
    Public Sub CheckNonResidentTDSTable(Optional strTabName As String = "")
        CheckDatabaseConnection()
        Dim strSql, strtable As String

        ' The name is built from strTaxYear: with strTaxYear "ABC" it is
        ' TDSForm144_NonResidentTDSTransaction_ABC. On MySQL the backticks become part of strtable
        ' itself, so every later statement uses the quoted text, while SQL Server statements add
        ' their own square brackets.
        If blnIsMySql = False Then
            strtable = "TDSForm144_NonResidentTDSTransaction_" & strTaxYear
        Else
            strtable = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
        End If
        If blnIsMySql = False Then
            ' A match in sys.Tables on name alone counts as the table existing, whatever schema it
            ' sits in.
            strSql = "Select * from sys.Tables where name ='" & strtable & "'"
            Dim dr As SqlClient.SqlDataReader = GetReader(strSql)
            ' HasRows is the whole existence test and no row data is read. The reader is closed on
            ' both branches before any further statement is sent, because an open SqlDataReader
            ' keeps its connection busy.
            If dr.HasRows = True Then
                dr.Close()
                ' Each column is added by its own statement, so a rejection for a column that is
                ' already present affects only that column and not the others. The order of the
                ' four does not matter.
                strSql = "Alter Table [" & strtable & "] Add Surcharge [float] NULL"
                RunSqlResumeNext(strSql)

                strSql = "Alter Table [" & strtable & "] Add EduCess [float] NULL"
                RunSqlResumeNext(strSql)

                strSql = "Alter Table [" & strtable & "] Add [TDSYesNo] nvarchar(50) NULL"
                RunSqlResumeNext(strSql)

                strSql = "Alter Table [" & strtable & "] Add [TIN] [nvarchar](max) NULL"
                RunSqlResumeNext(strSql)
            Else
                dr.Close()

                ' The full definition already includes the four columns the other branch adds, so
                ' both paths end with the same shape. ID is an IDENTITY(1,1) bigint and the
                ' clustered primary key. The constraint name PK_<table> carries the year suffix
                ' too, which keeps it unique per tax year.
                strSql = "CREATE TABLE [dbo].[" & strtable & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL," & _
               "[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[UpdationMode] [nvarchar](10) NULL," & _
               "[DeducteeName] [nvarchar](150) NULL,[PAN] [nvarchar](50) NULL,[PaymentDate] [nvarchar](20) NULL," & _
               "[DeductionDate] [nvarchar](20) NULL,[RateAsPer] [nvarchar](50) NULL,[TDSSection] [nvarchar](10) NULL," & _
               "[Rate] [nvarchar](10) NULL,[ManualRate] [nvarchar](10) NULL,[AmountPaid] [float] NULL," & _
               "[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[TotalTDS] [float] NULL," & _
               "[AmtAfterTDS] [float] NULL,[ReasonForDeduction] [nvarchar](10) NULL,[CertNo] [nvarchar](20) NULL," & _
               "[ChallanStatus] [nvarchar](20) NULL,[TagedChallanID] [bigint] NULL,[DeducteeCode] [nvarchar](10) NULL," & _
               "[NatureOfPayment] [nvarchar](Max) NULL,[NatureOfRemittance] [nvarchar](Max) NULL," & _
               "[DeducteeStatus] [nvarchar](30) NULL,[ResStatus] [nvarchar](20) NULL,[AckNo15CA] [nvarchar](20) NULL," & _
               "[GrossingUp] [nvarchar](5) NULL,[Country] [nvarchar](max) NULL,[DeducteeRecNo] [nvarchar](20) NULL," & _
               "[PANFlag] [nvarchar](5) NULL,[Pancounter] [nvarchar](5) NULL,[ReturnSecCode] [nvarchar](50) NULL," & _
                "[Branch] [nvarchar](50) NULL,[EmailID] [nvarchar](max) NULL,[ContactNo] [nvarchar](max) NULL,[Address] [nvarchar](max) NULL," & _
                "[TIN] [nvarchar](max) NULL,[AmtSec194N] [float] NULL,[AmtSec194NF20L] [float] NULL,[TaxOptOut115BAC] [nvarchar](5) NULL," & _
                "[TDSYesNo] [nvarchar](50) NULL," & _
               "CONSTRAINT [PK_" & strtable & "] PRIMARY KEY CLUSTERED ([ID] ASC  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF," & _
               " IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

                RunSql(strSql)
            End If
        Else
            ' The code treats a non-empty result from Getsqlvalue, the matched table name, as the
            ' table existing in strMySQLDBname.
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strtable & "' "
            Dim st As String = Getsqlvalue(strSql, Nothing)
            If st.ToString <> "" Then
                ' MySQL form of the same four ALTERs: ADD COLUMN syntax, Double in place of float,
                ' and nvarchar(500) in place of nvarchar(max).
                strSql = "Alter Table " & strtable & " Add COLUMN Surcharge Double NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table " & strtable & " Add COLUMN EduCess Double NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table " & strtable & " Add COLUMN TDSYesNo nvarchar(50) NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table " & strtable & " Add COLUMN TIN nvarchar(500) NULL"
                RunSqlResumeNext(strSql)
            Else
                ' Types are mapped from the SQL Server definition: float to Double, nvarchar(max)
                ' to nvarchar(500), IDENTITY to AUTO_INCREMENT. This definition also carries
                ' SurchargeApplicable, which the SQL Server one does not.
                strSql = "CREATE TABLE IF NOT EXISTS " & strtable & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL," & _
                "Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,UpdationMode nvarchar(10) NULL," & _
                "DeducteeName nvarchar(150) NULL,PAN nvarchar(50) NULL,PaymentDate nvarchar(20) NULL," & _
                "DeductionDate nvarchar(20) NULL,RateAsPer nvarchar(50) NULL,TDSSection nvarchar(10) NULL," & _
                "Rate nvarchar(10) NULL,ManualRate nvarchar(10) NULL,AmountPaid Double NULL," & _
                "TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,TotalTDS Double NULL," & _
                "AmtAfterTDS Double NULL,ReasonForDeduction nvarchar(10) NULL,CertNo nvarchar(20) NULL," & _
                "ChallanStatus nvarchar(20) NULL,TagedChallanID bigint NULL,DeducteeCode nvarchar(10) NULL," & _
                "NatureOfPayment nvarchar(500) NULL,NatureOfRemittance nvarchar(500) NULL,DeducteeStatus nvarchar(30) NULL," & _
                "ResStatus nvarchar(20) NULL,AckNo15CA nvarchar(20) NULL,GrossingUp nvarchar(5) NULL,Country nvarchar(500) NULL," & _
                "DeducteeRecNo nvarchar(20) NULL,PANFlag nvarchar(5) NULL,Pancounter nvarchar(5) NULL," & _
                "ReturnSecCode nvarchar(50) NULL,SurchargeApplicable tinyint NULL,Branch nvarchar(50) NULL,EmailID nvarchar(500) NULL,ContactNo nvarchar(500) NULL,Address nvarchar(500) NULL,TIN nvarchar(500) NULL,AmtSec194N Double NULL,AmtSec194NF20L Double NULL,TDSYesNo nvarchar (50) NULL,TaxOptOut115BAC nvarchar(5) NULL," & _
                "PRIMARY KEY (`ID`));"
                RunSql(strSql)

                ' With IF NOT EXISTS, a table that the catalog check did not find is left
                ' untouched by the CREATE, and these ALTERs then bring it up to the expected
                ' columns. On a freshly created table, each one names a column that is already
                ' present.
                strSql = "Alter Table " & strtable & " Add COLUMN Surcharge Double NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table " & strtable & " Add COLUMN EduCess Double NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table " & strtable & " Add COLUMN TDSYesNo nvarchar(50) NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table " & strtable & " Add COLUMN TIN nvarchar(500) NULL"
                RunSqlResumeNext(strSql)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same check-then-create-or-alter pattern for the challan table. Its name is fixed,
    ''' so one table serves every tax year.
    ''' </summary>
    Private Sub CheckTDSComputationChallanTable()
        CheckDatabaseConnection()
        Dim strSql, strtable As String

        strtable = "TDS_ComputationChallan"

        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strtable & "'"
            Dim dr As SqlClient.SqlDataReader = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                ' From here on, a run-time error in this sub moves on to the next statement
                ' instead of being raised. The catalog query and reader above are not covered.
                On Error Resume Next
                ' Adds FormType to tables that lack it; the CREATE below already includes it.
                strSql = "Alter Table " & strtable & " Add [FormType] [nvarchar](10) NULL"
                RunSqlResumeNext(strSql)
                ' Widens MinorHead to nvarchar(max) to match the CREATE definition. It names the
                ' table literally rather than through strtable, which holds the same text.
                strSql = "Alter Table TDS_ComputationChallan Alter Column MinorHead nvarchar(max) null"
                RunSqlResumeNext(strSql)


            Else
                dr.Close()
                ' ChallanID is the IDENTITY(1,1) clustered primary key. Amount columns are float,
                ' and dates such as DateOfDeposit, ChallanDate and ChequeDate are stored as
                ' nvarchar(20) text, so no date conversion happens in the database.
                strSql = "CREATE TABLE [dbo]." & strtable & "([ChallanID] [bigint] IDENTITY(1,1) NOT NULL," & _
                "[AssesseeNo] [bigint] NULL,[UpdationMode] [nvarchar](20) NULL,[FY] [nvarchar](10) NULL," & _
                "[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[TDSSection] [nvarchar](10) NULL," & _
                "[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[Interest] [float] NULL,[Fees] [float] NULL," & _
                "[Other] [float] NULL,[TotalTaxDeposited] [float] NULL,[ModeOfDeposite] [nvarchar](50) NULL," & _
                "[BSRCode] [nvarchar](10) NULL,[ChallanNo] [nvarchar](10) NULL,[DateOfDeposit] [nvarchar](20) NULL," & _
                "[MinorHead] [nvarchar](max) NULL,[Interest2] [float] NULL,[Other2] [float] NULL,[MajorHead] [nvarchar](50) NULL," & _
                "[Utilization] [float] NULL,[PendingBalance] [float] NULL,[LastTotalTaxDeposited] [float] NULL," & _
                "[ChallanMatchStatus] [nvarchar](1) NULL,[LastBSRCode] [nvarchar](10) NULL,[LastChallanNo] [nvarchar](10) NULL," & _
                "[LastDateOfDeposit] [nvarchar](20) NULL,[ChallanDate] [nvarchar](20) NULL," & _
                "[ChequeNo] [nvarchar](50) NULL,[ChequeDate] [nvarchar](20) NULL," & _
                "[DrawanOnBank] [nvarchar](100) NULL,[ReceivingBank] [nvarchar](100) NULL,[FormType] [nvarchar](10) NULL," & _
                "CONSTRAINT [PK_" & strtable & "] PRIMARY KEY CLUSTERED ([ChallanID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSql(strSql)
            End If
        Else
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strtable & "' "
            ' The existence test matches the MySQL branch of CheckNonResidentTDSTable, except that
            ' here the table name carries no backticks.
            Dim st As String = Getsqlvalue(strSql, Nothing)
            If st.ToString <> "" Then
                ' As on the SQL Server side, errors are skipped only from this point on, after the
                ' existence check has run.
                On Error Resume Next
                strSql = "Alter Table " & strtable & " Add COLUMN FormType nvarchar(10) NULL"
                RunSqlResumeNext(strSql)
                ' MySQL uses MODIFY to change a column's type and caps MinorHead at 500
                ' characters, the same width used in its CREATE below.
                strSql = "Alter Table TDS_ComputationChallan Modify MinorHead nvarchar(500) null"
                RunSqlResumeNext(strSql)
            Else
                ' MySQL form of the challan table: Double for float, nvarchar(500) for
                ' nvarchar(max), and an AUTO_INCREMENT ChallanID as the primary key.
                strSql = "CREATE TABLE IF NOT EXISTS " & strtable & "(ChallanID bigint NOT NULL AUTO_INCREMENT," & _
                "AssesseeNo bigint NULL,UpdationMode nvarchar(20) NULL,FY nvarchar(10) NULL," & _
                "Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,TDSSection nvarchar(10) NULL," & _
                "TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,Interest Double NULL,Fees Double NULL," & _
                "Other Double NULL,TotalTaxDeposited Double NULL,ModeOfDeposite nvarchar(50) NULL," & _
                "BSRCode nvarchar(10) NULL,ChallanNo nvarchar(10) NULL,DateOfDeposit nvarchar(20) NULL," & _
                "MinorHead nvarchar(500) NULL,Interest2 Double NULL,Other2 Double NULL,MajorHead nvarchar(50) NULL," & _
                "Utilization Double NULL,PendingBalance Double NULL,LastTotalTaxDeposited Double NULL," & _
                "ChallanMatchStatus nvarchar(1) NULL,LastBSRCode nvarchar(10) NULL,LastChallanNo nvarchar(10) NULL," & _
                "LastDateOfDeposit nvarchar(20) NULL,ChallanDate nvarchar(20) NULL," & _
                "ChequeNo nvarchar(50) NULL,ChequeDate nvarchar(20) NULL," & _
                "DrawanOnBank nvarchar(100) NULL,ReceivingBank nvarchar(100) NULL,FormType nvarchar(10) NULL" & _
                " ,PRIMARY KEY (`ChallanID`));"

                ' Every CREATE in this file goes through RunSql, while column changes go through
                ' RunSqlResumeNext.
                RunSql(strSql)
            End If
        End If
' On reaching Exit_Function the sub returns, so the lines under ErrHandler run only when control
' is sent to that label.
Exit_Function:
        Exit Sub
' Shows the error description together with the method name in an information message box. Resume
' Exit_Function then clears the error and leaves the sub normally.
ErrHandler:
        MsgBox("Error at frm144_NonSalaryNonResidence : CheckTDSComputationChallanTable " & vbCrLf & _
               Err.Description, vbInformation)
        Resume Exit_Function
    End Sub

    ''' <summary>
    ''' Keeps the deductor-information table, fixed name TDSComputationDeductorInfoTY, in step.
    ''' Existing tables gain PreviousAckNo, PRPAN and PRCountry, and new tables are created with
    ''' those columns already in place.
    ''' </summary>
    Private Sub CheckTDSComputationDeductorInfoTable()
        CheckDatabaseConnection()
        Dim strSql, strtable As String

        strtable = "TDSComputationDeductorInfoTY"

        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strtable & "'"
            Dim dr As SqlClient.SqlDataReader = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                On Error Resume Next
                ' The three ALTERs are independent, so any one of them can be rejected without
                ' affecting the other two.
                strSql = "Alter Table " & strtable & " Add [PreviousAckNo] [nvarchar](20) NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table " & strtable & " Add [PRPAN] [nvarchar](20) NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table " & strtable & " Add [PRCountry] [nvarchar](50) NULL"
                RunSqlResumeNext(strSql)
            Else
                dr.Close()
                ' Unlike the other two tables, this one has no identity column or primary key, and
                ' every column is nullable. The schema itself therefore makes no combination of
                ' values unique.
                strSql = "CREATE TABLE [dbo]." & strtable & "([AssesseeNo] [bigint] NULL," & _
                "[Form] [nvarchar](5) NULL,[FY] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL," & _
                "[Quarter] [nvarchar](5) NULL,[PAN] [nvarchar](20) NULL,[TanRegNo] [nvarchar](20) NULL," & _
                "[DeductorName] [nvarchar](150) NULL,[Branch] [nvarchar](100) NULL,[DeductorType] [nvarchar](150) NULL," & _
                "[LastDeductorType] [nvarchar](150) NULL,[FlatNo] [nvarchar](50) NULL,[Premise] [nvarchar](50) NULL," & _
                "[Road] [nvarchar](50) NULL,[Area] [nvarchar](50) NULL,[City] [nvarchar](50) NULL," & _
                "[State] [nvarchar](150) NULL,[PIN] [nvarchar](10) NULL,[ChangeInAddress] [nvarchar](10) NULL," & _
                "[STD1] [nvarchar](10) NULL,[Phone1] [nvarchar](50) NULL,[STD2] [nvarchar](10) NULL," & _
                "[Phone2] [nvarchar](50) NULL,[Email1] [nvarchar](50) NULL,[Email2] [nvarchar](50) NULL," & _
                "[PAOCode] [nvarchar](20) NULL,[PAORegNo] [nvarchar](20) NULL,[DDOCode] [nvarchar](20) NULL," & _
                "[DDORegNo] [nvarchar](20) NULL,[AIN] [nvarchar](20) NULL,[MinistryState] [nvarchar](150) NULL," & _
                "[MinistryName] [nvarchar](200) NULL,[MinistryOtherName] [nvarchar](75) NULL," & _
                "[PRName] [nvarchar](100) NULL,[PRPAN] [nvarchar](20) NULL,[PRDesignation] [nvarchar](75) NULL," & _
                "[PRFlat] [nvarchar](50) NULL,[PRPremises] [nvarchar](50) NULL,[PRRoad] [nvarchar](50) NULL,[PRArea] [nvarchar](50) NULL," & _
                "[PRCity] [nvarchar](50) NULL,[PRState] [nvarchar](50) NULL,[PRPIN] [nvarchar](50) NULL," & _
                "[PRChangeINAddress] [nvarchar](50) NULL,[PRSTD1] [nvarchar](20) NULL,[PRPhone1] [nvarchar](50) NULL," & _
                "[PRSTD2] [nvarchar](20) NULL,[PRPhone2] [nvarchar](50) NULL," & _
                "[PREmail1] [nvarchar](75) NULL,[PREmail2] [nvarchar](75) NULL,[PRCountry] [nvarchar](50) NULL,[PRMobile] [nvarchar](50) NULL," & _
                "[PreviousAckNo] [nvarchar](20) NULL,[OriginalReceiptNo] [nvarchar](20) NULL,[PreviousReceiptNo] [nvarchar](20) NULL," & _
                "[ConsolidateHashCode] [nvarchar](30) NULL" & _
                ") ON [PRIMARY]"
                RunSql(strSql)
            End If
        Else
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strtable & "' "
            Dim st As String = Getsqlvalue(strSql, Nothing)
            ' As in the other methods, a non-empty name means the table exists; the ALTERs below
            ' mirror the SQL Server ones using ADD COLUMN syntax.
            If st.ToString <> "" Then
                On Error Resume Next
                strSql = "Alter Table " & strtable & " Add COLUMN PreviousAckNo nvarchar(20) NULL"
                RunSqlResumeNext(strSql)

                strSql = "Alter Table " & strtable & " Add COLUMN PRPAN nvarchar(20) NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table " & strtable & " Add COLUMN PRCountry nvarchar(50) NULL"
                RunSqlResumeNext(strSql)

            Else
                ' The MySQL definition has the same columns and widths as the SQL Server one,
                ' again with no primary key. IF NOT EXISTS makes a repeated call a no-op for the
                ' CREATE itself.
                strSql = "CREATE TABLE  IF NOT EXISTS " & strtable & "(AssesseeNo bigint NULL," & _
                "Form nvarchar(5) NULL,FY nvarchar(10) NULL,ReturnType nvarchar(10) NULL," & _
                "Quarter nvarchar(5) NULL,PAN nvarchar(20) NULL,TanRegNo nvarchar(20) NULL," & _
                "DeductorName nvarchar(150) NULL,Branch nvarchar(100) NULL,DeductorType nvarchar(150) NULL," & _
                "LastDeductorType nvarchar(150) NULL,FlatNo nvarchar(50) NULL,Premise nvarchar(50) NULL," & _
                "Road nvarchar(50) NULL,Area nvarchar(50) NULL,City nvarchar(50) NULL," & _
                "State nvarchar(150) NULL,PIN nvarchar(10) NULL,ChangeInAddress nvarchar(10) NULL," & _
                "STD1 nvarchar(10) NULL,Phone1 nvarchar(50) NULL,STD2 nvarchar(10) NULL," & _
                "Phone2 nvarchar(50) NULL,Email1 nvarchar(50) NULL,Email2 nvarchar(50) NULL," & _
                "PAOCode nvarchar(20) NULL,PAORegNo nvarchar(20) NULL,DDOCode nvarchar(20) NULL," & _
                "DDORegNo nvarchar(20) NULL,AIN nvarchar(20) NULL,MinistryState nvarchar(150) NULL," & _
                "MinistryName nvarchar(200) NULL,MinistryOtherName nvarchar(75) NULL," & _
                "PRName nvarchar(100) NULL,PRPAN nvarchar(20) NULL,PRDesignation nvarchar(75) NULL," & _
                "PRFlat nvarchar(50) NULL,PRPremises nvarchar(50) NULL,PRRoad nvarchar(50) NULL,PRArea nvarchar(50) NULL," & _
                "PRCity nvarchar(50) NULL,PRState nvarchar(50) NULL,PRPIN nvarchar(50) NULL," & _
                "PRChangeINAddress nvarchar(50) NULL,PRSTD1 nvarchar(20) NULL,PRPhone1 nvarchar(50) NULL," & _
                "PRSTD2 nvarchar(20) NULL,PRPhone2 nvarchar(50) NULL," & _
                "PREmail1 nvarchar(75) NULL,PREmail2 nvarchar(75) NULL,PRCountry nvarchar(50) NULL,PRMobile nvarchar(50) NULL," & _
                "PreviousAckNo nvarchar(20) NULL,OriginalReceiptNo nvarchar(20) NULL,PreviousReceiptNo nvarchar(20) NULL," & _
                "ConsolidateHashCode nvarchar(30) NULL)"

                RunSql(strSql)
            End If
        End If
Exit_Function:
        Exit Sub
' Same handler pattern as in CheckTDSComputationChallanTable: the message shows Err.Description,
' and Resume returns to Exit_Function.
ErrHandler:
        MsgBox("Error at frmSalaryTDSComputation : CheckTDSComputationDeductorInfoTable " & vbCrLf & _
            Err.Description, vbInformation)
        Resume Exit_Function
    End Sub
End Class
