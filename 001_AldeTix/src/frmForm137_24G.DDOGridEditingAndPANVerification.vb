' Handles the editing events of a form that keeps its detail rows in one of two grids,
' sprDDODetails for an "Original" return and sprDDODetailsRevised for a "Revised" one, with the
' text of cboReturnType choosing the grid. Leaving a grid, exporting, row menus and TAN checking
' all branch on that text, so the same action reads or writes a different grid and different
' column numbers depending on it. In the revised grid, column 1 holds a revision mode that decides
' row locking and numbering, and edits to some amount columns update derived columns and the
' total. The remaining handlers clean up text and combo input, swap button images, launch the
' validation utility, rebuild the table and jump to controls named in the validation list.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after a revision-mode combo in column 1 closes, and checks the choice against column 2
    ''' of the same row. "Add" is allowed only when column 2 is blank, while "Update" and "Delete"
    ''' need it filled. A wrong choice shows a message, clears the mode, calls
    ''' LockColumnForUpdationMode with True and leaves. A valid Add or Update calls it with False.
    ''' Delete and a blank or unknown mode call it with True.
    ''' </summary>
    Private Sub sprDDODetailsRevised_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDDODetailsRevised.ComboCloseUp
        If e.Column = 1 Then
            If sprDDODetailsRevised_Sheet1.Cells(e.Row, 1).Text = "Add" Then
                If sprDDODetailsRevised_Sheet1.Cells(e.Row, 2).Text <> "" Then
                    MsgBox("Selected wrong Revision Mode for the current row")
                    sprDDODetailsRevised_Sheet1.Cells(e.Row, 1).Text = ""
                    LockColumnForUpdationMode(e.Row, True)
                    Exit Sub
                Else
                    LockColumnForUpdationMode(e.Row, False)
                End If
            ElseIf sprDDODetailsRevised_Sheet1.Cells(e.Row, 1).Text = "Update" Then
                If sprDDODetailsRevised_Sheet1.Cells(e.Row, 2).Text = "" Then
                    MsgBox("Selected wrong Revision Mode for the current row")
                    sprDDODetailsRevised_Sheet1.Cells(e.Row, 1).Text = ""
                    LockColumnForUpdationMode(e.Row, True)
                    Exit Sub
                Else
                    LockColumnForUpdationMode(e.Row, False)
                End If
            ElseIf sprDDODetailsRevised_Sheet1.Cells(e.Row, 1).Text = "Delete" Then
                If sprDDODetailsRevised_Sheet1.Cells(e.Row, 2).Text = "" Then
                    MsgBox("Selected wrong Revision Mode for the current row")
                    sprDDODetailsRevised_Sheet1.Cells(e.Row, 1).Text = ""
                    LockColumnForUpdationMode(e.Row, True)
                    Exit Sub
                Else
                    LockColumnForUpdationMode(e.Row, True)
                End If
            Else
                LockColumnForUpdationMode(e.Row, True)
            End If

            ' Reached only when the mode survived the checks above. A new Add row is numbered one
            ' past the row above it.
            If sprDDODetailsRevised_Sheet1.Cells(e.Row, 1).Text = "Add" Then
                ' Val turns a blank or non-numeric cell into 0, so the first row, or a row under
                ' an empty number cell, gets 1. Example: if the row above holds 7 in column 0,
                ' this row receives 8.
                Dim x As Long = If(e.Row > 0, Val(sprDDODetailsRevised_Sheet1.Cells(e.Row - 1, 0).Value), 0)
                sprDDODetailsRevised_Sheet1.Cells(e.Row, 0).Value = x + 1
            End If
        End If
    End Sub


    ''' <summary>
    ''' Delete or Escape blanks the active cell, but only when that cell is selected and not locked,
    ''' so locked cells and calculated cells keep their text.
    ''' </summary>
    Private Sub sprDDODetails_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprDDODetails.KeyDown
        Dim row As Integer = sprDDODetails_Sheet1.ActiveRowIndex
        Dim cell As Integer = sprDDODetails_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprDDODetails_Sheet1.IsSelected(row, cell) And Not sprDDODetails_Sheet1.Cells(row, cell).Locked Then
                sprDDODetails_Sheet1.Cells(row, cell).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the original grid and then recalculates its counts when it loses focus. This happens
    ''' only for an "Original" return, so leaving the grid while "Revised" is chosen writes nothing.
    ''' </summary>
    Private Sub sprDDODetails_LostFocus(sender As Object, e As System.EventArgs) Handles sprDDODetails.LostFocus
        If cboReturnType.Text = "Original" Then
            SaveForm24GDetails()
            CalculateAddUpdateDeleteDDO()
            CountDistinctDDO()
        End If
    End Sub

    ''' <summary>
    ''' Same clearing rule as the original grid's KeyDown, applied to the revised grid.
    ''' </summary>
    Private Sub sprDDODetailsRevised_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprDDODetailsRevised.KeyDown
        Dim row As Integer = sprDDODetailsRevised_Sheet1.ActiveRowIndex
        Dim cell As Integer = sprDDODetailsRevised_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprDDODetailsRevised_Sheet1.IsSelected(row, cell) And Not sprDDODetailsRevised_Sheet1.Cells(row, cell).Locked Then
                sprDDODetailsRevised_Sheet1.Cells(row, cell).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' For a "Revised" return, leaving the grid saves it, recomputes the add, update and delete
    ''' figures and the distinct count, and refreshes the TDS total, in that order.
    ''' </summary>
    Private Sub sprDDODetailsRevised_LostFocus(sender As Object, e As System.EventArgs) Handles sprDDODetailsRevised.LostFocus
        If cboReturnType.Text = "Revised" Then
            SaveForm24GRevised()
            CalculateAddUpdateDeleteDDORevised()
            CountDistinctDDO()
            CalculateTotalTDS()
        End If
    End Sub

    ''' <summary>
    ''' The Delete key removes the combo's selection (index -1), which lets the user leave the field
    ''' empty instead of picking a value.
    ''' </summary>
    Private Sub cboDeductorState_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboDeductorState.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboDeductorState.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboLastCategory_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboLastCategory.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboLastCategory.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboPRState_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboPRState.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboPRState.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboState_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboState.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboState.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Keeps two derived columns in step with their inputs on every cell change. Val treats blanks
    ''' as 0.
    ''' </summary>
    Private Sub sprDDODetailsRevised_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprDDODetailsRevised_Sheet1.CellChanged
        If e.Column = 21 Or e.Column = 20 Then
            ' Column 22 = column 21 minus column 20. Example: 500 in 21 and 300 in 20 give 200,
            ' and a blank 20 gives 500.
            sprDDODetailsRevised_Sheet1.Cells(e.Row, 22).Value = Val(sprDDODetailsRevised_Sheet1.Cells(e.Row, 21).Value) - Val(sprDDODetailsRevised_Sheet1.Cells(e.Row, 20).Value)
        End If
        If e.Column = 24 Or e.Column = 23 Then
            ' Column 25 = column 24 minus column 23, by the same rule.
            sprDDODetailsRevised_Sheet1.Cells(e.Row, 25).Value = Val(sprDDODetailsRevised_Sheet1.Cells(e.Row, 24).Value) - Val(sprDDODetailsRevised_Sheet1.Cells(e.Row, 23).Value)
        End If
        ' The total is refreshed on any cell change, not just on the derived columns, but only for
        ' a "Revised" return.
        If cboReturnType.Text = "Revised" Then
            CalculateTotalTDS()
        End If
    End Sub

    ''' <summary>
    ''' Starts the validation utility from the FVU24G folder under the application's startup path.
    ''' blnUseJarFile picks a jar opened through Process.Start, which relies on the system's file
    ''' association for .jar. Otherwise an exe is started through Shell, minimized with focus and
    ''' without waiting. Any failure, such as a missing file, goes to L1, which shows the error
    ''' text.
    ''' </summary>
    Private Sub btnOpenValidationUtility_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenValidationUtility.Click
        On Error GoTo L1
        If blnUseJarFile Then
            Dim x As String = Application.StartupPath + "\FVU24G\24GFVU.jar"
            Dim pgm As String = x
            Process.Start(pgm)
        Else
            Dim x As String = Application.StartupPath + "\FVU24G\24GFVU.exe"
            Dim pgm As String = x
            Shell(pgm, AppWinStyle.MinimizedFocus, False)
        End If
L0:     Exit Sub
L1:     MsgBox("Error at frmForm137_24G : btnOpenValidationUtility_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Any return type other than "Original", blank included, exports the revised grid.
    ''' </summary>
    Private Sub cmdExport_Click(sender As System.Object, e As System.EventArgs) Handles cmdExport.Click
        If cboReturnType.Text = "Original" Then
            ExportSpreadsheetToExcel(sprDDODetails)
        Else
            ExportSpreadsheetToExcel(sprDDODetailsRevised)
        End If
    End Sub

    ''' <summary>
    ''' Hover and leave handlers swap the button background between the Image and BackgroundImage of
    ''' btnImage on frmAssesseeIndex. Every button on this form shares those two pictures through
    ''' that form's default instance.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnCreateFile_MouseHover(sender As Object, e As System.EventArgs) Handles btnCreateFile.MouseHover
        btnCreateFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCreateFile_MouseLeave(sender As Object, e As System.EventArgs) Handles btnCreateFile.MouseLeave
        btnCreateFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportTextFile_MouseHover(sender As Object, e As System.EventArgs) Handles btnImportTextFile.MouseHover
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportTextFile_MouseLeave(sender As Object, e As System.EventArgs) Handles btnImportTextFile.MouseLeave
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOpenValidationUtility_MouseHover(sender As Object, e As System.EventArgs) Handles btnOpenValidationUtility.MouseHover
        btnOpenValidationUtility.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOpenValidationUtility_MouseLeave(sender As Object, e As System.EventArgs) Handles btnOpenValidationUtility.MouseLeave
        btnOpenValidationUtility.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Inserts one blank row at the active row, pushing the current row and those under it down by
    ''' one.
    ''' </summary>
    Private Sub InsertRowSingleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertRowSingleToolStripMenuItem.Click
        sprDDODetails_Sheet1.Rows.Add(sprDDODetails_Sheet1.ActiveRowIndex, 1)
    End Sub

    ''' <summary>
    ''' Appends the requested number of empty rows at the end of the original grid.
    ''' </summary>
    Private Sub InsertBulkRowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertBulkRowToolStripMenuItem.Click
        On Error GoTo L1
        Dim strRow As String = InputBox("How many Rows you want to Insert? (Numer of Rows Inserted will be insertered at last", "Form 24G DDO Details", 0)
        ' Val of blank or non-numeric text is 0, so cancelling the prompt or typing letters adds
        ' nothing.
        If Val(strRow) > 0 Then
            sprDDODetails_Sheet1.RowCount = sprDDODetails_Sheet1.RowCount + Val(strRow)
        End If
L0:     Exit Sub
L1:     MsgBox("frmForm137_24G - InsertBulkRowToolStripMenuItem_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' After a Yes, removes the active row of the original grid. Any error from the grid is
    ''' reported through L1.
    ''' </summary>
    Private Sub DeleteRowSingleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteRowSingleToolStripMenuItem.Click
        On Error GoTo L1
        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            sprDDODetails_Sheet1.RemoveRows(sprDDODetails_Sheet1.ActiveRowIndex, 1)
        End If
L0:     Exit Sub
L1:     MsgBox("frmForm137_24G - DeleteRowSingleToolStripMenuItem_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Bulk delete from the original grid, taking a "from-to" range typed by the user. Nothing
    ''' happens for a "Revised" return.
    ''' </summary>
    Private Sub DeleteRowBulkGiveRageOfRowsToBeDeletedToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteRowBulkGiveRageOfRowsToBeDeletedToolStripMenuItem.Click
        On Error GoTo L1
        Dim strBetween As String = ""
        If cboReturnType.Text <> "Revised" Then
            Dim Asplit1(2) As String
            ' Split replaces the array declared above. Text without a dash gives one element, and
            ' the method exits.
            Asplit1 = Split(InputBox("Please Provide the Proper range of Rows seperated by dash is to be Deleted, Ex.0 - 5 "), "-")
            If Asplit1.Length > 1 Then
                Dim RemoveRow As Integer = CInt(Asplit1(0))
                Dim RemoveRowCount As Integer = CInt(Asplit1(1))
                ' The range is inclusive and 1-based. Example: "3-5" gives 5 - 3 + 1 = 3 rows,
                ' removed starting at index 2. Non-numeric parts make CInt fail and the error goes
                ' to L1.
                RemoveRowCount = RemoveRowCount - RemoveRow + 1
                ' A reversed range makes the count negative and is skipped without a message.
                If RemoveRowCount >= 0 Then
                    If MsgBox("Do you want to delete total " & RemoveRowCount.ToString & " Rows ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        sprDDODetails_Sheet1.RemoveRows(RemoveRow - 1, RemoveRowCount)
                    End If
                End If
            Else
                Exit Sub
            End If
        End If
L0:     Exit Sub
L1:     MsgBox("frmForm137_24G - DeleteRowBulkGiveRageOfRowsToBeDeletedToolStripMenuItem_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Appends rows to the revised grid. The InputBox result is converted straight to Integer, so
    ''' blank or non-numeric text raises a conversion error. L1 here resumes to the exit without any
    ''' message.
    ''' </summary>
    Private Sub InsertBulkRowToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles InsertBulkRowToolStripMenuItem1.Click
        On Error GoTo L1
        Dim strRow As Integer = InputBox("How many Rows you want to Insert? (Numer of Rows Inserted will be insertered at last", "Form 24G DDO Details (Revised)")
        If strRow > 0 Then
            sprDDODetailsRevised_Sheet1.RowCount = sprDDODetailsRevised_Sheet1.RowCount + strRow
        End If
