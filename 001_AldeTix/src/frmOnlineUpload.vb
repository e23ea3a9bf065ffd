' Designer half of an upload form, declaring three link labels, a Word document and a late-bound
' browser object, with construction and disposal.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Word
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOnlineUpload
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblChromeDriver As System.Windows.Forms.LinkLabel
    Friend WithEvents lblincomeDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lblBasicdetails As System.Windows.Forms.LinkLabel

    Private ITRDoc As Microsoft.Office.Interop.Word.Document
    ''' <summary>
    ''' Declared As Object, so calls on it bind only at run time.
    ''' </summary>
    Public WebBrowser1 As Object

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is released even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
