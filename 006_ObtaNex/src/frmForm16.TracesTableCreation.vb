' Makes sure the tables that hold TRACES Form 16 certificate data exist in the connected database,
' creating each one when it is absent and, for some, changing an existing table by adding or
' widening columns. Each private routine handles one table and follows the same path: it confirms
' the connection with CheckDatabaseConnection, then branches on GalreRen_TDS.blnIsMySql. On SQL
' Server it asks sys.Tables for the name through GetReader and runs a bracketed CREATE TABLE only
' when no row comes back. On MySQL it either relies on CREATE TABLE IF NOT EXISTS or checks
' information_schema.tables in the strMySQLDBname schema through Getsqlvalue. None of the routines
' reads another's table, so their order does not matter, and each one reports its own failure in a
' message box instead of raising it.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.Cryptography

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Creates the certificate file trailer table when it is missing and otherwise leaves it alone.
    ''' It never alters columns, so a column added to either CREATE statement here reaches only
    ''' databases where the table did not exist yet.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Certificate_File_Traler_16()
        ' Any runtime error jumps to Err_Handler, which shows it and exits. Nothing is raised to
        ' the caller, so the caller cannot tell whether the table was created.
        On Error GoTo Err_Handler

        ' One string variable is reused, first for the existence query and then for the CREATE
        ' statement.
        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        ' The same name feeds both the existence query and the CREATE statement, so renaming the
        ' table means changing only this value.
        Dim strTableName = "TDS_TRACES_Certificate_File_Traler_16"

        ' Any row returned from sys.Tables counts as the table existing. The match is on name
        ' alone, so a table with this name in a schema other than dbo also makes the routine skip
        ' creation. Only the SQL Server branch runs this query.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        ' The flag picks the SQL dialect: bracketed identifiers, float and nvarchar(max) for SQL
        ' Server; plain identifiers and IF NOT EXISTS for MySQL.
        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            ' HasRows is enough here because the content of the row is never read; only whether
            ' any row came back decides between leaving and creating.
            If dr.HasRows = True Then
                ' The reader is closed on both paths, before leaving and before the CREATE, so it
                ' is not left open on the connection.
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                ' Every column is nullable and the table has no key, so rows can be inserted with
                ' any subset of fields and duplicate rows are accepted.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
             "[AssesseeNo] [bigint] NULL," & _
             "[AY] [nvarchar](10) NULL," & _
             "[FormType] [nvarchar](50) NULL," & _
             "[UtilityVersion] [nvarchar](50) NULL," & _
             "[AuthorizePerson] [nvarchar](200) NULL," & _
             "[AuthorizePersonFatherName] [nvarchar](200) NULL," & _
             "[Designation] [nvarchar](150) NULL," & _
             "[CityPlace] [nvarchar](100) NULL" & _
                ") ON [PRIMARY]"

                ' RunSQL runs the DDL. If it raises an error, Err_Handler reports it with this
                ' routine's name.
                RunSQL(strSql)


            End If
        Else

            ' On MySQL the server does the existence check through IF NOT EXISTS, so an existing
            ' table keeps its current columns and no ALTER is attempted.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
             "AssesseeNo bigint NULL," & _
             "AY nvarchar(10) NULL," & _
             "FormType nvarchar(50) NULL," & _
             "UtilityVersion nvarchar(50) NULL," & _
             "AuthorizePerson nvarchar(200) NULL," & _
             "AuthorizePersonFatherName nvarchar(200) NULL," & _
             "Designation nvarchar(150) NULL," & _
             "CityPlace nvarchar(100) NULL)"

            ' Runs on every call. When the table is already there, IF NOT EXISTS turns the
            ' statement into a no-op.
            RunSQL(strSql)

        End If


