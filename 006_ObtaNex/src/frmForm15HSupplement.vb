' Holds form-level state for a Windows Forms window (two flags, a file path, data tables, shared
' XML readers and an error-file path) and builds its controls in the constructor.
Imports System.Math
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Xml
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim blnCheckXMLFileForValidation As Boolean
    Dim blnFormChange As Boolean
    Dim filePath As String
    Dim dtPAn As New DataTable()
    Dim dsAssesseeInfo As New DataSet
    Dim dtAssesseeInfo As New DataTable
    Dim dtDeducteeInfo As New DataTable
    Dim dtPrevQuarter As New DataTable
    ''' <summary>
    ''' Shared, so every instance of this form uses the same reader field.
    ''' </summary>
    Private Shared Mreader As System.Xml.XmlValidatingReader = Nothing
    Private Shared Mtreader As System.Xml.XmlTextReader = Nothing
    ''' <summary>
    ''' Built once, from the application's startup folder.
    ''' </summary>
    Private Shared ErrorFileName As String = Application.StartupPath & "\ValidationError.txt"

    ''' <summary>
    ''' InitializeComponent creates the designer's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
