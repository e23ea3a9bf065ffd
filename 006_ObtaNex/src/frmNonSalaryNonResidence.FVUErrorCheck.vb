' Marks the entries named in a caret-delimited error file on the form's grids, and lets the user
' reset or filter those marks. Validation first clears earlier transaction marks, then
' checkFVUError reads the text file next to the output file line by line. A file line counts only
' when its first field equals a value in column 0 of the error list, and its second field picks
' the target: the F1 button, a challan row, or transaction rows. Matched transaction rows get "Y"
' in column 52, which the filter combo reads.
Imports System.IO

Imports System
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Data.Sql
Imports RestSharp
Imports Newtonsoft.Json
Imports Newtonsoft.Json.JsonConvert
Imports Newtonsoft.Json.Linq


Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

#Region "Check Error"
    Private Sub checkFVUError()
        Dim objFileStream As StreamReader
        Dim strTDSFilePath As String
        Dim s As String()
        ReDim s(100)
        Dim i As Int16

        ' Only the extension of the output file is changed to ".txt".
        strTDSFilePath = Path.ChangeExtension(strOutFilePath, "txt")
        ' The file is read only when a path exists and the error list has rows; with an empty list
        ' no line could match.
        If strTDSFilePath <> "" And sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            objFileStream = File.OpenText(strTDSFilePath)
            Try
            Do While objFileStream.EndOfStream = False
                ' DoEvents keeps the form responsive while a long file is read.
                Application.DoEvents()
                Dim str As String
                Dim j, k As Int16
                str = objFileStream.ReadLine()
                If str <> "" Then
                    ' A line "12^CD^..." gives s(0) = "12", matched against the error list, and
                    ' s(1) = "CD", which chooses the branch below.
                    s = Split(str, "^")

                    ' This type marks only the F1 button, not any grid row.
                    If Trim(s(1)) = "BH" Then
                        For j = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                            If s(0) = sprErrorFile_Sheet1.Cells(j, 0).Value Then
                                btnF1.BackColor = Color.LightPink
                            End If
                        Next

                    ElseIf Trim(s(1)) = "CD" Then
                        For j = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                            If s(0) = sprErrorFile_Sheet1.Cells(j, 0).Value Then

                                ' Column 4 of the error list holds a 1-based challan number, so
                                ' "3" marks challan row 2. A blank number marks no row.
                                k = Val(sprErrorFile_Sheet1.Cells(j, 4).Text) - 1
                                If k >= 0 Then
                                    sprChallan_Sheet1.Rows(k).BackColor = Color.LightPink
                                End If
                            End If
                        Next

                    ElseIf Trim(s(1)) = "DD" Then
                        For j = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                            If s(0) = sprErrorFile_Sheet1.Cells(j, 0).Value Then

                                ' Every transaction row is tested, so one file line can flag
                                ' several rows sharing the same column 3 value and dates.
                                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                                    Dim dteConDeductionDate As String = ""
                                    Dim dtePayDate As String = ""
                                    ' Slashes are stripped so grid dates can be compared with the
                                    ' file's date fields; a cell that is not a date stays an empty
                                    ' string.
                                    If IsDate(sprTransDetails_Sheet1.Cells(i, 4).Text) = True Then
                                        dteConDeductionDate = sprTransDetails_Sheet1.Cells(i, 4).Text.Replace("/", "")
                                    End If

                                    If IsDate(sprTransDetails_Sheet1.Cells(i, 5).Text) = True Then
                                        dtePayDate = sprTransDetails_Sheet1.Cells(i, 5).Text.Replace("/", "")
                                    End If

                                    ' Field 9 must equal column 3, and fields 23 and 22 the
                                    ' stripped deduction and payment dates.
                                    If s(9) = sprTransDetails_Sheet1.Cells(i, 3).Text And s(23) = dteConDeductionDate And s(22) = dtePayDate Then
                                        sprTransDetails_Sheet1.Rows(i).BackColor = Color.LightPink
                                        sprTransDetails_Sheet1.Cells(i, 52).Text = "Y"
                                    End If

                                Next
                            End If
                        Next
                    End If
                End If
            Loop
            Finally
                ' Finally releases the file even when reading or marking throws.
                objFileStream.Close()
            End Try
        End If

    End Sub
#End Region

    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click

        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            Dim k As Int16
            For k = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(k, 52).Text = "Y" Then
                    sprTransDetails_Sheet1.Cells(k, 52).Text = ""
                    ' Clearing flags before the file is read again makes each run start from
                    ' scratch; a row returns to white when column 19 is zero and to pale green
                    ' otherwise.
                    sprTransDetails_Sheet1.Rows(k).BackColor = If(Val(sprTransDetails_Sheet1.Cells(k, 19).Text) = 0, Color.White, Color.PaleGreen)
                End If
            Next
            ' Back colours of flagged rows are reset here, so corrected rows lose their pink.
            checkFVUError()
        Else
            ShowMessage("Error not found.")
        End If
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        pnlFVUError.Visible = False
    End Sub

    Private Sub Deleterow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deleterow.Click
        ' The removed entry's value no longer matches on the next validation, so its mark is not
        ' reapplied.
        sprErrorFile_Sheet1.RemoveRows(sprErrorFile_Sheet1.ActiveRowIndex, 1)
    End Sub

    Private Sub cboFVUError_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFVUError.SelectedIndexChanged
        ' Index 0 shows only rows flagged "Y" in column 52; index 1 shows every row again.
        If cboFVUError.SelectedIndex = 0 Then
            Dim k As Int16
            For k = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(k, 52).Text = "Y" Then
                    sprTransDetails_Sheet1.Rows(k).Visible = True
                Else
                    sprTransDetails_Sheet1.Rows(k).Visible = False
                End If
            Next
        ElseIf cboFVUError.SelectedIndex = 1 Then
            Dim k As Int16
            For k = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                sprTransDetails_Sheet1.Rows(k).Visible = True
            Next
        End If

    End Sub
End Class
