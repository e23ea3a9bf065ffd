' Holds the designer-side part of a Windows Forms form: its disposal override, the menu items,
' labels, check boxes, radio button and buttons it can handle events from, and a set of form-level
' flags, a counter and an automation driver reference.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports HtmlAgilityPack
Imports OpenQA.Selenium
Imports OpenQA.Selenium.PhantomJS
Imports OpenQA.Selenium.Chrome
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDeducteeMaster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure base-class disposal still runs even if disposing the component
        ' container throws.
        Try
            ' When disposing is False (finalizer path), managed components are left alone, and a
            ' Nothing container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the partial class bind to these controls' events, and
    ''' Friend exposes them within the assembly.
    ''' </summary>
    Friend WithEvents AddDeducteeFromAssesseeIndexToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TickforAllDeductee As ToolStripMenuItem
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label159 As Label
    Friend WithEvents lblRetFiled As Label
    Friend WithEvents UntickAllInoperativePANVerifiedMarkToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UntickInoperativePANVerifiedMarkForSelectedRowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chkPANInvalid As CheckBox
    Friend WithEvents chkPANInOperative As CheckBox
    Friend WithEvents chkPANVerified As CheckBox
    Friend WithEvents radAll As RadioButton
    Friend WithEvents lblVerifyonDate As Label
    Friend WithEvents DeleteDuplicatePAN As ToolStripMenuItem
    Friend WithEvents lblTotalRecords As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents ChkVerifyAllNotVerifiedPAN As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents btnImportCSV As Button
    Friend WithEvents btnIGenerateCSV As Button
    Friend WithEvents btnUploadPANVerificationFile As Button
    Friend WithEvents lblLoginPassword As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label12 As Label

    ''' <summary>
    ''' Fields declared with Dim are private to the form, while the Public ones can be set by other
    ''' code; all start as False, 0 or Nothing.
    ''' </summary>
    Dim preFormNo As String
    Dim blnStop As Boolean
    Dim driver As DriverForAutomation
    ''' <summary>
    ''' Typed as Object, so any member use needs a cast or late binding.
    ''' </summary>
    Public WebBrowser1 As Object
    Dim blnLoginToTrace As Boolean
    Public blnOnlyPANVerification As Boolean
    Public blnAskbeforeChangingName As Boolean
    Public blnPANVerificationProcess As Boolean
    Public blnChange As Boolean
    Public intCount As Integer
    Public blnUseIEMediumInstance As Boolean

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them, so it
    ''' must run before any control is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
