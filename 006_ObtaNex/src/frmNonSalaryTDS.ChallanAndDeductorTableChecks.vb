' Makes sure the two tables behind the non-salary TDS computation exist with their expected
' columns, on SQL Server or on MySQL as chosen by TaxPro_TDS.blnIsMySql. Each routine first checks
' the database connection, then looks the table up in the server's catalog. If the table exists,
' it runs ALTER statements to add or resize columns and returns; otherwise it runs one CREATE
' TABLE with the full column list. Errors before the table is found go to a message box, while
' errors in the ALTER phase are passed over by On Error Resume Next.
Imports System.IO.Compression
Imports MySql.Data.MySqlClient
Imports System.Web
Imports System.Xml.XPath
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports System.EventArgs

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks or creates TDS_ComputationChallan, where each row holds one challan's amounts,
    ''' deposit details and matching fields for an assessee, year, quarter and section.
    ''' </summary>
    Private Sub CheckTDSComputationChallanTable()
        On Error GoTo PROC_ERR
            Dim strSQL As String
            ' The connection is checked before any reader or command uses the shared
            ' TaxPro_TDS.cnTPTDS connection below.
            Call DataGateway.CheckDatabaseConnection()
            Const strTDSComputationChallanTable As String = "TDS_ComputationChallan"
            If TaxPro_TDS.blnIsMySql = False Then
                ' sys.Tables returns a row only when the name exists in the connected database, so
                ' HasRows serves as the existence test.
                strSQL = "Select * from sys.Tables where name ='" & strTDSComputationChallanTable & "'"
                Dim dr As SqlClient.SqlDataReader
                Dim cmd As SqlClient.SqlCommand
                dr = Connect.GetReader(strSQL)

                If dr.HasRows = True Then
                    ' The reader is closed before the ALTER commands run on the same connection;
                    ' an open reader would block new commands on it.
                    dr.Close()
                    ' From here on, errors do not reach PROC_ERR, so an ALTER that fails because
                    ' FormType already exists does not stop the MinorHead change.
                    On Error Resume Next
                    strSQL = "Alter Table [" & strTDSComputationChallanTable & "] Add [FormType] [nvarchar](10) NULL"
                    cmd = New SqlClient.SqlCommand(strSQL, TaxPro_TDS.cnTPTDS)
                    cmd.ExecuteNonQuery()
                    ' MinorHead is set to nvarchar(max), which matches the CREATE statement below,
                    ' so existing and new tables end up with the same width.
                    strSQL = "Alter Table [TDS_ComputationChallan] Alter Column MinorHead nvarchar(max) null"
                    cmd = New SqlClient.SqlCommand(strSQL, TaxPro_TDS.cnTPTDS)
                    cmd.ExecuteNonQuery()
                    ' Returning here keeps the CREATE from running against a table that already
                    ' exists.
                    Exit Sub
                End If

                dr.Close()
                ' ChallanID is an IDENTITY(1,1) clustered primary key, so inserts must leave it
                ' out and the server numbers rows 1, 2, 3 and so on; money columns are float.
                strSQL = "CREATE TABLE [dbo].[" & strTDSComputationChallanTable & "]([ChallanID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[UpdationMode] [nvarchar](20) NULL,[FY] [nvarchar](10) NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[TDSSection] [nvarchar](10) NULL,[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[Interest] [float] NULL,[Fees] [float] NULL,[Other] [float] NULL,[TotalTaxDeposited] [float] NULL,[ModeOfDeposite] [nvarchar](50) NULL,[BSRCode] [nvarchar](10) NULL,[ChallanNo] [nvarchar](10) NULL,[DateOfDeposit] [nvarchar](20) NULL,[MinorHead] [nvarchar](max) NULL,[Interest2] [float] NULL,[Other2] [float] NULL,[MajorHead] [nvarchar](50) NULL,[Utilization] [float] NULL,[PendingBalance] [float] NULL,[LastTotalTaxDeposited] [float] NULL,[ChallanMatchStatus] [nvarchar](1) NULL,[LastBSRCode] [nvarchar](10) NULL,[LastChallanNo] [nvarchar](10) NULL,[LastDateOfDeposit] [nvarchar](20) NULL,[ChallanDate] [nvarchar](20) NULL,[ChequeNo] [nvarchar](50) NULL,[ChequeDate] [nvarchar](20) NULL,[DrawanOnBank] [nvarchar](100) NULL,[ReceivingBank] [nvarchar](100) NULL,[FormType] [nvarchar](10) NULL,CONSTRAINT [PK_" & strTDSComputationChallanTable & "] PRIMARY KEY CLUSTERED ([ChallanID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                cmd = New SqlClient.SqlCommand(strSQL, TaxPro_TDS.cnTPTDS)
                cmd.ExecuteNonQuery()
            Else
                Dim strToCheck As String
                Dim strRes As String
                ' The lookup is limited to the configured schema, and single quotes in the
                ' database name are doubled so the literal stays valid; for example, ab'c becomes
                ' ab''c.
                strToCheck = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(TaxPro_TDS.strMySQLDBname, "'", "''") & "' AND  TABLE_NAME ='" & strTDSComputationChallanTable & "' "
                strRes = Connect.Getsqlvalue(strToCheck, Nothing)
                ' A non-empty first value means information_schema found the table in that schema.
                If strRes.ToString <> "" Then
                    On Error Resume Next
                    strSQL = "Alter Table " & strTDSComputationChallanTable & " Add COLUMN FormType nvarchar(10) NULL"
                    Connect.RunSqlResumeNext(strSQL)
                    ' MySQL uses MODIFY, and MinorHead is sized at nvarchar(500) here, the same as
                    ' in the MySQL CREATE below, not the SQL Server max width.
                    strSQL = "Alter Table TDS_ComputationChallan MODIFY MinorHead nvarchar(500) null"
                    Connect.RunSqlResumeNext(strSQL)
                    Exit Sub
                End If
                ' IF NOT EXISTS makes the CREATE harmless if the table appeared after the lookup;
                ' ChallanID is AUTO_INCREMENT with the primary key, and amounts are Double.
                strSQL = "CREATE TABLE  IF NOT EXISTS `" & strTDSComputationChallanTable & "`(ChallanID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,UpdationMode nvarchar(20) NULL,FY nvarchar(10) NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,TDSSection nvarchar(10) NULL,TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,Interest Double NULL,Fees Double NULL,Other Double NULL,TotalTaxDeposited Double NULL,ModeOfDeposite nvarchar(50) NULL,BSRCode nvarchar(10) NULL,ChallanNo nvarchar(10) NULL,DateOfDeposit nvarchar(20) NULL,MinorHead nvarchar(500) NULL,Interest2 Double NULL,Other2 Double NULL,MajorHead nvarchar(50) NULL,Utilization Double NULL,PendingBalance Double NULL,LastTotalTaxDeposited Double NULL,ChallanMatchStatus nvarchar(1) NULL,LastBSRCode nvarchar(10) NULL,LastChallanNo nvarchar(10) NULL,LastDateOfDeposit nvarchar(20) NULL,ChallanDate nvarchar(20) NULL,ChequeNo nvarchar(50) NULL,ChequeDate nvarchar(20) NULL,DrawanOnBank nvarchar(100) NULL,ReceivingBank nvarchar(100) NULL,FormType nvarchar(10) NULL ,PRIMARY KEY (`ChallanID`));"
                Connect.RunSql(strSQL)
            End If
