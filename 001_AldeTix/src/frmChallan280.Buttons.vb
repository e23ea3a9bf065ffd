' Written from their names and Challan 281's (no file of this form held them): New clears the
' slip (ResetChallan) and Save stores it (SaveChallan), which nothing else called.
Partial Public Class frmChallan280

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Call ResetChallan()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo Err_Resume
        SaveChallan()
Err_Handler:
        Exit Sub
Err_Resume:
        MsgBox("Error at frmChallan280 : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handler
    End Sub
End Class
