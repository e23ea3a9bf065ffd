' Creates or updates four result tables on the configured database, using SQL Server or MySQL
' statements as chosen by blnIsMySql. Each routine calls CheckDatabaseConnection and then looks
' for its table, either through sys.Tables, through information_schema.tables, or by relying on
' CREATE TABLE IF NOT EXISTS. A missing table is created with each engine's own types: float and
' nvarchar(max) on SQL Server become Double and nvarchar(500) on MySQL. An existing table may be
' altered to add or redefine columns. The routines touch separate tables and share only the
' connection flags, so they can run in any order.
Imports System.Security
Imports Microsoft.mshtml
Imports Microsoft.VisualBasic
Imports System.Net.Mail
Imports System.IO.Compression
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Web
Imports System.Data.SqlClient

Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes sure the other-deduction detail table exists. On SQL Server an existing table also
    ''' gets a SectionId column added, while on MySQL the IF NOT EXISTS form leaves an existing
    ''' table as it is.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16New_OtherDeduction10_Details()
        ' Any error raised before the On Error Resume Next below jumps to Err_Handler1, which
        ' shows the error text and then leaves the routine.
        On Error GoTo Err_Handler1
        CheckDatabaseConnection()
        Dim strSql As String, strTableName As String
        strTableName = "TDS_TRACES_Form16New_OtherDeduction10_Details"
        ' The query is built before the engine check but is only run on the SQL Server path.
        ' sys.Tables is a SQL Server catalog view, so any row returned means the table already
        ' exists.
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
        If Not blnIsMySql Then
            Dim dr As SqlDataReader = GetReader(strSql)
            If dr.HasRows Then
                ' From here on, every later error in the routine is skipped instead of reaching
                ' the message box, so neither the reader close nor the ALTER can stop the routine.
                On Error Resume Next
                dr.Close()
                ' The ADD fails when SectionId is already present. That error is skipped, so
                ' repeated runs still leave a single SectionId column.
                strSql = "Alter Table [" & strTableName & "] Add " & " [SectionId] [nvarchar](50) NULL"
                RunSqlResumeNext(strSql)
            Else
                dr.Close()
                ' A table created here already has SectionId, so it never needs the ALTER above.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" &
                    "[AssesseeNo] [bigint] NULL," &
                    "[AY] [nvarchar](10) NULL," &
                    "[FormType] [nvarchar](50) NULL," &
                    "[CertificateNo] [nvarchar](50) NULL," &
                    "[SectionId] [nvarchar](50) NULL," &
                    "[DeducteePAN] [nvarchar](50) NULL," &
                    "[Description] [nvarchar](max) NULL," &
                    "[Amount] [float] NULL" &
                    ") ON [PRIMARY]"
                RunSql(strSql)
            End If
        Else
            ' CREATE TABLE IF NOT EXISTS does nothing when the table exists, so MySQL needs no
            ' separate existence check here. Description is capped at 500 characters instead of
            ' max.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName &
                "(AssesseeNo bigint NULL," &
                "AY nvarchar(10) NULL," &
                "FormType nvarchar(50) NULL," &
                "CertificateNo nvarchar(50) NULL," &
                "SectionId nvarchar(50) NULL," &
                "DeducteePAN nvarchar(50) NULL," &
                "Description nvarchar(500) NULL," &
                "Amount Double NULL" &
                ")"
            RunSql(strSql)
        End If
' On the normal path, control falls through this label to Exit Sub, so the message box below is
' reached only through an error.
Err_Handler:
        Exit Sub
