' Handles the non-salary TDS form's hover images, its commands that copy PAN and status from the
' deductee master into transaction rows, its receiving-bank dropdown in the challan grid, and its
' checks of the entered period against the selected quarter. The two PAN commands collect
' transaction IDs from column 0 of sprTransDetails, use the row filter's visible rows when it
' gives any, and in a Revised return keep only rows marked Add. They then run one joined UPDATE
' through RunSql and reload with LoadAllTransaction. FillBankCombo fills the shared dtBank and
' sets the combo on challan column 29, which sprChallan_ComboSelChange reads back to fill the BSR
' code in column 12. The quarter index, period text and lblFY decide what LoadAllTransaction is
' passed.
Imports FarPoint.Win.Spread

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every button in this form uses the same hover pair: on hover the button shows the Image of
    ''' frmAssesseeIndex.btnImage, and on leave it gets that control's BackgroundImage back, so the
    ''' two images are shared from one place.
    ''' </summary>
    Private Sub btnAddToMaster_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToMaster.MouseHover
        btnAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnAddToMaster_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToMaster.MouseLeave
        btnAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnCancelDeductee_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.MouseHover
        btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnCancelDeductee_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.MouseLeave
        btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSaveDeductee_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.MouseHover
        btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSaveDeductee_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.MouseLeave
        btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportExcel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportExcel.MouseHover
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnImportExcel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportExcel.MouseLeave
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem.Click
        ' The menu entry runs the same handler as the import button, so both paths behave the
        ' same.
        btnImportExcel_Click(sender, e)
    End Sub

    Private Sub DownloadCorporateTemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadCorporateTemplateToolStripMenuItem.Click
        ' A failure to launch the shell command is ignored and the form carries on.
        On Error Resume Next
        ' Opens the template download address through explorer without waiting (-1 timeout, Wait
        ' False).
        Shell("explorer https://products.example/Temp/TDS%20Corporate%20Excel%20Template%20-%20Non%20Salary.xls", AppWinStyle.MaximizedFocus, False, -1)
    End Sub

    Private Sub btnCancelAddToMaster_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelAddToMaster.MouseHover
        btnCancelAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnCancelAddToMaster_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelAddToMaster.MouseLeave
        btnCancelAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Updates PAN and DeducteeStatus only for rows the user has selected in the transaction grid,
    ''' matching each row to the deductee master by DeducteeName and AssesseeNo.
    ''' </summary>
    Private Sub UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem.Click
        Dim rsTmp As OleDb.OleDbDataReader
        Dim strSQL As String
        Dim intRow As Integer
        Dim aryRowView As FarPoint.Win.Spread.HideRowFilter
        Dim strTxt As String

        On Error GoTo PROC_ERR

        ' Both combos must have a selection, because the Revised check below reads
        ' cboReturnType.Text.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        aryRowView = sprTransDetails_Sheet1.RowFilter

        ' Row indexes that pass the grid's row filter; when this is Nothing, the loops below walk
        ' rows 0 to NonEmptyRowCount - 1 instead.
        Dim aryTemp As Integer() = aryRowView.GetIntersectedFilteredInRows

        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for the Selected Records.", MsgBoxStyle.Question + vbYesNo) = vbYes Then
            strTxt = ""
            ' Nothing is updated or reloaded unless a block or at least one cell range is
            ' selected.
            If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If aryTemp Is Nothing Then
                    For intRow = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        ' A row counts as chosen if any of its cells is selected, not only a
                        ' full-row selection.
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intRow) Then
                            ' In a Revised return only rows whose column 1 reads "Add" are
                            ' collected; in other return types every chosen row is. Column 0 holds
                            ' the ID used in the WHERE ... IN list.
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(intRow, 1).Text = "Add" Then
                                    If strTxt = "" Then
                                        strTxt = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                                    Else
                                        strTxt = strTxt & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                                    End If
                                End If
                            Else
                                If strTxt = "" Then
                                    strTxt = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                                Else
                                    strTxt = strTxt & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                                End If
                            End If
                        End If
                    Next intRow
                Else
                    ' Same collection as above, but the filtered row indexes are mapped through
                    ' aryTemp, so hidden rows are never included.
                    For intRow = 0 To aryTemp.Length - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(aryTemp(intRow)) Then
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(aryTemp(intRow), 1).Text = "Add" Then
                                    If strTxt = "" Then
                                        strTxt = sprTransDetails_Sheet1.Cells(aryTemp(intRow), 0).Text
                                    Else
                                        strTxt = strTxt & ", " & sprTransDetails_Sheet1.Cells(aryTemp(intRow), 0).Text
                                    End If
                                End If
                            Else
                                If strTxt = "" Then
                                    strTxt = sprTransDetails_Sheet1.Cells(aryTemp(intRow), 0).Text
                                Else
                                    strTxt = strTxt & ", " & sprTransDetails_Sheet1.Cells(aryTemp(intRow), 0).Text
                                End If
                            End If
                        End If
                    Next intRow
                End If

                If strTxt <> "" Then
                    If strTxt <> "" Then
                        Dim StrTransactionTable As String

                        ' Quoting of the year-specific table name follows the engine: square
                        ' brackets when blnIsMySql is False, backticks when it is True. The table
                        ' name ends with lblFY.Text.
                        If blnIsMySql = False Then
                            StrTransactionTable = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
                        Else
                            StrTransactionTable = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
                        End If

                        Dim strDeducteeMaster As String = "TDS_DeducteeDetails"

                        ' Each comma-separated piece goes through Val and back to text, so the IN
                        ' list holds only numbers: for example "12, 7, x" becomes "12, 7, 0",
                        ' because Val skips the leading space and gives 0 for non-numeric text.
                        strTxt = String.Join(", ", Array.ConvertAll(strTxt.Split(","c), Function(strId As String) CStr(Val(strId))))

                        ' Builds one joined UPDATE in two dialects: MySQL lists both tables after
                        ' UPDATE, the other engine uses UPDATE ... SET ... FROM. Rows match on
                        ' name and assessee, only where the master's FormNo is 26Q, for the
                        ' current assessee and the collected IDs.
                        strSQL = "Update " & StrTransactionTable & If(blnIsMySql, ", " & strDeducteeMaster, "") &
                                  " Set " & StrTransactionTable & ".PAN =" & strDeducteeMaster & ".PAN ," &
                                  StrTransactionTable & ".DeducteeStatus=" & strDeducteeMaster & ".Status " &
                                  If(blnIsMySql, "", " From " & strDeducteeMaster) &
                                  " Where " & StrTransactionTable & ".DeducteeName = " & strDeducteeMaster & ".DeducteeName  " &
                                  " and " & StrTransactionTable & ".AssesseeNo = " & strDeducteeMaster & ".AssesseeNo  " &
                                  " And " & strDeducteeMaster & ".FormNo ='26Q'  " &
                                  " And " & StrTransactionTable & ".AssesseeNo =" & Val(lblAssesseeNo.Text) &
                                  " And " & StrTransactionTable & ".ID IN(" & strTxt & ")"

                        Call RunSql(strSQL)
                    End If
                End If
                ' Reloads the grid whenever a selection existed, even if no ID qualified, but the
                ' confirmation message appears only when some IDs were sent.
                Call LoadAllTransaction(False)
                If strTxt <> "" Then MsgBox("PAN and Status Updated for the selected records from Deductee Master", MsgBoxStyle.OkOnly)
            End If
        End If

PROC_EXIT:
        Exit Sub

' Any runtime error in the method ends here, shows Err.Description and leaves through PROC_EXIT.
PROC_ERR:
        MsgBox("Error at frmNonSalaryTDS : UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Same PAN and status update as the selection-based command, but it takes every row passing
    ''' the current filter (or every non-empty row) without needing a selection.
    ''' </summary>
    Private Sub UpdatePANForToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANForToolStripMenuItem.Click
        Dim rsTmp As OleDb.OleDbDataReader
        Dim strSQL As String
        Dim intRow As Integer
        Dim strTxt As String

        On Error GoTo PROC_ERR

        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim aryRowView As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter

        Dim aryTemp As Integer() = aryRowView.GetIntersectedFilteredInRows

        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for all record for selected criterion.", MsgBoxStyle.Question + vbYesNo) = vbYes Then
            strTxt = ""
            ' No selection test here: all rows are collected, and in a Revised return still only
            ' those whose column 1 reads "Add".
            If aryTemp Is Nothing Then
                For intRow = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(intRow, 1).Text = "Add" Then
                            If strTxt = "" Then
                                strTxt = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                            Else
                                strTxt = strTxt & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                            End If
                        End If
                    Else
                        If strTxt = "" Then
                            strTxt = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                        Else
                            strTxt = strTxt & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                        End If
                    End If
                Next intRow
            Else
                For intRow = 0 To aryTemp.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(aryTemp(intRow), 1).Text = "Add" Then
                            If strTxt = "" Then
                                strTxt = sprTransDetails_Sheet1.Cells(aryTemp(intRow), 0).Text
                            Else
                                strTxt = strTxt & ", " & sprTransDetails_Sheet1.Cells(aryTemp(intRow), 0).Text
                            End If
                        End If
                    Else
                        If strTxt = "" Then
                            strTxt = sprTransDetails_Sheet1.Cells(aryTemp(intRow), 0).Text
                        Else
                            strTxt = strTxt & ", " & sprTransDetails_Sheet1.Cells(aryTemp(intRow), 0).Text
                        End If
                    End If
                Next intRow
            End If

            If strTxt <> "" Then
                If strTxt <> "" Then
                    Dim StrTransactionTable As String

                    If blnIsMySql = False Then
                        StrTransactionTable = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
                    Else
                        StrTransactionTable = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
                    End If

                    Dim strDeducteeMaster As String = "TDS_DeducteeDetails"

                    ' Normalises the ID list to numbers exactly as in the selection-based command
                    ' before it is put into the IN clause.
                    strTxt = String.Join(", ", Array.ConvertAll(strTxt.Split(","c), Function(strId As String) CStr(Val(strId))))

                    strSQL = "Update " & StrTransactionTable & If(blnIsMySql, ", " & strDeducteeMaster, "") &
                              " Set " & StrTransactionTable & ".PAN =" & strDeducteeMaster & ".PAN ," &
                              StrTransactionTable & ".DeducteeStatus=" & strDeducteeMaster & ".Status " &
                              If(blnIsMySql, "", " From " & strDeducteeMaster) &
                              " Where " & StrTransactionTable & ".DeducteeName = " & strDeducteeMaster & ".DeducteeName  " &
                              " and " & StrTransactionTable & ".AssesseeNo = " & strDeducteeMaster & ".AssesseeNo  " &
                              " And " & strDeducteeMaster & ".FormNo ='26Q'  " &
                              " And " & StrTransactionTable & ".AssesseeNo =" & Val(lblAssesseeNo.Text) &
                              " And " & StrTransactionTable & ".ID IN(" & strTxt & ")"

                    Call RunSql(strSQL)
                End If
            End If
            ' Reload runs after the user says yes, whether or not any IDs were found.
            Call LoadAllTransaction(False)
            If strTxt <> "" Then MsgBox("PAN and Status Updated Successfully from Deductee Master.", MsgBoxStyle.OkOnly)
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmNonSalaryTDS : UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub


    ''' <summary>
    ''' Loads the challan bank master into the form-level dtBank and makes column 29 of the challan
    ''' sheet an editable, auto-completing combo of branch names whose stored value is the bank ID.
    ''' </summary>
    Private Sub FillBankCombo()
        Dim strSQL As String
        Dim rsTmp As OleDb.OleDbDataReader
        Dim intRow As Integer

        On Error GoTo PROC_ERR

        strSQL = ""
        ' Set while the combo is rebuilt so sprChallan_ComboSelChange ignores selection events
        ' raised during setup; PROC_EXIT clears it.
        blnFillBankCombo = True

        strSQL = "Select ID, BSRCODE, BankBranchName  from TDS_ChallanBankMaster"
        dtBank = GetTable(strSQL)

        ' With no bank rows no combo is built and column 29 keeps its previous cell type.
        If dtBank.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim aryCode(dtBank.Rows.Count - 1) As String
        Dim intCnt As Integer = 0

        Dim cboType As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        cboType.Editable = True
        cboType.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cboType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        cboType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        cboType.ListWidth = 600
        cboType.MaxDrop = 25
        ' The two arrays run in parallel: position i holds the branch name shown and the ID stored
        ' for the same dtBank row.
        Dim arystr((dtBank.Rows.Count) - 1) As String
        Dim aryStr1((dtBank.Rows.Count) - 1) As String

        For intCnt = 0 To dtBank.Rows.Count - 1
            ' A null name shows as an empty item and a null ID stores an empty string, so the
            ' arrays stay the same length as dtBank.
            arystr(intCnt) = IIf(IsDBNull(dtBank.Rows(intCnt)!BankBranchName), "", dtBank.Rows(intCnt)!BankBranchName)
            aryStr1(intCnt) = IIf(IsDBNull(dtBank.Rows(intCnt)!ID), "", dtBank.Rows(intCnt)!ID).ToString
        Next intCnt

        cboType.Items = arystr
        cboType.ItemData = aryStr1
        ' Makes the editor report ItemData (the ID) rather than the displayed text, which is what
        ' sprChallan_ComboSelChange looks up in dtBank.
        cboType.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        sprChallan_Sheet1.Columns(29).CellType = cboType


PROC_EXIT:
        blnFillBankCombo = False
        Exit Sub

PROC_ERR:
        MsgBox("frmNonSalaryTDS -   FillBankCombo")
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' When a bank is picked in challan column 29, copies that bank's BSRCODE from dtBank into
    ''' column 12 of the same row.
    ''' </summary>
    Private Sub sprChallan_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallan.ComboSelChange
        ' Errors in the lookup, such as an ID that does not parse in the filter expression, are
        ' ignored and leave column 12 unchanged.
        On Error Resume Next
        If e.Column = 29 Then
            ' Skips events raised while FillBankCombo is still populating the column.
            If blnFillBankCombo = True Then
                Exit Sub
            End If
            If dtBank Is Nothing Then
                Exit Sub
            End If
            If dtBank.Rows.Count = 0 Then
                Exit Sub
            End If
            Dim strTemp As String
            ' Holds the bank ID because the combo's EditorValue is set to ItemData.
            strTemp = sprChallan_Sheet1.Columns(29).Editor.GetEditorValue

            If strTemp = "" Or strTemp Is Nothing Then
                Exit Sub
            End If

            ' Column 12 is written only when dtBank has a row with that ID; a null BSRCODE is
            ' written as an empty string.
            If dtBank.Select("ID=" & strTemp).Length > 0 Then
                sprChallan_Sheet1.Cells(e.Row, 12).Text = IIf(IsDBNull(dtBank.Select("ID=" & strTemp)(0)("BSRCODE")), "", dtBank.Select("ID=" & strTemp)(0)("BSRCODE"))

            End If
        End If
    End Sub

    Private Sub RefreshReceivingBankDropdownListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshReceivingBankDropdownListToolStripMenuItem.Click
        ' Rebuilds the dropdown from the database, so banks added in the bank master show up
        ' without reopening the form.
        Call FillBankCombo()
    End Sub

    Private Sub ChallanReceivingBankMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallanReceivingBankMasterToolStripMenuItem.Click
        frmBankMaster.Show()
        frmBankMaster.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens the BIN view page in the embedded browser form and fills its TAN field from
    ''' frmAssesseeIndex.txtTAN, showing a wait cursor meanwhile.
    ''' </summary>
    Private Sub ViewBINDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewBINDetailsToolStripMenuItem.Click
        ' Any failure, such as the page form or field not being found, is skipped; execution
        ' carries on to the line that restores the default cursor.
        On Error Resume Next

        Cursor = Cursors.WaitCursor

        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()

        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = False
        frmWebTDSCPC.WebBrowser1.Navigate("https://onlineservices.tin.egov.proteantech.in/TIN/JSP/etbaf/ViewBIN.jsp")
        ' Pumps the message loop until navigation finishes and the document is complete, because
        ' the form element is only reachable after the page has loaded.
        While frmWebTDSCPC.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        ' Writes the TAN into the input named "tan" inside the form "tBAFDDOBookIdFormUnauth" on
        ' the loaded page.
        frmWebTDSCPC.WebBrowser1.Document.Forms("tBAFDDOBookIdFormUnauth").DomElement("tan").value = frmAssesseeIndex.txtTAN.Text

        ' Waits again in case setting the field starts more page activity before the cursor is
        ' reset.
        While frmWebTDSCPC.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' When the deductee code changes, reloads transactions and passes True when the period fields
    ''' differ from the standard bounds of the selected quarter, and False when they match.
    ''' </summary>
    Private Sub cboDeducteeCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeducteeCode.SelectedIndexChanged
        Dim blnIsDateNotEqualToSpecifiedQuarter As Boolean
        On Error GoTo PROC_ERR

        ' Ignored while the form is loading so that filling combos does not trigger loads.
        If blnFormLoad Then Exit Sub

        ' Compares text exactly, so the period fields must be in dd/MM/yyyy form. Index 0 checks
        ' the whole span from 01/04 of the first four characters of lblFY to 31/03 of the last
        ' four. Indexes 1 to 3 fall in the first year and index 4 in the second. Any other index
        ' leaves the flag False.
        Select Case cboQuarter.SelectedIndex

            Case 0
                If mskPeriodFrom.Text = ("01/04/" + Strings.Left(lblFY.Text, 4)) And mskPeriodTo.Text = ("31/03/" + Strings.Right(lblFY.Text, 4)) Then
                    blnIsDateNotEqualToSpecifiedQuarter = False
                Else
                    blnIsDateNotEqualToSpecifiedQuarter = True
                End If
            Case 1
                If mskPeriodFrom.Text = ("01/04/" + Strings.Left(lblFY.Text, 4)) And mskPeriodTo.Text = ("30/06/" + Strings.Left(lblFY.Text, 4)) Then
                    blnIsDateNotEqualToSpecifiedQuarter = False
                Else
                    blnIsDateNotEqualToSpecifiedQuarter = True
                End If
            Case 2
                If mskPeriodFrom.Text = ("01/07/" + Strings.Left(lblFY.Text, 4)) And mskPeriodTo.Text = ("30/09/" + Strings.Left(lblFY.Text, 4)) Then
                    blnIsDateNotEqualToSpecifiedQuarter = False
                Else
                    blnIsDateNotEqualToSpecifiedQuarter = True
                End If
            Case 3
                If mskPeriodFrom.Text = ("01/10/" + Strings.Left(lblFY.Text, 4)) And mskPeriodTo.Text = ("31/12/" + Strings.Left(lblFY.Text, 4)) Then
                    blnIsDateNotEqualToSpecifiedQuarter = False
                Else
                    blnIsDateNotEqualToSpecifiedQuarter = True
                End If
            Case 4
                If mskPeriodFrom.Text = ("01/01/" + Strings.Right(lblFY.Text, 4)) And mskPeriodTo.Text = ("31/03/" + Strings.Right(lblFY.Text, 4)) Then
                    blnIsDateNotEqualToSpecifiedQuarter = False
                Else
                    blnIsDateNotEqualToSpecifiedQuarter = True
                End If

        End Select


        ' The flag computed above is the only input that changes how LoadAllTransaction is called
        ' from this handler.
        Call LoadAllTransaction(blnIsDateNotEqualToSpecifiedQuarter)

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmNonSalaryTDS : cboDeducteeCode_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    Private Sub btnViewData_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewData.MouseHover
        btnViewData.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnViewData_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewData.MouseLeave
        btnViewData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    ''' <summary>
    ''' Always passes True, so the period fields are treated as differing from the quarter bounds
    ''' whatever they hold.
    ''' </summary>
    Private Sub btnViewData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewData.Click
        On Error GoTo PROC_ERR

        Call LoadAllTransaction(True)

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmNonSalaryTDS : btnViewData_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Warns and moves focus back when the From date falls outside the selected quarter's range;
    ''' the date itself is not changed.
    ''' </summary>
    Private Sub mskPeriodFrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPeriodFrom.LostFocus
        On Error GoTo PROC_ERR

        ' Text that is not a valid date is not checked at all.
        If IsDate(mskPeriodFrom.Text) Then
            ' Bounds are built the same way as in cboDeducteeCode_SelectedIndexChanged, from the
            ' first or last four characters of lblFY. The strings are in day/month order, so CDate
            ' reads them as intended only where the current culture orders dates that way.
            Select Case cboQuarter.SelectedIndex
                Case 0
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" + Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" + Strings.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", MsgBoxStyle.OkOnly)
                        mskPeriodFrom.Focus()
                        Exit Sub
                    End If
                Case 1
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" + Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/06/" + Strings.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", MsgBoxStyle.OkOnly)
                        mskPeriodFrom.Focus()
                        Exit Sub
                    End If
                Case 2
                    If CDate(mskPeriodFrom.Text) < CDate("01/07/" + Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/09/" + Strings.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", MsgBoxStyle.OkOnly)
                        mskPeriodFrom.Focus()
                        Exit Sub
                    End If
                Case 3
                    If CDate(mskPeriodFrom.Text) < CDate("01/10/" + Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/12/" + Strings.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", MsgBoxStyle.OkOnly)
                        mskPeriodFrom.Focus()
                        Exit Sub
                    End If
                Case 4
                    ' The January to March quarter uses the second year of lblFY for both bounds.
                    If CDate(mskPeriodFrom.Text) < CDate("01/01/" + Strings.Right(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" + Strings.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", MsgBoxStyle.OkOnly)
                        mskPeriodFrom.Focus()
                        Exit Sub
                    End If

            End Select
        End If

PROC_EXIT:
        Exit Sub

' Errors in parsing the dates or lblFY end here with a message.
PROC_ERR:
        MsgBox("Error at frmNonSalaryTDS : mskPeriodFrom_LostFocus " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

End Class