L0:     Exit Sub
L1:     Resume L0
    End Sub

    ''' <summary>
    ''' In the revised grid, only rows whose column 1 mode is "Add" may be removed, and only after a
    ''' Yes. Rows with any other mode produce the information message instead.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo L1
        If sprDDODetailsRevised_Sheet1.Cells(sprDDODetailsRevised_Sheet1.ActiveRowIndex, 1).Text = "Add" Then
            If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                sprDDODetailsRevised_Sheet1.RemoveRows(sprDDODetailsRevised_Sheet1.ActiveRowIndex, 1)
            End If
        Else
            MsgBox("In case of Revised you can not delete the existing record", MsgBoxStyle.Information)
        End If

L0:     Exit Sub
L1:     MsgBox("frmForm137_24G - DeleteRowToolStripMenuItem_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Checks each filled row's TAN with CheckTAN first and then with CheckTANOnline. The result is
    ''' shown by colour and by a Y/N flag: columns 4 and 16 in the original grid, columns 3 and 26
    ''' in the revised one. The TAN texts that fail are gathered into one message.
    ''' </summary>
    Private Sub btnVerifyPAN_Click(sender As System.Object, e As System.EventArgs) Handles btnVerifyPAN.Click
        On Error GoTo L1
        Dim strMsg As String = ""
        If cboReturnType.Text = "Original" Then
            ' NonEmptyRowCount bounds the loop, so trailing blank rows are never checked, although
            ' blank rows between filled ones are.
            For i = 0 To sprDDODetails_Sheet1.NonEmptyRowCount - 1
                ' A failure of the CheckTAN check alone marks the row N, and the online check is
                ' not made.
                If Not CheckTAN(sprDDODetails_Sheet1.Cells(i, 4).Text) Then
                    sprDDODetails_Sheet1.Cells(i, 4).BackColor = Color.LightPink
                    sprDDODetails_Sheet1.Cells(i, 16).BackColor = Color.LightPink
                    sprDDODetails_Sheet1.Cells(i, 16).Text = "N"
                    ' The placeholder values TANAPPLIED, TANINVALID and TANNOTAVBL are still
                    ' marked N and pink but are left out of the list. Other failures build a
                    ' comma-separated list. Example: failing A and B give "A, B".
                    If strMsg = "" And sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANAPPLIED" And sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANINVALID" And sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANNOTAVBL" Then
                        strMsg = sprDDODetails_Sheet1.Cells(i, 4).Text
                    ElseIf sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANAPPLIED" And sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANINVALID" And sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANNOTAVBL" Then
                        strMsg = strMsg & ", " & sprDDODetails_Sheet1.Cells(i, 4).Text
                    End If
                Else
                    ' Only a TAN that passes CheckTAN reaches CheckTANOnline. The trimmed text is
                    ' passed with False, and only a True result marks the row Y and green.
                    If CheckTANOnline(sprDDODetails_Sheet1.Cells(i, 4).Text.Trim, False) = False Then
                        sprDDODetails_Sheet1.Cells(i, 4).BackColor = Color.LightPink
                        sprDDODetails_Sheet1.Cells(i, 16).BackColor = Color.LightPink
                        sprDDODetails_Sheet1.Cells(i, 16).Text = "N"
                        If strMsg = "" And sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANAPPLIED" And sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANINVALID" And sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANNOTAVBL" Then
                            strMsg = sprDDODetails_Sheet1.Cells(i, 4).Text
                        ElseIf sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANAPPLIED" And sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANINVALID" And sprDDODetails_Sheet1.Cells(i, 4).Text <> "TANNOTAVBL" Then
                            strMsg = strMsg & ", " & sprDDODetails_Sheet1.Cells(i, 4).Text
                        End If
                    Else
                        sprDDODetails_Sheet1.Cells(i, 4).BackColor = Color.PaleGreen
                        sprDDODetails_Sheet1.Cells(i, 16).BackColor = Color.PaleGreen
                        sprDDODetails_Sheet1.Cells(i, 16).Text = "Y"
                    End If
                End If
            Next

            ' With no listed failures, strMsg is empty, so the second message adds nothing after
            ' its line break.
            If strMsg <> "" Then
                MsgBox("TAN Validation Completed. Following Invalid TAN Found in your record. " & vbCrLf & strMsg)
            Else
                MsgBox("TAN Validation Completed. All TAN Valid except TANAPPLIED, TANINVALID, TANNOTAVBL" & vbCrLf & strMsg)
            End If
        ElseIf cboReturnType.Text = "Revised" Then
            ' The revised branch repeats the original logic with the TAN in column 3 and the flag
            ' in column 26. A return type that is neither value checks nothing and shows no
            ' message.
            For i = 0 To sprDDODetailsRevised_Sheet1.NonEmptyRowCount - 1
                If Not CheckTAN(sprDDODetailsRevised_Sheet1.Cells(i, 3).Text) Then
                    sprDDODetailsRevised_Sheet1.Cells(i, 3).BackColor = Color.LightPink
                    sprDDODetailsRevised_Sheet1.Cells(i, 26).Text = "N"
                    sprDDODetailsRevised_Sheet1.Cells(i, 26).BackColor = Color.LightPink
                    If strMsg = "" And sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANAPPLIED" And sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANINVALID" And sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANNOTAVBL" Then
                        strMsg = sprDDODetailsRevised_Sheet1.Cells(i, 3).Text
                    ElseIf sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANAPPLIED" And sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANINVALID" And sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANNOTAVBL" Then
                        strMsg = strMsg & ", " & sprDDODetailsRevised_Sheet1.Cells(i, 3).Text
                    End If
                Else
                    If CheckTANOnline(sprDDODetailsRevised_Sheet1.Cells(i, 3).Text.Trim, False) = False Then
                        sprDDODetailsRevised_Sheet1.Cells(i, 3).BackColor = Color.LightPink
                        sprDDODetailsRevised_Sheet1.Cells(i, 26).Text = "N"
                        sprDDODetailsRevised_Sheet1.Cells(i, 26).BackColor = Color.LightPink
                        If strMsg = "" And sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANAPPLIED" And sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANINVALID" And sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANNOTAVBL" Then
                            strMsg = sprDDODetailsRevised_Sheet1.Cells(i, 3).Text
                        ElseIf sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANAPPLIED" And sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANINVALID" And sprDDODetailsRevised_Sheet1.Cells(i, 3).Text <> "TANNOTAVBL" Then
                            strMsg = strMsg & ", " & sprDDODetailsRevised_Sheet1.Cells(i, 3).Text
                        End If
                    Else
                        sprDDODetailsRevised_Sheet1.Cells(i, 3).BackColor = Color.PaleGreen
                        sprDDODetailsRevised_Sheet1.Cells(i, 26).BackColor = Color.PaleGreen
                        sprDDODetailsRevised_Sheet1.Cells(i, 26).Text = "Y"
                    End If
                End If
            Next

            If strMsg <> "" Then
                MsgBox("TAN Validation Completed. Following Invalid TAN Found in your record. " & vbCrLf & strMsg)
            Else
                MsgBox("TAN Validation Completed. All TAN Valid except TANAPPLIED, TANINVALID, TANNOTAVBL" & vbCrLf & strMsg)
            End If
        End If

