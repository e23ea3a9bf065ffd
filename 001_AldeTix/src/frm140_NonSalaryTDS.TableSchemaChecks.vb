' Makes sure the tables behind the non-salary TDS form exist and carry the columns the form reads
' and writes, on either SQL Server or MySQL. All three routines take the same path: confirm the
' connection, build the table name, ask the engine's catalogue whether that table is present, and
' then either add the later columns to an existing table or create the whole table from scratch.
' The shared flag blnIsMySql chooses the SQL dialect, and strMySQLDBname limits the MySQL lookup
' to one schema. The transaction table is split by tax year through strTaxYear, while the challan
' and deductor-info tables have fixed names shared across years.
#Region "Imports"
Imports FarPoint.Excel
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports Newtonsoft.Json.Linq
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports RestSharp
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports Syncfusion.XlsIO
Imports SHDocVw
Imports VB = Microsoft.VisualBasic
Imports System.Web
Imports mshtml

#End Region

Partial Public Class frm140_NonSalaryTDS

    Inherits System.Windows.Forms.Form

#Region "Check and Create neccessary table for this form"
    'Non Salary
    Public Sub CheckTDSNonSalaryTDSTransactionTable(Optional strTabName As String = "")
        CheckDatabaseConnection() 'Check SQL and MySql connection is open.

        Dim strTDSTable As String
        ' The tax year is part of the name, so each year gets its own transaction table. For
        ' example, if strTaxYear holds "ABC", the table is TDSForm140_NonSalaryTDSTransaction_ABC,
        ' and every statement below acts on that table alone.
        Dim TDSTable As String = "TDSForm140_NonSalaryTDSTransaction_" & strTaxYear

        ' The two branches hold the same logical layout written in each engine's dialect:
        ' bracketed names and float on SQL Server, plain or back-quoted names and Double on MySQL.
        If blnIsMySql = False Then
            ' sys.Tables lists user tables in the current database whatever their schema, so any
            ' returned row counts as "table exists".
            strTDSTable = "Select * from sys.Tables where name ='" & TDSTable & "'"
            Dim dr As SqlClient.SqlDataReader = GetReader(strTDSTable)
            ' The reader is closed on both branches before any further statement runs. An open
            ' SqlDataReader blocks other commands on its connection unless multiple active result
            ' sets are enabled.
            If dr.HasRows = True Then
                dr.Close()
                ' Existing tables get only the columns listed here: Surcharge, EduCess and
                ' TDSYesNo. Adding a column that is already there makes SQL Server raise an error,
                ' and these three adds run as separate statements.
                strTDSTable = "Alter Table [" & TDSTable & "] Add Surcharge [float] NULL"
                RunSqlResumeNext(strTDSTable)
                strTDSTable = "Alter Table [" & TDSTable & "] Add EduCess [float] NULL"
                RunSqlResumeNext(strTDSTable)
                strTDSTable = "Alter Table [" & TDSTable & "] Add [TDSYesNo] nvarchar(50) NULL"
                RunSqlResumeNext(strTDSTable)
            Else
                dr.Close()
                ' The full create already includes Surcharge, EduCess and TDSYesNo, so a fresh
                ' table and an upgraded table end with the same columns for those fields. Any new
                ' column has to go both here and in the Alter list above.
                strTDSTable = "CREATE TABLE [dbo].[" & TDSTable & "](" & _
                            "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                            "[AssesseeNo] [bigint] NULL," & _
                            "[Quarter] [nvarchar](10) NULL," & _
                            "[ReturnType] [nvarchar](10) NULL," & _
                            "[UpdationMode] [nvarchar](10) NULL," & _
                            "[DeducteeName] [nvarchar](150) NULL," & _
                            "[PAN] [nvarchar](50) NULL," & _
                            "[PaymentDate] [nvarchar](20) NULL," & _
                            "[DeductionDate] [nvarchar](20) NULL," & _
                            "[TDSSection] [nvarchar](10) NULL," & _
                            "[Rate] [nvarchar](10) NULL," & _
                            "[ManualRate] [nvarchar](10) NULL," & _
                            "[AmountPaid] [float] NULL," & _
                            "[TDS] [float] NULL," & _
                            "[Surcharge] [float] NULL," & _
                            "[EduCess] [float] NULL," & _
                            "[TotalTDS] [float] NULL," & _
                            "[AmtAfterTDS] [float] NULL," & _
                            "[ReasonForDeduction] [nvarchar](10) NULL," & _
                            "[CertNo] [nvarchar](20) NULL," & _
                            "[ChallanStatus] [nvarchar](20) NULL," & _
                            "[TagedChallanID] [bigint] NULL," & _
                            "[DeducteeCode] [nvarchar](10) NULL," & _
                            "[NatureOfPayment] [nvarchar](500) NULL," & _
                            "[DeducteeStatus] [nvarchar](30) NULL," & _
                            "[ResStatus] [nvarchar](20) NULL," & _
                            "[DeducteeRecNo] [nvarchar](20) NULL," & _
                            "[PANFlag] [nvarchar](5) NULL," & _
                            "[Pancounter] [nvarchar](5) NULL," & _
                            "[ReturnSecCode] [nvarchar](50) NULL," & _
                            "[Branch] [nvarchar](50) NULL," & _
                            "[AmtSec194N] [float] NULL," & _
                            "[AmtSec194NF20L] [float] NULL," & _
                            "[UIDNo] [nvarchar](max) NULL," & _
                            "[TDSYesNo] [nvarchar](50) NULL," & _
                            "CONSTRAINT [PK_" & TDSTable & "] PRIMARY KEY CLUSTERED " & _
                            "([ID] ASC  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF," &
                            " ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                            ") ON [PRIMARY]"
                ' The constraint name is built from the table name, so each per-year table gets
                ' its own primary key name. SQL Server needs constraint names to be unique within
                ' a schema, so a fixed name would clash from the second year onward.
                RunSqlResumeNext(strTDSTable)
            End If
        Else
            ' On MySQL the lookup goes through information_schema, filtered by both the configured
            ' schema name and the table name. Getsqlvalue returns the matching name as text, or
            ' nothing or empty when no row matches.
            strTDSTable = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & TDSTable & "' "
            Dim objTableName As String = Getsqlvalue(strTDSTable, Nothing)
            ' Both a Nothing result and an empty string count as "table missing" and lead to the
            ' create branch.
            If objTableName IsNot Nothing AndAlso objTableName.ToString() <> "" Then
                ' From this point, a runtime error raised in this procedure goes on at the next
                ' statement. A duplicate-column failure on one ALTER therefore does not stop the
                ' remaining ones.
                On Error Resume Next
                strTDSTable = "Alter Table " & TDSTable & " Add COLUMN Surcharge Double NULL"
                RunSqlResumeNext(strTDSTable)
                strTDSTable = "Alter Table " & TDSTable & " Add COLUMN EduCess Double NULL"
                RunSqlResumeNext(strTDSTable)
                strTDSTable = "Alter Table " & TDSTable & " Add COLUMN TDSYesNo nvarchar(50) NULL"
                RunSqlResumeNext(strTDSTable)
            Else
                ' IF NOT EXISTS makes the create a no-op if the table appeared after the lookup.
                ' UIDNo is nvarchar(500) here, where the SQL Server create uses nvarchar(max),
                ' because MySQL has no max length keyword.
                strTDSTable = "CREATE TABLE  IF NOT EXISTS `" & TDSTable & "`(" & _
                            "ID bigint NOT NULL AUTO_INCREMENT," & _
                            "AssesseeNo bigint NULL," & _
                            "Quarter nvarchar(10) NULL," & _
                            "ReturnType nvarchar(10) NULL," & _
                            "UpdationMode nvarchar(10) NULL," & _
                            "DeducteeName nvarchar(150) NULL," & _
                            "PAN nvarchar(50) NULL," & _
                            "PaymentDate nvarchar(20) NULL," & _
                            "DeductionDate nvarchar(20) NULL," & _
                            "TDSSection nvarchar(10) NULL," & _
                            "Rate nvarchar(10) NULL," & _
                            "ManualRate nvarchar(10) NULL," & _
                            "AmountPaid Double NULL," & _
                            "TDS Double NULL," & _
                            "Surcharge Double NULL," & _
                            "EduCess Double NULL," & _
                            "TotalTDS Double NULL," & _
                            "AmtAfterTDS Double NULL," & _
                            "ReasonForDeduction nvarchar(10) NULL," & _
                            "CertNo nvarchar(20) NULL," & _
                            "ChallanStatus nvarchar(20) NULL," & _
                            "TagedChallanID bigint NULL," & _
                            "DeducteeCode nvarchar(10) NULL," & _
                            "NatureOfPayment nvarchar(500) NULL," & _
                            "DeducteeStatus nvarchar(30) NULL," & _
                            "ResStatus nvarchar(20) NULL," & _
                            "DeducteeRecNo nvarchar(20) NULL," & _
                            "PANFlag nvarchar(5) NULL," & _
                            "Pancounter nvarchar(5) NULL," & _
                            "ReturnSecCode nvarchar(50) NULL," & _
                            "Branch nvarchar(50) NULL," & _
                            "AmtSec194N Double NULL," & _
                            "AmtSec194NF20L Double NULL," & _
                            "UIDNo nvarchar(500) NULL," & _
                            "TDSYesNo nvarchar(50) NULL," & _
                            "PRIMARY KEY (`ID`)" & _
                            ");"
                ' MySQL requires an AUTO_INCREMENT column to be part of a key, so the PRIMARY KEY
                ' on ID in the statement above is needed for the create to succeed.
                RunSqlResumeNext(strTDSTable)
            End If
        End If
