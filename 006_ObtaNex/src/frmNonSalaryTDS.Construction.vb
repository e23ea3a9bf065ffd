' Sets up the form's constructor, its disposal and its form-level state: PAN and bank tables,
' three 26Q flags, a challan counter, a CIN file path and a section master list.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Image
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Drawing.Imaging
Imports Newtonsoft.Json
Imports RestSharp
Imports System.Windows.Forms
Imports System.Security.Cryptography
Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim dtPAN As New DataTable
    Dim dtBank As New DataTable
    ''' <summary>
    ''' All three 26Q flags start False.
    ''' </summary>
    Dim bln26QChallanDetails As Boolean = False
    Dim bln26QDeductorDetails As Boolean = False
    Dim bln26QTDSDetails As Boolean = False
    Dim lnChallanCheckingCounter As Long = 0
    Dim strCINFilePath As String = ""
    Dim lstSecMaster As New List(Of cls26QSecMasterCorporateModel)

    ''' <summary>
    ''' InitializeComponent must run first so that the designer's controls exist before the form
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base Dispose still runs if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
