' Designer-side part of a Windows form: its constructor builds the controls and Dispose releases
' them, and it declares shared XML validation state, a Word document field and an import flag.
Imports System.Xml
Imports System.IO.Path
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic
Imports System.Xml.Schema
Imports System.Windows.Forms
Imports Microsoft.Office.Interop


Imports System.Xml.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm15CC
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Set once per process from the startup folder, so every instance of the form shares this one
    ''' error file path.
    ''' </summary>
    Private Shared ErrorFileName As String = Application.StartupPath & "\ValidationError.txt"
    Private Shared Mreader As XmlValidatingReader = Nothing
    Private Shared Mtreader As XmlTextReader = Nothing

    ''' <summary>
    ''' These are Shared, so every form instance sees the same validity result and error details.
    ''' </summary>
    Private Shared blnValid As Boolean
    Private Shared strErrDetails As String

    Private ITRDoc As Microsoft.Office.Interop.Word.Document
    Public blnImportxml As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so the designer-created controls exist before anything
    ''' else uses the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is released only on an explicit Dispose; when disposing is
            ' False, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is still disposed if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
