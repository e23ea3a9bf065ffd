' Makes sure the SMS settings and SMS message tables exist in the TDS database, and looks up the
' acknowledgement number of an earlier filed return. The two table checks branch on blnIsMySql:
' MySQL uses its own DDL, while SQL Server first looks the table up in sys.Tables and creates it
' only when it is absent. Both checks call DataGateway.CheckDatabaseConnection first, then use the
' shared connection cnTPTDS or RunSqlResumeNext. Errors are shown in a message box and not raised
' to the caller.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.Mail

Partial Module GalreRen_TDS

    ''' <summary>
    ''' Makes sure TDS_SMSOption exists with columns for the SMS host, user ID and password, plus
    ''' two tinyint remember flags. It never alters a table that is already there.
    ''' </summary>
    Public Sub CheckSMSOptionTable()
        On Error GoTo ERR1
        Dim cmd As SqlCommand
        Dim dtr As SqlDataReader
        Dim strTableName As String
        Dim strSqlQuery As String

        DataGateway.CheckDatabaseConnection()
        strTableName = "TDS_SMSOption"
        ' The sys.Tables check below is SQL Server only: MySQL creates the table if it is missing.
        If blnIsMySql Then
            strSqlQuery = "CREATE TABLE If Not EXISTS " & strTableName & "(ID bigint NOT NULL AUTO_INCREMENT," &
            "SMSHostName nvarchar(100) NULL,SMSUserID nvarchar(50) NULL,SMSPassword nvarchar(50) NULL," &
            "RememberUserID tinyint NULL,RememberPassword tinyint NULL,PRIMARY KEY (ID))"
            Call RunSqlResumeNext(strSqlQuery)
            Exit Sub
        End If

        ' The table name is a constant, so building the SQL string here takes no outside input;
        ' one or more rows back means the table already exists.
        strSqlQuery = "Select * from sys.Tables where name ='" & strTableName & "'"
        cmd = New SqlCommand(strSqlQuery, cnTPTDS)
        dtr = cmd.ExecuteReader
        If dtr.HasRows = True Then
            dtr.Close()
            cmd = Nothing
            Exit Sub
        End If
        ' The reader is closed before the CREATE runs on the same connection, because ADO.NET
        ' allows only one open reader per connection unless multiple active result sets are turned
        ' on.
        dtr.Close()
        cmd = Nothing
        strSqlQuery = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," &
        "[SMSHostName] [nvarchar](100) NULL,[SMSUserID] [nvarchar](50) NULL,[SMSPassword] [nvarchar](50) NULL," &
        "[RememberUserID] [tinyint] NULL,[RememberPassword] [tinyint] NULL, CONSTRAINT [PK_TDS_SMSOption1] PRIMARY KEY CLUSTERED ([ID] ASC)WITH" &
        " (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        cmd = New SqlCommand(strSqlQuery, cnTPTDS)
        cmd.ExecuteNonQuery()
        cmd = Nothing
Exit1:
        Exit Sub
' Any failure, including one in the connection check, shows the message and jumps to Exit1, so the
' caller carries on as if the check had finished.
ERR1: MsgBox("Error at TaxProTDS: CheckSMSOptionTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit1
    End Sub

    ''' <summary>
    ''' Makes sure TDS_SMSMaster has a TempletId column. On SQL Server the table is created with the
    ''' column when it is missing. When the table already exists, the column is added through the
    ''' ALTER below.
    ''' </summary>
    Public Sub CheckSMSMasterTable()
        On Error GoTo ERR1
        Dim cmd As SqlCommand
        Dim dtr As SqlDataReader
        Dim strTableName As String
        Dim strSqlQuery As String

        DataGateway.CheckDatabaseConnection()

        strTableName = "TDS_SMSMaster"
        If blnIsMySql = False Then
            strSqlQuery = "Select * from sys.Tables where name ='" & strTableName & "'"
            cmd = New SqlCommand(strSqlQuery, cnTPTDS)
            dtr = cmd.ExecuteReader
            If dtr.HasRows = True Then
                dtr.Close()
                cmd = Nothing
                ' This ALTER runs on every call that finds the table, whether or not TempletId is
                ' already present.
                strSqlQuery = "Alter Table [" & strTableName & "] Add [TempletId][nvarchar](Max) NULL"
                Call RunSqlResumeNext(strSqlQuery)
                Exit Sub
            End If
            dtr.Close()
            cmd = Nothing
            strSqlQuery = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[SMSSubject] [nvarchar](100) NULL,[SMSText] [nvarchar](max) NULL,[TempletId] [nvarchar](max) NULL," &
            "CONSTRAINT [PK_TDS_SMSMaster1] PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
             ") ON [PRIMARY]"
            cmd = New SqlCommand(strSqlQuery, cnTPTDS)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        Else
            ' On MySQL the table is not created here; only TempletId is added, as nvarchar(50),
            ' where SQL Server uses nvarchar(max).
            strSqlQuery = "Alter Table " & strTableName & " Add column TempletId nvarchar (50) NULL"
            Call RunSqlResumeNext(strSqlQuery)
        End If
Exit1:
        Exit Sub
ERR1: MsgBox("Error at TaxProTDS: CheckSMSMasterTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit1
    End Sub

    ''' <summary>
    ''' Builds a query for AckNo from TDS_ReturnDetails for the current assessee (lnAssesseeNo), the
    ''' given FY and quarter, and return status 'Original Return Filed' or 'Regular'. strForm picks
    ''' the form, so "26Q" matches 'Form 26Q'. blnCorporate is not read.
    ''' </summary>
    Public Function GetPreviousPRN(ByVal strForm As String, ByVal strReturnFY As String, ByVal strQuarter As String, Optional blnCorporate As Boolean = False) As String
        Dim strSql As String

        On Error GoTo err1
        Dim nRowCount As Integer

        ' Single quotes are doubled so these values stay inside their SQL string literals, so an
        ' FY of 2020'21 becomes 2020''21.
        strReturnFY = Replace(strReturnFY, "'", "''")
        strQuarter = Replace(strQuarter, "'", "''")
        ' The query does not depend on nRowCount, so the loop only decides whether a query is
        ' built: with zero non-empty grid rows, strSql is never assigned.
        For nRowCount = 0 To frmTDSReturnFileDetails.sprReturnDetails_Sheet1.NonEmptyRowCount - 1
            If strForm = "26Q" Then
                strSql = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='Form 26Q' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "27Q" Then
                strSql = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='Form 27Q' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "24Q" Then
                strSql = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='Form 24Q' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "27EQ" Then
                strSql = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='Form 27EQ' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "24G" Then
                strSql = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='Form 24G' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "15G" Then
                strSql = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='Form 15G' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "15H" Then
                strSql = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='Form 15H' And Quarter = '" & strQuarter & "'"
            End If
        Next nRowCount
        ' An unassigned String is Nothing, and VB's <> treats Nothing as equal to "". So no grid
        ' rows, or a form code outside the seven listed, returns "" without touching the database.
        If strSql <> "" Then
            GetPreviousPRN = Getsqlvalue(strSql, Nothing).ToString()
        Else
            GetPreviousPRN = ""
        End If

Exit1:
        Exit Function
' After an error the message is shown and the function returns its unset value, Nothing.
err1: MsgBox("Module - TaxPro TDS - GetPreviousPRN :-" & Err.Description)
        Resume Exit1
    End Function
End Module
