' Creates the tables that hold TRACES certificate data, one method per table, in SQL Server or
' MySQL syntax depending on blnIsMySql. Each method calls CheckDatabaseConnection, checks whether
' its table exists, and either creates it or returns. For the certificate info and Part B tables,
' it instead runs ALTER statements that add newer columns to a table that already exists. The
' methods share only Connect, blnIsMySql and strMySQLDBname, and they have no required order among
' themselves. Calling one again leaves the table as the first call did, because an existing table
' is skipped or only gets ALTERs whose failures are passed over.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Drawing2D
Imports System.IO.Path
#Disable Warning
Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On SQL Server the table is looked up in sys.Tables and created only when no row comes back;
    ''' on MySQL, CREATE TABLE IF NOT EXISTS does the check. An existing table is never altered, so
    ''' a column added to these definitions reaches only databases where the table is still missing.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Certificate_File_Traler_16()
        ' Any runtime error below jumps to ErrorHandler, which reports it and leaves through
        ' Label0, so one failed step abandons the rest of the method without raising the error to
        ' the caller.
        On Error GoTo ErrorHandler
        Call CheckDatabaseConnection()
        Dim sqlstring, strsql, strQuery As String
        Dim dr As SqlClient.SqlDataReader
        Dim strTableName As String
        strTableName = "TDS_TRACES_Certificate_File_Traler_16"
        ' The lookup matches on table name only, with no schema filter, so a table of this name in
        ' any schema counts as present. With this table name the text becomes Select * from
        ' sys.Tables where name ='TDS_TRACES_Certificate_File_Traler_16'. The MySQL branch never
        ' runs it.
        sqlstring = "Select * from sys.Tables where name ='" & strTableName & "'"

        ' False selects SQL Server syntax, with bracketed identifiers, float and nvarchar(max);
        ' True selects MySQL syntax, with Double and fixed nvarchar lengths. Both definitions must
        ' be edited together to keep the two databases alike.
        If blnIsMySql = False Then
            dr = Connect.GetReader(sqlstring)
            ' HasRows is True when sys.Tables already lists the table; the reader is closed before
            ' leaving so it is not left open on the connection.
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            End If
            dr.Close()

            ' Every column is nullable and there is no key, so the table itself does not stop
            ' duplicate rows for the same AssesseeNo and AY.
            sqlstring = "CREATE TABLE [dbo].[" & strTableName & "](" &
                          "[AssesseeNo] [bigint] NULL," &
                          "[AY] [nvarchar](10) NULL," &
                          "[FormType] [nvarchar](50) NULL," &
                          "[UtilityVersion] [nvarchar](50) NULL," &
                          "[AuthorizePerson] [nvarchar](200) NULL," &
                          "[AuthorizePersonFatherName] [nvarchar](200) NULL," &
                          "[Designation] [nvarchar](150) NULL," &
                          "[CityPlace] [nvarchar](100) NULL) ON [PRIMARY]"


            Connect.RunSql(sqlstring)
        Else
            ' IF NOT EXISTS makes the statement do nothing when the table is already there, so
            ' this branch needs no separate lookup; an existing table keeps whatever columns it
            ' had.
            sqlstring = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                          "AssesseeNo bigint NULL," &
                          "AY nvarchar(10) NULL," &
                            "FormType nvarchar(50) NULL," &
                          "UtilityVersion nvarchar(50) NULL," &
                          "AuthorizePerson nvarchar(200) NULL," &
                          "AuthorizePersonFatherName nvarchar(200) NULL," &
                          "Designation nvarchar(150) NULL," &
                          "CityPlace nvarchar(100) NULL)"

            Connect.RunSql(sqlstring)
        End If

Label0:
        Exit Sub
