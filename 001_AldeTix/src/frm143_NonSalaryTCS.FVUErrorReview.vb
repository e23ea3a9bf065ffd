' Reviews the errors that FVU validation reports for a non-salary TCS return and carries them back
' to the form's grids. It also starts two portal actions through clsITD and moves the cursor
' through the entry grid on Enter and Tab. LoadErrorFromHtml reads the error table from an HTML
' file under str27APath into sprErrorFile. checkFVUError then reads the '^'-delimited text file
' beside strOutFilePath and colours btnF1, a challan row or a transaction row for each line whose
' first field equals column 0 of an error-grid row. checkFVUError does nothing until the error
' grid holds rows, so the HTML must be loaded first.
Imports System.IO
Imports HtmlAgilityPack
Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

#Region "Other Form"
    Private Sub EPaymentToIncomeTaxPortalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EPaymentToIncomeTaxPortalToolStripMenuItem.Click
        Dim strNatureofPayment As String = ""
        ' EncodeNatureOfPayment runs only when column 3 of the active challan row has text, so a
        ' blank cell sends an empty first element.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            strNatureofPayment = EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString())
        End If
        ' Val of columns 4 to 10 is stored in a String array, so each value becomes text, and a
        ' blank or non-numeric cell sends "0".
        Dim clsTCSChallanDetails As String() = {strNatureofPayment, Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)}
        Dim clsITD As New clsITD
        ' The year argument is the assessment year in the form GetAYIndex reads: lblFY
        ' "2025-2026" gives "2026-2027". The challan download below passes lblFY unchanged
        ' instead.
        clsITD.loginITD("281", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, Strings.Right(lblFY.Text, 4) & "-" & (Val(Strings.Right(lblFY.Text, 4)) + 1), clsTCSChallanDetails)
    End Sub
#End Region

    Private Sub mnuDownloadChallanFilefromDIT_Click(sender As Object, e As EventArgs) Handles mnuDownloadChallanFilefromDIT.Click
        Dim clsITD As New clsITD
        Dim clsTCSIncomeTaxDeptChallan As String() = clsITD.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorpTCS")
        Call clsITD.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, clsTCSIncomeTaxDeptChallan)

    End Sub

#Region "E-filing Error "

    ''' <summary>
    ''' Opens the error panel only when str27APath is set, no Form 27A PDF exists for this TAN,
    ''' quarter and year, and the error HTML file is present; every other case ends with a message.
    ''' </summary>
    Private Sub picFVUError_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picFVUError.Click

        On Error GoTo ErrHand

        Dim strErrorFilename As String
        ' The name joins TAN, "_143_", quarter and a six-character year: lblFY "2025-2026" with
        ' quarter "Q1" gives TAN_143_Q1_202526.pdf.
        strErrorFilename = frmAssesseeIndex.txtTAN.Text + "_143_" + cboQuarter.Text + "_" + Strings.Left(lblFY.Text, 4) + Strings.Right(lblFY.Text, 2) + ".pdf"

        ' This check comes before the empty-path test, so a blank str27APath makes Dir look for
        ' the bare file name relative to the current directory.
        If Dir(str27APath & strErrorFilename, FileAttribute.Directory) <> "" Then
            MsgBox("No Error as Form 27A File is presents at " & str27APath)
            Exit Sub
        End If

        If str27APath <> "" Then
            If Dir(str27APath + strErrorHTMLFileName, FileAttribute.Normal) <> "" Then
                pnlFVUError.Visible = True
                pnlFVUError.BringToFront()
                ' The panel gets a fixed position and size, and the error grid is kept 30 pixels
                ' narrower than the panel.
                pnlFVUError.Location = New Point(100, 38)
                pnlFVUError.Size = New Size(1400, 782)
                sprErrorFile.Width = pnlFVUError.Width - 30
                LoadErrorFromHtml(str27APath + strErrorHTMLFileName)
            Else
                MsgBox("Error File Not found at " & str27APath)
            End If
        Else
            MsgBox("First Generate the e-TDS File then click this button")

        End If

Finish:
        Exit Sub