' Single exit point, reached either by falling through after a successful check or by Resume from
' the handler.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' The message names the routine so the user can see which table check failed.
        ' vbInformation shows the information icon even though this is an error.
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_Certificate_File_Traler_16 " & vbCrLf & Err.Description, vbInformation)
        ' Resume clears the pending error before the jump, so the routine ends normally for its
        ' caller.
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Same create-if-missing pattern for the certificate file header table, which holds deductor
    ''' and CIT names and addresses, contact details, PAN, TAN and the certificate period. An
    ''' existing table is never altered.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Certificate_FileHeader_16()
        On Error GoTo Err_Handler

        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        Dim strTableName = "TDS_TRACES_Certificate_FileHeader_16"

        ' The SQL Server branch checks sys.Tables in the same way as the trailer table routine.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                ' On SQL Server, the names, address lines and DeductorState are nvarchar(max). The
                ' MySQL statement below caps the same fields at 300 characters, so the two
                ' databases accept different maximum lengths for them.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
             "[AssesseeNo] [bigint] NULL," & _
             "[AY] [nvarchar](10) NULL," & _
             "[DeductorName] [nvarchar](max) NULL," & _
             "[DeductorAddress1] [nvarchar](max) NULL," & _
             "[DeductorAddress2] [nvarchar](max) NULL," & _
             "[DeductorAddress3] [nvarchar](max) NULL," & _
             "[DeductorAddress4] [nvarchar](max) NULL," & _
             "[DeductorAddress5] [nvarchar](max) NULL," & _
             "[DeductorState] [nvarchar](max) NULL," & _
             "[DeductorPincode] [nvarchar](10) NULL," & _
             "[DeductorPhone] [nvarchar](50) NULL," & _
             "[DeductorEmail] [nvarchar](150) NULL," & _
             "[DeductorPAN] [nvarchar](50) NULL," & _
              "[DeductorTAN] [nvarchar](50) NULL," & _
              "[ProvReceiptNo] [nvarchar](50) NULL," & _
             "[CITName] [nvarchar](max) NULL," & _
             "[CITAddress1] [nvarchar](max) NULL," & _
             "[CITAddress2] [nvarchar](max) NULL," & _
             "[CITAddress3] [nvarchar](max) NULL," & _
             "[CITAddress4] [nvarchar](max) NULL," & _
             "[CITAddress5] [nvarchar](max) NULL," & _
             "[CITCity] [nvarchar](50) NULL," & _
             "[CITPin] [nvarchar](50) NULL," & _
             "[PeriodFrom] [nvarchar](50) NULL," & _
             "[PeriodTo] [nvarchar](50) NULL," & _
             "[LastUudatedOn] [nvarchar](50) NULL," & _
             "[FormType] [nvarchar](50) NULL" & _
             ") ON [PRIMARY]"
                ' Runs only when sys.Tables returned no row for this name.
                RunSQL(strSql)


            End If
        Else

            ' PeriodFrom, PeriodTo and LastUudatedOn are stored as text on both databases, so any
            ' date ordering or comparison on them works on strings, not on date values.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
            "AssesseeNo bigint NULL," & _
            "AY nvarchar(10) NULL," & _
            "DeductorName nvarchar(300) NULL," & _
            "DeductorAddress1 nvarchar(300) NULL," & _
            "DeductorAddress2 nvarchar(300) NULL," & _
            "DeductorAddress3 nvarchar(300) NULL," & _
            "DeductorAddress4 nvarchar(300) NULL," & _
            "DeductorAddress5 nvarchar(300) NULL," & _
            "DeductorState nvarchar(300) NULL," & _
            "DeductorPincode nvarchar(10) NULL," & _
            "DeductorPhone nvarchar(50) NULL," & _
            "DeductorEmail nvarchar(150) NULL," & _
            "DeductorPAN nvarchar(50) NULL," & _
            "DeductorTAN nvarchar(50) NULL," & _
            "ProvReceiptNo nvarchar(50) NULL," & _
            "CITName nvarchar(300) NULL," & _
            "CITAddress1 nvarchar(300) NULL," & _
            "CITAddress2 nvarchar(300) NULL," & _
            "CITAddress3 nvarchar(300) NULL," & _
            "CITAddress4 nvarchar(300) NULL," & _
            "CITAddress5 nvarchar(300) NULL," & _
            "CITCity nvarchar(50) NULL," & _
            "CITPin nvarchar(50) NULL," & _
            "PeriodFrom nvarchar(50) NULL," & _
            "PeriodTo nvarchar(50) NULL," & _
            "LastUudatedOn nvarchar(50) NULL," & _
            "FormType nvarchar(50) NULL)"

            RunSQL(strSql)

        End If


