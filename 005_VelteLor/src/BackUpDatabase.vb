Imports System.Data.SqlClient

''' <summary>
''' The manager's connection to the GalreRenTDS database on SQL Server, made with the
''' SQLConnectionString that the e-TDS programs keep in ApplicationSetting.xml beside the exe.
''' </summary>
Module BackUpDatabase
    Public cnTPTDS As New SqlConnection
    Public sqlCmdTPForms As SqlCommand
    Public strSQL As String
    Public strTDSConnectionString As String = ""
    Public strServerName As String = ""
    Public DatabaseFilePath As String = ""
    Public LogFilePath As String = ""
    Public ConnectToBackDatabase As Boolean

    ''' <summary>Opens cnTPTDS anew on the configured database; strServerName gets its server.</summary>
    Public Sub ConnectToDatabase()
        Dim ds As New DataSet
        ds.ReadXml(Application.StartupPath & "\ApplicationSetting.xml")
        strTDSConnectionString = ds.Tables(0).Select("KeyName ='SQLConnectionString'")(0)("KeyValue")
        strServerName = New SqlConnectionStringBuilder(strTDSConnectionString).DataSource
        If cnTPTDS.State <> ConnectionState.Closed Then cnTPTDS.Close()
        cnTPTDS = New SqlConnection(strTDSConnectionString)
        cnTPTDS.Open()
    End Sub

    ''' <summary>
    ''' Reads where the server keeps the GalreRenTDS data and log files, so that a restore puts
    ''' them back in the same place.
    ''' </summary>
    Public Sub GetDBFilePath()
        ConnectToDatabase()
        DatabaseFilePath = New SqlCommand("SELECT physical_name FROM sys.database_files WHERE type = 0", cnTPTDS).ExecuteScalar
        LogFilePath = New SqlCommand("SELECT physical_name FROM sys.database_files WHERE type = 1", cnTPTDS).ExecuteScalar
        cnTPTDS.Close()
    End Sub
End Module

''' <summary>The statement runner the repair button reaches through frmBackUp.connect.</summary>
Public Class Connect
    Public Sub RunSql(ByVal sql As String)
        On Error GoTo L1
        If cnTPTDS.State = ConnectionState.Closed Or cnTPTDS.State = ConnectionState.Broken Then ConnectToDatabase()
        Dim cmd As New SqlCommand(sql, cnTPTDS)
        cmd.ExecuteNonQuery()
        cnTPTDS.Close()
        Exit Sub
L1:
        MsgBox("Error at Connect Function " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
End Class
