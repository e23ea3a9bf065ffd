' Makes sure the tables that hold Form 16 data exist with the expected columns, on either SQL
' Server or MySQL depending on blnIsMySql. The data covers Part B salary and tax figures, Chapter
' VI-A and section 10 deduction lines, a payment summary and two annexure detail tables. Each
' method runs on its own along the same path: check the connection, look the table up in the
' catalog, and either create it with its full column list or, if it exists, run ALTER statements
' that add or resize a few columns. Failures are shown in a message box and the method simply
' exits, so callers are not told whether the table is ready.
Imports System.Data.SqlClient

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Ensures the Part B table exists; when it already exists, it tries to add four columns that
    ''' the full create statement also contains.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form_16_PartB()
        ' Any runtime error before the Resume Next switch jumps to Err_Renamed, which shows the
        ' message and leaves through Err_Exit.
        On Error GoTo Err_Renamed

        ' Called first in every method here, before any catalog query or DDL is sent.
        DataGateway.CheckDatabaseConnection()

        Dim strSQL As String
        ' The local variable name and the table name differ: the table created and altered is
        ' TDS_TRACES_Form_16New_PartB, so code that reads it must use that name.
        Dim TDS_TRACES_Form_16 = "TDS_TRACES_Form_16New_PartB"
        ' With the constant above this becomes Select * from sys.Tables where name
        ' ='TDS_TRACES_Form_16New_PartB'. Only the SQL Server branch uses it; the MySQL branch
        ' overwrites strSQL with its own query.
        strSQL = "Select * from sys.Tables where name ='" & TDS_TRACES_Form_16 & "'"
        ' blnIsMySql picks the SQL dialect: bracketed names and float on SQL Server, bare names
        ' and Double on MySQL.
        If blnIsMySql = False Then
            Dim rdr As SqlDataReader
            rdr = GetReader(strSQL)
            ' HasRows is true when sys.Tables has a row with that name, meaning the table exists
            ' and only the column upgrades are needed.
            If rdr.HasRows = True Then
                ' From here on an error no longer jumps to the message box; execution continues
                ' with the next line. A failing ALTER, such as adding a column that already
                ' exists, then cannot stop the remaining ALTERs.
                On Error Resume Next
                rdr.Close()
                ' These ALTERs run every time the method is called. On a table that already has
                ' the column, the statement fails and the failure is passed over, so repeated
                ' calls leave the schema unchanged.
                strSQL = "Alter Table [" & TDS_TRACES_Form_16 & "] Add [OtherTDSTCS] [float] NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & TDS_TRACES_Form_16 & "] Add [OtherSplAllow10of14] [float] NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & TDS_TRACES_Form_16 & "] Add [BalanceRefund] [float] NULL"
                RunSqlResumeNext(strSQL)
                ' ALTER ADD appends columns at the end, so on an upgraded table OptedNewRegime and
                ' the others sit after FormDate. A freshly created table orders them differently,
                ' so columns should be addressed by name rather than by position.
                strSQL = "Alter Table [" & TDS_TRACES_Form_16 & "] Add [OptedNewRegime] nvarchar(50) NULL"
                RunSqlResumeNext(strSQL)
            Else
                ' The reader is closed before the CREATE runs. SqlClient allows only one open
                ' reader per connection unless MARS is enabled, which matters if RunSql uses the
                ' same connection.
                rdr.Close()
                ' Every column is nullable and there is no key, so rows can be inserted with any
                ' subset of values, and duplicate rows are not rejected by the table.
                strSQL = "CREATE TABLE [dbo].[" & TDS_TRACES_Form_16 & "](" &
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
                  "[OtherSplAllow10of14] [float] NULL," &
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
                   "[OtherTDSTCS] [float] NULL," &
                   "[TDSPrevEmployer] [float] NULL," &
                   "[TotalTDS] [float] NULL," &
                   "[BalanceRefund] [float] NULL," &
                   "[FormPlace] [nvarchar](50) NULL," &
                   "[OptedNewRegime] nvarchar(50) NULL," &
                   "[FormDate] [nvarchar](50) NULL," &
                   ") On [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' On MySQL, existence is checked in information_schema for the configured database.
            ' Quotes in the database name are doubled so the name stays inside the literal; for
            ' example a'b becomes a''b.
            strSQL = "Select Table_name from information_schema.tables  Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND  TABLE_NAME ='" & TDS_TRACES_Form_16 & "' "
            ' The first value of the lookup is converted to text; a returned table name means the
            ' table is present in that schema.
            Dim strResult As String = Getsqlvalue(strSQL, Nothing).ToString
            If strResult <> "" Then
                ' As on the SQL Server side, errors are passed over from here so each ADD COLUMN
                ' is attempted even if an earlier one fails because the column exists.
                On Error Resume Next
                ' MySQL syntax needs the COLUMN keyword with unbracketed names, and uses Double
                ' where SQL Server uses float.
                strSQL = "Alter Table " & TDS_TRACES_Form_16 & " Add COLUMN OtherTDSTCS Double NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & TDS_TRACES_Form_16 & " Add COLUMN OtherSplAllow10of14 Double NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & TDS_TRACES_Form_16 & " Add COLUMN BalanceRefund Double NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & TDS_TRACES_Form_16 & " Add COLUMN OptedNewRegime nvarchar(50) NULL"
                RunSqlResumeNext(strSQL)
            Else
                ' IF NOT EXISTS makes this statement harmless even if the table appeared between
                ' the lookup and the CREATE. The column list matches the SQL Server one, with
                ' Double in place of float.
                strSQL = "CREATE TABLE IF NOT EXISTS " & TDS_TRACES_Form_16 & "(" &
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
                  "OtherSplAllow10of14 Double NULL," &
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
                  "OtherTDSTCS Double NULL," &
                  "TDSPrevEmployer Double NULL," &
                  "TotalTDS Double NULL," &
                  "BalanceRefund Double NULL," &
                  "FormPlace nvarchar(50) NULL," &
                  "OptedNewRegime nvarchar(50) NULL," &
                  "FormDate nvarchar(50) NULL)"
                RunSql(strSQL)
            End If
        End If
' Normal completion falls through to this label and exits before reaching the error handler below.
Err_Exit:
        Exit Sub
Err_Renamed:
        ' Chr(13) & Chr(10) puts the error description on a new line under the form and method
        ' name.
        MsgBox("Error at frmForm130_16: CheckTableTDS_TRACES_Form_16_PartB " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the pending error and continues at Err_Exit, so the error is not passed on
        ' to the caller.
        Resume Err_Exit
    End Sub
    ''' <summary>
    ''' Ensures the Chapter VI-A detail table exists, holding one row per deduction line with gross,
    ''' qualifying and deductible amounts. Unlike Part B, an existing table is left unchanged.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_ChapVIA_Details()
        On Error GoTo Err_Renamed

        DataGateway.CheckDatabaseConnection()

        Dim strSQL As String
        ' The table actually created is TDS_TRACES_Form16New_ChapVIA_Details, not the variable's
        ' name.
        Dim TDS_TRACES_Form16_ChapVIA_Details = "TDS_TRACES_Form16New_ChapVIA_Details"
        strSQL = "Select * from sys.Tables where name ='" & TDS_TRACES_Form16_ChapVIA_Details & "'"
        If blnIsMySql = False Then
            Dim rdr As SqlDataReader
            rdr = GetReader(strSQL)
            ' An existing table needs no changes here; the reader is only closed.
            If rdr.HasRows = True Then
                rdr.Close()
            Else
                rdr.Close()
                strSQL = "CREATE TABLE [dbo].[" & TDS_TRACES_Form16_ChapVIA_Details & "](" &
                 "[AssesseeNo] [bigint] NULL," &
                 "[AY] [nvarchar](50) NULL," &
                 "[FormType] [nvarchar](50) NULL," &
                 "[DeducteePAN] [nvarchar](50) NULL," &
                 "[CertificateNo] [nvarchar](50) NULL," &
                 "[Description] [nvarchar](max) NULL," &
                 "[SectionID] [nvarchar](50) NULL," &
                 "[GrossAmount] [float] NULL," &
                 "[QualifyingAmt] [float] NULL," &
                 "[DeductibleAmt] [float] NULL" &
                 ") ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' The MySQL branch skips the catalog lookup and relies on IF NOT EXISTS alone, so it
            ' never alters an existing table. Description is nvarchar(500) here but nvarchar(max)
            ' on SQL Server, so long descriptions fit only on SQL Server.
            strSQL = "CREATE TABLE IF NOT EXISTS " & TDS_TRACES_Form16_ChapVIA_Details & "(" &
           "AssesseeNo bigint NULL," &
           "AY nvarchar(50) NULL," &
           "FormType nvarchar(50) NULL," &
           "DeducteePAN nvarchar(50) NULL," &
           "CertificateNo nvarchar(50) NULL," &
           "Description nvarchar(500) NULL," &
           "SectionID nvarchar(50) NULL," &
           "GrossAmount Double NULL," &
           "QualifyingAmt Double NULL," &
           "DeductibleAmt Double NULL" &
           ")"
            RunSql(strSQL)
        End If