' Shared exit label for both the normal path and the error path.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Reports the failure and swallows it; the header table may still be missing after this
        ' message.
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_Certificate_FileHeader_16 " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Makes sure the certificate info table exists. On an existing table it also widens
    ''' CertificateNo and adds four columns. A freshly created table gets all four, PeriodFrom,
    ''' PeriodTo, CertificateNumber and CertificateStatus, at once.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Certificate_Info_16()
        ' This handler applies only until the existing-table branches switch to Resume Next below.
        ' Errors in the existence check or in a CREATE still end up here.
        On Error GoTo Err_Handler

        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        Dim strTableName = "TDS_TRACES_Certificate_Info_16"

        ' The SQL Server existence query. The MySQL branch overwrites strSql with its own
        ' information_schema query before it runs anything.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                ' From here on an error no longer jumps to Err_Handler. Each ALTER below runs
                ' whatever happened to the previous one, so one rejected statement cannot block
                ' the rest.
                On Error Resume Next

                ' Re-types CertificateNo as nvarchar(50) NULL on every call for an existing table,
                ' whatever its current size.
                strSql = "Alter Table [" & strTableName & "] Alter Column CertificateNo [nvarchar](50) NULL"
                RunSQLResumeNext(strSql)

                ' Each ADD is tried on every call. Once the column exists the server rejects it
                ' and execution moves on. Example: an older table that lacks only
                ' CertificateStatus gets the first three ADDs rejected and the fourth one applied.
                strSql = "Alter Table [" & strTableName & "] Add [PeriodFrom] [nvarchar](50) NULL"
                RunSQLResumeNext(strSql)

                strSql = "Alter Table [" & strTableName & "] Add [PeriodTo] [nvarchar](50) NULL"
                RunSQLResumeNext(strSql)

                strSql = "Alter Table [" & strTableName & "] Add [CertificateNumber] [nvarchar](50) NULL"
                RunSQLResumeNext(strSql)

                strSql = "Alter Table [" & strTableName & "] Add [CertificateStatus] [nvarchar](50) NULL"
                ' The last of the four additions. Its order relative to the others does not
                ' matter, because each ADD stands alone.
                RunSQLResumeNext(strSql)


                ' Leaves with Resume Next still active, which ends this call without passing
                ' through Err_Handler.
                Exit Sub
            Else
                dr.Close()
                ' A fresh table already has PeriodFrom, PeriodTo, CertificateNumber and
                ' CertificateStatus, and CertificateNo at nvarchar(50), so the upgrade ALTERs are
                ' not needed on this path.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
             "[AssesseeNo] [bigint] NULL," & _
             "[AY] [nvarchar](10) NULL," & _
             "[FormType] [nvarchar](50) NULL," & _
             "[PeriodFrom] [nvarchar](50) NULL," & _
             "[PeriodTo] [nvarchar](50) NULL," & _
             "[CertificateNo] [nvarchar](50) NULL," & _
             "[DeducteeName] [nvarchar](max) NULL," & _
             "[DeducteePAN] [nvarchar](50) NULL," & _
             "[Address1] [nvarchar](max) NULL," & _
             "[Address2] [nvarchar](max) NULL," & _
             "[Address3] [nvarchar](max) NULL," & _
             "[Address4] [nvarchar](max) NULL," & _
             "[Address5] [nvarchar](max) NULL," & _
             "[TotalTDSDeposited] [float] NULL," & _
             "[AmtToWord] [nvarchar](max) NULL," & _
             "[TotalTDSDeducted] [float] NULL," & _
             "[CertificateNumber] [nvarchar](50) NULL," & _
             "[CertificateStatus] [nvarchar](50) NULL" & _
             ") ON [PRIMARY]"
                RunSQL(strSql)


            End If
        Else

            ' MySQL needs an explicit lookup here, unlike the simpler routines, because the choice
            ' between altering and creating depends on whether the table exists. The lookup is
            ' limited to the database named by strMySQLDBname.
            strSql = "SELECT Table_name from information_schema.tables " & _
                    " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "

            ' The table counts as existing when the first value returned, turned into text, is not
            ' empty.
            If Getsqlvalue(strSql, Nothing).ToString() <> "" Then

                ' Same purpose as on SQL Server: a failing MODIFY or ADD COLUMN must not stop the
                ' statements after it.
                On Error Resume Next

                ' MySQL uses MODIFY where SQL Server uses ALTER COLUMN, and ADD COLUMN where SQL
                ' Server uses ADD. The columns and their order match the SQL Server branch.
                strSql = "Alter Table " & strTableName & " Modify CertificateNo nvarchar(50) NULL"
                ' These statements go through RunSQL, not RunSQLResumeNext, so moving past a
                ' failed statement relies on the Resume Next set above.
                RunSQL(strSql)

                strSql = "Alter Table " & strTableName & " Add COLUMN PeriodFrom nvarchar(50) NULL"
                RunSQL(strSql)

                strSql = "Alter Table " & strTableName & " Add COLUMN PeriodTo nvarchar(50) NULL"
                RunSQL(strSql)

                strSql = "Alter Table " & strTableName & " Add COLUMN CertificateNumber nvarchar(50) NULL"
                RunSQL(strSql)

                strSql = "Alter Table " & strTableName & " Add COLUMN CertificateStatus nvarchar(50) NULL"
                RunSQL(strSql)


                ' Exits with Resume Next active, the same as the SQL Server upgrade path.
                Exit Sub
            Else


                ' Double stands in the place of the SQL Server float columns, and nvarchar(350)
                ' stands in the place of nvarchar(max) for the name, address and amount-in-words
                ' fields.
                strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                "AssesseeNo bigint NULL," & _
                "AY nvarchar(10) NULL," & _
                "FormType nvarchar(50) NULL," & _
                "PeriodFrom nvarchar(50) NULL," & _
                "PeriodTo nvarchar(50) NULL," & _
                "CertificateNo nvarchar(50) NULL," & _
                "DeducteeName nvarchar(350) NULL," & _
                "DeducteePAN nvarchar(50) NULL," & _
                "Address1 nvarchar(350) NULL," & _
                "Address2 nvarchar(350) NULL," & _
                "Address3 nvarchar(350) NULL," & _
                "Address4 nvarchar(350) NULL," & _
                "Address5 nvarchar(350) NULL," & _
                "TotalTDSDeposited Double NULL," & _
                "AmtToWord nvarchar(350) NULL," & _
                "TotalTDSDeducted Double NULL," & _
                "CertificateNumber nvarchar(50) NULL," & _
                "CertificateStatus nvarchar(50) NULL)"

                RunSQL(strSql)

            End If

        End If