' Normal exit point. Control reaches the ErrLine label only through an error jump.
EndLine:
        Exit Sub
' Unlike the two routines below, this handler returns without showing any message.
ErrLine:
        Resume EndLine
    End Sub


    ''' <summary>
    ''' Keeps the shared TDS_ComputationChallan table, which holds challan and deposit details, in
    ''' step with the form. Its name has no year part, so a single table serves every tax year.
    ''' </summary>
    Private Sub CheckTDSComputationChallanTable()
        CheckDatabaseConnection() 'Check SQL and MySql connection is open.

        Dim strTDSTable As String
        Dim TDSTable As String = "TDS_ComputationChallan"

        If blnIsMySql = False Then
            ' Same existence test as the transaction table: any row in sys.Tables with this name
            ' means the table is already there.
            strTDSTable = "Select * from sys.Tables where name ='" & TDSTable & "'"
            Dim dr As SqlClient.SqlDataReader = GetReader(strTDSTable)
            If dr.HasRows = True Then
                dr.Close()
                ' Error resumption is switched on only after the reader is closed. The two
                ' statements that follow can then fail (for example, FormType already present)
                ' without skipping each other.
                On Error Resume Next
                strTDSTable = "Alter Table [" & TDSTable & "] Add [FormType] [nvarchar](10) NULL"
                ' This branch runs the statements directly on the cnTPTDS connection through
                ' SqlCommand, instead of going through the RunSql helpers used elsewhere.
                Dim cmdCheck6 As New SqlClient.SqlCommand(strTDSTable, cnTPTDS)
                cmdCheck6.ExecuteNonQuery()

                ' Widens MinorHead to nvarchar(max) on existing tables, so older tables match the
                ' width used in the create statement below. Re-running it on an already-widened
                ' column leaves the column as it is.
                strTDSTable = "Alter Table [TDS_ComputationChallan] Alter Column MinorHead nvarchar(max) null"
                Dim cmdCheck7 As New SqlClient.SqlCommand(strTDSTable, cnTPTDS)
                cmdCheck7.ExecuteNonQuery()
            Else
                dr.Close()
                ' The key here is ChallanID, an identity column. FormType is included directly so
                ' that new tables need no later ALTER. The primary key name again comes from the
                ' table name.
                strTDSTable = "CREATE TABLE [dbo].[" & TDSTable & "](" & _
                            "[ChallanID] [bigint] IDENTITY(1,1) NOT NULL," & _
                            "[AssesseeNo] [bigint] NULL," & _
                            "[UpdationMode] [nvarchar](20) NULL," & _
                            "[FY] [nvarchar](10) NULL," & _
                            "[Quarter] [nvarchar](10) NULL," & _
                            "[ReturnType] [nvarchar](10) NULL," & _
                            "[TDSSection] [nvarchar](10) NULL," & _
                            "[TDS] [float] NULL," & _
                            "[Surcharge] [float] NULL," & _
                            "[EduCess] [float] NULL," & _
                            "[Interest] [float] NULL," & _
                            "[Fees] [float] NULL," & _
                            "[Other] [float] NULL," & _
                            "[TotalTaxDeposited] [float] NULL," & _
                            "[ModeOfDeposite] [nvarchar](50) NULL," & _
                            "[BSRCode] [nvarchar](10) NULL," & _
                            "[ChallanNo] [nvarchar](10) NULL," & _
                            "[DateOfDeposit] [nvarchar](20) NULL," & _
                            "[MinorHead] [nvarchar](max) NULL," & _
                            "[Interest2] [float] NULL," & _
                            "[Other2] [float] NULL," & _
                            "[MajorHead] [nvarchar](50) NULL," & _
                            "[Utilization] [float] NULL," & _
                            "[PendingBalance] [float] NULL," & _
                            "[LastTotalTaxDeposited] [float] NULL," & _
                            "[ChallanMatchStatus] [nvarchar](1) NULL," & _
                            "[LastBSRCode] [nvarchar](10) NULL," & _
                            "[LastChallanNo] [nvarchar](10) NULL," & _
                            "[LastDateOfDeposit] [nvarchar](20) NULL," & _
                            "[ChallanDate] [nvarchar](20) NULL," & _
                            "[ChequeNo] [nvarchar](50) NULL," & _
                            "[ChequeDate] [nvarchar](20) NULL," & _
                            "[DrawanOnBank] [nvarchar](100) NULL," & _
                            "[ReceivingBank] [nvarchar](100) NULL," & _
                            "[FormType] [nvarchar](10) NULL," & _
                            "CONSTRAINT [PK_" & TDSTable & "] PRIMARY KEY CLUSTERED " & _
                            "([ChallanID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF," &
                            " ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                            ") ON [PRIMARY]"
                ' The create runs on cnTPTDS with ExecuteNonQuery. Any failure here is raised from
                ' this call itself, not from a helper.
                Dim cmdCheck2 As New SqlClient.SqlCommand(strTDSTable, cnTPTDS)
                cmdCheck2.ExecuteNonQuery()
            End If
        Else
            ' On MySQL the existence test again goes through information_schema, scoped to
            ' strMySQLDBname.
            strTDSTable = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & TDSTable & "' "
            Dim objTableName As String = Getsqlvalue(strTDSTable, Nothing)
            ' A non-empty returned name means the table exists in the configured schema, so only
            ' the upgrade statements run.
            If objTableName.ToString() <> "" Then
                On Error Resume Next
                strTDSTable = "Alter Table " & TDSTable & " Add COLUMN FormType nvarchar(10) NULL"
                RunSqlResumeNext(strTDSTable)

                ' MODIFY replaces the whole column definition in MySQL. MinorHead becomes
                ' nvarchar(500) and nullable, the same as in the MySQL create below, while SQL
                ' Server uses nvarchar(max) for this column.
                strTDSTable = "Alter Table TDS_ComputationChallan MODIFY MinorHead nvarchar(500) null"
                RunSqlResumeNext(strTDSTable)
            Else
                ' The MySQL create lists the same columns in the same order as the SQL Server one.
                ' The float types become Double and MinorHead is capped at 500.
                strTDSTable = "CREATE TABLE  IF NOT EXISTS `" & TDSTable & "`(" & _
                            "ChallanID bigint NOT NULL AUTO_INCREMENT," & _
                            "AssesseeNo bigint NULL," & _
                            "UpdationMode nvarchar(20) NULL," & _
                            "FY nvarchar(10) NULL," & _
                            "Quarter nvarchar(10) NULL," & _
                            "ReturnType nvarchar(10) NULL," & _
                            "TDSSection nvarchar(10) NULL," & _
                            "TDS Double NULL," & _
                            "Surcharge Double NULL," & _
                            "EduCess Double NULL," & _
                            "Interest Double NULL," & _
                            "Fees Double NULL," & _
                            "Other Double NULL," & _
                            "TotalTaxDeposited Double NULL," & _
                            "ModeOfDeposite nvarchar(50) NULL," & _
                            "BSRCode nvarchar(10) NULL," & _
                            "ChallanNo nvarchar(10) NULL," & _
                            "DateOfDeposit nvarchar(20) NULL," & _
                            "MinorHead nvarchar(500) NULL," & _
                            "Interest2 Double NULL," & _
                            "Other2 Double NULL," & _
                            "MajorHead nvarchar(50) NULL," & _
                            "Utilization Double NULL," & _
                            "PendingBalance Double NULL," & _
                            "LastTotalTaxDeposited Double NULL," & _
                            "ChallanMatchStatus nvarchar(1) NULL," & _
                            "LastBSRCode nvarchar(10) NULL," & _
                            "LastChallanNo nvarchar(10) NULL," & _
                            "LastDateOfDeposit nvarchar(20) NULL," & _
                            "ChallanDate nvarchar(20) NULL," & _
                            "ChequeNo nvarchar(50) NULL," & _
                            "ChequeDate nvarchar(20) NULL," & _
                            "DrawanOnBank nvarchar(100) NULL," & _
                            "ReceivingBank nvarchar(100) NULL," & _
                            "FormType nvarchar(10) NULL ," & _
                            "PRIMARY KEY (`ChallanID`)" & _
                            ");"
                ' This create goes through RunSql, not the resume-next helper used for the
                ' transaction table.
                RunSql(strTDSTable)
            End If
        End If
