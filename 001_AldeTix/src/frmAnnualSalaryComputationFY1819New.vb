' Designer side of a Windows form: it declares a menu item and some state fields, builds the
' controls in its constructor, and disposes designer-owned components before the base form.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAnnualSalaryComputationFY1819New
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FillTDSAmtFromAllQtrtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private blnFormLoad As Boolean
    Dim dtPAN As New DataTable
    Dim blnShowTransaction As Boolean
    Dim strSec As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, and only when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form is still disposed if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