' Exit point for the create paths and for the handler. The upgrade paths have already returned by
' this point.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Reached only from errors raised before Resume Next took effect, such as in
        ' CheckDatabaseConnection, GetReader, Getsqlvalue or a CREATE.
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_Certificate_Info_16 " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Makes sure the wide Part B table of salary, deduction and tax amounts exists, stored next to
    ''' AssesseeNo, AY, FormType, CertificateNo and EmployeePAN. On an existing table it adds
    ''' Ded16ia, the only column this routine ever adds.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form_16_PartB()
        On Error GoTo Err_Handler

        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        Dim strTableName = "TDS_TRACES_Form_16_PartB"

        ' The SQL Server existence query. The MySQL branch replaces it with an information_schema
        ' lookup.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            If dr.HasRows = True Then
                ' Resume Next is set before the reader is closed here, so even a failure while
                ' closing is ignored from this point on.
                On Error Resume Next
                dr.Close()
                ' Tried on every call for an existing table. When Ded16ia is already present the
                ' ADD fails and the routine still exits normally.
                strSql = "Alter Table [" & strTableName & "] Add [Ded16ia] [float] NULL"
                RunSQLResumeNext(strSql)

                Exit Sub
            Else
                dr.Close()
                ' All amounts are float, so they carry binary floating-point rounding. FormDate
                ' and FormPlace are text.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
             "[AssesseeNo] [bigint] NULL," & _
             "[AY] [nvarchar](10) NULL," & _
             "[FormType] [nvarchar](50) NULL," & _
             "[CertificateNo] [nvarchar](50) NULL," & _
             "[EmployeePAN] [nvarchar](50) NULL," & _
             "[SalaryA] [float] NULL," & _
             "[SalaryB] [float] NULL," & _
             "[SalaryC] [float] NULL," & _
             "[TotalGrossSalary] [float] NULL," & _
             "[Deduction10] [float] NULL," & _
             "[SalaryAfterDeduction10] [float] NULL," & _
             "[EntertainmentAllowance] [float] NULL," & _
             "[ProfTax] [float] NULL," & _
             "[Ded16ia] [float] NULL," & _
             "[Total16Deduction] [float] NULL," & _
             "[IncomeChargeableToSalary] [float] NULL," & _
             "[TotalOtherIncome] [float] NULL," & _
             "[GrossTotalIncome] [float] NULL," & _
             "[Gross80CCE] [float] NULL," & _
             "[Deductible80CCE] [float] NULL," & _
             "[OtherChapVIA] [float] NULL," & _
             "[AggregateChapVIADeduction] [float] NULL," & _
             "[TotalIncome] [float] NULL," & _
             "[TaxOnTotalIncome] [float] NULL," & _
             "[EduCess] [float] NULL," & _
             "[TaxPayable] [float] NULL," & _
             "[Relief89] [float] NULL," & _
             "[BalanceTaxPayable] [float] NULL," & _
             "[FormPlace] [nvarchar](50) NULL," & _
             "[FormDate] [nvarchar](50) NULL," & _
             "[PreviousEmployerTaxableSal] [float] NULL," & _
             "[TotalSal] [float] NULL," & _
             "[Rebate87A] [float] NULL," & _
             "[TaxAfterRebate] [float] NULL," & _
             "[Surcharge] [float] NULL," & _
             "[TDSCurrEmployer] [float] NULL," & _
             "[TDSPrevEmployer] [float] NULL," & _
             "[TotalTDS] [float] NULL," & _
             "[BalanceRefund] [float] NULL" & _
             ") ON [PRIMARY]"
                ' Creates the table only when sys.Tables found nothing. New tables already include
                ' Ded16ia.
                RunSQL(strSql)


            End If
        Else

            ' Looks for the table in the configured MySQL database so that the code can choose
            ' between adding the column and creating the table.
            strSql = "SELECT Table_name from information_schema.tables " & _
                    " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "

            ' A non-empty scalar result means the table exists.
            If Getsqlvalue(strSql, Nothing).ToString() <> "" Then

                ' Keeps a rejected ADD COLUMN from reaching Err_Handler.
                On Error Resume Next

                ' Double on MySQL matches the float used for this column on SQL Server.
                strSql = "Alter Table " & strTableName & " Add COLUMN Ded16ia Double NULL"
                RunSQL(strSql)

                ' Exits before the CREATE, with Resume Next still in force.
                Exit Sub
            Else


                ' The column list matches the SQL Server CREATE one for one, with Double in place
                ' of float.
                strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                    "AssesseeNo bigint NULL," & _
                    "AY nvarchar(10) NULL," & _
                    "FormType nvarchar(50) NULL," & _
                    "CertificateNo nvarchar(50) NULL," & _
                    "EmployeePAN nvarchar(50) NULL," & _
                    "SalaryA Double NULL," & _
                    "SalaryB Double NULL," & _
                    "SalaryC Double NULL," & _
                    "TotalGrossSalary Double NULL," & _
                    "Deduction10 Double NULL," & _
                    "SalaryAfterDeduction10 Double NULL," & _
                    "EntertainmentAllowance Double NULL," & _
                    "ProfTax Double NULL," & _
                    "Ded16ia Double NULL," & _
                    "Total16Deduction Double NULL," & _
                    "IncomeChargeableToSalary Double NULL," & _
                    "TotalOtherIncome Double NULL," & _
                    "GrossTotalIncome Double NULL," & _
                    "Gross80CCE Double NULL," & _
                    "Deductible80CCE Double NULL," & _
                    "OtherChapVIA Double NULL," & _
                    "AggregateChapVIADeduction Double NULL," & _
                    "TotalIncome Double NULL," & _
                    "TaxOnTotalIncome Double NULL," & _
                    "EduCess Double NULL," & _
                    "TaxPayable Double NULL," & _
                    "Relief89 Double NULL," & _
                    "BalanceTaxPayable Double NULL," & _
                    "FormPlace nvarchar(50) NULL," & _
                    "FormDate nvarchar(50) NULL," & _
                    "PreviousEmployerTaxableSal Double NULL," & _
                    "TotalSal Double NULL," & _
                    "Rebate87A Double NULL," & _
                    "TaxAfterRebate Double NULL," & _
                    "Surcharge Double NULL," & _
                    "TDSCurrEmployer Double NULL," & _
                    "TDSPrevEmployer Double NULL," & _
                    "TotalTDS Double NULL," & _
                    "BalanceRefund Double NULL)"

                RunSQL(strSql)

            End If

        End If


