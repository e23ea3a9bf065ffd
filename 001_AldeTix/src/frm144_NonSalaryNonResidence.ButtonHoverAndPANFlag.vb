' Maintains PAN flags and challan links in the per-tax-year non-resident TDS transaction table,
' and keeps the form's grids in step with it. UpdatePANFlag relies on SqlTextList to turn a
' caret-separated list of invalid PANs into the quoted list used by its two UPDATE statements. The
' challan-clearing menu collects IDs from selected grid rows and resets their challan link in the
' same table. Both the clearing menu and the cboPANFlag handler refresh the grid through
' LoadAllTransaction. The remaining handlers swap button images on hover, show or hide the help
' panel, grow the challan sheet, and pass the two grids to shared print and Excel export routines.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System
Imports MySql.Data.MySqlClient
Imports TPITTDSTools
Imports RestSharp
Imports CISPLLicense
Imports System.Data.OleDb
Imports TaxProUpdate
Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For the chosen quarter and return type, each of the assessee's rows gets 'Y' when its PAN is
    ''' outside strInvalidPANList and 'N' when it is inside. Rows whose PAN is empty or equals
    ''' PANAPPLIED, PANINVALID or PANNOTAVBL are left alone by both statements. The two WHERE
    ''' clauses differ only in NOT IN versus IN, so their row sets never overlap and the order of
    ''' the updates does not change the result.
    ''' </summary>
    Private Sub UpdatePANFlag(strInvalidPANList As String)
        Dim strTableName As String
        ' The table name carries the tax year. It is quoted with square brackets unless blnIsMySql
        ' is set, in which case MySQL backticks are used, and the same name goes into every
        ' statement below.
        If blnIsMySql = False Then
            strTableName = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
        Else
            strTableName = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
        End If
        Call CheckNonResidentTDSTable("")
        Dim strSQL As String
        Dim strQuarter As String = SqlText(cboQuarter.Text)
        Dim strReturnType As String = SqlText(cboReturnType.Text)
        ' A list "AAAPA1234A^BBBPB5678B" becomes AAAPA1234A','BBBPB5678B, and the quotes around it
        ' in the SQL turn that into ('AAAPA1234A','BBBPB5678B'). An empty list gives IN(''), which
        ' matches nothing because empty PANs are already excluded, so every remaining row ends up
        ' 'Y'.
        Dim strPANList As String = SqlTextList(strInvalidPANList)
        ' For an Original return every row of the quarter is reflagged. For other return types
        ' only rows whose UpdationMode is Add, Update or the strPANUPDATE value are touched, and
        ' the rest keep their earlier flag.
        If cboReturnType.Text = "Original" Then
            strSQL = "Update " & strTableName & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & strQuarter & "' And ReturnType = '" & strReturnType & "' " & " And PAN NOT IN ('" & PANAPPLIED & "','" & PANINVALID & "','" & PANNOTAVBL & "','') " & " And PAN Not IN( '" & strPANList & "') " & " "
        Else
            strSQL = "Update " & strTableName & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & strQuarter & "' And ReturnType = '" & strReturnType & "'" & " And UpdationMode IN ('Add','" & strPANUPDATE & "','Update') And PAN NOT IN ('" & PANAPPLIED & "','" & PANINVALID & "','" & PANNOTAVBL & "','') " & " And PAN Not IN('" & strPANList & "') " & " "
        End If

        ' The connection is checked once, before the first statement, and the second RunSql
        ' follows without another check.
        CheckDatabaseConnection()
        Call RunSql(strSQL)
        If cboReturnType.Text = "Original" Then
            strSQL = "Update " & strTableName & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & strQuarter & "' And ReturnType = '" & strReturnType & "'" & " And PAN NOT IN ('" & PANAPPLIED & "','" & PANINVALID & "','" & PANNOTAVBL & "','') " & " And PAN IN( '" & strPANList & "') " & " "
        Else
            strSQL = "Update " & strTableName & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & strQuarter & "' And ReturnType = '" & strReturnType & "'" & " And UpdationMode IN ('Add','" & strPANUPDATE & "','Update') And PAN NOT IN ('" & PANAPPLIED & "','" & PANINVALID & "','" & PANNOTAVBL & "','') " & " And PAN IN('" & strPANList & "') " & " "
        End If

        Call RunSql(strSQL)


    End Sub

    ''' <summary>
    ''' Splits on '^', escapes each item with SqlText and joins the items with "','", so the caller
    ''' adds only the outer quotes. Doubled carets, as in "A^^B", leave an empty middle item that
    ''' becomes a '' entry.
    ''' </summary>
    Private Function SqlTextList(ByVal strList As String) As String
        Dim strItems() As String = strList.Split("^"c)
        For intIndex As Integer = 0 To strItems.Length - 1
            strItems(intIndex) = SqlText(strItems(intIndex))
        Next
        Return String.Join("','", strItems)
    End Function


    Private Sub btnCloseHelp_Click(sender As Object, e As EventArgs) Handles btnCloseHelp.Click
        grpHelp.Visible = False


    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs)
        ' The help panel is placed at a fixed point and size and brought to the front so other
        ' controls do not cover it. btnCloseHelp only hides it, and the next show places it again.
        grpHelp.Location = New Point(462, 46)
        grpHelp.Size = New Point(624, 550)
        grpHelp.Visible = True
        grpHelp.BringToFront()


    End Sub

    ''' <summary>
    ''' Each hover and leave pair in this file works the same way. Hover shows
    ''' frmAssesseeIndex.btnImage's Image as the button background, and leave restores that
    ''' control's BackgroundImage, so changing those two images restyles all of these buttons at
    ''' once.
    ''' </summary>
    Private Sub btnCancel_MouseHover(sender As Object, e As EventArgs) Handles btnCancel.MouseHover
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.Image


    End Sub

    Private Sub btnCancel_MouseLeave(sender As Object, e As EventArgs) Handles btnCancel.MouseLeave
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage


    End Sub

    Private Sub btnCancelDeductor_MouseHover(sender As Object, e As EventArgs) Handles btnCancelDeductor.MouseHover
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub

    Private Sub btnCancelDeductor_MouseLeave(sender As Object, e As EventArgs) Handles btnCancelDeductor.MouseLeave
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image


    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage


    End Sub


    Private Sub btnCloseHelp_MouseHover(sender As Object, e As EventArgs) Handles btnCloseHelp.MouseHover
        btnCloseHelp.BackgroundImage = frmAssesseeIndex.btnImage.Image


    End Sub


    Private Sub btnCloseHelp_MouseLeave(sender As Object, e As EventArgs) Handles btnCloseHelp.MouseLeave
        btnCloseHelp.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage


    End Sub

    Private Sub btnDownloadChallan_MouseHover(sender As Object, e As EventArgs) Handles btnDownloadChallan.MouseHover
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub

    Private Sub btnDownloadChallan_MouseLeave(sender As Object, e As EventArgs) Handles btnDownloadChallan.MouseLeave
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

    End Sub

    Private Sub btnF1_MouseHover(sender As Object, e As EventArgs) Handles btnF1.MouseHover
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF1_MouseLeave(sender As Object, e As EventArgs) Handles btnF1.MouseLeave
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF10_MouseHover(sender As Object, e As EventArgs) Handles btnF10.MouseHover
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF10_MouseLeave(sender As Object, e As EventArgs) Handles btnF10.MouseLeave
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF11_MouseHover(sender As Object, e As EventArgs) Handles btnF11.MouseHover
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF11_MouseLeave(sender As Object, e As EventArgs) Handles btnF11.MouseLeave
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF12_MouseHover(sender As Object, e As EventArgs) Handles btnF12.MouseHover
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF12_MouseLeave(sender As Object, e As EventArgs) Handles btnF12.MouseLeave
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF2_MouseHover(sender As Object, e As EventArgs) Handles btnF2.MouseHover
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF2_MouseLeave(sender As Object, e As EventArgs) Handles btnF2.MouseLeave
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF3_MouseHover(sender As Object, e As EventArgs) Handles btnF3.MouseHover
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF3_MouseLeave(sender As Object, e As EventArgs) Handles btnF3.MouseLeave
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF4_MouseHover(sender As Object, e As EventArgs) Handles btnF4.MouseHover
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF4_MouseLeave(sender As Object, e As EventArgs) Handles btnF4.MouseLeave
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF5_MouseHover(sender As Object, e As EventArgs) Handles btnF5.MouseHover
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF5_MouseLeave(sender As Object, e As EventArgs) Handles btnF5.MouseLeave
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF6_MouseHover(sender As Object, e As EventArgs) Handles btnF6.MouseHover
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF6_MouseLeave(sender As Object, e As EventArgs) Handles btnF6.MouseLeave
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF7_MouseHover(sender As Object, e As EventArgs) Handles btnF7.MouseHover
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF7_MouseLeave(sender As Object, e As EventArgs) Handles btnF7.MouseLeave
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF8_MouseHover(sender As Object, e As EventArgs) Handles btnF8.MouseHover
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF8_MouseLeave(sender As Object, e As EventArgs) Handles btnF8.MouseLeave
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF9_MouseHover(sender As Object, e As EventArgs) Handles btnF9.MouseHover
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF9_MouseLeave(sender As Object, e As EventArgs) Handles btnF9.MouseLeave
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportTextFile_MouseHover(sender As Object, e As EventArgs) Handles btnImportTextFile.MouseHover
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.Image


    End Sub

    Private Sub btnImportTextFile_MouseLeave(sender As Object, e As EventArgs) Handles btnImportTextFile.MouseLeave
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOk_MouseHover(sender As Object, e As EventArgs) Handles btnOk.MouseHover
        btnOk.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOk_MouseLeave(sender As Object, e As EventArgs) Handles btnOk.MouseLeave
        btnOk.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

    End Sub

    Private Sub btnOkDeductor_MouseHover(sender As Object, e As EventArgs) Handles btnOkDeductor.MouseHover
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image


    End Sub

    Private Sub btnOkDeductor_MouseLeave(sender As Object, e As EventArgs) Handles btnOkDeductor.MouseLeave
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage


    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnVerifyChallan_MouseHover(sender As Object, e As EventArgs) Handles btnVerifyChallan.MouseHover
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnVerifyChallan_MouseLeave(sender As Object, e As EventArgs) Handles btnVerifyChallan.MouseLeave
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Checks whether the period boxes still hold the standard dates of the selected quarter. A
    ''' standard period loads with False and any edited period loads with True. Nothing is loaded
    ''' while blnFormLoad is True.
    ''' </summary>
    Private Sub cboPANFlag_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPANFlag.SelectedIndexChanged
        Dim blnAddAmended As Boolean
        If blnFormLoad = True Then
            Exit Sub
        End If
        ' Index 0 is the whole financial year and indexes 1 to 4 are its quarters. The first four
        ' characters of lblFY give the April-to-December year and the last four give the
        ' January-to-March year. With lblFY "2023-2024" and index 4, the dates must be 01/01/2024
        ' and 31/03/2024 to give False. Any other index leaves blnAddAmended at its default of
        ' False.
        Select Case (cboQuarter.SelectedIndex)
            Case 0
                If mskPeriodFrom.Text = "01/04/" + Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" + Strings.Right(lblFY.Text, 4) Then
                    blnAddAmended = False
                Else
                    blnAddAmended = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" + Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" + Strings.Left(lblFY.Text, 4) Then
                    blnAddAmended = False
                Else
                    blnAddAmended = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" + Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" + Strings.Left(lblFY.Text, 4) Then
                    blnAddAmended = False
                Else
                    blnAddAmended = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" + Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" + Strings.Left(lblFY.Text, 4) Then
                    blnAddAmended = False
                Else
                    blnAddAmended = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" + Strings.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" + Strings.Right(lblFY.Text, 4) Then
                    blnAddAmended = False
                Else
                    blnAddAmended = True
                End If
        End Select
        LoadAllTransaction(blnAddAmended)

    End Sub


    ''' <summary>
    ''' Resets the challan link of the chosen grid rows by setting TagedChallanID to 0 and
    ''' ChallanStatus to 'NotPrepared' in the tax-year table, then reloads the grid.
    ''' </summary>
    Private Sub ClearChallanStatusForSelectedTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearChallanStatusForSelectedTransactionToolStripMenuItem.Click
        Dim strSQL As String
        Dim strSelRowID As String
        Dim strSelRowSrl As String

        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim rowv As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        ' When GetIntersectedFilteredInRows returns Nothing, every non-empty row is scanned.
        ' Otherwise only the filtered-in row indexes are scanned, so selected rows outside the
        ' filter are skipped. The CType call requires the sheet's RowFilter to be a
        ' DefaultRowFilter.
        Dim intSelInRows() As Integer = CType(rowv, DefaultRowFilter).GetIntersectedFilteredInRows()
        If MsgBox("Do you want to Clear the Challan Status for the Selected Records. This may create the Balance amount in the Challan to which it relates.", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If cboReturnType.Text = "Revised" Then
                MsgBox("In case of Revised Return Challan status will be change only for the Newly Added Records only", MsgBoxStyle.Information)
            End If
            strSelRowID = ""
            strSelRowSrl = ""
            ' With no block or cell selected, the handler ends after the prompt without updating
            ' or reloading anything.
            If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If intSelInRows Is Nothing Then
                    For rowIndex As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(rowIndex) Then
                            ' For a Revised return only rows whose column 1 reads "Add" are
                            ' collected, while other return types take every selected row. Column
                            ' 0 supplies the row ID.
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(rowIndex, 1).Text = "Add" Then
                                    If strSelRowSrl = "" Then
                                        ' IDs are joined with ", ", so rows with IDs 12 and 15
                                        ' give "12, 15" and the statement ends with Where ID
                                        ' IN(12, 15). The values go in unquoted, so column 0 must
                                        ' hold numeric IDs.
                                        strSelRowSrl = sprTransDetails_Sheet1.Cells(rowIndex, 0).Text
                                    Else
                                        strSelRowSrl = strSelRowSrl + ", " + sprTransDetails_Sheet1.Cells(rowIndex, 0).Text
                                    End If
                                End If

                            Else
                                If strSelRowSrl = "" Then
                                    strSelRowSrl = sprTransDetails_Sheet1.Cells(rowIndex, 0).Text
                                Else
                                    strSelRowSrl = strSelRowSrl + ", " + sprTransDetails_Sheet1.Cells(rowIndex, 0).Text
                                End If

                            End If
                        End If
                    Next
                Else
                    For rowIndex As Integer = 0 To intSelInRows.Length - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intSelInRows(rowIndex)) Then
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(intSelInRows(rowIndex), 1).Text = "Add" Then
                                    If strSelRowSrl = "" Then
                                        strSelRowSrl = sprTransDetails_Sheet1.Cells(intSelInRows(rowIndex), 0).Text
                                    Else
                                        strSelRowSrl = strSelRowSrl + ", " + sprTransDetails_Sheet1.Cells(intSelInRows(rowIndex), 0).Text
                                    End If
                                End If
                            Else
                                If strSelRowSrl = "" Then
                                    strSelRowSrl = sprTransDetails_Sheet1.Cells(intSelInRows(rowIndex), 0).Text
                                Else
                                    strSelRowSrl = strSelRowSrl + ", " + sprTransDetails_Sheet1.Cells(intSelInRows(rowIndex), 0).Text
                                End If
                            End If
                        End If
                    Next
                End If
                ' When no row qualified, such as a Revised selection with no "Add" rows, no update
                ' runs, but the grid is still reloaded and the success message still shows.
                If strSelRowSrl <> "" Then
                    If strSelRowSrl <> "" Then
                        If blnIsMySql = False Then
                            strSQL = "Update " & "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "] Set " & "TagedChallanID=0 , " & "ChallanStatus='NotPrepared' " & "Where ID IN(" & strSelRowSrl & ")"
                        Else
                            strSQL = "Update " & "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "` Set " & "TagedChallanID=0 , " & "ChallanStatus='NotPrepared' " & "Where ID IN(" & strSelRowSrl & ")"
                        End If
                        Call RunSql(strSQL)
                    End If
                End If
                Call LoadAllTransaction(False)
                MsgBox("Challan Status Updated for the selected records.")
            End If
        End If
    End Sub

    Private Sub btnF11_Click(sender As Object, e As EventArgs) Handles btnF11.Click

    End Sub

    ''' <summary>
    ''' A forward advance past the last cell adds one row to the challan sheet so entry can
    ''' continue. A backward advance changes nothing.
    ''' </summary>
    Private Sub sprChallan_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprChallan.Advance
        If e.AdvanceNext Then
            sprChallan_Sheet1.RowCount += 1
        End If

    End Sub

    Private Sub PreviewPrintTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
        ' The title joins the deductor name, financial year, quarter and return type so the
        ' printout shows which return it came from. The challan grid below uses the same title
        ' pattern.
        PrintSpreadSheet(sprTransDetails, "TDS Transaction - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "TaxPro e-TDS")

    End Sub

    Private Sub PreviewPrintTableToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem1.Click
        PrintSpreadSheet(sprChallan, "Challan Details - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "TaxPro e-TDS")

    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ' Each export item passes a whole grid control to the shared ExportSpreadsheetToExcel
        ' routine: this one passes the transactions grid and the next passes the challan grid.
        ExportSpreadsheetToExcel(sprTransDetails)

    End Sub

    Private Sub ExportToExcelToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem1.Click
        ExportSpreadsheetToExcel(sprChallan)


    End Sub

    Private Sub txtPRMobileNo_TextChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub DownloadChallanFileExternallyWithIEToolStripMenuItem_Click(sender As Object, e As EventArgs)
        DownLoadCINFileIE()


    End Sub


End Class