L0:     Exit Sub
L1:     MsgBox("frmForm137_24G - btnVerifyTAN_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Refills the deductor and authority details from master data after a warning that existing
    ''' data will be cleared. Only a No answer cancels, and any other dialog result goes ahead.
    ''' </summary>
    Private Sub btnFillFromMaster_Click(sender As Object, e As System.EventArgs) Handles btnFillFromMaster.Click
        On Error GoTo L1
        If ShowDialogMSG("This will clear the existing data.Do you sure want to fill Data from Master ?") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        FillDeductorInfo()
        FillTDSAuthority()
L0:     Exit Sub
L1:     MsgBox("Error at frmForm137_24G : btnFillFromMaster_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Ticking the box copies the original receipt number into the provisional field. Unticking
    ''' leaves the copied value in place.
    ''' </summary>
    Private Sub chkReturnFiledEarlier0_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkReturnFiledEarlier0.CheckedChanged
        If chkReturnFiledEarlier0.Checked Then
            txtProvisionalReceiptNo.Text = txtOriginalReceiptNo.Text
        End If
    End Sub

    ''' <summary>
    ''' IsNumeric judges the whole text, so one non-numeric keystroke empties the field, digits
    ''' already typed included. Text that parses as a number, such as one with a decimal point or a
    ''' sign, is kept.
    ''' </summary>
    Private Sub txtAOSTD_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAOSTD.TextChanged
        If Not IsNumeric(txtAOSTD.Text) Then txtAOSTD.Text = ""
    End Sub

    Private Sub txtAOPhone_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAOPhone.TextChanged
        If Not IsNumeric(txtAOPhone.Text) Then txtAOPhone.Text = ""
    End Sub

    Private Sub txtPRSTD_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPRSTD.TextChanged
        If Not IsNumeric(txtPRSTD.Text) Then txtPRSTD.Text = ""
    End Sub

    Private Sub txtPRPhone_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPRPhone.TextChanged
        If Not IsNumeric(txtPRPhone.Text) Then txtPRPhone.Text = ""
    End Sub

    Private Sub txtPIN_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPIN.TextChanged
        If Not IsNumeric(txtPIN.Text) Then txtPIN.Text = ""
    End Sub

    Private Sub txtPRPin_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPRPin.TextChanged
        If Not IsNumeric(txtPRPin.Text) Then txtPRPin.Text = ""
    End Sub

    Private Sub txtPRMobileNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPRMobileNo.TextChanged
        If Not IsNumeric(txtPRMobileNo.Text) Then txtPRMobileNo.Text = ""
    End Sub

    ''' <summary>
    ''' After the mask rejects a keystroke, the text is upper-cased. The caret position is saved
    ''' first because assigning Text moves it, and it is put back afterwards.
    ''' </summary>
    Private Sub msktxtAOTAN_MaskInputRejected(sender As System.Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles msktxtAOTAN.MaskInputRejected
        Dim start As Integer = msktxtAOTAN.SelectionStart
        msktxtAOTAN.Text = msktxtAOTAN.Text.ToUpper()
        msktxtAOTAN.SelectionStart = start
    End Sub

    ''' <summary>
    ''' Same upper-casing and caret restore for the other masked TAN box.
    ''' </summary>
    Private Sub msktxtSplTAN_MaskInputRejected(sender As System.Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles msktxtSplTAN.MaskInputRejected
        Dim start As Integer = msktxtSplTAN.SelectionStart
        msktxtSplTAN.Text = msktxtSplTAN.Text.ToUpper()
        msktxtSplTAN.SelectionStart = start
    End Sub

    ''' <summary>
    ''' Clicking this label rebuilds TDS_Form137_24G, but only when it already holds at least one
    ''' row. An empty table is left alone and no message is shown. The table is dropped before
    ''' Check24GTable("") recreates it, so all stored rows are lost.
    ''' </summary>
    Private Sub Label60_Click(sender As System.Object, e As System.EventArgs) Handles Label60.Click
        Dim sql As String = "select * from TDS_Form137_24G"
        Dim dt As DataTable = GetTable(sql)
        If dt.Rows.Count > 0 Then
            Dim sql1 As String = "DROP TABLE TDS_Form137_24G"
            RunSql(sql1)
            ShowMessage("Table TDS_Form137_24G Deleted.")
            Check24GTable("")
            ShowMessage("Table TDS_Form137_24G Created.")
        End If
    End Sub

    ''' <summary>
    ''' A row of the validation grid carries two Tags. Column 0 holds the tab page to select, and
    ''' column 1 holds the name of the control to focus. A blank column 1 Tag makes the click do
    ''' nothing.
    ''' </summary>
    Private Sub sprValidation_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprValidation.CellClick
        If sprValidation_Sheet1.Cells(e.Row, 1).Tag <> "" Then
            Me.tab24G.SelectTab(sprValidation_Sheet1.Cells(e.Row, 0).Tag)
            Dim cnt As New Control
            ' Controls.Find with True searches nested containers, so controls inside tab pages and
            ' panels are found by name. The first match is the one that gets focus.
            cnt = Me.Controls.Find(CStr(sprValidation_Sheet1.Cells(e.Row, 1).Tag), True).FirstOrDefault()
            cnt.Focus()
        End If
    End Sub

End Class