' Common exit for the create paths and for the handler.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Reports and swallows the error, so Part B data writes that follow may meet a missing
        ' table.
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_Form_16_PartB " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Create-if-missing for the ChapVIA detail table, one row per description and SectionID
    ''' holding gross, qualifying and deductible amounts. An existing table is never altered.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_ChapVIA_Details()
        On Error GoTo Err_Handler

        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        Dim strTableName = "TDS_TRACES_Form16_ChapVIA_Details"

        ' Only the SQL Server branch uses this query. MySQL relies on IF NOT EXISTS.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                ' AY is nvarchar(50) here, wider than the nvarchar(10) used by most other tables
                ' in this file, so joins on AY compare columns of different declared sizes.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
             "[AssesseeNo] [bigint] NULL," & _
             "[AY] [nvarchar](50) NULL," & _
             "[FormType] [nvarchar](50) NULL," & _
             "[DeducteePAN] [nvarchar](50) NULL," & _
             "[CertificateNo] [nvarchar](50) NULL," & _
             "[Description] [nvarchar](max) NULL," & _
             "[SectionID] [nvarchar](50) NULL," & _
             "[GrossAmount] [float] NULL," & _
             "[QualifyingAmt] [float] NULL," & _
             "[DeductibleAmt] [float] NULL" & _
             ") ON [PRIMARY]"
                RunSQL(strSql)


            End If
        Else

            ' Description is nvarchar(500) on MySQL against nvarchar(max) on SQL Server.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
             "AssesseeNo bigint NULL," & _
             "AY nvarchar(50) NULL," & _
             "FormType nvarchar(50) NULL," & _
             "DeducteePAN nvarchar(50) NULL," & _
             "CertificateNo nvarchar(50) NULL," & _
             "Description nvarchar(500) NULL," & _
             "SectionID nvarchar(50) NULL," & _
             "GrossAmount Double NULL," & _
             "QualifyingAmt Double NULL," & _
             "DeductibleAmt Double NULL)"

            RunSQL(strSql)


        End If


' Shared exit label.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Error text names this routine so that a failed ChapVIA table check can be told apart
        ' from the others.
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_Form16_ChapVIA_Details " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Create-if-missing for the detail lines behind the Deduction10 total, one description and
    ''' amount per row. An existing table is left unchanged.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Deduction10_Details()
        On Error GoTo Err_Handler

        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        Dim strTableName = "TDS_TRACES_Form16_Deduction10_Details"

        ' The existence test on SQL Server, matched by table name only.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                ' Amount is float and the same details can be inserted more than once, because the
                ' table has no key.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
             "[AssesseeNo] [bigint] NULL," & _
            "[AY] [nvarchar](10) NULL," & _
             "[FormType] [nvarchar](50) NULL," & _
             "[CertificateNo] [nvarchar](50) NULL," & _
             "[DeducteePAN] [nvarchar](50) NULL," & _
             "[Description] [nvarchar](max) NULL," & _
             "[Amount] [float] NULL" & _
             ") ON [PRIMARY]"
                RunSQL(strSql)


            End If
        Else

            ' The trailing space after the closing parenthesis has no effect on the statement.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
             "AssesseeNo bigint NULL," & _
            "AY nvarchar(10) NULL," & _
             "FormType nvarchar(50) NULL," & _
             "CertificateNo nvarchar(50) NULL," & _
             "DeducteePAN nvarchar(50) NULL," & _
             "Description nvarchar(500) NULL," & _
             "Amount Double NULL) "

            RunSQL(strSql)
        End If


