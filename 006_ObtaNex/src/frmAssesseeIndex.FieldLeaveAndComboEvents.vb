' Gives the form's entry fields a shared focus look: on Enter a handler selects the existing text,
' on GotFocus an editable text box or enabled combo turns white, and on Leave the field returns to
' the RGB(242, 236, 255) tint. WinForms raises Enter before GotFocus, so a field's text is
' selected and then whitened as it gains focus. The Delete key clears most combo lists by setting
' SelectedIndex to -1, Enter in txtSearch runs picSearch_Click, and leaving txtTAN colours it from
' TaxPro_TDS.CheckTAN. Leaving txtEmail2 by plain keyboard sends focus to cboGender, whose own
' Enter and GotFocus handlers then run.
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A read-only text box can still take focus, so the ReadOnly test keeps a locked txtTRACESID
    ''' tinted while it is focused; txtTRACESID_Leave near the end repaints the tint either way.
    ''' </summary>
    Private Sub txtTRACESID_GotFocus(sender As Object, e As EventArgs) Handles txtTRACESID.GotFocus
        If txtTRACESID.ReadOnly = False Then
            txtTRACESID.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Enter runs before GotFocus, so the whole stored value is highlighted before the box turns
    ''' white, and the first keystroke replaces it instead of appending to it.
    ''' </summary>
    Private Sub txtTRACESPassword_Enter(sender As Object, e As EventArgs) Handles txtTRACESPassword.Enter
        txtTRACESPassword.SelectAll()
    End Sub

    ''' <summary>
    ''' Same ReadOnly guard as txtTRACESID_GotFocus above; when ReadOnly is True the back colour is
    ''' left as it was.
    ''' </summary>
    Private Sub txtTRACESPassword_GotFocus(sender As Object, e As EventArgs) Handles txtTRACESPassword.GotFocus
        If txtTRACESPassword.ReadOnly = False Then
            txtTRACESPassword.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' For a combo, SelectAll highlights the text in its edit portion so typing starts a fresh
    ''' entry; it does not change SelectedIndex.
    ''' </summary>
    Private Sub cboCITList_Enter(sender As Object, e As EventArgs) Handles cboCITList.Enter
        cboCITList.SelectAll()
    End Sub

    ''' <summary>
    ''' Combos are gated on Enabled rather than ReadOnly because ComboBox has no ReadOnly property;
    ''' a focused, enabled list turns white.
    ''' </summary>
    Private Sub cboCITList_GotFocus(sender As Object, e As EventArgs) Handles cboCITList.GotFocus
        If cboCITList.Enabled = True Then
            cboCITList.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Selecting on Enter means typing over the highlighted text in cboDeductorType replaces it
    ''' rather than extending it.
    ''' </summary>
    Private Sub cboDeductorType_Enter(sender As Object, e As EventArgs) Handles cboDeductorType.Enter
        cboDeductorType.SelectAll()
    End Sub

    Private Sub cboDeductorType_GotFocus(sender As Object, e As EventArgs) Handles cboDeductorType.GotFocus
        If cboDeductorType.Enabled = True Then
            cboDeductorType.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' cboFY takes the same select-on-Enter step, but unlike every other combo here its GotFocus
    ''' handler has no Enabled test and there is no KeyDown handler for it.
    ''' </summary>
    Private Sub cboFY_Enter(sender As Object, e As EventArgs) Handles cboFY.Enter
        cboFY.SelectAll()
    End Sub

    Private Sub cboFY_GotFocus(sender As Object, e As EventArgs) Handles cboFY.GotFocus
        ' The white is applied unconditionally, so cboFY whitens on focus whatever its Enabled
        ' state.
        cboFY.BackColor = Color.White
    End Sub

    Private Sub cboGender_Enter(sender As Object, e As EventArgs) Handles cboGender.Enter
        cboGender.SelectAll()
    End Sub

    ''' <summary>
    ''' This handler also runs after txtEmail2_Leave moves focus here, as long as cboGender is
    ''' enabled and able to take focus.
    ''' </summary>
    Private Sub cboGender_GotFocus(sender As Object, e As EventArgs) Handles cboGender.GotFocus
        If cboGender.Enabled = True Then
            cboGender.BackColor = Color.White
        End If
    End Sub

    Private Sub cboGroupMain_Enter(sender As Object, e As EventArgs) Handles cboGroupMain.Enter
        cboGroupMain.SelectAll()
    End Sub

    Private Sub cboGroupMain_GotFocus(sender As Object, e As EventArgs) Handles cboGroupMain.GotFocus
        If cboGroupMain.Enabled = True Then
            cboGroupMain.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The Enter and GotFocus pairs from cboMinistryName through cboWard repeat the same pattern;
    ''' each touches only its own control, so they share no state and their order does not matter.
    ''' </summary>
    Private Sub cboMinistryName_Enter(sender As Object, e As EventArgs) Handles cboMinistryName.Enter
        cboMinistryName.SelectAll()
    End Sub

    Private Sub cboMinistryName_GotFocus(sender As Object, e As EventArgs) Handles cboMinistryName.GotFocus
        If cboMinistryName.Enabled = True Then
            cboMinistryName.BackColor = Color.White
        End If
    End Sub

    Private Sub cboMinistryType_Enter(sender As Object, e As EventArgs) Handles cboMinistryType.Enter
        cboMinistryType.SelectAll()
    End Sub

    Private Sub cboMinistryType_GotFocus(sender As Object, e As EventArgs) Handles cboMinistryType.GotFocus
        If cboMinistryType.Enabled = True Then
            cboMinistryType.BackColor = Color.White
        End If
    End Sub

    Private Sub cboResStatus_Enter(sender As Object, e As EventArgs) Handles cboResStatus.Enter
        cboResStatus.SelectAll()
    End Sub

    Private Sub cboResStatus_GotFocus(sender As Object, e As EventArgs) Handles cboResStatus.GotFocus
        If cboResStatus.Enabled = True Then
            cboResStatus.BackColor = Color.White
        End If
    End Sub

    Private Sub cboStateName_Enter(sender As Object, e As EventArgs) Handles cboStateName.Enter
        cboStateName.SelectAll()
    End Sub

    Private Sub cboStateName_GotFocus(sender As Object, e As EventArgs) Handles cboStateName.GotFocus
        If cboStateName.Enabled = True Then
            cboStateName.BackColor = Color.White
        End If
    End Sub

    Private Sub cboSubGroupMain_Enter(sender As Object, e As EventArgs) Handles cboSubGroupMain.Enter
        cboSubGroupMain.SelectAll()
    End Sub

    Private Sub cboSubGroupMain_GotFocus(sender As Object, e As EventArgs) Handles cboSubGroupMain.GotFocus
        If cboSubGroupMain.Enabled = True Then
            cboSubGroupMain.BackColor = Color.White
        End If
    End Sub

    Private Sub cboWard_Enter(sender As Object, e As EventArgs) Handles cboWard.Enter
        cboWard.SelectAll()
    End Sub

    Private Sub cboWard_GotFocus(sender As Object, e As EventArgs) Handles cboWard.GotFocus
        If cboWard.Enabled = True Then
            cboWard.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Delete sets SelectedIndex to -1 so no item is selected; if an item was selected this raises
    ''' SelectedIndexChanged, so any handler of that event runs too. e.Handled is not set, so the
    ''' key is not suppressed.
    ''' </summary>
    Private Sub cboCITList_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCITList.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboCITList.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboCITList_Leave(sender As Object, e As EventArgs) Handles cboCITList.Leave
        ' Each double CType leaves the value unchanged: 242 becomes Byte 242 and then Integer 242,
        ' so this is the same colour as FromArgb(242, 236, 255) in txtTAN_Leave. A component above
        ' 255 would fail the Byte conversion.
        cboCITList.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Same clearing rule as cboCITList_KeyDown; other keys, Backspace included, pass through with
    ''' no effect here.
    ''' </summary>
    Private Sub cboDeductorType_KeyDown(sender As Object, e As KeyEventArgs) Handles cboDeductorType.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboDeductorType.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Leave does not test Enabled, so the tint is restored however focus departs, whether by mouse
    ''' or by keyboard.
    ''' </summary>
    Private Sub cboDeductorType_Leave(sender As Object, e As EventArgs) Handles cboDeductorType.Leave
        cboDeductorType.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' cboFY's colour cycle ends here like the others', even though its GotFocus handler skips the
    ''' Enabled test.
    ''' </summary>
    Private Sub cboFY_Leave(sender As Object, e As EventArgs) Handles cboFY.Leave
        cboFY.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' After Delete, SelectedIndex is -1 and SelectedItem is Nothing, so code that reads the gender
    ''' list afterwards sees no choice.
    ''' </summary>
    Private Sub cboGender_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGender.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboGender.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboGender_Leave(sender As Object, e As EventArgs) Handles cboGender.Leave
        cboGender.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' KeyCode ignores modifier keys, so Shift+Delete or Ctrl+Delete also clears the list.
    ''' </summary>
    Private Sub cboGroupMain_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGroupMain.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboGroupMain.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboGroupMain_Leave(sender As Object, e As EventArgs) Handles cboGroupMain.Leave
        cboGroupMain.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Clearing cboMinistryName does not touch cboMinistryType; each KeyDown handler resets only
    ''' its own list.
    ''' </summary>
    Private Sub cboMinistryName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboMinistryName.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboMinistryName.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboMinistryName_Leave(sender As Object, e As EventArgs) Handles cboMinistryName.Leave
        cboMinistryName.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub cboMinistryType_KeyDown(sender As Object, e As KeyEventArgs) Handles cboMinistryType.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboMinistryType.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboMinistryType_Leave(sender As Object, e As EventArgs) Handles cboMinistryType.Leave
        cboMinistryType.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub cboResStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboResStatus.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboResStatus.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboResStatus_Leave(sender As Object, e As EventArgs) Handles cboResStatus.Leave
        cboResStatus.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' A KeyDown handler fires only while its own combo has focus, so pressing Delete in another
    ''' field never clears cboStateName.
    ''' </summary>
    Private Sub cboStateName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboStateName.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboStateName.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboStateName_Leave(sender As Object, e As EventArgs) Handles cboStateName.Leave
        cboStateName.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' cboSubGroupMain is cleared independently of cboGroupMain; pressing Delete on one leaves the
    ''' other's selection in place.
    ''' </summary>
    Private Sub cboSubGroupMain_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSubGroupMain.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboSubGroupMain.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboSubGroupMain_Leave(sender As Object, e As EventArgs) Handles cboSubGroupMain.Leave
        cboSubGroupMain.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub cboWard_KeyDown(sender As Object, e As KeyEventArgs) Handles cboWard.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboWard.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboWard_Leave(sender As Object, e As EventArgs) Handles cboWard.Leave
        cboWard.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Only the colour is reset; the text in txtAadhaarNo is not read or checked on exit.
    ''' </summary>
    Private Sub txtAadhaarNo_Leave(sender As Object, e As EventArgs) Handles txtAadhaarNo.Leave
        txtAadhaarNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtAIN_Leave(sender As Object, e As EventArgs) Handles txtAIN.Leave
        txtAIN.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtCITAddress_Leave(sender As Object, e As EventArgs) Handles txtCITAddress.Leave
        txtCITAddress.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtCITCity_Leave(sender As Object, e As EventArgs) Handles txtCITCity.Leave
        txtCITCity.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' txtCITPincode is repainted without any length or digit check on its text.
    ''' </summary>
    Private Sub txtCITPincode_Leave(sender As Object, e As EventArgs) Handles txtCITPincode.Leave
        txtCITPincode.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' txtDDOCode has the full cycle in one place: Enter selects all, GotFocus whitens only if
    ''' editable, and Leave restores the tint.
    ''' </summary>
    Private Sub txtDDOCode_Enter(sender As Object, e As EventArgs) Handles txtDDOCode.Enter
        txtDDOCode.SelectAll()
    End Sub

    Private Sub txtDDOCode_GotFocus(sender As Object, e As EventArgs) Handles txtDDOCode.GotFocus
        If txtDDOCode.ReadOnly = False Then
            txtDDOCode.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Runs even when the box is read-only, so a locked txtDDOCode that never turned white is still
    ''' repainted with the same tint.
    ''' </summary>
    Private Sub txtDDOCode_Leave(sender As Object, e As EventArgs) Handles txtDDOCode.Leave
        txtDDOCode.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Same three-step cycle as txtDDOCode, wired separately for txtDDORegNo.
    ''' </summary>
    Private Sub txtDDORegNo_Enter(sender As Object, e As EventArgs) Handles txtDDORegNo.Enter
        txtDDORegNo.SelectAll()
    End Sub

    Private Sub txtDDORegNo_GotFocus(sender As Object, e As EventArgs) Handles txtDDORegNo.GotFocus
        If txtDDORegNo.ReadOnly = False Then
            txtDDORegNo.BackColor = Color.White
        End If
    End Sub

    Private Sub txtDDORegNo_Leave(sender As Object, e As EventArgs) Handles txtDDORegNo.Leave
        txtDDORegNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' txtEmail1 only repaints; unlike txtEmail2 just below, leaving it does not move focus
    ''' anywhere.
    ''' </summary>
    Private Sub txtEmail1_Leave(sender As Object, e As EventArgs) Handles txtEmail1.Leave
        txtEmail1.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtEmail2_Leave(sender As Object, e As EventArgs) Handles txtEmail2.Leave
        ' The tint is set first, so it is in place even when the lines below move focus to
        ' cboGender.
        txtEmail2.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        ' Tabbing forward out of the second e-mail box asks for focus to move to cboGender, so the
        ' gender list is the next stop after this field rather than whatever the tab order says.
        ' A mouse click or a key with a modifier keeps the user's chosen target.
        If Control.MouseButtons = MouseButtons.None AndAlso Control.ModifierKeys = Keys.None Then
            ' Control.MouseButtons and Control.ModifierKeys report the live state at the moment
            ' Leave runs; Shift+Tab counts as a modifier, so tabbing backward is not redirected.
            ' If cboGender cannot take focus, Focus returns False and focus goes on to its
            ' original target.
            cboGender.Focus()
        End If
    End Sub

    Private Sub txtFAXNo_Leave(sender As Object, e As EventArgs) Handles txtFAXNo.Leave
        txtFAXNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtFileNo_Leave(sender As Object, e As EventArgs) Handles txtFileNo.Leave
        txtFileNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Only the colour changes here; the password text is kept exactly as typed.
    ''' </summary>
    Private Sub txtITEfilingPassword_Leave(sender As Object, e As EventArgs) Handles txtITEfilingPassword.Leave
        txtITEfilingPassword.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtMobile1_Leave(sender As Object, e As EventArgs) Handles txtMobile1.Leave
        txtMobile1.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtMobile2_Leave(sender As Object, e As EventArgs) Handles txtMobile2.Leave
        txtMobile2.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtNSDLID_Leave(sender As Object, e As EventArgs) Handles txtNSDLID.Leave
        txtNSDLID.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtNSDLPassword_Leave(sender As Object, e As EventArgs) Handles txtNSDLPassword.Leave
        txtNSDLPassword.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' txtOtherName gets the standard tint, and no trimming or formatting is applied to its text.
    ''' </summary>
    Private Sub txtOtherName_Leave(sender As Object, e As EventArgs) Handles txtOtherName.Leave
        txtOtherName.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPAOCode_Leave(sender As Object, e As EventArgs) Handles txtPAOCode.Leave
        txtPAOCode.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPAORegNo_Leave(sender As Object, e As EventArgs) Handles txtPAORegNo.Leave
        txtPAORegNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' The phone, STD and mobile boxes in this group are repainted without any check on what they
    ''' contain.
    ''' </summary>
    Private Sub txtPhone1_Leave(sender As Object, e As EventArgs) Handles txtPhone1.Leave
        txtPhone1.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPhone2_Leave(sender As Object, e As EventArgs) Handles txtPhone2.Leave
        txtPhone2.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRAltPhone_Leave(sender As Object, e As EventArgs) Handles txtPRAltPhone.Leave
        txtPRAltPhone.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRAltStd_Leave(sender As Object, e As EventArgs) Handles txtPRAltStd.Leave
        txtPRAltStd.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRArea_Leave(sender As Object, e As EventArgs) Handles txtPRArea.Leave
        txtPRArea.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRCity_Leave(sender As Object, e As EventArgs) Handles txtPRCity.Leave
        txtPRCity.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRDesignation_Leave(sender As Object, e As EventArgs) Handles txtPRDesignation.Leave
        txtPRDesignation.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPREmail1_Leave(sender As Object, e As EventArgs) Handles txtPREmail1.Leave
        txtPREmail1.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPREmail2_Leave(sender As Object, e As EventArgs) Handles txtPREmail2.Leave
        txtPREmail2.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRFatherName_Leave(sender As Object, e As EventArgs) Handles txtPRFatherName.Leave
        txtPRFatherName.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRFlat_Leave(sender As Object, e As EventArgs) Handles txtPRFlat.Leave
        txtPRFlat.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRMobileNo_Leave(sender As Object, e As EventArgs) Handles txtPRMobileNo.Leave
        txtPRMobileNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRNAme_Leave(sender As Object, e As EventArgs) Handles txtPRNAme.Leave
        txtPRNAme.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' txtPRPAN is repainted without any format check, unlike txtTAN further down, which is
    ''' validated every time focus leaves it.
    ''' </summary>
    Private Sub txtPRPAN_Leave(sender As Object, e As EventArgs) Handles txtPRPAN.Leave
        txtPRPAN.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRPhone_Leave(sender As Object, e As EventArgs) Handles txtPRPhone.Leave
        txtPRPhone.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRPIN_Leave(sender As Object, e As EventArgs) Handles txtPRPIN.Leave
        txtPRPIN.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRPremises_Leave(sender As Object, e As EventArgs) Handles txtPRPremises.Leave
        txtPRPremises.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRRoad_Leave(sender As Object, e As EventArgs) Handles txtPRRoad.Leave
        txtPRRoad.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtPRStd_Leave(sender As Object, e As EventArgs) Handles txtPRStd.Leave
        txtPRStd.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtRemark_Leave(sender As Object, e As EventArgs) Handles txtRemark.Leave
        txtRemark.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the same search as clicking picSearch, passing the text box as sender and
            ' the KeyEventArgs as plain EventArgs, so picSearch_Click receives txtSearch rather
            ' than the picture box as its sender.
            picSearch_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the search box only repaints it and does not start a search.
    ''' </summary>
    Private Sub txtSearch_Leave(sender As Object, e As EventArgs) Handles txtSearch.Leave
        txtSearch.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtSTD2_Leave(sender As Object, e As EventArgs) Handles txtSTD2.Leave
        txtSTD2.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Each departure re-runs the check, so correcting the TAN and leaving again turns the pink
    ''' back into the tint.
    ''' </summary>
    Private Sub txtTAN_Leave(sender As Object, e As EventArgs) Handles txtTAN.Leave
        ' CheckTAN decides validity. A False result changes the colour to pink; a valid TAN gets
        ' the lavender used by the other fields.
        If TaxPro_TDS.CheckTAN(txtTAN.Text) = False Then
            ' CheckTAN receives the raw Text, spaces and empty string included, so whether a blank
            ' box turns pink is decided by CheckTAN alone.
            txtTAN.BackColor = Color.LightPink
        Else
            ' These are the same values the other handlers build through Byte casts; change both
            ' forms together or a valid TAN will no longer match the other fields.
            txtTAN.BackColor = Color.FromArgb(242, 236, 255)
        End If
    End Sub

    ''' <summary>
    ''' txtTANRegNo gets only the tint, with no CheckTAN call.
    ''' </summary>
    Private Sub txtTANRegNo_Leave(sender As Object, e As EventArgs) Handles txtTANRegNo.Leave
        txtTANRegNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtTDSLoginID_Leave(sender As Object, e As EventArgs) Handles txtTDSLoginID.Leave
        txtTDSLoginID.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    Private Sub txtTDSPassword_Leave(sender As Object, e As EventArgs) Handles txtTDSPassword.Leave
        txtTDSPassword.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Closes the cycle opened by txtTRACESID_GotFocus at the top: gaining focus whitens only an
    ''' editable box, while losing focus always restores the tint.
    ''' </summary>
    Private Sub txtTRACESID_Leave(sender As Object, e As EventArgs) Handles txtTRACESID.Leave
        txtTRACESID.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Ends the cycle for txtTRACESPassword that its Enter and GotFocus handlers at the top begin,
    ''' leaving the text as it is.
    ''' </summary>
    Private Sub txtTRACESPassword_Leave(sender As Object, e As EventArgs) Handles txtTRACESPassword.Leave
        txtTRACESPassword.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

End Class
