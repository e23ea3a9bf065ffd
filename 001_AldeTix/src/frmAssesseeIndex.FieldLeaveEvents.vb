' When focus leaves each text field on the assessee form, its handler repaints the background to
' the same opaque lavender, Color.FromArgb(242, 236, 255), so the field returns to a resting look.
' The TAN field is the one exception: its handler runs CheckTAN on the text and chooses between
' LightPink and that lavender. The search box also forwards an Enter key press to picSearch_Click,
' so pressing Enter runs the same search as clicking the picture. The handlers share no state
' beyond the controls they recolour, and each is bound through its Handles clause, so no
' registration order matters.
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles binds this to txtPhone1's Leave event, so renaming the control means changing both
    ''' the field reference inside and the Handles target.
    ''' </summary>
    Private Sub txtPhone1_Leave(sender As System.Object, e As System.EventArgs) Handles txtPhone1.Leave
        ' The three-argument FromArgb sets alpha to 255; this RGB triple is repeated literally in
        ' each Leave handler in this file, so changing the resting colour means editing every
        ' copy.
        Me.txtPhone1.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPhone2_Leave(sender As Object, e As EventArgs) Handles txtPhone2.Leave
        Me.txtPhone2.BackColor = Color.FromArgb(242, 236, 255)
    End Sub


    ''' <summary>
    ''' The PR-prefixed fields below follow the same pattern and do nothing with their text, unlike
    ''' the TAN field further down.
    ''' </summary>
    Private Sub txtPRAltPhone_Leave(sender As Object, e As EventArgs) Handles txtPRAltPhone.Leave
        Me.txtPRAltPhone.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRAltStd_Leave(sender As Object, e As EventArgs) Handles txtPRAltStd.Leave
        Me.txtPRAltStd.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRArea_Leave(sender As Object, e As EventArgs) Handles txtPRArea.Leave
        Me.txtPRArea.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRCity_Leave(sender As Object, e As EventArgs) Handles txtPRCity.Leave
        Me.txtPRCity.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRDesignation_Leave(sender As Object, e As EventArgs) Handles txtPRDesignation.Leave
        Me.txtPRDesignation.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPREmail1_Leave(sender As Object, e As EventArgs) Handles txtPREmail1.Leave
        Me.txtPREmail1.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPREmail2_Leave(sender As Object, e As EventArgs) Handles txtPREmail2.Leave
        Me.txtPREmail2.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRFatherName_Leave(sender As Object, e As EventArgs) Handles txtPRFatherName.Leave
        Me.txtPRFatherName.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRFlat_Leave(sender As Object, e As EventArgs) Handles txtPRFlat.Leave
        Me.txtPRFlat.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRMobileNo_Leave(sender As Object, e As EventArgs) Handles txtPRMobileNo.Leave
        Me.txtPRMobileNo.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRNAme_Leave(sender As Object, e As EventArgs) Handles txtPRNAme.Leave
        Me.txtPRNAme.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRPAN_Leave(sender As Object, e As EventArgs) Handles txtPRPAN.Leave
        Me.txtPRPAN.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRPhone_Leave(sender As Object, e As EventArgs) Handles txtPRPhone.Leave
        Me.txtPRPhone.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRPIN_Leave(sender As Object, e As EventArgs) Handles txtPRPIN.Leave
        Me.txtPRPIN.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRPremises_Leave(sender As Object, e As EventArgs) Handles txtPRPremises.Leave
        Me.txtPRPremises.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRRoad_Leave(sender As Object, e As EventArgs) Handles txtPRRoad.Leave
        Me.txtPRRoad.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPRStd_Leave(sender As Object, e As EventArgs) Handles txtPRStd.Leave
        Me.txtPRStd.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtRemark_Leave(sender As Object, e As EventArgs) Handles txtRemark.Leave
        Me.txtRemark.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    ''' <summary>
    ''' Key code 13 is Keys.Enter; only that key starts a search, and any other key passes through
    ''' to the text box untouched.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = 13 Then
            ' The text box and the KeyEventArgs are passed on as they are, so picSearch_Click
            ' receives txtSearch as its sender rather than the picture box; e.Handled stays False,
            ' so the control still processes the Enter key afterwards.
            picSearch_Click(sender, e)
        End If
    End Sub

    Private Sub txtSearch_Leave(sender As Object, e As EventArgs) Handles txtSearch.Leave
        Me.txtSearch.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtSTD2_Leave(sender As Object, e As EventArgs) Handles txtSTD2.Leave
        Me.txtSTD2.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtTAN_Leave(sender As Object, e As EventArgs) Handles txtTAN.Leave


        ' A failed CheckTAN changes the colour here to LightPink. A passing number restores
        ' the resting colour. The check runs on every exit from the field, including when
        ' the text is empty.
        If CheckTAN(txtTAN.Text) = False Then
            ' The pink stays until the field is left again with a number that CheckTAN accepts,
            ' since no other handler in this file recolours txtTAN.
            txtTAN.BackColor = Color.LightPink
        Else
            txtTAN.BackColor = Color.FromArgb(242, 236, 255)
        End If
    End Sub

    Private Sub txtTANRegNo_Leave(sender As Object, e As EventArgs) Handles txtTANRegNo.Leave
        Me.txtTANRegNo.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtTDSLoginID_Leave(sender As Object, e As EventArgs) Handles txtTDSLoginID.Leave
        Me.txtTDSLoginID.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    ''' <summary>
    ''' Login and password fields only get the colour reset; nothing here reads or checks their
    ''' contents.
    ''' </summary>
    Private Sub txtTDSPassword_Leave(sender As Object, e As EventArgs) Handles txtTDSPassword.Leave
        Me.txtTDSPassword.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtTRACESID_Leave(sender As Object, e As EventArgs) Handles txtTRACESID.Leave
        Me.txtTRACESID.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtTRACESPassword_Leave(sender As Object, e As EventArgs) Handles txtTRACESPassword.Leave
        Me.txtTRACESPassword.BackColor = Color.FromArgb(242, 236, 255)
    End Sub
End Class
