' Holds the database, help, hover and grid-menu handlers of the non-resident TDS transaction form.
' UpdatePANFlag rewrites the PANFlag column of the per-year transaction table for the current
' assessee, quarter and return type. It splits those rows by a caret-separated list of invalid
' PANs. The PAN-flag change and the challan-status clear end by calling LoadAllTransaction, so the
' transaction grid is refilled after those paths run. Other menu items hand a grid to shared print
' and export helpers. The hover handlers all read their two images from one button on
' frmAssesseeIndex, so that control sets the look of every button here.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports System.Drawing.Printing
Imports Newtonsoft.Json.Linq
Imports RestSharp

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets PANFlag to 'Y' on eligible rows whose PAN is not in strInvalidPANList, and to 'N' on
    ''' eligible rows whose PAN is in it. The list is caret-separated and is turned into a quoted
    ''' SQL list, so "AAAPA1234A^BBBPB5678B" becomes 'AAAPA1234A','BBBPB5678B'. With an empty list
    ''' the IN clause is (''), so every eligible row gets 'Y' and none gets 'N'.
    ''' </summary>
    Private Sub UpdatePANFlag(strInvalidPANList As String)
        Dim strSql As String
        Dim strTableName As String
        Dim strPANList As String = strInvalidPANList
        ' Backslashes are doubled only for MySQL, where they act as escapes in string literals.
        ' Single quotes are doubled for both servers, so a quote inside a PAN does not close the
        ' literal.
        If blnIsMySql = True Then strPANList = strPANList.Replace("\", "\\")
        strPANList = strPANList.Replace("'", "''")

        ' The table name ends with the financial-year label. It is quoted with brackets when
        ' blnIsMySql is False and with backticks for MySQL, and both updates below use it.
        If blnIsMySql = False Then
            strTableName = "[TDS_NonResidentTDSTransaction_" + lblFY.Text & "]"
        Else
            strTableName = "`TDS_NonResidentTDSTransaction_" + lblFY.Text & "`"
        End If
        CheckNonResidentTDSTable("")
        ' Original returns update every row of the assessee, quarter and return type. Other return
        ' types touch only rows whose UpdationMode is Add, PanUpdate or Update. Rows whose PAN is
        ' blank or one of the listed placeholder values are always excluded, so their flag is left
        ' as it was.
        If cboReturnType.Text = "Original" Then
            strSql = "Update " + strTableName + " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' " & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN( '" & strPANList.Replace("^", "','") & "') " & " "

        Else
            strSql = "Update " + strTableName + " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' And UpdationMode IN ('Add','PanUpdate','Update')" & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN('" & strPANList.Replace("^", "','") & "') " & " "
        End If
        ' The connection is checked once, before the first statement, and the second RunSql
        ' follows without another check.
        CheckDatabaseConnection()
        Connect.RunSql(strSql)

        ' This update uses the same filters with IN instead of NOT IN. The two statements
        ' therefore touch disjoint rows, and each eligible row with a non-null PAN ends with one
        ' flag, whichever statement runs first.
        If cboReturnType.Text = "Original" Then
            strSql = "Update " + strTableName + " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' " & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN IN( '" & strPANList.Replace("^", "','") & "') " & " "

        Else
            strSql = "Update " + strTableName + " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' And UpdationMode IN ('Add','PanUpdate','Update')" & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN IN('" & strPANList.Replace("^", "','") & "') " & " "
        End If
        Connect.RunSql(strSql)
    End Sub
#Region "  HELP CODE"

    ''' <summary>
    ''' Hiding keeps the panel's location and size, and btnHelp_Click sets both again on the next
    ''' show.
    ''' </summary>
    Private Sub btnCloseHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseHelp.Click
        grpHelp.Visible = False
    End Sub

    ''' <summary>
    ''' Places the help panel at a fixed point with a fixed size of 624 by 550. BringToFront keeps
    ''' it above any sibling controls it overlaps.
    ''' </summary>
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs)
        grpHelp.Location = New System.Drawing.Point(462, 46)
        grpHelp.Size = New System.Drawing.Point(624, 550)
        grpHelp.Visible = True
        grpHelp.BringToFront()
    End Sub
