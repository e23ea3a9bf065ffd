' Partial Windows Forms class that holds the designer's component container and three private
' fields, which any member of frmApplicationSetting can share across calls.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Security
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmApplicationSetting
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim dt As DataTable
    Dim blnSuccess As Boolean
    Dim strDBname As String
End Class