Err_Exit:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm130_16: CheckTableTDS_TRACES_Form16_ChapVIA_Details " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    ''' <summary>
    ''' Ensures the section 10 deduction detail table exists, with one Amount per described line.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Deduction10_Details()
        On Error GoTo Err_Renamed

        DataGateway.CheckDatabaseConnection()

        Dim strSQL As String
        ' Stored as TDS_TRACES_Form16New_OtherDeduction10_Details.
        Dim TDS_TRACES_Form16_Deduction_Details = "TDS_TRACES_Form16New_OtherDeduction10_Details"
        strSQL = "Select * from sys.Tables where name ='" & TDS_TRACES_Form16_Deduction_Details & "'"
        If blnIsMySql = False Then
            Dim rdr As SqlDataReader
            rdr = GetReader(strSQL)
            If rdr.HasRows = True Then
                ' Errors are passed over so that adding SectionId to a table that already has it
                ' does not reach the message box.
                On Error Resume Next
                rdr.Close()
                ' SectionId is added only on SQL Server. On MySQL an existing table is left as it
                ' is, because the MySQL branch only issues CREATE TABLE IF NOT EXISTS.
                strSQL = "Alter Table [" & TDS_TRACES_Form16_Deduction_Details & "] Add  [SectionId] [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
            Else
                rdr.Close()
                ' In a newly created table SectionId sits before DeducteePAN, but on an upgraded
                ' table it comes last.
                strSQL = "CREATE TABLE [dbo].[" & TDS_TRACES_Form16_Deduction_Details & "](" &
                 "[AssesseeNo] [bigint] NULL," &
                 "[AY] [nvarchar](10) NULL," &
                 "[FormType] [nvarchar](50) NULL," &
                 "[CertificateNo] [nvarchar](50) NULL," &
                 "[SectionId] [nvarchar](50) NULL," &
                 "[DeducteePAN] [nvarchar](50) NULL," &
                 "[Description] [nvarchar](max) NULL," &
                 "[Amount] [float] NULL" &
                 ") ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' On MySQL the catalog lookup is not used; IF NOT EXISTS alone prevents a second
            ' create.
            strSQL = "CREATE TABLE IF NOT EXISTS " & TDS_TRACES_Form16_Deduction_Details & "(" &
             "AssesseeNo bigint NULL," &
             "AY nvarchar(10) NULL," &
                           "FormType nvarchar(50) NULL," &
                              "CertificateNo nvarchar(50) NULL," &
                             "SectionId nvarchar(50) NULL," &
             "DeducteePAN nvarchar(50) NULL," &
             "Description nvarchar(500) NULL," &
             "Amount Double NULL)"
            RunSql(strSQL)
        End If
Err_Exit:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm130_16: CheckTableTDS_TRACES_Form16_Deduction10_Details " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    ''' <summary>
    ''' Ensures the payment summary table exists. Of the tables handled here, it is the only one
    ''' with a generated key: ID is IDENTITY on SQL Server and AUTO_INCREMENT on MySQL.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Payment_Summary()
        On Error GoTo Err_Renamed

        DataGateway.CheckDatabaseConnection()

        Dim strSQL As String
        ' This name has no New in it, unlike the Part B, Chapter VI-A and deduction tables.
        Dim TDS_TRACES_Form16_Payment_Summary = "TDS_TRACES_Form16_Payment_Summary"
        strSQL = "Select * from sys.Tables where name ='" & TDS_TRACES_Form16_Payment_Summary & "'"
        If blnIsMySql = False Then
            Dim rdr As SqlDataReader
            rdr = GetReader(strSQL)
            If rdr.HasRows = True Then
                rdr.Close()
            Else
                rdr.Close()
                ' ID is filled by the server starting at 1 and rising by 1, so inserts should
                ' leave it out. The primary key constraint is named PK_ followed by the table
                ' name.
                strSQL = "CREATE TABLE [dbo].[" & TDS_TRACES_Form16_Payment_Summary & "](" &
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
            "[FormType] [nvarchar](50) NULL" &
            " CONSTRAINT [PK_" & TDS_TRACES_Form16_Payment_Summary & "] PRIMARY KEY CLUSTERED" &
            " ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
           ") ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' The MySQL key is declared as a table-level PRIMARY KEY, as AUTO_INCREMENT requires
            ' the column to be indexed.
            strSQL = "CREATE TABLE IF NOT EXISTS " & TDS_TRACES_Form16_Payment_Summary & "(" &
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
                      "FormType nvarchar(50) NULL" &
                      "  ,PRIMARY KEY (`ID`));"
            RunSql(strSQL)
        End If
