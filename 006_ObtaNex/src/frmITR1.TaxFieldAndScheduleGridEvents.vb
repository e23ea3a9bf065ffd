' Keeps the return form's tax figures consistent as the user edits: each TextChanged handler
' recomputes a downstream box, so a change flows from tax after rebate through surcharge, cess and
' the tax-plus-cess total, then relief, the interest boxes and the total of tax and interest, and
' ends in the payable-or-refund split against taxes paid. The schedule grids feed the same chain:
' cell edits in the IT, TDS1 and TDS2 sheets re-sum a column into subtotal boxes, whose handlers
' copy or add them into the taxes-paid inputs. GetStatusCodeForSalaryDetails reduces date of birth
' and sex to a one-letter status code for the surcharge call. The remaining handlers select a
' box's contents on focus, clear grid cells or combo selections on Delete, grow grids by a row on
' advance, and enable groups from the return type and return code.
#Region "Imports"
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Excel
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports VB = Microsoft.VisualBasic
#End Region

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

#Region "Assessment Form"

#Region "Part A-General"

    ''' <summary>
    ''' Head of the recalculation chain. The status code from date of birth and sex is passed with
    ''' the financial year and both tax figures to CalcSC for the surcharge, and cess is then 3
    ''' percent of tax after rebate plus surcharge, rounded to a whole number. Example: tax 10000
    ''' and surcharge 0 give cess 300 and total 10300. Setting txtSurcharge and txtCess here also
    ''' raises their own TextChanged handlers, which redo the same cess and total sums, so the
    ''' formulas in all three places must stay identical.
    ''' </summary>
    Private Sub txtTaxAfterRebate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTaxAfterRebate.TextChanged
        Dim strStatusCode As String
        strStatusCode = GetStatusCodeForSalaryDetails(mskDOB.Text, cboSex.Text)

        ' The financial year is read from cboFY on frmAssesseeIndex, not from a control on this
        ' form.
        txtSurcharge.Text = CalcSC(frmAssesseeIndex.cboFY.Text, strStatusCode, Val(txtTaxAfterRebate.Text), Val(txtTaxPayableOnTotalIncome.Text))
        ' Val reads only a leading number, so an empty box counts as 0 and text such as '1,000'
        ' counts as 1; the same holds for every Val sum in this file.
        txtCess.Text = Math.Round((Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text)) * 0.03, 0)
        'Total Tax & Cess
        txtTotalTaxSCCess.Text = Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text) + Val(txtCess.Text)

    End Sub
    ''' <summary>
    ''' Maps date of birth and sex to a status code by precedence: an invalid date gives 'G-Other',
    ''' then 'O' for the older age cutoff, 'S' for the younger, 'W' for female, otherwise 'G'. Age
    ''' wins over sex, so a woman past either cutoff gets 'O' or 'S', never 'W'.
    ''' </summary>
    Private Function GetStatusCodeForSalaryDetails(strDOB As String, strSex As String) As String
        'As per Circular No. 24/2015 Dated : 18-11-2015(TDS Rates Changes)
        On Error GoTo L1

        ' An empty or unparseable masked date returns 'G-Other' at once, before any date
        ' arithmetic is attempted.
        If Not IsDate(strDOB) Then

            GetStatusCodeForSalaryDetails = "G-Other"

            Exit Function
        End If

        Dim dtDOB As Date
        dtDOB = CDate(strDOB).ToString("dd/MM/yyyy")

        ' The cutoff is '01/04/' joined to the first four characters of lblAY, moved back 80 years
        ' here and 60 below; <= means a birth exactly on the cutoff still qualifies. Example: with
        ' lblAY starting '2017' read as 1 April 2017, a birth on 1 April 1937 gives 'O', while 15
        ' June 1950 misses the 80-year cutoff but meets the 60-year one and gives 'S'. The 80-year
        ' test must come first, since anyone past it is also past the 60-year one.
        If dtDOB <= DateAdd("yyyy", -80, CDate("01/04/" & Strings.Left(lblAY.Text, 4))) Then
            GetStatusCodeForSalaryDetails = "O"
            Exit Function
        End If
        If dtDOB <= DateAdd("yyyy", -60, CDate("01/04/" & Strings.Left(lblAY.Text, 4))) Then
            GetStatusCodeForSalaryDetails = "S"
            Exit Function
        End If
        ' UCase makes the match case-insensitive, so 'female' and 'Female' both give 'W'; an empty
        ' sex falls through to 'G'.
        If UCase(strSex) = "FEMALE" Then
            GetStatusCodeForSalaryDetails = "W"
            Exit Function
        End If
        GetStatusCodeForSalaryDetails = "G"
L0:
        Exit Function
' A runtime error, such as an lblAY that does not form a date, shows a message and resumes at L0;
' every code assignment above is followed by an exit, so in that case the function returns
' Nothing.
L1:
        MsgBox("Error at frmITR1 : GetStatusCodeForSalaryDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Function
    ''' <summary>
    ''' Selecting the whole text on focus lets a typed value replace the old one instead of being
    ''' inserted into it; every _Enter handler in this file does the same for its own box.
    ''' </summary>
    Private Sub txtTotalTaxSCCess_Enter(sender As System.Object, e As System.EventArgs) Handles txtTotalTaxSCCess.Enter
        txtTotalTaxSCCess.SelectAll()
    End Sub
    ''' <summary>
    ''' Tax after relief is total tax and cess minus relief, floored at 0: 10300 with relief 12000
    ''' gives 0, and with relief 300 gives 10000. txtRelief_TextChanged repeats this formula so that
    ''' either input refreshes the result.
    ''' </summary>
    Private Sub txtTotalTaxSCCess_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTotalTaxSCCess.TextChanged
        txtTaxAfterRelief.Text = IIf(Val(txtTotalTaxSCCess.Text) - Val(txtRelief.Text) < 0, 0, Val(txtTotalTaxSCCess.Text) - Val(txtRelief.Text))
    End Sub
    Private Sub txtCess_Enter(sender As System.Object, e As System.EventArgs) Handles txtCess.Enter
        txtCess.SelectAll()
    End Sub
    ''' <summary>
    ''' Recomputes the total when cess is typed over directly, so a manual cess still reaches the
    ''' total.
    ''' </summary>
    Private Sub txtCess_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCess.TextChanged
        'Total Tax & Cess
        txtTotalTaxSCCess.Text = Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text) + Val(txtCess.Text)
    End Sub
    Private Sub txtSurcharge_Enter(sender As System.Object, e As System.EventArgs) Handles txtSurcharge.Enter
        txtSurcharge.SelectAll()
    End Sub
    ''' <summary>
    ''' A manual surcharge re-derives cess from it before refreshing the total; a cess typed
    ''' afterwards stands only until surcharge or tax after rebate changes again.
    ''' </summary>
    Private Sub txtSurcharge_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSurcharge.TextChanged
        txtCess.Text = Math.Round((Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text)) * 0.03, 0)
        'Total Tax & Cess
        txtTotalTaxSCCess.Text = Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text) + Val(txtCess.Text)
    End Sub
    Private Sub txtRelief_Enter(sender As System.Object, e As System.EventArgs) Handles txtRelief.Enter
        txtRelief.SelectAll()
    End Sub
    Private Sub txtRelief_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRelief.TextChanged
        txtTaxAfterRelief.Text = IIf(Val(txtTotalTaxSCCess.Text) - Val(txtRelief.Text) < 0, 0, Val(txtTotalTaxSCCess.Text) - Val(txtRelief.Text))
    End Sub
    Private Sub txtTaxAfterRelief_Enter(sender As System.Object, e As System.EventArgs) Handles txtTaxAfterRelief.Enter
        txtTaxAfterRelief.SelectAll()
    End Sub
    ''' <summary>
    ''' Total of tax and interest is tax after relief plus the three interest boxes; each of the
    ''' four inputs has a handler with this same sum. Writing the result fires the payable/refund
    ''' split below. Example: 10000 plus 200, 0 and 150 gives 10350.
    ''' </summary>
    Private Sub txtTaxAfterRelief_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTaxAfterRelief.TextChanged
        txtTotalTaxAndInterest.Text = Val(txtTaxAfterRelief.Text) + Val(txt234A.Text) + Val(txt234B.Text) + Val(txt234C.Text)
    End Sub
    Private Sub txt234A_Enter(sender As System.Object, e As System.EventArgs) Handles txt234A.Enter
        txt234A.SelectAll()
    End Sub
    Private Sub txt234A_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt234A.TextChanged
        txtTotalTaxAndInterest.Text = Val(txtTaxAfterRelief.Text) + Val(txt234A.Text) + Val(txt234B.Text) + Val(txt234C.Text)
    End Sub
    Private Sub txt234B_Enter(sender As System.Object, e As System.EventArgs) Handles txt234B.Enter
        txt234B.SelectAll()
    End Sub
    Private Sub txt234B_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt234B.TextChanged
        txtTotalTaxAndInterest.Text = Val(txtTaxAfterRelief.Text) + Val(txt234A.Text) + Val(txt234B.Text) + Val(txt234C.Text)
    End Sub
    Private Sub txt234C_Enter(sender As System.Object, e As System.EventArgs) Handles txt234C.Enter
        txt234C.SelectAll()
    End Sub
    Private Sub txt234C_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt234C.TextChanged
        txtTotalTaxAndInterest.Text = Val(txtTaxAfterRelief.Text) + Val(txt234A.Text) + Val(txt234B.Text) + Val(txt234C.Text)
    End Sub
    Private Sub txtTotalAdvTax_Enter(sender As System.Object, e As System.EventArgs) Handles txtTotalAdvTax.Enter
        txtTotalAdvTax.SelectAll()
    End Sub
    ''' <summary>
    ''' Taxes paid is txtTotalAdvTax plus txtTotalSATax plus txtTotalTDSClaimed plus
    ''' txtTotalTCSClaimed; edits to the first three re-run this sum through their own handlers.
    ''' </summary>
    Private Sub txtTotalAdvTax_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTotalAdvTax.TextChanged
        'Total Taxes Paid
        txtTotalTaxesPaid.Text = Val(txtTotalAdvTax.Text) + Val(txtTotalSATax.Text) + Val(txtTotalTDSClaimed.Text) + Val(txtTotalTCSClaimed.Text)
    End Sub
    Private Sub txtTotalSATax_Enter(sender As System.Object, e As System.EventArgs) Handles txtTotalSATax.Enter
        txtTotalSATax.SelectAll()
    End Sub
    Private Sub txtTotalSATax_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTotalSATax.TextChanged
        'Total Taxes Paid
        txtTotalTaxesPaid.Text = Val(txtTotalAdvTax.Text) + Val(txtTotalSATax.Text) + Val(txtTotalTDSClaimed.Text) + Val(txtTotalTCSClaimed.Text)
    End Sub
    Private Sub txtTotalTDSClaimed_Enter(sender As System.Object, e As System.EventArgs) Handles txtTotalTDSClaimed.Enter
        txtTotalTDSClaimed.SelectAll()
    End Sub
    Private Sub txtTotalTDSClaimed_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTotalTDSClaimed.TextChanged
        'Total Taxes Paid
        txtTotalTaxesPaid.Text = Val(txtTotalAdvTax.Text) + Val(txtTotalSATax.Text) + Val(txtTotalTDSClaimed.Text) + Val(txtTotalTCSClaimed.Text)
    End Sub

    Private Sub txtAadhaar_Enter(sender As System.Object, e As System.EventArgs) Handles txtAadhaar.Enter
        txtAadhaar.SelectAll()
    End Sub
    Private Sub txtAdvTotal_Enter(sender As System.Object, e As System.EventArgs) Handles txtAdvTotal.Enter
        txtAdvTotal.SelectAll()
    End Sub
    Private Sub txtArea_Enter(sender As System.Object, e As System.EventArgs) Handles txtArea.Enter
        txtArea.SelectAll()
    End Sub
    Private Sub txtCity_Enter(sender As System.Object, e As System.EventArgs) Handles txtCity.Enter
        txtCity.SelectAll()
    End Sub
    Private Sub txtCountry_Enter(sender As System.Object, e As System.EventArgs) Handles txtCountry.Enter
        txtCountry.SelectAll()
    End Sub
    Private Sub txtEmail_Enter(sender As System.Object, e As System.EventArgs) Handles txtEmail.Enter
        txtEmail.SelectAll()
    End Sub
    Private Sub txtExemptIncome_Enter(sender As System.Object, e As System.EventArgs) Handles txtExemptIncome.Enter
        txtExemptIncome.SelectAll()
    End Sub
    Private Sub txtFirstName_Enter(sender As System.Object, e As System.EventArgs) Handles txtFirstName.Enter
        txtFirstName.SelectAll()
    End Sub
    Private Sub txtFlat_Enter(sender As System.Object, e As System.EventArgs) Handles txtFlat.Enter
        txtFlat.SelectAll()
    End Sub
    Private Sub txtLastName_Enter(sender As System.Object, e As System.EventArgs) Handles txtLastName.Enter
        txtLastName.SelectAll()
    End Sub
    Private Sub txtMiddleName_Enter(sender As System.Object, e As System.EventArgs) Handles txtMiddleName.Enter
        txtMiddleName.SelectAll()
    End Sub
    Private Sub txtMobile1_Enter(sender As System.Object, e As System.EventArgs) Handles txtMobile1.Enter
        txtMobile1.SelectAll()
    End Sub
    Private Sub txtMobile2_Enter(sender As System.Object, e As System.EventArgs) Handles txtMobile2.Enter
        txtMobile2.SelectAll()
    End Sub
    Private Sub txtNoOfBankAccount_Enter(sender As System.Object, e As System.EventArgs) Handles txtNoOfBankAccount.Enter
        txtNoOfBankAccount.SelectAll()
    End Sub

    Private Sub txtOriginalReceiptNo_Enter(sender As System.Object, e As System.EventArgs) Handles txtOriginalReceiptNo.Enter
        txtOriginalReceiptNo.SelectAll()
    End Sub
    Private Sub txtPAN_Enter(sender As System.Object, e As System.EventArgs) Handles txtPAN.Enter
        txtPAN.SelectAll()
    End Sub
    Private Sub txtPhone_Enter(sender As System.Object, e As System.EventArgs) Handles txtPhone.Enter
        txtPhone.SelectAll()
    End Sub
    Private Sub txtPIN_Enter(sender As System.Object, e As System.EventArgs) Handles txtPIN.Enter
        txtPIN.SelectAll()
    End Sub
    Private Sub txtPlace_Enter(sender As System.Object, e As System.EventArgs) Handles txtPlace.Enter
        txtPlace.SelectAll()
    End Sub
    Private Sub txtPremises_Enter(sender As System.Object, e As System.EventArgs) Handles txtPremises.Enter
        txtPremises.SelectAll()
    End Sub

    Private Sub txtRefund_Enter(sender As System.Object, e As System.EventArgs) Handles txtRefund.Enter
        txtRefund.SelectAll()
    End Sub
    Private Sub txtRoad_Enter(sender As System.Object, e As System.EventArgs) Handles txtRoad.Enter
        txtRoad.SelectAll()
    End Sub
    Private Sub txtSATotal_Enter(sender As System.Object, e As System.EventArgs) Handles txtSATotal.Enter
        txtSATotal.SelectAll()
    End Sub
    Private Sub txtSonDaughter_Enter(sender As System.Object, e As System.EventArgs) Handles txtSonDaughter.Enter
        txtSonDaughter.SelectAll()
    End Sub

    Private Sub txtSpousePAN_Enter(sender As System.Object, e As System.EventArgs) Handles txtSpousePAN.Enter
        txtSpousePAN.SelectAll()
    End Sub
    Private Sub txtSTD_Enter(sender As System.Object, e As System.EventArgs) Handles txtSTD.Enter
        txtSTD.SelectAll()
    End Sub

    Private Sub txtTaxableIncome_Enter(sender As System.Object, e As System.EventArgs) Handles txtTaxableIncome.Enter
        txtTaxableIncome.SelectAll()
    End Sub
    Private Sub txtTotalPayable_Enter(sender As System.Object, e As System.EventArgs) Handles txtTotalPayable.Enter
        txtTotalPayable.SelectAll()
    End Sub
    ''' <summary>
    ''' Both result boxes are cleared first, so only one of payable or refund holds a value. If tax
    ''' and interest is at least taxes paid, the difference is payable, with status 'Tax Payable'
    ''' when positive and 'Nil Tax Balance' at exactly zero; otherwise the excess paid is the
    ''' refund. Example: 10350 against 8000 paid gives 2350 payable, and against 12000 paid gives a
    ''' refund of 1650.
    ''' </summary>
    Private Sub txtTotalTaxAndInterest_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTotalTaxAndInterest.TextChanged
        txtTotalPayable.Text = ""
        txtRefund.Text = ""
        If Val(txtTotalTaxAndInterest.Text) >= Val(txtTotalTaxesPaid.Text) Then
            txtTotalPayable.Text = Val(txtTotalTaxAndInterest.Text) - Val(txtTotalTaxesPaid.Text)
            If Val(txtTotalPayable.Text) > 0 Then
                cboTaxStatus.Text = "Tax Payable"
            Else
                cboTaxStatus.Text = "Nil Tax Balance"
            End If
        Else
            txtRefund.Text = Val(txtTotalTaxesPaid.Text) - Val(txtTotalTaxAndInterest.Text)
            If Val(txtRefund.Text) > 0 Then cboTaxStatus.Text = "Tax Refundable"
        End If
    End Sub
    Private Sub txtTotalTaxAndInterest_Enter(sender As System.Object, e As System.EventArgs) Handles txtTotalTaxAndInterest.Enter
        txtTotalTaxAndInterest.SelectAll()
    End Sub
    ''' <summary>
    ''' Same split as txtTotalTaxAndInterest_TextChanged, so a change on either side refreshes
    ''' payable, refund and status; the two bodies must stay identical.
    ''' </summary>
    Private Sub txtTotalTaxesPaid_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTotalTaxesPaid.TextChanged
        txtTotalPayable.Text = ""
        txtRefund.Text = ""
        If Val(txtTotalTaxAndInterest.Text) >= Val(txtTotalTaxesPaid.Text) Then
            txtTotalPayable.Text = Val(txtTotalTaxAndInterest.Text) - Val(txtTotalTaxesPaid.Text)
            If Val(txtTotalPayable.Text) > 0 Then
                cboTaxStatus.Text = "Tax Payable"
            Else
                cboTaxStatus.Text = "Nil Tax Balance"
            End If
        Else
            txtRefund.Text = Val(txtTotalTaxesPaid.Text) - Val(txtTotalTaxAndInterest.Text)
            If Val(txtRefund.Text) > 0 Then cboTaxStatus.Text = "Tax Refundable"
        End If
    End Sub
    Private Sub txtTotalTaxesPaid_Enter(sender As System.Object, e As System.EventArgs) Handles txtTotalTaxesPaid.Enter
        txtTotalTaxesPaid.SelectAll()
    End Sub
    Private Sub txtTotalTDS1_Enter(sender As System.Object, e As System.EventArgs) Handles txtTotalTDS1.Enter
        txtTotalTDS1.SelectAll()
    End Sub
    Private Sub txtTotalTDS2_Enter(sender As System.Object, e As System.EventArgs) Handles txtTotalTDS2.Enter
        txtTotalTDS2.SelectAll()
    End Sub
    Private Sub txtTRPAmtPaid_Enter(sender As System.Object, e As System.EventArgs) Handles txtTRPAmtPaid.Enter
        txtTRPAmtPaid.SelectAll()
    End Sub
    Private Sub txtTRPName_Enter(sender As System.Object, e As System.EventArgs) Handles txtTRPName.Enter
        txtTRPName.SelectAll()
    End Sub
    Private Sub txtTRPPin_Enter(sender As System.Object, e As System.EventArgs) Handles txtTRPPin.Enter
        txtTRPPin.SelectAll()
    End Sub
    Private Sub txtVerName_Enter(sender As System.Object, e As System.EventArgs) Handles txtVerName.Enter
        txtVerName.SelectAll()
    End Sub
    Private Sub txtWard_Enter(sender As System.Object, e As System.EventArgs) Handles txtWard.Enter
        txtWard.SelectAll()
    End Sub
    Private Sub mskDate_Enter(sender As System.Object, e As System.EventArgs) Handles mskDate.Enter
        mskDate.SelectAll()
    End Sub
    Private Sub mskDateOfOriginalReturn_Enter(sender As System.Object, e As System.EventArgs) Handles mskDateOfOriginalReturn.Enter
        mskDateOfOriginalReturn.SelectAll()
    End Sub
    Private Sub mskDOB_Enter(sender As System.Object, e As System.EventArgs) Handles mskDOB.Enter
        mskDOB.SelectAll()
    End Sub
    Private Sub mskNoticeDate_Enter(sender As System.Object, e As System.EventArgs) Handles mskNoticeDate.Enter
        mskNoticeDate.SelectAll()
    End Sub


    ''' <summary>
    ''' 'Original' disables grpRevised and any other type enables it. Then the main return and the
    ''' BA, IT, TDS1, TDS2 and TCS schedules are reloaded, in that order, on every selection change.
    ''' </summary>
    Private Sub cboReturnType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReturnType.SelectedIndexChanged
        If cboReturnType.Text = "Original" Then
            grpRevised.Enabled = False
        Else
            grpRevised.Enabled = True
        End If

        Call LoadITR1()

        Call LoadScheduleBA()
        Call LoadScheduleIT()

        Call LoadScheduleTDS1()
        Call LoadScheduleTDS2()
        Call LoadScheduleTCS()

    End Sub

    ''' <summary>
    ''' Delete clears the selection by setting index -1, which raises SelectedIndexChanged and so
    ''' disables grpNotice.
    ''' </summary>
    Private Sub cboRetCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cboRetCode.KeyDown
        If e.KeyCode = Keys.Delete Then cboRetCode.SelectedIndex = -1
    End Sub

    Private Sub cboRetCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRetCode.SelectedIndexChanged
        ' grpNotice is enabled only from the fourth list entry (index 3) onward; no selection (-1)
        ' and the first three entries disable it.
        If cboRetCode.SelectedIndex >= 3 Then
            grpNotice.Enabled = True
        Else
            grpNotice.Enabled = False
        End If
    End Sub
