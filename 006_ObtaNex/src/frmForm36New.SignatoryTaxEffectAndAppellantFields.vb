' Makes a set of text boxes select their whole contents on focus, so typing replaces the old
' value, and copies appellant entries forward into other fields as they are typed. Setting Text on
' a WinForms text box to a different value raises that box's TextChanged, so a change to
' txtAppellant flows on through txtAppellantName into txtSignatoryName, while
' txtAppellantDesignation feeds txtSignatoryDesignation.
Partial Public Class frmForm36New
    Inherits System.Windows.Forms.Form

#Region "Events"

    ''' <summary>
    ''' Selecting on Enter lets tabbing into the box overwrite the existing value in one go; every
    ''' Enter handler below follows this pattern.
    ''' </summary>
    Private Sub txtRespondentPhoneMobile_Enter(sender As Object, e As EventArgs) Handles txtRespondentPhoneMobile.Enter
        txtRespondentPhoneMobile.SelectAll()
    End Sub

    Private Sub txtRespondentPincode_Enter(sender As Object, e As EventArgs) Handles txtRespondentPincode.Enter
        txtRespondentPincode.SelectAll()
    End Sub

    Private Sub txtRespondentTAN_Enter(sender As Object, e As EventArgs) Handles txtRespondentTAN.Enter
        txtRespondentTAN.SelectAll()
    End Sub

    Private Sub txtSectionOrgOrderPassed_Enter(sender As Object, e As EventArgs) Handles txtSectionOrgOrderPassed.Enter
        txtSectionOrgOrderPassed.SelectAll()
    End Sub

    Private Sub txtSignatoryDesignation_Enter(sender As Object, e As EventArgs) Handles txtSignatoryDesignation.Enter
        txtSignatoryDesignation.SelectAll()
    End Sub

    Private Sub txtSignatoryName_Enter(sender As Object, e As EventArgs) Handles txtSignatoryName.Enter
        txtSignatoryName.SelectAll()
    End Sub

    Private Sub txtTaxEffect1_Enter(sender As Object, e As EventArgs) Handles txtTaxEffect1.Enter
        txtTaxEffect1.SelectAll()
    End Sub

    Private Sub txtTaxEffect2_Enter(sender As Object, e As EventArgs) Handles txtTaxEffect2.Enter
        txtTaxEffect2.SelectAll()
    End Sub

    Private Sub txtTaxEffect3_Enter(sender As Object, e As EventArgs) Handles txtTaxEffect3.Enter
        txtTaxEffect3.SelectAll()
    End Sub

    Private Sub txtTotalTaxEffect_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxEffect.Enter
        txtTotalTaxEffect.SelectAll()
    End Sub

    Private Sub txtTribunal_Enter(sender As Object, e As EventArgs) Handles txtTribunal.Enter
        txtTribunal.SelectAll()
    End Sub

    ''' <summary>
    ''' Any manual edit to txtAppellantName is replaced on the next change here, and this assignment
    ''' fires the txtAppellantName handler in turn.
    ''' </summary>
    Private Sub txtAppellant_TextChanged(sender As Object, e As EventArgs) Handles txtAppellant.TextChanged
        txtAppellantName.Text = txtAppellant.Text
    End Sub

    Private Sub txtAppellantDesignation_TextChanged(sender As Object, e As EventArgs) Handles txtAppellantDesignation.TextChanged
        txtSignatoryDesignation.Text = txtAppellantDesignation.Text
    End Sub

    ''' <summary>
    ''' Last link of the chain, so typing in txtAppellant ends up in txtSignatoryName as well.
    ''' </summary>
    Private Sub txtAppellantName_TextChanged(sender As Object, e As EventArgs) Handles txtAppellantName.TextChanged
        txtSignatoryName.Text = txtAppellantName.Text
    End Sub

#End Region

End Class
