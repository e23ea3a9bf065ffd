' Handles a tax form's field events: each text box selects its contents on focus, derived totals
' recompute as inputs change, and buttons save, print through a Crystal report, or close. Totals
' cascade through TextChanged handlers: a grid column sum sets txt4aTotal or txt4bTotal, which
' with txtIncomeAPO sets txtTotalABC, which is copied into txtIncomePG, which feeds
' txtAggregateTotal. On the tax side, net income tax minus relief sets txtNetPayableAmt, and that
' minus tax paid sets txtBalancePayable. Choosing an assessment year clears the form and reloads
' the main record, share incomes and profit-and-gain rows. Saving runs the matching three saves in
' the same order.
Imports CrystalDecisions.Shared

Partial Public Class frmForm28A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reset to False at the start of each save click and read after the three save calls; a True
    ''' value at that point suppresses the success message.
    ''' </summary>
    Private blnSaveFailed As Boolean

    ''' <summary>
    ''' Every GotFocus and Enter handler in this class selects the whole text, so typing into a
    ''' field replaces its value instead of appending to it.
    ''' </summary>
    Private Sub txtReason_GotFocus(sender As Object, e As System.EventArgs) Handles txtReason.GotFocus
        txtReason.SelectAll()
    End Sub

    Private Sub txtRelevantAY_GotFocus(sender As Object, e As System.EventArgs) Handles txtRelevantAY.GotFocus
        txtRelevantAY.SelectAll()
    End Sub

    Private Sub txtIncomeSalary_GotFocus(sender As Object, e As System.EventArgs) Handles txtIncomeSalary.GotFocus
        txtIncomeSalary.SelectAll()
    End Sub

    Private Sub txtIncomeCG_GotFocus(sender As Object, e As System.EventArgs) Handles txtIncomeCG.GotFocus
        txtIncomeCG.SelectAll()
    End Sub

    Private Sub txtIncomeHP_GotFocus(sender As Object, e As System.EventArgs) Handles txtIncomeHP.GotFocus
        txtIncomeHP.SelectAll()
    End Sub

    Private Sub txtIncomePG_GotFocus(sender As Object, e As System.EventArgs) Handles txtIncomePG.GotFocus
        txtIncomePG.SelectAll()
    End Sub

    Private Sub txtIncomeAPO_GotFocus(sender As Object, e As System.EventArgs) Handles txtIncomeAPO.GotFocus
        txtIncomeAPO.SelectAll()
    End Sub

    Private Sub txtTotalABC_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalABC.GotFocus
        txtTotalABC.SelectAll()
    End Sub

    Private Sub txtDividend_GotFocus(sender As Object, e As System.EventArgs) Handles txtDividend.GotFocus
        txtDividend.SelectAll()
    End Sub

    Private Sub txtInterest_GotFocus(sender As Object, e As System.EventArgs) Handles txtInterest.GotFocus
        txtInterest.SelectAll()
    End Sub

    Private Sub txtOtherIncome_GotFocus(sender As Object, e As System.EventArgs) Handles txtOtherIncome.GotFocus
        txtOtherIncome.SelectAll()
    End Sub

    Private Sub txtTotalOtherIncome_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalOtherIncome.GotFocus
        txtTotalOtherIncome.SelectAll()
    End Sub

    Private Sub txtAggregateTotal_GotFocus(sender As Object, e As System.EventArgs) Handles txtAggregateTotal.GotFocus
        txtAggregateTotal.SelectAll()
    End Sub

    Private Sub txtCarriedFwdLoss_GotFocus(sender As Object, e As System.EventArgs) Handles txtCarriedFwdLoss.GotFocus
        txtCarriedFwdLoss.SelectAll()
    End Sub

    Private Sub txtDedChapVIA_GotFocus(sender As Object, e As System.EventArgs) Handles txtDedChapVIA.GotFocus
        txtDedChapVIA.SelectAll()
    End Sub

    Private Sub txtAdvanceTax_GotFocus(sender As Object, e As System.EventArgs) Handles txtAdvanceTax.GotFocus
        txtAdvanceTax.SelectAll()
    End Sub

    Private Sub txtAgricultureIncome_GotFocus(sender As Object, e As System.EventArgs) Handles txtAgricultureIncome.GotFocus
        txtAgricultureIncome.SelectAll()
    End Sub

    Private Sub txtGrossIncome_GotFocus(sender As Object, e As System.EventArgs) Handles txtGrossIncome.GotFocus
        txtGrossIncome.SelectAll()
    End Sub

    Private Sub txtShareFrAOP_GotFocus(sender As Object, e As System.EventArgs) Handles txtShareFrAOP.GotFocus
        txtShareFrAOP.SelectAll()
    End Sub

    Private Sub txtShareFrFirm_GotFocus(sender As Object, e As System.EventArgs) Handles txtShareFrFirm.GotFocus
        txtShareFrFirm.SelectAll()
    End Sub

    Private Sub txtInterestOnSecurity_GotFocus(sender As Object, e As System.EventArgs) Handles txtInterestOnSecurity.GotFocus
        txtInterestOnSecurity.SelectAll()
    End Sub

    Private Sub txtOtherItems_GotFocus(sender As Object, e As System.EventArgs) Handles txtOtherItems.GotFocus
        txtOtherItems.SelectAll()
    End Sub

    Private Sub txtTotalAmt_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalAmt.GotFocus
        txtTotalAmt.SelectAll()
    End Sub

    Private Sub txtExcess_GotFocus(sender As Object, e As System.EventArgs) Handles txtExcess.GotFocus
        txtExcess.SelectAll()
    End Sub

    Private Sub txtTaxUS192_GotFocus(sender As Object, e As System.EventArgs) Handles txtTaxUS192.GotFocus
        txtTaxUS192.SelectAll()
    End Sub

    Private Sub txtNetIncometax_GotFocus(sender As Object, e As System.EventArgs) Handles txtNetIncometax.GotFocus
        txtNetIncometax.SelectAll()
    End Sub

    Private Sub txtIncomeReliefAmt_GotFocus(sender As Object, e As System.EventArgs) Handles txtIncomeReliefAmt.GotFocus
        txtIncomeReliefAmt.SelectAll()
    End Sub

    Private Sub txtNetPayableAmt_GotFocus(sender As Object, e As System.EventArgs) Handles txtNetPayableAmt.GotFocus
        txtNetPayableAmt.SelectAll()
    End Sub

    Private Sub txtBalancePayable_GotFocus(sender As Object, e As System.EventArgs) Handles txtBalancePayable.GotFocus
        txtBalancePayable.SelectAll()
    End Sub

    Private Sub txtTaxPaid_GotFocus(sender As Object, e As System.EventArgs) Handles txtTaxPaid.GotFocus
        txtTaxPaid.SelectAll()
    End Sub

    Private Sub txtPlace_GotFocus(sender As Object, e As System.EventArgs) Handles txtPlace.GotFocus
        txtPlace.SelectAll()
    End Sub

    Private Sub txtDate_GotFocus(sender As Object, e As System.EventArgs) Handles txtDate.GotFocus
        txtDate.SelectAll()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click
        ' The saves run in order: main record, share incomes, then profit-and-gain rows. Each shows
        ' its own error box and sets blnSaveFailed, so the success message appears only when none
        ' failed.
        On Error GoTo L1
        ' The button is disabled while the saves run so a second click can't start another save,
        ' and it is re-enabled both on the normal path and in the error handler.
        btnSave.Enabled = False
        ' Cleared here so a failure from an earlier click can't hide the success message for this
        ' one.
        blnSaveFailed = False
        SaveForm28A()
        SaveForm28AShareIncome()
        SaveForm28APG()
        btnSave.Enabled = True

        If Not blnSaveFailed Then MsgBox("Data Saved Successfully")
