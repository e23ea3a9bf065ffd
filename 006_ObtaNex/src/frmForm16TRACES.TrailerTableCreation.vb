' Makes sure the TRACES certificate trailer table exists, creating it when absent. The SQL Server
' path looks the name up in sys.Tables and creates the table only when no row comes back. The
' MySQL path relies on CREATE TABLE IF NOT EXISTS instead. Any error is shown in a message box and
' the sub exits.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports FarPoint.Win.Spread
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    Private Sub CheckTableTDS_TRACES_Certificate_File_Traler_16()
        ' Any failure, including the connection check, jumps to errHandler, which reports it and
        ' resumes at exitHandler.
        On Error GoTo errHandler
        Call DataGateway.CheckDatabaseConnection()

        Dim strsql As String
        Dim tableName As String = "TDS_TRACES_Certificate_File_Traler_16"
        strsql = "Select * from sys.Tables where name ='" & tableName & "'"

        If blnIsMySql = False Then
            Dim dr As SqlDataReader = GetReader(strsql)
            ' A returned row means the table already exists, so the reader is closed and nothing
            ' is created.
            If dr.HasRows = True Then
                dr.Close()
                Return
            End If
            ' The reader is closed before RunSql, so the create statement does not run while it is
            ' still open.
            dr.Close()
            strsql = "CREATE TABLE [dbo].[" & tableName & "](" &
                     "[AssesseeNo] [bigint] NULL," &
                     "[AY] [nvarchar](10) NULL," &
                     "[FormType] [nvarchar](50) NULL," &
                     "[UtilityVersion] [nvarchar](50) NULL," &
                     "[AuthorizePerson] [nvarchar](200) NULL," &
                     "[AuthorizePersonFatherName] [nvarchar](200) NULL," &
                     "[Designation] [nvarchar](150) NULL," &
                     "[CityPlace] [nvarchar](100) NULL" &
                     ") ON [PRIMARY]"

            RunSql(strsql)
        Else
            ' Both column lists hold the same eight nullable columns, so a change to one should be
            ' mirrored in the other.
            strsql = "CREATE TABLE IF NOT EXISTS " & tableName & "(" &
                     "AssesseeNo bigint NULL," &
                     "AY nvarchar(10) NULL," &
                     "FormType nvarchar(50) NULL," &
                     "UtilityVersion nvarchar(50) NULL," &
                     "AuthorizePerson nvarchar(200) NULL," &
                     "AuthorizePersonFatherName nvarchar(200) NULL," &
                     "Designation nvarchar(150) NULL," &
                     "CityPlace nvarchar(100) NULL" &
                     ")"

            RunSql(strsql)
        End If
exitHandler:
        Exit Sub
errHandler:
        MsgBox("Error at frmForm16Traces: CheckTableTDS_TRACES_Certificate_File_Traler_16 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exitHandler
    End Sub
End Class