#End Region

#Region "Part B-Tax Calculation"


#Region "Schedule BA"

#Region "Schedule TDS1"
    ''' <summary>
    ''' Events with row or column -1 do not name a single cell and are ignored. Only edits to column
    ''' 4, the column CalculateSchTDS1Total sums, trigger a recount.
    ''' </summary>
    Private Sub sprTDS1_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprTDS1_Sheet1.CellChanged
        If e.Row = -1 Or e.Column = -1 Then Return
        If e.Column = 4 Then
            Call CalculateSchTDS1Total()
        End If

    End Sub
    ''' <summary>
    ''' Re-sums column 4 over rows 0 to NonEmptyRowCount - 1 on every call instead of keeping a
    ''' running total, so edited or cleared rows are reflected. The result goes to txtTotalTDS1,
    ''' whose handler adds it into TDS claimed. An empty sheet runs no iterations and shows 0.
    ''' </summary>
    Private Sub CalculateSchTDS1Total()
        Dim i As Integer
        Dim dblTDS1 As Double = 0

        ' Clearing first means TextChanged fires on the clear and again when the new total is
        ' written.
        txtTotalTDS1.Text = ""

        For i = 0 To sprTDS1_Sheet1.NonEmptyRowCount - 1
            dblTDS1 = dblTDS1 + Val(sprTDS1_Sheet1.Cells(i, 4).Value)

        Next

        ' Math.Round to 0 digits rounds halves to the nearest even number, so 2500.5 shows 2500
        ' and 2501.5 shows 2502.
        txtTotalTDS1.Text = Math.Round(dblTDS1, 0)

    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text only if that cell is selected and neither its
    ''' column nor the cell itself is locked. The same guard is repeated in the IT, BA and TDS2 grid
    ''' KeyDown handlers.
    ''' </summary>
    Private Sub sprTDS1_KeyDown(sender As Object, e As KeyEventArgs) Handles sprTDS1.KeyDown
        Dim lngActiveRowIndex As Integer = sprTDS1_Sheet1.ActiveRowIndex
        Dim lngActiveColIndex As Integer = sprTDS1_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprTDS1_Sheet1.IsSelected(lngActiveRowIndex, lngActiveColIndex) And Not sprTDS1_Sheet1.Columns(lngActiveColIndex).Locked Then
                If Not sprTDS1_Sheet1.Cells(lngActiveRowIndex, lngActiveColIndex).Locked Then
                    sprTDS1_Sheet1.Cells(lngActiveRowIndex, lngActiveColIndex).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Return Then

        End If

    End Sub

    ''' <summary>
    ''' When the grid raises Advance moving forward, one row is appended so entry can continue;
    ''' moving backward adds nothing. sprBA, sprIT and sprTDS2 do the same.
    ''' </summary>
    Private Sub sprTDS1_Advance(sender As Object, e As AdvanceEventArgs) Handles sprTDS1.Advance
        If e.AdvanceNext = True Then
            With sprTDS1_Sheet1
                .RowCount += 1
            End With
        End If
    End Sub