' Normal exit, reached when no error jump has happened.
EndLine:
        Exit Sub
ErrLine:
        ' Shows the form and routine name along with Err.Description, then resumes at EndLine so
        ' the sub returns instead of raising the error.
        MsgBox("Error at frm140_NonSalaryTDS : CheckTDSComputationChallanTable " & vbCrLf & Err.Description, vbInformation)
        Resume EndLine
    End Sub

    ''' <summary>
    ''' Keeps the deductor-info table in step with the form. It stores deductor identity, address,
    ''' responsible-person details and return acknowledgement numbers, in a single table shared
    ''' across years.
    ''' </summary>
    Private Sub CheckTDSComputationDeductorInfoTable()
        CheckDatabaseConnection() 'Check SQL and MySql connection is open.

        Dim strTDSTable As String
        ' This table is created without an identity column or primary key on either engine, so
        ' nothing in the schema stops duplicate rows for the same AssesseeNo.
        Dim TDSTable As String = "TDSComputationDeductorInfoTY"


        If blnIsMySql = False Then
            strTDSTable = "Select * from sys.Tables where name ='" & TDSTable & "'"
            Dim dr As SqlClient.SqlDataReader = GetReader(strTDSTable)
            ' Only PreviousAckNo, PRPAN and PRCountry are added to tables that already exist.
            ' Every other column is expected from the original create.
            If dr.HasRows = True Then
                dr.Close()
                ' Resumption lets each of the three adds run even when an earlier one fails
                ' because its column already exists.
                On Error Resume Next
                strTDSTable = "Alter Table [" & TDSTable & "] Add [PreviousAckNo] [nvarchar](20) NULL"
                RunSqlResumeNext(strTDSTable)

                strTDSTable = "Alter Table [" & TDSTable & "] Add [PRPAN] [nvarchar](20) NULL"
                RunSqlResumeNext(strTDSTable)

                strTDSTable = "Alter Table [" & TDSTable & "] Add [PRCountry] [nvarchar](50) NULL"
                RunSqlResumeNext(strTDSTable)
            Else
                dr.Close()
                ' The create already contains PreviousAckNo, PRPAN and PRCountry, so new tables
                ' need none of the Alter statements above. A column added in one list has to be
                ' added in the other too, or new and upgraded tables will differ.
                strTDSTable = "CREATE TABLE [dbo].[" & TDSTable & "](" & _
                            "[AssesseeNo] [bigint] NULL," & _
                            "[Form] [nvarchar](5) NULL," & _
                            "[FY] [nvarchar](10) NULL," & _
                            "[ReturnType] [nvarchar](10) NULL," & _
                            "[Quarter] [nvarchar](5) NULL," & _
                            "[PAN] [nvarchar](20) NULL," & _
                            "[TanRegNo] [nvarchar](20) NULL," & _
                            "[DeductorName] [nvarchar](150) NULL," & _
                            "[Branch] [nvarchar](100) NULL," & _
                            "[DeductorType] [nvarchar](150) NULL," & _
                            "[LastDeductorType] [nvarchar](150) NULL," & _
                            "[FlatNo] [nvarchar](50) NULL," & _
                            "[Premise] [nvarchar](50) NULL," & _
                            "[Road] [nvarchar](50) NULL," & _
                            "[Area] [nvarchar](50) NULL," & _
                            "[City] [nvarchar](50) NULL," & _
                            "[State] [nvarchar](150) NULL," & _
                            "[PIN] [nvarchar](10) NULL," & _
                            "[ChangeInAddress] [nvarchar](10) NULL," & _
                            "[STD1] [nvarchar](10) NULL," & _
                            "[Phone1] [nvarchar](50) NULL," & _
                            "[STD2] [nvarchar](10) NULL," & _
                            "[Phone2] [nvarchar](50) NULL," & _
                            "[Email1] [nvarchar](50) NULL," & _
                            "[Email2] [nvarchar](50) NULL," & _
                            "[PAOCode] [nvarchar](20) NULL," & _
                            "[PAORegNo] [nvarchar](20) NULL," & _
                            "[DDOCode] [nvarchar](20) NULL," & _
                            "[DDORegNo] [nvarchar](20) NULL," & _
                            "[AIN] [nvarchar](20) NULL," & _
                            "[MinistryState] [nvarchar](150) NULL," & _
                            "[MinistryName] [nvarchar](200) NULL," & _
                            "[MinistryOtherName] [nvarchar](75) NULL," & _
                            "[PRName] [nvarchar](100) NULL," & _
                            "[PRPAN] [nvarchar](20) NULL," & _
                            "[PRDesignation] [nvarchar](75) NULL," & _
                            "[PRFlat] [nvarchar](50) NULL," & _
                            "[PRPremises] [nvarchar](50) NULL," & _
                            "[PRRoad] [nvarchar](50) NULL," & _
                            "[PRArea] [nvarchar](50) NULL," & _
                            "[PRCity] [nvarchar](50) NULL," & _
                            "[PRState] [nvarchar](50) NULL," & _
                            "[PRPIN] [nvarchar](50) NULL," & _
                            "[PRChangeINAddress] [nvarchar](50) NULL," & _
                            "[PRSTD1] [nvarchar](20) NULL," & _
                            "[PRPhone1] [nvarchar](50) NULL," & _
                            "[PRSTD2] [nvarchar](20) NULL," & _
                            "[PRPhone2] [nvarchar](50) NULL," & _
                            "[PREmail1] [nvarchar](75) NULL," & _
                            "[PREmail2] [nvarchar](75) NULL," & _
                            "[PRCountry] [nvarchar](50) NULL," & _
                            "[PRMobile] [nvarchar](50) NULL," & _
                            "[PreviousAckNo] [nvarchar](20) NULL," & _
                            "[OriginalReceiptNo] [nvarchar](20) NULL," & _
                            "[PreviousReceiptNo] [nvarchar](20) NULL," & _
                            "[ConsolidateHashCode] [nvarchar](30) NULL" & _
                            ") ON [PRIMARY]"
                ' With no CONSTRAINT clause, the statement ends with ON [PRIMARY], which puts the
                ' table as a heap on the primary filegroup.
                RunSql(strTDSTable)
            End If
        Else
            strTDSTable = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & TDSTable & "' "
            Dim objTableName As String = Getsqlvalue(strTDSTable, Nothing)
            ' A non-empty result from the information_schema lookup selects the upgrade path;
            ' otherwise the full create runs.
            If objTableName.ToString() <> "" Then
                On Error Resume Next
                strTDSTable = "Alter Table " & TDSTable & " Add COLUMN PreviousAckNo nvarchar(20) NULL"
                RunSqlResumeNext(strTDSTable)

                strTDSTable = "Alter Table " & TDSTable & " Add COLUMN PRPAN nvarchar(20) NULL"
                RunSqlResumeNext(strTDSTable)

                strTDSTable = "Alter Table " & TDSTable & " Add COLUMN PRCountry nvarchar(50) NULL"
                RunSqlResumeNext(strTDSTable)
            Else
                ' The table name is not back-quoted in this create, unlike the other two MySQL
                ' creates. It still works because this fixed name contains no characters that need
                ' quoting.
                strTDSTable = "CREATE TABLE IF NOT EXISTS " & TDSTable & "(" & _
                            "AssesseeNo bigint NULL," & _
                            "Form nvarchar(5) NULL," & _
                            "FY nvarchar(10) NULL," & _
                            "ReturnType nvarchar(10) NULL," & _
                            "Quarter nvarchar(5) NULL," & _
                            "PAN nvarchar(20) NULL," & _
                            "TanRegNo nvarchar(20) NULL," & _
                            "DeductorName nvarchar(150) NULL," & _
                            "Branch nvarchar(100) NULL," & _
                            "DeductorType nvarchar(150) NULL," & _
                            "LastDeductorType nvarchar(150) NULL," & _
                            "FlatNo nvarchar(50) NULL," & _
                            "Premise nvarchar(50) NULL," & _
                            "Road nvarchar(50) NULL," & _
                            "Area nvarchar(50) NULL," & _
                            "City nvarchar(50) NULL," & _
                            "State nvarchar(150) NULL," & _
                            "PIN nvarchar(10) NULL," & _
                            "ChangeInAddress nvarchar(10) NULL," & _
                            "STD1 nvarchar(10) NULL," & _
                            "Phone1 nvarchar(50) NULL," & _
                            "STD2 nvarchar(10) NULL," & _
                            "Phone2 nvarchar(50) NULL," & _
                            "Email1 nvarchar(50) NULL," & _
                            "Email2 nvarchar(50) NULL," & _
                            "PAOCode nvarchar(20) NULL," & _
                            "PAORegNo nvarchar(20) NULL," & _
                            "DDOCode nvarchar(20) NULL," & _
                            "DDORegNo nvarchar(20) NULL," & _
                            "AIN nvarchar(20) NULL," & _
                            "MinistryState nvarchar(150) NULL," & _
                            "MinistryName nvarchar(200) NULL," & _
                            "MinistryOtherName nvarchar(75) NULL," & _
                            "PRName nvarchar(100) NULL," & _
                            "PRPAN nvarchar(20) NULL," & _
                            "PRDesignation nvarchar(75) NULL," & _
                            "PRFlat nvarchar(50) NULL," & _
                            "PRPremises nvarchar(50) NULL," & _
                            "PRRoad nvarchar(50) NULL," & _
                            "PRArea nvarchar(50) NULL," & _
                            "PRCity nvarchar(50) NULL," & _
                            "PRState nvarchar(50) NULL," & _
                            "PRPIN nvarchar(50) NULL," & _
                            "PRChangeINAddress nvarchar(50) NULL," & _
                            "PRSTD1 nvarchar(20) NULL," & _
                            "PRPhone1 nvarchar(50) NULL," & _
                            "PRSTD2 nvarchar(20) NULL," & _
                            "PRPhone2 nvarchar(50) NULL," & _
                            "PREmail1 nvarchar(75) NULL," & _
                            "PREmail2 nvarchar(75) NULL," & _
                            "PRCountry nvarchar(50) NULL," & _
                            "PRMobile nvarchar(50) NULL," & _
                            "PreviousAckNo nvarchar(20) NULL," & _
                            "OriginalReceiptNo nvarchar(20) NULL," & _
                            "PreviousReceiptNo nvarchar(20) NULL," & _
                            "ConsolidateHashCode nvarchar(30) NULL" & _
                            ")"
                ' Column names, order and widths match the SQL Server create exactly. There are no
                ' float columns here, so no type mapping is needed between the engines.
                RunSql(strTDSTable)
            End If
        End If
EndLine:
        Exit Sub
ErrLine:
        ' Shows the routine name and Err.Description, then returns through EndLine so the caller
        ' continues.
        MsgBox("Error at frmSalaryTDSComputation : CheckTDSComputationDeductorInfoTable " & vbCrLf & Err.Description, vbInformation)
        Resume EndLine
    End Sub

#End Region

End Class
