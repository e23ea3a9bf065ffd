' Builds the form through the designer's initializer, disposes its components before the base
' form, and keeps the deducted and deposited totals, four file-name arrays and a form-type code as
' form-level state.
Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim dblTotalDeducted As Double = 0
    Dim dblTotalDeposited As Double = 0
    ''' <summary>
    ''' An upper bound of 50000 gives 50001 slots, indices 0 to 50000.
    ''' </summary>
    Dim strPartAFileList(50000) As String
    Dim strPartBFileList(50000) As String
    Dim strPart12BAFileList(50000) As String
    Dim strMergeFileList(50000) As String
    Dim strFormType As String = "16NewFromFY1819"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
