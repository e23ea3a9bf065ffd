' Routes plain F1 to F12 key presses on the form to the matching function-key button click
' handlers, passing along the original sender and key event arguments, and shows any exception
' they raise in a critical message box instead of letting it escape.
Imports System.Web
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread.Model

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    Private Sub frmNonSalaryNonResidence_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Shift is not tested, so Shift+F5 still runs the F5 handler, while Ctrl+F5 or Alt+F5
            ' does nothing here.
            If e.Control = False And e.Alt = False Then


                ' Keys other than F1 to F12 match no case and pass through untouched.
                Select Case e.KeyCode

                    Case Keys.F1

                        ' The handlers receive KeyEventArgs as their EventArgs, so they must not
                        ' cast it to a mouse or click type.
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
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "TaxPro - Error")
        End Try
    End Sub

End Class