L0:
        Exit Sub
' A raised error jumps here and skips the remaining saves and the success message; Resume L0
' clears the error and leaves the handler.
L1:
        btnSave.Enabled = True
        MsgBox("Error at frmForm28A : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1

        Dim pageMargin As PageMargins
        ' Printing is refused only when blnETDSStandard is False, the license type is LIC_VERSION
        ' and the product is ETDS_STANDARD; every other product falls through the empty Case Else
        ' and prints.
        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then
            Select Case TaxPro_TDS.LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
                Case Else
            End Select
        End If

        ' Margins are stored only after the user has edited txtLeft or txtTop, because only their
        ' TextChanged handlers set blnMarginChange.
        If (blnMarginChange = True) Then
            AddUpdateMargin("Form28A", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ' A new ReportDocument is created on each print, and the report file is loaded from the
        ' Reports folder under the application's startup path.
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form28A.rpt", OpenReportMethod.OpenReportByDefault)

        ' Populate28A runs after the report file is loaded and before the paper size, margins and
        ' viewer form are set up.
        Populate28A()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        ' Crystal page margins are in twips, and 56.7 is roughly the number of twips in a
        ' millimetre (1440 per inch divided by 25.4). For example, "10" in txtLeft gives a left
        ' margin of 567. Text that Val can't read as a number gives a margin of 0.
        pageMargin.leftMargin = Val(txtLeft.Text) * 56.7
        pageMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(pageMargin)

        My.Forms.frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm28A : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Each hover handler shows frmAssesseeIndex.btnImage.Image on the button, and the matching
    ''' MouseLeave handler restores that control's BackgroundImage.
    ''' </summary>
    Private Sub btnSave_MouseHover(sender As Object, e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub PreviewPrintSheetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreviewPrintSheetToolStripMenuItem.Click
        ' This menu item prints the profit-and-gains grid; the item with the suffix 1 prints the
        ' firm-share grid.
        TaxPro_TDS.PrintSpreadSheet(sprProfitGains, "", "TaxPro e-TDS")
    End Sub

    Private Sub PreviewPrintSheetToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles PreviewPrintSheetToolStripMenuItem1.Click
        TaxPro_TDS.PrintSpreadSheet(sprFirmShare, "", "TaxPro e-TDS")
    End Sub

    ''' <summary>
    ''' The item with the suffix 1 removes the active row of the firm-share grid, and the item
    ''' without it removes the active row of the profit-and-gains grid. Both error messages carry
    ''' the same method name. Only one row is removed, and only after the user answers Yes.
    ''' </summary>
    Private Sub DeleteSelectedRowToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles DeleteSelectedRowToolStripMenuItem1.Click
        On Error GoTo L1
        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            sprFirmShare_Sheet1.RemoveRows(sprFirmShare_Sheet1.ActiveRowIndex, 1)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm28A : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub DeleteSelectedRowToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DeleteSelectedRowToolStripMenuItem.Click
        On Error GoTo L1

        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            sprProfitGains_Sheet1.RemoveRows(sprProfitGains_Sheet1.ActiveRowIndex, 1)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm28A : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' When the user advances forward past the end of the grid, one blank row is appended, so the
    ''' sheet grows a row at a time as entries are made.
    ''' </summary>
    Private Sub sprProfitGains_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprProfitGains.Advance
        If e.AdvanceNext Then
            sprProfitGains_Sheet1.RowCount = sprProfitGains_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text only when that cell is selected and not
    ''' locked, so locked cells keep their values. And is not short-circuiting, so both conditions
    ''' are always evaluated.
    ''' </summary>
    Private Sub sprProfitGains_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprProfitGains.KeyDown
        Dim lRow As Integer = sprProfitGains_Sheet1.ActiveRowIndex
        Dim lCol As Integer = sprProfitGains_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprProfitGains_Sheet1.IsSelected(lRow, lCol) And sprProfitGains_Sheet1.Cells(lRow, lCol).Locked = False Then
                sprProfitGains_Sheet1.Cells(lRow, lCol).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same row-growing rule as the profit-and-gains grid, applied to the firm-share sheet.
    ''' </summary>
    Private Sub sprFirmShare_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprFirmShare.Advance
        If e.AdvanceNext Then
            sprFirmShare_Sheet1.RowCount = sprFirmShare_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Same clearing rule as the profit-and-gains grid: Delete or Escape resets only a selected,
    ''' unlocked cell.
    ''' </summary>
    Private Sub sprFirmShare_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprFirmShare.KeyDown
        Dim lRow As Integer = sprFirmShare_Sheet1.ActiveRowIndex
        Dim lCol As Integer = sprFirmShare_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprFirmShare_Sheet1.IsSelected(lRow, lCol) And sprFirmShare_Sheet1.Cells(lRow, lCol).Locked = False Then
                sprFirmShare_Sheet1.Cells(lRow, lCol).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the flag that btnPrint_Click checks before storing margins; txtTop does the same below.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As Object, e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(sender As Object, e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Other income is the sum of dividend, interest and other income, with Val reading blank or
    ''' non-numeric text as 0. For example, "500", "" and "250" give 750. Writing
    ''' txtTotalOtherIncome fires its own TextChanged, which recomputes the aggregate total.
    ''' </summary>
    Private Sub txtDividend_TextChanged(sender As Object, e As System.EventArgs) Handles txtDividend.TextChanged
        txtTotalOtherIncome.Text = Val(txtDividend.Text) + Val(txtInterest.Text) + Val(txtOtherIncome.Text)
    End Sub

    Private Sub txtInterest_TextChanged(sender As Object, e As System.EventArgs) Handles txtInterest.TextChanged
        txtTotalOtherIncome.Text = Val(txtDividend.Text) + Val(txtInterest.Text) + Val(txtOtherIncome.Text)
    End Sub

    Private Sub txtOtherIncome_TextChanged(sender As Object, e As System.EventArgs) Handles txtOtherIncome.TextChanged
        txtTotalOtherIncome.Text = Val(txtDividend.Text) + Val(txtInterest.Text) + Val(txtOtherIncome.Text)
    End Sub

    Private Sub sprProfitGains_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprProfitGains.CellClick

    End Sub

    ''' <summary>
    ''' Only edits in column 2 trigger a recount. The total is blanked first so the running sum
    ''' starts from Val("") = 0, then column 2 is summed over rows 0 to NonEmptyRowCount - 1. For
    ''' example, cells of 1000 and 2500 give 3500. Each assignment fires txt4aTotal's TextChanged,
    ''' so the cascade to txtTotalABC, txtIncomePG and the aggregate runs on every step and the last
    ''' one leaves the final value.
    ''' </summary>
    Private Sub sprProfitGains_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprProfitGains_Sheet1.CellChanged
        Dim lRow As Integer
        If e.Column = 2 Then
            txt4aTotal.Text = ""
            For lRow = 0 To sprProfitGains_Sheet1.NonEmptyRowCount - 1
                txt4aTotal.Text = Val(txt4aTotal.Text) + Val(sprProfitGains_Sheet1.Cells(lRow, 2).Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same recount as the profit-and-gains grid, but for column 3 of the firm-share sheet, and the
    ''' result goes into txt4bTotal.
    ''' </summary>
    Private Sub sprFirmShare_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprFirmShare_Sheet1.CellChanged
        Dim lRow As Integer
        If e.Column = 3 Then
            txt4bTotal.Text = ""
            For lRow = 0 To sprFirmShare_Sheet1.NonEmptyRowCount - 1
                txt4bTotal.Text = Val(txt4bTotal.Text) + Val(sprFirmShare_Sheet1.Cells(lRow, 3).Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The aggregate is salary + capital gains + house property + profit-and-gain income + total
    ''' other income. All five TextChanged handlers below use this same formula, so a change to any
    ''' one part refreshes it.
    ''' </summary>
    Private Sub txtIncomeSalary_TextChanged(sender As Object, e As System.EventArgs) Handles txtIncomeSalary.TextChanged
        txtAggregateTotal.Text = Val(txtIncomeSalary.Text) + Val(txtIncomeCG.Text) + Val(txtIncomeHP.Text) + Val(txtIncomePG.Text) + Val(txtTotalOtherIncome.Text)
    End Sub

    Private Sub txtIncomeCG_TextChanged(sender As Object, e As System.EventArgs) Handles txtIncomeCG.TextChanged
        txtAggregateTotal.Text = Val(txtIncomeSalary.Text) + Val(txtIncomeCG.Text) + Val(txtIncomeHP.Text) + Val(txtIncomePG.Text) + Val(txtTotalOtherIncome.Text)
    End Sub

    Private Sub txtIncomeHP_TextChanged(sender As Object, e As System.EventArgs) Handles txtIncomeHP.TextChanged
        txtAggregateTotal.Text = Val(txtIncomeSalary.Text) + Val(txtIncomeCG.Text) + Val(txtIncomeHP.Text) + Val(txtIncomePG.Text) + Val(txtTotalOtherIncome.Text)
    End Sub

    Private Sub txtIncomePG_TextChanged(sender As Object, e As System.EventArgs) Handles txtIncomePG.TextChanged
        txtAggregateTotal.Text = Val(txtIncomeSalary.Text) + Val(txtIncomeCG.Text) + Val(txtIncomeHP.Text) + Val(txtIncomePG.Text) + Val(txtTotalOtherIncome.Text)
    End Sub

    Private Sub txtTotalOtherIncome_TextChanged(sender As Object, e As System.EventArgs) Handles txtTotalOtherIncome.TextChanged
        txtAggregateTotal.Text = Val(txtIncomeSalary.Text) + Val(txtIncomeCG.Text) + Val(txtIncomeHP.Text) + Val(txtIncomePG.Text) + Val(txtTotalOtherIncome.Text)
    End Sub

    ''' <summary>
    ''' Selects the whole text on entry, like the GotFocus handlers above.
    ''' </summary>
    Private Sub txt4aTotal_Enter(sender As Object, e As System.EventArgs) Handles txt4aTotal.Enter
        txt4aTotal.SelectAll()
    End Sub

    ''' <summary>
    ''' txtTotalABC = txt4aTotal + txt4bTotal + txtIncomeAPO. For example, 3500, 1200 and 300 give
    ''' 5000. The same formula is repeated in the two handlers that follow.
    ''' </summary>
    Private Sub txt4aTotal_TextChanged(sender As Object, e As System.EventArgs) Handles txt4aTotal.TextChanged
        txtTotalABC.Text = Val(txt4aTotal.Text) + Val(txt4bTotal.Text) + Val(txtIncomeAPO.Text)
    End Sub

    Private Sub txt4bTotal_Enter(sender As Object, e As System.EventArgs) Handles txt4bTotal.Enter
        txt4bTotal.SelectAll()
    End Sub

    Private Sub txt4bTotal_TextChanged(sender As Object, e As System.EventArgs) Handles txt4bTotal.TextChanged
        txtTotalABC.Text = Val(txt4aTotal.Text) + Val(txt4bTotal.Text) + Val(txtIncomeAPO.Text)
    End Sub

    Private Sub txtIncomeAPO_TextChanged(sender As Object, e As System.EventArgs) Handles txtIncomeAPO.TextChanged
        txtTotalABC.Text = Val(txt4aTotal.Text) + Val(txt4bTotal.Text) + Val(txtIncomeAPO.Text)
    End Sub

    ''' <summary>
    ''' Copying the combined total into txtIncomePG fires that field's TextChanged. This links the
    ''' grid totals to the aggregate income.
    ''' </summary>
    Private Sub txtTotalABC_TextChanged(sender As Object, e As System.EventArgs) Handles txtTotalABC.TextChanged
        txtIncomePG.Text = txtTotalABC.Text
    End Sub

    ''' <summary>
    ''' Net payable is net income tax minus relief. For example, 12000 - 2000 gives 10000. There is
    ''' no lower bound, so relief above the tax gives a negative value.
    ''' </summary>
    Private Sub txtNetIncometax_TextChanged(sender As Object, e As System.EventArgs) Handles txtNetIncometax.TextChanged
        txtNetPayableAmt.Text = Val(txtNetIncometax.Text) - Val(txtIncomeReliefAmt.Text)
    End Sub

    Private Sub txtIncomeReliefAmt_TextChanged(sender As Object, e As System.EventArgs) Handles txtIncomeReliefAmt.TextChanged
        txtNetPayableAmt.Text = Val(txtNetIncometax.Text) - Val(txtIncomeReliefAmt.Text)
    End Sub

    ''' <summary>
    ''' Balance is net payable minus tax paid. Continuing the example, 10000 - 4000 gives 6000.
    ''' Because setting txtNetPayableAmt fires this handler, a change to tax or relief also flows
    ''' through to the balance.
    ''' </summary>
    Private Sub txtNetPayableAmt_TextChanged(sender As Object, e As System.EventArgs) Handles txtNetPayableAmt.TextChanged
        txtBalancePayable.Text = Val(txtNetPayableAmt.Text) - Val(txtTaxPaid.Text)
    End Sub

    Private Sub txtTaxPaid_TextChanged(sender As Object, e As System.EventArgs) Handles txtTaxPaid.TextChanged
        txtBalancePayable.Text = Val(txtNetPayableAmt.Text) - Val(txtTaxPaid.Text)
    End Sub

    ''' <summary>
    ''' Copies the chosen year into the notice and respect year fields, clears the form, then loads
    ''' the three data sets in the same order the save button writes them. An error in one load
    ''' skips the loads after it.
    ''' </summary>
    Private Sub cboAssessmentYear_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboAssessmentYear.SelectedIndexChanged
        On Error GoTo L1
        txtNoticeAY.Text = cboAssessmentYear.Text
        txtRespectAY.Text = cboAssessmentYear.Text
        ClearForm()
        LoadForm28A()
        LoadForm28AShareIncome()
        LoadForm28APG()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm28A : cboAssessmentYear_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub sprFirmShare_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprFirmShare.CellClick

    End Sub

End Class
