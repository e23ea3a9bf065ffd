' Adds the grid editing, row deletion and button hover behaviour of frmForm61A. Every button's
' hover and leave handlers swap its BackgroundImage between the Image and BackgroundImage of
' frmAssesseeIndex.btnImage, and several text boxes select their whole text on entry. The
' transaction grid sprTranDetail gets Enter-key navigation, clearing with Delete or Escape, a help
' note per column in txtNote, and an edited marker in the Tag of column 0 that is suppressed while
' blnLoadingTransaction is set. Row deletion removes saved rows from a per-financial-year table
' named from lblFY, using the ID held in column 60, and then removes them from the grid. The text
' of cboReturnType, "Original" or "Revised", decides which navigation, clean-up and deletion paths
' are allowed.
Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While the pointer rests on the button it shows the shared Image of
    ''' frmAssesseeIndex.btnImage, and the leave handler puts back that control's BackgroundImage,
    ''' so every button here takes both looks from that one control.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExportExcel_MouseHover(sender As Object, e As EventArgs) Handles btnExportExcel.MouseHover
        btnExportExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportExcel_MouseLeave(sender As Object, e As EventArgs) Handles btnExportExcel.MouseLeave
        btnExportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnGenerateEAIR_MouseHover(sender As Object, e As EventArgs) Handles btnGenerateEAIR.MouseHover
        btnGenerateEAIR.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnGenerateEAIR_MouseLeave(sender As Object, e As EventArgs) Handles btnGenerateEAIR.MouseLeave
        btnGenerateEAIR.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportExcel_MouseHover(sender As Object, e As EventArgs) Handles btnImportExcel.MouseHover
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportExcel_MouseLeave(sender As Object, e As EventArgs) Handles btnImportExcel.MouseLeave
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportTextFile_MouseHover(sender As Object, e As EventArgs) Handles btnImportTextFile.MouseHover
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportTextFile_MouseLeave(sender As Object, e As EventArgs) Handles btnImportTextFile.MouseLeave
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnNilReturn_MouseHover(sender As Object, e As EventArgs) Handles btnNilReturn.MouseHover
        btnNilReturn.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNilReturn_MouseLeave(sender As Object, e As EventArgs) Handles btnNilReturn.MouseLeave
        btnNilReturn.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    '=========================================================================


    Private Sub btnPreviewPrint_MouseHover(sender As Object, e As EventArgs) Handles btnPreviewPrint.MouseHover
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreviewPrint_MouseLeave(sender As Object, e As EventArgs) Handles btnPreviewPrint.MouseLeave
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    '=========================================================================


    Private Sub btnPrint_MouseHover(sender As Object, e As EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    '=========================================================================


    Private Sub btnRefreshTotal_MouseHover(sender As Object, e As EventArgs) Handles btnRefreshTotal.MouseHover
        btnRefreshTotal.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnRefreshTotal_MouseLeave(sender As Object, e As EventArgs) Handles btnRefreshTotal.MouseLeave
        btnRefreshTotal.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnValidateData_MouseHover(sender As Object, e As EventArgs) Handles btnValidateData.MouseHover
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnValidateData_MouseLeave(sender As Object, e As EventArgs) Handles btnValidateData.MouseLeave
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnVerifyPAN_MouseHover(sender As Object, e As EventArgs) Handles btnVerifyPAN.MouseHover
        btnVerifyPAN.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnVerifyPAN_MouseLeave(sender As Object, e As EventArgs) Handles btnVerifyPAN.MouseLeave
        btnVerifyPAN.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnOpenValidationUtility_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenValidationUtility.Click
        ' Any failure to start the program, such as AIRFvu.jar not being beside the executable,
        ' jumps to L1 and is shown as a message instead of being raised.
        On Error GoTo L1

        ' The jar path is built from Application.StartupPath and handed to Process.Start as a
        ' file, so it runs through whatever program is associated with the .jar type.
        Dim appPath As String = Application.StartupPath & "\AIRFvu.jar"
        Dim rtpjobexe As String
        rtpjobexe = appPath
        Process.Start(rtpjobexe)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm61A : btnOpenValidationUtility_Click " & vbNewLine & Err.Description, vbInformation + vbOKOnly)
        ' Resume L0 clears the error and leaves through Exit Sub, so the message is shown once and
        ' the success path never reaches L1.
        Resume L0
    End Sub
    Private Sub btnOpenValidationUtility_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenValidationUtility.MouseHover
        btnOpenValidationUtility.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOpenValidationUtility_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenValidationUtility.MouseLeave
        btnOpenValidationUtility.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub txtError_Enter(sender As Object, e As EventArgs) Handles txtError.Enter
        ' Selecting everything on entry lets typing replace the whole value instead of inserting
        ' into it.
        txtError.SelectAll()
    End Sub

    Private Sub txtPin_Enter(sender As Object, e As EventArgs) Handles txtPin.Enter
        txtPin.SelectAll()
    End Sub

    Private Sub txtPrevTotalAIRTransaction_Enter(sender As Object, e As EventArgs) Handles txtPrevTotalAIRTransaction.Enter
        txtPrevTotalAIRTransaction.SelectAll()
    End Sub

    Private Sub txtPrevTotalAmt_Enter(sender As Object, e As EventArgs) Handles txtPrevTotalAmt.Enter
        txtPrevTotalAmt.SelectAll()
    End Sub

    Private Sub txtTotalTransaction_Enter(sender As Object, e As EventArgs) Handles txtTotalTransaction.Enter
        txtTotalTransaction.SelectAll()
    End Sub

    Private Sub txtTotalValueOfTrans_Enter(sender As Object, e As EventArgs) Handles txtTotalValueOfTrans.Enter
        txtTotalValueOfTrans.SelectAll()
    End Sub

    Private Sub sprTranDetail_KeyDown(sender As Object, e As KeyEventArgs) Handles sprTranDetail.KeyDown
        ' Any error raised in this handler is ignored, and execution continues with the next
        ' statement.
        On Error Resume Next
        Dim lngRowNo As Integer, lngColNo As Integer
        ' The key is applied to the sheet's active cell, not to a position carried by the event.
        lngRowNo = sprTranDetail_Sheet1.ActiveRowIndex
        lngColNo = sprTranDetail_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            ' Only a cell that is selected and not locked is cleared. VB's Or and And evaluate
            ' both sides here.
            If sprTranDetail_Sheet1.IsSelected(lngRowNo, lngColNo) And Not sprTranDetail_Sheet1.Cells(lngRowNo, lngColNo).Locked = True Then
                sprTranDetail_Sheet1.Cells(lngRowNo, lngColNo).ResetText()
                ' In a Revised return, column 1 holds the row's updation mode. Clearing it passes
                ' the now-empty text to LockCellForUpdationMode so the row's locks are applied
                ' again for that value.
                If lngColNo = 1 And cboReturnType.Text = "Revised" Then
                    Call LockCellForUpdationMode(lngRowNo, sprTranDetail_Sheet1.Cells(lngRowNo, 1).Text)
                End If
            End If
        Else
            ' Enter moves along a fixed path. Each listed column moves one to the right, and
            ' column 29 wraps to column 0 of the next row. Columns not listed, such as 6, 7, 14,
            ' 15, 17, 19, 27 and 28, get no move from this handler.
            If e.KeyCode = Keys.Enter Then
                If cboReturnType.Text = "Original" Then
                    ' In an Original return, Enter on column 0 jumps straight to column 3,
                    ' skipping columns 1 and 2. For example, at column 13 Enter goes to 14, but at
                    ' 14 nothing is moved here.
                    Select Case lngColNo
                        Case 0
                            sprTranDetail_Sheet1.SetActiveCell(lngRowNo, 3)
                        Case 3, 4, 5, 8 To 13, 16, 18, 20 To 26
                            sprTranDetail_Sheet1.SetActiveCell(lngRowNo, lngColNo + 1)
                        Case 29
                            sprTranDetail_Sheet1.SetActiveCell(lngRowNo + 1, 0)
                    End Select
                Else
                    ' In a Revised return, column 0 goes to column 1 and column 2 joins the
                    ' step-right list. Column 1 itself is not listed, so Enter there leaves the
                    ' cell where it is.
                    Select Case lngColNo
                        Case 0
                            sprTranDetail_Sheet1.SetActiveCell(lngRowNo, 1)
                        Case 2, 3, 4, 5, 8 To 13, 16, 18, 20 To 26
                            sprTranDetail_Sheet1.SetActiveCell(lngRowNo, lngColNo + 1)
                        Case 29
                            sprTranDetail_Sheet1.SetActiveCell(lngRowNo + 1, 0)
                    End Select
                End If
            End If
        End If
    End Sub

    Private Sub btnOpenExcelTemplate_MouseHover(sender As Object, e As EventArgs) Handles btnOpenExcelTemplate.MouseHover
        btnOpenExcelTemplate.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOpenExcelTemplate_MouseLeave(sender As Object, e As EventArgs) Handles btnOpenExcelTemplate.MouseLeave
        btnOpenExcelTemplate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo L1
        Dim lngTransID As Long
        ' Column 60 holds the database ID of a saved row. Val turns an empty cell into 0, which
        ' marks a row that was never saved.
        lngTransID = Val(sprTranDetail_Sheet1.Cells(sprTranDetail_Sheet1.ActiveRowIndex, 60).Value)

        ' In a Revised return, only rows whose column 1 reads "Add" can be deleted. Any other row
        ' is refused before the confirmation is asked.
        If cboReturnType.Text = "Revised" And sprTranDetail_Sheet1.Cells(sprTranDetail_Sheet1.ActiveRowIndex, 1).Text <> "Add" Then
            MsgBox("In case of Revised Return you can not delete the row. You can select the updation mode as Update and do the required changes.", vbInformation)
            Exit Sub
        End If

        If MsgBox("Do you want to Delete the Row?", vbYesNo + vbQuestion) = vbYes Then
            ' A saved row is deleted from the table before it leaves the grid. If RunSql raises,
            ' control jumps to L1 and the grid row stays. An unsaved row is only removed from the
            ' grid.
            If lngTransID > 0 Then
                Dim lstrSql As String, lstrTableName As String = ""
                ' The table name follows the financial year label with dashes turned into
                ' underscores, e.g. "2016-17" gives AIR_Form_61A_Trans_Detail_2016_17.
                lstrTableName = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")

                ' The connection is checked before the delete statement is run through
                ' Connect.RunSql.
                Call DataGateway.CheckDatabaseConnection()
                lstrSql = "Delete from " & lstrTableName & " Where ID =" & lngTransID.ToString
                Call Connect.RunSql(lstrSql)
                sprTranDetail_Sheet1.RemoveRows(sprTranDetail_Sheet1.ActiveRowIndex, 1)
            Else
                sprTranDetail_Sheet1.RemoveRows(sprTranDetail_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmForm61A - DeleteRowToolStripMenuItem_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

    Private Sub sprTranDetail_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTranDetail.CellClick
    End Sub

    Private Sub sprTranDetail_EnterCell(sender As Object, e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprTranDetail.EnterCell
        ' Each column index maps to a help note in txtNote. Columns 1 and 2 blank it. Columns past
        ' 29 match no case, so the previous note stays.
        Select Case e.Column
            Case 0
                txtNote.Text = "Joint Transaction Party  Count :- If the transacting party is joint with 5 (1+4) joint holders, filer will specify 5 against the first holder. For the rest of the joint holders this will be 0." + vbNewLine + "For single party transactions this field should be equal to 1." + vbNewLine + "If the share of each of the joint parties is known, give a separate line item for each party involved in the joint transaction and mention the separate transaction amount relating to that party i.e treat them as seperate single party transactions. In this case the Transaction Detail Record Number would be different for each party and the corresponding Joint Transaction Party count would be 1."
            Case 1
                txtNote.Text = ""
            Case 2
                txtNote.Text = ""
            Case 3
                txtNote.Text = "Date of Transaction :- For all Transacting Parties whose Joint Transaction Party Count is equal to 0 then no value should be specified." + vbNewLine + "This date should lie between the Financial Year specified."
            Case 4
                txtNote.Text = "Name of Transacting Party :- Length <= 75 "
            Case 5
                txtNote.Text = "PAN of Transacting Party :- Specifies 10 character PAN  of the transacting party. Should be all CAPITALS." + vbNewLine + "If PAN is not available then no value should be specified." + vbNewLine + "If PAN is available but not structurally valid then mention 'INVALIDPAN'."
            Case 6
                txtNote.Text = "Government/Non-Government Indicator :- Value should be 'NG' for Non-Government/non-Resident OR  'G' for Government. Mandatory if  the party does not have PAN or the PAN is mentioned as INVALIDPAN"
            Case 7
                txtNote.Text = "Form 60/61 Indicator :- Value should be 'Y' if form 60/61 has been furnished and 'N' if form 60/61 has not been furnished"
            Case 8
                txtNote.Text = "Address of Transacting Party -- Flat No./ House No./ Premises No. :- Length<=8.  Field should not contain all special characters."
            Case 9
                txtNote.Text = "Address of Transacting Party -- Floor No :- Length<=3.  Field should not contain all special characters."
            Case 10
                txtNote.Text = "Address of Transacting Party -- Building Name :- Length<=25. Field should neither contain all special characters nor all numerals."
            Case 11
                txtNote.Text = "Address of Transacting Party -- Block/ Sector :- Length<=4. Field should not contain all special characters."
            Case 12
                txtNote.Text = "Address of Transacting Party -- Road/ Street/ Locality Colony :- length >0 and <= 60. Field should neither contain all special characters nor all numerals."
            Case 13
                txtNote.Text = "Address of Transacting Party -- City :- length >0 and <= 25. Field should neither contain all special characters nor all numerals."
            Case 14
                txtNote.Text = "Address of Transacting Party -- State :- Select State from the List Provided"
            Case 15
                txtNote.Text = "Address of Transacting Party -- District :- Select District from the List Provided for the Selected State"
            Case 16
                txtNote.Text = "Address of Transacting Party -- PIN code :- PIN Code of Transacting Party"
            Case 17
                txtNote.Text = "Mode of transaction :- Select the Mode from the List Provided. If Field Joint Transacting Party Count is 0 then no value should be specified."
            Case 18
                txtNote.Text = "Transaction Amount (Should be in the nearest rupees) :- If Field Joint Transacting Party Count is 0 then no value should be specified else length >0 and <=13, value should be numeric. Negative values are not allowed. "
            Case 19
                txtNote.Text = "Transaction Code :- Select the Transaction Code from the List provided. For Transaction codes 001, 002 and 007, only the total of all cash deposits or all payments, as the case may be, during the relevant year, should be mentioned. The Transaction date column in these cases will the last date of the relevant financial year for which transactions are reported, e.g. 31032005 for transactions in FY 200405. If the joint transacting party count is 0 then no value should be specified. If Field Joint Transacting Party Count is 0 then no value should be specified else length=3, value should be equal to either 001,002,…007, or 008"
            Case 20
                txtNote.Text = "Name of Filer's Office/Branch where transaction took place :- If Field Joint Transacting Party Count is 0 then no value should be specified else length >0 and <=75, Field should neither contain all special characters nor all numerals."
            Case 21
                txtNote.Text = "Address of filer's Office / Branch where transaction took place -- Flat No./ House No./ Premises No. :- If Field Joint Transacting Party Count is 0 then no value should be specified else length<=8, Field should not contain all special characters."
            Case 22
                txtNote.Text = "Address of filer's Office / Branch where transaction took place -- Floor No :- If Field Joint Transacting Party Count is 0 then no value should be specified else length<=3, Field should not contain all special characters"
            Case 23
                txtNote.Text = "Address of filer's Office / Branch where transaction took place -- Building Name :- If Field Joint Transacting Party Count is 0 then no value should be specified else length<=25, Field should neither contain all special characters nor all numerals"
            Case 24
                txtNote.Text = "Address of filer's Office / Branch where transaction took place -- Block/ Sector :- If Field Joint Transacting Party Count is 0 then no value should be specified else length<=4, Field should not contain all special characters"
            Case 25
                txtNote.Text = "Address of filer's Office / Branch where transaction took place -- Road/ Street/ Locality Colony :- If Field Joint Transacting Party Count is 0 then no value should be specified else length >0 and <= 60, Field should neither contain all special characters nor all numerals."
            Case 26
                txtNote.Text = "Address of filer's Office / Branch where transaction took place -- City :- If Field Joint Transacting Party Count is 0 then no value should be specified else length >0 and <= 25, Field should neither contain all special characters nor all numerals. "
            Case 27
                txtNote.Text = "Address of filer's Office / Branch where transaction took place -- State Code :- Select State from the List Provided. If Field Joint Transacting Party Count is 0 then no value should be specified "
            Case 28
                txtNote.Text = "Address of filer's Office / Branch where transaction took place -- District Code :- Select the District from the List provided for the selected state. If Field Joint Transacting Party Count is 0 then no value should be specified "
            Case 29
                txtNote.Text = "Address of filer's Office / Branch where transaction took place -- PIN code :- If Field Joint Transacting Party Count is 0 then no value should be specified."
        End Select

    End Sub

    Private Sub sprTranDetail_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprTranDetail_Sheet1.CellChanged
        ' A row or column of -1 does not name a single cell, so there is no row to flag.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub

        ' While blnLoadingTransaction is set, filling the grid from code does not mark rows.
        ' Otherwise, setting column 0's Tag to "1" flags the row as edited.
        If blnLoadingTransaction Then
            Exit Sub
        Else
            sprTranDetail_Sheet1.Cells(e.Row, 0).Tag = "1"
        End If
    End Sub

    Private Sub btnRemoveSpecialCharacter_MouseHover(sender As Object, e As EventArgs) Handles btnRemoveSpecialCharacter.MouseHover
        btnRemoveSpecialCharacter.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnRemoveSpecialCharacter_MouseLeave(sender As Object, e As EventArgs) Handles btnRemoveSpecialCharacter.MouseLeave
        btnRemoveSpecialCharacter.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnRemoveSpecialCharacter_Click(sender As Object, e As EventArgs) Handles btnRemoveSpecialCharacter.Click
        On Error GoTo L1


        ' Only Original returns are cleaned. For a Revised return the handler does nothing and
        ' leaves lblStatus unchanged.
        If cboReturnType.Text = "Original" Then
            Dim i As Integer

            ' Rows are walked from 0 to NonEmptyRowCount - 1, so blank rows lying between filled
            ' ones are processed too. The status shows i + 1 so that row numbers start at 1.
            For i = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1
                lblStatus.Text = "Removing Special Sharacter at Row No. " & CStr(i + 1)
                ' The edited marker is set directly so the row is flagged whatever
                ' blnLoadingTransaction holds, not only through CellChanged.
                sprTranDetail_Sheet1.Cells(i, 0).Tag = "1"

                ' ReplaceSpecialCharacter is applied to columns 4, 5, 8 to 13, 15, 16 and 20 to
                ' 29. Columns 0 to 3, 6, 7, 14, 17, 18 and 19 keep their text as entered.
                sprTranDetail_Sheet1.Cells(i, 4).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 4).Text)
                sprTranDetail_Sheet1.Cells(i, 5).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 5).Text)

                sprTranDetail_Sheet1.Cells(i, 8).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 8).Text)
                sprTranDetail_Sheet1.Cells(i, 9).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 9).Text)
                sprTranDetail_Sheet1.Cells(i, 10).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 10).Text)
                sprTranDetail_Sheet1.Cells(i, 11).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 11).Text)
                sprTranDetail_Sheet1.Cells(i, 12).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 12).Text)
                sprTranDetail_Sheet1.Cells(i, 13).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 13).Text)
                sprTranDetail_Sheet1.Cells(i, 15).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 15).Text)
                sprTranDetail_Sheet1.Cells(i, 16).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 16).Text)

                sprTranDetail_Sheet1.Cells(i, 20).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 20).Text)
                sprTranDetail_Sheet1.Cells(i, 21).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 21).Text)
                sprTranDetail_Sheet1.Cells(i, 22).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 22).Text)
                sprTranDetail_Sheet1.Cells(i, 23).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 23).Text)
                sprTranDetail_Sheet1.Cells(i, 24).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 24).Text)
                sprTranDetail_Sheet1.Cells(i, 25).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 25).Text)
                sprTranDetail_Sheet1.Cells(i, 26).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 26).Text)
                sprTranDetail_Sheet1.Cells(i, 27).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 27).Text)
                sprTranDetail_Sheet1.Cells(i, 28).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 28).Text)
                sprTranDetail_Sheet1.Cells(i, 29).Text = GalreRen_TDS.ReplaceSpecialCharacter(sprTranDetail_Sheet1.Cells(i, 29).Text)
            Next
            ' This message appears only after every row is done. An error jumps to L1 and leaves
            ' the status on the last row number reached.
            lblStatus.Text = "Special Character Removed Successfully"
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm61A : btnRemoveSpecialCharacter_Click " & vbNewLine & Err.Description, vbInformation + vbOKOnly)
        Resume L0
    End Sub

    Private Sub DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem.Click
        On Error GoTo L1

        Dim lngTransID As Long
        Dim i As Integer
        Dim strValueToDelete As String = ""
        ' The array is replaced by the result of Split below, so its initial size does not limit
        ' the input.
        Dim intRowsToDelete() As String = New String(2) {}

        ' Bulk deletion is refused outright for Revised returns, whatever their rows' updation
        ' modes.
        If cboReturnType.Text = "Revised" Then
            MsgBox("In case of Revised Return you can not use this option.", vbInformation)
            Exit Sub
        Else
            If cboReturnType.Text <> "Revised" Then
                Dim intFirst = 0
                Dim intSecond As Integer

                ' The reply is split on the dash, e.g. "2-10" gives "2" and "10", and CInt accepts
                ' the spaces in "2 - 10". An empty reply, a cancelled box or a reply with no dash
                ' raises an error that ends at the message in L1.
                intRowsToDelete = Split(InputBox("Please Provide the Proper range of Rows seperated by dash is to be Deleted, Ex.0 - 5 "), "-")
                intFirst = CInt((intRowsToDelete(0)))
                intSecond = CInt(intRowsToDelete(1))
                ' The second number becomes the row count. For "2-10", 10 - 2 + 1 = 9 rows. A
                ' reversed range such as "10-2" gives -7 and nothing is deleted.
                intSecond = intSecond - intFirst + 1

                If intSecond >= 0 Then
                    If MsgBox("Do you want to delete total " + intSecond.ToString() + " Rows ?", vbYesNo) = vbYes Then
                        ' The typed numbers are 1-based, so "2-10" visits grid rows 1 to 9. The
                        ' upper bound is read again from the second part of the text, not from the
                        ' count.
                        For i = intFirst - 1 To Val(intRowsToDelete(1)) - 1
                            lngTransID = Val(sprTranDetail_Sheet1.Cells(i, 60).Value)
                            If lngTransID > 0 Then
                                ' Only saved rows contribute, and their IDs are joined into a
                                ' comma list, e.g. IDs 14 and 15 give "14, 15". Rows with no ID
                                ' are skipped.
                                If strValueToDelete = "" Then
                                    strValueToDelete = lngTransID.ToString
                                Else
                                    strValueToDelete = strValueToDelete + ", " + lngTransID.ToString
                                End If
                            End If

                        Next
                        ' With no saved rows in the range, no SQL is run, but the grid rows are
                        ' still removed below.
                        If strValueToDelete = "" Then
                        Else
                            Dim lstrSql As String, lstrTableName As String = ""
                            lstrTableName = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")

                            Call DataGateway.CheckDatabaseConnection()
                            ' All saved rows in the range go in a single delete statement using an
                            ' IN list.
                            lstrSql = "Delete from " & lstrTableName & " Where ID IN(" & strValueToDelete & ")"
                            Call Connect.RunSql(lstrSql)
                        End If
                        ' The grid rows are removed only after the table delete. If RunSql raises,
                        ' control jumps to L1 and the grid keeps every row.
                        sprTranDetail_Sheet1.RemoveRows(intFirst - 1, intSecond)
                    End If
                End If
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmForm61A - DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

    Private Sub InsertBulkRowsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertBulkRowsToolStripMenuItem.Click
        On Error GoTo L1

        Dim r As Integer

        ' The text from InputBox is converted to an Integer on assignment. A cancelled box, an
        ' empty reply or a non-numeric reply raises a conversion error that goes to L1.
        r = InputBox("How many Rows you want to Insert? (Numer of Rows Inserted will be insertered at last", "Form 61A - AIR Transaction Details")
        ' New rows are appended at the end by raising RowCount. Zero or a negative number changes
        ' nothing.
        If r > 0 Then
            sprTranDetail_Sheet1.RowCount = sprTranDetail_Sheet1.RowCount + r
        End If
L0:
        Exit Sub
L1:
        ' Errors here end the handler without any message, so a bad reply simply inserts no rows.
        Resume L0
    End Sub

    Private Sub Label41_Click(sender As Object, e As EventArgs) Handles Label41.Click

    End Sub

    Private Sub Label42_Click(sender As Object, e As EventArgs) Handles Label42.Click

    End Sub

    Private Sub Label43_Click(sender As Object, e As EventArgs) Handles Label43.Click

    End Sub

    Private Sub Label44_Click(sender As Object, e As EventArgs) Handles Label44.Click

    End Sub
End Class
