' Gives the form's input fields a shared focus style: on Enter a field selects all its text, on
' GotFocus it turns white if editable, and on Leave, where this file handles it, it goes back to
' the RGB color 242, 236, 255. Text boxes test ReadOnly and combo boxes test Enabled before
' turning white, while cboState and cboFY turn white with no test. In the combo boxes that handle
' KeyDown, Delete clears the selection. Three Leave handlers also move focus: cboCategoryMain to
' txtFlat in grpAddress, cboState to txtSTD1 in grpContacts, and txtEmail2 to cboGender on a plain
' keyboard exit.
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the box to the resting tint whatever its ReadOnly state. Each channel is cast to
    ''' Byte and then to Integer because Color.FromArgb(red, green, blue) takes Integer channels and
    ''' sets alpha to 255; a literal above 255, such as 256, would be rejected at the Byte cast.
    ''' </summary>
    Private Sub txtFatherName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFatherName.Leave
        txtFatherName.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Enter fires before GotFocus, so the whole text is already selected when the background turns
    ''' white, and typing replaces the old value instead of adding to it.
    ''' </summary>
    Private Sub txtOfficeName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOfficeName.Enter
        txtOfficeName.SelectAll()
    End Sub
    ''' <summary>
    ''' A read-only box keeps whatever color it had, so white marks only the fields the user can
    ''' actually change.
    ''' </summary>
    Private Sub txtOfficeName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOfficeName.GotFocus
        If txtOfficeName.ReadOnly = False Then
            Me.txtOfficeName.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Leave applies the tint without checking ReadOnly, so a read-only box also takes this color
    ''' once focus has passed through it.
    ''' </summary>
    Private Sub txtOfficeName_Leave(sender As Object, e As EventArgs) Handles txtOfficeName.Leave
        txtOfficeName.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' When focus arrives by mouse click, the click can move the caret after this handler runs, so
    ''' the full selection holds most reliably for Tab and for programmatic Focus calls.
    ''' </summary>
    Private Sub txtBranchName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBranchName.Enter
        txtBranchName.SelectAll()
    End Sub

    ''' <summary>
    ''' ReadOnly is read each time focus arrives, so a box that other code switches to read-only
    ''' later stops turning white with no change here.
    ''' </summary>
    Private Sub txtBranchName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBranchName.GotFocus
        If txtBranchName.ReadOnly = False Then
            txtBranchName.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Together with the GotFocus handler above, this switches the box between white while focused
    ''' and the tint afterward, so the focused editable box stands out from its neighbours.
    ''' </summary>
    Private Sub txtBranchName_Leave(sender As Object, e As EventArgs) Handles txtBranchName.Leave
        txtBranchName.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' ComboBox.SelectAll selects the text in the combo's edit portion, so typed input replaces the
    ''' entry that is shown.
    ''' </summary>
    Private Sub cboCategoryMain_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategoryMain.Enter
        cboCategoryMain.SelectAll()
    End Sub

    ''' <summary>
    ''' ComboBox has no ReadOnly property, so the combo boxes test Enabled instead of ReadOnly
    ''' before turning white.
    ''' </summary>
    Private Sub cboCategoryMain_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategoryMain.GotFocus
        If cboCategoryMain.Enabled = True Then
            Me.cboCategoryMain.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' An index of -1 means no item is selected, so the category can be left blank. e.Handled stays
    ''' False, so the Delete key still goes on to the combo's own key handling.
    ''' </summary>
    Private Sub cboCategoryMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategoryMain.KeyDown
        If e.KeyCode = Keys.Delete Then cboCategoryMain.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Unlike the txtEmail2 handler, this one has no test on how focus is leaving: any exit from
    ''' the category combo, whether by Tab, Shift+Tab or a click, ends with a request for focus on
    ''' txtFlat.
    ''' </summary>
    Private Sub cboCategoryMain_Leave(sender As Object, e As EventArgs) Handles cboCategoryMain.Leave
        cboCategoryMain.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        ' BringToFront raises grpAddress above any overlapping sibling before the focus call, so
        ' the field that takes focus is also the one on view. Focus returns False without moving
        ' focus if txtFlat is hidden or disabled.
        grpAddress.BringToFront()
        Me.txtFlat.Focus()
    End Sub
    ''' <summary>
    ''' This is the first field reached from cboCategoryMain_Leave. The Focus call there still
    ''' raises this Enter, so the flat text arrives fully selected.
    ''' </summary>
    Private Sub txtFlat_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlat.Enter
        txtFlat.SelectAll()
    End Sub

    ''' <summary>
    ''' This follows the same editable-only white rule as the other text boxes. A read-only txtFlat
    ''' keeps its color even when cboCategoryMain_Leave sends focus here.
    ''' </summary>
    Private Sub txtFlat_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlat.GotFocus
        If txtFlat.ReadOnly = False Then
            Me.txtFlat.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This resets the box to the tint once focus moves on to the next address field.
    ''' </summary>
    Private Sub txtFlat_Leave(sender As Object, e As EventArgs) Handles txtFlat.Leave
        Me.txtFlat.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Selecting all on entry lets the user press Tab and type to overwrite the stored premises
    ''' text in one step. An empty box simply has nothing to select.
    ''' </summary>
    Private Sub txtPremises_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPremises.Enter
        txtPremises.SelectAll()
    End Sub

    ''' <summary>
    ''' With ReadOnly True, the background set by the designer or by the last Leave stays in place.
    ''' </summary>
    Private Sub txtPremises_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPremises.GotFocus
        If txtPremises.ReadOnly = False Then
            Me.txtPremises.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Every Leave handler in this file uses the same 242, 236, 255 triple, so changing the resting
    ''' color means editing each of these lines.
    ''' </summary>
    Private Sub txtPremises_Leave(sender As Object, e As EventArgs) Handles txtPremises.Leave
        Me.txtPremises.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The road text is selected on arrival, so new input replaces it rather than being inserted at
    ''' the caret.
    ''' </summary>
    Private Sub txtRoad_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoad.Enter
        txtRoad.SelectAll()
    End Sub

    ''' <summary>
    ''' The white background is only applied when the box accepts edits.
    ''' </summary>
    Private Sub txtRoad_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoad.GotFocus
        If txtRoad.ReadOnly = False Then
            Me.txtRoad.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This puts the road box back to the tint as focus moves away.
    ''' </summary>
    Private Sub txtRoad_Leave(sender As Object, e As EventArgs) Handles txtRoad.Leave
        Me.txtRoad.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' This is the same select-on-entry rule as the other address boxes.
    ''' </summary>
    Private Sub txtArea_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtArea.Enter
        txtArea.SelectAll()
    End Sub

    ''' <summary>
    ''' ReadOnly is checked at the moment focus arrives, so the result follows the box's current
    ''' state.
    ''' </summary>
    Private Sub txtArea_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtArea.GotFocus
        If txtArea.ReadOnly = False Then
            Me.txtArea.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This restores the tint whatever way focus left the area box.
    ''' </summary>
    Private Sub txtArea_Leave(sender As Object, e As EventArgs) Handles txtArea.Leave
        Me.txtArea.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The city text is selected in full on arrival, so a retyped value replaces the old one.
    ''' </summary>
    Private Sub txtCity_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCity.Enter
        txtCity.SelectAll()
    End Sub

    ''' <summary>
    ''' A read-only city box is not turned white, so the color tells the user it cannot be changed.
    ''' </summary>
    Private Sub txtCity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCity.GotFocus
        If txtCity.ReadOnly = False Then
            Me.txtCity.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This puts the city box back to the resting tint when it loses focus.
    ''' </summary>
    Private Sub txtCity_Leave(sender As Object, e As EventArgs) Handles txtCity.Leave
        Me.txtCity.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The district text is selected in full on arrival, so typing overwrites it.
    ''' </summary>
    Private Sub txtDistrict_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistrict.Enter
        txtDistrict.SelectAll()
    End Sub

    ''' <summary>
    ''' The editable-only white rule applies here as for the other address fields.
    ''' </summary>
    Private Sub txtDistrict_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistrict.GotFocus
        If txtDistrict.ReadOnly = False Then
            Me.txtDistrict.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This restores the tint after the district box loses focus.
    ''' </summary>
    Private Sub txtDistrict_Leave(sender As Object, e As EventArgs) Handles txtDistrict.Leave
        Me.txtDistrict.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' mskPIN goes through the same select, white and tint cycle as the text boxes, using the
    ''' SelectAll and ReadOnly members its control type also has.
    ''' </summary>
    Private Sub mskPIN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskPIN.Enter
        mskPIN.SelectAll()
    End Sub

    ''' <summary>
    ''' mskPIN only turns white when it is editable, as the text boxes do.
    ''' </summary>
    Private Sub mskPIN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskPIN.GotFocus
        If mskPIN.ReadOnly = False Then
            Me.mskPIN.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Leave gives mskPIN the same tint as the text boxes, so the address block looks uniform at
    ''' rest.
    ''' </summary>
    Private Sub mskPIN_Leave(sender As Object, e As EventArgs) Handles mskPIN.Leave
        Me.mskPIN.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The state text in the edit portion is selected, so typing starts a fresh entry.
    ''' </summary>
    Private Sub cboState_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboState.Enter
        cboState.SelectAll()
    End Sub

    ''' <summary>
    ''' Unlike the other combo boxes, this one turns white with no Enabled test. A disabled control
    ''' normally cannot take focus, so in ordinary use the outcome matches the guarded handlers.
    ''' </summary>
    Private Sub cboState_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboState.GotFocus
        Me.cboState.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Delete empties the state choice. With SelectedIndex at -1, code that reads SelectedItem
    ''' afterward gets Nothing.
    ''' </summary>
    Private Sub cboState_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboState.KeyDown
        If e.KeyCode = Keys.Delete Then cboState.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' This is the second group hop: leaving the state combo raises grpContacts above its siblings
    ''' and sends focus to txtSTD1, so the address block leads into the contacts block. As with
    ''' cboCategoryMain, there is no test on how focus is leaving.
    ''' </summary>
    Private Sub cboState_Leave(sender As Object, e As EventArgs) Handles cboState.Leave
        Me.cboState.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        grpContacts.BringToFront()
        txtSTD1.Focus()
    End Sub
    ''' <summary>
    ''' This is reached through cboState_Leave, whose Focus call raises this Enter, so the STD text
    ''' is selected on arrival.
    ''' </summary>
    Private Sub txtSTD1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTD1.Enter
        txtSTD1.SelectAll()
    End Sub
    ''' <summary>
    ''' If txtSTD1 is read-only, the jump from cboState still lands here but the box stays
    ''' un-highlighted.
    ''' </summary>
    Private Sub txtSTD1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTD1.GotFocus
        If txtSTD1.ReadOnly = False Then
            Me.txtSTD1.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' This restores the tint when the user moves on from txtSTD1.
    ''' </summary>
    Private Sub txtSTD1_Leave(sender As Object, e As EventArgs) Handles txtSTD1.Leave
        Me.txtSTD1.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Selecting all means a typed number replaces the stored one rather than being inserted into
    ''' it.
    ''' </summary>
    Private Sub txtAadhaarNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAadhaarNo.Enter
        txtAadhaarNo.SelectAll()
    End Sub

    ''' <summary>
    ''' The box turns white only when it is editable, so a read-only value shows as locked.
    ''' </summary>
    Private Sub txtAadhaarNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAadhaarNo.GotFocus
        If txtAadhaarNo.ReadOnly = False Then
            Me.txtAadhaarNo.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The tint is applied on every exit, whether the box is read-only or not.
    ''' </summary>
    Private Sub txtAadhaarNo_Leave(sender As Object, e As EventArgs) Handles txtAadhaarNo.Leave
        Me.txtAadhaarNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The AIN text is selected on entry so it can be overwritten in one pass.
    ''' </summary>
    Private Sub txtAIN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAIN.Enter
        txtAIN.SelectAll()
    End Sub

    ''' <summary>
    ''' The same ReadOnly guard applies as for the other text boxes.
    ''' </summary>
    Private Sub txtAIN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAIN.GotFocus
        If txtAIN.ReadOnly = False Then
            Me.txtAIN.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This resets the box to the tint after focus leaves it.
    ''' </summary>
    Private Sub txtAIN_Leave(sender As Object, e As EventArgs) Handles txtAIN.Leave
        Me.txtAIN.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The address text is selected whole, so a retyped address replaces the old one.
    ''' </summary>
    Private Sub txtCITAddress_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITAddress.Enter
        txtCITAddress.SelectAll()
    End Sub

    ''' <summary>
    ''' White appears only while this address box is editable.
    ''' </summary>
    Private Sub txtCITAddress_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITAddress.GotFocus
        If txtCITAddress.ReadOnly = False Then
            Me.txtCITAddress.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This restores the tint after the address box is left.
    ''' </summary>
    Private Sub txtCITAddress_Leave(sender As Object, e As EventArgs) Handles txtCITAddress.Leave
        Me.txtCITAddress.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The city text is selected in full on entry.
    ''' </summary>
    Private Sub txtCITCity_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITCity.Enter
        txtCITCity.SelectAll()
    End Sub

    ''' <summary>
    ''' The editable-only white rule holds for this box too.
    ''' </summary>
    Private Sub txtCITCity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITCity.GotFocus
        If txtCITCity.ReadOnly = False Then
            Me.txtCITCity.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This puts the city box back to the tint on exit.
    ''' </summary>
    Private Sub txtCITCity_Leave(sender As Object, e As EventArgs) Handles txtCITCity.Leave
        Me.txtCITCity.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The PIN code text is selected on entry, so typing replaces it.
    ''' </summary>
    Private Sub txtCITPincode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITPincode.Enter
        txtCITPincode.SelectAll()
    End Sub

    ''' <summary>
    ''' The white highlight is skipped when the box is read-only.
    ''' </summary>
    Private Sub txtCITPincode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITPincode.GotFocus
        If txtCITPincode.ReadOnly = False Then
            Me.txtCITPincode.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This restores the tint after focus moves on.
    ''' </summary>
    Private Sub txtCITPincode_Leave(sender As Object, e As EventArgs) Handles txtCITPincode.Leave
        Me.txtCITPincode.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The first email text is selected whole on arrival.
    ''' </summary>
    Private Sub txtEmail1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail1.Enter
        txtEmail1.SelectAll()
    End Sub

    ''' <summary>
    ''' This box turns white only when it is editable.
    ''' </summary>
    Private Sub txtEmail1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail1.GotFocus
        If txtEmail1.ReadOnly = False Then
            Me.txtEmail1.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' The second email text is selected whole on arrival, including when Shift+Tab brings focus
    ''' back from the next field.
    ''' </summary>
    Private Sub txtEmail2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail2.Enter
        txtEmail2.SelectAll()
    End Sub

    ''' <summary>
    ''' The same ReadOnly guard applies as for txtEmail1.
    ''' </summary>
    Private Sub txtEmail2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail2.GotFocus
        If txtEmail2.ReadOnly = False Then
            Me.txtEmail2.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This restores the tint for txtEmail1; unlike the txtEmail2 handler below, it does not
    ''' redirect focus.
    ''' </summary>
    Private Sub txtEmail1_Leave(sender As Object, e As EventArgs) Handles txtEmail1.Leave
        Me.txtEmail1.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The tint is applied before the focus redirect, so txtEmail2 is already back to its resting
    ''' color by the time cboGender's Enter and GotFocus run.
    ''' </summary>
    Private Sub txtEmail2_Leave(sender As Object, e As EventArgs) Handles txtEmail2.Leave
        Me.txtEmail2.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        ' Tabbing forward out of txtEmail2 sends focus to cboGender, so the tab order set on the
        ' form is not followed after this field. A mouse click or a key with a modifier keeps the
        ' user's chosen target. No group is brought to the front here, so cboGender must already
        ' be visible in the current layout for the jump to be seen.
        If Control.MouseButtons = MouseButtons.None AndAlso Control.ModifierKeys = Keys.None Then
            ' Control.MouseButtons and Control.ModifierKeys read the live input state while Leave
            ' runs. For Shift+Tab, ModifierKeys is Shift, so the redirect is skipped and the
            ' backward move keeps its target.
            cboGender.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The fax text is selected on entry so new input replaces it.
    ''' </summary>
    Private Sub txtFAXNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFAXNo.Enter
        txtFAXNo.SelectAll()
    End Sub

    ''' <summary>
    ''' The fax box turns white only when it is editable.
    ''' </summary>
    Private Sub txtFAXNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFAXNo.GotFocus
        If txtFAXNo.ReadOnly = False Then
            Me.txtFAXNo.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This resets the fax box to the tint when it is left.
    ''' </summary>
    Private Sub txtFAXNo_Leave(sender As Object, e As EventArgs) Handles txtFAXNo.Leave
        Me.txtFAXNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The file number is selected in full, so a retyped number overwrites it.
    ''' </summary>
    Private Sub txtFileNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileNo.Enter
        txtFileNo.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual ReadOnly guard applies before the box turns white.
    ''' </summary>
    Private Sub txtFileNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileNo.GotFocus
        If txtFileNo.ReadOnly = False Then
            Me.txtFileNo.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This restores the tint on exit from the file number box.
    ''' </summary>
    Private Sub txtFileNo_Leave(sender As Object, e As EventArgs) Handles txtFileNo.Leave
        Me.txtFileNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Select-all means typing replaces the whole stored value rather than editing part of it.
    ''' </summary>
    Private Sub txtITEfilingPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtITEfilingPassword.Enter
        txtITEfilingPassword.SelectAll()
    End Sub

    ''' <summary>
    ''' This box only turns white when it accepts edits.
    ''' </summary>
    Private Sub txtITEfilingPassword_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtITEfilingPassword.GotFocus
        If txtITEfilingPassword.ReadOnly = False Then
            Me.txtITEfilingPassword.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The tint returns whether or not the value was changed.
    ''' </summary>
    Private Sub txtITEfilingPassword_Leave(sender As Object, e As EventArgs) Handles txtITEfilingPassword.Leave
        Me.txtITEfilingPassword.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The mobile number is selected on entry for overwrite.
    ''' </summary>
    Private Sub txtMobile1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile1.Enter
        txtMobile1.SelectAll()
    End Sub

    ''' <summary>
    ''' The box turns white only when it is editable.
    ''' </summary>
    Private Sub txtMobile1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile1.GotFocus
        If txtMobile1.ReadOnly = False Then
            Me.txtMobile1.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This resets the tint after txtMobile1 loses focus.
    ''' </summary>
    Private Sub txtMobile1_Leave(sender As Object, e As EventArgs) Handles txtMobile1.Leave
        Me.txtMobile1.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The second mobile number is selected in full on entry.
    ''' </summary>
    Private Sub txtMobile2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile2.Enter
        txtMobile2.SelectAll()
    End Sub

    ''' <summary>
    ''' The same ReadOnly guard applies as for txtMobile1.
    ''' </summary>
    Private Sub txtMobile2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile2.GotFocus
        If txtMobile2.ReadOnly = False Then
            Me.txtMobile2.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This resets the tint after txtMobile2 loses focus.
    ''' </summary>
    Private Sub txtMobile2_Leave(sender As Object, e As EventArgs) Handles txtMobile2.Leave
        Me.txtMobile2.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The ID text is selected whole, so typing replaces it.
    ''' </summary>
    Private Sub txtNSDLID_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSDLID.Enter
        txtNSDLID.SelectAll()
    End Sub

    ''' <summary>
    ''' White marks the box as editable only when ReadOnly is False.
    ''' </summary>
    Private Sub txtNSDLID_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSDLID.GotFocus
        If txtNSDLID.ReadOnly = False Then
            Me.txtNSDLID.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This restores the tint when focus leaves.
    ''' </summary>
    Private Sub txtNSDLID_Leave(sender As Object, e As EventArgs) Handles txtNSDLID.Leave
        Me.txtNSDLID.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The stored value is selected in full, so new input replaces all of it.
    ''' </summary>
    Private Sub txtNSDLPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSDLPassword.Enter
        txtNSDLPassword.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual ReadOnly guard applies here.
    ''' </summary>
    Private Sub txtNSDLPassword_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSDLPassword.GotFocus
        If txtNSDLPassword.ReadOnly = False Then
            Me.txtNSDLPassword.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This restores the tint on exit.
    ''' </summary>
    Private Sub txtNSDLPassword_Leave(sender As Object, e As EventArgs) Handles txtNSDLPassword.Leave
        Me.txtNSDLPassword.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The other-name text is selected on entry so it can be retyped.
    ''' </summary>
    Private Sub txtOtherName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherName.Enter
        txtOtherName.SelectAll()
    End Sub

    ''' <summary>
    ''' The box turns white only when it is editable.
    ''' </summary>
    Private Sub txtOtherName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherName.GotFocus
        If txtOtherName.ReadOnly = False Then
            Me.txtOtherName.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This resets the tint after the box is left.
    ''' </summary>
    Private Sub txtOtherName_Leave(sender As Object, e As EventArgs) Handles txtOtherName.Leave
        Me.txtOtherName.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The code text is selected in full on arrival.
    ''' </summary>
    Private Sub txtPAOCode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAOCode.Enter
        txtPAOCode.SelectAll()
    End Sub

    ''' <summary>
    ''' The same ReadOnly guard applies as for the other code fields.
    ''' </summary>
    Private Sub txtPAOCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAOCode.GotFocus
        If txtPAOCode.ReadOnly = False Then
            Me.txtPAOCode.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This restores the tint when focus moves on.
    ''' </summary>
    Private Sub txtPAOCode_Leave(sender As Object, e As EventArgs) Handles txtPAOCode.Leave
        Me.txtPAOCode.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The registration number is selected whole, so typing replaces it.
    ''' </summary>
    Private Sub txtPAORegNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAORegNo.Enter
        txtPAORegNo.SelectAll()
    End Sub

    ''' <summary>
    ''' White is applied only to an editable box.
    ''' </summary>
    Private Sub txtPAORegNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAORegNo.GotFocus
        If txtPAORegNo.ReadOnly = False Then
            Me.txtPAORegNo.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This resets the tint after focus leaves.
    ''' </summary>
    Private Sub txtPAORegNo_Leave(sender As Object, e As EventArgs) Handles txtPAORegNo.Leave
        Me.txtPAORegNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The phone number is selected on entry for overwrite.
    ''' </summary>
    Private Sub txtPhone1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone1.Enter
        txtPhone1.SelectAll()
    End Sub

    ''' <summary>
    ''' From here through txtTRACESPassword, the handlers in this file only select and turn white,
    ''' so nothing in this file puts these boxes back to the tint when focus leaves.
    ''' </summary>
    Private Sub txtPhone1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone1.GotFocus
        If txtPhone1.ReadOnly = False Then
            Me.txtPhone1.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' The second phone number is selected whole on arrival.
    ''' </summary>
    Private Sub txtPhone2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone2.Enter
        txtPhone2.SelectAll()
    End Sub

    ''' <summary>
    ''' White is applied only when the box is editable; the color then stays after focus moves on.
    ''' </summary>
    Private Sub txtPhone2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone2.GotFocus
        If txtPhone2.ReadOnly = False Then
            Me.txtPhone2.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The alternate phone number is selected in full on entry.
    ''' </summary>
    Private Sub txtPRAltPhone_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRAltPhone.Enter
        txtPRAltPhone.SelectAll()
    End Sub

    ''' <summary>
    ''' The same ReadOnly guard applies as for the main phone boxes.
    ''' </summary>
    Private Sub txtPRAltPhone_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRAltPhone.GotFocus
        If txtPRAltPhone.ReadOnly = False Then
            Me.txtPRAltPhone.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The alternate STD text is selected whole on entry.
    ''' </summary>
    Private Sub txtPRAltStd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRAltStd.Enter
        txtPRAltStd.SelectAll()
    End Sub

    ''' <summary>
    ''' This box turns white only while it is editable.
    ''' </summary>
    Private Sub txtPRAltStd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRAltStd.GotFocus
        If txtPRAltStd.ReadOnly = False Then
            Me.txtPRAltStd.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The area text is selected on entry for overwrite.
    ''' </summary>
    Private Sub txtPRArea_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRArea.Enter
        txtPRArea.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual editable-only white rule applies.
    ''' </summary>
    Private Sub txtPRArea_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRArea.GotFocus
        If txtPRArea.ReadOnly = False Then
            Me.txtPRArea.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The city text is selected in full on entry.
    ''' </summary>
    Private Sub txtPRCity_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRCity.Enter
        txtPRCity.SelectAll()
    End Sub

    ''' <summary>
    ''' This box turns white only when ReadOnly is False.
    ''' </summary>
    Private Sub txtPRCity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRCity.GotFocus
        If txtPRCity.ReadOnly = False Then
            Me.txtPRCity.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The designation text is selected whole on arrival.
    ''' </summary>
    Private Sub txtPRDesignation_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRDesignation.Enter
        txtPRDesignation.SelectAll()
    End Sub

    ''' <summary>
    ''' The same ReadOnly guard applies here.
    ''' </summary>
    Private Sub txtPRDesignation_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRDesignation.GotFocus
        If txtPRDesignation.ReadOnly = False Then
            Me.txtPRDesignation.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The first email text is selected on entry.
    ''' </summary>
    Private Sub txtPREmail1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPREmail1.Enter
        txtPREmail1.SelectAll()
    End Sub

    ''' <summary>
    ''' White is applied only to an editable box.
    ''' </summary>
    Private Sub txtPREmail1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPREmail1.GotFocus
        If txtPREmail1.ReadOnly = False Then
            Me.txtPREmail1.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The second email text is selected on entry.
    ''' </summary>
    Private Sub txtPREmail2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPREmail2.Enter
        txtPREmail2.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual ReadOnly guard applies here.
    ''' </summary>
    Private Sub txtPREmail2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPREmail2.GotFocus
        If txtPREmail2.ReadOnly = False Then
            Me.txtPREmail2.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The father-name text is selected whole on arrival.
    ''' </summary>
    Private Sub txtPRFatherName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRFatherName.Enter
        txtPRFatherName.SelectAll()
    End Sub

    ''' <summary>
    ''' This box turns white only while it is editable.
    ''' </summary>
    Private Sub txtPRFatherName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRFatherName.GotFocus
        If txtPRFatherName.ReadOnly = False Then
            Me.txtPRFatherName.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' The flat text is selected in full on entry.
    ''' </summary>
    Private Sub txtPRFlat_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRFlat.Enter
        txtPRFlat.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual ReadOnly guard applies.
    ''' </summary>
    Private Sub txtPRFlat_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRFlat.GotFocus
        If txtPRFlat.ReadOnly = False Then
            Me.txtPRFlat.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The mobile number is selected on entry for overwrite.
    ''' </summary>
    Private Sub txtPRMobileNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRMobileNo.Enter
        txtPRMobileNo.SelectAll()
    End Sub

    ''' <summary>
    ''' White is applied only when the box is editable.
    ''' </summary>
    Private Sub txtPRMobileNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRMobileNo.GotFocus
        If txtPRMobileNo.ReadOnly = False Then
            Me.txtPRMobileNo.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The name text is selected whole on arrival.
    ''' </summary>
    Private Sub txtPRNAme_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRNAme.Enter
        txtPRNAme.SelectAll()
    End Sub

    ''' <summary>
    ''' The same ReadOnly guard applies here.
    ''' </summary>
    Private Sub txtPRNAme_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRNAme.GotFocus
        If txtPRNAme.ReadOnly = False Then
            Me.txtPRNAme.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The PAN text is selected in full, so typing replaces it.
    ''' </summary>
    Private Sub txtPRPAN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPAN.Enter
        txtPRPAN.SelectAll()
    End Sub

    ''' <summary>
    ''' This box turns white only while it is editable.
    ''' </summary>
    Private Sub txtPRPAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPAN.GotFocus
        If txtPRPAN.ReadOnly = False Then
            Me.txtPRPAN.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The phone text is selected on entry.
    ''' </summary>
    Private Sub txtPRPhone_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPhone.Enter
        txtPRPhone.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual ReadOnly guard applies.
    ''' </summary>
    Private Sub txtPRPhone_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPhone.GotFocus
        If txtPRPhone.ReadOnly = False Then
            Me.txtPRPhone.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The PIN text is selected in full on entry.
    ''' </summary>
    Private Sub txtPRPIN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPIN.Enter
        txtPRPIN.SelectAll()
    End Sub

    ''' <summary>
    ''' White is applied only to an editable box.
    ''' </summary>
    Private Sub txtPRPIN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPIN.GotFocus
        If txtPRPIN.ReadOnly = False Then
            Me.txtPRPIN.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The premises text is selected whole on arrival.
    ''' </summary>
    Private Sub txtPRPremises_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPremises.Enter
        txtPRPremises.SelectAll()
    End Sub
    ''' <summary>
    ''' The same ReadOnly guard applies here.
    ''' </summary>
    Private Sub txtPRPremises_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPremises.GotFocus
        If txtPRPremises.ReadOnly = False Then
            Me.txtPRPremises.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The road text is selected on entry.
    ''' </summary>
    Private Sub txtPRRoad_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRRoad.Enter
        txtPRRoad.SelectAll()
    End Sub

    ''' <summary>
    ''' This box turns white only while it is editable.
    ''' </summary>
    Private Sub txtPRRoad_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRRoad.GotFocus
        If txtPRRoad.ReadOnly = False Then
            Me.txtPRRoad.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The STD text is selected in full on entry.
    ''' </summary>
    Private Sub txtPRStd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRStd.Enter
        txtPRStd.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual ReadOnly guard applies.
    ''' </summary>
    Private Sub txtPRStd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRStd.GotFocus
        If txtPRStd.ReadOnly = False Then
            Me.txtPRStd.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The whole remark is selected, so typing replaces all of it rather than adding to it.
    ''' </summary>
    Private Sub txtRemark_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemark.Enter
        txtRemark.SelectAll()
    End Sub

    ''' <summary>
    ''' White is applied only when the remark box is editable.
    ''' </summary>
    Private Sub txtRemark_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemark.GotFocus
        If txtRemark.ReadOnly = False Then
            Me.txtRemark.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Selecting all on entry lets a new search term replace the previous one without clearing the
    ''' box first.
    ''' </summary>
    Private Sub txtSearch_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.Enter
        txtSearch.SelectAll()
    End Sub

    ''' <summary>
    ''' The search box turns white only when it is editable.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.ReadOnly = False Then
            Me.txtSearch.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' The second STD text is selected on entry.
    ''' </summary>
    Private Sub txtSTD2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTD2.Enter
        txtSTD2.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual ReadOnly guard applies.
    ''' </summary>
    Private Sub txtSTD2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTD2.GotFocus
        If txtSTD2.ReadOnly = False Then
            Me.txtSTD2.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' The TAN text is selected in full on entry.
    ''' </summary>
    Private Sub txtTAN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTAN.Enter
        txtTAN.SelectAll()
    End Sub

    ''' <summary>
    ''' White is applied only to an editable box.
    ''' </summary>
    Private Sub txtTAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTAN.GotFocus
        If txtTAN.ReadOnly = False Then
            Me.txtTAN.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' The stored value is selected whole, so input replaces it.
    ''' </summary>
    Private Sub txtITDPwd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtITDPwd.Enter
        txtITDPwd.SelectAll()
    End Sub

    ''' <summary>
    ''' The same ReadOnly guard applies here.
    ''' </summary>
    Private Sub txtITDPwd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtITDPwd.GotFocus
        If txtITDPwd.ReadOnly = False Then
            Me.txtITDPwd.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' The registration number is selected on entry.
    ''' </summary>
    Private Sub txtTANRegNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTANRegNo.Enter
        txtTANRegNo.SelectAll()
    End Sub

    ''' <summary>
    ''' This box turns white only while it is editable.
    ''' </summary>
    Private Sub txtTANRegNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTANRegNo.GotFocus
        If txtTANRegNo.ReadOnly = False Then
            Me.txtTANRegNo.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' The login ID is selected in full on arrival.
    ''' </summary>
    Private Sub txtTDSLoginID_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDSLoginID.Enter
        txtTDSLoginID.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual ReadOnly guard applies.
    ''' </summary>
    Private Sub txtTDSLoginID_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDSLoginID.GotFocus
        If txtTDSLoginID.ReadOnly = False Then
            Me.txtTDSLoginID.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' The stored value is selected whole, so typing replaces it.
    ''' </summary>
    Private Sub txtTDSPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDSPassword.Enter
        txtTDSPassword.SelectAll()
    End Sub
    ''' <summary>
    ''' White is applied only to an editable box.
    ''' </summary>
    Private Sub txtTDSPassword_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDSPassword.GotFocus
        If txtTDSPassword.ReadOnly = False Then
            Me.txtTDSPassword.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' The ID text is selected on entry.
    ''' </summary>
    Private Sub txtTRACESID_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTRACESID.Enter
        txtTRACESID.SelectAll()
    End Sub

    ''' <summary>
    ''' The same ReadOnly guard applies here.
    ''' </summary>
    Private Sub txtTRACESID_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTRACESID.GotFocus
        If txtTRACESID.ReadOnly = False Then
            Me.txtTRACESID.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The stored value is selected in full on arrival.
    ''' </summary>
    Private Sub txtTRACESPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTRACESPassword.Enter
        txtTRACESPassword.SelectAll()
    End Sub

    ''' <summary>
    ''' This is the last text box in this file that only turns white; the combo handlers below also
    ''' have Leave handlers that restore the tint.
    ''' </summary>
    Private Sub txtTRACESPassword_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTRACESPassword.GotFocus
        If txtTRACESPassword.ReadOnly = False Then
            Me.txtTRACESPassword.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The text in the combo's edit portion is selected on entry.
    ''' </summary>
    Private Sub cboCITList_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCITList.Enter
        cboCITList.SelectAll()
    End Sub

    Private Sub cboCITList_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCITList.GotFocus

        ' Enabled stands in for ReadOnly, which ComboBox lacks.
        If cboCITList.Enabled = True Then
            Me.cboCITList.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The deductor type text is selected on entry.
    ''' </summary>
    Private Sub cboDeductorType_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeductorType.Enter
        cboDeductorType.SelectAll()
    End Sub

    Private Sub cboDeductorType_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeductorType.GotFocus

        ' The combo turns white only when it is enabled.
        If cboDeductorType.Enabled = True Then
            Me.cboDeductorType.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The FY text is selected on entry.
    ''' </summary>
    Private Sub cboFY_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.Enter
        cboFY.SelectAll()
    End Sub

    ''' <summary>
    ''' This turns white with no Enabled test, like cboState. No KeyDown handler for cboFY appears
    ''' in this file, so Delete does not clear its selection here.
    ''' </summary>
    Private Sub cboFY_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.GotFocus
        Me.cboFY.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' cboGender is also the target of the txtEmail2_Leave redirect, and that Focus call raises
    ''' this Enter like any other arrival.
    ''' </summary>
    Private Sub cboGender_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGender.Enter
        cboGender.SelectAll()
    End Sub

    ''' <summary>
    ''' The Enabled test still applies when focus comes from the txtEmail2 redirect.
    ''' </summary>
    Private Sub cboGender_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGender.GotFocus
        If cboGender.Enabled = True Then
            Me.cboGender.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The group text is selected on entry.
    ''' </summary>
    Private Sub cboGroupMain_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGroupMain.Enter
        cboGroupMain.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual Enabled guard applies before the combo turns white.
    ''' </summary>
    Private Sub cboGroupMain_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGroupMain.GotFocus
        If cboGroupMain.Enabled = True Then
            Me.cboGroupMain.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The ministry name text is selected on entry.
    ''' </summary>
    Private Sub cboMinistryName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMinistryName.Enter
        cboMinistryName.SelectAll()
    End Sub

    ''' <summary>
    ''' The combo turns white only when it is enabled.
    ''' </summary>
    Private Sub cboMinistryName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMinistryName.GotFocus
        If cboMinistryName.Enabled = True Then
            Me.cboMinistryName.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The ministry type text is selected on entry.
    ''' </summary>
    Private Sub cboMinistryType_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMinistryType.Enter
        cboMinistryType.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual Enabled guard applies.
    ''' </summary>
    Private Sub cboMinistryType_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMinistryType.GotFocus
        If cboMinistryType.Enabled = True Then
            Me.cboMinistryType.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The residential status text is selected on entry.
    ''' </summary>
    Private Sub cboResStatus_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboResStatus.Enter
        cboResStatus.SelectAll()
    End Sub

    ''' <summary>
    ''' The combo turns white only when it is enabled.
    ''' </summary>
    Private Sub cboResStatus_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboResStatus.GotFocus
        If cboResStatus.Enabled = True Then
            Me.cboResStatus.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The state name text is selected on entry.
    ''' </summary>
    Private Sub cboStateName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStateName.Enter
        cboStateName.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual Enabled guard applies.
    ''' </summary>
    Private Sub cboStateName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStateName.GotFocus
        If cboStateName.Enabled = True Then
            Me.cboStateName.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The subgroup text is selected on entry.
    ''' </summary>
    Private Sub cboSubGroupMain_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubGroupMain.Enter
        cboSubGroupMain.SelectAll()
    End Sub

    ''' <summary>
    ''' The combo turns white only when it is enabled.
    ''' </summary>
    Private Sub cboSubGroupMain_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubGroupMain.GotFocus
        If cboSubGroupMain.Enabled = True Then
            Me.cboSubGroupMain.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The ward text is selected on entry.
    ''' </summary>
    Private Sub cboWard_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWard.Enter
        cboWard.SelectAll()
    End Sub

    ''' <summary>
    ''' The usual Enabled guard applies.
    ''' </summary>
    Private Sub cboWard_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWard.GotFocus
        If cboWard.Enabled = True Then
            Me.cboWard.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Delete deselects the CIT entry; the key is not marked handled, so the combo still processes
    ''' it afterward.
    ''' </summary>
    Private Sub cboCITList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCITList.KeyDown
        If e.KeyCode = Keys.Delete Then cboCITList.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' This restores the tint without an Enabled check.
    ''' </summary>
    Private Sub cboCITList_Leave(sender As Object, e As EventArgs) Handles cboCITList.Leave
        cboCITList.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Delete clears the deductor type to no selection, index -1.
    ''' </summary>
    Private Sub cboDeductorType_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDeductorType.KeyDown
        If e.KeyCode = Keys.Delete Then cboDeductorType.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' This restores the tint on exit from the combo.
    ''' </summary>
    Private Sub cboDeductorType_Leave(sender As Object, e As EventArgs) Handles cboDeductorType.Leave
        cboDeductorType.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' This resets cboFY to the tint, the same color the other combos return to.
    ''' </summary>
    Private Sub cboFY_Leave(sender As Object, e As EventArgs) Handles cboFY.Leave
        cboFY.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Delete clears the gender choice to index -1.
    ''' </summary>
    Private Sub cboGender_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboGender.KeyDown
        If e.KeyCode = Keys.Delete Then cboGender.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' This restores the tint after cboGender loses focus, including after a visit that began with
    ''' the txtEmail2 redirect.
    ''' </summary>
    Private Sub cboGender_Leave(sender As Object, e As EventArgs) Handles cboGender.Leave
        cboGender.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Delete deselects the group entry.
    ''' </summary>
    Private Sub cboGroupMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboGroupMain.KeyDown
        If e.KeyCode = Keys.Delete Then cboGroupMain.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' This restores the tint on exit.
    ''' </summary>
    Private Sub cboGroupMain_Leave(sender As Object, e As EventArgs) Handles cboGroupMain.Leave
        cboGroupMain.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Delete clears the ministry name to no selection.
    ''' </summary>
    Private Sub cboMinistryName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMinistryName.KeyDown
        If e.KeyCode = Keys.Delete Then cboMinistryName.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' This restores the tint after focus leaves.
    ''' </summary>
    Private Sub cboMinistryName_Leave(sender As Object, e As EventArgs) Handles cboMinistryName.Leave
        cboMinistryName.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Delete deselects the ministry type.
    ''' </summary>
    Private Sub cboMinistryType_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMinistryType.KeyDown
        If e.KeyCode = Keys.Delete Then cboMinistryType.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' This restores the tint on exit.
    ''' </summary>
    Private Sub cboMinistryType_Leave(sender As Object, e As EventArgs) Handles cboMinistryType.Leave
        cboMinistryType.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Delete clears the residential status to index -1.
    ''' </summary>
    Private Sub cboResStatus_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboResStatus.KeyDown
        If e.KeyCode = Keys.Delete Then cboResStatus.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' This restores the tint after focus moves on.
    ''' </summary>
    Private Sub cboResStatus_Leave(sender As Object, e As EventArgs) Handles cboResStatus.Leave
        cboResStatus.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Delete deselects the state name.
    ''' </summary>
    Private Sub cboStateName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboStateName.KeyDown
        If e.KeyCode = Keys.Delete Then cboStateName.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' This restores the tint on exit.
    ''' </summary>
    Private Sub cboStateName_Leave(sender As Object, e As EventArgs) Handles cboStateName.Leave
        cboStateName.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Delete clears the subgroup to no selection.
    ''' </summary>
    Private Sub cboSubGroupMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSubGroupMain.KeyDown
        If e.KeyCode = Keys.Delete Then cboSubGroupMain.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' This restores the tint after focus leaves.
    ''' </summary>
    Private Sub cboSubGroupMain_Leave(sender As Object, e As EventArgs) Handles cboSubGroupMain.Leave
        cboSubGroupMain.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Delete deselects the ward, leaving SelectedIndex at -1.
    ''' </summary>
    Private Sub cboWard_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboWard.KeyDown
        If e.KeyCode = Keys.Delete Then cboWard.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' This restores the tint on exit from cboWard.
    ''' </summary>
    Private Sub cboWard_Leave(sender As Object, e As EventArgs) Handles cboWard.Leave
        cboWard.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The DDO code text is selected in full on entry.
    ''' </summary>
    Private Sub txtDDOCode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDDOCode.Enter
        txtDDOCode.SelectAll()
    End Sub

    ''' <summary>
    ''' White is applied only when the box is editable.
    ''' </summary>
    Private Sub txtDDOCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDDOCode.GotFocus
        If txtDDOCode.ReadOnly = False Then
            Me.txtDDOCode.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This resets the tint after focus leaves the DDO code box.
    ''' </summary>
    Private Sub txtDDOCode_Leave(sender As Object, e As EventArgs) Handles txtDDOCode.Leave
        Me.txtDDOCode.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    ''' <summary>
    ''' The registration number is selected whole on arrival.
    ''' </summary>
    Private Sub txtDDORegNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDDORegNo.Enter
        txtDDORegNo.SelectAll()
    End Sub

    ''' <summary>
    ''' The same ReadOnly guard applies here.
    ''' </summary>
    Private Sub txtDDORegNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDDORegNo.GotFocus
        If txtDDORegNo.ReadOnly = False Then
            Me.txtDDORegNo.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This restores the tint on exit, as for txtDDOCode.
    ''' </summary>
    Private Sub txtDDORegNo_Leave(sender As Object, e As EventArgs) Handles txtDDORegNo.Leave
        Me.txtDDORegNo.BackColor = Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

End Class
