' Holds the form's state fields, builds its designer controls, and releases designer components
' before base-form cleanup.
Imports System.ComponentModel
Imports System.Runtime.Serialization.Json
Imports FarPoint.Win.Spread.CellType
Imports Newtonsoft.Json

Imports Newtonsoft.Json.Linq
Imports RestSharp
Imports System.Security
Imports System.Web


Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public ITAToken As String = ""
    Dim dtPAN As New DataTable
    Dim dtBank As New DataTable
    ''' <summary>
    ''' These three flags start False for each new form instance.
    ''' </summary>
    Dim bln27QChallanDetails As Boolean = False
    Dim bln27QDeductorDetails As Boolean = False
    Dim bln27QTDSDetails As Boolean = False
    Private lnChallanCheckingCounter As Long = 0
    Dim strCINFilePath As String = ""

    ''' <summary>
    ''' InitializeComponent runs first so designer-created controls exist before other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from a finalizer, and only
            ' if the designer created any.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this is in Finally, the base form is still disposed even if releasing
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
