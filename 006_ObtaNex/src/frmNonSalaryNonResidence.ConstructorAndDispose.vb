' Builds the form's designer controls in the constructor and releases its component container in
' Dispose, alongside form-level flags, tables, a counter and a path string.
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim blnEC As Boolean = False
    Dim blnSC As Boolean = False
    Dim dblSCRate As Double = 0

    Dim dtPAN As New DataTable
    Dim dtBank As New DataTable

    Dim bln27QChallanDetails As Boolean = False
    Dim bln27QDeductorDetails As Boolean = False
    Dim bln27QTDSDetails As Boolean = False

    Dim lnChallanCheckingCounter As Long = 0
    Dim strCINFilePath As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not during finalization, and
            ' only if a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