#End Region

#Region "Schedule IT"

    ''' <summary>
    ''' Column 1 decides which subtotal a row belongs to and column 5 is its amount, so a change to
    ''' either can move money between the two subtotals.
    ''' </summary>
    Private Sub sprIT_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprIT_Sheet1.CellChanged
        If e.Row = -1 Or e.Column = -1 Then Return
        If e.Column = 1 Or e.Column = 5 Then
            Call CalculateSchITTotal()
        End If
    End Sub
    ''' <summary>
    ''' Each row's column 5 goes to one of two totals by the exact text in column 1, 'Adv. Tax' or
    ''' 'SA Tax'; any other text, including a blank or different spacing, is left out of both.
    ''' Example: rows 'Adv. Tax' 5000, 'SA Tax' 2000 and 'Adv. Tax' 1500 give 6500 and 2000. The
    ''' rounded totals go to txtAdvTotal and txtSATotal, whose handlers copy them onward.
    ''' </summary>
    Private Sub CalculateSchITTotal()
        Dim i As Integer
        Dim dblAdvTax As Double = 0
        Dim dblSATax As Double = 0

        txtAdvTotal.Text = ""
        txtSATotal.Text = ""

        For i = 0 To sprIT_Sheet1.NonEmptyRowCount - 1
            If sprIT_Sheet1.Cells(i, 1).Text = "Adv. Tax" Then
                dblAdvTax = dblAdvTax + Val(sprIT_Sheet1.Cells(i, 5).Value)
            ElseIf sprIT_Sheet1.Cells(i, 1).Text = "SA Tax" Then
                dblSATax = dblSATax + Val(sprIT_Sheet1.Cells(i, 5).Value)
            End If
        Next

        txtAdvTotal.Text = Math.Round(dblAdvTax, 0)
        txtSATotal.Text = Math.Round(dblSATax, 0)

    End Sub