' Exit point after either creation or a found table.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Shows the error and returns. The caller continues as if the check had succeeded.
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_Form16_Deduction10_Details " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Create-if-missing for investment detail rows, each with a description, a SectionID and a
    ''' gross amount. An existing table is not altered.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Investment_Details()
        On Error GoTo Err_Handler

        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        Dim strTableName = "TDS_TRACES_Form16_Investment_Details"

        ' On SQL Server, a table of this name in any schema counts as already present.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                ' Only GrossAmount is stored for investments. Qualifying and deductible figures
                ' appear only in the ChapVIA detail table.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
             "[AssesseeNo] [bigint] NULL," & _
              "[AY] [nvarchar](10) NULL," & _
             "[FormType] [nvarchar](50) NULL," & _
             "[DeducteePAN] [nvarchar](50) NULL," & _
             "[CertificateNo] [nvarchar](50) NULL," & _
             "[Description] [nvarchar](max) NULL," & _
             "[SectionID] [nvarchar](50) NULL," & _
             "[GrossAmount] [float] NULL" & _
             ") ON [PRIMARY]"
                RunSQL(strSql)


            End If
        Else

            ' Description is capped at 500 characters on MySQL, against nvarchar(max) on SQL
            ' Server.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
             "AssesseeNo bigint NULL," & _
              "AY nvarchar(10) NULL," & _
             "FormType nvarchar(50) NULL," & _
             "DeducteePAN nvarchar(50) NULL," & _
             "CertificateNo nvarchar(50) NULL," & _
             "Description nvarchar(500) NULL," & _
             "SectionID nvarchar(50) NULL," & _
             "GrossAmount Double NULL)"

            RunSQL(strSql)


        End If


' Shared exit label.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Reports the failure with this routine's name and returns without raising.
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_Form16_Investment_Details " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Create-if-missing for other-income detail rows of description and amount, which keeps AY at
    ''' nvarchar(50) like the ChapVIA table.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Other_Income_Details()
        On Error GoTo Err_Handler

        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        Dim strTableName = "TDS_TRACES_Form16_Other_Income_Details"

        ' Used only when blnIsMySql is False.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                ' Has the same shape as the Deduction10 detail table except for the wider AY
                ' column.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
             "[AssesseeNo] [bigint] NULL," & _
             "[AY] [nvarchar](50) NULL," & _
             "[FormType] [nvarchar](50) NULL," & _
             "[DeducteePAN] [nvarchar](50) NULL," & _
             "[CertificateNo] [nvarchar](50) NULL," & _
             "[Description] [nvarchar](max) NULL," & _
             "[Amount] [float] NULL" & _
             ") ON [PRIMARY]"
                RunSQL(strSql)


            End If
        Else

            ' IF NOT EXISTS makes repeated calls a no-op once the table exists.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
             "AssesseeNo bigint NULL," & _
             "AY nvarchar(50) NULL," & _
             "FormType nvarchar(50) NULL," & _
             "DeducteePAN nvarchar(50) NULL," & _
             "CertificateNo nvarchar(50) NULL," & _
             "Description nvarchar(500) NULL," & _
             "Amount Double NULL)"

            RunSQL(strSql)


        End If


