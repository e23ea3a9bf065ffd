' Makes sure three certificate tables exist before the form uses them, with one check routine per
' table: trailer, file header and per-certificate info. Each routine first calls
' CheckDatabaseConnection, then branches on the shared flag blnIsMySql. On SQL Server it looks the
' table up in sys.Tables and creates it only when no row comes back. On MySQL it relies on CREATE
' TABLE IF NOT EXISTS, except for the info table, which it looks up in information_schema. Only
' the info routine upgrades a table that already exists, by altering and adding columns. Errors
' are shown in a message box and never passed back to the caller.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the trailer table with eight nullable columns and no key or index; an existing table
    ''' is left as it is, so new columns need an ALTER step like the one in the info routine.
    ''' </summary>
    Private Sub CheckTableTDS_TRACES_Certificate_File_Traler_16()
        ' Any runtime error from here on jumps to Err_Handler, so a failed lookup or CREATE shows
        ' a message and returns normally; callers cannot tell that the table is still missing.
        On Error GoTo Err_Handler
        Call CheckDatabaseConnection()
        Dim TableName As String
        Dim strQuery As String
        Dim rsTdsTraces As SqlClient.SqlDataReader
        TableName = "TDS_TRACES_Certificate_File_Traler_16"

        ' The lookup matches on the table name only, in any schema, and only the SQL Server branch
        ' runs it.
        strQuery = "Select * from sys.Tables where name ='" & TableName & "'"

        If blnIsMySql = False Then
            rsTdsTraces = GetReader(strQuery)
            ' A row here means the table already exists; the reader is closed before returning so
            ' it is not left open.
            If rsTdsTraces.HasRows = True Then
                rsTdsTraces.Close()
                Exit Sub
            End If
            rsTdsTraces.Close()
            strQuery = "CREATE TABLE [dbo].[" & TableName & "](" & "[AssesseeNo] [bigint] NULL," & "[AY] [nvarchar](10) NULL," & "[FormType] [nvarchar](50) NULL," & "[UtilityVersion] [nvarchar](50) NULL," & "[AuthorizePerson] [nvarchar](200) NULL," & "[AuthorizePersonFatherName] [nvarchar](200) NULL," & "[Designation] [nvarchar](150) NULL," & "[CityPlace] [nvarchar](100) NULL) ON [PRIMARY]"
            Call RunSql(strQuery)
        Else
            ' The prebuilt sys.Tables query is not run on MySQL, because IF NOT EXISTS already
            ' makes this statement do nothing when the table is present.
            strQuery = "CREATE TABLE IF NOT EXISTS " & TableName & "(AssesseeNo bigint NULL,AY nvarchar(10) NULL," & "FormType nvarchar(50) NULL,UtilityVersion nvarchar(50) NULL,AuthorizePerson nvarchar(200) NULL,AuthorizePersonFatherName nvarchar(200) NULL,Designation nvarchar(150) NULL,CityPlace nvarchar(100) NULL)"
            Call RunSql(strQuery)

        End If

Exit_Err_Handler:
        Exit Sub
