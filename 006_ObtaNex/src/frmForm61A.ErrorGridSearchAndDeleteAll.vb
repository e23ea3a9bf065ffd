' Handles the search, reset, print/export, delete-all and load actions of a transaction-entry
' form, plus a few small UI reactions. Find filters the transaction grid by hiding every filled
' row and then showing only the rows whose text in one chosen column matches. Reset undoes that by
' restoring row visibility. Delete All removes the current assessee's rows of the selected return
' type from a per-financial-year table, then reloads the grid through LoadTransDetails, which Load
' Data also calls. The error-handling handlers report failures in a message box and exit rather
' than rethrow.
Imports FarPoint.Win.Spread
Imports ICSharpCode.SharpZipLib.Zip
Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

#Disable Warning IDE1006 ' Naming Styles
    Private Sub btnFind_Click(sender As Object, e As EventArgs) Handles btnFind.Click
#Enable Warning IDE1006 ' Naming Styles
        Dim RowIndex As Integer
        Dim StartingRow As Integer
        On Error GoTo ErrHandler
        Dim Search As SearchFoundFlags
        Dim NextRowIndex As Integer
        Dim strSearchString As String = ""
        Dim arrStr(500000) As String
        ' The search-by choices differ only in the grid column searched: index 0 searches column
        ' 4, index 1 column 5 and index 2 column 20. Any other index does nothing.
        Select Case cboSearchBy.SelectedIndex
            Case 0
                ' The search covers rows 0 through the last filled row in a single column. On a
                ' match RowIndex receives the found row, and the loop restarts one row below it so
                ' each match is collected once; matches in rows 2 and 7 build "2,7".
                Search = sprTranDetail.Search(0, txtSearchText.Text, False, False, False, False, True, False, False, False, 0, 4, sprTranDetail_Sheet1.NonEmptyRowCount - 1, 4, RowIndex, StartingRow)
                While Search = SearchFoundFlags.CellText
                    ' Matches are kept as comma-separated row numbers. An empty string means
                    ' nothing has been found, which also triggers the not-found message.
                    If strSearchString = "" Then strSearchString = RowIndex.ToString() Else strSearchString = strSearchString & "," & RowIndex.ToString()
                    NextRowIndex = RowIndex
                    Search = sprTranDetail.Search(0, txtSearchText.Text, False, False, False, False, True, False, False, False, NextRowIndex + 1, 4, sprTranDetail_Sheet1.NonEmptyRowCount - 1, 4, RowIndex, StartingRow)
                End While
                If strSearchString <> "" Then
                    arrStr = Split(strSearchString, ",")
                    ' All filled rows are hidden first, then the collected rows are shown again,
                    ' so with "2,7" only rows 2 and 7 stay visible.
                    sprTranDetail_Sheet1.Rows(0, sprTranDetail_Sheet1.NonEmptyRowCount - 1).Visible = False
                    For NextRowIndex = 0 To arrStr.Length - 1
                        sprTranDetail_Sheet1.Rows(CInt(arrStr(NextRowIndex))).Visible = True
                    Next
                Else
                    MsgBox("Search String Not Found")
                End If
            Case 1
                Search = sprTranDetail.Search(0, txtSearchText.Text, False, False, False, False, True, False, False, False, 0, 5, sprTranDetail_Sheet1.NonEmptyRowCount - 1, 5, RowIndex, StartingRow)
                While Search = SearchFoundFlags.CellText
                    If strSearchString = "" Then strSearchString = RowIndex.ToString() Else strSearchString = strSearchString & "," & RowIndex.ToString()
                    NextRowIndex = RowIndex
                    Search = sprTranDetail.Search(0, txtSearchText.Text, False, False, False, False, True, False, False, False, NextRowIndex + 1, 5, sprTranDetail_Sheet1.NonEmptyRowCount - 1, 5, RowIndex, StartingRow)
                End While
                If strSearchString <> "" Then
                    arrStr = Split(strSearchString, ",")
                    sprTranDetail_Sheet1.Rows(0, sprTranDetail_Sheet1.NonEmptyRowCount - 1).Visible = False
                    For NextRowIndex = 0 To arrStr.Length - 1
                        sprTranDetail_Sheet1.Rows(CInt(arrStr(NextRowIndex))).Visible = True
                    Next
                Else
                    MsgBox("Search String Not Found")
                End If
            Case 2
                Search = sprTranDetail.Search(0, txtSearchText.Text, False, False, False, False, True, False, False, False, 0, 20, sprTranDetail_Sheet1.NonEmptyRowCount - 1, 20, RowIndex, StartingRow)
                While Search = SearchFoundFlags.CellText
                    If strSearchString = "" Then strSearchString = RowIndex.ToString() Else strSearchString = strSearchString & "," & RowIndex.ToString()
                    NextRowIndex = RowIndex
                    Search = sprTranDetail.Search(0, txtSearchText.Text, False, False, False, False, True, False, False, False, NextRowIndex + 1, 20, sprTranDetail_Sheet1.NonEmptyRowCount - 1, 20, RowIndex, StartingRow)
                End While
                If strSearchString <> "" Then
                    arrStr = Split(strSearchString, ",")
                    sprTranDetail_Sheet1.Rows(0, sprTranDetail_Sheet1.NonEmptyRowCount - 1).Visible = False
                    For NextRowIndex = 0 To arrStr.Length - 1
                        sprTranDetail_Sheet1.Rows(CInt(arrStr(NextRowIndex))).Visible = True
                    Next
                Else
                    MsgBox("Search String Not Found")
                End If
        End Select
ExitHere:
        Exit Sub