#End Region

    'btn Image Hover and Leave 
#Region "btn Image Hover and Leave "
    ''' <summary>
    ''' Every hover handler in this region sets the button background to
    ''' frmAssesseeIndex.btnImage.Image, and every leave handler restores
    ''' frmAssesseeIndex.btnImage.BackgroundImage. A new button needs the same pair of handlers to
    ''' share this look.
    ''' </summary>
    Private Sub btnCancel_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnCancel.MouseHover
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancel_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnCancel.MouseLeave
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnCancelDeductor_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnCancelDeductor.MouseHover
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancelDeductor_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnCancelDeductor.MouseLeave
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnCloseHelp_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnCloseHelp.MouseHover
        btnCloseHelp.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCloseHelp_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnCloseHelp.MouseLeave
        btnCloseHelp.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDownloadChallan_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnDownloadChallan.MouseHover
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDownloadChallan_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnDownloadChallan.MouseLeave
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF1_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF1.MouseHover
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF1_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF1.MouseLeave
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnF10_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF10.MouseHover
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF10_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF10.MouseLeave
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnF11_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF11.MouseHover
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF11_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF11.MouseLeave
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnF12_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF12.MouseHover
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF12_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF12.MouseLeave
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF2_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF2.MouseHover
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF2_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF2.MouseLeave
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF3_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF3.MouseHover
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF3_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF3.MouseLeave
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnF4_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF4.MouseHover
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF4_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF4.MouseLeave
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF5_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF5.MouseHover
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF5_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF5.MouseLeave
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF6_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF6.MouseHover
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF6_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF6.MouseLeave
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF7_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF7.MouseHover
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF7_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF7.MouseLeave
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF8_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF8.MouseHover
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF8_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF8.MouseLeave
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF9_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF9.MouseHover
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF9_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF9.MouseLeave
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportTextFile_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnImportTextFile.MouseHover
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportTextFile_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnImportTextFile.MouseLeave
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOk_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnOk.MouseHover
        btnOk.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOk_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnOk.MouseLeave
        btnOk.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOkDeductor_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnOkDeductor.MouseHover
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOkDeductor_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnOkDeductor.MouseLeave
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnSave_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnVerifyChallan_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnVerifyChallan.MouseHover
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnVerifyChallan_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnVerifyChallan.MouseLeave
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

