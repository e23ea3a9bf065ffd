' Makes sure that each table holding Form 16 certificate data taken from TRACES exists in the
' current database, creating it when absent and, for several tables, bringing an older layout up
' to date. Each routine picks its dialect from blnIsMySql. On SQL Server it looks the table up in
' sys.Tables and issues bracketed T-SQL with nvarchar(max) and float columns. On MySQL it either
' relies on CREATE TABLE IF NOT EXISTS or checks information_schema.tables under strMySQLDBname,
' using bounded nvarchar and Double columns instead. Each routine touches only its own table, so
' they can be called in any order, and a second call finds the table and skips creation. Every
' routine catches its own errors, shows them in a message box and returns normally, so a caller is
' never told that a table could not be made.
Imports mshtml
Imports ObtaNex.Form_Upload
Imports System.Security.Cryptography
Imports System.Data.Sql
Imports HtmlAgilityPack
Imports ObtaNex.clsDownloadFile

Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes sure the certificate header table exists, holding deductor, CIT and period details.
    ''' Unlike the upgrade routines below, it never alters an existing table on either database, so
    ''' a table made with an older column list keeps that list.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Certificate_FileHeader_16()
        ' Until a later On Error statement (none follows in this routine), any runtime error jumps
        ' to ErrHandler, which reports it and leaves through ExitProc.
        On Error GoTo ErrHandler
        ' Called first, before any statement below is built or sent.
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTableName As String
        ' Used only on the SQL Server branch; the MySQL branch never opens a reader.
        Dim rs As SqlClient.SqlDataReader

        strTableName = "TDS_TRACES_Certificate_FileHeader_16"

        ' sys.Tables is matched on name alone, so a table of this name under any schema counts as
        ' present, while the create below always targets dbo. This query runs only on the SQL
        ' Server branch; the MySQL branch overwrites strSQL before any call.
        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        ' blnIsMySql sets the dialect for the whole routine. False gives the lookup-then-create
        ' T-SQL path, and True gives a single MySQL statement with no lookup.
        If Not blnIsMySql Then
            rs = GetReader(strSQL)
            ' A returned row means the table exists and nothing more is done. The reader is closed
            ' in both branches before any further statement runs, since nothing else reads it.
            If rs.HasRows = True Then
                rs.Close()
            Else
                rs.Close()
                ' Text columns are nvarchar(max) here but nvarchar(400) in the MySQL layout, so a
                ' deductor or CIT address line over 400 characters fits only on SQL Server. Every
                ' column is nullable and the table has no key, so duplicate rows are not prevented
                ' by the database.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[AssesseeNo] [bigint] NULL," &
                        "[AY] [nvarchar](10) NULL," &
                        "[DeductorName] [nvarchar](max) NULL," &
                        "[DeductorAddress1] [nvarchar](max) NULL," &
                        "[DeductorAddress2] [nvarchar](max) NULL," &
                        "[DeductorAddress3] [nvarchar](max) NULL," &
                        "[DeductorAddress4] [nvarchar](max) NULL," &
                        "[DeductorAddress5] [nvarchar](max) NULL," &
                        "[DeductorState] [nvarchar](max) NULL," &
                        "[DeductorPincode] [nvarchar](10) NULL," &
                        "[DeductorPhone] [nvarchar](50) NULL," &
                        "[DeductorEmail] [nvarchar](150) NULL," &
                        "[DeductorPAN] [nvarchar](50) NULL," &
                        "[DeductorTAN] [nvarchar](50) NULL," &
                        "[ProvReceiptNo] [nvarchar](50) NULL," &
                        "[CITName] [nvarchar](max) NULL," &
                        "[CITAddress1] [nvarchar](max) NULL," &
                        "[CITAddress2] [nvarchar](max) NULL," &
                        "[CITAddress3] [nvarchar](max) NULL," &
                        "[CITAddress4] [nvarchar](max) NULL," &
                        "[CITAddress5] [nvarchar](max) NULL," &
                        "[CITCity] [nvarchar](50) NULL," &
                        "[CITPin] [nvarchar](50) NULL," &
                        "[PeriodFrom] [nvarchar](50) NULL," &
                        "[PeriodTo] [nvarchar](50) NULL," &
                        "[LastUudatedOn] [nvarchar](50) NULL," &
                        "[FormType] [nvarchar](50) NULL) ON [PRIMARY]"
                ' Runs only when the lookup returned no rows; a failure here goes to ErrHandler.
                RunSql(strSQL)
            End If
        Else
            ' No existence check is made on MySQL. IF NOT EXISTS makes the server skip the create
            ' when a table of this name is already in the current database, so repeated calls
            ' change nothing.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                        "AssesseeNo bigint NULL," &
                        "AY nvarchar(10) NULL," &
                        "DeductorName nvarchar(400) NULL," &
                        "DeductorAddress1 nvarchar(400) NULL," &
                        "DeductorAddress2 nvarchar(400) NULL," &
                        "DeductorAddress3 nvarchar(400) NULL," &
                        "DeductorAddress4 nvarchar(400) NULL," &
                        "DeductorAddress5 nvarchar(400) NULL," &
                        "DeductorState nvarchar(400) NULL," &
                        "DeductorPincode nvarchar(10) NULL," &
                        "DeductorPhone nvarchar(50) NULL," &
                        "DeductorEmail nvarchar(150) NULL," &
                        "DeductorPAN nvarchar(50) NULL," &
                        "DeductorTAN nvarchar(50) NULL," &
                        "ProvReceiptNo nvarchar(50) NULL," &
                        "CITName nvarchar(400) NULL," &
                        "CITAddress1 nvarchar(400) NULL," &
                        "CITAddress2 nvarchar(400) NULL," &
                        "CITAddress3 nvarchar(400) NULL," &
                        "CITAddress4 nvarchar(400) NULL," &
                        "CITAddress5 nvarchar(400) NULL," &
                        "CITCity nvarchar(50) NULL," &
                        "CITPin nvarchar(50) NULL," &
                        "PeriodFrom nvarchar(50) NULL," &
                        "PeriodTo nvarchar(50) NULL," &
                        "LastUudatedOn nvarchar(50) NULL," &
                        "FormType nvarchar(50) NULL)"
            RunSql(strSQL)
        End If

