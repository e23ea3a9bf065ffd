' Narrows the nature-of-payment combo box as the user types: each key release lists only the
' column 1 entries of sprList_Sheet1 that contain the typed text, ignoring case, while opening the
' list runs FillNatureOfPayment.
Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    Private Sub cboNatureOfPayment_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNatureOfPayment.DropDown
        FillNatureOfPayment()
    End Sub
    Private Sub cboNatureOfPayment_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboNatureOfPayment.KeyUp
        Dim strTempString As String
        Dim strTemp As String
        Dim intCount As Short

        strTempString = cboNatureOfPayment.Text.ToLower
        ' Kept with its case so the typed text can be put back after the list is rebuilt.
        strTemp = cboNatureOfPayment.Text
        cboNatureOfPayment.Items.Clear()

        For intCount = 0 To sprList_Sheet1.NonEmptyRowCount - 1
            ' Substring match, so typing "tax" matches "Income Tax".
            If sprList_Sheet1.Cells(intCount, 1).Text.ToLower.Contains(strTempString) Then
                cboNatureOfPayment.Items.Add(sprList_Sheet1.Cells(intCount, 1).Text)
            End If
        Next intCount
        cboNatureOfPayment.Text = strTemp

        ' Caret goes to the end so typing continues after the restored text.
        cboNatureOfPayment.SelectionStart = cboNatureOfPayment.Text.Length
        If cboNatureOfPayment.Items.Count > 0 Then
            cboNatureOfPayment.DroppedDown = True
        End If
    End Sub

End Class
