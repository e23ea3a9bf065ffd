' Handles events for the form's buttons, deduction grid, margin boxes and 12BA option. Save and
' preview buttons swap their background between the Image and BackgroundImage of
' frmAssesseeIndex.btnImage on hover and leave. Edits to grid column 4 re-sum into
' txtOtherChapVIA. Margin edits set blnMarginChange. The 12BA checkbox shows or hides the
' folder-path controls that btnBrowse12BA fills.
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub sprDeduction_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDeduction.CellClick

    End Sub

    Private Sub sprDeduction_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprDeduction_Sheet1.CellChanged
        ' Header or whole-row events report -1 indices, so no single cell changed and nothing is
        ' summed.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        If e.Column = 4 Then 'for amount in other deduction
            ' Clearing first makes the loop start from zero, since Val of an empty string is 0.
            txtOtherChapVIA.Text = ""
            ' Val turns blank or non-numeric cells into 0, so amounts 1000 and 500 give 1500.
            For lngRowCntr As Integer = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
                txtOtherChapVIA.Text = Val(txtOtherChapVIA.Text) + Val(sprDeduction_Sheet1.Cells(lngRowCntr, 4).Value)
            Next
        End If

    End Sub

    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        ' The flag is only set here, never cleared.
        blnMarginChange = True
    End Sub
    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub
    Private Sub btnBrowse12BA_Click(sender As Object, e As EventArgs) Handles btnBrowse12BA.Click
        On Error Resume Next
        Dim objFolder As New FolderBrowserDialog
        ' A fresh dialog starts with an empty path, so only a confirmed choice replaces the path box.
        If objFolder.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txt12BAPath.Text = objFolder.SelectedPath
        End If

    End Sub
    Private Sub chkInclude12BA_CheckedChanged(sender As Object, e As EventArgs) Handles chkInclude12BA.CheckedChanged
        ' The path label, box and browse button appear only while the checkbox is ticked.
        If chkInclude12BA.Checked Then
            lbl12BA.Visible = True
            lbl12BA2.Visible = True
            txt12BAPath.Visible = True
            btnBrowse12BA.Visible = True
        Else
            lbl12BA.Visible = False
            lbl12BA2.Visible = False
            txt12BAPath.Visible = False
            btnBrowse12BA.Visible = False

        End If
    End Sub

    Private Sub txtStandardDeduction_TextChanged(sender As Object, e As EventArgs) Handles txtStandardDeduction.TextChanged
        ' The total is rebuilt only when the standard deduction changes, e.g. 2500 + 0 + 50000
        ' gives 52500.
        txtTotal16Deduction.Text = Val(txtEntertainmentAllowance.Text) + Val(txtProfTax.Text) + Val(txtStandardDeduction.Text)
    End Sub

End Class
