' Event handlers that keep the form's computed boxes in step with what the user types. Each
' TextChanged handler rebuilds one total from its input boxes with Val, so a blank or non-numeric
' box counts as zero. Totals form chains, because writing a total fires that box's own TextChanged
' handler: the salary chain runs from txtTotal16Deduction to txtIncomeChargeableToSalary, and the
' deduction chain runs from the 80C gross boxes through their deductible boxes and
' txt80CCEDeductible to txtAgrDed. Enter handlers select a box's whole text, other handlers swap
' button images, show or hide the 12BA controls, and raise blnMarginChange.
Imports System.Data.OleDb
Imports System.Web

Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts back the BackgroundImage of frmAssesseeIndex.btnImage, the same image the save button
    ''' gets back when the pointer leaves it.
    ''' </summary>
    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Hover shows btnImage.Image and leaving shows btnImage.BackgroundImage, so the two handlers
    ''' must use those two properties as a pair.
    ''' </summary>
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub sprDeduction_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDeduction.CellClick

    End Sub

    ''' <summary>
    ''' Rebuilds the three Chapter VI-A "other" totals from the whole deduction sheet rather than
    ''' adding only the changed cell, so editing or clearing a row never leaves a stale sum.
    ''' </summary>
    Private Sub sprDeduction_Sheet1_CellChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprDeduction_Sheet1.CellChanged
        ' An index of -1 means the event is not about a single cell, so there is nothing to total.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Only an edit in column 4 starts a recompute; edits in columns 2 or 3 show up in the
        ' totals the next time any column 4 cell changes.
        If e.Column = 4 Then
            ' Blanking the boxes resets the running sums, since Val("") is 0 and the loop adds
            ' onto whatever text is there.
            txtOtherChapVIAGross.Text = ""
            txtOtherChapVIAQualifying.Text = ""
            txtOtherChapVIADeductible.Text = ""
            Dim a As Integer
            ' Every row up to NonEmptyRowCount is summed; an empty cell adds 0 through Val.
            For a = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
                ' Each step reads the box, adds one cell and writes the sum back as text; for
                ' column 2 values 50000 and 20000 the box shows 50000, then 70000.
                txtOtherChapVIAGross.Text = Val(txtOtherChapVIAGross.Text) + Val(sprDeduction_Sheet1.Cells(a, 2).Value)
                txtOtherChapVIAQualifying.Text = Val(txtOtherChapVIAQualifying.Text) + Val(sprDeduction_Sheet1.Cells(a, 3).Value)
                txtOtherChapVIADeductible.Text = Val(txtOtherChapVIADeductible.Text) + Val(sprDeduction_Sheet1.Cells(a, 4).Value)
            Next
        End If
    End Sub

    Private Sub txtLeft_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub

    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        ' Set on every change, including text assigned from code, so the flag records that the
        ' left margin was touched rather than that it differs from before.
        blnMarginChange = True
    End Sub

    Private Sub txtTop_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        ' Same flag as the left margin, so a change to either margin raises it.
        blnMarginChange = True
    End Sub

    Private Sub btnBrowse12BA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse12BA.Click
        On Error Resume Next
        Dim g As New FolderBrowserDialog
        ' Only a folder confirmed with OK replaces the path; Cancel keeps it.
        If g.ShowDialog() = DialogResult.OK Then
            txt12BAPath.Text = g.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Shows the 12BA labels, path box and browse button only while the box is ticked; hiding them
    ''' leaves txt12BAPath's text as it is.
    ''' </summary>
    Private Sub chkInclude12BA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInclude12BA.CheckedChanged
        If chkInclude12BA.Checked = True Then
            lbl12BA.Visible = True
            lbl12BA2.Visible = True
            txt12BAPath.Visible = True
            btnBrowse12BA.Visible = True
        Else
            lbl12BA.Visible = False
            lbl12BA2.Visible = False
            txt12BAPath.Visible = False
            btnBrowse12BA.Visible = False
        End If
    End Sub

    Private Sub txtStandardDeduction_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStandardDeduction.Enter
        txtStandardDeduction.SelectAll()
    End Sub

    ''' <summary>
    ''' Wired only to the standard deduction and professional tax boxes, yet it also adds
    ''' txtEntertainmentAllowance, whose current value is picked up only when one of those two boxes
    ''' changes. Example: 40000 + 2500 + 0 gives 42500. Writing the total fires the handler that
    ''' recomputes income chargeable under salaries.
    ''' </summary>
    Private Sub txtStandardDeduction_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStandardDeduction.TextChanged, txtProfTax.TextChanged
        txtTotal16Deduction.Text = Val(txtEntertainmentAllowance.Text) + Val(txtProfTax.Text) + Val(txtStandardDeduction.Text)
    End Sub

    Private Sub txtTravelConcession10Of5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTravelConcession10Of5.Enter
        txtTravelConcession10Of5.SelectAll()
    End Sub

    Private Sub txtCommutedPension10of10A_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCommutedPension10of10A.Enter
        txtCommutedPension10of10A.SelectAll()
    End Sub

    Private Sub txtGratuity10of10_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGratuity10of10.Enter
        txtGratuity10of10.SelectAll()
    End Sub

    Private Sub txtHRA10of13A_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHRA10of13A.Enter
        txtHRA10of13A.SelectAll()
    End Sub

    Private Sub txtLeaveEncashment10Of10AA_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeaveEncashment10Of10AA.Enter
        txtLeaveEncashment10Of10AA.SelectAll()
    End Sub

    Private Sub txtOtherSection10Exempt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherSection10Exempt.Enter
        txtOtherSection10Exempt.SelectAll()
    End Sub

    ''' <summary>
    ''' One handler serves all six section 10 boxes and always re-adds all six, so the order of
    ''' edits doesn't matter. Example: 20000 HRA + 15000 travel concession gives txtDeduction10 =
    ''' 35000.
    ''' </summary>
    Private Sub txtTravelConcession10Of5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTravelConcession10Of5.TextChanged, txtGratuity10of10.TextChanged, txtCommutedPension10of10A.TextChanged, txtLeaveEncashment10Of10AA.TextChanged, txtHRA10of13A.TextChanged, txtOtherSection10Exempt.TextChanged
        txtDeduction10.Text = Val(txtTravelConcession10Of5.Text) + Val(txtGratuity10of10.Text) + Val(txtCommutedPension10of10A.Text) + Val(txtLeaveEncashment10Of10AA.Text) + Val(txtHRA10of13A.Text) + Val(txtOtherSection10Exempt.Text)
    End Sub

    Private Sub sprSection10_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSection10.CellClick

    End Sub

    Private Sub txtCurrEmployerSalaryAfterUnderSec10Ded_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrEmployerSalaryAfterUnderSec10Ded.Enter
        txtCurrEmployerSalaryAfterUnderSec10Ded.SelectAll()
    End Sub

    Private Sub txtTaxablePreviousEmployer_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxablePreviousEmployer.Enter
        txtTaxablePreviousEmployer.SelectAll()
    End Sub

    ''' <summary>
    ''' The total is normally computed, but the user can overwrite it, and that entry then feeds
    ''' straight into income chargeable under salaries.
    ''' </summary>
    Private Sub txtTotal16Deduction_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotal16Deduction.Enter
        txtTotal16Deduction.SelectAll()
    End Sub

    ''' <summary>
    ''' Income chargeable is previous-employer income plus current-employer salary after section 10
    ''' minus the section 16 total. Example: 0 + 300000 - 42500 = 257500.
    ''' </summary>
    Private Sub txtTaxablePreviousEmployer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxablePreviousEmployer.TextChanged, txtTotal16Deduction.TextChanged, txtCurrEmployerSalaryAfterUnderSec10Ded.TextChanged
        txtIncomeChargeableToSalary.Text = Val(txtTaxablePreviousEmployer.Text) + Val(txtCurrEmployerSalaryAfterUnderSec10Ded.Text) - Val(txtTotal16Deduction.Text)
        ' The result is floored at zero, so when 50000 of deductions is set against 30000 of
        ' salary the box shows "0" rather than -20000.
        If Val(txtIncomeChargeableToSalary.Text) < 0 Then txtIncomeChargeableToSalary.Text = "0"
    End Sub

    Private Sub txtTotalHPIncome_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalHPIncome.Enter
        txtTotalHPIncome.SelectAll()
    End Sub

    Private Sub txtTotalOtherIncome_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalOtherIncome.Enter
        txtTotalOtherIncome.SelectAll()
    End Sub

    ''' <summary>
    ''' Adds house property income and other income; either box left blank counts as zero.
    ''' </summary>
    Private Sub txtTotalHPIncome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalOtherIncome.TextChanged, txtTotalHPIncome.TextChanged
        txtTotalOtherSourceIncome.Text = Val(txtTotalHPIncome.Text) + Val(txtTotalOtherIncome.Text)
    End Sub

    Private Sub txt80CCCGross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCCGross.Enter
        txt80CCCGross.SelectAll()
    End Sub

    Private Sub txt80CCD1Gross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCD1Gross.Enter
        txt80CCD1Gross.SelectAll()
    End Sub

    Private Sub txt80CGross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CGross.Enter
        txt80CGross.SelectAll()
    End Sub

    ''' <summary>
    ''' Fills each deductible box from the gross boxes under one 150000 limit that 80C, 80CCC and
    ''' 80CCD(1) share, in that order of priority. Each later section gets only what is left after
    ''' the earlier ones, floored at zero.
    ''' </summary>
    Private Sub txt80CGross_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCCGross.TextChanged, txt80CCD1Gross.TextChanged, txt80CGross.TextChanged
        ' The gross total is not capped, so it can exceed 150000 while the deductible total
        ' cannot.
        txt80CCEGross.Text = Val(txt80CGross.Text) + Val(txt80CCCGross.Text) + Val(txt80CCD1Gross.Text)
        ' The 80C deductible is the 80C gross, but no more than 150000.
        If Val(txt80CGross.Text) > 150000 Then
            txt80CDeductible.Text = 150000
        Else
            txt80CDeductible.Text = Val(txt80CGross.Text)
        End If
        ' 80CCC gets the room left under the limit after 80C. Example: 80C 120000 and 80CCC 20000
        ' total 140000, which is not over the limit, so 80CCC keeps 20000.
        If (Val(txt80CGross.Text) + Val(txt80CCCGross.Text)) > 150000 Then
            txt80CCCDeductible.Text = IIf(150000 - Val(txt80CGross.Text) < 0, 0, 150000 - Val(txt80CGross.Text))
        Else
            txt80CCCDeductible.Text = Val(txt80CCCGross.Text)
        End If
        ' Continuing that example with 80CCD(1) at 30000, the total is 170000, so 80CCD(1) gets
        ' 150000 - 120000 - 20000 = 10000 and the three deductibles add up to exactly 150000.
        If (Val(txt80CGross.Text) + Val(txt80CCCGross.Text) + Val(txt80CCD1Gross.Text)) > 150000 Then
            ' IIf evaluates both branches, but both are plain arithmetic here; the floor stops a
            ' negative deductible when 80C and 80CCC already exceed the limit.
            txt80CCD1Deductible.Text = IIf((150000 - Val(txt80CGross.Text) - Val(txt80CCCGross.Text) < 0), 0, (150000 - Val(txt80CGross.Text) - Val(txt80CCCGross.Text)))
        Else
            txt80CCD1Deductible.Text = Val(txt80CCD1Gross.Text)
        End If
        ' Each deductible assignment above fires the combined deductible handler, which already
        ' applies this cap; checking again after the last write keeps the shown total within
        ' 150000.
        If Val(txt80CCEDeductible.Text) > 150000 Then txt80CCEDeductible.Text = 150000
    End Sub

    Private Sub txt80CCCDeductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCCDeductible.Enter
        txt80CCCDeductible.SelectAll()
    End Sub

    Private Sub txt80CCD1Deductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCD1Deductible.Enter
        txt80CCD1Deductible.SelectAll()
    End Sub

    Private Sub txt80CDeductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CDeductible.Enter
        txt80CDeductible.SelectAll()
    End Sub

    ''' <summary>
    ''' Rebuilds the combined deductible from the three section boxes whenever any of them changes,
    ''' whether from the gross handler or from the user's own entry.
    ''' </summary>
    Private Sub txt80CDeductible_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCCDeductible.TextChanged, txt80CCD1Deductible.TextChanged, txt80CDeductible.TextChanged
        txt80CCEDeductible.Text = Val(txt80CDeductible.Text) + Val(txt80CCCDeductible.Text) + Val(txt80CCD1Deductible.Text)
        ' Writing the capped value fires the aggregate deduction handler, so txtAgrDed follows.
        If Val(txt80CCEDeductible.Text) > 150000 Then txt80CCEDeductible.Text = 150000
    End Sub

    Private Sub txt80CCEGross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCEGross.Enter
        txt80CCEGross.SelectAll()
    End Sub

    Private Sub txt80CCEGross_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCEGross.TextChanged

    End Sub

    Private Sub txt80CCD1BDeductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCD1BDeductible.Enter
        txt80CCD1BDeductible.SelectAll()
    End Sub

    Private Sub txt80CCD2Deductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCD2Deductible.Enter
        txt80CCD2Deductible.SelectAll()
    End Sub

    ''' <summary>
    ''' A figure typed straight into this box is not re-capped, because the cap runs only when one
    ''' of the three section deductible boxes changes; the typed figure still flows into txtAgrDed.
    ''' </summary>
    Private Sub txt80CCEDeductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCEDeductible.Enter
        txt80CCEDeductible.SelectAll()
    End Sub

    Private Sub txt80DDeductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80DDeductible.Enter
        txt80DDeductible.SelectAll()
    End Sub

    Private Sub txt80EDeductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80EDeductible.Enter
        txt80EDeductible.SelectAll()
    End Sub

    Private Sub txt80GDeductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80GDeductible.Enter
        txt80GDeductible.SelectAll()
    End Sub

    Private Sub txt80TTADeductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80TTADeductible.Enter
        txt80TTADeductible.SelectAll()
    End Sub

    ''' <summary>
    ''' Sums every Chapter VI-A deductible into txtAgrDed. txtOtherChapVIADeductible is added, but
    ''' its changes do not start this handler, so spread edits reach the aggregate only when one of
    ''' the listed boxes next changes. Example: 150000 + 50000 + 25000 + 10000 gives 235000.
    ''' </summary>
    Private Sub txt80CCEDeductible_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCEDeductible.TextChanged, txt80CCD1BDeductible.TextChanged, txt80CCD2Deductible.TextChanged, txt80DDeductible.TextChanged, txt80EDeductible.TextChanged, txt80GDeductible.TextChanged, txt80TTADeductible.TextChanged
        txtAgrDed.Text = Val(txt80CCEDeductible.Text) + Val(txt80CCD1BDeductible.Text) + Val(txt80CCD2Deductible.Text) + Val(txt80DDeductible.Text) + Val(txt80EDeductible.Text) + Val(txt80GDeductible.Text) + Val(txt80TTADeductible.Text) + Val(txtOtherChapVIADeductible.Text)
    End Sub

    ''' <summary>
    ''' The TextChanged handler for this box is empty, so a typed taxable income does not start any
    ''' recomputation in this code.
    ''' </summary>
    Private Sub txtTotalTaxableIncome_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalTaxableIncome.Enter
        txtTotalTaxableIncome.SelectAll()
    End Sub

    Private Sub txtTotalTaxableIncome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalTaxableIncome.TextChanged

    End Sub

    Private Sub txtHealthEduCess_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHealthEduCess.Enter
        txtHealthEduCess.SelectAll()
    End Sub

    ''' <summary>
    ''' A rebate change reruns the cess and tax payable calculation, since this box is one of the
    ''' triggers for that handler.
    ''' </summary>
    Private Sub txtRebate87A_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRebate87A.Enter
        txtRebate87A.SelectAll()
    End Sub

    Private Sub txtSurcharge_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSurcharge.Enter
        txtSurcharge.SelectAll()
    End Sub

    Private Sub txtTaxOnTotalIncome_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxOnTotalIncome.Enter
        txtTaxOnTotalIncome.SelectAll()
    End Sub

    ''' <summary>
    ''' Cess is 4% of tax minus rebate plus surcharge. The handler also listens to the cess box, so
    ''' anything the user types there is at once replaced by the computed figure.
    ''' </summary>
    Private Sub txtTaxOnTotalIncome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxOnTotalIncome.TextChanged, txtSurcharge.TextChanged, txtRebate87A.TextChanged, txtHealthEduCess.TextChanged
        ' Math.Round uses banker's rounding by default, so an exact .5 goes to the even whole
        ' number. Example: tax 12500, rebate 2500 and surcharge 0 give 10000 * 0.04 = 400.
        txtHealthEduCess.Text = Math.Round(((Val(txtTaxOnTotalIncome.Text) - Val(txtRebate87A.Text) + Val(txtSurcharge.Text)) * 0.04)).ToString

        ' Uses the cess value just written above, so both lines must stay in this order. In the
        ' example, payable is 12500 - 2500 + 0 + 400 = 10400.
        txtTaxPayble.Text = Val(txtTaxOnTotalIncome.Text) - Val(txtRebate87A.Text) + Val(txtSurcharge.Text) + Val(txtHealthEduCess.Text)
    End Sub

    ''' <summary>
    ''' Text typed here replaces any folder picked with the browse button, and the reverse.
    ''' </summary>
    Private Sub txt12BAPath_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt12BAPath.Enter
        txt12BAPath.SelectAll()
    End Sub

    Private Sub txt80CCD1BGross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCD1BGross.Enter
        txt80CCD1BGross.SelectAll()
    End Sub

    Private Sub txtUserNote_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserNote.Enter
        txtUserNote.SelectAll()
    End Sub

    Private Sub txt80CCD2Gross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCD2Gross.Enter
        txt80CCD2Gross.SelectAll()
    End Sub

    Private Sub txt80DGross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80DGross.Enter
        txt80DGross.SelectAll()
    End Sub

    Private Sub txt80EGross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80EGross.Enter
        txt80EGross.SelectAll()
    End Sub

    Private Sub txt80GGross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80GGross.Enter
        txt80GGross.SelectAll()
    End Sub

    Private Sub txt80GQualifying_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80GQualifying.Enter
        txt80GQualifying.SelectAll()
    End Sub

    Private Sub txt80TTAGross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80TTAGross.Enter
        txt80TTAGross.SelectAll()
    End Sub

    Private Sub txt80TTAQualifying_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80TTAQualifying.Enter
        txt80TTAQualifying.SelectAll()
    End Sub

    Private Sub txtAmtPaid5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmtPaid5.Enter
        txtAmtPaid5.SelectAll()
    End Sub

    Private Sub txtAY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAY.Enter
        txtAY.SelectAll()
    End Sub

    Private Sub txtCapacity_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCapacity.Enter
        txtCapacity.SelectAll()
    End Sub

    Private Sub txtCertificateNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCertificateNo.Enter
        txtCertificateNo.SelectAll()
    End Sub

    Private Sub txtCITAddress_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCITAddress.Enter
        txtCITAddress.SelectAll()
    End Sub

    Private Sub txtCITCity_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCITCity.Enter
        txtCITCity.SelectAll()
    End Sub

    Private Sub txtCITPin_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCITPin.Enter
        txtCITPin.SelectAll()
    End Sub

    Private Sub txtEmployeeAddress_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmployeeAddress.Enter
        txtEmployeeAddress.SelectAll()
    End Sub

    Private Sub txtEmployeeName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmployeeName.Enter
        txtEmployeeName.SelectAll()
    End Sub

    Private Sub txtEmployeePAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmployeePAN.Enter
        txtEmployeePAN.SelectAll()
    End Sub

    Private Sub txtEmployerAddress_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmployerAddress.Enter
        txtEmployerAddress.SelectAll()
    End Sub

    Private Sub txtEmployerName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmployerName.Enter
        txtEmployerName.SelectAll()
    End Sub

    Private Sub txtEmployerPAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmployerPAN.Enter
        txtEmployerPAN.SelectAll()
    End Sub

    Private Sub txtEmpRefNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpRefNo.Enter
        txtEmpRefNo.SelectAll()
    End Sub

    ''' <summary>
    ''' The user can type here, but the next column 4 edit in the deduction sheet overwrites it with
    ''' the sheet's total.
    ''' </summary>
    Private Sub txtOtherChapVIADeductible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherChapVIADeductible.Enter
        txtOtherChapVIADeductible.SelectAll()
    End Sub

    ''' <summary>
    ''' Rebuilt by the sheet from column 2 on each column 4 edit, so a typed figure lasts only until
    ''' then.
    ''' </summary>
    Private Sub txtOtherChapVIAGross_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherChapVIAGross.Enter
        txtOtherChapVIAGross.SelectAll()
    End Sub

    ''' <summary>
    ''' Rebuilt by the sheet from column 3, under the same column 4 trigger as the gross total.
    ''' </summary>
    Private Sub txtOtherChapVIAQualifying_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherChapVIAQualifying.Enter
        txtOtherChapVIAQualifying.SelectAll()
    End Sub

    Private Sub txtPath_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPath.Enter
        txtPath.SelectAll()
    End Sub

    Private Sub txtPersonResponsibleName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPersonResponsibleName.Enter
        txtPersonResponsibleName.SelectAll()
    End Sub

    Private Sub txtPlace_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace.Enter
        txtPlace.SelectAll()
    End Sub

    Private Sub txtReceiptNumber1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiptNumber1.Enter
        txtReceiptNumber1.SelectAll()
    End Sub

    Private Sub txtReceiptNumber2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiptNumber2.Enter
        txtReceiptNumber2.SelectAll()
    End Sub

    Private Sub txtReceiptNumber3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiptNumber3.Enter
        txtReceiptNumber3.SelectAll()
    End Sub

    Private Sub txtReceiptNumber4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiptNumber4.Enter
        txtReceiptNumber4.SelectAll()
    End Sub

    Private Sub txtSonOrDaughterOf_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSonOrDaughterOf.Enter
        txtSonOrDaughterOf.SelectAll()
    End Sub

    Private Sub txtStatus_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStatus.Enter
        txtStatus.SelectAll()
    End Sub

    Private Sub txtTAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTAN.Enter
        txtTAN.SelectAll()
    End Sub

    ''' <summary>
    ''' Nothing here computes this figure, so selecting all lets the user replace it in one
    ''' keystroke.
    ''' </summary>
    Private Sub txtTaxPayableOrRefund_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxPayableOrRefund.Enter
        txtTaxPayableOrRefund.SelectAll()
    End Sub

    Private Sub txtTotalDepositedI_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalDepositedI.Enter
        txtTotalDepositedI.SelectAll()
    End Sub

    Private Sub txtTotalDepositedII_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalDepositedII.Enter
        txtTotalDepositedII.SelectAll()
    End Sub

    ''' <summary>
    ''' No handler here recomputes these tax totals from the receipt boxes above; whatever is shown
    ''' stays until it is replaced.
    ''' </summary>
    Private Sub txtTotalOfTotalTaxDeducted_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalOfTotalTaxDeducted.Enter
        txtTotalOfTotalTaxDeducted.SelectAll()
    End Sub

    Private Sub txtTotalOfTotalTaxDeposited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalOfTotalTaxDeposited.Enter
        txtTotalOfTotalTaxDeposited.SelectAll()
    End Sub
End Class
