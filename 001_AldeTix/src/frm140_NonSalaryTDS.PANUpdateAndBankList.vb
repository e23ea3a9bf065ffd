' Handles several tasks on the non-salary TDS form. It adds ticked rows from the missing-deductee
' grid to TDS_DeducteeDetails. It copies PAN and status from that master into chosen transaction
' rows, either the selected rows or all rows, by building an UPDATE whose table name carries
' strTaxYear and whose SQL dialect depends on blnIsMySql; LoadAllTransaction then reloads the
' grid. FillBankCombo and sprChallan_ComboSelChange share dtBank and blnFillBankCombo so that
' picking a bank in column 29 writes its BSR code into column 12. The period-date handlers compare
' the from/to dates with the ranges of the quarter picked in cboQuarter. The hover handlers swap
' button backgrounds using frmAssesseeIndex.btnImage.
Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds new master rows in memory from the grid and saves them with one UpdateDataSet call
    ''' that reuses the same select text, so that select must keep returning the table's columns.
    ''' </summary>
    Private Sub btnAddToMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToMaster.Click
        Dim MasterTable As New DataTable
        Dim MasterDetailRow As DataRow
        Dim i As Integer
        Dim strSql As String

        '*** Check Database Connection
        Call DataGateway.CheckDatabaseConnection()

        ' Val turns the label text into a number, so an empty or non-numeric label gives 0. The
        ' fixed PAN literal limits which existing rows are loaded; the new rows are added on top
        ' of those.
        strSql = "Select * From TDS_DeducteeDetails  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And PAN = '1234567890'"
        MasterTable = Connect.GetTable(strSql)

        ' Only rows whose column 0 value is True are copied. Columns 1 to 4 supply Branch,
        ' DeducteeName, PAN and Status in that order.
        For i = 0 To sprMissingDeductee_Sheet1.NonEmptyRowCount - 1
            If sprMissingDeductee_Sheet1.Cells(i, 0).Value = True Then
                ' NewRow takes the columns returned by the select, so every column name assigned
                ' below must exist in TDS_DeducteeDetails or the assignment throws.
                MasterDetailRow = MasterTable.NewRow

                MasterDetailRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                MasterDetailRow("PANVerified") = 0
                MasterDetailRow("Branch") = sprMissingDeductee_Sheet1.Cells(i, 1).Text
                ' The fields the grid does not hold are set to empty strings rather than left
                ' null.
                MasterDetailRow("DeducteeID") = ""
                MasterDetailRow("DeducteeName") = sprMissingDeductee_Sheet1.Cells(i, 2).Text
                MasterDetailRow("PAN") = sprMissingDeductee_Sheet1.Cells(i, 3).Text
                MasterDetailRow("Status") = sprMissingDeductee_Sheet1.Cells(i, 4).Text
                MasterDetailRow("Address1") = ""
                MasterDetailRow("Address2") = ""
                MasterDetailRow("Address3") = ""
                MasterDetailRow("Pin") = ""
                MasterDetailRow("DOB") = ""
                MasterDetailRow("Sex") = ""
                MasterDetailRow("Designation") = ""
                MasterDetailRow("JoiningDate") = ""
                MasterDetailRow("LeavingDate") = ""
                MasterDetailRow("ResStatus") = "Resident"
                ' FormNo 26Q is the value the PAN-update queries later filter the master on, so
                ' rows added here become candidates for those updates.
                MasterDetailRow("FormNo") = "26Q"
                MasterTable.Rows.Add(MasterDetailRow)
            End If
        Next

        ' Only the rows added above are new. This method does not check for an existing entry with
        ' the same name, so pressing the button twice adds the rows twice.
        Connect.UpdateDataSet(strSql, MasterTable)

        ' The message appears even when no row was ticked and nothing was inserted.
        MsgBox("Added to Master Successfully", MsgBoxStyle.Information)

        grpAddToMaster.Visible = False

    End Sub

    Private Sub btnCancelAddToMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelAddToMaster.Click
        grpAddToMaster.Visible = False
    End Sub

    ''' <summary>
    ''' Every hover/leave pair below follows the same pattern: hovering shows btnImage.Image and
    ''' leaving restores btnImage.BackgroundImage, both taken from the frmAssesseeIndex default
    ''' instance.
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

    Private Sub ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem.Click
        ' Passes the menu item's own sender and arguments to the import button's handler, so that
        ' handler must not rely on sender being the button.
        Call btnImportExcel_Click(sender, e)
    End Sub

    Private Sub DownloadCorporateTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadCorporateTemplateToolStripMenuItem.Click
        ' If launching the external process fails, the error is ignored and nothing is shown to
        ' the user.
        On Error Resume Next

        Shell("explorer https://downloads.example/Temp/TDS%20Non%20Salary%20Template.xls", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub btnCancelAddToMaster_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelAddToMaster.MouseHover
        btnCancelAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancelAddToMaster_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelAddToMaster.MouseLeave
        btnCancelAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Collects the ID (column 0) of each selected grid row into a comma list and runs one UPDATE
    ''' that copies PAN and Status from the 26Q deductee master, matched by deductee name and
    ''' assessee.
    ''' </summary>
    Private Sub UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem.Click

        ' Both combos must have a choice: cboQuarter.SelectedIndex and cboReturnType.Text steer
        ' what is loaded and which rows qualify.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strSql As String
        Dim FilterView As FarPoint.Win.Spread.HideRowFilter
        Dim i As Integer
        Dim rowFilter() As Integer

        FilterView = sprTransDetails_Sheet1.RowFilter
        ' The code treats Nothing as meaning no filter is active. Otherwise the array holds the
        ' indices of rows that pass the filter, so hidden rows are never picked even when
        ' selected.
        rowFilter = FilterView.GetIntersectedFilteredInRows

        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for the Selected Records.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Dim SelectedRecord = ""


            ' With no selection, nothing at all happens: no update, no reload and no message.
            If ((sprTransDetails_Sheet1.IsBlockSelected = True)) Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If rowFilter Is Nothing Then
                    For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If (sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) = True) Then
                            ' For a Revised return, only rows whose column 1 reads Add are taken.
                            ' Any other value in column 1 skips the row, even if it is selected.
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                                    If SelectedRecord = "" Then
                                        ' The list grows as "12", then "12, 15", then "12, 15,
                                        ' 20", using the text shown in column 0.
                                        SelectedRecord = sprTransDetails_Sheet1.Cells(i, 0).Text
                                    Else
                                        SelectedRecord = SelectedRecord & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                    End If
                                End If
                            Else
                                If SelectedRecord = "" Then
                                    SelectedRecord = sprTransDetails_Sheet1.Cells(i, 0).Text
                                Else
                                    SelectedRecord = SelectedRecord & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                End If
                            End If
                        End If
                    Next i
                Else
                    ' The same collection as above, except that i indexes the filter array and
                    ' rowFilter(i) is the real sheet row.
                    For i = 0 To rowFilter.Length - 1
                        If (sprTransDetails_Sheet1.IsAnyCellInRowSelected(rowFilter(i)) = True) Then
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(rowFilter(i), 1).Text = "Add" Then
                                    If SelectedRecord = "" Then
                                        SelectedRecord = sprTransDetails_Sheet1.Cells(rowFilter(i), 0).Text
                                    Else
                                        SelectedRecord = SelectedRecord & ", " & sprTransDetails_Sheet1.Cells(rowFilter(i), 0).Text
                                    End If
                                End If
                            Else
                                If SelectedRecord = "" Then
                                    SelectedRecord = sprTransDetails_Sheet1.Cells(rowFilter(i), 0).Text
                                Else
                                    SelectedRecord = SelectedRecord & ", " & sprTransDetails_Sheet1.Cells(rowFilter(i), 0).Text
                                End If
                            End If

                        End If
                    Next i
                End If


                If SelectedRecord <> "" Then
                    ' Strips every character except digits, dots, commas, spaces and hyphens
                    ' before the list goes into IN(...). For example, "12, 15, 20" passes
                    ' unchanged and "12a" becomes "12". If nothing is left, the update and the
                    ' message are skipped, but the grid is still reloaded.
                    SelectedRecord = System.Text.RegularExpressions.Regex.Replace(SelectedRecord, "[^0-9., -]", "")
                    If SelectedRecord <> "" Then
                        ' The two branches differ in identifier quoting: brackets when
                        ' blnIsMySql is False, backticks otherwise. MySQL has no UPDATE ... FROM,
                        ' so its branch names both tables. The transaction table name carries
                        ' strTaxYear.
                        If blnIsMySql = False Then
                            strSql = "Update [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
                            strSql = strSql & " Set [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].PAN =TDS_DeducteeDetails.PAN ,"
                            strSql = strSql & "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].DeducteeStatus=TDS_DeducteeDetails.Status  From TDS_DeducteeDetails"
                            strSql = strSql & " Where [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].DeducteeName = TDS_DeducteeDetails.DeducteeName "
                            strSql = strSql & "  and [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].AssesseeNo = TDS_DeducteeDetails.AssesseeNo  "
                            ' A transaction row is changed only when a 26Q master row for the same
                            ' assessee has exactly the same DeducteeName. Rows with no match keep
                            ' their current PAN and status.
                            strSql = strSql & " And TDS_DeducteeDetails.FormNo ='26Q'   And [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].AssesseeNo =" & Val(lblAssesseeNo.Text) & " And [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].ID IN(" & SelectedRecord & ")"

                        Else
                            ' Lists both tables in the UPDATE clause and moves the join into
                            ' WHERE. Column assignments and conditions match the other branch.
                            strSql = "Update `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`, TDS_DeducteeDetails"
                            strSql = strSql & " Set `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.PAN =TDS_DeducteeDetails.PAN ,"
                            strSql = strSql & "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.DeducteeStatus=TDS_DeducteeDetails.Status "
                            strSql = strSql & " Where `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.DeducteeName = TDS_DeducteeDetails.DeducteeName "
                            strSql = strSql & "  and `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.AssesseeNo = TDS_DeducteeDetails.AssesseeNo  "
                            strSql = strSql & " And TDS_DeducteeDetails.FormNo ='26Q'   And `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.AssesseeNo =" & Val(lblAssesseeNo.Text) & " And `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.ID IN(" & SelectedRecord & ")"
                        End If
                        ' Executes the single statement. The grid is not refreshed until
                        ' LoadAllTransaction runs below.
                        Connect.RunSql(strSql)
                    End If
                End If

                ' Passes False, the same value cboDeducteeCode_SelectedIndexChanged passes when
                ' the period dates equal the quarter's full range.
                Call LoadAllTransaction(False)

                ' Checked after filtering, so a list stripped down to nothing shows no message.
                If SelectedRecord <> "" Then MsgBox("PAN and Status Updated for the selected records from Deductee Master", MsgBoxStyle.OkOnly)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the selected-records version, this takes every row the filter leaves visible, or
    ''' every non-empty row when no filter is set. The reload happens even if no ID was collected,
    ''' the message only if one was.
    ''' </summary>
    Private Sub UpdatePANForToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANForToolStripMenuItem.Click

        ' Same guard as the selected-records handler. There is no selection check here because
        ' every qualifying row is used.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strSql As String
        Dim FilterView As FarPoint.Win.Spread.HideRowFilter
        Dim i As Integer
        Dim rowFilter() As Integer

        FilterView = sprTransDetails_Sheet1.RowFilter
        rowFilter = FilterView.GetIntersectedFilteredInRows

        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for all record for selected criterion.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Dim SelectedRecord = ""
            ' Without a filter, all rows up to NonEmptyRowCount are taken. For example, three
            ' non-empty rows with IDs 4, 9 and 11 give "4, 9, 11", minus any non-Add rows for a
            ' Revised return.
            If rowFilter Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                            If SelectedRecord = "" Then
                                SelectedRecord = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                SelectedRecord = SelectedRecord & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    Else
                        If SelectedRecord = "" Then
                            SelectedRecord = sprTransDetails_Sheet1.Cells(i, 0).Text
                        Else
                            SelectedRecord = SelectedRecord & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    End If

                Next i
            Else
                For i = 0 To rowFilter.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(rowFilter(i), 1).Text = "Add" Then
                            If SelectedRecord = "" Then
                                SelectedRecord = sprTransDetails_Sheet1.Cells(rowFilter(i), 0).Text
                            Else
                                SelectedRecord = SelectedRecord & ", " & sprTransDetails_Sheet1.Cells(rowFilter(i), 0).Text
                            End If
                        End If
                    Else
                        If SelectedRecord = "" Then
                            SelectedRecord = sprTransDetails_Sheet1.Cells(rowFilter(i), 0).Text
                        Else
                            SelectedRecord = SelectedRecord & ", " & sprTransDetails_Sheet1.Cells(rowFilter(i), 0).Text
                        End If
                    End If
                Next i
            End If
            If SelectedRecord <> "" Then
                ' Uses the same character filter as the selected-records handler before the list
                ' goes into IN(...).
                SelectedRecord = System.Text.RegularExpressions.Regex.Replace(SelectedRecord, "[^0-9., -]", "")
                If SelectedRecord <> "" Then
                    ' This SQL is identical to the selected-records handler. A change to the join
                    ' or filter in one must be copied to the other to keep them consistent.
                    If blnIsMySql = False Then
                        strSql = "Update [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
                        strSql = strSql & " Set [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].PAN =TDS_DeducteeDetails.PAN ,"
                        strSql = strSql & "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].DeducteeStatus=TDS_DeducteeDetails.Status  From TDS_DeducteeDetails"
                        strSql = strSql & " Where [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].DeducteeName = TDS_DeducteeDetails.DeducteeName "
                        strSql = strSql & "  and [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].AssesseeNo = TDS_DeducteeDetails.AssesseeNo  "
                        strSql = strSql & " And TDS_DeducteeDetails.FormNo ='26Q'   And [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].AssesseeNo =" & Val(lblAssesseeNo.Text) & " And [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "].ID IN(" & SelectedRecord & ")"

                    Else
                        strSql = "Update `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`, TDS_DeducteeDetails"
                        strSql = strSql & " Set `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.PAN =TDS_DeducteeDetails.PAN ,"
                        strSql = strSql & "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.DeducteeStatus=TDS_DeducteeDetails.Status "
                        strSql = strSql & " Where `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.DeducteeName = TDS_DeducteeDetails.DeducteeName "
                        strSql = strSql & "  and `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.AssesseeNo = TDS_DeducteeDetails.AssesseeNo  "
                        strSql = strSql & " And TDS_DeducteeDetails.FormNo ='26Q'   And `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.AssesseeNo =" & Val(lblAssesseeNo.Text) & " And `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`.ID IN(" & SelectedRecord & ")"
                    End If
                    Connect.RunSql(strSql)
                End If
            End If

            ' The grid is reloaded whether or not an update ran.
            Call LoadAllTransaction(False)

            If SelectedRecord <> "" Then MsgBox("PAN and Status Updated Successfully from Deductee Master.", MsgBoxStyle.OkOnly)

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the combo cell type of sprChallan column 29 from TDS_ChallanBankMaster. Branch
    ''' names are shown, and the ID is stored as the cell value. blnFillBankCombo stays True while
    ''' the fill runs so that sprChallan_ComboSelChange ignores events raised meanwhile.
    ''' </summary>
    Private Sub FillBankCombo()

        Dim strSql As String = ""
        blnFillBankCombo = True

        strSql = "Select ID, BSRCODE, BankBranchName  from TDS_ChallanBankMaster"
        ' dtBank is kept in the field because sprChallan_ComboSelChange looks up the BSR code in
        ' it later instead of querying again.
        dtBank = Connect.GetTable(strSql)

        If dtBank.Rows.Count = 0 Then
            ' On an empty master the method returns here with blnFillBankCombo still True, so
            ' sprChallan_ComboSelChange keeps ignoring column 29 until a later fill completes.
            ' Column 29 keeps its previous cell type.
            Exit Sub
        End If
        Dim arrItems(dtBank.Rows.Count - 1) As String
        Dim i As Integer = 0
        Dim cmbCell As New FarPoint.Win.Spread.CellType.ComboBoxCellType

        ' Editable with multi-character search and suggest-append, so the user can type part of a
        ' branch name. The drop-down is 600 wide and shows up to 25 rows.
        cmbCell.Editable = True
        cmbCell.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cmbCell.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmbCell.AutoCompleteSource = AutoCompleteSource.ListItems
        cmbCell.ListWidth = 600
        cmbCell.MaxDrop = 25

        ReDim arrItems(dtBank.Rows.Count - 1)
        Dim arrID(dtBank.Rows.Count - 1) As String

        For i = 0 To dtBank.Rows.Count - 1
            ' A null name or ID becomes an empty string. Index i in arrItems and arrID refer to
            ' the same bank row, which keeps each name paired with its ID.
            arrItems(i) = IIf(IsDBNull(dtBank.Rows(i).Item("BankBranchName")), "", dtBank.Rows(i).Item("BankBranchName"))
            arrID(i) = IIf(IsDBNull(dtBank.Rows(i).Item("ID")), "", dtBank.Rows(i).Item("ID")).ToString
        Next

        cmbCell.Items = arrItems
        cmbCell.ItemData = arrID
        ' With ItemData as the editor value, the cell stores the matching arrID entry, so choosing
        ' a name stores that bank's ID, which the change handler then looks up.
        cmbCell.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        sprChallan_Sheet1.Columns(29).CellType = cmbCell

        blnFillBankCombo = False

    End Sub

    ''' <summary>
    ''' Fills column 12 of the edited row with the BSR code of the bank just chosen in column 29.
    ''' </summary>
    Private Sub sprChallan_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallan.ComboSelChange
        ' Any runtime error in this handler, such as a failing Select expression, is skipped and
        ' execution continues with the next line.
        On Error Resume Next
        Dim strBANK As String

        If e.Column = 29 Then
            If blnFillBankCombo = True Then
                Exit Sub
            End If
            If dtBank Is Nothing Then
                Exit Sub
            End If
            If dtBank.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Because of the ItemData setting in FillBankCombo, this is the bank's ID as text, not
            ' its displayed name.
            strBANK = sprChallan_Sheet1.Columns(29).Editor.GetEditorValue
            If strBANK = "" Or strBANK Is Nothing Then
                Exit Sub
            End If

            ' The ID is placed unquoted into the filter, for example "ID=7" for ID 7. When the row
            ' exists, its BSRCODE goes into column 12, or an empty string if it is null. When no
            ' row matches, column 12 is left unchanged.
            If dtBank.Select("ID=" & strBANK).Length > 0 Then
                sprChallan_Sheet1.Cells(e.Row, 12).Text = IIf(IsDBNull(dtBank.Select("ID=" & strBANK)(0).Item("BSRCODE")), "", dtBank.Select("ID=" & strBANK)(0).Item("BSRCODE"))
            End If

        End If

    End Sub

    Private Sub RefreshReceivingBankDropdownListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshReceivingBankDropdownListToolStripMenuItem.Click
        ' Rereads the bank master, for example after entries were edited in frmBankMaster, and
        ' resets the column 29 combo.
        Call FillBankCombo()

    End Sub

    Private Sub ChallanReceivingBankMasterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChallanReceivingBankMasterToolStripMenuItem.Click
        ' Uses the default form instance, so repeated clicks bring the same window forward instead
        ' of opening new ones.
        frmBankMaster.Show()
        frmBankMaster.BringToFront()
    End Sub

    Private Sub ViewBINDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewBINDetailsToolStripMenuItem.Click
        ' Errors are ignored here, for example when the page lacks the expected form or field.
        ' Execution then continues, and the cursor is still reset at the end.
        On Error Resume Next

        Cursor = Cursors.WaitCursor

        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()

        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = False
        frmWebTDSCPC.WebBrowser1.Navigate("https://onlineservices.tin.egov.proteantech.in/TIN/JSP/etbaf/ViewBIN.jsp")
        ' Waits on IsBusy first and then on ReadyState Complete, pumping messages with DoEvents so
        ' the UI keeps responding. Document is read only after both loops end.
        Do While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        Loop
        Do Until frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        ' Copies the TAN from frmAssesseeIndex into the page field named tan inside the form with
        ' that id. The user submits the page.
        frmWebTDSCPC.WebBrowser1.Document.Forms("tBAFDDOBookIdFormUnauth").DomElement("tan").value = frmAssesseeIndex.txtTAN.Text

        ' Waits again after the value is set, so that the wait cursor stays on until the page is
        ' idle.
        Do While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        Loop
        Do Until frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        Cursor = Cursors.Default

    End Sub

    Private Sub cboDeducteeCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDeducteeCode.SelectedIndexChanged
        ' Skips the reload while blnFormLoad is True, so setting the combo during form load does
        ' not trigger a query.
        If blnFormLoad = True Then Exit Sub


        Dim blnDateConsidered As Boolean

        ' Decides whether LoadAllTransaction should apply the period dates. The first four
        ' characters of lblFY are taken as the start year and the last four as the end year. Index
        ' 0 covers the whole year; indices 1 to 4 are the quarters, and only index 4 uses the end
        ' year.
        Select Case cboQuarter.SelectedIndex
            Case 0
                ' The match is on the exact masked text, so the boxes must hold the dd/MM/yyyy
                ' form. For example, at index 2, a From of 01/07 and a To of 30/09 in the start
                ' year give False; any other range gives True.
                If mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4) Then
                    blnDateConsidered = False
                Else
                    blnDateConsidered = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4) Then
                    blnDateConsidered = False
                Else
                    blnDateConsidered = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Strings.Left(lblFY.Text, 4) Then
                    blnDateConsidered = False
                Else
                    blnDateConsidered = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Strings.Left(lblFY.Text, 4) Then
                    blnDateConsidered = False
                Else
                    blnDateConsidered = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Strings.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4) Then
                    blnDateConsidered = False
                Else
                    blnDateConsidered = True
                End If
        End Select

        ' If cboQuarter has no choice (index -1) or an index above 4, no case runs and
        ' blnDateConsidered keeps its default of False.
        Call LoadAllTransaction(blnDateConsidered)

    End Sub

    Private Sub btnViewData_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewData.MouseHover
        btnViewData.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnViewData_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewData.MouseLeave
        btnViewData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnViewData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewData.Click
        ' The explicit view always passes True, unlike the deductee-code change, which passes True
        ' only when the dates differ from the quarter's full range.
        Call LoadAllTransaction(True)
    End Sub

    ''' <summary>
    ''' Warns when the From date falls outside the chosen quarter, using the same year split of
    ''' lblFY as the deductee-code handler. Text that is not a date is not checked.
    ''' </summary>
    Private Sub mskPeriodFrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPeriodFrom.LostFocus
        If IsDate(mskPeriodFrom.Text) = False Then Exit Sub

        Select Case cboQuarter.SelectedIndex
            Case 0
                ' CDate parses these strings with the current culture, so the bounds read as
                ' day/month only where that culture puts the day first. Index 0 accepts any date
                ' from 1 April of the start year to 31 March of the end year.
                If CDate(mskPeriodFrom.Text) < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & Strings.Right(lblFY.Text, 4)) Then
                    MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    ' Focus is moved back to the box, but the value is kept, and the To date is
                    ' not checked here.
                    mskPeriodFrom.Focus()
                End If
            Case 1
                If CDate(mskPeriodFrom.Text) < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/06/" & Strings.Left(lblFY.Text, 4)) Then
                    MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodFrom.Focus()
                End If
            Case 2
                If CDate(mskPeriodFrom.Text) < CDate("01/07/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/09/" & Strings.Left(lblFY.Text, 4)) Then
                    MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodFrom.Focus()
                End If
            Case 3
                If CDate(mskPeriodFrom.Text) < CDate("01/10/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/12/" & Strings.Left(lblFY.Text, 4)) Then
                    MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodFrom.Focus()
                End If
            Case 4
                If CDate(mskPeriodFrom.Text) < CDate("01/01/" & Strings.Right(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & Strings.Right(lblFY.Text, 4)) Then
                    MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodFrom.Focus()
                End If
        End Select

    End Sub

End Class
