' Holds the form's shared fields and its lifecycle code: the constructor builds the designer
' controls, and Dispose releases them before the base form's cleanup.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports HtmlAgilityPack
Imports CrystalDecisions.CrystalReports.Engine
Imports iTextSharp.text.pdf
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports Newtonsoft.Json
Imports RestSharp


Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim dtBank As New DataTable
    Dim dtPAN As New DataTable
    Dim bln24QChallanDetails As Boolean = False
    Dim bln24QDeductorDetails As Boolean = False
    Dim bln24QTDSDetails As Boolean = False
    Dim lnChallanCheckingCounter As Long = 0
    Dim strCINFilePath As String = ""

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
