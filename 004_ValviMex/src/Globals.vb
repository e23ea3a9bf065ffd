Imports System.Data.SqlClient

''' <summary>
''' The program's settings and shared database objects, as the other parts hold them: read from
''' ApplicationSetting.xml by Form1_Load and used by Form1 and DataGateway.
''' </summary>
Module Globals
    Public dsApplicationSetting As DataSet = New DataSet
    Public strRegConnectionString As String
    Public cnTPTDS As SqlConnection
    Public strSql As String
    Public strSharedFolderPath As String = ""
    Public strSQLServerName As String
    Public strServerName As String
    Public blnClient As Boolean
    Public daAssessee As SqlDataAdapter
    Public dsAssessee As DataSet = New DataSet
    Public dtAssessee As DataTable
End Module
