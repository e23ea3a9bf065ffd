' Fills the ITR1 form from one saved return. LoadITR1 checks the database connection and then
' builds a query from the assessee number label, the assessment year label and the return type
' combo. It fetches the rows through Connect.GetTable and copies the columns of the first row into
' the form's controls: text boxes, combos, masked date boxes, two radio buttons and three cells of
' the bank-account spread sheet. Columns that some tables may lack are read only after
' Columns.Contains confirms they exist. Any runtime error is shown in a message box, and the
' procedure then ends with whatever it had already filled.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Xml.XPath
Imports FarPoint.Win.Spread
Imports System.Security.Cryptography
Partial Public Class frmITR1
    Inherits Form

    ''' <summary>
    ''' Reads lblAssesseeNo, lblAY and cboReturnType, so these must be set before the call. The
    ''' combos' Items lists must already be filled, because a stored value that is not in a list
    ''' clears that combo instead of showing the value.
    ''' </summary>
    Private Sub LoadITR1()
        ' Any error jumps to L1. The fields copied before the failing line keep their new values,
        ' and the later fields keep their old ones, so the form can end up half loaded.
        On Error GoTo L1

        Dim dtITR1 As New DataTable
        DataGateway.CheckDatabaseConnection()
        ' Val turns the label text into a number, so "12A" becomes 12 and an empty label becomes
        ' 0. The two text values have each single quote doubled, so a value such as O'Brien stays
        ' inside its quoted literal.
        Dim sql As String = "Select * From TDS_ITR1 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        dtITR1 = Connect.GetTable(sql)
        ' With no matching row, nothing is cleared and the controls keep their current contents.
        ' With several matching rows, only the first is used.
        If dtITR1.Rows.Count > 0 Then
            With dtITR1.Rows(0)
                ' Text fields turn DBNull into an empty string. IIf evaluates both branches, which
                ' is harmless here because .Item itself does not fail on DBNull.
                txtFirstName.Text = IIf(IsDBNull(.Item("FirstName")), "", .Item("FirstName")).ToString
                txtMiddleName.Text = IIf(IsDBNull(.Item("MiddleName")), "", .Item("MiddleName")).ToString
                txtLastName.Text = IIf(IsDBNull(.Item("LastName")), "", .Item("LastName")).ToString
                txtPAN.Text = IIf(IsDBNull(.Item("PAN")), "", .Item("PAN")).ToString

                ' The stored string is looked up in the combo's Items and assigned only on a
                ' match. Otherwise SelectedIndex -1 leaves the combo with no selection, so an
                ' unknown or stale code is never shown.
                If cboSex.Items.Contains(IIf(IsDBNull(.Item("Sex")), "", .Item("Sex")).ToString) Then
                    cboSex.Text = IIf(IsDBNull(.Item("Sex")), "", .Item("Sex")).ToString
                Else
                    cboSex.SelectedIndex = -1
                End If

                ' DBNull becomes "", which fails IsDate, so the mask is reset to its blank
                ' placeholder. A valid value is passed to the masked box in its string form as-is.
                If IsDate(IIf(IsDBNull(.Item("DOB")), "", .Item("DOB")).ToString) Then
                    mskDOB.Text = IIf(IsDBNull(.Item("DOB")), "", .Item("DOB")).ToString
                Else
                    mskDOB.Text = "__/__/____"
                End If

                txtWard.Text = IIf(IsDBNull(.Item("Ward")), "", .Item("Ward")).ToString
                txtFlat.Text = IIf(IsDBNull(.Item("Flat")), "", .Item("Flat")).ToString
                txtPremises.Text = IIf(IsDBNull(.Item("Premises")), "", .Item("Premises")).ToString
                txtRoad.Text = IIf(IsDBNull(.Item("Road")), "", .Item("Road")).ToString
                txtArea.Text = IIf(IsDBNull(.Item("Area")), "", .Item("Area")).ToString
                txtCity.Text = IIf(IsDBNull(.Item("City")), "", .Item("City")).ToString

                ' This uses the same match-or-clear rule as Sex. A state spelled differently from
                ' the list entry ends up with no selection.
                If cboState.Items.Contains(IIf(IsDBNull(.Item("State")), "", .Item("State")).ToString) Then
                    cboState.Text = IIf(IsDBNull(.Item("State")), "", .Item("State")).ToString
                Else
                    cboState.SelectedIndex = -1
                End If

                txtCountry.Text = IIf(IsDBNull(.Item("Country")), "", .Item("Country")).ToString
                txtPIN.Text = IIf(IsDBNull(.Item("Pincode")), "", .Item("Pincode")).ToString
                txtEmail.Text = IIf(IsDBNull(.Item("Email")), "", .Item("Email")).ToString
                txtSTD.Text = IIf(IsDBNull(.Item("STDCode")), "", .Item("STDCode")).ToString
                txtPhone.Text = IIf(IsDBNull(.Item("PhoneNo")), "", .Item("PhoneNo")).ToString
                txtMobile1.Text = IIf(IsDBNull(.Item("Mobile1")), "", .Item("Mobile1")).ToString
                txtMobile2.Text = IIf(IsDBNull(.Item("Mobile2")), "", .Item("Mobile2")).ToString

                ' Employer category, tax status, residential status, return code, the 5A flag and
                ' the Aadhaar-present flag all follow the same match-or-clear rule below.
                If cboEmployerCategory.Items.Contains(IIf(IsDBNull(.Item("EmpCategory")), "", .Item("EmpCategory")).ToString) Then
                    cboEmployerCategory.Text = IIf(IsDBNull(.Item("EmpCategory")), "", .Item("EmpCategory")).ToString
                Else
                    cboEmployerCategory.SelectedIndex = -1
                End If

                If cboTaxStatus.Items.Contains(IIf(IsDBNull(.Item("TaxStatus")), "", .Item("TaxStatus")).ToString) Then
                    cboTaxStatus.Text = IIf(IsDBNull(.Item("TaxStatus")), "", .Item("TaxStatus")).ToString
                Else
                    cboTaxStatus.SelectedIndex = -1
                End If

                If cboResStatus.Items.Contains(IIf(IsDBNull(.Item("ResStatus")), "", .Item("ResStatus")).ToString) Then
                    cboResStatus.Text = IIf(IsDBNull(.Item("ResStatus")), "", .Item("ResStatus")).ToString
                Else
                    cboResStatus.SelectedIndex = -1
                End If

                If cboRetCode.Items.Contains(IIf(IsDBNull(.Item("RetCode")), "", .Item("RetCode")).ToString) Then
                    cboRetCode.Text = IIf(IsDBNull(.Item("RetCode")), "", .Item("RetCode")).ToString
                Else
                    cboRetCode.SelectedIndex = -1
                End If

                If cbo5A.Items.Contains(IIf(IsDBNull(.Item("Is5AApplicable")), "", .Item("Is5AApplicable")).ToString) Then
                    cbo5A.Text = IIf(IsDBNull(.Item("Is5AApplicable")), "", .Item("Is5AApplicable")).ToString
                Else
                    cbo5A.SelectedIndex = -1
                End If

                txtSpousePAN.Text = IIf(IsDBNull(.Item("PANOfSpouse")), "", .Item("PANOfSpouse")).ToString

                If cboAadhaar.Items.Contains(IIf(IsDBNull(.Item("AdhaarPresent")), "", .Item("AdhaarPresent")).ToString) Then
                    cboAadhaar.Text = IIf(IsDBNull(.Item("AdhaarPresent")), "", .Item("AdhaarPresent")).ToString
                Else
                    cboAadhaar.SelectedIndex = -1
                End If

                txtAadhaar.Text = IIf(IsDBNull(.Item("AadhaarNo")), "", .Item("AadhaarNo")).ToString
                txtOriginalReceiptNo.Text = IIf(IsDBNull(.Item("OrgReceiptNo")), "", .Item("OrgReceiptNo")).ToString

                ' The original-return date and the notice date use the same IsDate test. For
                ' example, a null or non-date value such as "NA" resets the mask to "__/__/____".
                If IsDate(IIf(IsDBNull(.Item("OrgRetDate")), "", .Item("OrgRetDate")).ToString) Then
                    mskDateOfOriginalReturn.Text = IIf(IsDBNull(.Item("OrgRetDate")), "", .Item("OrgRetDate")).ToString
                Else
                    mskDateOfOriginalReturn.Text = "__/__/____"
                End If

                If IsDate(IIf(IsDBNull(.Item("NoticeDate")), "", .Item("NoticeDate")).ToString) Then
                    mskNoticeDate.Text = IIf(IsDBNull(.Item("NoticeDate")), "", .Item("NoticeDate")).ToString
                Else
                    mskNoticeDate.Text = "__/__/____"
                End If

                ' Amount fields turn DBNull into the number 0, so a null SalIncome shows "0"
                ' rather than an empty box.
                txtSalIncome.Text = IIf(IsDBNull(.Item("SalIncome")), 0, .Item("SalIncome")).ToString
                ' The flag checks the radio button only when Val of its text equals 1. A null
                ' (read as 0), 2 or any non-numeric text unchecks it.
                If Val(IIf(IsDBNull(.Item("SelfAccoupied")), 0, .Item("SelfAccoupied")).ToString) = 1 Then
                    radSelfOccupied.Checked = True
                Else
                    radSelfOccupied.Checked = False
                End If

                ' The let-out radio is assigned after the self-occupied one. If both share a
                ' container and both flags are 1, the auto-check behaviour of radio buttons leaves
                ' only this one checked.
                If Val(IIf(IsDBNull(.Item("LetOut")), 0, .Item("LetOut")).ToString) = 1 Then
                    radLetOut.Checked = True
                Else
                    radLetOut.Checked = False
                End If

                txtHPIncome.Text = IIf(IsDBNull(.Item("HPIncome")), 0, .Item("HPIncome")).ToString
                txtOtherIncome.Text = IIf(IsDBNull(.Item("OtherIncome")), 0, .Item("OtherIncome")).ToString
                txt80C.Text = IIf(IsDBNull(.Item("Ded80C")), 0, .Item("Ded80C")).ToString
                txt80CCC.Text = IIf(IsDBNull(.Item("Ded80CCC")), 0, .Item("Ded80CCC")).ToString
                txt80CCD1.Text = IIf(IsDBNull(.Item("Ded80CCD1")), 0, .Item("Ded80CCD1")).ToString
                txt80CCD2.Text = IIf(IsDBNull(.Item("Ded80CCD2")), 0, .Item("Ded80CCD2")).ToString
                txt80CCG.Text = IIf(IsDBNull(.Item("Ded80CCG")), 0, .Item("Ded80CCG")).ToString
                txt80D.Text = IIf(IsDBNull(.Item("Ded80D")), 0, .Item("Ded80D")).ToString
                txt80DD.Text = IIf(IsDBNull(.Item("Ded80DD")), 0, .Item("Ded80DD")).ToString
                txt80DDB.Text = IIf(IsDBNull(.Item("Ded80DDB")), 0, .Item("Ded80DDB")).ToString
                txt80E.Text = IIf(IsDBNull(.Item("Ded80E")), 0, .Item("Ded80E")).ToString
                txt80EE.Text = IIf(IsDBNull(.Item("Ded80EE")), 0, .Item("Ded80EE")).ToString
                txt80G.Text = IIf(IsDBNull(.Item("Ded80G")), 0, .Item("Ded80G")).ToString
                txt80GG.Text = IIf(IsDBNull(.Item("Ded80GG")), 0, .Item("Ded80GG")).ToString
                txt80GGA.Text = IIf(IsDBNull(.Item("Ded80GGA")), 0, .Item("Ded80GGA")).ToString
                txt80GGC.Text = IIf(IsDBNull(.Item("Ded80GGC")), 0, .Item("Ded80GGC")).ToString
                txt80RRB.Text = IIf(IsDBNull(.Item("Ded80RRB")), 0, .Item("Ded80RRB")).ToString
                txt80QQB.Text = IIf(IsDBNull(.Item("Ded80QQB")), 0, .Item("Ded80QQB")).ToString
                txt80TTA.Text = IIf(IsDBNull(.Item("Ded80TTA")), 0, .Item("Ded80TTA")).ToString
                txt80U.Text = IIf(IsDBNull(.Item("Ded80U")), 0, .Item("Ded80U")).ToString
                ' Totals, tax, rebate, surcharge, cess, interest and refund are shown as stored.
                ' Nothing is recomputed here, so these boxes reflect what was saved even if the
                ' component amounts would give a different result.
                txtTotalDeduction.Text = IIf(IsDBNull(.Item("DedTotalDeduction")), 0, .Item("DedTotalDeduction")).ToString
                txtTaxableIncome.Text = IIf(IsDBNull(.Item("TaxableIncome")), 0, .Item("TaxableIncome")).ToString
                txtTaxPayableOnTotalIncome.Text = IIf(IsDBNull(.Item("TaxOnIncome")), 0, .Item("TaxOnIncome")).ToString
                txtRebate87A.Text = IIf(IsDBNull(.Item("Revate87A")), 0, .Item("Revate87A")).ToString
                txtTaxAfterRebate.Text = IIf(IsDBNull(.Item("TaxAfterRebate")), 0, .Item("TaxAfterRebate")).ToString
                txtSurcharge.Text = IIf(IsDBNull(.Item("Surcharge")), 0, .Item("Surcharge")).ToString
                txtCess.Text = IIf(IsDBNull(.Item("Cess")), 0, .Item("Cess")).ToString
                txtTotalTaxSCCess.Text = IIf(IsDBNull(.Item("TotalTaxSCCess")), 0, .Item("TotalTaxSCCess")).ToString
                txtRelief.Text = IIf(IsDBNull(.Item("Relief89")), 0, .Item("Relief89")).ToString
                txtTaxAfterRelief.Text = IIf(IsDBNull(.Item("TaxAfterRelief")), 0, .Item("TaxAfterRelief")).ToString
                txt234A.Text = IIf(IsDBNull(.Item("Int234A")), 0, .Item("Int234A")).ToString
                txt234B.Text = IIf(IsDBNull(.Item("Int234B")), 0, .Item("Int234B")).ToString
                txt234C.Text = IIf(IsDBNull(.Item("Int234C")), 0, .Item("Int234C")).ToString
                txtTotalTaxAndInterest.Text = IIf(IsDBNull(.Item("TotalTaxInterest")), 0, .Item("TotalTaxInterest")).ToString
                txtTotalAdvTax.Text = IIf(IsDBNull(.Item("AdvPaid")), 0, .Item("AdvPaid")).ToString
                txtTotalSATax.Text = IIf(IsDBNull(.Item("SAPaid")), 0, .Item("SAPaid")).ToString
                txtTotalTDSClaimed.Text = IIf(IsDBNull(.Item("TotalTDSClaim")), 0, .Item("TotalTDSClaim")).ToString
                txtTotalTaxesPaid.Text = IIf(IsDBNull(.Item("TotalTaxesPaid")), 0, .Item("TotalTaxesPaid")).ToString
                txtTotalPayable.Text = IIf(IsDBNull(.Item("TotalPayable")), 0, .Item("TotalPayable")).ToString
                txtRefund.Text = IIf(IsDBNull(.Item("Refund")), 0, .Item("Refund")).ToString
                ' The bank details go only into row 0 of the spread sheet: column 4 holds the
                ' account number, column 6 the account type and column 1 the IFSC code. Any other
                ' rows are left as they were.
                sprBA_Sheet1.Cells(0, 4).Text = IIf(IsDBNull(.Item("AccountNo")), "", .Item("AccountNo")).ToString
                sprBA_Sheet1.Cells(0, 6).Text = IIf(IsDBNull(.Item("AccountType")), "", .Item("AccountType")).ToString
                sprBA_Sheet1.Cells(0, 1).Text = IIf(IsDBNull(.Item("IFSCCode")), "", .Item("IFSCCode")).ToString
                txtAgriExempt.Text = IIf(IsDBNull(.Item("AgriExempt")), 0, .Item("AgriExempt")).ToString
                txtOtherExempt.Text = IIf(IsDBNull(.Item("OtherExempt")), 0, .Item("OtherExempt")).ToString
                txtExemptIncome.Text = IIf(IsDBNull(.Item("ExemptIncome")), 0, .Item("ExemptIncome")).ToString
                txtVerName.Text = IIf(IsDBNull(.Item("VerName")), "", .Item("VerName")).ToString
                txtSonDaughter.Text = IIf(IsDBNull(.Item("SonDaughterOf")), "", .Item("SonDaughterOf")).ToString
                txtPlace.Text = IIf(IsDBNull(.Item("FormPlace")), "", .Item("FormPlace")).ToString
                ' The verification date follows the same IsDate rule as the other masked dates.
                If IsDate(IIf(IsDBNull(.Item("FormDate")), "", .Item("FormDate")).ToString) Then
                    mskDate.Text = IIf(IsDBNull(.Item("FormDate")), "", .Item("FormDate")).ToString
                Else
                    mskDate.Text = "__/__/____"
                End If
                txtTRPName.Text = IIf(IsDBNull(.Item("TRPName")), "", .Item("TRPName")).ToString
                txtTRPPin.Text = IIf(IsDBNull(.Item("TRPPin")), "", .Item("TRPPin")).ToString
                ' The TRP amount defaults to 0, while the TRP name and PIN default to empty text.
                txtTRPAmtPaid.Text = IIf(IsDBNull(.Item("TRPAmount")), 0, .Item("TRPAmount")).ToString

                ' Each column below is read only when the result table has it. Without these
                ' checks, indexing a missing column would raise an error and send control to L1,
                ' skipping every field after it. When a column is absent, its box keeps its
                ' current text.
                If dtITR1.Columns.Contains("Ded80CCD1B") Then
                    txt80CCD1B.Text = IIf(IsDBNull(.Item("Ded80CCD1B")), 0, .Item("Ded80CCD1B")).ToString
                End If
                If dtITR1.Columns.Contains("TotalTCSClaim") Then
                    txtTotalTCSClaimed.Text = IIf(IsDBNull(.Item("TotalTCSClaim")), 0, .Item("TotalTCSClaim")).ToString
                End If
                If dtITR1.Columns.Contains("LandAmt") Then
                    txtLand.Text = IIf(IsDBNull(.Item("LandAmt")), 0, .Item("LandAmt")).ToString
                End If
                If dtITR1.Columns.Contains("BuildingAmt") Then
                    txtBuilding.Text = IIf(IsDBNull(.Item("BuildingAmt")), 0, .Item("BuildingAmt")).ToString
                End If
                If dtITR1.Columns.Contains("CashInHandAmt") Then
                    txtCashInHand.Text = IIf(IsDBNull(.Item("CashInHandAmt")), 0, .Item("CashInHandAmt")).ToString
                End If
                If dtITR1.Columns.Contains("JewelleryAmt") Then
                    txtJewellery.Text = IIf(IsDBNull(.Item("JewelleryAmt")), 0, .Item("JewelleryAmt")).ToString
                End If
                If dtITR1.Columns.Contains("VehiclesAmt") Then
                    txtVehicles.Text = IIf(IsDBNull(.Item("VehiclesAmt")), 0, .Item("VehiclesAmt")).ToString
                End If
                ' AssetLiability is treated as an amount like the other asset figures and defaults
                ' to 0.
                If dtITR1.Columns.Contains("AssetLiability") Then
                    txtAssetLiability.Text = IIf(IsDBNull(.Item("AssetLiability")), 0, .Item("AssetLiability")).ToString
                End If
            End With
        End If

' This is the single exit point for both the normal path and the error path.
L0:
        Exit Sub
L1:
        ' Err.Description is added on a new line so the user sees which procedure failed and why.
        MsgBox("Error at frmITR1 : LoadITR1 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state before leaving, so the error does not carry into the
        ' caller.
        Resume L0
    End Sub

End Class
