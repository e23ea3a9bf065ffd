' Filters the transaction grid by the combo selection, showing or hiding each non-empty row by its
' column 32 flag.
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Security.Cryptography
Imports System.ServiceModel

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Private Sub cboFVUError_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFVUError.SelectedIndexChanged

        ' Only indexes 0 and 1 act; any other selection leaves row visibility unchanged.
        If cboFVUError.SelectedIndex = 0 Then

            For i As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                ' Only rows whose column 32 text is exactly "Y" stay visible; blank or other text
                ' hides the row.
                If sprTransDetails_Sheet1.Cells(i, 32).Text = "Y" Then
                    sprTransDetails_Sheet1.Rows(i).Visible = True
                Else
                    sprTransDetails_Sheet1.Rows(i).Visible = False
                End If

            Next

        ElseIf cboFVUError.SelectedIndex = 1 Then

            ' Shows every non-empty row again, undoing the filter above.
            For i As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                sprTransDetails_Sheet1.Rows(i).Visible = True

            Next

        End If

    End Sub

End Class
