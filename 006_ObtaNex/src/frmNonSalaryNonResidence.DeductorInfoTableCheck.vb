' Makes sure the TDS_Computation_DeductorInfo table exists in the active database engine, using
' SQL Server or MySQL syntax depending on blnIsMySql. When the table is already there, it only
' tries to add the PreviousAckNo and PRPAN columns so that older tables gain those fields.
' Otherwise it creates the table with every column, including those two. Any unexpected error goes
' to one handler that shows a message and leaves the method.
Imports System.Data.SqlClient

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calling this again on an existing table never recreates it; it only repeats the two column
    ''' additions.
    ''' </summary>
    Private Sub CheckTDSComputationDeductorInfoTable()
        On Error GoTo ErrHandler
        Dim strQry As String
        Dim TableName As String = "TDS_Computation_DeductorInfo"

        DataGateway.CheckDatabaseConnection()

        ' On the SQL Server path, existence is tested by an exact name match against the
        ' sys.Tables catalog.
        If Not blnIsMySql Then
            strQry = "Select * from sys.Tables where name ='" & TableName & "'"
            Dim rdr1 As SqlDataReader
            rdr1 = GetReader(strQry)
            ' The reader is closed in both branches before any further SQL runs, so the ALTER or
            ' CREATE statements are not issued while it is still open.
            If rdr1.HasRows Then
                rdr1.Close()
                ' From here on, an error from either ALTER, such as the column already existing,
                ' does not jump to ErrHandler. Execution moves on to the next statement, so both
                ' additions are attempted each time.
                On Error Resume Next
                strQry = "Alter Table " & TableName & " Add [PreviousAckNo] [nvarchar](20) NULL"
                RunSqlResumeNext(strQry)
                strQry = "Alter Table " & TableName & " Add [PRPAN] [nvarchar](20) NULL"
                RunSqlResumeNext(strQry)
                ' Leaving here keeps the CREATE TABLE below from running against a table that
                ' already exists.
                Exit Sub
            Else
                rdr1.Close()

            End If

            ' Every column is nullable and there is no key, so rows can be written with any subset
            ' of fields. PreviousAckNo and PRPAN are included, so a newly created table needs no
            ' later ALTER.
            strQry = "CREATE TABLE [dbo]." & TableName & "([AssesseeNo] [bigint] NULL,[Form] [nvarchar](5) NULL,[FY] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[Quarter] [nvarchar](5) NULL,[PAN] [nvarchar](20) NULL,[TanRegNo] [nvarchar](20) NULL,[DeductorName] [nvarchar](150) NULL,[Branch] [nvarchar](100) NULL,[DeductorType] [nvarchar](150) NULL,[LastDeductorType] [nvarchar](150) NULL,[FlatNo] [nvarchar](50) NULL,[Premise] [nvarchar](50) NULL,[Road] [nvarchar](50) NULL,[Area] [nvarchar](50) NULL,[City] [nvarchar](50) NULL,[State] [nvarchar](150) NULL,[PIN] [nvarchar](10) NULL,[ChangeInAddress] [nvarchar](10) NULL,[STD1] [nvarchar](10) NULL,[Phone1] [nvarchar](50) NULL,[STD2] [nvarchar](10) NULL,[Phone2] [nvarchar](50) NULL,[Email1] [nvarchar](50) NULL,[Email2] [nvarchar](50) NULL,[PAOCode] [nvarchar](20) NULL,[PAORegNo] [nvarchar](20) NULL,[DDOCode] [nvarchar](20) NULL,[DDORegNo] [nvarchar](20) NULL,[AIN] [nvarchar](20) NULL,[MinistryState] [nvarchar](150) NULL,[MinistryName] [nvarchar](200) NULL,[MinistryOtherName] [nvarchar](75) NULL,[PRName] [nvarchar](100) NULL,[PRPAN] [nvarchar](20) NULL,[PRDesignation] [nvarchar](75) NULL,[PRFlat] [nvarchar](50) NULL,[PRPremises] [nvarchar](50) NULL,[PRRoad] [nvarchar](50) NULL,[PRArea] [nvarchar](50) NULL,[PRCity] [nvarchar](50) NULL,[PRState] [nvarchar](50) NULL,[PRPIN] [nvarchar](50) NULL,[PRChangeINAddress] [nvarchar](50) NULL,[PRSTD1] [nvarchar](20) NULL,[PRPhone1] [nvarchar](50) NULL,[PRSTD2] [nvarchar](20) NULL,[PRPhone2] [nvarchar](50) NULL,[PREmail1] [nvarchar](75) NULL,[PREmail2] [nvarchar](75) NULL,[PRMobile] [nvarchar](50) NULL,[PreviousAckNo] [nvarchar](20) NULL,[OriginalReceiptNo] [nvarchar](20) NULL,[PreviousReceiptNo] [nvarchar](20) NULL,[ConsolidateHashCode] [nvarchar](30) NULL) ON [PRIMARY]"

            RunSql(strQry)
        Else
            ' On the MySQL path, information_schema is filtered by both the schema name in
            ' strMySQLDBname and the table name, so a same-named table in another database is not
            ' counted.
            strQry = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & TableName & "' "
            ' A non-empty Table_name result means the table exists in that schema.
            If Getsqlvalue(strQry, Nothing).ToString <> "" Then
                On Error Resume Next
                strQry = "Alter Table " & TableName & " Add COLUMN PreviousAckNo nvarchar(20) NULL"
                RunSqlResumeNext(strQry)
                strQry = "Alter Table " & TableName & " Add COLUMN PRPAN nvarchar(20) NULL"
                RunSqlResumeNext(strQry)
                Exit Sub
            Else
                ' IF NOT EXISTS turns the create into a no-op if the table appeared after the
                ' check above. The column set matches the SQL Server definition, without bracket
                ' quoting.
                strQry = "CREATE TABLE  IF NOT EXISTS " & TableName & "(AssesseeNo bigint NULL,Form nvarchar(5) NULL,FY nvarchar(10) NULL,ReturnType nvarchar(10) NULL,Quarter nvarchar(5) NULL,PAN nvarchar(20) NULL,TanRegNo nvarchar(20) NULL,DeductorName nvarchar(150) NULL,Branch nvarchar(100) NULL,DeductorType nvarchar(150) NULL,LastDeductorType nvarchar(150) NULL,FlatNo nvarchar(50) NULL,Premise nvarchar(50) NULL,Road nvarchar(50) NULL,Area nvarchar(50) NULL,City nvarchar(50) NULL,State nvarchar(150) NULL,PIN nvarchar(10) NULL,ChangeInAddress nvarchar(10) NULL,STD1 nvarchar(10) NULL,Phone1 nvarchar(50) NULL,STD2 nvarchar(10) NULL,Phone2 nvarchar(50) NULL,Email1 nvarchar(50) NULL,Email2 nvarchar(50) NULL,PAOCode nvarchar(20) NULL,PAORegNo nvarchar(20) NULL,DDOCode nvarchar(20) NULL,DDORegNo nvarchar(20) NULL,AIN nvarchar(20) NULL,MinistryState nvarchar(150) NULL,MinistryName nvarchar(200) NULL,MinistryOtherName nvarchar(75) NULL,PRName nvarchar(100) NULL,PRPAN nvarchar(20) NULL,PRDesignation nvarchar(75) NULL,PRFlat nvarchar(50) NULL,PRPremises nvarchar(50) NULL,PRRoad nvarchar(50) NULL,PRArea nvarchar(50) NULL,PRCity nvarchar(50) NULL,PRState nvarchar(50) NULL,PRPIN nvarchar(50) NULL,PRChangeINAddress nvarchar(50) NULL,PRSTD1 nvarchar(20) NULL,PRPhone1 nvarchar(50) NULL,PRSTD2 nvarchar(20) NULL,PRPhone2 nvarchar(50) NULL,PREmail1 nvarchar(75) NULL,PREmail2 nvarchar(75) NULL,PRMobile nvarchar(50) NULL,PreviousAckNo nvarchar(20) NULL,OriginalReceiptNo nvarchar(20) NULL,PreviousReceiptNo nvarchar(20) NULL,ConsolidateHashCode nvarchar(30) NULL)"
                RunSql(strQry)
                Exit Sub
            End If
        End If

' This is the common exit, reached after ErrHandler has shown its message.
L0:
        Exit Sub

ErrHandler:
        MsgBox("Error at frmSalaryTDSComputation : CheckTDSComputationDeductorInfoTable " & vbCrLf &
               Err.Description, MsgBoxStyle.Information)
        ' Resume L0 clears the error state and exits normally, so failures are shown to the user
        ' but are not raised to the caller.
        Resume L0
    End Sub
End Class