' Resume Exit_Err_Handler clears the error and leaves through the normal exit, so the message box
' is the only trace of the failure.
Err_Handler:
        MsgBox("Error at frmForm130_16: CheckTableTDS_TRACES_Certificate_File_Traler_16 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Handler
    End Sub

    Private Sub CheckTableTDS_TRACES_Certificate_FileHeader_16()
        On Error GoTo Err_Handler
        Call CheckDatabaseConnection()
        Dim TableName As String
        Dim strQuery As String
        Dim rsTdsTraces As SqlClient.SqlDataReader
        TableName = "TDS_TRACES_Certificate_FileHeader_16"

        strQuery = "Select * from sys.Tables where name ='" & TableName & "'"

        If blnIsMySql = False Then
            rsTdsTraces = GetReader(strQuery)
            If rsTdsTraces.HasRows = True Then
                rsTdsTraces.Close()
                Exit Sub
            End If
            rsTdsTraces.Close()
            ' Both branches list the same 27 columns in the same order. The wide text columns are
            ' nvarchar(max) here but nvarchar(400) on MySQL, so a change to one definition has to
            ' be made to the other by hand.
            strQuery = "CREATE TABLE [dbo].[" & TableName & "](" & "[AssesseeNo] [bigint] NULL," & "[AY] [nvarchar](10) NULL," & "[DeductorName] [nvarchar](max) NULL," & "[DeductorAddress1] [nvarchar](max) NULL," & "[DeductorAddress2] [nvarchar](max) NULL," & "[DeductorAddress3] [nvarchar](max) NULL," & "[DeductorAddress4] [nvarchar](max) NULL," & "[DeductorAddress5] [nvarchar](max) NULL," & "[DeductorState] [nvarchar](max) NULL," & "[DeductorPincode] [nvarchar](10) NULL," & "[DeductorPhone] [nvarchar](50) NULL," & "[DeductorEmail] [nvarchar](150) NULL," & "[DeductorPAN] [nvarchar](50) NULL," & "[DeductorTAN] [nvarchar](50) NULL," & "[ProvReceiptNo] [nvarchar](50) NULL," & "[CITName] [nvarchar](max) NULL," & "[CITAddress1] [nvarchar](max) NULL," & "[CITAddress2] [nvarchar](max) NULL," & "[CITAddress3] [nvarchar](max) NULL," & "[CITAddress4] [nvarchar](max) NULL," & "[CITAddress5] [nvarchar](max) NULL," & "[CITCity] [nvarchar](50) NULL," & "[CITPin] [nvarchar](50) NULL," & "[PeriodFrom] [nvarchar](50) NULL," & "[PeriodTo] [nvarchar](50) NULL," & "[LastUudatedOn] [nvarchar](50) NULL," & "[FormType] [nvarchar](50) NULL) ON [PRIMARY]"
            Call RunSql(strQuery)
        Else
            strQuery = "CREATE TABLE IF NOT EXISTS " & TableName & "(AssesseeNo bigint NULL,AY nvarchar(10) NULL," & "DeductorName nvarchar(400) NULL,DeductorAddress1 nvarchar(400) NULL,DeductorAddress2 nvarchar(400) NULL,DeductorAddress3 nvarchar(400) NULL,DeductorAddress4 nvarchar(400) NULL,DeductorAddress5 nvarchar(400) NULL,DeductorState nvarchar(400) NULL," & "DeductorPincode nvarchar(10) NULL,DeductorPhone nvarchar(50) NULL,DeductorEmail nvarchar(150) NULL,DeductorPAN nvarchar(50) NULL,DeductorTAN nvarchar(50) NULL,ProvReceiptNo nvarchar(50) NULL," & "CITName nvarchar(400) NULL,CITAddress1 nvarchar(400) NULL,CITAddress2 nvarchar(400) NULL,CITAddress3 nvarchar(400) NULL,CITAddress4 nvarchar(400) NULL,CITAddress5 nvarchar(400) NULL,CITCity nvarchar(50) NULL,CITPin nvarchar(50) NULL," & "PeriodFrom nvarchar(50) NULL,PeriodTo nvarchar(50) NULL,LastUudatedOn nvarchar(50) NULL,FormType nvarchar(50) NULL)"

            Call RunSql(strQuery)

        End If

Exit_Err_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm130_16: CheckTableTDS_TRACES_Certificate_FileHeader_16 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Handler
    End Sub

    Private Sub CheckTableTDS_TRACES_Certificate_Info_16()
        On Error GoTo Err_Handler
        Call CheckDatabaseConnection()
        Dim TableName As String
        Dim strQuery As String
        Dim rsTdsTraces As SqlClient.SqlDataReader
        TableName = "TDS_TRACES_Certificate_Info_16"

        strQuery = "Select * from sys.Tables where name ='" & TableName & "'"

        If blnIsMySql = False Then
            rsTdsTraces = GetReader(strQuery)
            If rsTdsTraces.HasRows = True Then
                rsTdsTraces.Close()
                ' From here on, errors no longer go to Err_Handler; a failing ALTER, such as
                ' adding a column that already exists, is skipped and the next one still runs.
                ' This lets the upgrade steps repeat safely on every call.
                On Error Resume Next
                ' Existing tables get CertificateNo set to nvarchar(50) whatever type it had
                ' before.
                strQuery = "Alter Table [" & TableName & "] Alter Column CertificateNo [nvarchar](50) NULL"
                Call RunSqlResumeNext(strQuery)
                strQuery = "Alter Table [" & TableName & "] Add [PeriodFrom] [nvarchar](50) NULL"
                Call RunSqlResumeNext(strQuery)
                strQuery = "Alter Table [" & TableName & "] Add [PeriodTo] [nvarchar](50) NULL"
                Call RunSqlResumeNext(strQuery)
                ' CertificateNumber and CertificateStatus are added here for tables created before
                ' the CREATE TABLE below included them.
                strQuery = "Alter Table [" & TableName & "] Add [CertificateNumber] [nvarchar](50) NULL"
                Call RunSqlResumeNext(strQuery)
                strQuery = "Alter Table [" & TableName & "] Add [CertificateStatus] [nvarchar](50) NULL"
                Call RunSqlResumeNext(strQuery)
                ' Leaves before the CREATE TABLE below, which would fail on a table that exists.
                Exit Sub
            End If
            rsTdsTraces.Close()
            ' The two TDS totals are float columns; the MySQL definition uses Double for the same
            ' two fields.
            strQuery = "CREATE TABLE [dbo].[" & TableName & "](" & "[AssesseeNo] [bigint] NULL," & "[AY] [nvarchar](10) NULL," & "[FormType] [nvarchar](50) NULL," & "[PeriodFrom] [nvarchar](50) NULL," & "[PeriodTo] [nvarchar](50) NULL," & "[CertificateNo] [nvarchar](50) NULL," & "[DeducteeName] [nvarchar](max) NULL," & "[DeducteePAN] [nvarchar](50) NULL," & "[Address1] [nvarchar](max) NULL," & "[Address2] [nvarchar](max) NULL," & "[Address3] [nvarchar](max) NULL," & "[Address4] [nvarchar](max) NULL," & "[Address5] [nvarchar](max) NULL," & "[TotalTDSDeposited] [float] NULL," & "[AmtToWord] [nvarchar](max) NULL," & "[TotalTDSDeducted] [float] NULL," & "[CertificateNumber] [nvarchar](50) NULL," & "[CertificateStatus] [nvarchar](50) NULL) ON [PRIMARY]"
            Call RunSql(strQuery)
        Else
            Dim strSQL As String
            ' Unlike the other MySQL paths, this one checks whether the table exists, so it can
            ' run the ALTER steps when it does. It searches information_schema within the
            ' strMySQLDBname schema, and an empty result is taken to mean the table is absent.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & TableName & "' "
            If Getsqlvalue(strSQL, Nothing).ToString = "" Then
                ' Like the SQL Server path, this includes CertificateNumber and CertificateStatus.
                ' Older tables get them through the ALTER branch.
                strQuery = "CREATE TABLE IF NOT EXISTS " & TableName & "(AssesseeNo bigint NULL,AY nvarchar(10) NULL,FormType nvarchar(50) NULL," & "PeriodFrom nvarchar(50) NULL,PeriodTo nvarchar(50) NULL,CertificateNo nvarchar(50) NULL,DeducteeName nvarchar(350) NULL,DeducteePAN nvarchar(50) NULL,Address1 nvarchar(350) NULL,Address2 nvarchar(350) NULL," & "Address3 nvarchar(350) NULL,Address4 nvarchar(350) NULL,Address5 nvarchar(350) NULL,TotalTDSDeposited Double NULL,AmtToWord nvarchar(350) NULL,TotalTDSDeducted Double NULL,CertificateNumber nvarchar(50) NULL,CertificateStatus nvarchar(50) NULL)"

                Call RunSql(strQuery)
            Else
                ' These statements go through RunSql rather than RunSqlResumeNext, so it is the
                ' Resume Next above that lets each failing ALTER be skipped here.
                On Error Resume Next
                ' MODIFY is the MySQL form of the ALTER COLUMN used in the SQL Server branch, with
                ' the same target type.
                strQuery = "Alter Table " & TableName & " Modify CertificateNo nvarchar(50) NULL"
                Call RunSql(strQuery)
                strQuery = "Alter Table " & TableName & " Add COLUMN PeriodFrom nvarchar(50) NULL"
                Call RunSql(strQuery)
                strQuery = "Alter Table " & TableName & " Add COLUMN PeriodTo nvarchar(50) NULL"
                Call RunSql(strQuery)
                strQuery = "Alter Table " & TableName & " Add COLUMN CertificateNumber nvarchar(50) NULL"
                Call RunSql(strQuery)
                strQuery = "Alter Table " & TableName & " Add COLUMN CertificateStatus nvarchar(50) NULL"
                Call RunSql(strQuery)
                ' The table already existed, so the routine leaves after the upgrade steps and
                ' does not reach the CREATE path.
                Exit Sub
            End If
        End If

Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' The message names the form and the routine so the failing table can be identified from
        ' the dialog alone.
        MsgBox("Error at frmForm130_16: CheckTableTDS_TRACES_Certificate_Info_16 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Handler
    End Sub

End Class