Err_Handler1:
        MsgBox("Error at frmForm16TRACESFY1819: CheckTableTDS_TRACES_Form16New_OtherDeduction10_Details " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the pending error and jumps back to the exit label, so the routine returns
        ' without passing the error to its caller.
        Resume Err_Handler
    End Sub
    ''' <summary>
    ''' Makes sure the payment summary table exists. An existing table is left untouched on both
    ''' engines.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Form16_Payment_Summary()
        On Error GoTo Err_Handler1
        CheckDatabaseConnection()
        Dim strSql As String, strTableName As String
        strTableName = "TDS_TRACES_Form16_Payment_Summary"
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
        If Not blnIsMySql Then
            Dim dr As SqlDataReader = GetReader(strSql)
            ' When the table is found there is nothing to alter; only the reader is closed.
            If dr.HasRows Then
                dr.Close()
            Else
                dr.Close()
                ' ID is an identity starting at 1 and stepping by 1, so the first three rows get
                ' IDs 1, 2 and 3. It is also the clustered primary key, named PK_ followed by the
                ' table name.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" &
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
                    " CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " &
                    "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
                    ") ON [PRIMARY]"
                RunSql(strSql)
            End If
        Else
            ' AUTO_INCREMENT stands in for the SQL Server identity. MySQL requires such a column
            ' to be part of a key, which the PRIMARY KEY clause supplies.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName &
                "(ID bigint NOT NULL AUTO_INCREMENT," &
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
                "  ,PRIMARY KEY (`ID`)" &
                ");"
            RunSql(strSql)
        End If
Err_Handler:
        Exit Sub
Err_Handler1:
        MsgBox("Error at frmForm16TRACESFY1819: CheckTableTDS_TRACES_Form16_Payment_Summary " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handler
    End Sub
    Private Sub CheckTableTDS_TRACES_AnnexureI_BIN_Details_16()
        On Error GoTo Err_Handler1
        CheckDatabaseConnection()
        Dim strSql As String, strTableName As String
        strTableName = "TDS_TRACES_AnnexureI_BIN_Details_16"
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
        If Not blnIsMySql Then
            Dim dr As SqlDataReader = GetReader(strSql)
            If dr.HasRows Then
                dr.Close()
                ' Errors are skipped from here, so a failing first ALTER neither stops the second
                ' one nor shows the message box.
                On Error Resume Next
                ' Alter Column rewrites the column type, giving an existing table the same
                ' 50-character nullable columns that the CREATE below uses.
                strSql = "Alter Table [" & strTableName & "] Alter Column " & "CertificateNo [nvarchar](50) NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table [" & strTableName & "] Alter Column " & "FormType [nvarchar](50) NULL"
                RunSqlResumeNext(strSql)
            Else
                dr.Close()
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" &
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
                RunSql(strSql)
            End If
        Else
            ' The MySQL lookup is limited to the database named by strMySQLDBname. The result is
            ' converted with ToString, and any non-empty string is taken to mean the table is
            ' present.
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND " & " TABLE_NAME ='" & strTableName & "' "
            If Getsqlvalue(strSql, Nothing).ToString <> "" Then
                On Error Resume Next
                ' Modify is MySQL's form of the Alter Column redefinition used on SQL Server.
                ' Errors from either statement are skipped under On Error Resume Next.
                strSql = "Alter Table " & strTableName & " Modify " & "CertificateNo nvarchar(50) NULL"
                RunSql(strSql)
                strSql = "Alter Table " & strTableName & " Modify " & "FormType nvarchar(50) NULL"
                RunSql(strSql)
            Else
                ' Same columns as the SQL Server create, with Double in place of float.
                strSql = "CREATE TABLE IF NOT EXISTS " & strTableName &
                    "(AssesseeNo bigint NULL," &
                    "AY nvarchar(10) NULL," &
                    "TaxDeposited Double NULL," &
                    "ReceiptNo0f24G nvarchar(10) NULL," &
                    "DDOSeqNo nvarchar(10) NULL," &
                    "TaxDepositedDate nvarchar(10) NULL," &
                    "BookingStatus nvarchar(10) NULL," &
                    "CertificateNo nvarchar(50) NULL," &
                    "FormType nvarchar(50) NULL," &
                    "DeducteePAN nvarchar(20) NULL" &
                    ")"
                RunSql(strSql)
            End If
        End If
Err_Handler:
        Exit Sub
Err_Handler1:
        MsgBox("Error at frmForm16TRACESFY1819: CheckTableTDS_TRACES_AnnexureI_BIN_Details_16 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handler
    End Sub
    Private Sub CheckTableTDS_TRACES_AnnexureII_TDS_Details_16()
        On Error GoTo Err_Handler1
        CheckDatabaseConnection()
        Dim strSql As String, strTableName As String
        strTableName = "TDS_TRACES_AnnexureII_TDS_Details_16"
        strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
        If Not blnIsMySql Then
            Dim dr As SqlDataReader = GetReader(strSql)
            If dr.HasRows Then
                dr.Close()
                ' After this line, the ALTER failures and any later errors are skipped rather than
                ' reported.
                On Error Resume Next
                strSql = "Alter Table [" & strTableName & "] Alter Column " & "CertificateNo [nvarchar](50) NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table [" & strTableName & "] Alter Column " & "FormType [nvarchar](50) NULL"
                RunSqlResumeNext(strSql)
            Else
                dr.Close()
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" &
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
                RunSql(strSql)
            End If
        Else
            ' On this path the ALTERs run only when information_schema returns the table; the
            ' first two routines skip that check and use IF NOT EXISTS directly.
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND " & " TABLE_NAME ='" & strTableName & "' "
            If Getsqlvalue(strSql, Nothing).ToString <> "" Then
                On Error Resume Next
                strSql = "Alter Table " & strTableName & " Modify " & "CertificateNo nvarchar(50) NULL"
                RunSql(strSql)
                strSql = "Alter Table " & strTableName & " Modify " & "FormType nvarchar(50) NULL"
                RunSql(strSql)
            Else
                ' IF NOT EXISTS is kept even though the lookup above already found no table.
                strSql = "CREATE TABLE IF NOT EXISTS " & strTableName &
                    "(AssesseeNo bigint NULL," &
                    "AY nvarchar(10) NULL," &
                    "TaxDeposited Double NULL," &
                    "BankBranchBSRCode nvarchar(10) NULL," &
                    "ChallanSrNo nvarchar(10) NULL," &
                    "TaxDepositedDate nvarchar(10) NULL," &
                    "BookingStatus nvarchar(10) NULL," &
                    "CertificateNo nvarchar(50) NULL," &
                    "FormType nvarchar(50) NULL," &
                    "DeducteePAN nvarchar(50) NULL" &
                    ")"
                RunSql(strSql)
            End If
        End If
Err_Handler:
        Exit Sub
Err_Handler1:
        MsgBox("Error at frmForm16TRACESFY1819: CheckTableTDS_TRACES_AnnexureII_TDS_Details_16 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Returns through Err_Handler so the error ends here after the message is shown.
        Resume Err_Handler
    End Sub

End Class
