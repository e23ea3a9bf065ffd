' Two event handlers for the form's TCS schedule: one prints the TCS grid and one keeps the
' claimed TCS total equal to the entered total.
Imports WebDriver
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports System.Web

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    Private Sub PreviewPrintSheetToolStripMenuItem4_Click(sender As System.Object, e As System.EventArgs) Handles PreviewPrintSheetToolStripMenuItem4.Click
        ' The print title joins the assessee name and the year label's text.
        PrintSpreadSheet(sprTDS2, "ITR-1 : Name: " & strAssesseeName & " - AY " & Me.lblAY.Text & " - Schedule-TCS", "TaxPro e-TDS")
    End Sub
    Private Sub txtTotalTCS_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTotalTCS.TextChanged
        ' Val reads only the leading number, so "12abc" becomes 12 and blank or non-numeric text
        ' becomes 0.
        Me.txtTotalTCSClaimed.Text = Val(Me.txtTotalTCS.Text)
    End Sub

End Class
