' Reads an FVU error report and marks the records it names on this form's spreadsheets. It also
' lets the user filter the transaction sheet to those records, move through the entry sheet with
' Enter, and resize the entry panel. btnValidate_Click first clears the old "Y" flags in column 49
' of the transaction sheet and restores their row colours. It then calls checkFVUError, which
' reads the ".txt" file beside strOutFilePath line by line and splits each line on "^". A line is
' acted on only when its first field matches column 0 of a row in the error sheet, and its record
' type ("BH", "CD" or "DD") decides whether btnF1, a challan row or transaction rows are coloured.
' cboFVUError then reads the same column 49 flag to hide or show rows.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless strOutFilePath is set and the error sheet has at least one row.
    ''' File.OpenText throws if the ".txt" file does not exist, and this method does not catch that.
    ''' </summary>
    Private Sub checkFVUError()
        Dim ObjFVU As System.IO.StreamReader
        ' Only the extension of the output file is changed to ".txt", whatever its case. For
        ' example, "D:\ret\Q1.FVU" becomes "D:\ret\Q1.txt".
        Dim filePath As String = strOutFilePath
        If filePath <> "" Then filePath = Path.ChangeExtension(filePath, "txt")
        If filePath <> "" And sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            ObjFVU = File.OpenText(filePath)
            Try
            ' Split replaces this array on every line, so its starting size puts no limit on the
            ' number of fields.
            Dim strErrFVU(100) As String
            Dim Line As String
            While Not ObjFVU.EndOfStream
                ' Lets the form repaint and handle other events while a long report is read.
                Application.DoEvents()
                Line = ObjFVU.ReadLine()

                If Line <> "" Then
                    ' For example, "7^CD^..." gives field 0 "7" and field 1 "CD". A non-empty line
                    ' with no "^" has only one field, so reading index 1 raises an error; the
                    ' Finally block still closes the reader.
                    strErrFVU = Split(Line, "^")
                    ' Trim lets " CD " match. Record types other than the three below are skipped.
                    Select Case Trim(strErrFVU(1))
                        Case "BH"
                            For i As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strErrFVU(0) = sprErrorFile_Sheet1.Cells(i, 0).Value Then
                                    ' The button stays pink after this. btnValidate_Click resets
                                    ' only transaction rows, not this colour or the challan row
                                    ' colours.
                                    btnF1.BackColor = Color.LightPink
                                End If
                            Next
                        Case "CD"
                            For i As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strErrFVU(0) = sprErrorFile_Sheet1.Cells(i, 0).Value Then
                                    ' Column 4 holds a 1-based challan row number, so a value of 3
                                    ' colours row index 2. A blank number colours no row.
                                    Dim rNo As Int16 = Val(sprErrorFile_Sheet1.Cells(i, 4).Text) - 1
                                    If rNo >= 0 Then
                                        sprChallan_Sheet1.Rows(rNo).BackColor = Color.LightPink
                                    End If
                                End If
                            Next
                        Case "DD"
                            For i As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strErrFVU(0) = sprErrorFile_Sheet1.Cells(i, 0).Value Then
                                    ' Each transaction row is tested separately, so one report
                                    ' line can flag several rows. A row matches when field 9
                                    ' equals column 3, field 23 equals the column 4 date and field
                                    ' 22 equals the column 5 date.
                                    For iDetail As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                                        ' Reset for every row. A cell that is not a valid date
                                        ' stays "", so it matches only an empty report field.
                                        Dim chkDedDate = "" : Dim chkTransDate = ""
                                        ' Slashes are removed before comparing, so the report must
                                        ' give the same digits with no separators.
                                        If IsDate(sprTransDetails_Sheet1.Cells(iDetail, 4).Text) Then chkDedDate = sprTransDetails_Sheet1.Cells(iDetail, 4).Text.Replace("/", "")
                                        If IsDate(sprTransDetails_Sheet1.Cells(iDetail, 5).Text) Then chkTransDate = sprTransDetails_Sheet1.Cells(iDetail, 5).Text.Replace("/", "")
                                        If strErrFVU(9) = sprTransDetails_Sheet1.Cells(iDetail, 3).Text And strErrFVU(23) = chkDedDate And strErrFVU(22) = chkTransDate Then
                                            sprTransDetails_Sheet1.Rows(iDetail).BackColor = Color.LightPink
                                            ' The "Y" in column 49 is the flag that
                                            ' btnValidate_Click clears and cboFVUError filters on.
                                            sprTransDetails_Sheet1.Cells(iDetail, 49).Text = "Y"
                                        End If
                                    Next
                                End If
                            Next
                    End Select
                End If

            End While
            Finally
                ' Runs even when a malformed line throws, so the report file is not left open.
                ObjFVU.Close()
            End Try
        End If
    End Sub

    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            ' Old flags are cleared first so that only rows named in the current report stay
            ' flagged. Flagged rows get their usual colour back.
            For iDetail As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(iDetail, 49).Text = "Y" Then
                    sprTransDetails_Sheet1.Cells(iDetail, 49).Text = ""
                    ' A blank or zero column 19 gives White, and any non-zero number such as "1"
                    ' gives PaleGreen.
                    sprTransDetails_Sheet1.Rows(iDetail).BackColor = If(Val(sprTransDetails_Sheet1.Cells(iDetail, 19).Text) = 0, Color.White, Color.PaleGreen)
                End If
            Next

            checkFVUError()
        Else
            ' Nothing is cleared in this case, so earlier flags and colours stay as they were.
            ShowMessage("Error not found.")
        End If
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Only hides the panel. Flags and colours stay on the sheets.
        pnlFVUError.Visible = False
    End Sub

    Private Sub Deleterow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deleterow.Click
        ' Once removed, the row's errors are no longer matched the next time Validate runs.
        sprErrorFile_Sheet1.RemoveRows(sprErrorFile_Sheet1.ActiveRowIndex, 1)
    End Sub


    ''' <summary>
    ''' Visibility changes only when the selection changes. Rows flagged by a later validation stay
    ''' hidden until index 0 or 1 is chosen again.
    ''' </summary>
    Private Sub cboFVUError_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFVUError.SelectedIndexChanged
        ' Index 0 shows only rows whose column 49 is "Y". Index 1 shows every row again.
        If cboFVUError.SelectedIndex = 0 Then
            For iDetail As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(iDetail, 49).Text = "Y" Then
                    sprTransDetails_Sheet1.Rows(iDetail).Visible = True
                Else
                    sprTransDetails_Sheet1.Rows(iDetail).Visible = False
                End If
            Next
        ElseIf cboFVUError.SelectedIndex = 1 Then
            For iDetail As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                sprTransDetails_Sheet1.Rows(iDetail).Visible = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Enter walks down column 1 through rows 0–7 and then column 3 through rows 0–7. It continues
    ''' down column 5 and then column 11 through rows 0–6 each. After the last cell it opens the
    ''' save box. Other keys, and other columns, are left alone.
    ''' </summary>
    Private Sub sprEntry_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles sprEntry.PreviewKeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Marks Enter as an input key so the control receives it instead of the form
                    ' treating it as a dialog key.
                    e.IsInputKey = True
                    Select Case sprEntry_Sheet1.ActiveColumnIndex
                        Case 1
                            Select Case sprEntry_Sheet1.ActiveRowIndex
                                Case 0 To 6
                                    sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                                Case 7
                                    sprEntry_Sheet1.SetActiveCell(0, 3)
                            End Select

                        Case 3
                            Select Case sprEntry_Sheet1.ActiveRowIndex
                                Case 0 To 6
                                    sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                                Case 7
                                    sprEntry_Sheet1.SetActiveCell(0, 5)
                            End Select

                        Case 5
                            Select Case sprEntry_Sheet1.ActiveRowIndex
                                ' Columns 5 and 11 end at row 6, one row earlier than columns 1
                                ' and 3.
                                Case 0 To 5
                                    sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                                Case 6
                                    sprEntry_Sheet1.SetActiveCell(0, 11)
                            End Select

                        Case 11
                            Select Case sprEntry_Sheet1.ActiveRowIndex
                                Case 0 To 5
                                    sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 11)
                                Case 6
                                    grpSaveTransaction.Visible = True
                                    grpSaveTransaction.Left = 333
                                    grpSaveTransaction.Top = 80
                                    grpSaveTransaction.Width = 240
                                    grpSaveTransaction.Height = 90
                                    grpSaveTransaction.BringToFront()
                                    ' With the sheet disabled and txtSave cleared and focused,
                                    ' further typing goes to the save box.
                                    sprEntry.Enabled = False
                                    txtSave.Text = ""
                                    grpSaveTransaction.Focus()
                                    txtSave.Focus()
                            End Select
                        Case Else
                    End Select

                Case Else

            End Select
        Catch ex As Exception
            ' Any error during navigation is shown to the user rather than ending the key
            ' handling.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Panel2 and sprEntry are passed together in both branches, so the panel and its sheet are
    ''' resized as a pair.
    ''' </summary>
    Private Sub ChkMaxMin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkMaxMin.CheckedChanged
        If ChkMaxMin.Checked = True Then
            MaximiseSpread(Panel2)
            MaximiseSpread(sprEntry)
        Else
            MinimisedSprad(Panel2)
            MinimisedSprad(sprEntry)
        End If
    End Sub

    ''' <summary>
    ''' Left empty, so key presses add no handling here; Enter navigation happens in
    ''' sprEntry_PreviewKeyDown.
    ''' </summary>
    Private Sub sprEntry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles sprEntry.KeyPress

    End Sub
End Class