' The error text is shown in an information box, and Resume Label0 clears the error and jumps to
' Exit Sub, so the caller carries on normally while the table may still be missing.
ErrorHandler:
        MsgBox("Error at frmForm16TRACESFY1819: CheckTableTDS_TRACES_Certificate_File_Traler_16 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Label0

    End Sub
    ''' <summary>
    ''' Same check-then-create pattern for the header table. An existing table is never altered, so
    ''' columns added here won't appear in databases that already have it.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Certificate_FileHeader_16()
        On Error GoTo ErrorHandler
        Call CheckDatabaseConnection()
        Dim sqlstring, strsql, strQuery As String
        Dim dr As SqlClient.SqlDataReader
        Dim strTableName As String
        strTableName = "TDS_TRACES_Certificate_FileHeader_16"
        sqlstring = "Select * from sys.Tables where name ='" & strTableName & "'"

        If blnIsMySql = False Then
            dr = Connect.GetReader(sqlstring)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            End If
            dr.Close()

            ' Name, address and state columns are nvarchar(max) here but nvarchar(400) on MySQL,
            ' so text longer than 400 characters fits only the SQL Server table. Pincode, phone,
            ' e-mail, PAN, TAN and CIT city and pin keep the same lengths in both branches. Code
            ' that reads or writes the table must use column names such as LastUudatedOn exactly
            ' as spelled.
            sqlstring = "CREATE TABLE [dbo].[" & strTableName & "](" &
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


            Connect.RunSql(sqlstring)
        Else
            ' Both definitions list the same 27 columns in the same order; only the nvarchar(max)
            ' columns become nvarchar(400).
            sqlstring = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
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

            Connect.RunSql(sqlstring)

        End If
Label0:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm16TRACESFY1819: CheckTableTDS_TRACES_Certificate_FileHeader_16 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Label0

    End Sub
    ''' <summary>
    ''' Unlike the trailer and header methods, this one upgrades an existing table in both dialects:
    ''' CertificateNo is set to nvarchar(50), and PeriodFrom and PeriodTo are added. Only a missing
    ''' table gets the full CREATE.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Certificate_Info_16()
        On Error GoTo ErrorHandler
        Call CheckDatabaseConnection()
        Dim sqlstring, strsql, strQuery As String
        Dim dr As SqlClient.SqlDataReader
        Dim strTableName As String
        strTableName = "TDS_TRACES_Certificate_Info_16"
        sqlstring = "Select * from sys.Tables where name ='" & strTableName & "'"

        If blnIsMySql = False Then
            dr = Connect.GetReader(sqlstring)
            If dr.HasRows = True Then
                dr.Close()
                ' From here on, errors no longer reach ErrorHandler. An ALTER that fails, such as
                ' adding a column the table already has, is skipped and the next one runs, so the
                ' upgrade can be repeated on every call.
                On Error Resume Next
                ' Redefining CertificateNo as nvarchar(50) NULL leaves a table that already has
                ' that definition as it was. This statement does not create the column if it is
                ' absent.
                sqlstring = "Alter Table [" & strTableName & "] Alter Column CertificateNo [nvarchar](50) NULL"
                Connect.RunSqlResumeNext(sqlstring)

                ' In an upgraded table, PeriodFrom and PeriodTo come after all existing columns,
                ' while a newly created table has them right after FormType. Code must therefore
                ' select these columns by name, not by position.
                sqlstring = "Alter Table [" & strTableName & "] Add [PeriodFrom] [nvarchar](50) NULL"
                Connect.RunSqlResumeNext(sqlstring)

                sqlstring = "Alter Table [" & strTableName & "] Add [PeriodTo] [nvarchar](50) NULL"
                Connect.RunSqlResumeNext(sqlstring)

                ' Returning here skips the CREATE below, and the On Error Resume Next set above
                ' ends with the method.
                Exit Sub
            End If
            dr.Close()

            ' TotalTDSDeposited and TotalTDSDeducted are float, an approximate type, so sums of
            ' these amounts can carry small rounding differences.
            sqlstring = "CREATE TABLE [dbo].[" & strTableName & "](" &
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


            Connect.RunSql(sqlstring)
        Else

            ' MySQL has no sys.Tables, so existence is checked in information_schema.tables,
            ' limited to the schema named in strMySQLDBname. The table counts as present when
            ' Getsqlvalue returns its name.
            sqlstring = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "
            If (Connect.Getsqlvalue(sqlstring, Nothing)).ToString <> "" Then
                ' As in the SQL Server branch, failures of the upgrade statements are passed over
                ' so each ALTER is tried in turn; here they go through RunSql rather than
                ' RunSqlResumeNext.
                On Error Resume Next
                ' MODIFY is the MySQL form of the ALTER COLUMN used in the SQL Server branch, with
                ' the same target type.
                sqlstring = "Alter Table " & strTableName & " Modify CertificateNo nvarchar(50) NULL"
                Connect.RunSql(sqlstring)

                ' ADD COLUMN fails when the column already exists, which is the case on every call
                ' after the first successful upgrade; the error is passed over.
                sqlstring = "Alter Table " & strTableName & " Add COLUMN PeriodFrom nvarchar(50) NULL"
                Connect.RunSql(sqlstring)

                sqlstring = "Alter Table " & strTableName & " Add COLUMN PeriodTo nvarchar(50) NULL"
                Connect.RunSql(sqlstring)

                Exit Sub
            End If


            ' Here the nvarchar(max) columns become nvarchar(500) and float becomes Double. IF NOT
            ' EXISTS means no error is raised if the table appeared after the lookup above.
            sqlstring = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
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

            Connect.RunSql(sqlstring)

        End If
Label0:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm16TRACESFY1819: CheckTableTDS_TRACES_Certificate_Info_16 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Label0

    End Sub
    ''' <summary>
    ''' Creates the Part B table when it is absent; when it exists, it tries to add BalanceRefund.
    ''' Each row holds one certificate's salary, section 10 exemptions, deductions and tax figures
    ''' as separate nullable numeric columns.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form_16New_PartB()
        On Error GoTo ErrorHandler
        Call CheckDatabaseConnection()
        Dim sqlstring, strsql, strQuery As String
        Dim dr As SqlClient.SqlDataReader
        Dim strTableName As String
        strTableName = "TDS_TRACES_Form_16New_PartB"
        sqlstring = "Select * from sys.Tables where name ='" & strTableName & "'"

        If blnIsMySql = False Then
            dr = Connect.GetReader(sqlstring)
            If dr.HasRows = True Then
                ' Resume Next is turned on before the reader is closed, so a failure in Close or
                ' in the ALTER is passed over instead of being reported.
                On Error Resume Next
                dr.Close()

                ' BalanceRefund is already in the CREATE below, so this ALTER only changes a table
                ' that lacks the column; on a table that has it, the ADD fails and is ignored.
                sqlstring = "Alter Table [" & strTableName & "] Add [BalanceRefund] [float] NULL"
                Connect.RunSqlResumeNext(sqlstring)

                Exit Sub
            End If
            dr.Close()

            ' Names that begin with a digit, such as 80CGross, are bracketed because T-SQL needs
            ' delimiters for identifiers that start with a digit. Each deduction has Gross and
            ' Deductible columns, and 80G, 80TTA and OtherChapVIA also have a Qualifying column.
            sqlstring = "CREATE TABLE [dbo].[" & strTableName & "](" &
                          "[AssesseeNo] [bigint] NULL," &
                          "[AY] [nvarchar](10) NULL," &
                       "[FormType] [nvarchar](50) NULL," &
                       "[CertificateNo] [nvarchar](50) NULL," &
                       "[EmployeePAN] [nvarchar](50) NULL," &
                       "[SalaryA] [float] NULL," &
                       "[SalaryB] [float] NULL," &
                       "[SalaryC] [float] NULL," &
                       "[TotalGrossSalary] [float] NULL," &
                        "[PreviousEmployerTaxableSal] [float] NULL," &
                       "[TravelConcession10Of5] [float] NULL," &
                       "[Gratuity10of10] [float] NULL," &
                       "[CommutedPension10of10A] [float] NULL," &
                       "[LeaveEncashment10Of10AA] [float] NULL," &
                       "[HRA10of13A] [float] NULL," &
                       "[OtherSection10Exempt] [float] NULL," &
                       "[Deduction10] [float] NULL," &
                       "[CurrEmployerSalaryAfterUnderSec10Ded] [float] NULL," &
                       "[StandardDeduction] [float] NULL," &
                       "[EntertainmentAllowance] [float] NULL," &
                       "[ProfTax] [float] NULL," &
                       "[Total16Deduction] [float] NULL," &
                       "[IncomeChargeableToSalary] [float] NULL," &
                       "[TotalHPIncome] [float] NULL," &
                       "[TotalOtherIncome] [float] NULL," &
                       "[TotalOtherSourceIncome] [float] NULL," &
                       "[GrossTotalIncome] [float] NULL," &
                       "[80CGross] [float] NULL," &
                       "[80CDeductible] [float] NULL," &
                       "[80CCCGross] [float] NULL," &
                       "[80CCCDeductible] [float] NULL," &
                       "[80CCD1Gross] [float] NULL," &
                       "[80CCD1Deductible] [float] NULL," &
                       "[80CCEGross] [float] NULL," &
                       "[80CCEDeductible] [float] NULL," &
                       "[80CCD1BGross] [float] NULL," &
                       "[80CCD1BDeductible] [float] NULL," &
                       "[80CCD2Gross] [float] NULL," &
                       "[80CCD2Deductible] [float] NULL," &
                       "[80DGross] [float] NULL," &
                       "[80DDeductible] [float] NULL," &
                       "[80EGross] [float] NULL," &
                       "[80EDeductible] [float] NULL," &
                       "[80GGross] [float] NULL," &
                       "[80GQualifying] [float] NULL," &
                       "[80GDeductible] [float] NULL," &
                       "[80TTAGross] [float] NULL," &
                       "[80TTAQualifying] [float] NULL," &
                       "[80TTADeductible] [float] NULL," &
                       "[OtherChapVIAGross] [float] NULL," &
                       "[OtherChapVIAQualifying] [float] NULL," &
                       "[OtherChapVIADeductible] [float] NULL," &
                        "[AggregateChapVIADeduction] [float] NULL," &
                       "[TotalTaxableIncome] [float] NULL," &
                       "[TaxOnTotalIncome] [float] NULL," &
                       "[Rebate87A] [float] NULL," &
                       "[Surcharge] [float] NULL," &
                       "[EduCess] [float] NULL," &
                       "[TaxPayable] [float] NULL," &
                       "[Relief89] [float] NULL," &
                       "[BalanceTaxPayable] [float] NULL," &
                       "[TDSCurrEmployer] [float] NULL," &
                       "[TDSPrevEmployer] [float] NULL," &
                       "[TotalTDS] [float] NULL," &
                       "[BalanceRefund] [float] NULL," &
                       "[FormPlace] [nvarchar](50) NULL," &
                       "[FormDate] [nvarchar](50) NULL," &
                       ") ON [PRIMARY]"


            Connect.RunSql(sqlstring)
        Else

            ' Same information_schema lookup as in the certificate info method: a returned table
            ' name means the table exists and only the upgrade runs.
            sqlstring = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "
            If (Connect.Getsqlvalue(sqlstring, Nothing)).ToString <> "" Then
                On Error Resume Next
                ' Double here matches the float used for BalanceRefund in the SQL Server branch.
                sqlstring = "Alter Table " & strTableName & " Add COLUMN BalanceRefund Double NULL"
                Connect.RunSql(sqlstring)

                Exit Sub
            End If


            ' MySQL accepts names such as 80CGross without quoting, because an identifier may
            ' start with a digit as long as it is not all digits. Every amount column is Double,
            ' matching float in the SQL Server branch.
            sqlstring = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                          "AssesseeNo bigint NULL," &
                          "AY nvarchar(10) NULL," &
                       "FormType nvarchar(50) NULL," &
                       "CertificateNo nvarchar(50) NULL," &
                       "EmployeePAN nvarchar(50) NULL," &
                       "SalaryA Double NULL," &
                       "SalaryB Double NULL," &
                       "SalaryC Double NULL," &
                       "TotalGrossSalary Double NULL," &
                        "PreviousEmployerTaxableSal Double NULL," &
                       "TravelConcession10Of5 Double NULL," &
                       "Gratuity10of10 Double NULL," &
                       "CommutedPension10of10A Double NULL," &
                       "LeaveEncashment10Of10AA Double NULL," &
                       "HRA10of13A Double NULL," &
                       "OtherSection10Exempt Double NULL," &
                       "Deduction10 Double NULL," &
                       "CurrEmployerSalaryAfterUnderSec10Ded Double NULL," &
                       "StandardDeduction Double NULL," &
                       "EntertainmentAllowance Double NULL," &
                       "ProfTax Double NULL," &
                       "Total16Deduction Double NULL," &
                       "IncomeChargeableToSalary Double NULL," &
                       "TotalHPIncome Double NULL," &
                       "TotalOtherIncome Double NULL," &
                       "TotalOtherSourceIncome Double NULL," &
                       "GrossTotalIncome Double NULL," &
                       "80CGross Double NULL," &
                       "80CDeductible Double NULL," &
                       "80CCCGross Double NULL," &
                       "80CCCDeductible Double NULL," &
                       "80CCD1Gross Double NULL," &
                       "80CCD1Deductible Double NULL," &
                       "80CCEGross Double NULL," &
                       "80CCEDeductible Double NULL," &
                       "80CCD1BGross Double NULL," &
                       "80CCD1BDeductible Double NULL," &
                       "80CCD2Gross Double NULL," &
                       "80CCD2Deductible Double NULL," &
                       "80DGross Double NULL," &
                       "80DDeductible Double NULL," &
                       "80EGross Double NULL," &
                       "80EDeductible Double NULL," &
                       "80GGross Double NULL," &
                       "80GQualifying Double NULL," &
                       "80GDeductible Double NULL," &
                       "80TTAGross Double NULL," &
                       "80TTAQualifying Double NULL," &
                       "80TTADeductible Double NULL," &
                       "OtherChapVIAGross Double NULL," &
                       "OtherChapVIAQualifying Double NULL," &
                       "OtherChapVIADeductible Double NULL," &
                       "AggregateChapVIADeduction Double NULL," &
                       "TotalTaxableIncome Double NULL," &
                       "TaxOnTotalIncome Double NULL," &
                       "Rebate87A Double NULL," &
                       "Surcharge Double NULL," &
                       "EduCess Double NULL," &
                       "TaxPayable Double NULL," &
                       "Relief89 Double NULL," &
                       "BalanceTaxPayable Double NULL," &
                       "TDSCurrEmployer Double NULL," &
                       "TDSPrevEmployer Double NULL," &
                       "TotalTDS Double NULL," &
                       "BalanceRefund Double NULL," &
                      "FormPlace nvarchar(50) NULL," &
                      "FormDate nvarchar(50) NULL)"

            ' If this CREATE fails, ErrorHandler reports it and the table stays absent; the next
            ' call tries again, because the lookup will again find nothing.
            Connect.RunSql(sqlstring)

        End If
Label0:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm16TRACESFY1819: CheckTableTDS_TRACES_Form_16New_PartB " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Label0

    End Sub
    ''' <summary>
    ''' Creates the Chapter VI-A detail table when it is missing and never upgrades it. With no key,
    ''' a certificate can have several rows, one per SectionID, each holding gross, qualifying and
    ''' deductible amounts.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16New_ChapVIA_Details()
        On Error GoTo ErrorHandler
        Call CheckDatabaseConnection()

        Dim sqlstring, strsql, strQuery As String
        Dim dr As SqlClient.SqlDataReader
        Dim strTableName As String
        strTableName = "TDS_TRACES_Form16New_ChapVIA_Details"
        sqlstring = "Select * from sys.Tables where name ='" & strTableName & "'"

        If blnIsMySql = False Then
            dr = Connect.GetReader(sqlstring)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            End If
            dr.Close()

            ' AY is nvarchar(50) here, wider than the nvarchar(10) used by the other four tables,
            ' so this table accepts AY values that the others would not.
            sqlstring = "CREATE TABLE [dbo].[" & strTableName & "](" &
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


            Connect.RunSql(sqlstring)
        Else
            ' Description is nvarchar(500) here instead of nvarchar(max), and the three amount
            ' columns are Double instead of float.
            sqlstring = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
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


            Connect.RunSql(sqlstring)
        End If

Label0:
        Exit Sub
' Same reporting as the other methods: the message names this method, and Resume Label0 ends it
' without the caller seeing an error.
ErrorHandler:
        MsgBox("Error at frmForm16TRACESFY1819: CheckTableTDS_TRACES_Form16New_ChapVIA_Details " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Label0

    End Sub
End Class