' Exit point for both the normal path and the error path.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Error message for a failed other-income table check.
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_Form16_Other_Income_Details " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Create-if-missing for the payment summary table, the only table in this file with a
    ''' generated key. It records amounts paid, deducted and deposited per receipt and quarter.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Payment_Summary()
        On Error GoTo Err_Handler

        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        Dim strTableName = "TDS_TRACES_Form16_Payment_Summary"

        ' The existence test on SQL Server, as in the other routines.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                ' ID is an IDENTITY starting at 1 and stepping by 1, and it is the clustered
                ' primary key, so inserts must leave ID out. The constraint name is built from the
                ' table name and comes out as PK_TDS_TRACES_Form16_Payment_Summary.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                         "[AssesseeNo] [bigint] NULL,[AY] [nvarchar](50) NULL," & _
                        "[AmtPaid] [float] NULL,[TaxAmtDeducted] [float] NULL,[TaxAmtDeposited] [float] NULL," & _
                        "[ReceiptNo] [nvarchar](50) NULL,[Quarter] [nvarchar](50) NULL,[BookingStatus] [nvarchar](50) NULL," & _
                        "[CertificateNo] [nvarchar](50) NULL,[FormType] [nvarchar](50) NULL " & _
                         "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ([ID] ASC)" & _
                         "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, " & _
                         "ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                      ") ON [PRIMARY]"
                RunSQL(strSql)


            End If
        Else
            ' MySQL requires an AUTO_INCREMENT column to be a key, which the trailing PRIMARY KEY
            ' clause supplies. The backticks are MySQL identifier quoting.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
              "ID bigint NOT NULL AUTO_INCREMENT," & _
             "AssesseeNo bigint NULL," & _
             "AY nvarchar(50) NULL," & _
             "AmtPaid Double NULL," & _
             "TaxAmtDeducted Double NULL," & _
             "TaxAmtDeposited Double NULL," & _
             "ReceiptNo nvarchar(50) NULL," & _
             "Quarter nvarchar(50) NULL," & _
             "BookingStatus nvarchar(50) NULL," & _
             "CertificateNo nvarchar(50) NULL," & _
             "FormType nvarchar(50) NULL ,PRIMARY KEY (`ID`));"

            RunSQL(strSql)
        End If


' Common exit for both dialects.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Error message for a failed payment summary table check.
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_Form16_Payment_Summary " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err_Handler
    End Sub

    Private Sub CheckTableTDS_TRACES_AnnexureI_BIN_Details_16()
        On Error GoTo Err_Handler

        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        Dim strTableName = "TDS_TRACES_AnnexureI_BIN_Details_16"

        ' Used only by the SQL Server branch.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                ' Lets the second ALTER run even if the first one fails.
                On Error Resume Next
                ' Runs on every call for an existing table and sets CertificateNo to nvarchar(50)
                ' NULL.
                strSql = "Alter Table [" & strTableName & "] Alter Column CertificateNo [nvarchar](50) NULL"
                RunSQLResumeNext(strSql)

                ' Same for FormType. Both columns end up matching the sizes used by the CREATE
                ' below.
                strSql = "Alter Table [" & strTableName & "] Alter Column FormType [nvarchar](50) NULL"
                RunSQLResumeNext(strSql)


                ' Exits with Resume Next active, which bypasses Err_Handler.
                Exit Sub
            Else
                dr.Close()
                ' Most text columns here are nvarchar(10), which limits ReceiptNo0f24G, DDOSeqNo,
                ' TaxDepositedDate and BookingStatus to ten characters each.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
             "[AssesseeNo] [bigint] NULL," & _
             "[AY] [nvarchar](10) NULL," & _
             "[TaxDeposited] [float] NULL," & _
             "[ReceiptNo0f24G] [nvarchar](10) NULL," & _
             "[DDOSeqNo] [nvarchar](10) NULL," & _
             "[TaxDepositedDate] [nvarchar](10) NULL," & _
             "[BookingStatus] [nvarchar](10) NULL," & _
             "[CertificateNo] [nvarchar](50) NULL," & _
             "[FormType] [nvarchar](50) NULL," & _
             "[DeducteePAN] [nvarchar](20) NULL" & _
             ") ON [PRIMARY]"
                RunSQL(strSql)


            End If
        Else
            ' No MODIFY is issued on this path, so an older MySQL table keeps its existing
            ' CertificateNo and FormType definitions.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
              "AssesseeNo bigint NULL," & _
             "AY nvarchar(10) NULL," & _
             "TaxDeposited Double NULL," & _
             "ReceiptNo0f24G nvarchar(10) NULL," & _
             "DDOSeqNo nvarchar(10) NULL," & _
             "TaxDepositedDate nvarchar(10) NULL," & _
             "BookingStatus nvarchar(10) NULL," & _
             "CertificateNo nvarchar(50) NULL," & _
             "FormType nvarchar(50) NULL," & _
             "DeducteePAN nvarchar(20) NULL)"
            RunSQL(strSql)
        End If


' Exit point for the create paths and the handler.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_AnnexureI_BIN_Details_16 " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Makes sure the Annexure II table of challan deposits, with BSR code and challan serial
    ''' number, exists. On an existing table, on either database, it re-types CertificateNo and
    ''' FormType to nvarchar(50).
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_AnnexureII_TDS_Details_16()
        On Error GoTo Err_Handler

        Dim strSql As String

        'Check Client Connected to Server
        CheckDatabaseConnection()


        Dim strTableName = "TDS_TRACES_AnnexureII_TDS_Details_16"

        ' The SQL Server existence query. The MySQL branch uses information_schema instead.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

        If GalreRen_TDS.blnIsMySql = False Then
            Dim dr As SqlClient.SqlDataReader
            dr = GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                ' Keeps a failing ALTER from reaching Err_Handler, so the FormType change still
                ' runs.
                On Error Resume Next
                ' Re-types CertificateNo on every call for an existing table.
                strSql = "Alter Table [" & strTableName & "] Alter Column CertificateNo [nvarchar](50) NULL"
                RunSQLResumeNext(strSql)

                strSql = "Alter Table [" & strTableName & "] Alter Column FormType [nvarchar](50) NULL"
                RunSQLResumeNext(strSql)

                ' Leaves before the CREATE, with Resume Next in force.
                Exit Sub
            Else
                dr.Close()
                ' BankBranchBSRCode, ChallanSrNo, TaxDepositedDate and BookingStatus are limited
                ' to ten characters each.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
             "[AssesseeNo] [bigint] NULL," & _
             "[AY] [nvarchar](10) NULL," & _
             "[TaxDeposited] [float] NULL," & _
             "[BankBranchBSRCode] [nvarchar](10) NULL," & _
             "[ChallanSrNo] [nvarchar](10) NULL," & _
             "[TaxDepositedDate] [nvarchar](10) NULL," & _
             "[BookingStatus] [nvarchar](10) NULL," & _
             "[CertificateNo] [nvarchar](50) NULL," & _
             "[FormType] [nvarchar](50) NULL," & _
             "[DeducteePAN] [nvarchar](50) NULL" & _
             ") ON [PRIMARY]"
                RunSQL(strSql)

            End If
        Else

            ' The MySQL lookup, limited to the configured database, decides between modifying and
            ' creating.
            strSql = "SELECT Table_name from information_schema.tables " & _
                    " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "

            ' A non-empty result means the table exists.
            If Getsqlvalue(strSql, Nothing).ToString() <> "" Then

                On Error Resume Next

                ' MODIFY is MySQL's way to re-declare a column and does the same job as ALTER
                ' COLUMN above.
                strSql = "Alter Table " & strTableName & " Modify CertificateNo nvarchar(50) NULL"
                RunSQL(strSql)


                ' Runs even if the CertificateNo change failed, because of the Resume Next above.
                strSql = "Alter Table " & strTableName & " Modify FormType nvarchar(50) NULL"
                RunSQL(strSql)

                Exit Sub

            Else

                ' The column list mirrors the SQL Server CREATE, with Double in place of float.
                strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                     "AssesseeNo bigint NULL," & _
                    "AY nvarchar(10) NULL," & _
                    "TaxDeposited Double NULL," & _
                    "BankBranchBSRCode nvarchar(10) NULL," & _
                    "ChallanSrNo nvarchar(10) NULL," & _
                    "TaxDepositedDate nvarchar(10) NULL," & _
                    "BookingStatus nvarchar(10) NULL," & _
                    "CertificateNo nvarchar(50) NULL," & _
                    "FormType nvarchar(50) NULL," & _
                    "DeducteePAN nvarchar(50) NULL)"

                RunSQL(strSql)

            End If
        End If


' Shared exit label for both dialects.
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Reports the failure with this routine's name and swallows it.
        MsgBox("Error at frmForm16: CheckTableTDS_TRACES_AnnexureII_TDS_Details_16 " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err_Handler
    End Sub


End Class
