' Holds the form's shared state, creates its designer controls on construction and releases
' designer components on dispose.
#Region "Imports"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports RestSharp
Imports System.Security.Cryptography
Imports System.EventArgs
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports GalreRenCommon = TPITTDSTools.Commondata
Imports ACCEPTCRED = TPITTDSTools.AcceptCredentials
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Web
Imports System.Web.UI
#End Region

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public ITAToken As String = ""
    Dim dtBank As New DataTable()
    Dim dtPAN As New DataTable()

    ''' <summary>
    ''' These flags start False and, as form-level fields, keep their values between calls.
    ''' </summary>
    Dim bln24QChallanDetails As Boolean = False
    Dim bln24QDeductorDetails As Boolean = False
    Dim bln24QTDSDetails As Boolean = False

    Dim lnChallanCheckingCounter As Long = 0
    Dim strCINFilePath As String = ""

    ''' <summary>
    ''' InitializeComponent runs first so the designer controls exist before any other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing the component list throws.
        Try
            ' Components are released only on an explicit dispose, and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