' Common exit for both the normal path and the error path.
ExitProc:
        Exit Sub
ErrHandler:
        ' The message names the form and the routine and appends Err.Description on a new line.
        ' vbInformation shows an information icon rather than an error icon.
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_Certificate_FileHeader_16 " & vbCrLf & Err.Description, vbInformation)
        ' Resume clears the error and jumps to ExitProc, so the routine ends normally and its
        ' caller cannot tell that the table was not made.
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Makes sure the certificate info table exists, holding deductee name, PAN, address lines and
    ''' TDS totals. When the table already exists, the routine re-declares CertificateNo as
    ''' nvarchar(50) and adds PeriodFrom and PeriodTo, so a table made before those columns catches
    ''' up.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Certificate_Info_16()
        On Error GoTo ErrHandler
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTableName As String
        Dim rs As SqlClient.SqlDataReader

        strTableName = "TDS_TRACES_Certificate_Info_16"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        ' SQL Server path: look the table up, then either upgrade it or create it.
        If Not blnIsMySql Then
            rs = GetReader(strSQL)
            ' Existing table: the upgrade steps below run on every call, not just once, so each
            ' must cope with having been applied already.
            If rs.HasRows = True Then
                'To Alter Table Add Columns
                rs.Close()
                ' From here on, errors no longer reach ErrHandler; execution moves on to the next
                ' statement. This lets Add PeriodFrom fail on a table that already has that column
                ' without stopping Add PeriodTo. The setting stays in force for the rest of the
                ' routine.
                On Error Resume Next
                ' Alter Column re-declares CertificateNo as nvarchar(50) NULL, which also widens a
                ' narrower column made by an earlier layout.
                strSQL = "Alter Table [" & strTableName & "] Alter Column CertificateNo [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
                ' Example: a table made with fourteen columns lacks PeriodFrom and PeriodTo, so
                ' both adds succeed and it reaches the sixteen columns of the create below. On the
                ' next call both adds fail on the existing columns, and Resume Next skips the
                ' failures.
                strSQL = "Alter Table [" & strTableName & "] Add [PeriodFrom] [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & strTableName & "] Add [PeriodTo] [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
            Else
                rs.Close()
                ' A fresh table already includes PeriodFrom, PeriodTo and a 50-character
                ' CertificateNo, so no upgrade step follows its creation. TotalTDSDeposited and
                ' TotalTDSDeducted are float, matching Double on MySQL.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[AssesseeNo] [bigint] NULL," &
                        "[AY] [nvarchar](10) NULL," &
                        "[FormType] [nvarchar](50) NULL," &
                        "[PeriodFrom] [nvarchar](50) NULL," &
                        "[PeriodTo] [nvarchar](50) NULL," &
                        "[CertificateNo] [nvarchar](50) NULL," &
                        "[DeducteeName] [nvarchar](max) NULL," &
                        "[DeducteePAN] [nvarchar](50) NULL," &
                        "[Address1] [nvarchar](max) NULL," &
                        "[Address2] [nvarchar](max) NULL," &
                        "[Address3] [nvarchar](max) NULL," &
                        "[Address4] [nvarchar](max) NULL," &
                        "[Address5] [nvarchar](max) NULL," &
                        "[TotalTDSDeposited] [float] NULL," &
                        "[AmtToWord] [nvarchar](max) NULL," &
                        "[TotalTDSDeducted] [float] NULL) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' MySQL needs an explicit lookup here, unlike the header table, because the upgrade
            ' steps must run only when the table exists. information_schema.tables is filtered by
            ' strMySQLDBname, with backslashes doubled and single quotes doubled so the name can
            ' sit inside a quoted literal; for example, a name ab'c becomes ab''c.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(Replace(strMySQLDBname, "\", "\\"), "'", "''") & "' AND  TABLE_NAME ='" & strTableName & "' "
            ' A non-empty table name in the result means the table exists in that schema.
            If Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                'To Alter Table Add Columns
                On Error Resume Next
                ' Under the Resume Next set just above, MySQL's Modify changes CertificateNo in
                ' place. These steps go through RunSql rather than RunSqlResumeNext, so any error
                ' raised out of RunSql is passed over by that setting alone.
                strSQL = "Alter Table " & strTableName & " Modify CertificateNo nvarchar(50) NULL"
                RunSql(strSQL)
                ' Add COLUMN fails when PeriodFrom is already there; the failure is skipped and
                ' PeriodTo is still tried.
                strSQL = "Alter Table " & strTableName & " Add COLUMN PeriodFrom nvarchar(50) NULL"
                RunSql(strSQL)
                strSQL = "Alter Table " & strTableName & " Add COLUMN PeriodTo nvarchar(50) NULL"
                RunSql(strSQL)
            Else
                ' Reached only when the lookup found nothing; IF NOT EXISTS would still make the
                ' statement do nothing if the table were present. Text columns are capped at 500
                ' here, against nvarchar(max) on SQL Server.
                strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                    "AssesseeNo bigint NULL," &
                    "AY nvarchar(10) NULL," &
                    "FormType nvarchar(50) NULL," &
                    "PeriodFrom nvarchar(50) NULL," &
                    "PeriodTo nvarchar(50) NULL," &
                    "CertificateNo nvarchar(50) NULL," &
                    "DeducteeName nvarchar(500) NULL," &
                    "DeducteePAN nvarchar(50) NULL," &
                    "Address1 nvarchar(500) NULL," &
                    "Address2 nvarchar(500) NULL," &
                    "Address3 nvarchar(500) NULL," &
                    "Address4 nvarchar(500) NULL," &
                    "Address5 nvarchar(500) NULL," &
                    "TotalTDSDeposited Double NULL," &
                    "AmtToWord nvarchar(500) NULL," &
                    "TotalTDSDeducted Double NULL)"
                RunSql(strSQL)
            End If
        End If

ExitProc:
        Exit Sub
ErrHandler:
        ' Reports the routine by name; the upgrade steps never reach this handler, because Resume
        ' Next replaced it before them.
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_Certificate_Info_16 " & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Makes sure the Form 16 Part B table exists, with one column per salary, deduction and tax
    ''' figure of the certificate. An existing table gets CertificateNo re-declared as nvarchar(50)
    ''' and the Ded16ia column added.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form_16_PartB()
        On Error GoTo ErrHandler
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTableName As String
        Dim rs As SqlClient.SqlDataReader

        strTableName = "TDS_TRACES_Form_16_PartB"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        If Not blnIsMySql Then
            rs = GetReader(strSQL)
            ' Existing table: the reader is closed first, then the two upgrade steps run under
            ' Resume Next.
            If rs.HasRows = True Then
                'To Alter Table Add Columns

                rs.Close()
                On Error Resume Next
                ' Runs before the add; with Resume Next active, a failure of either step does not
                ' block the other.
                strSQL = "Alter Table [" & strTableName & "] Alter Column CertificateNo [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
                ' On a table that already has Ded16ia, the add fails and is skipped, so running
                ' the routine twice leaves the layout the same.
                strSQL = "Alter Table [" & strTableName & "] Add [Ded16ia] [float] NULL"
                RunSqlResumeNext(strSQL)
            Else
                rs.Close()
                ' Every amount is float. Only AY, FormType, CertificateNo, EmployeePAN, FormPlace
                ' and FormDate are text. FormDate is held as nvarchar(50) rather than a date type,
                ' so sorting or comparing it as a date in SQL needs a conversion.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[AssesseeNo] [bigint] NULL," &
                        "[AY] [nvarchar](10) NULL," &
                        "[FormType] [nvarchar](50) NULL," &
                        "[CertificateNo] [nvarchar](50) NULL," &
                        "[EmployeePAN] [nvarchar](50) NULL," &
                        "[SalaryA] [float] NULL," &
                        "[SalaryB] [float] NULL," &
                        "[SalaryC] [float] NULL," &
                        "[TotalGrossSalary] [float] NULL," &
                        "[Deduction10] [float] NULL," &
                        "[SalaryAfterDeduction10] [float] NULL," &
                        "[EntertainmentAllowance] [float] NULL," &
                        "[ProfTax] [float] NULL," &
                        "[Ded16ia] [float] NULL," &
                        "[Total16Deduction] [float] NULL," &
                        "[IncomeChargeableToSalary] [float] NULL," &
                        "[TotalOtherIncome] [float] NULL," &
                        "[GrossTotalIncome] [float] NULL," &
                        "[Gross80CCE] [float] NULL," &
                        "[Deductible80CCE] [float] NULL," &
                        "[OtherChapVIA] [float] NULL," &
                        "[AggregateChapVIADeduction] [float] NULL," &
                        "[TotalIncome] [float] NULL," &
                        "[TaxOnTotalIncome] [float] NULL," &
                        "[EduCess] [float] NULL," &
                        "[TaxPayable] [float] NULL," &
                        "[Relief89] [float] NULL," &
                        "[BalanceTaxPayable] [float] NULL," &
                        "[FormPlace] [nvarchar](50) NULL," &
                        "[FormDate] [nvarchar](50) NULL," &
                        "[PreviousEmployerTaxableSal] [float] NULL," &
                        "[TotalSal] [float] NULL," &
                        "[Rebate87A] [float] NULL," &
                        "[TaxAfterRebate] [float] NULL," &
                        "[Surcharge] [float] NULL," &
                        "[TDSCurrEmployer] [float] NULL," &
                        "[TDSPrevEmployer] [float] NULL," &
                        "[TotalTDS] [float] NULL," &
                        "[BalanceRefund] [float] NULL) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' Same schema-filtered lookup as for the info table. Its result decides between
            ' upgrading and creating.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(Replace(strMySQLDBname, "\", "\\"), "'", "''") & "' AND  TABLE_NAME ='" & strTableName & "' "
            If Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                'To Alter Table Add Columns
                On Error Resume Next
                ' Modify re-declares the column in place; under Resume Next a failure moves
                ' straight on to the Ded16ia add.
                strSQL = "Alter Table " & strTableName & " Modify CertificateNo nvarchar(50) NULL"
                RunSql(strSQL)
                ' Ded16ia is Double here, to match float on SQL Server.
                strSQL = "Alter Table " & strTableName & " Add COLUMN Ded16ia Double NULL"
                RunSql(strSQL)
            Else
                ' The column list matches the SQL Server one name for name and in the same order,
                ' with Double for float, so both databases carry the same Part B layout.
                strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                    "AssesseeNo bigint NULL," &
                    "AY nvarchar(10) NULL," &
                    "FormType nvarchar(50) NULL," &
                    "CertificateNo nvarchar(50) NULL," &
                    "EmployeePAN nvarchar(50) NULL," &
                    "SalaryA Double NULL," &
                    "SalaryB Double NULL," &
                    "SalaryC Double NULL," &
                    "TotalGrossSalary Double NULL," &
                    "Deduction10 Double NULL," &
                    "SalaryAfterDeduction10 Double NULL," &
                    "EntertainmentAllowance Double NULL," &
                    "ProfTax Double NULL," &
                    "Ded16ia Double NULL," &
                    "Total16Deduction Double NULL," &
                    "IncomeChargeableToSalary Double NULL," &
                    "TotalOtherIncome Double NULL," &
                    "GrossTotalIncome Double NULL," &
                    "Gross80CCE Double NULL," &
                    "Deductible80CCE Double NULL," &
                    "OtherChapVIA Double NULL," &
                    "AggregateChapVIADeduction Double NULL," &
                    "TotalIncome Double NULL," &
                    "TaxOnTotalIncome Double NULL," &
                    "EduCess Double NULL," &
                    "TaxPayable Double NULL," &
                    "Relief89 Double NULL," &
                    "BalanceTaxPayable Double NULL," &
                    "FormPlace nvarchar(50) NULL," &
                    "FormDate nvarchar(50) NULL," &
                    "PreviousEmployerTaxableSal Double NULL," &
                    "TotalSal Double NULL," &
                    "Rebate87A Double NULL," &
                    "TaxAfterRebate Double NULL," &
                    "Surcharge Double NULL," &
                    "TDSCurrEmployer Double NULL," &
                    "TDSPrevEmployer Double NULL," &
                    "TotalTDS Double NULL," &
                    "BalanceRefund Double NULL)"
                RunSql(strSQL)
            End If
        End If

ExitProc:
        Exit Sub
ErrHandler:
        ' Only errors raised before the Resume Next line reach this message.
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_Form_16_PartB " & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Makes sure the ChapVIA details table exists, with rows holding a description, SectionID and
    ''' gross, qualifying and deductible amounts. An existing table only gets CertificateNo
    ''' re-declared as nvarchar(50).
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_ChapVIA_Details()
        On Error GoTo ErrHandler
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTableName As String
        Dim rs As SqlClient.SqlDataReader

        strTableName = "TDS_TRACES_Form16_ChapVIA_Details"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        If Not blnIsMySql Then
            rs = GetReader(strSQL)
            If rs.HasRows = True Then
                'To Alter Table Add Columns
                rs.Close()
                On Error Resume Next
                ' With Resume Next active, a failed Alter Column is passed over without reaching
                ' ErrHandler's message box.
                strSQL = "Alter Table [" & strTableName & "] Alter Column CertificateNo [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
            Else
                rs.Close()
                ' AY is 50 characters wide here, against 10 in the header, info and Part B tables
                ' of this file.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[AssesseeNo] [bigint] NULL," &
                        "[AY] [nvarchar](50) NULL," &
                        "[FormType] [nvarchar](50) NULL," &
                        "[DeducteePAN] [nvarchar](50) NULL," &
                        "[CertificateNo] [nvarchar](50) NULL," &
                        "[Description] [nvarchar](max) NULL," &
                        "[SectionID] [nvarchar](50) NULL," &
                        "[GrossAmount] [float] NULL," &
                        "[QualifyingAmt] [float] NULL," &
                        "[DeductibleAmt] [float] NULL) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' The lookup decides between the single Modify step and a full create.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(Replace(strMySQLDBname, "\", "\\"), "'", "''") & "' AND  TABLE_NAME ='" & strTableName & "' "
            If Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                'To Alter Table Add Columns
                On Error Resume Next
                ' The only upgrade step for this table on MySQL.
                strSQL = "Alter Table " & strTableName & " Modify CertificateNo nvarchar(50) NULL"
                RunSql(strSQL)
            Else
                ' Mirrors the SQL Server layout, with Description capped at 500 characters instead
                ' of nvarchar(max).
                strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                    "AssesseeNo bigint NULL," &
                    "AY nvarchar(50) NULL," &
                    "FormType nvarchar(50) NULL," &
                    "DeducteePAN nvarchar(50) NULL," &
                    "CertificateNo nvarchar(50) NULL," &
                    "Description nvarchar(500) NULL," &
                    "SectionID nvarchar(50) NULL," &
                    "GrossAmount Double NULL," &
                    "QualifyingAmt Double NULL," &
                    "DeductibleAmt Double NULL)"
                RunSql(strSQL)
            End If
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_Form16_ChapVIA_Details " & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Makes sure the Deduction10 details table exists, with a description and an amount per row.
    ''' It is created when missing and otherwise left untouched, on both databases.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Deduction10_Details()
        On Error GoTo ErrHandler
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTableName As String
        Dim rs As SqlClient.SqlDataReader

        strTableName = "TDS_TRACES_Form16_Deduction10_Details"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        If Not blnIsMySql Then
            rs = GetReader(strSQL)
            ' Existing table: the reader is closed and the table is left as it is; no columns are
            ' added or changed.
            If rs.HasRows = True Then
                rs.Close()
            Else
                rs.Close()
                ' CertificateNo is already nvarchar(50) in this layout, the width the upgrade
                ' routines bring other tables to.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[AssesseeNo] [bigint] NULL," &
                        "[AY] [nvarchar](10) NULL," &
                        "[FormType] [nvarchar](50) NULL," &
                        "[CertificateNo] [nvarchar](50) NULL," &
                        "[DeducteePAN] [nvarchar](50) NULL," &
                        "[Description] [nvarchar](max) NULL," &
                        "[Amount] [float] NULL) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' Same pattern as the header table: one IF NOT EXISTS statement, with no lookup and no
            ' upgrade.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                        "AssesseeNo bigint NULL," &
                        "AY nvarchar(10) NULL," &
                        "FormType nvarchar(50) NULL," &
                        "CertificateNo nvarchar(50) NULL," &
                        "DeducteePAN nvarchar(50) NULL," &
                        "Description nvarchar(500) NULL," &
                        "Amount Double NULL)"
            RunSql(strSQL)
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_Form16_Deduction10_Details " & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Makes sure the investment details table exists, holding a description, SectionID and gross
    ''' amount per row. Like the Deduction10 table, it is only created and never upgraded.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Investment_Details()
        On Error GoTo ErrHandler
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTableName As String
        Dim rs As SqlClient.SqlDataReader

        strTableName = "TDS_TRACES_Form16_Investment_Details"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        If Not blnIsMySql Then
            rs = GetReader(strSQL)
            If rs.HasRows = True Then
                rs.Close()
            Else
                rs.Close()
                ' Same columns as the ChapVIA table, without QualifyingAmt and DeductibleAmt.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[AssesseeNo] [bigint] NULL," &
                        "[AY] [nvarchar](10) NULL," &
                        "[FormType] [nvarchar](50) NULL," &
                        "[DeducteePAN] [nvarchar](50) NULL," &
                        "[CertificateNo] [nvarchar](50) NULL," &
                        "[Description] [nvarchar](max) NULL," &
                        "[SectionID] [nvarchar](50) NULL," &
                        "[GrossAmount] [float] NULL) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' Without a lookup, an existing MySQL table of this name is kept whatever its columns
            ' are.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                        "AssesseeNo bigint NULL," &
                        "AY nvarchar(10) NULL," &
                        "FormType nvarchar(50) NULL," &
                        "DeducteePAN nvarchar(50) NULL," &
                        "CertificateNo nvarchar(50) NULL," &
                        "Description nvarchar(500) NULL," &
                        "SectionID nvarchar(50) NULL," &
                        "GrossAmount Double NULL)"
            RunSql(strSQL)
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_Form16_Investment_Details " & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub


    ''' <summary>
    ''' Makes sure the other-income details table exists; it is only created, never upgraded. Its
    ''' layout matches the Deduction10 table except that DeducteePAN comes before CertificateNo and
    ''' AY is 50 characters wide instead of 10.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Other_Income_Details()
        On Error GoTo ErrHandler
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTableName As String
        Dim rs As SqlClient.SqlDataReader

        strTableName = "TDS_TRACES_Form16_Other_Income_Details"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        If Not blnIsMySql Then
            rs = GetReader(strSQL)
            If rs.HasRows = True Then
                rs.Close()
            Else
                rs.Close()
                ' Every column is nullable and there is no key, as in the other detail tables.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[AssesseeNo] [bigint] NULL," &
                        "[AY] [nvarchar](50) NULL," &
                        "[FormType] [nvarchar](50) NULL," &
                        "[DeducteePAN] [nvarchar](50) NULL," &
                        "[CertificateNo] [nvarchar](50) NULL," &
                        "[Description] [nvarchar](max) NULL," &
                        "[Amount] [float] NULL) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' Column order matches the SQL Server create, so both databases hold the same layout.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                        "AssesseeNo bigint NULL," &
                        "AY nvarchar(50) NULL," &
                        "FormType nvarchar(50) NULL," &
                        "DeducteePAN nvarchar(50) NULL," &
                        "CertificateNo nvarchar(50) NULL," &
                        "Description nvarchar(500) NULL," &
                        "Amount Double NULL)"
            RunSql(strSQL)
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_Form16_Other_Income_Details " & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Makes sure the payment summary table exists. It is the only table here with a key: a
    ''' generated ID that numbers the rows as they are inserted. It is created when missing and
    ''' never upgraded.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Payment_Summary()
        On Error GoTo ErrHandler
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTableName As String
        Dim rs As SqlClient.SqlDataReader

        strTableName = "TDS_TRACES_Form16_Payment_Summary"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        If Not blnIsMySql Then
            rs = GetReader(strSQL)
            If rs.HasRows = True Then
                rs.Close()
            Else
                rs.Close()
                ' ID is IDENTITY(1,1), so the first insert gets 1, the next 2, and so on; inserts
                ' must leave ID out unless IDENTITY_INSERT is turned on. The clustered primary key
                ' constraint is named PK_ plus the table name, giving
                ' PK_TDS_TRACES_Form16_Payment_Summary, and the rows are stored in ID order.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                        "[AssesseeNo] [bigint] NULL," &
                        "[AY] [nvarchar](50) NULL," &
                        "[AmtPaid] [float] NULL," &
                        "[TaxAmtDeducted] [float] NULL," &
                        "[TaxAmtDeposited] [float] NULL," &
                        "[ReceiptNo] [nvarchar](50) NULL," &
                        "[Quarter] [nvarchar](50) NULL," &
                        "[BookingStatus] [nvarchar](50) NULL," &
                        "[CertificateNo] [nvarchar](50) NULL," &
                        "[FormType] [nvarchar](50) NULL " &
                        "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " &
                        "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
                        ") ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' AUTO_INCREMENT gives ID the same 1, 2, 3 sequence as IDENTITY(1,1) on SQL Server.
            ' MySQL requires such a column to be indexed, which PRIMARY KEY (`ID`) satisfies; the
            ' backticks are MySQL identifier quotes.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                        "ID bigint NOT NULL AUTO_INCREMENT," &
                        "AssesseeNo bigint NULL," &
                        "AY nvarchar(50) NULL," &
                        "AmtPaid Double NULL," &
                        "TaxAmtDeducted Double NULL," &
                        "TaxAmtDeposited Double NULL," &
                        "ReceiptNo nvarchar(50) NULL," &
                        "Quarter nvarchar(50) NULL," &
                        "BookingStatus nvarchar(50) NULL," &
                        "CertificateNo nvarchar(50) NULL," &
                        "FormType nvarchar(50) NULL " &
                        ",PRIMARY KEY (`ID`));"
            RunSql(strSQL)
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_Form16_Payment_Summary " & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Makes sure the Annexure I BIN details table exists, with each row holding a deposited
    ''' amount, receipt number, DDOSeqNo, deposit date and booking status. An existing table only
    ''' gets CertificateNo re-declared as nvarchar(50).
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_AnnexureI_BIN_Details_16()
        On Error GoTo ErrHandler
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTableName As String
        Dim rs As SqlClient.SqlDataReader

        strTableName = "TDS_TRACES_AnnexureI_BIN_Details_16"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        If Not blnIsMySql Then
            rs = GetReader(strSQL)
            If rs.HasRows = True Then
                'To Alter Table Add Columns
                rs.Close()
                On Error Resume Next
                ' Under Resume Next, a failed Alter Column is passed over and the routine simply
                ' ends.
                strSQL = "Alter Table [" & strTableName & "] Alter Column CertificateNo [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
            Else
                rs.Close()
                ' Several text columns are only 10 characters wide, including TaxDepositedDate and
                ' BookingStatus, so only values of up to 10 characters fit in them. CertificateNo
                ' is the one wider identifier, at 50 characters.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[AssesseeNo] [bigint] NULL," &
                        "[AY] [nvarchar](10) NULL," &
                        "[TaxDeposited] [float] NULL," &
                        "[ReceiptNo0f24G] [nvarchar](10) NULL," &
                        "[DDOSeqNo] [nvarchar](10) NULL," &
                        "[TaxDepositedDate] [nvarchar](10) NULL," &
                        "[BookingStatus] [nvarchar](10) NULL," &
                        "[CertificateNo] [nvarchar](50) NULL," &
                        "[FormType] [nvarchar](10) NULL," &
                        "[DeducteePAN] [nvarchar](20) NULL) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else

            ' Blank line above aside, this is the same schema-filtered lookup used for the info
            ' table.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(Replace(strMySQLDBname, "\", "\\"), "'", "''") & "' AND  TABLE_NAME ='" & strTableName & "' "
            If Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                'To Alter Table Add Columns
                On Error Resume Next
                ' Runs only when the table exists; a fresh table gets the 50-character width from
                ' the create below.
                strSQL = "Alter Table " & strTableName & " Modify CertificateNo nvarchar(50) NULL"
                RunSql(strSQL)
            Else
                ' Mirrors the SQL Server layout, with Double in place of float.
                strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                           "AssesseeNo bigint NULL," &
                           "AY nvarchar(10) NULL," &
                           "TaxDeposited Double NULL," &
                           "ReceiptNo0f24G nvarchar(10) NULL," &
                           "DDOSeqNo nvarchar(10) NULL," &
                           "TaxDepositedDate nvarchar(10) NULL," &
                           "BookingStatus nvarchar(10) NULL," &
                           "CertificateNo nvarchar(50) NULL," &
                           "FormType nvarchar(10) NULL," &
                           "DeducteePAN nvarchar(20) NULL)"
                RunSql(strSQL)
            End If
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_AnnexureI_BIN_Details_16 " & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Makes sure the Annexure II TDS details table exists, with each row holding a deposited
    ''' amount, BSR code, challan serial number, deposit date and booking status. An existing table
    ''' gets CertificateNo re-declared as nvarchar(50).
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_AnnexureII_TDS_Details_16()
        On Error GoTo ErrHandler
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTableName As String
        Dim rs As SqlClient.SqlDataReader

        strTableName = "TDS_TRACES_AnnexureII_TDS_Details_16"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        If Not blnIsMySql Then
            rs = GetReader(strSQL)
            If rs.HasRows = True Then
                'To Alter Table Add Columns
                rs.Close()
                On Error Resume Next
                strSQL = "Alter Table [" & strTableName & "] Alter Column CertificateNo [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
            Else
                rs.Close()
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[AssesseeNo] [bigint] NULL," &
                        "[AY] [nvarchar](10) NULL," &
                        "[TaxDeposited] [float] NULL," &
                        "[BankBranchBSRCode] [nvarchar](10) NULL," &
                        "[ChallanSrNo] [nvarchar](10) NULL," &
                        "[TaxDepositedDate] [nvarchar](10) NULL," &
                        "[BookingStatus] [nvarchar](10) NULL," &
                        "[CertificateNo] [nvarchar](50) NULL," &
                        "[FormType] [nvarchar](10) NULL," &
                        "[DeducteePAN] [nvarchar](50) NULL) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' Unlike the other MySQL lookups in this file, finding the table does not end the
            ' branch: the create below runs either way.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(Replace(strMySQLDBname, "\", "\\"), "'", "''") & "' AND  TABLE_NAME ='" & strTableName & "' "
            If Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                'To Alter Table Add Columns
                On Error Resume Next
                ' Runs only when the lookup found the table, and leaves Resume Next in force for
                ' the statement after the If.
                strSQL = "Alter Table " & strTableName & " Modify CertificateNo nvarchar(50) NULL"
                RunSql(strSQL)
            End If
            ' Runs whether or not the table was found; when it exists, IF NOT EXISTS makes the
            ' statement do nothing. If the table was found, Resume Next is still active, so an
            ' error here is skipped; if not, the error goes to ErrHandler.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                        "AssesseeNo bigint NULL," &
                        "AY nvarchar(10) NULL," &
                        "TaxDeposited Double NULL," &
                        "BankBranchBSRCode nvarchar(10) NULL," &
                        "ChallanSrNo nvarchar(10) NULL," &
                        "TaxDepositedDate nvarchar(10) NULL," &
                        "BookingStatus nvarchar(10) NULL," &
                        "CertificateNo nvarchar(50) NULL," &
                        "FormType nvarchar(10) NULL," &
                        "DeducteePAN nvarchar(50) NULL)"
            RunSql(strSQL)
        End If

ExitProc:
        Exit Sub
ErrHandler:
        ' Reached only for errors raised while ErrHandler is still the active handler.
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_AnnexureII_TDS_Details_16 " & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub
End Class
