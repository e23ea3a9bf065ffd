' Saves what the ITR1 form shows into the TDS_ITR1 table as one row, keyed by assessee number,
' assessment year and return type. If no row matches, a new row is inserted; otherwise the
' matching row is overwritten. The method prepares the table and connection, loads the matching
' rows, copies each control into its column, then writes the table back using the same query. Any
' runtime error goes to one handler that reports it and exits.
Imports Newtonsoft.Json.Linq
Imports System.Net.Mail
Imports HtmlAgilityPack
Imports Newtonsoft.Json
Imports System.Data.OleDb

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    Private Sub SaveITR1()
        ' Any runtime error from here to the update jumps to L1. This includes a column the table
        ' lacks. The remaining assignments and the save are then skipped.
        On Error GoTo L1
        Dim SQL As String
        Dim DR As DataRow
        Dim DT As New DataTable

        Call checkITR1Table()

        Call DataGateway.CheckDatabaseConnection()

        ' Val turns the assessee label into a number, so "12A" gives 12 and blank gives 0. Single
        ' quotes in AY and return type are doubled, so O'X becomes O''X and the literal stays
        ' intact. UpdateDataSet reuses this same string at the end.
        SQL = "Select * From TDS_ITR1 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"

        DT = Connect.GetTable(SQL)

        ' With no match, the row is created detached and added only after every column is filled.
        ' With several matches, only the first row is updated.
        If DT.Rows.Count = 0 Then
            DR = DT.NewRow()
        Else
            DR = DT.Rows(0)
        End If

        ' The key columns are rewritten even for an existing row, with the same values that
        ' selected it.
        DR("AssesseeNo") = Val(lblAssesseeNo.Text)
        DR("AY") = lblAY.Text
        DR("ReturnType") = cboReturnType.Text

        DR("FirstName") = txtFirstName.Text
        DR("MiddleName") = txtMiddleName.Text
        DR("LastName") = txtLastName.Text
        DR("PAN") = txtPAN.Text
        DR("Sex") = cboSex.Text
        DR("DOB") = mskDOB.Text
        DR("Ward") = txtWard.Text
        DR("Flat") = txtFlat.Text
        DR("Premises") = txtPremises.Text
        DR("Road") = txtRoad.Text
        DR("Area") = txtArea.Text
        DR("City") = txtCity.Text
        DR("State") = cboState.Text
        DR("Country") = txtCountry.Text
        DR("Pincode") = txtPIN.Text
        DR("Email") = txtEmail.Text
        DR("STDCode") = txtSTD.Text
        DR("PhoneNo") = txtPhone.Text
        DR("Mobile1") = txtMobile1.Text
        DR("Mobile2") = txtMobile2.Text
        DR("EmpCategory") = cboEmployerCategory.Text
        DR("TaxStatus") = cboTaxStatus.Text
        DR("ResStatus") = cboResStatus.Text
        DR("RetCode") = cboRetCode.Text
        DR("Is5AApplicable") = cbo5A.Text
        DR("PANOfSpouse") = txtSpousePAN.Text
        DR("AdhaarPresent") = cboAadhaar.Text
        DR("AadhaarNo") = txtAadhaar.Text
        DR("OrgReceiptNo") = txtOriginalReceiptNo.Text
        DR("OrgRetDate") = mskDateOfOriginalReturn.Text
        DR("NoticeDate") = mskNoticeDate.Text

        ' Val reads only the leading number. "1,500" gives 1, and blank or non-numeric text gives
        ' 0.
        DR("SalIncome") = Val(txtSalIncome.Text)
        ' Each option is stored as 1 or 0. If neither button is checked, both are 0.
        DR("SelfAccoupied") = Val(IIf(radSelfOccupied.Checked = True, 1, 0))
        DR("LetOut") = Val(IIf(radLetOut.Checked = True, 1, 0))
        DR("HPIncome") = Val(txtHPIncome.Text)
        DR("OtherIncome") = Val(txtOtherIncome.Text)

        DR("Ded80C") = Val(txt80C.Text)
        DR("Ded80CCC") = Val(txt80CCC.Text)
        DR("Ded80CCD1") = Val(txt80CCD1.Text)

        ' The optional columns are written only when the loaded table has them, so a table without
        ' them still saves. Every other column is assumed present.
        If DT.Columns.Contains("Ded80CCD1B") Then
            DR("Ded80CCD1B") = Val(txt80CCD1B.Text)
        End If

        DR("Ded80CCD2") = Val(txt80CCD2.Text)
        DR("Ded80CCG") = Val(txt80CCG.Text)
        DR("Ded80D") = Val(txt80D.Text)
        DR("Ded80DD") = Val(txt80DD.Text)

        DR("Ded80DDB") = Val(txt80DDB.Text)
        DR("Ded80E") = Val(txt80E.Text)
        DR("Ded80EE") = Val(txt80EE.Text)
        DR("Ded80G") = Val(txt80G.Text)
        DR("Ded80GG") = Val(txt80GG.Text)
        DR("Ded80GGA") = Val(txt80GGA.Text)
        DR("Ded80GGC") = Val(txt80GGC.Text)
        DR("Ded80RRB") = Val(txt80RRB.Text)
        DR("Ded80QQB") = Val(txt80QQB.Text)
        DR("Ded80TTA") = Val(txt80TTA.Text)
        DR("Ded80U") = Val(txt80U.Text)
        DR("DedTotalDeduction") = Val(txtTotalDeduction.Text)
        DR("TaxableIncome") = Val(txtTaxableIncome.Text)
        DR("TaxOnIncome") = Val(txtTaxPayableOnTotalIncome.Text)

        DR("Revate87A") = Val(txtRebate87A.Text)
        DR("TaxAfterRebate") = Val(txtTaxAfterRebate.Text)
        DR("Surcharge") = Val(txtSurcharge.Text)
        DR("Cess") = Val(txtCess.Text)
        DR("TotalTaxSCCess") = Val(txtTotalTaxSCCess.Text)
        DR("Relief89") = Val(txtRelief.Text)
        DR("TaxAfterRelief") = Val(txtTaxAfterRelief.Text)
        DR("Int234A") = Val(txt234A.Text)
        DR("Int234B") = Val(txt234B.Text)
        DR("Int234C") = Val(txt234C.Text)
        DR("TotalTaxInterest") = Val(txtTotalTaxAndInterest.Text)
        DR("AdvPaid") = Val(txtTotalAdvTax.Text)
        DR("SAPaid") = Val(txtTotalSATax.Text)
        DR("TotalTDSClaim") = Val(txtTotalTDSClaimed.Text)
        ' Same presence check as the other optional columns.
        If DT.Columns.Contains("TotalTCSClaim") Then
            DR("TotalTCSClaim") = Val(txtTotalTCSClaimed.Text)
        End If

        DR("TotalTaxesPaid") = Val(txtTotalTaxesPaid.Text)
        DR("TotalPayable") = Val(txtTotalPayable.Text)
        DR("Refund") = Val(txtRefund.Text)
        DR("AgriExempt") = Val(txtAgriExempt.Text)
        DR("OtherExempt") = Val(txtOtherExempt.Text)
        DR("ExemptIncome") = Val(txtExemptIncome.Text)
        DR("VerName") = txtVerName.Text
        DR("SonDaughterOf") = txtSonDaughter.Text
        DR("FormPlace") = txtPlace.Text
        DR("FormDate") = mskDate.Text
        DR("TRPName") = txtTRPName.Text
        DR("TRPPin") = txtTRPPin.Text
        DR("TRPAmount") = Val(txtTRPAmtPaid.Text)


        ' The asset amounts below use the same optional-column check.
        If DT.Columns.Contains("LandAmt") Then
            DR("LandAmt") = Val(txtLand.Text)
        End If

        If DT.Columns.Contains("BuildingAmt") Then
            DR("BuildingAmt") = Val(txtBuilding.Text)
        End If

        If DT.Columns.Contains("CashInHandAmt") Then
            DR("CashInHandAmt") = Val(txtCashInHand.Text)
        End If

        If DT.Columns.Contains("JewelleryAmt") Then
            DR("JewelleryAmt") = Val(txtJewellery.Text)
        End If

        If DT.Columns.Contains("VehiclesAmt") Then
            DR("VehiclesAmt") = Val(txtVehicles.Text)
        End If

        If DT.Columns.Contains("AssetLiability") Then
            DR("AssetLiability") = Val(txtAssetLiability.Text)
        End If


        ' For the new-row case the count is still zero here, because DR was never attached
        ' earlier. This test therefore repeats the choice made above.
        If DT.Rows.Count = 0 Then
            DT.Rows.Add(DR)
        End If

        ' The success message appears only if this call raises no error.
        Call Connect.UpdateDataSet(SQL, DT)

        MsgBox("Data Saved Successfully")

' L0 is the single exit shared by the normal path and the error path.
L0:
        Exit Sub
L1:
        MsgBox("Error at frmITR1 : SaveITR1 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and leaves through L0, so the error message is shown only
        ' once.
        Resume L0

    End Sub


End Class