PROC_EXIT:
        Exit Sub
' Any error outside the ALTER phase shows its description, then jumps to PROC_EXIT, so the caller
' continues without an exception.
PROC_ERR:
        MsgBox("Error at frmNonSalaryTDS : CheckTDSComputationChallanTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Checks or creates TDS_Computation_DeductorInfo, which holds deductor and responsible-person
    ''' details for each assessee, form, year, return type and quarter.
    ''' </summary>
    Private Sub CheckTDSComputationDeductorInfoTable()
        On Error GoTo PROC_ERR
            Call DataGateway.CheckDatabaseConnection()
            Const strTDSComputationDeductorInfoTable As String = "TDS_Computation_DeductorInfo"
        If TaxPro_TDS.blnIsMySql = False Then
            Dim strsql As String
            ' The same sys.Tables existence test as for the challan table, using the deductor
            ' table name.
            strsql = "Select * from sys.Tables where name ='" & strTDSComputationDeductorInfoTable & "'"
            Dim dr As SqlClient.SqlDataReader
            dr = Connect.GetReader(strsql)
            If dr.HasRows = True Then
                dr.Close()
                ' Errors are ignored from here on, so adding PreviousAckNo or PRPAN to a table
                ' that already has them does not raise the message box.
                On Error Resume Next
                ' PreviousAckNo and PRPAN are both in the full CREATE list below, so these two
                ' ALTERs give an existing table the same columns.
                strsql = "Alter Table [" & strTDSComputationDeductorInfoTable & "] Add [PreviousAckNo] [nvarchar](20) NULL"
                Connect.RunSqlResumeNext(strsql)
                strsql = "Alter Table [" & strTDSComputationDeductorInfoTable & "] Add [PRPAN] [nvarchar](20) NULL"
                Connect.RunSqlResumeNext(strsql)
                Exit Sub
            End If
            ' The reader is closed in the table-not-found case as well, before the CREATE runs.
            dr.Close()
            ' This table has no identity column and no primary key, so nothing in the schema keeps
            ' two rows for the same assessee and period from both being stored.
            strsql = "CREATE TABLE [dbo].[" & strTDSComputationDeductorInfoTable & "]([AssesseeNo] [bigint] NULL,[Form] [nvarchar](5) NULL,[FY] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[Quarter] [nvarchar](5) NULL,[PAN] [nvarchar](20) NULL,[TanRegNo] [nvarchar](20) NULL,[DeductorName] [nvarchar](150) NULL,[Branch] [nvarchar](100) NULL,[DeductorType] [nvarchar](150) NULL,[LastDeductorType] [nvarchar](150) NULL,[FlatNo] [nvarchar](50) NULL,[Premise] [nvarchar](50) NULL,[Road] [nvarchar](50) NULL,[Area] [nvarchar](50) NULL,[City] [nvarchar](50) NULL,[State] [nvarchar](150) NULL,[PIN] [nvarchar](10) NULL,[ChangeInAddress] [nvarchar](10) NULL,[STD1] [nvarchar](10) NULL,[Phone1] [nvarchar](50) NULL,[STD2] [nvarchar](10) NULL,[Phone2] [nvarchar](50) NULL,[Email1] [nvarchar](50) NULL,[Email2] [nvarchar](50) NULL,[PAOCode] [nvarchar](20) NULL,[PAORegNo] [nvarchar](20) NULL,[DDOCode] [nvarchar](20) NULL,[DDORegNo] [nvarchar](20) NULL,[AIN] [nvarchar](20) NULL,[MinistryState] [nvarchar](150) NULL,[MinistryName] [nvarchar](200) NULL,[MinistryOtherName] [nvarchar](75) NULL,[PRName] [nvarchar](100) NULL,[PRPAN] [nvarchar](20) NULL,[PRDesignation] [nvarchar](75) NULL,[PRFlat] [nvarchar](50) NULL,[PRPremises] [nvarchar](50) NULL,[PRRoad] [nvarchar](50) NULL,[PRArea] [nvarchar](50) NULL,[PRCity] [nvarchar](50) NULL,[PRState] [nvarchar](50) NULL,[PRPIN] [nvarchar](50) NULL,[PRChangeINAddress] [nvarchar](50) NULL,[PRSTD1] [nvarchar](20) NULL,[PRPhone1] [nvarchar](50) NULL,[PRSTD2] [nvarchar](20) NULL,[PRPhone2] [nvarchar](50) NULL,[PREmail1] [nvarchar](75) NULL,[PREmail2] [nvarchar](75) NULL,[PRMobile] [nvarchar](50) NULL,[PreviousAckNo] [nvarchar](20) NULL,[OriginalReceiptNo] [nvarchar](20) NULL,[PreviousReceiptNo] [nvarchar](20) NULL,[ConsolidateHashCode] [nvarchar](30) NULL) ON [PRIMARY]"
            Connect.RunSql(strsql)
        Else
            Dim strToCheck As String
            Dim strRes As String
            Dim strSQL As String
            ' The same schema-scoped information_schema lookup as the challan check, with quotes
            ' in the database name doubled.
            strToCheck = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(TaxPro_TDS.strMySQLDBname, "'", "''") & "' AND  TABLE_NAME ='" & strTDSComputationDeductorInfoTable & "' "
            strRes = Connect.Getsqlvalue(strToCheck, Nothing)
            ' A non-empty result means the table exists, so only the two ALTER ADD COLUMN
            ' statements run before returning.
            If strRes.ToString <> "" Then
                On Error Resume Next
                strSQL = "Alter Table " & strTDSComputationDeductorInfoTable & " Add COLUMN PreviousAckNo nvarchar(20) NULL"
                Connect.RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & strTDSComputationDeductorInfoTable & " Add COLUMN PRPAN nvarchar(20) NULL"
                Connect.RunSqlResumeNext(strSQL)
                Exit Sub
            End If
            ' The MySQL column list matches the SQL Server one name for name, without brackets or
            ' the ON [PRIMARY] filegroup clause.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTDSComputationDeductorInfoTable & "(AssesseeNo bigint NULL,Form nvarchar(5) NULL,FY nvarchar(10) NULL,ReturnType nvarchar(10) NULL,Quarter nvarchar(5) NULL,PAN nvarchar(20) NULL,TanRegNo nvarchar(20) NULL,DeductorName nvarchar(150) NULL,Branch nvarchar(100) NULL,DeductorType nvarchar(150) NULL,LastDeductorType nvarchar(150) NULL,FlatNo nvarchar(50) NULL,Premise nvarchar(50) NULL,Road nvarchar(50) NULL,Area nvarchar(50) NULL,City nvarchar(50) NULL,State nvarchar(150) NULL,PIN nvarchar(10) NULL,ChangeInAddress nvarchar(10) NULL,STD1 nvarchar(10) NULL,Phone1 nvarchar(50) NULL,STD2 nvarchar(10) NULL,Phone2 nvarchar(50) NULL,Email1 nvarchar(50) NULL,Email2 nvarchar(50) NULL,PAOCode nvarchar(20) NULL,PAORegNo nvarchar(20) NULL,DDOCode nvarchar(20) NULL,DDORegNo nvarchar(20) NULL,AIN nvarchar(20) NULL,MinistryState nvarchar(150) NULL,MinistryName nvarchar(200) NULL,MinistryOtherName nvarchar(75) NULL,PRName nvarchar(100) NULL,PRPAN nvarchar(20) NULL,PRDesignation nvarchar(75) NULL,PRFlat nvarchar(50) NULL,PRPremises nvarchar(50) NULL,PRRoad nvarchar(50) NULL,PRArea nvarchar(50) NULL,PRCity nvarchar(50) NULL,PRState nvarchar(50) NULL,PRPIN nvarchar(50) NULL,PRChangeINAddress nvarchar(50) NULL,PRSTD1 nvarchar(20) NULL,PRPhone1 nvarchar(50) NULL,PRSTD2 nvarchar(20) NULL,PRPhone2 nvarchar(50) NULL,PREmail1 nvarchar(75) NULL,PREmail2 nvarchar(75) NULL,PRMobile nvarchar(50) NULL,PreviousAckNo nvarchar(20) NULL,OriginalReceiptNo nvarchar(20) NULL,PreviousReceiptNo nvarchar(20) NULL,ConsolidateHashCode nvarchar(30) NULL)"
            Connect.RunSql(strSQL)
        End If
PROC_EXIT:
            Exit Sub
' Shows the error description in an information box, then resumes at PROC_EXIT, so the error is
' reported but not raised to the caller.
PROC_ERR:
            MsgBox("Error at frmSalaryTDSComputation : CheckTDSComputationDeductorInfoTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
            Resume PROC_EXIT
    End Sub
End Class
