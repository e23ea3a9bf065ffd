' Gives the Form 15CA entry form its keyboard behaviour and a small XML export. Enter handlers on
' the text boxes and masked date boxes select the whole content, KeyDown handlers on the combo
' boxes clear the chosen item when Delete is pressed, and a button click writes an XML header to a
' file the user picks. The handlers share no state; each one touches only the control named in its
' Handles clause, which the language requires to be declared WithEvents in another part of this
' partial class. The export proceeds only after the save dialog returns OK, and then writes
' elements strictly in call order. The System.Xml import supplies XmlTextWriter and the Formatting
' enum used there.
Imports System.Xml

Partial Public Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    '*******************************
    '' TEXTBOX ENTER PROCEDURES DO NOT ADD CODE HERE
    '*******************************
    '*********** FORM 15CA NEW - TOP FRAME ***************
    Private Sub txtCRemitterAOCode_Enter(sender As Object, e As EventArgs) Handles txtCRemitterAOCode.Enter
        ' Selecting all text on Enter means the first keystroke replaces the whole value instead
        ' of inserting into it. Every text box on this form follows the same rule.
        txtCRemitterAOCode.SelectAll()
    End Sub
    ''' <summary>
    ''' Only the Handles clause connects this method to its control, so if the control is renamed in
    ''' the designer this clause must be renamed too, or the project stops compiling.
    ''' </summary>
    Private Sub txtCRemitterAONumber_Enter(sender As Object, e As EventArgs) Handles txtCRemitterAONumber.Enter
        txtCRemitterAONumber.SelectAll()
    End Sub


    ''' <summary>
    ''' Enter fires whenever focus arrives, whether by Tab, by a mouse click or by code calling
    ''' Focus. On an empty box SelectAll selects nothing, so the call is harmless there.
    ''' </summary>
    Private Sub txtCRemitterAOType_Enter(sender As Object, e As EventArgs) Handles txtCRemitterAOType.Enter
        txtCRemitterAOType.SelectAll()
    End Sub

    ''' <summary>
    ''' Each handler names its own control instead of casting sender. A copied handler for a new
    ''' field therefore needs both its Handles clause and its body changed, and a mismatch would
    ''' select text in a different box.
    ''' </summary>
    Private Sub txtCRemitterArea_Enter(sender As Object, e As EventArgs) Handles txtCRemitterArea.Enter
        txtCRemitterArea.SelectAll()
    End Sub

    ''' <summary>
    ''' SelectAll only moves the selection and leaves Text unchanged, so entering a field raises no
    ''' TextChanged event and runs no logic tied to text changes.
    ''' </summary>
    Private Sub txtCRemitterCity_Enter(sender As Object, e As EventArgs) Handles txtCRemitterCity.Enter
        txtCRemitterCity.SelectAll()
    End Sub

    ''' <summary>
    ''' The selection is lost as soon as the user presses an arrow key or clicks inside the text, so
    ''' overwriting happens only on the first keystroke after entry.
    ''' </summary>
    Private Sub txtCRemitterEmail_Enter(sender As Object, e As EventArgs) Handles txtCRemitterEmail.Enter
        txtCRemitterEmail.SelectAll()
    End Sub

    Private Sub txtCRemitterFlat_Enter(sender As Object, e As EventArgs) Handles txtCRemitterFlat.Enter
        txtCRemitterFlat.SelectAll()
    End Sub
    Private Sub txtCRemitterName_Enter(sender As Object, e As EventArgs) Handles txtCRemitterName.Enter
        txtCRemitterName.SelectAll()
    End Sub

    ''' <summary>
    ''' The selected value is replaced on the first keystroke. The old value is not kept anywhere,
    ''' so only the text box's own undo can bring it back.
    ''' </summary>
    Private Sub txtCRemitterPAN_Enter(sender As Object, e As EventArgs) Handles txtCRemitterPAN.Enter
        txtCRemitterPAN.SelectAll()
    End Sub

    Private Sub txtCRemitterPhone_Enter(sender As Object, e As EventArgs) Handles txtCRemitterPhone.Enter
        txtCRemitterPhone.SelectAll()
    End Sub

    Private Sub txtCRemitterPincode_Enter(sender As Object, e As EventArgs) Handles txtCRemitterPincode.Enter
        txtCRemitterPincode.SelectAll()
    End Sub

    Private Sub txtCRemitterPremises_Enter(sender As Object, e As EventArgs) Handles txtCRemitterPremises.Enter
        txtCRemitterPremises.SelectAll()
    End Sub

    Private Sub txtCRemitterPrincipalPlaceOfBusiness_Enter(sender As Object, e As EventArgs) Handles txtCRemitterPrincipalPlaceOfBusiness.Enter
        txtCRemitterPrincipalPlaceOfBusiness.SelectAll()
    End Sub
    Private Sub txtCRemitterRangeCode_Enter(sender As Object, e As EventArgs) Handles txtCRemitterRangeCode.Enter
        txtCRemitterRangeCode.SelectAll()
    End Sub

    Private Sub txtCRemitterRoad_Enter(sender As Object, e As EventArgs) Handles txtCRemitterRoad.Enter
        txtCRemitterRoad.SelectAll()
    End Sub
    Private Sub txtCRemitterTAN_Enter(sender As Object, e As EventArgs) Handles txtCRemitterTAN.Enter
        txtCRemitterTAN.SelectAll()
    End Sub

    Private Sub txtCRoyaltyArtical_Enter(sender As Object, e As EventArgs) Handles txtCRoyaltyArtical.Enter
        txtCRoyaltyArtical.SelectAll()
    End Sub

    ''' <summary>
    ''' A rate typed here replaces the whole old figure. For example, typing 15 over a selected 10
    ''' gives 15, not 1015 or 1510.
    ''' </summary>
    Private Sub txtCRoyaltyTDSRate_Enter(sender As Object, e As EventArgs) Handles txtCRoyaltyTDSRate.Enter
        txtCRoyaltyTDSRate.SelectAll()
    End Sub

    Private Sub txtCSTCG_Enter(sender As Object, e As EventArgs) Handles txtCSTCG.Enter
        txtCSTCG.SelectAll()
    End Sub

    Private Sub txtCTaxableIncomeDTAA_Enter(sender As Object, e As EventArgs) Handles txtCTaxableIncomeDTAA.Enter
        txtCTaxableIncomeDTAA.SelectAll()
    End Sub

    Private Sub txtCTaxLiability_Enter(sender As Object, e As EventArgs) Handles txtCTaxLiability.Enter
        txtCTaxLiability.SelectAll()
    End Sub
    ''' <summary>
    ''' The foreign-currency and INR tax fields follow the same rule, so each amount is entered
    ''' fresh rather than edited digit by digit.
    ''' </summary>
    Private Sub txtCTDSForeign_Enter(sender As Object, e As EventArgs) Handles txtCTDSForeign.Enter
        txtCTDSForeign.SelectAll()
    End Sub

    Private Sub txtCTDSINR_Enter(sender As Object, e As EventArgs) Handles txtCTDSINR.Enter
        txtCTDSINR.SelectAll()
    End Sub

    Private Sub txtCVerPlace_Enter(sender As Object, e As EventArgs) Handles txtCVerPlace.Enter
        txtCVerPlace.SelectAll()
    End Sub

    '*********** FORM 15CA NEW - BOTTOM FRAME ***************
    Private Sub txtDRemittanceAmtPayableForeignCurrency_Enter(sender As Object, e As EventArgs) Handles txtDRemittanceAmtPayableForeignCurrency.Enter
        ' Amount fields select all on entry so a new figure overwrites the old one instead of
        ' being appended to it.
        txtDRemittanceAmtPayableForeignCurrency.SelectAll()
    End Sub
    ''' <summary>
    ''' The INR amount pairs with the foreign-currency amount above, and both use the same
    ''' select-on-entry rule.
    ''' </summary>
    Private Sub txtDRemittanceAmtPayableINR_Enter(sender As Object, e As EventArgs) Handles txtDRemittanceAmtPayableINR.Enter
        txtDRemittanceAmtPayableINR.SelectAll()
    End Sub
    Private Sub txtDRemittanceBankBranch_Enter(sender As Object, e As EventArgs) Handles txtDRemittanceBankBranch.Enter
        txtDRemittanceBankBranch.SelectAll()
    End Sub
    Private Sub txtDRemittanceBSRCode_Enter(sender As Object, e As EventArgs) Handles txtDRemittanceBSRCode.Enter
        txtDRemittanceBSRCode.SelectAll()
    End Sub
    Private Sub txtDRemittanceOtherBank_Enter(sender As Object, e As EventArgs) Handles txtDRemittanceOtherBank.Enter
        txtDRemittanceOtherBank.SelectAll()
    End Sub
    Private Sub txtDRemittanceOtherNature_Enter(sender As Object, e As EventArgs) Handles txtDRemittanceOtherNature.Enter
        txtDRemittanceOtherNature.SelectAll()
    End Sub
    Private Sub txtDRemitteeArea_Enter(sender As Object, e As EventArgs) Handles txtDRemitteeArea.Enter
        txtDRemitteeArea.SelectAll()
    End Sub
    Private Sub txtDRemitteeCity_Enter(sender As Object, e As EventArgs) Handles txtDRemitteeCity.Enter
        txtDRemitteeCity.SelectAll()
    End Sub
    Private Sub txtDRemitteeEmail_Enter(sender As Object, e As EventArgs) Handles txtDRemitteeEmail.Enter
        txtDRemitteeEmail.SelectAll()
    End Sub
    Private Sub txtDRemitteeFlat_Enter(sender As Object, e As EventArgs) Handles txtDRemitteeFlat.Enter
        txtDRemitteeFlat.SelectAll()
    End Sub
    ''' <summary>
    ''' Remittee and remitter address fields in this frame repeat the rule one handler per box. A
    ''' new address field needs its own handler to behave the same way.
    ''' </summary>
    Private Sub txtDRemitteeName_Enter(sender As Object, e As EventArgs) Handles txtDRemitteeName.Enter
        txtDRemitteeName.SelectAll()
    End Sub
    Private Sub txtDRemitteeOtherCountryOfRemittance_Enter(sender As Object, e As EventArgs) Handles txtDRemitteeOtherCountryOfRemittance.Enter
        txtDRemitteeOtherCountryOfRemittance.SelectAll()
    End Sub
    Private Sub txtDRemitteeOtherCurrency_Enter(sender As Object, e As EventArgs) Handles txtDRemitteeOtherCurrency.Enter
        txtDRemitteeOtherCurrency.SelectAll()
    End Sub
    Private Sub txtDRemitteePAN_Enter(sender As Object, e As EventArgs) Handles txtDRemitteePAN.Enter
        txtDRemitteePAN.SelectAll()
    End Sub
    Private Sub txtDRemitteePhone_Enter(sender As Object, e As EventArgs) Handles txtDRemitteePhone.Enter
        txtDRemitteePhone.SelectAll()
    End Sub
    Private Sub txtDRemitteePremises_Enter(sender As Object, e As EventArgs) Handles txtDRemitteePremises.Enter
        txtDRemitteePremises.SelectAll()
    End Sub
    Private Sub txtDRemitteeRoad_Enter(sender As Object, e As EventArgs) Handles txtDRemitteeRoad.Enter
        txtDRemitteeRoad.SelectAll()
    End Sub
    Private Sub txtDRemitteeZipCode_Enter(sender As Object, e As EventArgs) Handles txtDRemitteeZipCode.Enter
        txtDRemitteeZipCode.SelectAll()
    End Sub
    Private Sub txtDRemitterArea_Enter(sender As Object, e As EventArgs) Handles txtDRemitterArea.Enter
        txtDRemitterArea.SelectAll()
    End Sub
    Private Sub txtDRemitterCity_Enter(sender As Object, e As EventArgs) Handles txtDRemitterCity.Enter
        txtDRemitterCity.SelectAll()
    End Sub
    Private Sub txtDRemitterEmail_Enter(sender As Object, e As EventArgs) Handles txtDRemitterEmail.Enter
        txtDRemitterEmail.SelectAll()
    End Sub
    Private Sub txtDRemitterFlat_Enter(sender As Object, e As EventArgs) Handles txtDRemitterFlat.Enter
        txtDRemitterFlat.SelectAll()
    End Sub
    Private Sub txtDRemitterName_Enter(sender As Object, e As EventArgs) Handles txtDRemitterName.Enter
        txtDRemitterName.SelectAll()
    End Sub
    Private Sub txtDRemitterPAN_Enter(sender As Object, e As EventArgs) Handles txtDRemitterPAN.Enter
        txtDRemitterPAN.SelectAll()
    End Sub
    Private Sub txtDRemitterPhone_Enter(sender As Object, e As EventArgs) Handles txtDRemitterPhone.Enter
        txtDRemitterPhone.SelectAll()
    End Sub
    Private Sub txtDRemitterPIN_Enter(sender As Object, e As EventArgs) Handles txtDRemitterPIN.Enter
        txtDRemitterPIN.SelectAll()
    End Sub
    Private Sub txtDRemitterPremises_Enter(sender As Object, e As EventArgs) Handles txtDRemitterPremises.Enter
        txtDRemitterPremises.SelectAll()
    End Sub
    Private Sub txtDRemitterRoad_Enter(sender As Object, e As EventArgs) Handles txtDRemitterRoad.Enter
        txtDRemitterRoad.SelectAll()
    End Sub
    Private Sub txtDRemitterTAN_Enter(sender As Object, e As EventArgs) Handles txtDRemitterTAN.Enter
        txtDRemitterTAN.SelectAll()
    End Sub
    ''' <summary>
    ''' The verification fields at the end of this frame select all on entry, like the data fields
    ''' above them.
    ''' </summary>
    Private Sub txtDVerCapacity_Enter(sender As Object, e As EventArgs) Handles txtDVerCapacity.Enter
        txtDVerCapacity.SelectAll()
    End Sub
    Private Sub txtDVerName_Enter(sender As Object, e As EventArgs) Handles txtDVerName.Enter
        txtDVerName.SelectAll()
    End Sub
    Private Sub txtDVerPlace_Enter(sender As Object, e As EventArgs) Handles txtDVerPlace.Enter
        txtDVerPlace.SelectAll()
    End Sub
    Private Sub txtDVerSonDaughter_Enter(sender As Object, e As EventArgs) Handles txtDVerSonDaughter.Enter
        txtDVerSonDaughter.SelectAll()
    End Sub
    ''' <summary>
    ''' txtLeft sits in this list though its name carries no frame letter; it needs this handler to
    ''' get the same behaviour as the fields around it.
    ''' </summary>
    Private Sub txtLeft_Enter(sender As Object, e As EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub
    Private Sub txtRecipientRoad_Enter(sender As Object, e As EventArgs) Handles txtRecipientRoad.Enter
        txtRecipientRoad.SelectAll()
    End Sub

    ''' <summary>
    ''' txtTop and txtLeft follow the same select-on-entry rule as the data fields.
    ''' </summary>
    Private Sub txtTop_Enter(sender As Object, e As EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub


    '******************************
    '' MASKEDTEXTBOX FORMAT PROCEDURES , PUT CODE BELOW ******************************
    Private Sub mskADateOfDeduction_Enter(sender As Object, e As EventArgs) Handles mskADateOfDeduction.Enter
        ' SelectAll covers the whole masked text, including the literal separators. A new date
        ' typed here replaces the previous one instead of being merged into it.
        mskADateOfDeduction.SelectAll()
    End Sub

    Private Sub mskAProposedDateOfRemittance_Enter(sender As Object, e As EventArgs) Handles mskAProposedDateOfRemittance.Enter
        ' Same select-on-entry rule as the other masked date fields.
        mskAProposedDateOfRemittance.SelectAll()
    End Sub

    ''' <summary>
    ''' On a masked box, typing over the selection clears its editable positions and refills them
    ''' from the first one. The literal separators of the mask stay in place.
    ''' </summary>
    Private Sub mskAVerDate_Enter(sender As Object, e As EventArgs) Handles mskAVerDate.Enter
        mskAVerDate.SelectAll()
    End Sub

    ''' <summary>
    ''' Dates on this form are always replaced whole on entry, never edited one part at a time,
    ''' unless the user moves the caret after entering.
    ''' </summary>
    Private Sub mskBAOOrderDateOfCertificate_Enter(sender As Object, e As EventArgs) Handles mskBAOOrderDateOfCertificate.Enter
        mskBAOOrderDateOfCertificate.SelectAll()
    End Sub

    Private Sub mskBDateOfDeduction_Enter(sender As Object, e As EventArgs) Handles mskBDateOfDeduction.Enter
        mskBDateOfDeduction.SelectAll()
    End Sub
    Private Sub mskBRemittanceDate_Enter(sender As Object, e As EventArgs) Handles mskBRemittanceDate.Enter
        mskBRemittanceDate.SelectAll()
    End Sub
    Private Sub mskBVerDate_Enter(sender As Object, e As EventArgs) Handles mskBVerDate.Enter
        mskBVerDate.SelectAll()
    End Sub
    Private Sub mskCAccountantCertificateDate_Enter(sender As Object, e As EventArgs) Handles mskCAccountantCertificateDate.Enter
        mskCAccountantCertificateDate.SelectAll()
    End Sub
    Private Sub mskCAOOrderDate_Enter(sender As Object, e As EventArgs) Handles mskCAOOrderDate.Enter
        mskCAOOrderDate.SelectAll()
    End Sub

    ''' <summary>
    ''' The TDS date follows the same rule. Only the selection changes, so any check on the date's
    ''' format runs at some other point.
    ''' </summary>
    Private Sub mskCTDSDate_Enter(sender As Object, e As EventArgs) Handles mskCTDSDate.Enter
        mskCTDSDate.SelectAll()
    End Sub
    Private Sub mskCVerDate_Enter(sender As Object, e As EventArgs) Handles mskCVerDate.Enter
        mskCVerDate.SelectAll()
    End Sub
    ''' <summary>
    ''' The proposed-date box in the bottom frame needs this handler like the top-frame dates;
    ''' without it the caret would land wherever focus put it.
    ''' </summary>
    Private Sub mskDRemittanceProposedDate_Enter(sender As Object, e As EventArgs) Handles mskDRemittanceProposedDate.Enter
        mskDRemittanceProposedDate.SelectAll()
    End Sub
    Private Sub mskDVerDate_Enter(sender As Object, e As EventArgs) Handles mskDVerDate.Enter
        mskDVerDate.SelectAll()
    End Sub
    Private Sub mskRemittanceDate_Enter(sender As Object, e As EventArgs) Handles mskRemittanceDate.Enter
        ' Same select-on-entry rule as the other masked date fields.
        mskRemittanceDate.SelectAll()
    End Sub


    '************************************ End of enter events *******************************************

    '************************************ COMBOBOX KEY BOARD EVENTS ****************************** 30.08.2025
    Private Sub cboACountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboACountry.KeyDown
        ' SelectedIndex of -1 leaves no item selected. Pressing Delete again on an already cleared
        ' box changes nothing. e.Handled is not set, so the Delete key still reaches the combo
        ' box's editable text.
        If e.KeyCode = Keys.Delete Then cboACountry.SelectedIndex = -1
    End Sub

    Private Sub cboAIWe2_KeyDown(sender As Object, e As KeyEventArgs) Handles cboAIWe2.KeyDown
        ' Delete clears the selection, the same as every other combo box handler in this section.
        If e.KeyCode = Keys.Delete Then cboAIWe2.SelectedIndex = -1
    End Sub

    Private Sub cboANatureOfRemittanceCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cboANatureOfRemittanceCode.KeyDown
        ' Same Delete-to-clear rule as the other combo boxes.
        If e.KeyCode = Keys.Delete Then cboANatureOfRemittanceCode.SelectedIndex = -1
    End Sub

    Private Sub cboARBICode_KeyDown(sender As Object, e As KeyEventArgs) Handles cboARBICode.KeyDown
        ' Same Delete-to-clear rule as the other combo boxes.
        If e.KeyCode = Keys.Delete Then cboARBICode.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' KeyCode holds the key without its modifiers, so Shift+Delete and Ctrl+Delete clear the
    ''' selection too, just as a plain Delete does.
    ''' </summary>
    Private Sub cboARecipientCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboARecipientCountry.KeyDown
        If e.KeyCode = Keys.Delete Then cboARecipientCountry.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Changing SelectedIndex from a real item to -1 raises SelectedIndexChanged, so any handler of
    ''' that event also runs on Delete. When the index is already -1 the assignment changes nothing
    ''' and no event is raised.
    ''' </summary>
    Private Sub cboARecipientState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboARecipientState.KeyDown
        If e.KeyCode = Keys.Delete Then cboARecipientState.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Only the Delete key is tested; Backspace and other keys fall through, and the combo box
    ''' treats them in its usual way.
    ''' </summary>
    Private Sub cboARemitterStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboARemitterStatus.KeyDown
        If e.KeyCode = Keys.Delete Then cboARemitterStatus.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' KeyDown reaches only the combo box that has focus, so Delete clears that one field and never
    ''' a neighbouring one.
    ''' </summary>
    Private Sub cboAResStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboAResStatus.KeyDown
        If e.KeyCode = Keys.Delete Then cboAResStatus.SelectedIndex = -1
    End Sub

    Private Sub cboAState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboAState.KeyDown
        If e.KeyCode = Keys.Delete Then cboAState.SelectedIndex = -1
    End Sub

    Private Sub cboAVerIWe1_KeyDown(sender As Object, e As KeyEventArgs) Handles cboAVerIWe1.KeyDown
        If e.KeyCode = Keys.Delete Then cboAVerIWe1.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' After clearing, SelectedItem is Nothing. Code that later reads SelectedItem or SelectedValue
    ''' from this box must handle Nothing instead of assuming a choice exists.
    ''' </summary>
    Private Sub cboBAOOrderSection_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBAOOrderSection.KeyDown
        If e.KeyCode = Keys.Delete Then cboBAOOrderSection.SelectedIndex = -1
    End Sub

    Private Sub cboBIWe2_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBIWe2.KeyDown
        If e.KeyCode = Keys.Delete Then cboBIWe2.SelectedIndex = -1
    End Sub

    Private Sub cboBIWe3_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBIWe3.KeyDown
        If e.KeyCode = Keys.Delete Then cboBIWe3.SelectedIndex = -1
    End Sub

    Private Sub cboBMyOur_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBMyOur.KeyDown
        If e.KeyCode = Keys.Delete Then cboBMyOur.SelectedIndex = -1
    End Sub

    Private Sub cboBNatureOfRemittanceCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBNatureOfRemittanceCode.KeyDown
        If e.KeyCode = Keys.Delete Then cboBNatureOfRemittanceCode.SelectedIndex = -1
    End Sub

    Private Sub cboBRecipientCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBRecipientCountry.KeyDown
        If e.KeyCode = Keys.Delete Then cboBRecipientCountry.SelectedIndex = -1
    End Sub

    Private Sub cboBRecipientState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBRecipientState.KeyDown
        If e.KeyCode = Keys.Delete Then cboBRecipientState.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Country and state boxes are cleared one at a time. Clearing a country does not clear the
    ''' matching state box, because each handler touches only its own control.
    ''' </summary>
    Private Sub cboBRemitterCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBRemitterCountry.KeyDown
        If e.KeyCode = Keys.Delete Then cboBRemitterCountry.SelectedIndex = -1
    End Sub

    Private Sub cboBRemitterResStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBRemitterResStatus.KeyDown
        If e.KeyCode = Keys.Delete Then cboBRemitterResStatus.SelectedIndex = -1
    End Sub

    Private Sub cboBRemitterState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBRemitterState.KeyDown
        If e.KeyCode = Keys.Delete Then cboBRemitterState.SelectedIndex = -1
    End Sub

    Private Sub cboBRemitterStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBRemitterStatus.KeyDown
        If e.KeyCode = Keys.Delete Then cboBRemitterStatus.SelectedIndex = -1
    End Sub

    Private Sub cboBVerIWe1_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBVerIWe1.KeyDown
        If e.KeyCode = Keys.Delete Then cboBVerIWe1.SelectedIndex = -1
    End Sub

    Private Sub cboCAccountantCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCAccountantCountry.KeyDown
        If e.KeyCode = Keys.Delete Then cboCAccountantCountry.SelectedIndex = -1
    End Sub

    Private Sub cboCAccountantState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCAccountantState.KeyDown
        If e.KeyCode = Keys.Delete Then cboCAccountantState.SelectedIndex = -1
    End Sub

    Private Sub cboCAOSection_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCAOSection.KeyDown
        If e.KeyCode = Keys.Delete Then cboCAOSection.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Clearing this box leaves neither yes nor no chosen. Any reader of SelectedIndex must allow
    ''' for -1 as a third state beside the two items.
    ''' </summary>
    Private Sub cboCAOYesNo_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCAOYesNo.KeyDown
        If e.KeyCode = Keys.Delete Then cboCAOYesNo.SelectedIndex = -1
    End Sub

    Private Sub cboCBP_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCBP.KeyDown
        If e.KeyCode = Keys.Delete Then cboCBP.SelectedIndex = -1
    End Sub

    Private Sub cboCCG_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCCG.KeyDown
        If e.KeyCode = Keys.Delete Then cboCCG.SelectedIndex = -1
    End Sub

    Private Sub cboCNatureOfRemittanceCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCNatureOfRemittanceCode.KeyDown
        If e.KeyCode = Keys.Delete Then cboCNatureOfRemittanceCode.SelectedIndex = -1
    End Sub

    Private Sub cboCOS_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCOS.KeyDown
        If e.KeyCode = Keys.Delete Then cboCOS.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' The gross-up choice becomes -1 once cleared, the same third state as the yes/no box above,
    ''' and code reading it must handle that value.
    ''' </summary>
    Private Sub cboCRemittanceGrossUp_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCRemittanceGrossUp.KeyDown
        If e.KeyCode = Keys.Delete Then cboCRemittanceGrossUp.SelectedIndex = -1
    End Sub

    Private Sub cboCRemittanceRBICode_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCRemittanceRBICode.KeyDown
        If e.KeyCode = Keys.Delete Then cboCRemittanceRBICode.SelectedIndex = -1
    End Sub
    'cboCRemitteeCountry
    Private Sub cboCRemitteeCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCRemitteeCountry.KeyDown
        ' Same Delete-to-clear rule as the other combo boxes.
        If e.KeyCode = Keys.Delete Then cboCRemitteeCountry.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Writes the declaration's XML header. Each Start call must be matched, in reverse order, by
    ''' an End call or by WriteEndDocument, and the order of the calls is the order of the elements
    ''' in the file.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'check new function build
        Dim strPath As String = ""
        ' The Using block disposes the dialog once the path has been read. The path then lives in
        ' strPath, which is used only after the dialog has filled it.
        Using dlg As New SaveFileDialog()
            ' The filter lists only *.xml, so the dialog shows XML files, but the user can still
            ' type any name; nothing below checks the extension.
            dlg.Filter = "XML files (*.xml)|*.xml"
            ' Any result other than OK, such as Cancel or closing the dialog, leaves the method
            ' before a writer exists, so no file is created or overwritten.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' FileName is a full path. The writer created next opens it for writing, creating the
            ' file or replacing one whose overwrite the dialog has already asked about. The header
            ' then written uses UTF-8 without a byte-order mark, indented output, and the current
            ' date formatted as yyyy-MM-dd: a four-digit year, a two-digit month and a two-digit
            ' day joined by dashes.
            strPath = dlg.FileName
        End Using
        'Create XmlTextwriter instance
        Using xwriter As New XmlTextWriter(strPath, New System.Text.UTF8Encoding(False))
        'Assign Formatting
        xwriter.Formatting = Formatting.Indented
        'Start Document
        xwriter.WriteStartDocument()
        '********1. Creation Info **************
        xwriter.WriteStartElement("FORM15CA")
        ' CreationInfo is the first child of FORM15CA. Its elements come out in the exact order of
        ' the WriteElementString calls below, so reordering those calls reorders the output.
        xwriter.WriteStartElement("CreationInfo")
        'VERSION
        xwriter.WriteElementString("SWVersionNo", Application.ProductVersion)
        'CREATED BY
        xwriter.WriteElementString("SWCreatedBy", "SW00000000")
        'CREATION USER ID
        xwriter.WriteElementString("XMLCreatedBy", "SW00000000")
        'CREATION DATE
        xwriter.WriteElementString("XMLCreationDate", Format(Date.Now, "yyyy-MM-dd"))
        ' IntermediaryCity is a fixed literal. No field on this form feeds it.
        xwriter.WriteElementString("IntermediaryCity", "Delhi")
        'ENDS - CREATION INFO
        xwriter.WriteEndElement()
        '************ 2.Form_Details ********************
        xwriter.WriteStartElement("Form_Details")
        'FORM NAME
        xwriter.WriteElementString("FormName", "FORM15CA")
        'DESCRIPTION
        xwriter.WriteElementString("Description", "")  '''28 JUNE 2016
        ' ENDS - FORM_DETAILS
        xwriter.WriteEndElement()

        '''''necessary elements for return

        xwriter.WriteStartElement("FORM15CA")

        ' WriteEndDocument closes every element still open, innermost first, so both FORM15CA
        ' elements opened above get their end tags here without explicit WriteEndElement calls.
        xwriter.WriteEndDocument()
        End Using

    End Sub
End Class