' Resume ExitHere clears the error and leaves through ExitHere. An error after rows were hidden
' leaves them hidden until Reset is used.
ErrHandler:
        MsgBox("Error at frmForm61A : btnFind_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
#Enable Warning IDE1006 ' Naming Styles
        ' Restores visibility for rows 0 to the last filled row, undoing the filter applied by
        ' btnFind. Rows beyond NonEmptyRowCount are not touched.
        sprTranDetail_Sheet1.Rows(0, sprTranDetail_Sheet1.NonEmptyRowCount - 1).ResetVisible()
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub btnPreviewPrintError_Click(sender As Object, e As EventArgs) Handles btnPreviewPrintError.Click
#Enable Warning IDE1006 ' Naming Styles
        ' Printing and export are delegated to shared helpers and act on the error grid, not the
        ' transaction grid.
        GalreRen_TDS.PrintSpreadSheet(sprError, "", "GalreRen e-TDS")
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub btnExportToExcelError_Click(sender As Object, e As EventArgs) Handles btnExportToExcelError.Click
#Enable Warning IDE1006 ' Naming Styles
        GalreRen_TDS.ExportSpreadsheetToExcel(sprError)
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub txtPrevTotalAIRTransaction_TextChanged(sender As Object, e As EventArgs) Handles txtPrevTotalAIRTransaction.TextChanged
#Enable Warning IDE1006 ' Naming Styles

    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub txtPrevTotalAmt_TextChanged(sender As Object, e As EventArgs) Handles txtPrevTotalAmt.TextChanged
#Enable Warning IDE1006 ' Naming Styles
        ' For an "Original" return the total value is the current total; otherwise it is the
        ' difference, so a total of 1500 and a previous amount of 400 give 1100. Val yields 0 for
        ' non-numeric text, so an empty previous amount leaves the full total. This recalculation
        ' runs only when the previous amount changes.
        If cboReturnType.Text = "Original" Then
            txtTotalValueOfTrans.Text = txtTotalAmt.Text
        Else
            txtTotalValueOfTrans.Text = CStr(Val(txtTotalAmt.Text) - Val(txtPrevTotalAmt.Text))
        End If
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub btnDeducteeMaster_Click(sender As Object, e As EventArgs) Handles btnDeducteeMaster.Click
#Enable Warning IDE1006 ' Naming Styles
        ' MdiParent is set before Show so the default instance opens inside the same MDI
        ' container. The AIR option is selected after showing, and BringToFront raises the form
        ' even if it was already open.
        My.Forms.frmDeducteeMaster.MdiParent = Me.MdiParent
        My.Forms.frmDeducteeMaster.Show()
        My.Forms.frmDeducteeMaster.radAIR.Checked = True
        My.Forms.frmDeducteeMaster.BringToFront()
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub lnkDownloadTemplate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDownloadTemplate.LinkClicked
#Enable Warning IDE1006 ' Naming Styles
        ' Errors from launching the template download are ignored, so a failed Shell shows no
        ' message.
        On Error Resume Next
        ' Shell starts explorer on the template address and returns immediately without waiting.
        Shell("explorer http://software-vendor.example/Temp/Form61Template.rar", AppWinStyle.MaximizedFocus, False, -1)
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub btnDeleteAll_Click(sender As Object, e As EventArgs) Handles btnDeleteAll.Click
#Enable Warning IDE1006 ' Naming Styles
        On Error GoTo ErrHandler
        ' Answering No restores the default cursor and leaves before the database is touched.
        If MsgBox("This will Delete All Data for Selected F/Y." & vbCrLf & "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "GalreRen e-TDS") = vbNo Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim strSql As String
        ' Data is kept in one table per financial year; the label's hyphens become underscores to
        ' form the table-name suffix.
        Dim strTable As String = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")
        ' The table check and connection check run before the delete so the statement targets an
        ' existing table on an open connection.
        CheckAIR_Form_61A_Trans_Detail_Table()
        DataGateway.CheckDatabaseConnection()
        ' Deletes only the current assessee's rows for the selected return type. The assessee
        ' number goes through Val, so non-numeric text becomes 0, and single quotes in the return
        ' type are doubled for the SQL literal.
        strSql = "Delete from " & strTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text).ToString() & " And ReturnType ='" & cboReturnType.Text.Replace("\", "\\").Replace("'", "''") & "'"
        Connect.RunSql(strSql)
        ' Reloads the grid so the view matches the table. The success message appears only if the
        ' reload also succeeds, because any error jumps to the handler.
        LoadTransDetails()
        MsgBox("Data Deleted Successfully")
ExitHere:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm61A : btnDeleteAll_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub btnLoadData_Click(sender As Object, e As EventArgs) Handles btnLoadData.Click
#Enable Warning IDE1006 ' Naming Styles
        On Error GoTo ErrHandler
        ' This is the same loader used after Delete All; its errors are caught here and shown
        ' rather than propagated.
        LoadTransDetails()
ExitHere:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm61A : btnLoadData_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub btnDeleteAll_MouseHover(sender As Object, e As EventArgs) Handles btnDeleteAll.MouseHover
#Enable Warning IDE1006 ' Naming Styles
        ' Hover and leave swap the button background between two images held on another form's
        ' button, giving a highlight effect.
        btnDeleteAll.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub btnDeleteAll_MouseLeave(sender As Object, e As EventArgs) Handles btnDeleteAll.MouseLeave
#Enable Warning IDE1006 ' Naming Styles
        btnDeleteAll.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter
#Enable Warning IDE1006 ' Naming Styles

    End Sub
End Class
