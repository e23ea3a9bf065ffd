' Declares the form's state fields, a constructor that builds its designer controls, and a Dispose
' override that releases designer-created components before the base form cleans up.
Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public ITAToken As String = ""
    Dim blnEC As Boolean = False
    Dim blnSC As Boolean = False
    Private dblSCRate As Double = 0.0000
    Dim dtPAN As New DataTable
    Dim dtBank As New DataTable
    Dim bln27EQChallanDetails As Boolean = False
    Dim bln27EQDeductorDetails As Boolean = False
    Dim bln27EQTDSDetails As Boolean = False
    Dim lnChallanCheckingCounter As Long = 0
    Dim strCINFilePath As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer, and
            ' only if any exist.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still disposed even if releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
