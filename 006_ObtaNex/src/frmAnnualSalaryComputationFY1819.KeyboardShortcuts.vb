' Lets the function keys F5 to F8, pressed on this form, run the same handlers as the matching
' buttons.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports HtmlAgilityPack
Imports System.Math
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmAnnualSalaryComputationFY1819
    Inherits System.Windows.Forms.Form

    Private Sub frmAnnualSalaryComputation_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Ctrl and Alt combinations are ignored, but Shift is not checked, so Shift+F6 still runs
        ' the F6 handler.
        If e.Control = False And e.Alt = False Then

            ' Any other key falls through with no action.
            Select Case e.KeyCode
                Case Keys.F5
                    btnF5_Click(sender, e)
                Case Keys.F6
                    btnF6_Click(sender, e)
                Case Keys.F7
                    btnF7_Click(sender, e)
                Case Keys.F8
                    btnF8_Click(sender, e)

            End Select
        End If
    End Sub
End Class