#End Region

#Region "Schedule TDS2"
    ''' <summary>
    ''' Same filter as the TDS1 sheet, but here only column 6 triggers the recount.
    ''' </summary>
    Private Sub sprTDS2_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprTDS2_Sheet1.CellChanged
        If e.Row = -1 Or e.Column = -1 Then Return

        If e.Column = 6 Then
            Call CalculateSchTDS2Total()
        End If
    End Sub
    ''' <summary>
    ''' Sums column 6 of sprTDS2 into txtTotalTDS2, using the same full re-scan and rounding as
    ''' CalculateSchTDS1Total.
    ''' </summary>
    Private Sub CalculateSchTDS2Total()
        Dim i As Integer
        Dim dblTDS1 As Double = 0

        txtTotalTDS2.Text = ""

        For i = 0 To sprTDS2_Sheet1.NonEmptyRowCount - 1
            dblTDS1 = dblTDS1 + Val(sprTDS2_Sheet1.Cells(i, 6).Value)
        Next

        txtTotalTDS2.Text = Math.Round(dblTDS1, 0)

    End Sub

#End Region
#End Region

    Private Sub sprIT_KeyDown(sender As Object, e As KeyEventArgs) Handles sprIT.KeyDown
        Dim lngActiveRowIndex As Integer = sprIT_Sheet1.ActiveRowIndex
        Dim lngActiveColIndex As Integer = sprIT_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprIT_Sheet1.IsSelected(lngActiveRowIndex, lngActiveColIndex) And Not sprIT_Sheet1.Columns(lngActiveColIndex).Locked Then
                If Not sprIT_Sheet1.Cells(lngActiveRowIndex, lngActiveColIndex).Locked Then
                    sprIT_Sheet1.Cells(lngActiveRowIndex, lngActiveColIndex).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Return Then

        End If
    End Sub

    Private Sub sprBA_KeyDown(sender As Object, e As KeyEventArgs) Handles sprBA.KeyDown
        Dim lngActiveRowIndex As Integer = sprBA_Sheet1.ActiveRowIndex
        Dim lngActiveColIndex As Integer = sprBA_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprBA_Sheet1.IsSelected(lngActiveRowIndex, lngActiveColIndex) And Not sprBA_Sheet1.Columns(lngActiveColIndex).Locked Then
                If Not sprBA_Sheet1.Cells(lngActiveRowIndex, lngActiveColIndex).Locked Then
                    sprBA_Sheet1.Cells(lngActiveRowIndex, lngActiveColIndex).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Return Then

        End If
    End Sub

    Private Sub sprBA_Advance(sender As Object, e As AdvanceEventArgs) Handles sprBA.Advance
        If e.AdvanceNext = True Then
            With sprBA_Sheet1
                .RowCount += 1
            End With
        End If
    End Sub

    Private Sub sprIT_Advance(sender As Object, e As AdvanceEventArgs) Handles sprIT.Advance
        If e.AdvanceNext = True Then
            With sprIT_Sheet1
                .RowCount += 1
            End With
        End If
    End Sub

    Private Sub sprTDS2_KeyDown(sender As Object, e As KeyEventArgs) Handles sprTDS2.KeyDown
        Dim lngActiveRowIndex As Integer = sprTDS2_Sheet1.ActiveRowIndex
        Dim lngActiveColIndex As Integer = sprTDS2_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprTDS2_Sheet1.IsSelected(lngActiveRowIndex, lngActiveColIndex) And Not sprTDS2_Sheet1.Columns(lngActiveColIndex).Locked Then
                If Not sprTDS2_Sheet1.Cells(lngActiveRowIndex, lngActiveColIndex).Locked Then
                    sprTDS2_Sheet1.Cells(lngActiveRowIndex, lngActiveColIndex).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Return Then

        End If
    End Sub

    Private Sub sprTDS2_Advance(sender As Object, e As AdvanceEventArgs) Handles sprTDS2.Advance
        If e.AdvanceNext = True Then
            With sprTDS2_Sheet1
                .RowCount += 1
            End With
        End If
    End Sub
    ''' <summary>
    ''' Copies the text unchanged, so a new Schedule IT subtotal replaces whatever was typed in
    ''' txtTotalAdvTax and re-runs the taxes-paid sum.
    ''' </summary>
    Private Sub txtAdvTotal_TextChanged(sender As Object, e As EventArgs) Handles txtAdvTotal.TextChanged
        txtTotalAdvTax.Text = txtAdvTotal.Text
    End Sub

    ''' <summary>
    ''' Same copy for the 'SA Tax' subtotal into txtTotalSATax.
    ''' </summary>
    Private Sub txtSATotal_TextChanged(sender As Object, e As EventArgs) Handles txtSATotal.TextChanged
        txtTotalSATax.Text = txtSATotal.Text
    End Sub
    ''' <summary>
    ''' TDS claimed is the sum of both TDS schedule totals and is recomputed from either side.
    ''' Example: 4000 and 1500 give 5500, which flows on into taxes paid.
    ''' </summary>
    Private Sub txtTotalTDS1_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTDS1.TextChanged
        txtTotalTDSClaimed.Text = Val(txtTotalTDS1.Text) + Val(txtTotalTDS2.Text)
    End Sub

    Private Sub txtTotalTDS2_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTDS2.TextChanged
        txtTotalTDSClaimed.Text = Val(txtTotalTDS1.Text) + Val(txtTotalTDS2.Text)
    End Sub

    ''' <summary>
    ''' Delete clears the combo's selection by setting index -1; the cboAadhaar,
    ''' cboEmployerCategory, cboResStatus, cboSex, cboState and cboTaxStatus handlers below do the
    ''' same.
    ''' </summary>
    Private Sub cbo5A_KeyDown(sender As Object, e As KeyEventArgs) Handles cbo5A.KeyDown
        If e.KeyCode = Keys.Delete Then cbo5A.SelectedIndex = -1
    End Sub

    Private Sub cboAadhaar_KeyDown(sender As Object, e As KeyEventArgs) Handles cboAadhaar.KeyDown
        If e.KeyCode = Keys.Delete Then cboAadhaar.SelectedIndex = -1
    End Sub

    Private Sub cboEmployerCategory_KeyDown(sender As Object, e As KeyEventArgs) Handles cboEmployerCategory.KeyDown
        If e.KeyCode = Keys.Delete Then cboEmployerCategory.SelectedIndex = -1
    End Sub

    Private Sub cboResStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboResStatus.KeyDown
        If e.KeyCode = Keys.Delete Then cboResStatus.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' In this file sex is read only by GetStatusCodeForSalaryDetails, so a cleared sex affects the
    ''' surcharge the next time tax after rebate changes, giving 'G' instead of 'W' below both age
    ''' cutoffs.
    ''' </summary>
    Private Sub cboSex_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSex.KeyDown
        If e.KeyCode = Keys.Delete Then cboSex.SelectedIndex = -1
    End Sub

    Private Sub cboState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboState.KeyDown
        If e.KeyCode = Keys.Delete Then cboState.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' A status cleared here is set again by the next payable/refund calculation, because each of
    ''' its branches writes cboTaxStatus.
    ''' </summary>
    Private Sub cboTaxStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTaxStatus.KeyDown
        If e.KeyCode = Keys.Delete Then cboTaxStatus.SelectedIndex = -1
    End Sub
#End Region

#End Region


End Class
