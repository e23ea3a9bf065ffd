' Wires two buttons: import runs the tab-delimited file import, while validate runs ValidateData
' under a wait cursor, then fits each non-empty error-sheet row to its preferred height before
' restoring the cursor.
Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    Private Sub btnImportExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnImportExcel.Click
        ImportTabDelimitedFileNew()
    End Sub

    Private Sub btnValidateData_Click(sender As System.Object, e As System.EventArgs) Handles btnValidateData.Click
        Cursor = Cursors.WaitCursor

        ValidateData()

        For Row As Integer = 0 To sprError_Sheet1.NonEmptyRowCount - 1
            sprError_Sheet1.Rows(Row).Height = sprError_Sheet1.GetPreferredRowHeight(Row)
        Next
        Cursor = Cursors.Default


    End Sub

End Class
