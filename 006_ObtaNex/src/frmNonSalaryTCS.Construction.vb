' Holds the form's private state fields with their starting values, builds its controls in the
' constructor, and releases the designer's component container before base disposal.
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private blnEC As Boolean = False
    Private blnSC As Boolean = False
    Private dblSCRate As Double = 0
    Private dtPAN As New DataTable
    Private dtBank As New DataTable

    Private bln27EQChallanDetails As Boolean = False
    Private bln27EQDeductorDetails As Boolean = False
    Private bln27EQTDSDetails As Boolean = False
    Private lnChallanCheckingCounter As Long = 0
    Private strCINFilePath As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are touched only on an explicit dispose, and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
