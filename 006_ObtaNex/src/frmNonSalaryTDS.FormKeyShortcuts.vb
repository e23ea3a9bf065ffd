' Runs the matching btnF1_Click to btnF12_Click handler when F1 to F12 is pressed on the form,
' passing the key event's sender and arguments through. Any error a handler raises is caught here
' and shown in a message box instead of propagating.
Option Strict Off
Option Explicit On
Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    Private Sub frmNonSalaryTDS_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrPart

        ' Ctrl or Alt combinations are skipped, so Alt+F4 never reaches btnF4_Click. Shift is not
        ' checked, so Shift+F1 still runs btnF1_Click, and other keys do nothing.
        If e.Control = False And e.Alt = False Then
            Select Case e.KeyCode
                Case Keys.F1
                    btnF1_Click(sender, e)
                Case Keys.F2
                    btnF2_Click(sender, e)
                Case Keys.F3
                    btnF3_Click(sender, e)
                Case Keys.F4
                    btnF4_Click(sender, e)
                Case Keys.F5
                    btnF5_Click(sender, e)
                Case Keys.F6
                    btnF6_Click(sender, e)
                Case Keys.F7
                    btnF7_Click(sender, e)
                Case Keys.F8
                    btnF8_Click(sender, e)
                Case Keys.F9
                    btnF9_Click(sender, e)
                Case Keys.F10
                    btnF10_Click(sender, e)
                Case Keys.F11
                    btnF11_Click(sender, e)
                Case Keys.F12
                    btnF12_Click(sender, e)
            End Select
        End If
ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmNonSalaryTDS : frmNonSalaryTDS_KeyDown " _
                & vbCrLf + Err.Description, MsgBoxStyle.Information)
        ' Clears the error and leaves the sub, so one failed handler ends only this key press.
        Resume ExitPart
    End Sub
End Class