#End Region

    ''' <summary>
    ''' Reloads the transactions after the PAN flag choice changes. It passes whether the period
    ''' boxes differ from the standard dates of the selected quarter. Nothing runs while blnFormLoad
    ''' is True, so setting the combo during load does not trigger a reload.
    ''' </summary>
    Private Sub cboPANFlag_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPANFlag.SelectedIndexChanged
        If blnFormLoad = True Then
            Exit Sub
        End If

        Dim blnPeriodChanged As Boolean

        ' Index 0 is the whole year and 1 to 4 are the quarters. The first four characters of
        ' lblFY give the start year and the last four give the end year, which is used for the
        ' January–March quarter and the year end. If lblFY starts with 2024, index 2 expects
        ' exactly 01/07/2024 to 30/09/2024. Any other text, including another date format, counts
        ' as changed.
        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4) Then
                    blnPeriodChanged = False
                Else
                    blnPeriodChanged = True
                End If

            Case 1
                If mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4) Then
                    blnPeriodChanged = False
                Else
                    blnPeriodChanged = True
                End If

            Case 2
                If mskPeriodFrom.Text = "01/07/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Strings.Left(lblFY.Text, 4) Then
                    blnPeriodChanged = False
                Else
                    blnPeriodChanged = True
                End If

            Case 3
                If mskPeriodFrom.Text = "01/10/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Strings.Left(lblFY.Text, 4) Then
                    blnPeriodChanged = False
                Else
                    blnPeriodChanged = True
                End If

            Case 4
                If mskPeriodFrom.Text = "01/01/" & Strings.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4) Then
                    blnPeriodChanged = False
                Else
                    blnPeriodChanged = True
                End If
        End Select
        ' An index outside 0 to 4, such as -1 when no quarter is chosen, matches no case, so
        ' blnPeriodChanged keeps its default of False.
        LoadAllTransaction(blnPeriodChanged)
    End Sub

    ''' <summary>
    ''' Resets TagedChallanID to 0 and ChallanStatus to NotPrepared for the selected transaction
    ''' rows, then reloads the grid.
    ''' </summary>
    Private Sub ClearChallanStatusForSelectedTransactionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearChallanStatusForSelectedTransactionToolStripMenuItem.Click
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        Else
            Dim strSql As String
            Dim varHiddenRows() As Integer
            Dim rowfilter As FarPoint.Win.Spread.HideRowFilter
            rowfilter = CType(sprTransDetails_Sheet1.RowFilter, FarPoint.Win.Spread.HideRowFilter)
            ' The filter gives the sheet rows that currently pass it. When it returns Nothing,
            ' every non-empty row is scanned instead. Otherwise only these rows are checked, so
            ' selected rows the filter hides are not cleared.
            varHiddenRows = CType(rowfilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
            Dim pintRowNo As Integer
            ' The confirmation comes before anything is changed. Answering No leaves the table and
            ' grid untouched.
            If MsgBox("Do you want to Clear the Challan Status for the Selected Records. This may create the Balance amount in the Challan to which it relates.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                If cboReturnType.Text = "Revised" Then
                    MsgBox("In case of Revised Return Challan status will be change only for the Newly Added Records only", MsgBoxStyle.Information)
                End If

                Dim strTransactionIDList As String = ""
                Dim strTransactionIDList2 As String = ""

                ' The work runs only when something is selected. Without a selection nothing is
                ' updated, the grid is not reloaded and no message is shown.
                If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                    If varHiddenRows Is Nothing Then
                        For pintRowNo = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                            If sprTransDetails_Sheet1.IsAnyCellInRowSelected(pintRowNo) = True Then
                                ' For Revised returns, only rows whose column 1 reads "Add" are
                                ' collected; for other return types every selected row is. Column
                                ' 0 holds the ID, and IDs are joined with ", ", so rows with IDs
                                ' 12, 15 and 20 give "12, 15, 20" for the IN clause.
                                If cboReturnType.Text = "Revised" Then
                                    If sprTransDetails_Sheet1.Cells(pintRowNo, 1).Text = "Add" Then
                                        If strTransactionIDList2 = "" Then
                                            strTransactionIDList2 = sprTransDetails_Sheet1.Cells(pintRowNo, 0).Text
                                        Else
                                            strTransactionIDList2 = strTransactionIDList2 & ", " & sprTransDetails_Sheet1.Cells(pintRowNo, 0).Text
                                        End If
                                    End If
                                Else
                                    If strTransactionIDList2 = "" Then
                                        strTransactionIDList2 = sprTransDetails_Sheet1.Cells(pintRowNo, 0).Text
                                    Else
                                        strTransactionIDList2 = strTransactionIDList2 & ", " & sprTransDetails_Sheet1.Cells(pintRowNo, 0).Text
                                    End If
                                End If
                            End If
                        Next
                    Else
                        For pintRowNo = 0 To varHiddenRows.Length - 1
                            ' This is the same collection as above, but each sheet row is looked
                            ' up from the filtered-in list. The loop counter is a position in that
                            ' list, not a sheet row.
                            If sprTransDetails_Sheet1.IsAnyCellInRowSelected(varHiddenRows(pintRowNo)) = True Then
                                If cboReturnType.Text = "Revised" Then
                                    If sprTransDetails_Sheet1.Cells(varHiddenRows(pintRowNo), 1).Text = "Add" Then
                                        If strTransactionIDList2 = "" Then
                                            strTransactionIDList2 = sprTransDetails_Sheet1.Cells(varHiddenRows(pintRowNo), 0).Text
                                        Else
                                            strTransactionIDList2 = strTransactionIDList2 & ", " & sprTransDetails_Sheet1.Cells(varHiddenRows(pintRowNo), 0).Text
                                        End If
                                    End If
                                Else
                                    If strTransactionIDList2 = "" Then
                                        strTransactionIDList2 = sprTransDetails_Sheet1.Cells(varHiddenRows(pintRowNo), 0).Text
                                    Else
                                        strTransactionIDList2 = strTransactionIDList2 & ", " & sprTransDetails_Sheet1.Cells(varHiddenRows(pintRowNo), 0).Text
                                    End If
                                End If
                            End If
                        Next
                    End If

                    ' An IN clause with no collected IDs would be empty, so the update runs only
                    ' when at least one ID was found.
                    If strTransactionIDList2 <> "" Then
                        If strTransactionIDList2 <> "" Then
                            If blnIsMySql = False Then
                                ' The IDs go into the statement unquoted, so column 0 must hold
                                ' numeric text for the statement to parse.
                                strSql = "Update [TDS_NonResidentTDSTransaction_" & lblFY.Text & "] Set TagedChallanID=0 , ChallanStatus='NotPrepared' Where ID IN(" & strTransactionIDList2 & ")"
                            Else
                                strSql = "Update `TDS_NonResidentTDSTransaction_" & lblFY.Text & "` Set TagedChallanID=0 , ChallanStatus='NotPrepared' Where ID IN(" & strTransactionIDList2 & ")"

                            End If

                            Connect.RunSql(strSql)

                        End If
                    End If
                    ' The reload and the message follow any selection, even when no row qualified.
                    ' One example is a Revised return where no Add row was selected.
                    LoadAllTransaction(False)
                    MsgBox("Challan Status Updated for the selected records.")
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens Form 16A as an MDI child of the same parent, for the same assessee. The radio button
    ''' and quarter are set after Show, when the form's Load has already run, so Load does not
    ''' overwrite them. A blank quarter or "All" leaves the Form 16A quarter as it is.
    ''' </summary>
    Private Sub btnF11_Click(sender As System.Object, e As System.EventArgs) Handles btnF11.Click
        Dim frmForm16A As New frmForm16A
        frmForm16A.MdiParent = Me.MdiParent
        frmForm16A.lblAssesseeNo.Text = lnAssesseeNo
        frmForm16A.Show()
        frmForm16A.BringToFront()
        frmForm16A.radCorporateNonResidance.Checked = True
        If cboQuarter.Text <> "" And cboQuarter.Text <> "All" Then
            frmForm16A.cboQuarter.Text = cboQuarter.Text
        End If
    End Sub

    ''' <summary>
    ''' Each forward advance on the challan sheet adds one row, so entry can go on past the last
    ''' row. Moving backward adds nothing.
    ''' </summary>
    Private Sub sprChallan_Advance(sender As System.Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprChallan.Advance
        If e.AdvanceNext Then
            sprChallan_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' The print title joins the deductor name, financial year, quarter and return type as shown on
    ''' screen, so a blank quarter prints as an empty value.
    ''' </summary>
    Private Sub PreviewPrintTableToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
        PrintSpreadSheet(sprTransDetails, "TDS Transaction - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "GalreRen e-TDS")
    End Sub

    Private Sub PreviewPrintTableToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles PreviewPrintTableToolStripMenuItem1.Click
        PrintSpreadSheet(sprChallan, "Challan Details - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "GalreRen e-TDS")
    End Sub

    ''' <summary>
    ''' Exports the transaction grid, and the handler below does the same for the challan grid.
    ''' </summary>
    Private Sub ExportToExcelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ExportSpreadsheetToExcel(sprTransDetails)
    End Sub

    Private Sub ExportToExcelToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ExportToExcelToolStripMenuItem1.Click
        ExportSpreadsheetToExcel(sprChallan)
    End Sub

    Private Sub txtPRMobileNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPRMobileNo.TextChanged

    End Sub

    Private Sub DownloadChallanFileExternallyWithIEToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DownloadChallanFileExternallyWithIEToolStripMenuItem.Click
        DownLoadCINFileIE()
    End Sub

End Class