' Any runtime error, including one thrown by LoadErrorFromHtml on a malformed file, is shown with
' the method name, and control then leaves through Finish.
ErrHand:
        MsgBox("frm143_NonSalaryTCS - picFVUError_Click :" & vbCrLf & Err.Description)
        Resume Finish
    End Sub
    ''' <summary>
    ''' An existing Form 27A PDF means there are no errors to show, so the grid is reset to ten
    ''' empty rows, the error HTML is deleted and the PDF opens in Explorer. Otherwise the error
    ''' HTML, when present, is loaded and matched against the text file.
    ''' </summary>
    Private Sub FVUErrorValidation()

        On Error GoTo ErrHand

        Dim strErrorFilename As String
        strErrorFilename = frmAssesseeIndex.txtTAN.Text + "_143_" + cboQuarter.Text + "_" + Strings.Left(lblFY.Text, 4) + Strings.Right(lblFY.Text, 2) + ".pdf"

        If str27APath <> "" Then
            If Dir(str27APath + strErrorFilename, FileAttribute.Directory) <> "" Then
                sprErrorFile_Sheet1.RowCount = 0
                sprErrorFile_Sheet1.RowCount = 10
                If System.IO.File.Exists(str27APath + strErrorHTMLFileName) Then
                    System.IO.File.Delete(str27APath + strErrorHTMLFileName)
                End If
                ' Quoting the path keeps a folder name with spaces as one argument to explorer.
                Shell("explorer """ & str27APath + strErrorFilename & """", AppWinStyle.MaximizedFocus)
            Else
                If Dir(str27APath + strErrorHTMLFileName, FileAttribute.Normal) <> "" Then
                    LoadErrorFromHtml(str27APath + strErrorHTMLFileName)
                    Call checkFVUError()
                End If
            End If
        End If

Finish:
        Exit Sub
ErrHand:
        MsgBox("frmNonSalaryTDS - FVUErrorValidation() :" & vbCrLf & Err.Description)
        Resume Finish
    End Sub

    ''' <summary>
    ''' Takes the first table in the HTML: its first row's cells become the DataTable column names
    ''' and each later row with td cells becomes a data row filled by position. The table is then
    ''' bound to sprErrorFile, and each non-empty row is set 50 pixels tall.
    ''' </summary>
    Sub LoadErrorFromHtml(ByVal filePath As String)

        sprErrorFile_Sheet1.RowCount = 0
        sprErrorFile_Sheet1.RowCount = 10

        Dim htmlDoc As New HtmlDocument()
        htmlDoc.Load(filePath)
        ' If there is no table, no header cells or no later rows, the node or node set is Nothing
        ' and the next member access or For Each throws; both callers report this through their
        ' error handlers.
        Dim tableNode = htmlDoc.DocumentNode.SelectSingleNode("//table")
        Dim dtErrors As New DataTable()
        ' Header texts must be unique, because DataTable.Columns.Add throws on a duplicate column
        ' name.
        Dim headerRow = tableNode.SelectNodes(".//tr[1]/td")
        For Each headerCell In headerRow
            dtErrors.Columns.Add(headerCell.InnerText.Trim())
        Next
        Dim dataRows = tableNode.SelectNodes(".//tr[position() > 1]")

        For Each row In dataRows
            Dim cells = row.SelectNodes(".//td")
            If Not cells Is Nothing Then

                Dim drError = dtErrors.NewRow()
                ' A row with more cells than there are header columns throws on the index; a
                ' shorter row leaves its remaining fields as DBNull.
                For i = 0 To cells.Count - 1
                    drError(i) = cells(i).InnerText.Trim()
                Next
                dtErrors.Rows.Add(drError)
            End If
        Next

        ' Binding replaces the ten placeholder rows set at the top with one grid row per parsed
        ' data row.
        sprErrorFile_Sheet1.RowCount = dtErrors.Rows.Count
        sprErrorFile_Sheet1.DataSource = dtErrors

        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For intRowCnt As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                sprErrorFile_Sheet1.Rows(intRowCnt).Height = 50
            Next
        End If

    End Sub

    ''' <summary>
    ''' Reads the text file line by line, splits each line on '^' and branches on the trimmed second
    ''' field. BH colours btnF1, CD colours the challan row named by the error grid, and DD colours
    ''' the matching transaction rows and marks them with "Y" in column 39. A line is used only when
    ''' its first field equals column 0 of some error-grid row, and lines of other types are
    ''' ignored.
    ''' </summary>
    Private Sub checkFVUError()
        Dim objfiletxt As StreamReader
        Dim strErrortxt As String
        ' The text file is expected beside the .fvu output with the same name; only the
        ' extension is changed.
        strErrortxt = IO.Path.ChangeExtension(strOutFilePath, "txt")

        ' The path is blank only when strOutFilePath is blank or Nothing. If the file does not
        ' exist, OpenText throws to the caller.
        If strErrortxt <> "" And sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            Dim filepath As String
            filepath = strErrortxt
            objfiletxt = IO.File.OpenText(filepath)
            Try
            Dim strarry(100) As String
            Dim strreadtxt As String
            While Not objfiletxt.EndOfStream
                ' DoEvents keeps the form repainting during a long file, but it also lets other
                ' event handlers run in the middle of the scan.
                Application.DoEvents()
                strreadtxt = objfiletxt.ReadLine()
                If strreadtxt <> "" Then
                    ' Every nonblank line must contain at least one '^', because field 1 is read
                    ' right after the split.
                    strarry = Split(strreadtxt, "^")
                    Select Case Trim(strarry(1))
                        Case "BH"
                            For intRowCnt As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strarry(0) = sprErrorFile_Sheet1.Cells(intRowCnt, 0).Value Then
                                    btnF1.BackColor = Color.LightPink
                                End If
                            Next

                        Case "CD"
                            For intRowCnt As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strarry(0) = sprErrorFile_Sheet1.Cells(intRowCnt, 0).Value Then
                                    ' Column 4 of the error grid holds a 1-based challan row, so 1
                                    ' maps to grid row 0. A blank or zero value gives -1, which marks no row.
                                    Dim intsprRowIndex As Int16 = Val(sprErrorFile_Sheet1.Cells(intRowCnt, 4).Text) - 1

                                    If intsprRowIndex >= 0 Then
                                        sprChallan_Sheet1.Rows(intsprRowIndex).BackColor = Color.LightPink
                                    End If
                                End If
                            Next

                        Case "DD"
                            For intRowCnt As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strarry(0) = sprErrorFile_Sheet1.Cells(intRowCnt, 0).Value Then
                                    For intTrncnt As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                                        Dim strPoy As String = ""
                                        Dim strPod As String = ""

                                        ' Slashes are removed from the dates in columns 4 and 5,
                                        ' so "15/04/2025" becomes "15042025", to compare with
                                        ' fields 23 and 22 of the DD line; a cell that is not a
                                        ' date stays blank.
                                        If IsDate(sprTransDetails_Sheet1.Cells(intTrncnt, 4).Text) Then
                                            strPoy = sprTransDetails_Sheet1.Cells(intTrncnt, 4).Text.Replace("/", "")
                                        End If
                                        If IsDate(sprTransDetails_Sheet1.Cells(intTrncnt, 5).Text) Then
                                            strPod = sprTransDetails_Sheet1.Cells(intTrncnt, 5).Text.Replace("/", "")
                                        End If

                                        ' A row matches only when column 3 equals field 9 and both
                                        ' dates agree. And evaluates all three tests, so a DD line
                                        ' needs at least 24 fields.
                                        If strarry(9) = sprTransDetails_Sheet1.Cells(intTrncnt, 3).Text _
                                            And strarry(23) = strPoy And strarry(22) = strPod Then
                                            sprTransDetails_Sheet1.Rows(intTrncnt).BackColor = Color.LightPink
                                            sprTransDetails_Sheet1.Cells(intTrncnt, 39).Text = "Y"
                                        End If
                                    Next
                                End If
                            Next

                    End Select
                End If
            End While
            Finally
                ' The reader is closed even when a short or malformed line throws out of the loop.
                objfiletxt.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Clears every Y flag first, so only rows matched in this pass stay flagged; pink row colours
    ''' from earlier passes are left as they are.
    ''' </summary>
    Private Sub btnValidate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnValidate.Click
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For inttransrowSelected As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(inttransrowSelected, 39).Text = "Y" Then
                    sprTransDetails_Sheet1.Cells(inttransrowSelected, 39).Text = ""
                End If
            Next
            Try
                checkFVUError()

                ' The message is shown whenever checkFVUError returns without throwing, even if no
                ' line matched.
                ShowMessage("Error has been marked in respective form.Please check")
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message)
            End Try
        Else
            ShowMessage("Error not found.")
        End If
    End Sub
    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnexit.Click
        pnlFVUError.Visible = False
    End Sub
    Private Sub Deleterow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Deleterow.Click
        ' Removes only the active error row; later checks compare only against the rows that
        ' remain.
        sprErrorFile_Sheet1.RemoveRows(sprErrorFile_Sheet1.ActiveRowIndex, 1)
    End Sub
    Private Sub cboFVUError_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFVUError.SelectedIndexChanged
        ' Index 0 shows only rows flagged "Y" in column 39, index 1 shows every non-empty row, and
        ' any other index changes nothing.
        If cboFVUError.SelectedIndex = 0 Then
            For inttransrowSelected As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(inttransrowSelected, 39).Text = "Y" Then
                    sprTransDetails_Sheet1.Rows(inttransrowSelected).Visible = True
                Else
                    sprTransDetails_Sheet1.Rows(inttransrowSelected).Visible = False
                End If
            Next
        ElseIf cboFVUError.SelectedIndex = 1 Then
            For inttransrowSelected As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                sprTransDetails_Sheet1.Rows(inttransrowSelected).Visible = True
            Next
        End If
    End Sub
    Private Sub sprTransDetails_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTransDetails.CellDoubleClick
    End Sub

#End Region

    ''' <summary>
    ''' Enter and Tab follow a fixed path: down column 1 from row 0 to row 5, then column 3 from row
    ''' 0 to row 3, then (3,5), (6,5), (6,7), then column 9 from row 2 to row 4. From (4,9) the save
    ''' box opens. Cells off this path get no move from here.
    ''' </summary>
    Private Sub sprEntry_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles sprEntry.PreviewKeyDown
        Try
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                ' IsInputKey makes the grid receive Tab as a key press instead of the form moving
                ' focus to the next control.
                e.IsInputKey = True
                Select Case sprEntry_Sheet1.ActiveColumnIndex
                    Case 1
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 0, 1, 2, 3, 4
                                sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                            Case 5
                                sprEntry_Sheet1.SetActiveCell(0, 3)
                        End Select
                    Case 3
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 0, 1, 2
                                sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                            Case 3
                                sprEntry_Sheet1.SetActiveCell(3, 5)
                            Case 6
                                sprEntry_Sheet1.SetActiveCell(3, 5)
                        End Select
                    Case 5
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 3
                                sprEntry_Sheet1.SetActiveCell(6, 5)
                            Case 6
                                sprEntry_Sheet1.SetActiveCell(6, 7)
                        End Select

                    Case 7
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 6
                                sprEntry_Sheet1.SetActiveCell(2, 9)
                        End Select
                    Case 9
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 2, 3
                                sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 9)
                            Case 4
                                grpSaveTransaction.Visible = True
                                grpSaveTransaction.Left = 333
                                grpSaveTransaction.Top = 80
                                grpSaveTransaction.Width = 240
                                grpSaveTransaction.Height = 90

                                grpSaveTransaction.BringToFront()
                                ' Disabling the grid keeps further key presses out of it while
                                ' txtSave has focus.
                                sprEntry.Enabled = False
                                txtSave.Text = ""
                                grpSaveTransaction.Focus()
                                txtSave.Focus()
                        End Select
                End Select
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ChkMaxMin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkMaxMin.CheckedChanged
        ' Panel2 and sprEntry are always resized together, whether the box is checked or cleared.
        If ChkMaxMin.Checked Then
            Call MaximiseSpread(Panel2)
            Call MaximiseSpread(sprEntry)
        Else
            Call MinimisedSprad(Panel2)
            Call MinimisedSprad(sprEntry)
        End If
    End Sub
End Class