Err_Exit:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm130_16: CheckTableTDS_TRACES_Form16_Payment_Summary " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    Private Sub CheckTableTDS_TRACES_AnnexureI_BIN_Details_16()
        On Error GoTo Err_Renamed

        DataGateway.CheckDatabaseConnection()

        Dim strSQL As String
        Dim TDS_TRACES_AnnexureI_BIN_Details_16 = "TDS_TRACES_AnnexureI_BIN_Details_16"
        strSQL = "Select * from sys.Tables where name ='" & TDS_TRACES_AnnexureI_BIN_Details_16 & "'"
        If blnIsMySql = False Then
            Dim rdr As SqlDataReader
            rdr = GetReader(strSQL)
            If rdr.HasRows = True Then
                rdr.Close()
                ' Errors are passed over from here, so a failing column change does not stop the
                ' next one or raise the message box.
                On Error Resume Next
                ' ALTER COLUMN restates type and nullability; running it on a column that already
                ' has this definition leaves it the same, so repeated calls are harmless.
                strSQL = "Alter Table [" & TDS_TRACES_AnnexureI_BIN_Details_16 & "] Alter Column CertificateNo [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & TDS_TRACES_AnnexureI_BIN_Details_16 & "] Alter Column FormType [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
            Else
                rdr.Close()
                ' Most text columns are nvarchar(10), so values such as the receipt number, date
                ' or booking status longer than ten characters will not fit.
                strSQL = "CREATE TABLE [dbo].[" & TDS_TRACES_AnnexureI_BIN_Details_16 & "](" &
                         "[AssesseeNo] [bigint] NULL," &
                          "[AY] [nvarchar](10) NULL," &
                          "[TaxDeposited] [float] NULL," &
                          "[ReceiptNo0f24G] [nvarchar](10) NULL," &
                          "[DDOSeqNo] [nvarchar](10) NULL," &
                          "[TaxDepositedDate] [nvarchar](10) NULL," &
                          "[BookingStatus] [nvarchar](10) NULL," &
                          "[CertificateNo] [nvarchar](50) NULL," &
                          "[FormType] [nvarchar](50) NULL," &
                          "[DeducteePAN] [nvarchar](20) NULL" &
                          ") ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' Same schema-scoped existence check as in the Part B method, with quotes in the
            ' database name doubled.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND  TABLE_NAME ='" & TDS_TRACES_AnnexureI_BIN_Details_16 & "' "
            Dim strResult As String = Getsqlvalue(strSQL, Nothing).ToString
            If strResult <> "" Then
                ' These changes go through RunSql rather than RunSqlResumeNext. With Resume Next
                ' active, an error raised by that call still lets the second MODIFY run.
                On Error Resume Next
                ' MODIFY is MySQL's form for redefining a column's type.
                strSQL = "Alter Table " & TDS_TRACES_AnnexureI_BIN_Details_16 & " Modify CertificateNo nvarchar(50) NULL"
                RunSql(strSQL)
                strSQL = "Alter Table " & TDS_TRACES_AnnexureI_BIN_Details_16 & " Modify FormType nvarchar(50) NULL"
                RunSql(strSQL)
            Else
                ' Same columns as the SQL Server version, with Double for the deposited amount.
                strSQL = "CREATE TABLE IF NOT EXISTS " & TDS_TRACES_AnnexureI_BIN_Details_16 & "(" &
                      "AssesseeNo bigint NULL," &
                      "AY nvarchar(10) NULL," &
                      "TaxDeposited Double NULL," &
                      "ReceiptNo0f24G nvarchar(10) NULL," &
                      "DDOSeqNo nvarchar(10) NULL," &
                      "TaxDepositedDate nvarchar(10) NULL," &
                      "BookingStatus nvarchar(10) NULL," &
                      "CertificateNo nvarchar(50) NULL," &
                      "FormType nvarchar(50) NULL," &
                      "DeducteePAN nvarchar(20) NULL)"
                RunSql(strSQL)
            End If
        End If
Err_Exit:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm130_16: CheckTableTDS_TRACES_AnnexureI_BIN_Details_16 " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    Private Sub CheckTableTDS_TRACES_AnnexureII_TDS_Details_16()
        On Error GoTo Err_Renamed

        DataGateway.CheckDatabaseConnection()

        Dim strSQL As String
        Dim TDS_TRACES_AnnexureII_TDS_Details_16 = "TDS_TRACES_AnnexureII_TDS_Details_16"
        strSQL = "Select * from sys.Tables where name ='" & TDS_TRACES_AnnexureII_TDS_Details_16 & "'"
        If blnIsMySql = False Then
            Dim rdr As SqlDataReader
            rdr = GetReader(strSQL)
            If rdr.HasRows = True Then
                rdr.Close()
                ' Set after closing the reader, so both column changes are attempted even if the
                ' first fails.
                On Error Resume Next
                ' Redefines the column as nvarchar(50) NULL, the same definition used in the
                ' CREATE below.
                strSQL = "Alter Table [" & TDS_TRACES_AnnexureII_TDS_Details_16 & "] Alter Column CertificateNo [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & TDS_TRACES_AnnexureII_TDS_Details_16 & "] Alter Column FormType [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
            Else
                rdr.Close()
                strSQL = "CREATE TABLE [dbo].[" & TDS_TRACES_AnnexureII_TDS_Details_16 & "](" &
                       "[AssesseeNo] [bigint] NULL," &
                       "[AY] [nvarchar](10) NULL," &
                       "[TaxDeposited] [float] NULL," &
                       "[BankBranchBSRCode] [nvarchar](10) NULL," &
                       "[ChallanSrNo] [nvarchar](10) NULL," &
                       "[TaxDepositedDate] [nvarchar](10) NULL," &
                       "[BookingStatus] [nvarchar](10) NULL," &
                       "[CertificateNo] [nvarchar](50) NULL," &
                       "[FormType] [nvarchar](50) NULL," &
                       "[DeducteePAN] [nvarchar](50) NULL" &
                       ") ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' Catalog lookup scoped to the configured MySQL database, as in the other methods that
            ' alter existing tables.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND  TABLE_NAME ='" & TDS_TRACES_AnnexureII_TDS_Details_16 & "' "
            Dim strResult As String = Getsqlvalue(strSQL, Nothing).ToString
            If strResult <> "" Then
                On Error Resume Next
                ' These run through RunSql under Resume Next, so a failure in the first still lets
                ' the second run.
                strSQL = "Alter Table " & TDS_TRACES_AnnexureII_TDS_Details_16 & " Modify CertificateNo nvarchar(50) NULL"
                RunSql(strSQL)
                strSQL = "Alter Table " & TDS_TRACES_AnnexureII_TDS_Details_16 & " Modify FormType nvarchar(50) NULL"
                RunSql(strSQL)
            Else
                ' Created only when the lookup found no table; IF NOT EXISTS covers a table
                ' created in the meantime.
                strSQL = "CREATE TABLE IF NOT EXISTS " & TDS_TRACES_AnnexureII_TDS_Details_16 & "(" &
                       "AssesseeNo bigint NULL," &
                       "AY nvarchar(10) NULL," &
                       "TaxDeposited Double NULL," &
                       "BankBranchBSRCode nvarchar(10) NULL," &
                       "ChallanSrNo nvarchar(10) NULL," &
                       "TaxDepositedDate nvarchar(10) NULL," &
                       "BookingStatus nvarchar(10) NULL," &
                       "CertificateNo nvarchar(50) NULL," &
                       "FormType nvarchar(50) NULL," &
                       "DeducteePAN nvarchar(50) NULL)"
                RunSql(strSQL)
            End If
        End If
Err_Exit:
        Exit Sub
Err_Renamed:
        ' The message names this method so a failure can be traced to the table being prepared.
        MsgBox("Error at frmForm130_16: CheckTableTDS_TRACES_AnnexureII_TDS_Details_16 " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
#Enable Warning IDE1006 ' Naming Styles
End Class
