' Drives the interactive behaviour of a four-part remittance form. Choosing a part in cboPart
' swaps the guidance text shown in lblNote. Each part's pick lists for country, currency, bank and
' nature of remittance are paired with a free-text box that becomes editable only when the list's
' last entry is chosen; picking any other entry, or clearing the list, locks that box again and
' wipes what was typed. In parts A to C, pressing Delete in a pick list clears its selection,
' which then flows into the same lock-and-wipe path through that list's SelectedIndexChanged
' handler. Most text boxes select their whole contents when they receive focus, and the handlers
' share no state beyond the controls themselves.
Partial Public Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the item text of cboPart to the guidance shown in lblNote. Any Text value that matches
    ''' none of the four cases leaves the previous note on screen rather than blanking it.
    ''' </summary>
    Private Sub cboPart_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPart.SelectedIndexChanged
        ' The match is on the displayed caption, not on the index. The four Case strings must
        ' therefore stay character-for-character identical to the items, including the hyphen, or
        ' the matching note silently stops appearing.
        Select Case cboPart.Text
            ' Part A guidance covers a taxable remittance whose yearly aggregate stays at or under
            ' Rs.500000.
            Case "Part-A"
                lblNote.Text = "To be filled up if the remittance is chargeable to tax under the provisions of the Income-tax Act,1961 and the remittance or the aggregate of such remittances, as the case may be, does not exceed Rs.500000 during the financial year"
            Case "Part-B"
                ' Part B keeps the same Rs.500000 ceiling as Part A but adds the condition that an
                ' order or certificate from the Assessing Officer has been obtained.
                lblNote.Text = "To be filled up if the remittance is chargeable to tax under the provisions of the Income-tax Act,1961  and the remittance or the aggregate of such remittances, as the case may be, does not exceed Rs.500000 during the financial year and an order/ certificate u/s 195(2)/ 195(3)/ 197 of Income-tax Act has been obtained from the Assessing Officer."
            Case "Part-C"
                ' Part C is the only case keyed on the aggregate exceeding Rs.500000. For example,
                ' remittances totalling 600000 in the year land here. A total of exactly 500000
                ' still belongs to A or B, because "does not exceed" includes the limit itself.
                lblNote.Text = "To be filled up if the remittance is chargeable to tax under the provisions of Income-tax Act, 1961 and the remittance or the aggregate of such remittances, as the case may be, exceeds Rs. 500000 during the financial year and a certificate in Form No. 15CB from an accountant as defined in the Explanation below sub-section (2) of section 288 has been obtained"
            Case "Part-D"
                ' Part D is the only note for remittances that are not chargeable to tax, so it
                ' carries no amount threshold at all.
                lblNote.Text = "To be filled up if the remittance is not chargeable to tax under the provisions of the Income-tax Act,1961 {other than payments referred to in rule 37BB(3)} by the person referred to in rule 37BB(2)"
        End Select
    End Sub

    ''' <summary>
    ''' Delete clears the choice by setting SelectedIndex to -1. When that actually changes the
    ''' index, the SelectedIndexChanged handler below runs next and locks and empties
    ''' txtARemittanceMadeCountryOther. Other keys pass straight through, and e.Handled is not set.
    ''' </summary>
    Private Sub cboARemittanceMadeCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboARemittanceMadeCountry.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboARemittanceMadeCountry.SelectedIndex = -1
        End If
    End Sub


    ''' <summary>
    ''' The "other" option is recognised purely by position: whichever item is last in Items unlocks
    ''' the free-text box. With 12 named countries at indexes 0 to 11 and a catch-all at index 12,
    ''' choosing 12 makes the box editable, while 5 or -1 locks it. Appending an item after the
    ''' catch-all would move this behaviour onto the new item.
    ''' </summary>
    Private Sub cboARemittanceMadeCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboARemittanceMadeCountry.SelectedIndexChanged
        ' If Items is empty, Count - 1 is -1. That equals the SelectedIndex of a cleared list, so
        ' in that case only, a cleared list unlocks the box instead of locking it.
        If cboARemittanceMadeCountry.SelectedIndex = cboARemittanceMadeCountry.Items.Count - 1 Then
            txtARemittanceMadeCountryOther.ReadOnly = False
        Else
            txtARemittanceMadeCountryOther.ReadOnly = True
            ' The text is wiped after locking, so a value typed while the catch-all was chosen
            ' cannot survive once a listed country replaces it. ReadOnly only blocks the user; it
            ' does not stop code from assigning Text.
            txtARemittanceMadeCountryOther.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Delete in the bank list resets it to no selection. That in turn re-locks and empties
    ''' txtAOtherBank through the handler that follows.
    ''' </summary>
    Private Sub cboANameofBank_KeyDown(sender As Object, e As KeyEventArgs) Handles cboANameofBank.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboANameofBank.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' This applies the same last-item rule to the bank list and governs txtAOtherBank alone. After
    ''' this handler runs, that box holds text only while the final bank entry is the selection.
    ''' </summary>
    Private Sub cboANameofBank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboANameofBank.SelectedIndexChanged
        If cboANameofBank.SelectedIndex = cboANameofBank.Items.Count - 1 Then
            txtAOtherBank.ReadOnly = False
        Else
            txtAOtherBank.ReadOnly = True
            txtAOtherBank.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Clearing the nature-of-remittance list with Delete sets SelectedIndex to -1, which can never
    ''' equal a non-negative last index. The paired "other nature" box therefore ends up locked and
    ''' blank.
    ''' </summary>
    Private Sub cboANatureOfRemittance_KeyDown(sender As Object, e As KeyEventArgs) Handles cboANatureOfRemittance.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboANatureOfRemittance.SelectedIndex = -1
        End If
    End Sub


    ''' <summary>
    ''' Only the final nature entry opens txtAOtherNatureOfRemittance for typing. Moving from that
    ''' entry to any earlier one discards the typed description in the Else branch.
    ''' </summary>
    Private Sub cboANatureOfRemittance_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboANatureOfRemittance.SelectedIndexChanged
        If cboANatureOfRemittance.SelectedIndex = cboANatureOfRemittance.Items.Count - 1 Then
            txtAOtherNatureOfRemittance.ReadOnly = False
        Else
            txtAOtherNatureOfRemittance.ReadOnly = True
            txtAOtherNatureOfRemittance.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' In part B, Delete on the remittance country list resets the selection, so the other-country
    ''' box is re-locked by the index handler.
    ''' </summary>
    Private Sub cboBRemittanceCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBRemittanceCountry.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboBRemittanceCountry.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' This opens txtBRemittanceOtherCountry only for the last country item. Selecting index 0
    ''' after typing there locks the box and erases the typed country.
    ''' </summary>
    Private Sub cboBRemittanceCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBRemittanceCountry.SelectedIndexChanged
        If cboBRemittanceCountry.SelectedIndex = cboBRemittanceCountry.Items.Count - 1 Then
            txtBRemittanceOtherCountry.ReadOnly = False
        Else
            txtBRemittanceOtherCountry.ReadOnly = True
            txtBRemittanceOtherCountry.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the currency choice. Through the index change, this also locks
    ''' txtBRemittanceOtherCurrency.
    ''' </summary>
    Private Sub cboBRemittanceCurrency_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBRemittanceCurrency.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboBRemittanceCurrency.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboBRemittanceCurrency_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboBRemittanceCurrency.KeyPress

    End Sub

    ''' <summary>
    ''' With a currency list of, say, 8 entries, only index 7 makes txtBRemittanceOtherCurrency
    ''' writable. Any other index, including -1 after Delete, makes it read-only and empty.
    ''' </summary>
    Private Sub cboBRemittanceCurrency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBRemittanceCurrency.SelectedIndexChanged
        If cboBRemittanceCurrency.SelectedIndex = cboBRemittanceCurrency.Items.Count - 1 Then
            txtBRemittanceOtherCurrency.ReadOnly = False
        Else
            txtBRemittanceOtherCurrency.ReadOnly = True
            txtBRemittanceOtherCurrency.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Delete on the part B bank list routes into the same clear-and-lock sequence used by the
    ''' other lists.
    ''' </summary>
    Private Sub cboBRemittanceNameOfBank_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBRemittanceNameOfBank.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboBRemittanceNameOfBank.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' This ties txtBRemittanceOtherBank to the final bank entry. Because the text is cleared
    ''' whenever another bank is picked, a free-typed bank name and a listed bank never coexist.
    ''' </summary>
    Private Sub cboBRemittanceNameOfBank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBRemittanceNameOfBank.SelectedIndexChanged
        If cboBRemittanceNameOfBank.SelectedIndex = cboBRemittanceNameOfBank.Items.Count - 1 Then
            txtBRemittanceOtherBank.ReadOnly = False
        Else
            txtBRemittanceOtherBank.ReadOnly = True
            txtBRemittanceOtherBank.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Delete on the part B nature list resets it to -1, which locks txtBOtherNatureOfRemittance.
    ''' </summary>
    Private Sub cboBNatureOfRemittance_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBNatureOfRemittance.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboBNatureOfRemittance.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' The free-text nature box is writable only while the last nature entry is selected. Its
    ''' contents are dropped the moment the selection moves elsewhere.
    ''' </summary>
    Private Sub cboBNatureOfRemittance_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBNatureOfRemittance.SelectedIndexChanged
        If cboBNatureOfRemittance.SelectedIndex = cboBNatureOfRemittance.Items.Count - 1 Then
            txtBOtherNatureOfRemittance.ReadOnly = False
        Else
            txtBOtherNatureOfRemittance.ReadOnly = True
            txtBOtherNatureOfRemittance.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' In part C, Delete clears the list of the country to which the remittance is made. The index
    ''' handler then locks the matching other-country box.
    ''' </summary>
    Private Sub cboCRemitteeCountryRemittanceMade_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCRemitteeCountryRemittanceMade.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboCRemitteeCountryRemittanceMade.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' This governs txtCRemitteeRemittanceMadeOtherCountry, a different box from
    ''' txtCRemittanceOtherCountry below, even though both follow the same last-item rule.
    ''' </summary>
    Private Sub cboCRemitteeCountryRemittanceMade_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCRemitteeCountryRemittanceMade.SelectedIndexChanged
        If cboCRemitteeCountryRemittanceMade.SelectedIndex = cboCRemitteeCountryRemittanceMade.Items.Count - 1 Then
            txtCRemitteeRemittanceMadeOtherCountry.ReadOnly = False
        Else
            txtCRemitteeRemittanceMadeOtherCountry.ReadOnly = True
            txtCRemitteeRemittanceMadeOtherCountry.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Delete resets the second part C country list and, through its index handler, empties
    ''' txtCRemittanceOtherCountry.
    ''' </summary>
    Private Sub cboCRemittanceCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCRemittanceCountry.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboCRemittanceCountry.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' This list selects the country for txtCRemittanceOtherCountry. The other part C country list
    ''' above drives a separate box, so the two can differ without interfering.
    ''' </summary>
    Private Sub cboCRemittanceCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCRemittanceCountry.SelectedIndexChanged
        If cboCRemittanceCountry.SelectedIndex = cboCRemittanceCountry.Items.Count - 1 Then
            txtCRemittanceOtherCountry.ReadOnly = False
        Else
            txtCRemittanceOtherCountry.ReadOnly = True
            txtCRemittanceOtherCountry.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Delete on the part C currency list clears it and so locks the free-text currency box.
    ''' </summary>
    Private Sub cboCRemittanceCurrency_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCRemittanceCurrency.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboCRemittanceCurrency.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' Choosing the final currency unlocks txtCRemittanceOtherCurrency; any earlier currency, or no
    ''' currency, locks and blanks it.
    ''' </summary>
    Private Sub cboCRemittanceCurrency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCRemittanceCurrency.SelectedIndexChanged
        If cboCRemittanceCurrency.SelectedIndex = cboCRemittanceCurrency.Items.Count - 1 Then
            txtCRemittanceOtherCurrency.ReadOnly = False
        Else
            txtCRemittanceOtherCurrency.ReadOnly = True
            txtCRemittanceOtherCurrency.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Delete on the part C bank list clears the selection, and the bank free-text box is locked as
    ''' a consequence.
    ''' </summary>
    Private Sub cboCRemittanceNameOfBank_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCRemittanceNameOfBank.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboCRemittanceNameOfBank.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' This is the last-item rule for the part C bank. A typed bank name in txtCRemittanceOtherBank
    ''' is cleared as soon as a listed bank is chosen.
    ''' </summary>
    Private Sub cboCRemittanceNameOfBank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCRemittanceNameOfBank.SelectedIndexChanged
        If cboCRemittanceNameOfBank.SelectedIndex = cboCRemittanceNameOfBank.Items.Count - 1 Then
            txtCRemittanceOtherBank.ReadOnly = False
        Else
            txtCRemittanceOtherBank.ReadOnly = True
            txtCRemittanceOtherBank.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Delete resets the part C nature list, locking txtCOtherNatureOfRemittance through the next
    ''' handler.
    ''' </summary>
    Private Sub cboCNatureOfRemittance_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCNatureOfRemittance.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboCNatureOfRemittance.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' Only the final nature entry in part C allows a typed nature of remittance. Otherwise the box
    ''' is read-only and emptied.
    ''' </summary>
    Private Sub cboCNatureOfRemittance_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCNatureOfRemittance.SelectedIndexChanged
        If cboCNatureOfRemittance.SelectedIndex = cboCNatureOfRemittance.Items.Count - 1 Then
            txtCOtherNatureOfRemittance.ReadOnly = False
        Else
            txtCOtherNatureOfRemittance.ReadOnly = True
            txtCOtherNatureOfRemittance.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' No KeyDown handler in this class is attached to the part D lists, so their selection here
    ''' changes only through normal list interaction. The same last-item rule then opens
    ''' txtDRemitteeOtherCountryOfRemittance.
    ''' </summary>
    Private Sub cboDRemitteeCountryRemittanceMade_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDRemitteeCountryRemittanceMade.SelectedIndexChanged
        If cboDRemitteeCountryRemittanceMade.SelectedIndex = cboDRemitteeCountryRemittanceMade.Items.Count - 1 Then
            txtDRemitteeOtherCountryOfRemittance.ReadOnly = False
        Else
            txtDRemitteeOtherCountryOfRemittance.ReadOnly = True
            txtDRemitteeOtherCountryOfRemittance.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' This enables the part D other-currency box solely for the last currency item and erases its
    ''' contents for any other choice.
    ''' </summary>
    Private Sub cboDRemitteeCurrency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDRemitteeCurrency.SelectedIndexChanged
        If cboDRemitteeCurrency.SelectedIndex = cboDRemitteeCurrency.Items.Count - 1 Then
            txtDRemitteeOtherCurrency.ReadOnly = False
        Else
            txtDRemitteeOtherCurrency.ReadOnly = True
            txtDRemitteeOtherCurrency.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' For the part D bank list, the final entry unlocks txtDRemittanceOtherBank. Switching away
    ''' clears it, so no stale bank name remains.
    ''' </summary>
    Private Sub cboDRemittanceBankName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDRemittanceBankName.SelectedIndexChanged
        If cboDRemittanceBankName.SelectedIndex = cboDRemittanceBankName.Items.Count - 1 Then
            txtDRemittanceOtherBank.ReadOnly = False
        Else
            txtDRemittanceOtherBank.ReadOnly = True
            txtDRemittanceOtherBank.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The last nature entry in part D unlocks txtDRemittanceOtherNature; every other index locks
    ''' and empties it.
    ''' </summary>
    Private Sub cboDRemittanceNatureOfRemittance_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDRemittanceNatureOfRemittance.SelectedIndexChanged
        If cboDRemittanceNatureOfRemittance.SelectedIndex = cboDRemittanceNatureOfRemittance.Items.Count - 1 Then
            txtDRemittanceOtherNature.ReadOnly = False
        Else
            txtDRemittanceOtherNature.ReadOnly = True
            txtDRemittanceOtherNature.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Entering the box, for example by Tab, selects its whole contents, so the first keystroke
    ''' overwrites the stored remitter name instead of inserting into it. Each text box below uses
    ''' its own one-line handler of the same shape.
    ''' </summary>
    Private Sub txtARemitterName_Enter(sender As Object, e As EventArgs) Handles txtARemitterName.Enter
        txtARemitterName.SelectAll()
    End Sub

    Private Sub txtARemitterName_TextChanged(sender As Object, e As EventArgs) Handles txtARemitterName.TextChanged

    End Sub

    ''' <summary>
    ''' The road field gets the same select-all-on-entry treatment, so retyping an address line
    ''' replaces it in one go.
    ''' </summary>
    Private Sub txtARoad_Enter(sender As Object, e As EventArgs) Handles txtARoad.Enter
        txtARoad.SelectAll()
    End Sub

    Private Sub txtATan_Enter(sender As Object, e As EventArgs) Handles txtATan.Enter
        txtATan.SelectAll()
    End Sub

    Private Sub txtAVerName_Enter(sender As Object, e As EventArgs) Handles txtAVerName.Enter
        txtAVerName.SelectAll()
    End Sub

    Private Sub txtAVerPlace_Enter(sender As Object, e As EventArgs) Handles txtAVerPlace.Enter
        txtAVerPlace.SelectAll()
    End Sub

    Private Sub txtAVerSonDaughter_Enter(sender As Object, e As EventArgs) Handles txtAVerSonDaughter.Enter
        txtAVerSonDaughter.SelectAll()
    End Sub

    ''' <summary>
    ''' For numeric fields such as the TDS amount, full selection lets a new figure replace the old
    ''' one outright. If the caret were left at the end instead, typing 5 into 1000 would produce
    ''' 10005.
    ''' </summary>
    Private Sub txtBAmountofTDS_Enter(sender As Object, e As EventArgs) Handles txtBAmountofTDS.Enter
        txtBAmountofTDS.SelectAll()
    End Sub

    Private Sub txtBAOOrderAODesignation_Enter(sender As Object, e As EventArgs) Handles txtBAOOrderAODesignation.Enter
        txtBAOOrderAODesignation.SelectAll()
    End Sub

    Private Sub txtBAOOrderAOName_Enter(sender As Object, e As EventArgs) Handles txtBAOOrderAOName.Enter
        txtBAOOrderAOName.SelectAll()
    End Sub

    Private Sub txtBAOOrderCertNo_Enter(sender As Object, e As EventArgs) Handles txtBAOOrderCertNo.Enter
        txtBAOOrderCertNo.SelectAll()
    End Sub

    ''' <summary>
    ''' Selecting the whole BSR code on entry lets a pasted code replace the existing one rather
    ''' than being appended to it.
    ''' </summary>
    Private Sub txtBBSRCode_Enter(sender As Object, e As EventArgs) Handles txtBBSRCode.Enter
        txtBBSRCode.SelectAll()
    End Sub

    Private Sub txtBNameOfRemitter_Enter(sender As Object, e As EventArgs) Handles txtBNameOfRemitter.Enter
        txtBNameOfRemitter.SelectAll()
    End Sub

    Private Sub txtBOtherNatureOfRemittance_Enter(sender As Object, e As EventArgs) Handles txtBOtherNatureOfRemittance.Enter
        txtBOtherNatureOfRemittance.SelectAll()
    End Sub

    ''' <summary>
    ''' A pasted PAN overwrites the selected old value, so the field never ends up holding two
    ''' identifiers run together.
    ''' </summary>
    Private Sub txtBPANOfRemitter_Enter(sender As Object, e As EventArgs) Handles txtBPANOfRemitter.Enter
        txtBPANOfRemitter.SelectAll()
    End Sub

    Private Sub txtBRateOfTDS_Enter(sender As Object, e As EventArgs) Handles txtBRateOfTDS.Enter
        txtBRateOfTDS.SelectAll()
    End Sub

    Private Sub txtBRecipientArea_Enter(sender As Object, e As EventArgs) Handles txtBRecipientArea.Enter
        txtBRecipientArea.SelectAll()
    End Sub

    Private Sub txtBRecipientCity_Enter(sender As Object, e As EventArgs) Handles txtBRecipientCity.Enter
        txtBRecipientCity.SelectAll()
    End Sub

    ''' <summary>
    ''' Selecting all on entry to the e-mail field means a corrected address replaces the previous
    ''' one entirely instead of being merged with it.
    ''' </summary>
    Private Sub txtBRecipientEmail_Enter(sender As Object, e As EventArgs) Handles txtBRecipientEmail.Enter
        txtBRecipientEmail.SelectAll()
    End Sub

    Private Sub txtBRecipientFlat_Enter(sender As Object, e As EventArgs) Handles txtBRecipientFlat.Enter
        txtBRecipientFlat.SelectAll()
    End Sub

    Private Sub txtBRecipientName_Enter(sender As Object, e As EventArgs) Handles txtBRecipientName.Enter
        txtBRecipientName.SelectAll()
    End Sub

    Private Sub txtBRecipientPAN_Enter(sender As Object, e As EventArgs) Handles txtBRecipientPAN.Enter
        txtBRecipientPAN.SelectAll()
    End Sub

    Private Sub txtBRecipientPhone_Enter(sender As Object, e As EventArgs) Handles txtBRecipientPhone.Enter
        txtBRecipientPhone.SelectAll()
    End Sub

    Private Sub txtBRecipientPremises_Enter(sender As Object, e As EventArgs) Handles txtBRecipientPremises.Enter
        txtBRecipientPremises.SelectAll()
    End Sub

    Private Sub txtBRecipientRoad_Enter(sender As Object, e As EventArgs) Handles txtBRecipientRoad.Enter
        txtBRecipientRoad.SelectAll()
    End Sub

    Private Sub txtBRecipientZipCode_Enter(sender As Object, e As EventArgs) Handles txtBRecipientZipCode.Enter
        txtBRecipientZipCode.SelectAll()
    End Sub

    ''' <summary>
    ''' The foreign-currency amount is selected in full on entry, so typing a new amount discards
    ''' the previous figure rather than editing digits within it.
    ''' </summary>
    Private Sub txtBRemittanceAmountPayableForeign_Enter(sender As Object, e As EventArgs) Handles txtBRemittanceAmountPayableForeign.Enter
        txtBRemittanceAmountPayableForeign.SelectAll()
    End Sub

    Private Sub txtBRemittanceAmountPayableINR_Enter(sender As Object, e As EventArgs) Handles txtBRemittanceAmountPayableINR.Enter
        txtBRemittanceAmountPayableINR.SelectAll()
    End Sub

    Private Sub txtBRemittanceBranchOfBank_Enter(sender As Object, e As EventArgs) Handles txtBRemittanceBranchOfBank.Enter
        txtBRemittanceBranchOfBank.SelectAll()
    End Sub

    ''' <summary>
    ''' This box is read-only unless the last bank is selected. SelectAll still runs on entry while
    ''' it is locked; it only highlights the text and cannot change it.
    ''' </summary>
    Private Sub txtBRemittanceOtherBank_Enter(sender As Object, e As EventArgs) Handles txtBRemittanceOtherBank.Enter
        txtBRemittanceOtherBank.SelectAll()
    End Sub

    ''' <summary>
    ''' As with the bank box, this country field may be read-only at the time of entry. Selection
    ''' then only highlights, because typing is blocked until the catch-all country is chosen.
    ''' </summary>
    Private Sub txtBRemittanceOtherCountry_Enter(sender As Object, e As EventArgs) Handles txtBRemittanceOtherCountry.Enter
        txtBRemittanceOtherCountry.SelectAll()
    End Sub

    ''' <summary>
    ''' When the final currency has unlocked this box, the highlighted old currency is replaced by
    ''' the first keystroke.
    ''' </summary>
    Private Sub txtBRemittanceOtherCurrency_Enter(sender As Object, e As EventArgs) Handles txtBRemittanceOtherCurrency.Enter
        txtBRemittanceOtherCurrency.SelectAll()
    End Sub

    Private Sub txtBRemitterArea_Enter(sender As Object, e As EventArgs) Handles txtBRemitterArea.Enter
        txtBRemitterArea.SelectAll()
    End Sub

    Private Sub txtBRemitterCity_Enter(sender As Object, e As EventArgs) Handles txtBRemitterCity.Enter
        txtBRemitterCity.SelectAll()
    End Sub

    Private Sub txtBRemitterEmail_Enter(sender As Object, e As EventArgs) Handles txtBRemitterEmail.Enter
        txtBRemitterEmail.SelectAll()
    End Sub

    Private Sub txtBRemitterFlat_Enter(sender As Object, e As EventArgs) Handles txtBRemitterFlat.Enter
        txtBRemitterFlat.SelectAll()
    End Sub

    Private Sub txtBRemitterPhone_Enter(sender As Object, e As EventArgs) Handles txtBRemitterPhone.Enter
        txtBRemitterPhone.SelectAll()
    End Sub

    ''' <summary>
    ''' Selecting the PIN on entry lets a new code replace the old one, so digits from the previous
    ''' value are not left behind.
    ''' </summary>
    Private Sub txtBRemitterPIN_Enter(sender As Object, e As EventArgs) Handles txtBRemitterPIN.Enter
        txtBRemitterPIN.SelectAll()
    End Sub

    Private Sub txtBRemitterPremises_Enter(sender As Object, e As EventArgs) Handles txtBRemitterPremises.Enter
        txtBRemitterPremises.SelectAll()
    End Sub

    Private Sub txtBRoad_Enter(sender As Object, e As EventArgs) Handles txtBRoad.Enter
        txtBRoad.SelectAll()
    End Sub

    Private Sub txtBTANOfRemitter_Enter(sender As Object, e As EventArgs) Handles txtBTANOfRemitter.Enter
        txtBTANOfRemitter.SelectAll()
    End Sub

    ''' <summary>
    ''' The verification capacity field is selected whole on entry, consistent with the other
    ''' verification fields nearby.
    ''' </summary>
    Private Sub txtBVerCapacity_Enter(sender As Object, e As EventArgs) Handles txtBVerCapacity.Enter
        txtBVerCapacity.SelectAll()
    End Sub

    Private Sub txtBVerName_Enter(sender As Object, e As EventArgs) Handles txtBVerName.Enter
        txtBVerName.SelectAll()
    End Sub

    Private Sub txtBVerPlace_Enter(sender As Object, e As EventArgs) Handles txtBVerPlace.Enter
        txtBVerPlace.SelectAll()
    End Sub

    Private Sub txtBVerSonDaughter_Enter(sender As Object, e As EventArgs) Handles txtBVerSonDaughter.Enter
        txtBVerSonDaughter.SelectAll()
    End Sub

    ''' <summary>
    ''' This starts the run of part C accountant address fields. Each one selects its contents on
    ''' entry so the details can be retyped cleanly.
    ''' </summary>
    Private Sub txtCAccountantArea_Enter(sender As Object, e As EventArgs) Handles txtCAccountantArea.Enter
        txtCAccountantArea.SelectAll()
    End Sub

    Private Sub txtCAccountantCertNo_Enter(sender As Object, e As EventArgs) Handles txtCAccountantCertNo.Enter
        txtCAccountantCertNo.SelectAll()
    End Sub

    Private Sub txtCAccountantCity_Enter(sender As Object, e As EventArgs) Handles txtCAccountantCity.Enter
        txtCAccountantCity.SelectAll()
    End Sub

    Private Sub txtCAccountantFirmName_Enter(sender As Object, e As EventArgs) Handles txtCAccountantFirmName.Enter
        txtCAccountantFirmName.SelectAll()
    End Sub

    Private Sub txtCAccountantFlat_Enter(sender As Object, e As EventArgs) Handles txtCAccountantFlat.Enter
        txtCAccountantFlat.SelectAll()
    End Sub

    Private Sub txtCAccountantName_Enter(sender As Object, e As EventArgs) Handles txtCAccountantName.Enter
        txtCAccountantName.SelectAll()
    End Sub

    Private Sub txtCAccountantPincode_Enter(sender As Object, e As EventArgs) Handles txtCAccountantPincode.Enter
        txtCAccountantPincode.SelectAll()
    End Sub

    Private Sub txtCAccountantPremises_Enter(sender As Object, e As EventArgs) Handles txtCAccountantPremises.Enter
        txtCAccountantPremises.SelectAll()
    End Sub

    ''' <summary>
    ''' The registration number is selected in full, so entering a different number never leaves
    ''' trailing characters from the old one.
    ''' </summary>
    Private Sub txtCAccountantRegNo_Enter(sender As Object, e As EventArgs) Handles txtCAccountantRegNo.Enter
        txtCAccountantRegNo.SelectAll()
    End Sub

    Private Sub txtCAccountantRoad_Enter(sender As Object, e As EventArgs) Handles txtCAccountantRoad.Enter
        txtCAccountantRoad.SelectAll()
    End Sub

    ''' <summary>
    ''' Highlighting the actual TDS figure on entry lets a recalculated amount overwrite it
    ''' directly. For example, typing 2500 over 2000 yields 2500, not 20002500.
    ''' </summary>
    Private Sub txtCActualTDS_Enter(sender As Object, e As EventArgs) Handles txtCActualTDS.Enter
        txtCActualTDS.SelectAll()
    End Sub

    Private Sub txtCAmtChargeableToTax_Enter(sender As Object, e As EventArgs) Handles txtCAmtChargeableToTax.Enter
        txtCAmtChargeableToTax.SelectAll()
    End Sub

    Private Sub txtCAOCertNo_Enter(sender As Object, e As EventArgs) Handles txtCAOCertNo.Enter
        txtCAOCertNo.SelectAll()
    End Sub

    Private Sub txtCAODesignation_Enter(sender As Object, e As EventArgs) Handles txtCAODesignation.Enter
        txtCAODesignation.SelectAll()
    End Sub

    Private Sub txtCAOName_Enter(sender As Object, e As EventArgs) Handles txtCAOName.Enter
        txtCAOName.SelectAll()
    End Sub

    Private Sub txtCBasis_Enter(sender As Object, e As EventArgs) Handles txtCBasis.Enter
        txtCBasis.SelectAll()
    End Sub

    Private Sub txtCBPBasis_Enter(sender As Object, e As EventArgs) Handles txtCBPBasis.Enter
        txtCBPBasis.SelectAll()
    End Sub

    Private Sub txtCBPIncome_Enter(sender As Object, e As EventArgs) Handles txtCBPIncome.Enter
        txtCBPIncome.SelectAll()
    End Sub

    Private Sub txtCCGBasis_Enter(sender As Object, e As EventArgs) Handles txtCCGBasis.Enter
        txtCCGBasis.SelectAll()
    End Sub

    ''' <summary>
    ''' The DTAA article field follows the same pattern; a new article reference replaces the
    ''' highlighted one.
    ''' </summary>
    Private Sub txtCDTAAArtical_Enter(sender As Object, e As EventArgs) Handles txtCDTAAArtical.Enter
        txtCDTAAArtical.SelectAll()
    End Sub

    Private Sub txtCDTAATAx_Enter(sender As Object, e As EventArgs) Handles txtCDTAATAx.Enter
        txtCDTAATAx.SelectAll()
    End Sub

    Private Sub txtCITSec_Enter(sender As Object, e As EventArgs) Handles txtCITSec.Enter
        txtCITSec.SelectAll()
    End Sub

    Private Sub txtCLTCG_Enter(sender As Object, e As EventArgs) Handles txtCLTCG.Enter
        txtCLTCG.SelectAll()
    End Sub

    Private Sub txtCOSNature_Enter(sender As Object, e As EventArgs) Handles txtCOSNature.Enter
        txtCOSNature.SelectAll()
    End Sub

    Private Sub txtCOSRate_Enter(sender As Object, e As EventArgs) Handles txtCOSRate.Enter
        txtCOSRate.SelectAll()
    End Sub

    Private Sub txtCOSReason_Enter(sender As Object, e As EventArgs) Handles txtCOSReason.Enter
        txtCOSReason.SelectAll()
    End Sub

    ''' <summary>
    ''' This box is editable only after the last part C nature entry is chosen. Otherwise entering
    ''' it just highlights text that has already been cleared.
    ''' </summary>
    Private Sub txtCOtherNatureOfRemittance_Enter(sender As Object, e As EventArgs) Handles txtCOtherNatureOfRemittance.Enter
        txtCOtherNatureOfRemittance.SelectAll()
    End Sub

    Private Sub txtCRate_Enter(sender As Object, e As EventArgs) Handles txtCRate.Enter
        txtCRate.SelectAll()
    End Sub

    Private Sub txtCRelDTAA_Enter(sender As Object, e As EventArgs) Handles txtCRelDTAA.Enter
        txtCRelDTAA.SelectAll()
    End Sub

    Private Sub txtCRemittanceBranchOfBank_Enter(sender As Object, e As EventArgs) Handles txtCRemittanceBranchOfBank.Enter
        txtCRemittanceBranchOfBank.SelectAll()
    End Sub

    Private Sub txtCRemittanceBSRCode_Enter(sender As Object, e As EventArgs) Handles txtCRemittanceBSRCode.Enter
        txtCRemittanceBSRCode.SelectAll()
    End Sub

    Private Sub txtCRemittanceOtherBank_Enter(sender As Object, e As EventArgs) Handles txtCRemittanceOtherBank.Enter
        txtCRemittanceOtherBank.SelectAll()
    End Sub

    Private Sub txtCRemittanceOtherCountry_Enter(sender As Object, e As EventArgs) Handles txtCRemittanceOtherCountry.Enter
        txtCRemittanceOtherCountry.SelectAll()
    End Sub

    Private Sub txtCRemittanceOtherCurrency_Enter(sender As Object, e As EventArgs) Handles txtCRemittanceOtherCurrency.Enter
        txtCRemittanceOtherCurrency.SelectAll()
    End Sub

    ''' <summary>
    ''' Selecting the foreign amount on entry makes replacement the default edit, which matches how
    ''' the other amount fields in this form behave.
    ''' </summary>
    Private Sub txtCRemittanceRemittanceAmountPayableForeign_Enter(sender As Object, e As EventArgs) Handles txtCRemittanceRemittanceAmountPayableForeign.Enter
        txtCRemittanceRemittanceAmountPayableForeign.SelectAll()
    End Sub

    Private Sub txtCRemittanceRemittanceAmountPayableINR_Enter(sender As Object, e As EventArgs) Handles txtCRemittanceRemittanceAmountPayableINR.Enter
        txtCRemittanceRemittanceAmountPayableINR.SelectAll()
    End Sub

    Private Sub txtCRemitteeArea_Enter(sender As Object, e As EventArgs) Handles txtCRemitteeArea.Enter
        txtCRemitteeArea.SelectAll()
    End Sub

    Private Sub txtCRemitteeCity_Enter(sender As Object, e As EventArgs) Handles txtCRemitteeCity.Enter
        txtCRemitteeCity.SelectAll()
    End Sub

    Private Sub txtCRemitteeEMail_Enter(sender As Object, e As EventArgs) Handles txtCRemitteeEMail.Enter
        txtCRemitteeEMail.SelectAll()
    End Sub

    Private Sub txtCRemitteeFlat_Enter(sender As Object, e As EventArgs) Handles txtCRemitteeFlat.Enter
        txtCRemitteeFlat.SelectAll()
    End Sub

    Private Sub txtCRemitteeName_Enter(sender As Object, e As EventArgs) Handles txtCRemitteeName.Enter
        txtCRemitteeName.SelectAll()
    End Sub

    Private Sub txtCRemitteePAN_Enter(sender As Object, e As EventArgs) Handles txtCRemitteePAN.Enter
        txtCRemitteePAN.SelectAll()
    End Sub

    Private Sub txtCRemitteePhone_Enter(sender As Object, e As EventArgs) Handles txtCRemitteePhone.Enter
        txtCRemitteePhone.SelectAll()
    End Sub

    Private Sub txtCRemitteePremises_Enter(sender As Object, e As EventArgs) Handles txtCRemitteePremises.Enter
        txtCRemitteePremises.SelectAll()
    End Sub

    Private Sub txtCRemitteePrincipalPlaceOfBusiness_Enter(sender As Object, e As EventArgs) Handles txtCRemitteePrincipalPlaceOfBusiness.Enter
        txtCRemitteePrincipalPlaceOfBusiness.SelectAll()
    End Sub

    ''' <summary>
    ''' The other-country box for the remittee is locked unless the final country is chosen in
    ''' cboCRemitteeCountryRemittanceMade, so selection here is often only a highlight.
    ''' </summary>
    Private Sub txtCRemitteeRemittanceMadeOtherCountry_Enter(sender As Object, e As EventArgs) Handles txtCRemitteeRemittanceMadeOtherCountry.Enter
        txtCRemitteeRemittanceMadeOtherCountry.SelectAll()
    End Sub

    Private Sub txtCRemitteeRoad_Enter(sender As Object, e As EventArgs) Handles txtCRemitteeRoad.Enter
        txtCRemitteeRoad.SelectAll()
    End Sub

    ''' <summary>
    ''' The zip code is the last field wired this way; on entry its full contents are selected so a
    ''' new code replaces the old one outright.
    ''' </summary>
    Private Sub txtCRemitteeZipCode_Enter(sender As Object, e As EventArgs) Handles txtCRemitteeZipCode.Enter
        txtCRemitteeZipCode.SelectAll()
    End Sub
End Class
