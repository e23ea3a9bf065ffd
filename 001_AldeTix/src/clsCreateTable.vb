' Brings the application's database schema up to the layout the rest of the program reads, on SQL
' Server or MySQL depending on the shared blnIsMySql flag. UpdateDataBase is the entry point: it
' makes sure TDS_DatabaseVersion exists and reads its Major value. For old versions it runs the
' engine-specific create and add-column helpers, and below 6 it also rewrites state names and
' resets the version row. It then runs both add-column helpers again. Most changes are plain DDL
' that fails once its table or column exists, and the helpers run it under On Error Resume Next or
' RunSqlResumeNext so the sequence can be run again at any time. AutoIncrement, which does
' anything only on MySQL, opens the shared cnTPTDSMySql connection when needed and redefines key
' columns, including those of tables found by name pattern in information_schema.
Imports System.Data.SqlClient
Imports AldeTix.Connect
Imports Syncfusion.XlsIO
Imports System.Math
Imports System.ServiceModel.Channels
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports TPITTDSTools
Imports System.Web
Imports RestSharp
Imports Newtonsoft.Json
Imports System
Imports System.Runtime.InteropServices
Imports System.Web.UI.WebControls
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports System.Web.UI
Imports HtmlAgilityPack
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

''' <summary>
''' Has only Shared members and keeps no state of its own. Apart from cnTPTDSMySql, which
''' AutoIncrement may replace, it reads and never sets the module-level values blnIsMySql,
''' cnTPTDSMySql, strRegConnectionString and strMySQLDBname.
''' </summary>
Public Class clsCreateTable
    Public Shared Sub UpdateDataBase()
        ' Any error raised in this sub, or raised out of a called routine without its own handler
        ' (CreateDatabaseVersion, UpdateState, RunSql, Getsqlvalue, CheckTDSOptionTable), jumps to
        ' L0 and ends the sub silently. Every later step, including the version-row reset, is then
        ' skipped for this call.
        On Error GoTo L0
        ' Runs before the Major read so the table exists. On a database that already has it, the
        ' CREATE fails, and this sub depends on that failure not escaping as an error; an escaped
        ' error would go to L0 and skip everything else.
        CreateDatabaseVersion()
        Dim strSql As String
        strSql = "Select Major from tds_databaseversion"
        ' Major is stored as nvarchar text, so Val turns it into a number. For example, "6" gives
        ' 6, "6.5" gives 6.5, and an empty or non-numeric value gives 0, which sends the database
        ' through every upgrade branch below. If the query result is Nothing, ToString raises an
        ' error and the sub stops at L0.
        Dim Version As Double = Val(Getsqlvalue(strSql, Nothing).ToString())

        ' Chooses the dialect: the SQL Server helpers use bracketed T-SQL identifiers and the
        ' MySQL helpers use backticks and IF NOT EXISTS, so each pair only works against its own
        ' engine.
        If blnIsMySql = False Then
            ' The only version row this sub writes has Major 6, so a database brought up here
            ' still reads 6 on the next call and runs this block again. Each statement it reaches
            ' is either guarded by an existence check or expected to fail harmlessly when its
            ' object is already there.
            If Version < 7 Then
                CreateTableSql()
                AddColumnTable()
            End If
        Else
            ' MySQL counterpart of the block above, chosen by the same Major-below-7 test.
            If Version < 7 Then
                CreateTableMySql()  ''Lines added at 25102021
                AddColumnTableMySql()
            End If
        End If


        ' Comes after the create/add block, so tables and columns have been attempted before state
        ' names are rewritten and the version reset. For example, Major 5 runs both blocks, Major
        ' 6 runs only the block above, and Major 7 or higher skips both and reaches only the
        ' unconditional calls at the end.
        If Version < 6 Then
            ' UpdateState has no handler of its own. If it fails, control goes to L0 before the
            ' version row is rewritten, so the next call still sees the old Major and repeats this
            ' whole block.
            UpdateState()

            ' Every row is removed before the insert so the table ends with exactly one row, which
            ' is what the single-value Major read relies on. If the delete succeeds and the insert
            ' then fails, the error goes to L0 and the table is left with no row.
            strSql = "Delete from tds_databaseversion"
            RunSql(strSql)

            ' Writes Version 2, Major 6, Minor 0 as text. This sub reads back only Major, and 6 is
            ' what keeps this block from running again.
            strSql = "insert into tds_databaseversion(Version,Major,Minor) values (2,6,0)"
            RunSql(strSql)

            ' Called only on this below-6 path and only after the new version row is in place, so
            ' it is skipped on every later call.
            CheckTDSOptionTable()
        End If

        ' Both column helpers run on every call, whatever the engine or version. The statements
        ' written for the other engine fail on syntax and are passed over inside that helper's own
        ' On Error Resume Next. On SQL Server below version 7, AddColumnTable therefore runs twice
        ' in one call.
        AddColumnTable()   ''Lines added at 17092020
        AddColumnTableMySql()
        ' The normal path and the error path both end with nothing returned, so a caller cannot
        ' tell whether the upgrade finished.
        Exit Sub
L0:
    End Sub

    ''' <summary>
    ''' Rewrites two exact State values in TDS_AssesseeInfo to all capitals. Each WHERE compares
    ''' against a mixed-case literal, so whether it also matches rows already in capitals depends on
    ''' the column collation. On a case-insensitive collation those rows are rewritten to the same
    ''' text. With no handler here, a failure goes to the caller's handler.
    ''' </summary>
    Public Shared Sub UpdateState()
        Dim strSql As String
        strSql = "Update TDS_AssesseeInfo set State='ANDAMAN AND NICOBAR ISLANDS' Where State='AndAMAN AND NICOBAR ISLANDS'"
        RunSql(strSql)

        strSql = "Update TDS_AssesseeInfo set State='ANDHRA PRADESH' Where State='AndHRA PRADESH'"
        RunSql(strSql)

    End Sub
    ''' <summary>
    ''' Adds SQL Server columns with T-SQL ALTER TABLE ... ADD, relying on On Error Resume Next to
    ''' move past statements whose columns already exist. Each statement is atomic: when any column
    ''' in a multi-column statement already exists, the whole statement fails and none of its
    ''' columns is added. A new column therefore needs its own statement rather than being appended
    ''' to an existing group.
    ''' </summary>
    Public Shared Sub AddColumnTable()
        ''Lines modified at 23112023
        ''lines modified at 15072023
        ''Lines modified at 13062023
        On Error Resume Next
        Dim strSql As String = ""
        ' Worked case: if ConspStatus already exists but AvailAmt does not, this statement fails
        ' as a whole and AvailAmt is not added by it.
        strSql = "Alter Table [TDS_Challan] Add [ConspStatus] [nvarchar](max) NULL, [ClaimedAmt] [nvarchar](200) NULL, [ExcAmount][nvarchar](200) NULL, [AvailAmt][nvarchar](200) NULL"
        RunSqlResumeNext(strSql)
        ' Like the ConspStatus group above, these three TDS_Challan columns succeed or fail
        ' together.
        strSql = "Alter Table [TDS_Challan] Add [TokenAckNo] [nvarchar](200) NULL, [Challanstatus] [nvarchar](max) NULL, [FormType][nvarchar](200) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_DeducteeDetails] Add [PANAsperName] nvarchar(max) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_Challan] Add [Assessee_Name] [nvarchar](200) NULL, [File_No] [nvarchar](50) NULL"
        RunSqlResumeNext(strSql)
        ' PANVerifyDate is stored as text, not a date type, so anything that sorts or compares it
        ' works on strings.
        strSql = "Alter Table [TDS_DeducteeDetails] Add PANVerifyDate nvarchar(100) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_DeducteeDetails] Add [InoperativePAN] tinyint null"
        RunSqlResumeNext(strSql)
        ' ReceiptCopy is varbinary(max), so it holds raw bytes; ReceiptStatus is limited to 10
        ' characters.
        strSql = "Alter Table [TDS_ReturnDetails] Add [ReceiptCopy] [varbinary](max) NULL,[ReceiptStatus] [nvarchar](10) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_ReturnDetails] Add [TRACESReturnStatus] [nvarchar](max) NULL,[TRACESStatusAsOn] [nvarchar](20) NULL,[TRACESRemarks] [nvarchar](max) NULL "
        RunSqlResumeNext(strSql)
        ' Four columns in one statement: AssesseeNo1 and AssesseeNo2 are bigint and the other two
        ' are nvarchar(50). If any of the four already exists, none of the four is added by this
        ' statement.
        strSql = "Alter Table [TDS_AssesseeInfo] Add AssesseeNo1 bigint null,AssesseeNo2 bigint null,TaxPayerID [nvarchar](50) NULL,TaxPayerPassword [nvarchar](50) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_AssesseeInfo] Add MarkSMS tinyint null"
        RunSqlResumeNext(strSql)
        ' TToken, TVTo, TTToken, TTVTo and TAD each get a separate statement, so each is added
        ' independently of the others.
        strSql = "Alter Table [TDS_AssesseeInfo] Add TToken [nvarchar](max) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_AssesseeInfo] Add TVTo [nvarchar](max) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_AssesseeInfo] Add TTToken [nvarchar](max) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_AssesseeInfo] Add TTVTo [nvarchar](max) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_AssesseeInfo] Add TAD [nvarchar](max) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_AssesseeInfo] Add DeductorEfilingOtherFormPassword [nvarchar](50) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_AssesseeInfo] Add HideFlag tinyint null"
        RunSqlResumeNext(strSql)
        ' HideFlag is added to TDS_DeducteeDetails here and separately to TDS_AssesseeInfo above;
        ' the two statements don't depend on each other.
        strSql = "Alter Table [TDS_DeducteeDetails] Add HideFlag tinyint null"
        RunSqlResumeNext(strSql)
        ' EmailID, TIN and ContactNo are added together, so an existing one among them blocks the
        ' other two.
        strSql = "Alter Table [TDS_DeducteeDetails] Add [EmailID]  [nvarchar](75) NULL,[TIN]  [nvarchar](50) NULL,[ContactNo]  [nvarchar](50) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table [TDS_DeducteeDetails] Add [DeducteeType]  [nvarchar](75) NULL,[DeducteeState]  [nvarchar](max) NULL"
        RunSqlResumeNext(strSql)

        ' GSTIN is limited to 15 characters; longer values would be rejected or truncated by SQL
        ' Server depending on session settings.
        strSql = "Alter Table [TDS_AssesseeInfo] Add GSTIN [nvarchar](15) NULL"
        RunSqlResumeNext(strSql)

        ' CREATE TABLE fails once RegisterUser exists, so it is attempted, and passed over, on
        ' every call of this helper. The table gets no primary key and Id is nullable, so
        ' duplicate or missing Ids are not prevented by the schema.
        strSql = "CREATE TABLE [dbo].[RegisterUser]([Id] [bigint] NULL,[RegisterEmail] [nvarchar](max) NULL,[RegisterMobile] [nvarchar](50) NULL,[CompanyName] [nvarchar](max) NULL) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        RunSqlResumeNext(strSql)

    End Sub
    ''' <summary>
    ''' MySQL counterpart of AddColumnTable, using ADD COLUMN and MODIFY COLUMN with backtick names.
    ''' The sub's On Error Resume Next lets each statement run whatever happened to the one before.
    ''' Statement order matters because MODIFY works only on a column that already exists.
    ''' </summary>
    Public Shared Sub AddColumnTableMySql()
        ''Lines modified at 14032026
        On Error Resume Next
        Dim strSql As String = ""
        ' TTToken and TTVTo are added directly at VARCHAR(5000). On a table that already has them,
        ' these statements fail on the duplicate name and the existing definitions are left as
        ' they are.
        strSql = "Alter Table TDS_AssesseeInfo ADD COLUMN `TTToken` VARCHAR(5000) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table TDS_AssesseeInfo ADD COLUMN `TTVTo` VARCHAR(5000) NULL"
        RunSqlResumeNext(strSql)
        ' MODIFY replaces the column's whole definition and needs TToken to exist. On a table
        ' without it, this fails and the ADD further down creates TToken at 500, so the 5000 width
        ' arrives only on a later call.
        strSql = "ALTER TABLE TDS_AssesseeInfo MODIFY COLUMN `TToken` VARCHAR(5000) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table TDS_AssesseeInfo MODIFY COLUMN `TVTo` VARCHAR(5000) NULL"
        RunSqlResumeNext(strSql)

        ' In MySQL, nvarchar is the national varchar type, a VARCHAR with the server's national
        ' (UTF-8) character set, not an unbounded type; the number in brackets is the character
        ' limit.
        strSql = "Alter Table TDS_DeducteeDetails Add Column `PANAsPerName` nvarchar(200) NULL"
        RunSqlResumeNext(strSql)
        ' On a table where TToken exists, for example one already widened by the MODIFY above,
        ' this ADD fails on the duplicate name and the wider definition stays. Where it does not
        ' exist, this creates it at 500.
        strSql = "Alter Table TDS_AssesseeInfo Add Column `TToken` nvarchar(500) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table TDS_AssesseeInfo Add Column `TVTo` nvarchar(500) NULL"
        RunSqlResumeNext(strSql)
        ' TAD is added only here for MySQL and is not widened by any MODIFY in this sub, so it
        ' stays at 500.
        strSql = "Alter Table TDS_AssesseeInfo Add Column `TAD` nvarchar(500) NULL"
        RunSqlResumeNext(strSql)
        ' Two ADD COLUMN clauses in one ALTER: MySQL rejects the whole statement if either column
        ' already exists, so neither is added in that case.
        strSql = "Alter Table TDS_Challan Add Column `Assessee_Name` nvarchar(200) NULL,Add Column `File_No` nvarchar(50) NULL"
        RunSqlResumeNext(strSql)
        ' Written as tds_DeducteeDetails, this resolves to the same table as TDS_DeducteeDetails
        ' only where the MySQL server compares table names case-insensitively.
        strSql = "Alter Table tds_DeducteeDetails Add Column `PANVerifyDate` NVARCHAR (100) NULL"
        RunSqlResumeNext(strSql)
        strSql = "Alter Table tds_DeducteeDetails Add Column `InoperativePAN` tinyint null"
        RunSqlResumeNext(strSql)
    End Sub
    ''' <summary>
    ''' Redefines the ID column of the given table as a non-null auto-incrementing BIGINT, in MySQL
    ''' syntax. strTable is placed into the statement text as given, so it must be a plain table
    ''' name in the current database. MySQL accepts AUTO_INCREMENT only on an indexed column, so ID
    ''' must already be a key. With no handler here, any raised error goes to the caller.
    ''' </summary>
    Public Shared Sub AddAutoIcrementinID(strTable As String)
        Dim strSql As String
        strSql = "ALTER TABLE " & strTable & " modify `ID` bigint NOT NULL AUTO_INCREMENT ;"
        RunSqlResumeNext(strSql)
    End Sub
    ''' <summary>
    ''' Makes the numeric key columns of many MySQL tables non-null AUTO_INCREMENT BIGINTs so that
    ''' inserts can omit them. It works through fixed table names first, then through tables whose
    ''' names match LIKE patterns in information_schema. It uses the shared cnTPTDSMySql directly at
    ''' first, then RunSqlResumeNext for the later statements.
    ''' </summary>
    Public Shared Sub AutoIncrement()
        ' Covers the direct ExecuteNonQuery and Fill calls below, which have no other protection:
        ' a failed ALTER moves straight on to the Dispose and the next statement.
        On Error Resume Next
        Dim strSql As String
        ' The whole body is MySQL-only; with blnIsMySql False, the sub does nothing.
        If blnIsMySql = True Then  ''Lines added
            ' A connection that is Nothing, or in any state other than Open, is replaced by a new
            ' one built from strRegConnectionString and opened here. The connection stays open in
            ' the shared field after the sub returns, for whatever code uses it next.
            If cnTPTDSMySql Is Nothing Then
                cnTPTDSMySql = New MySqlConnection(strRegConnectionString)
                ' If Open fails, On Error Resume Next carries on, and every later command and Fill
                ' on this connection fails in turn and is skipped.
                cnTPTDSMySql.Open()
            Else
                If cnTPTDSMySql.State = ConnectionState.Open Then
                Else
                    cnTPTDSMySql = New MySqlConnection(strRegConnectionString)
                    cnTPTDSMySql.Open()
                End If
            End If

            ' MODIFY replaces the full column definition, and an existing primary key on the
            ' column is kept. MySQL refuses AUTO_INCREMENT on a column that is not indexed, so on
            ' a table where AssesseeNo is not a key the statement fails and the column is
            ' unchanged.
            strSql = "ALTER TABLE tds_assesseeinfo modify `AssesseeNo` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            ' Each command is disposed and cleared before the variable is reused for the next
            ' statement, so no command object outlives its one statement.
            Dim com As New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing

            ' CHANGE COLUMN with the same old and new name redefines ChallanID exactly as MODIFY
            ' would.
            strSql = "ALTER TABLE `tds_challan` CHANGE COLUMN `ChallanID` `ChallanID` BIGINT(20) NOT NULL AUTO_INCREMENT ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            ' Repeats the AssesseeNo definition in CHANGE form; the resulting column is the same
            ' as after the MODIFY above.
            strSql = "ALTER TABLE tds_assesseeinfo CHANGE `AssesseeNo` `AssesseeNo` BIGINT(20) Not NULL AUTO_INCREMENT;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            ' Makes ChallanDate a nullable DATE with no default. Existing values are converted by
            ' MySQL; if it rejects a stored value, the statement fails and the column keeps its
            ' old type.
            strSql = "ALTER TABLE `tds_challan` CHANGE COLUMN `ChallanDate` `ChallanDate` DATE NULL DEFAULT NULL ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            ' From here the fixed-name statements all give an `Id` column the same BIGINT(20) NOT
            ' NULL AUTO_INCREMENT definition. Only the table name changes, and each table needs
            ' its Id to be a key already.
            strSql = "ALTER TABLE TDS_TRACES_Form16_Payment_Summary modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing

            com = Nothing
            strSql = "ALTER TABLE LicenseDetails modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing

            strSql = "ALTER TABLE LicenseProducts modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing

            strSql = "ALTER TABLE tds_form16a modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            strSql = "ALTER TABLE tds_form12babulkmaster modify `LinkId` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            strSql = "ALTER TABLE TDS_TDSAuthority modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            strSql = "ALTER TABLE TDS_Bank modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing

            strSql = "ALTER TABLE TDS_DSC modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing

            strSql = "ALTER TABLE TDS_Form24G modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing

            strSql = "ALTER TABLE TDS_Form24Q modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            strSql = "ALTER TABLE TDS_DeducteeDetails modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            strSql = "ALTER TABLE TDS_Form24QChallan_2016_2017_Q1 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            strSql = "ALTER TABLE TDS_Form24QTDS_2016_2017_Q1 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing

            ' Unlike the pattern queries after it, this one has no table_schema filter, so it
            ' lists matching tables from every schema the connection can see. The ALTER below uses
            ' the bare name, which resolves in the current database only. In LIKE, an underscore
            ' matches any single character. For example, 'TDS_Form24QSalary_%' also matches a name
            ' such as TDS_Form24QSalaryNew_x, because the underscore after Salary matches the N.
            strSql = "SELECT Table_name as TablesName from information_schema.tables where Table_name LIKE 'TDS_Form24QSalary_%';"
            Dim Adp As New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Dim DT As New DataTable
            ' If Fill fails, On Error Resume Next continues with DT still the new empty table, so
            ' Rows.Count is 0 and the loop from 0 to -1 never runs.
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                ' The table name from information_schema is joined into the statement unquoted, so
                ' it resolves against the connection's current database.
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                com = New MySqlCommand(strSql, cnTPTDSMySql)
                com.ExecuteNonQuery()
                com.Dispose()
                com = Nothing
            Next

            ' Restricted to the schema named by strMySQLDBname, passed as a parameter, so only
            ' this application's database is searched.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                com = New MySqlCommand(strSql, cnTPTDSMySql)
                com.ExecuteNonQuery()
                com.Dispose()
                com = Nothing
            Next

            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                com = New MySqlCommand(strSql, cnTPTDSMySql)
                com.ExecuteNonQuery()
                com.Dispose()
                com = Nothing
            Next


            ' Fixed-name tables and pattern searches alternate from here on; every matched table
            ' gets the same Id definition as the fixed ones.
            strSql = "ALTER TABLE TDS_Form26Q modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                com = New MySqlCommand(strSql, cnTPTDSMySql)
                com.ExecuteNonQuery()
                com.Dispose()
                com = Nothing
            Next

            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                com = New MySqlCommand(strSql, cnTPTDSMySql)
                com.ExecuteNonQuery()
                com.Dispose()
                com = Nothing
            Next

            ' TDS_Form27EQ gets its Id redefined here by name, and its Challan and TDS tables are
            ' found by the two pattern queries that follow.
            strSql = "ALTER TABLE TDS_Form27EQ modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing


            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form27EQChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                com = New MySqlCommand(strSql, cnTPTDSMySql)
                com.ExecuteNonQuery()
                com.Dispose()
                com = Nothing
            Next

            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form27EQTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                com = New MySqlCommand(strSql, cnTPTDSMySql)
                com.ExecuteNonQuery()
                com.Dispose()
                com = Nothing
            Next

            strSql = "ALTER TABLE TDS_Form27Q modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            com = New MySqlCommand(strSql, cnTPTDSMySql)
            com.ExecuteNonQuery()
            com.Dispose()
            com = Nothing

            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form27QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                com = New MySqlCommand(strSql, cnTPTDSMySql)
                com.ExecuteNonQuery()
                com.Dispose()
                com = Nothing
            Next

            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form27QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                com = New MySqlCommand(strSql, cnTPTDSMySql)
                com.ExecuteNonQuery()
                com.Dispose()
                com = Nothing
            Next

            ' For each pattern, a matching table count of zero leaves the loop body unrun, so
            ' nothing happens for a database without such tables.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_ChapVIDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                com = New MySqlCommand(strSql, cnTPTDSMySql)
                com.ExecuteNonQuery()
                com.Dispose()
                com = Nothing
            Next


            ' From here each statement goes through RunSqlResumeNext instead of a command on
            ' cnTPTDSMySql, so the connection that carries them is whatever that helper uses.
            ' Re-applying the same Id definition to a table already altered above leaves the
            ' column definition the same.
            strSql = "ALTER TABLE TDS_CustomizeSection modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TracesForm16PaymentSummary modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_ReturnDetails modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form24Q modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form24G modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_FormNo35 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_DSC modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Margin modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_UserLevel modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_UserGroup modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form60New modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE LicenseProducts modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE LicenseDetails modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form3CBQualification modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_TDSAuthority modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form15CBNew modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form60New modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            ' No space is needed between modify and the backticked name; MySQL treats the backtick
            ' as the start of the identifier.
            strSql = "ALTER TABLE TDS_Challan modify`ChallanID` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form27C modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Bank modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form27Q modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_AccountantMaster modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form27QTDSDetailsNew modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form3CAQualification modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form15GSupMain modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_FormLoginDetails modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_DeducteeDetails modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form11FirmRegTable modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form10BAnnIII modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_ChallanBankMaster modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form27EQ modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form15G15HAuthorizePerson modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_UserManagement modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form12BABulkMaster modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            ' TDS_ComputationChallan keys on ChallanID rather than Id, so it uses CHANGE COLUMN
            ' with the same name on both sides, like tds_challan above.
            strSql = "ALTER TABLE TDS_ComputationChallan CHANGE COLUMN `ChallanID` `ChallanID` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_TRACES_Form16_Payment_Summary modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form15GSupIncomeDetail modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form15GSupBasicDetail modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form26ADetail1 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form26ADetails2 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form26ADetails3 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form26ADetails4 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form11ADetail1 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE Form11ADetail2 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form26Q modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form35sprTaxPayment10 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form24QSalary modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form35sprGroundAppeal modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form35sprTaxPayment16 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_Form12BABulkDetails modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE AIR_Form61A_StatementDetails modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_ShortDeductionRegister modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            ' Same AssesseeNo definition as applied directly at the start of this branch, now sent
            ' through RunSqlResumeNext.
            strSql = "Alter table TDS_AssesseeInfo modify `AssesseeNo` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)
            strSql = "ALTER TABLE TDS_Form35sprTaxPayment9 modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            strSql = "ALTER TABLE TDS_DeductionDetails modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
            RunSqlResumeNext(strSql)

            ' Two underscores need at least two characters after FinancialTransactions. For
            ' example, ..._FinancialTransactions_1 matches here, while a name with only one
            ' character after it matches just the single-underscore pattern used later.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartB_FinancialTransactions__%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartB_ReportDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartC_AccountDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            ' From here, pattern loops also pass each ALTER to RunSqlResumeNext, so a failed Fill
            ' still leaves an empty DT and skips the loop.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_NonSalaryTDSTransaction_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QSalaryNew_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next


            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartC_PersonDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_UnderSection10Details_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            ' Part D tables come in person and transaction sets; each set is matched by its own
            ' prefix.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartD_PersonDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_ChapVIDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartD_TransactionDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_DetailsOfLandLordAndLender_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_NonSalaryTCSTransaction_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_SalaryTDSTransaction_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next

            ' Matches the ...New_ annual salary tables by prefix. With the single-character
            ' underscore, any one character may stand in the position of that underscore.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_AnnualSalaryTDSTransactionNew_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_ComputationChapVIDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            ' Without an underscore before the %, this pattern also matches a table named exactly
            ' TDS_Form24QChallan and any name that simply begins with it.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QChallan%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_ComputationUnderSection10Details_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            ' As with the Challan pattern above, the missing underscore makes TDS_Form24QTDS
            ' itself and any longer name match.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QTDS%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QSalary_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_DeductionDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QSalaryNew_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_UnderSection10Details_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_ChapVIDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_DetailsOfLandLordAndLender_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            ' The single-underscore form of the FinancialTransactions pattern: one character after
            ' the prefix is enough, so this picks up every table the double-underscore query
            ' found, plus those with exactly one trailing character.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartB_FinancialTransactions_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartB_ReportDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartC_AccountDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartC_PersonDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartD_PersonDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form61A_PartD_TransactionDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QSalaryNew_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            ' Non-resident transaction tables appear only in this pattern, so this is the only
            ' place their Id columns are redefined.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_NonResidentTDSTransaction_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next

            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_UnderSection10Details_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_ChapVIDetails_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_NonSalaryTDSTransaction_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_DetailsOfLandLordAndLender_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_NonSalaryTDSTransaction_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form24QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            ' No underscore before %, so TDS_Form26QChallan itself matches, along with every
            ' suffixed table the ..._% form matches.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QChallan%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            ' Same widening as above for the TDS_Form26QTDS prefix.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QTDS%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next

            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form27QChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next

            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form26QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form27EQChallan_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form27QTDS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            ' TCS tables under the Form27EQ prefix are found here; the TDS pattern earlier does
            ' not match them, since TDS and TCS differ in their last letter.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form27EQTCS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_Form27EQTCS_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'TDS_SalaryTDSTransaction_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
            ' Different prefix spelling from the AIR_Form61A_ patterns above (Form_61A), so these
            ' tables are matched only by this query.
            strSql = "SELECT Table_name as TablesName from information_schema.tables Where table_schema = @DBName AND Table_name LIKE 'AIR_Form_61A_Trans_Detail_%';"
            Adp = New MySqlDataAdapter(strSql, cnTPTDSMySql)
            Adp.SelectCommand.Parameters.AddWithValue("@DBName", strMySQLDBname)
            DT = New DataTable
            Adp.Fill(DT)
            For i As Long = 0 To DT.Rows.Count - 1
                strSql = "ALTER TABLE " + DT.Rows(i)("TablesName") + " modify `Id` BIGINT(20) NOT NULL AUTO_INCREMENT  ;"
                RunSqlResumeNext(strSql)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Creates the one-row version table read by UpdateDataBase. All three columns are text and NOT
    ''' NULL, so a version must be written with every part present. Neither form checks for an
    ''' existing table, so every call after the first fails on the CREATE, and UpdateDataBase needs
    ''' that failure not to escape as an error.
    ''' </summary>
    Public Shared Sub CreateDatabaseVersion()
        Dim strSql As String
        If blnIsMySql = False Then
            strSql = "CREATE TABLE [dbo].[TDS_DatabaseVersion]([Version] [nvarchar](10) NOT NULL,[Major] [nvarchar](10) NOT NULL,[Minor] [nvarchar](10) NOT NULL)"
            RunSqlResumeNext(strSql)
        Else
            ' MySQL form without IF NOT EXISTS, so it fails in the same way as the SQL Server form
            ' once the table exists.
            strSql = "CREATE TABLE TDS_DatabaseVersion(Version nvarchar(10) NOT NULL,Major nvarchar(10) NOT NULL,Minor nvarchar(10) NOT NULL)"
            RunSqlResumeNext(strSql)
        End If
    End Sub


    ''' <summary>
    ''' Creates SQL Server tables. Only TDS_DSC is checked for existence first; the rest are plain
    ''' CREATE TABLE statements that fail once their table exists and are passed over under On Error
    ''' Resume Next.
    ''' </summary>
    Public Shared Sub CreateTableSql()
        ''Lines modified at 25122024
        On Error Resume Next

        Dim oGWDR As SqlDataReader
        DataGateway.CheckDatabaseConnection()
        Dim strTable As String
        Dim strSql As String

        strTable = "TDS_DSC"
        ' The lookup in sys.Tables matches the name in any schema, so a TDS_DSC outside dbo also
        ' counts as present and stops the CREATE below.
        strSql = "Select * from sys.Tables where name ='" & strTable & "'"
        oGWDR = GetReader(strSql)
        ' The reader is closed on both branches before any further command runs. If GetReader
        ' shares its connection with RunSqlResumeNext, an open reader would otherwise block that
        ' command.
        If oGWDR.HasRows = True Then
            oGWDR.Close()
        Else
            oGWDR.Close()
            ' ID is an IDENTITY starting at 1 and stepping by 1, with a clustered primary key
            ' named PK_TDS_DSC. In the MySQL form, AUTO_INCREMENT gives the same effect.
            strSql = "CREATE TABLE [dbo].[" & strTable & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[UserIDForDSC] [nvarchar](max) NULL,[NameOfDSCHolder] [nvarchar](max) NULL,[DesinationOfDSCHolder] [nvarchar](50) NULL,[DSCSerialNo] [nvarchar](50) NULL,[NameOfAuthorisedSignatory] [nvarchar](max) NULL,[NameOfDSCIssuingAuthority] [nvarchar](max) NULL,[DesignationOfAuthorisedSignatory] [nvarchar](50) NULL,[ClassOfDSC] [nvarchar](50) NULL,[ContactNo] [nvarchar](50) NULL,[AssesseeEmailID] [nvarchar](max) NULL,CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED ([ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSqlResumeNext(strSql)
        End If

        ' No existence check: on an existing database this CREATE fails and execution moves on to
        ' LicenseProducts.
        strSql = "CREATE TABLE [dbo].[LicenseDetails]([ID] [bigint] IDENTITY(1,1) NOT NULL,[TPCRN] [nvarchar](50) NULL,[Location] [nvarchar](50) NULL,[SiteKey] [nvarchar](100) NULL," & _
        "[SurrenderDate] [nvarchar](22) NULL,[ActivationCycleNo] [nvarchar](10) NULL,[ProfileUpdated] [tinyint] NULL,[LBStatus] [tinyint] NULL,CONSTRAINT [PK_LicenseDetails] PRIMARY KEY CLUSTERED " & _
        "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS " & _
        " = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        RunSqlResumeNext(strSql)

        strSql = "CREATE TABLE [dbo].[LicenseProducts]([ID] [bigint] IDENTITY(1,1) NOT NULL,[TPCRN] [nvarchar](50) NULL,[Location] [nvarchar](50) NULL,[ProductName] [nvarchar](50) NULL," & _
                 "[PCName] [nvarchar](50) NULL,[UnlimitedClientFlag] [nvarchar](50) NULL,CONSTRAINT [PK_LicenseProducts] PRIMARY KEY CLUSTERED " & _
                 "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS " & _
                 " = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        RunSqlResumeNext(strSql)
        ' TDS_RequestDetails has no key, and every request field is nvarchar(50) text, dates
        ' included, so nothing in the schema prevents duplicate rows.
        strSql = "CREATE TABLE [dbo].[TDS_RequestDetails](" & _
      "[AssesseeNo] [bigint] NULL," & _
      "[TAN] [nvarchar](50) NULL," & _
      "[ReqDate] [nvarchar](50) NULL," & _
      "[ReqNo] [nvarchar](50) NULL," & _
      "[ReqFY] [nvarchar](50) NULL," & _
      "[ReqQuarter] [nvarchar](50) NULL," & _
      "[ReqForm] [nvarchar](50) NULL," & _
      "[ReqFileProcess] [nvarchar](50) NULL," & _
      "[ReqStatus] [nvarchar](50) NULL" & _
      ") ON [PRIMARY]"
        RunSqlResumeNext(strSql)

        ' Created without a [dbo] prefix, so it goes into the default schema of the connecting
        ' login. The license and password values are nvarchar(max).
        strSql = "CREATE TABLE [RegistrationDetails]([UserID] [nvarchar](max) NULL,[Location] [nvarchar](max) NULL,[TPCRN] [nvarchar](max) NULL,[Password] [nvarchar](max) NULL," & _
        "[LicenseComputerName] [nvarchar](max) NULL,[SiteKeyComputerName] [nvarchar](max) NULL,[SiteKey] [nvarchar](max) NULL,[LicenseKey] [nvarchar](max) NULL,[BlockLicense] [tinyint] NULL,[IsMultiuser] [tinyint] NULL)"
        RunSqlResumeNext(strSql)

    End Sub



    ''' <summary>
    ''' Creates the MySQL tables with CREATE TABLE IF NOT EXISTS, so an existing table is neither an
    ''' error nor changed. Columns missing from an older existing table are left to
    ''' AddColumnTableMySql.
    ''' </summary>
    Public Shared Sub CreateTableMySql()
        ''Lines modified at 14032026
        ''Lines added at 25102021
        On Error Resume Next
        Dim strSql As String = ""
        ' MySQL has no nvarchar(max), so the unbounded SQL Server columns of TDS_DSC get fixed
        ' limits of 500 here; values longer than that won't fit.
        strSql = "CREATE TABLE If Not EXISTS TDS_DSC( ID bigint Not NULL AUTO_INCREMENT, AssesseeNo bigint NULL, UserIDForDSC nvarchar(500) NULL, NameOfDSCHolder nvarchar(500) NULL,DesinationOfDSCHolder nvarchar(50) NULL, DSCSerialNo nvarchar(50) NULL, NameOfAuthorisedSignatory nvarchar(500) NULL, NameOfDSCIssuingAuthority nvarchar(500) NULL, DesignationOfAuthorisedSignatory nvarchar(50) NULL, ClassOfDSC nvarchar(50) NULL,  ContactNo nvarchar(50) NULL,  AssesseeEmailID nvarchar(500) NULL , PRIMARY KEY (`ID`));"
        RunSqlResumeNext(strSql)

        strSql = "CREATE TABLE  IF NOT EXISTS TDS_Form24GDetails(AssesseeNo bigint NULL,FY nvarchar(10) NULL,MonthName nvarchar(50) NULL,SrNo bigint NULL,NatureOfDeduction nvarchar(350) NULL,DDOMapping nvarchar(350) NULL,DDORegNo nvarchar(350) NULL,DDOCode nvarchar(350) NULL,TANOFDDO nvarchar(350) NULL,NameOfDDO nvarchar(350) NULL,Address1 nvarchar(350) NULL,Address2 nvarchar(350) NULL,Address3 nvarchar(350) NULL,Address4 nvarchar(350) NULL,City nvarchar(350) NULL,DDOState nvarchar(350) NULL,PinCode nvarchar(10) NULL,Email nvarchar(350) NULL,TaxDeducted Double NULL,TANFlag nvarchar(10) NULL,TDSRemitted Double NULL)"
        ' Runs through RunSql rather than RunSqlResumeNext. IF NOT EXISTS already keeps an
        ' existing table from being an error, and any other error RunSql raises is passed over by
        ' this sub's On Error Resume Next.
        RunSql(strSql)
        ' Each revisable value has a Last... column beside its current one, and the two amounts
        ' also have ...Change columns. The amounts are MySQL DOUBLE, a binary floating-point type.
        strSql = "CREATE TABLE  IF NOT EXISTS TDS_Form24GRevised(AssesseeNo bigint NULL,FY nvarchar(10) NULL,MonthName nvarchar(50) NULL,SrNo bigint NULL,RevisionMode nvarchar(350) NULL,LastTANOFDDO nvarchar(350) NULL,TANOFDDO nvarchar(50) NULL,NameOfDDO nvarchar(350) NULL,LastDDORegNo nvarchar(350) NULL,DDORegNo nvarchar(350) NULL,LastDDOCode nvarchar(350) NULL,DDOCode nvarchar(350) NULL,LastNatureOfDeduction nvarchar(350) NULL,NatureOfDeduction nvarchar(350) NULL,DDOMapping nvarchar(350) NULL,Address1 nvarchar(350) NULL,Address2 nvarchar(350) NULL,Address3 nvarchar(350) NULL,Address4 nvarchar(350) NULL,City nvarchar(350) NULL,DDOState nvarchar(350) NULL,PinCode nvarchar(10) NULL,Email nvarchar(350) NULL,LastTaxDeducted Double NULL,TaxDeducted Double NULL,TaxDeductedChange Double NULL,LastTDSRemitted Double NULL,TDSRemitted Double NULL,PANFlag nvarchar(10) NULL,TDSRemittedChange Double NULL)"
        RunSql(strSql)
        ' MySQL form of RegistrationDetails with bounded lengths: 200 for most fields and 1000 for
        ' the two key fields. In tinyint(3), the 3 is only a display width, not a range limit.
        strSql = "CREATE TABLE IF NOT EXISTS RegistrationDetails(UserID nvarchar(200) NULL,Location nvarchar(200) NULL,TPCRN nvarchar(200) NULL,Password nvarchar(200) NULL,LicenseComputerName nvarchar(200) NULL,SiteKeyComputerName nvarchar(200) NULL,SiteKey nvarchar(1000) NULL,LicenseKey nvarchar(1000) NULL,BlockLicense tinyint(3) NULL,IsMultiuser tinyint(3) NULL)"
        RunSql(strSql)
    End Sub


End Class
