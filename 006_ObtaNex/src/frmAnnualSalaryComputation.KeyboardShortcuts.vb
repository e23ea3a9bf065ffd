' Turns unmodified F5 to F8 presses on the form into calls to the matching button click handlers,
' passing on the original sender and key event.
Imports System.Data.OleDb
Imports RestSharp
Partial Public Class frmAnnualSalaryComputation
    Inherits System.Windows.Forms.Form

    Private Sub frmAnnualSalaryComputation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Shift is not checked, so Shift+F5 still fires, while any combination held with Ctrl or
        ' Alt is ignored.
        If e.Control = False And e.Alt = False Then
            Select Case e.KeyCode
                Case Keys.F5 : btnF5_Click(sender, e)
                Case Keys.F6
                    btnF6_Click(sender, e)
                Case Keys.F7 : btnF7_Click(sender, e)
                Case Keys.F8
                    btnF8_Click(sender, e)
            End Select
        End If
    End Sub


End Class
