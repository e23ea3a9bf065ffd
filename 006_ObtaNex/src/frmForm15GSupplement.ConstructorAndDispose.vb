' Builds the form through InitializeComponent, releases designer components on disposal, and
' declares per-form data tables plus shared XML reader and error-file fields.
Imports System.Xml

Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim dtPAn As New DataTable
    Dim dtAssesseeInfo As New DataTable
    Dim dtDeducteeInfo As New DataTable
    Dim dtPrevQuarter As New DataTable


    Private Shared Mreader As XmlValidatingReader = Nothing
    Private Shared Mtreader As XmlTextReader = Nothing
    ''' <summary>
    ''' Shared, so the path is built once from the startup folder and is common to every instance of
    ''' the form.
    ''' </summary>
    Private Shared ErrorFileName As String = Application.StartupPath & "\ValidationError.txt"

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
