' Loads one saved Form 36 record from the TDS_Form36New table into the form's controls, and makes
' the text boxes select their contents when they receive focus. LoadForm36 builds its query from
' the assessee number and financial year shown in lblAssesseeNo and lblFY, so those labels must be
' filled before it is called. It then copies each column of the first matching row into a text
' box, combo box or masked date box. The Enter handlers share no state with the loader and act
' only on their own control.
Imports System.Data.OleDb

Partial Public Class frmForm36New
    Inherits Form

    ''' <summary>
    ''' Fills the controls from the stored record, if one exists, and never clears them beforehand.
    ''' The caller therefore decides whether old values may remain when no record is found.
    ''' </summary>
    Private Sub LoadForm36()
        ' Any failure jumps to ErrPart, such as a query error or a column name that is absent from
        ' the result. Controls filled before the failing line keep their new values, and those
        ' after it keep their old ones.
        On Error GoTo ErrPart

        Dim strSQLStmt As String
        Dim tblForm36 As New DataTable


        ' Val reads only the leading numeric part of the label, so "12A" gives 12 and an empty
        ' label gives 0. Single quotes in the FY text are doubled so they stay inside the SQL
        ' string literal; for example, 2019'20 becomes '2019''20'.
        strSQLStmt = "Select * From TDS_Form36New" & " Where " & "AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY ='" & lblFY.Text.Replace("'", "''") & "'"
        tblForm36 = Connect.GetTable(strSQLStmt)
        ' When nothing matches, the method exits without touching any control, so whatever was
        ' already on screen stays.
        If tblForm36.Rows.Count > 0 Then

            ' Only the first row is read. If several rows match the same assessee and year, the
            ' others are ignored.
            With tblForm36.Rows(0)
                ' page 1
                txtTribunal.Text = IIf(IsDBNull(.Item("Tribunal")), "", .Item("Tribunal"))
                ' IIf evaluates both branches before choosing one. The DBNull test decides which
                ' result is used, and a null column becomes an empty string. The Object result is
                ' converted to the box's text on assignment, so numbers show in their default
                ' string form.
                txtAppealNo.Text = IIf(IsDBNull(.Item("AppealNo")), "", .Item("AppealNo"))
                ' The AppealDateYear value goes into a plain text box with no date check, unlike
                ' the masked date fields further down.
                txtAppealDate.Text = IIf(IsDBNull(.Item("AppealDateYear")), "", .Item("AppealDateYear"))
                txtAppellant.Text = IIf(IsDBNull(.Item("Appealant")), "", .Item("Appealant"))
                txtRespondent.Text = IIf(IsDBNull(.Item("Respondant")), "", .Item("Respondant"))
                ' page 2
                txtAppellantName.Text = IIf(IsDBNull(.Item("AppellantName")), "", .Item("AppellantName"))
                txtAppellantDesignation.Text = IIf(IsDBNull(.Item("AppellantDesignation")), "", .Item("AppellantDesignation"))
                txtAppellantPAN.Text = IIf(IsDBNull(.Item("AppellantPAN")), "", .Item("AppellantPAN"))
                txtAppellantTAN.Text = IIf(IsDBNull(.Item("AppellantTAN")), "", .Item("AppellantTAN"))
                txtAppellantAddress.Text = IIf(IsDBNull(.Item("AppellantAddress")), "", .Item("AppellantAddress"))
                ' DBNull.ToString returns an empty string, so a null or empty state column clears
                ' the selection by setting SelectedIndex to -1. Any other value is written as the
                ' combo text.
                If .Item("AppellantState").ToString <> "" Then cboAppellantState.Text = .Item("AppellantState").ToString Else cboAppellantState.SelectedIndex = -1
                txtAppellantPincode.Text = IIf(IsDBNull(.Item("AppellantPincode")), "", .Item("AppellantPincode"))
                txtAppellantPhoneMobile.Text = IIf(IsDBNull(.Item("AppellantPhoneMobile")), "", .Item("AppellantPhoneMobile"))
                txtAppellantEmail.Text = IIf(IsDBNull(.Item("AppellantEmail")), "", .Item("AppellantEmail"))
                txtRespondentName.Text = IIf(IsDBNull(.Item("RespondentName")), "", .Item("RespondentName"))
                txtRespondentDesignation.Text = IIf(IsDBNull(.Item("RespondentDesignation")), "", .Item("RespondentDesignation"))
                txtRespondentPAN.Text = IIf(IsDBNull(.Item("RespondentPAN")), "", .Item("RespondentPAN"))
                txtRespondentTAN.Text = IIf(IsDBNull(.Item("RespondentTAN")), "", .Item("RespondentTAN"))
                txtRespondentAddress.Text = IIf(IsDBNull(.Item("RespondentAddress")), "", .Item("RespondentAddress"))
                ' Same rule as the appellant state: an empty or null stored state leaves the
                ' respondent combo with no selection.
                If .Item("RespondentState").ToString <> "" Then cboRespondentState.Text = .Item("RespondentState").ToString Else cboRespondentState.SelectedIndex = -1
                txtRespondentPincode.Text = IIf(IsDBNull(.Item("RespondentPincode")), "", .Item("RespondentPincode"))
                txtRespondentPhoneMobile.Text = IIf(IsDBNull(.Item("RespondentPhoneMobile")), "", .Item("RespondentPhoneMobile"))
                txtRespondentEmail.Text = IIf(IsDBNull(.Item("RespondentEmail")), "", .Item("RespondentEmail"))
                txtAYInConnectionWithAppeal.Text = IIf(IsDBNull(.Item("AYInConnectionWithAppeal")), "", .Item("AYInConnectionWithAppeal"))
                txtAppealTotalIncomeDeclared.Text = IIf(IsDBNull(.Item("AppealTotalIncomeDeclared")), "", .Item("AppealTotalIncomeDeclared"))
                txtAppealSectionOrderPassed.Text = IIf(IsDBNull(.Item("AppealSectionOrderPassed")), "", .Item("AppealSectionOrderPassed"))
                ' The stored value is first turned into a string and tested with IsDate. Null or
                ' unparsable values clear the masked box instead of writing text that may not fit
                ' the mask. A valid value is written in its default string form for the current
                ' culture.
                If IsDate(.Item("AppealDateOfOrder").ToString) Then mskAppealDateOfOrder.Text = .Item("AppealDateOfOrder").ToString Else mskAppealDateOfOrder.Clear()
                If IsDate(.Item("AppealDateOfService").ToString) Then mskAppealDateOfService.Text = .Item("AppealDateOfService").ToString Else mskAppealDateOfService.Clear()
                txtAppealITAuthPassingOrder.Text = IIf(IsDBNull(.Item("AppealITAuthPassingOrder")), "", .Item("AppealITAuthPassingOrder"))
                txtAppealStateDistrictOfAO.Text = IIf(IsDBNull(.Item("AppealStateDistrictOfAO")), "", .Item("AppealStateDistrictOfAO"))
                txtSectionOrgOrderPassed.Text = IIf(IsDBNull(.Item("SectionOrgOrderPassed")), "", .Item("SectionOrgOrderPassed"))
                ' The disputed amount columns are shown as stored, with no number formatting. A
                ' stored 0, for instance, shows as "0" rather than blank.
                txtAmtDisputTotalIncomeComputedByAO.Text = IIf(IsDBNull(.Item("AmtDisputTotalIncomeComputedByAO")), "", .Item("AmtDisputTotalIncomeComputedByAO"))
                txtAmtDisputTotalAmtAddOrDisallow.Text = IIf(IsDBNull(.Item("AmtDisputTotalAmtAddOrDisallow")), "", .Item("AmtDisputTotalAmtAddOrDisallow"))
                txtAmtDisputAmtDisputedInAppeal.Text = IIf(IsDBNull(.Item("AmtDisputAmtDisputedInAppeal")), "", .Item("AmtDisputAmtDisputedInAppeal"))
                txtAmtDisputTotalAmtOfPenaltyImposed.Text = IIf(IsDBNull(.Item("AmtDisputTotalAmtOfPenaltyImposed")), "", .Item("AmtDisputTotalAmtOfPenaltyImposed"))
                txtAmtDisputAmtOfPenaltyDisputed.Text = IIf(IsDBNull(.Item("AmtDisputAmtOfPenaltyDisputed")), "", .Item("AmtDisputAmtOfPenaltyDisputed"))
                txtAmtDisputOtherAmtDisputed.Text = IIf(IsDBNull(.Item("AmtDisputOtherAmtDisputed")), "", .Item("AmtDisputOtherAmtDisputed"))
                txtGroundsOfAppeal1.Text = IIf(IsDBNull(.Item("GroundsOfAppeal1")), "", .Item("GroundsOfAppeal1"))
                txtTaxEffect1.Text = IIf(IsDBNull(.Item("TaxEffect1")), "", .Item("TaxEffect1"))
                txtGroundsOfAppeal2.Text = IIf(IsDBNull(.Item("GroundsOfAppeal2")), "", .Item("GroundsOfAppeal2"))
                txtTaxEffect2.Text = IIf(IsDBNull(.Item("TaxEffect2")), "", .Item("TaxEffect2"))
                txtGroundsOfAppeal3.Text = IIf(IsDBNull(.Item("GroundsOfAppeal3")), "", .Item("GroundsOfAppeal3"))
                txtTaxEffect3.Text = IIf(IsDBNull(.Item("TaxEffect3")), "", .Item("TaxEffect3"))
                ' The total tax effect comes straight from its own column and is not recalculated
                ' here from TaxEffect1 to TaxEffect3. A total that disagrees with the three parts
                ' is shown unchanged.
                txtTotalTaxEffect.Text = IIf(IsDBNull(.Item("TotalTaxEffect")), "", .Item("TotalTaxEffect"))
                ' Delay in filing follows the same empty-or-set rule as the state combos, so a
                ' null column leaves no item selected.
                If .Item("DelayInFiling").ToString <> "" Then cboDelayInFiling.Text = .Item("DelayInFiling").ToString Else cboDelayInFiling.SelectedIndex = -1
                ' The two challan slots load independently, so slot 1 can be filled while slot 2
                ' stays blank. Each payment date is validated with IsDate like the appeal dates.
                txtBSRCode1.Text = IIf(IsDBNull(.Item("BSRCode1")), "", .Item("BSRCode1"))
                If IsDate(.Item("DateOfPayment1").ToString) Then mskDateOfPayment1.Text = .Item("DateOfPayment1").ToString Else mskDateOfPayment1.Clear()
                txtChallanNo1.Text = IIf(IsDBNull(.Item("ChallanNo1")), "", .Item("ChallanNo1"))
                txtChallanAmt1.Text = IIf(IsDBNull(.Item("ChallanAmt1")), "", .Item("ChallanAmt1"))
                txtBSRCode2.Text = IIf(IsDBNull(.Item("BSRCode2")), "", .Item("BSRCode2"))
                If IsDate(.Item("DateOfPayment2").ToString) Then mskDateOfPayment2.Text = .Item("DateOfPayment2").ToString Else mskDateOfPayment2.Clear()
                txtChallanNo2.Text = IIf(IsDBNull(.Item("ChallanNo2")), "", .Item("ChallanNo2"))
                txtChallanAmt2.Text = IIf(IsDBNull(.Item("ChallanAmt2")), "", .Item("ChallanAmt2"))
                txtSignatoryName.Text = IIf(IsDBNull(.Item("SignatoryName")), "", .Item("SignatoryName"))
                txtSignatoryDesignation.Text = IIf(IsDBNull(.Item("SignatoryDesignation")), "", .Item("SignatoryDesignation"))
                txtNameOfAuthRepresentative.Text = IIf(IsDBNull(.Item("NameOfAuthRepresentative")), "", .Item("NameOfAuthRepresentative"))
                txtAuthRepresentativeDesignation.Text = IIf(IsDBNull(.Item("AuthRepresentativeDesignation")), "", .Item("AuthRepresentativeDesignation"))
                txtPlace.Text = IIf(IsDBNull(.Item("Place")), "", .Item("Place"))
                ' The verification date follows the same IsDate test, so an invalid stored value
                ' leaves the box empty rather than raising an error.
                If IsDate(.Item("VerificationDate").ToString) Then mskVerificationDate.Text = .Item("VerificationDate").ToString Else mskVerificationDate.Clear()
            End With

        End If
' This is the single exit point, reached both after a normal fill and after the error message
' through Resume.
ExitPart:
        Exit Sub

ErrPart:
        ' The message names the form and shows the runtime error description. It uses the
        ' Information style, so the user gets a notice rather than a stop.
        MsgBox("Error at frmForm36New : LoadForm36New" & vbCrLf &
            Err.Description, MsgBoxStyle.Information)
        ' Resume clears the pending error before leaving, so the error does not carry over to the
        ' caller's own error handling.
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Selecting the whole contents on focus lets a typed value replace the loaded amount instead
    ''' of being inserted into it. The remaining Enter handlers follow this same one-line pattern.
    ''' </summary>
    Private Sub txtAmtDisputAmtDisputedInAppeal_Enter(sender As Object, e As EventArgs) Handles txtAmtDisputAmtDisputedInAppeal.Enter
        txtAmtDisputAmtDisputedInAppeal.SelectAll()
    End Sub

    Private Sub txtAmtDisputAmtOfPenaltyDisputed_Enter(sender As Object, e As EventArgs) Handles txtAmtDisputAmtOfPenaltyDisputed.Enter
        txtAmtDisputAmtOfPenaltyDisputed.SelectAll()
    End Sub

    Private Sub txtAmtDisputOtherAmtDisputed_Enter(sender As Object, e As EventArgs) Handles txtAmtDisputOtherAmtDisputed.Enter
        txtAmtDisputOtherAmtDisputed.SelectAll()
    End Sub

    Private Sub txtAmtDisputTotalAmtAddOrDisallow_Enter(sender As Object, e As EventArgs) Handles txtAmtDisputTotalAmtAddOrDisallow.Enter
        txtAmtDisputTotalAmtAddOrDisallow.SelectAll()
    End Sub

    Private Sub txtAmtDisputTotalAmtOfPenaltyImposed_Enter(sender As Object, e As EventArgs) Handles txtAmtDisputTotalAmtOfPenaltyImposed.Enter
        txtAmtDisputTotalAmtOfPenaltyImposed.SelectAll()
    End Sub

    Private Sub txtAmtDisputTotalIncomeComputedByAO_Enter(sender As Object, e As EventArgs) Handles txtAmtDisputTotalIncomeComputedByAO.Enter
        txtAmtDisputTotalIncomeComputedByAO.SelectAll()
    End Sub

    ''' <summary>
    ''' The appeal date box is a plain text box, so selecting its text on entry lets the user
    ''' overwrite the year value loaded from AppealDateYear in one go.
    ''' </summary>
    Private Sub txtAppealDate_Enter(sender As Object, e As EventArgs) Handles txtAppealDate.Enter
        txtAppealDate.SelectAll()
    End Sub

    Private Sub txtAppealITAuthPassingOrder_Enter(sender As Object, e As EventArgs) Handles txtAppealITAuthPassingOrder.Enter
        txtAppealITAuthPassingOrder.SelectAll()
    End Sub

    Private Sub txtAppealNo_Enter(sender As Object, e As EventArgs) Handles txtAppealNo.Enter
        txtAppealNo.SelectAll()
    End Sub

    Private Sub txtAppealSectionOrderPassed_Enter(sender As Object, e As EventArgs) Handles txtAppealSectionOrderPassed.Enter
        txtAppealSectionOrderPassed.SelectAll()
    End Sub

    Private Sub txtAppealStateDistrictOfAO_Enter(sender As Object, e As EventArgs) Handles txtAppealStateDistrictOfAO.Enter
        txtAppealStateDistrictOfAO.SelectAll()
    End Sub

    Private Sub txtAppealTotalIncomeDeclared_Enter(sender As Object, e As EventArgs) Handles txtAppealTotalIncomeDeclared.Enter
        txtAppealTotalIncomeDeclared.SelectAll()
    End Sub

    Private Sub txtAppellant_Enter(sender As Object, e As EventArgs) Handles txtAppellant.Enter
        txtAppellant.SelectAll()
    End Sub

    ''' <summary>
    ''' SelectAll covers the whole address text, so typing replaces the full loaded address rather
    ''' than one part of it.
    ''' </summary>
    Private Sub txtAppellantAddress_Enter(sender As Object, e As EventArgs) Handles txtAppellantAddress.Enter
        txtAppellantAddress.SelectAll()
    End Sub

    Private Sub txtAppellantDesignation_Enter(sender As Object, e As EventArgs) Handles txtAppellantDesignation.Enter
        txtAppellantDesignation.SelectAll()
    End Sub

    Private Sub txtAppellantEmail_Enter(sender As Object, e As EventArgs) Handles txtAppellantEmail.Enter
        txtAppellantEmail.SelectAll()
    End Sub

    Private Sub txtAppellantName_Enter(sender As Object, e As EventArgs) Handles txtAppellantName.Enter
        txtAppellantName.SelectAll()
    End Sub

    ''' <summary>
    ''' The PAN loaded from AppellantPAN is selected on entry, so a corrected number can be typed
    ''' straight over it.
    ''' </summary>
    Private Sub txtAppellantPAN_Enter(sender As Object, e As EventArgs) Handles txtAppellantPAN.Enter
        txtAppellantPAN.SelectAll()
    End Sub

    Private Sub txtAppellantPhoneMobile_Enter(sender As Object, e As EventArgs) Handles txtAppellantPhoneMobile.Enter
        txtAppellantPhoneMobile.SelectAll()
    End Sub

    Private Sub txtAppellantPincode_Enter(sender As Object, e As EventArgs) Handles txtAppellantPincode.Enter
        txtAppellantPincode.SelectAll()
    End Sub

    Private Sub txtAppellantTAN_Enter(sender As Object, e As EventArgs) Handles txtAppellantTAN.Enter
        txtAppellantTAN.SelectAll()
    End Sub

    Private Sub txtAuthRepresentativeDesignation_Enter(sender As Object, e As EventArgs) Handles txtAuthRepresentativeDesignation.Enter
        txtAuthRepresentativeDesignation.SelectAll()
    End Sub

    Private Sub txtAYInConnectionWithAppeal_Enter(sender As Object, e As EventArgs) Handles txtAYInConnectionWithAppeal.Enter
        txtAYInConnectionWithAppeal.SelectAll()
    End Sub

    ''' <summary>
    ''' The two BSR code boxes pair with the challan number, amount and payment date of the same
    ''' slot loaded in LoadForm36.
    ''' </summary>
    Private Sub txtBSRCode1_Enter(sender As Object, e As EventArgs) Handles txtBSRCode1.Enter
        txtBSRCode1.SelectAll()
    End Sub

    Private Sub txtBSRCode2_Enter(sender As Object, e As EventArgs) Handles txtBSRCode2.Enter
        txtBSRCode2.SelectAll()
    End Sub

    ''' <summary>
    ''' Amount boxes for the two challans, loaded from ChallanAmt1 and ChallanAmt2, are selected on
    ''' entry so a new figure replaces the old one.
    ''' </summary>
    Private Sub txtChallanAmt1_Enter(sender As Object, e As EventArgs) Handles txtChallanAmt1.Enter
        txtChallanAmt1.SelectAll()
    End Sub

    Private Sub txtChallanAmt2_Enter(sender As Object, e As EventArgs) Handles txtChallanAmt2.Enter
        txtChallanAmt2.SelectAll()
    End Sub

    Private Sub txtChallanNo1_Enter(sender As Object, e As EventArgs) Handles txtChallanNo1.Enter
        txtChallanNo1.SelectAll()
    End Sub

    Private Sub txtChallanNo2_Enter(sender As Object, e As EventArgs) Handles txtChallanNo2.Enter
        txtChallanNo2.SelectAll()
    End Sub

    ''' <summary>
    ''' The three grounds of appeal boxes match the three TaxEffect boxes loaded alongside them.
    ''' Only the grounds text is selected here.
    ''' </summary>
    Private Sub txtGroundsOfAppeal1_Enter(sender As Object, e As EventArgs) Handles txtGroundsOfAppeal1.Enter
        txtGroundsOfAppeal1.SelectAll()
    End Sub

    Private Sub txtGroundsOfAppeal2_Enter(sender As Object, e As EventArgs) Handles txtGroundsOfAppeal2.Enter
        txtGroundsOfAppeal2.SelectAll()
    End Sub

    Private Sub txtGroundsOfAppeal3_Enter(sender As Object, e As EventArgs) Handles txtGroundsOfAppeal3.Enter
        txtGroundsOfAppeal3.SelectAll()
    End Sub

    Private Sub txtNameOfAuthRepresentative_Enter(sender As Object, e As EventArgs) Handles txtNameOfAuthRepresentative.Enter
        txtNameOfAuthRepresentative.SelectAll()
    End Sub

    ''' <summary>
    ''' The place box is loaded from the Place column, next to the verification date, and is
    ''' selected on entry like the other boxes.
    ''' </summary>
    Private Sub txtPlace_Enter(sender As Object, e As EventArgs) Handles txtPlace.Enter
        txtPlace.SelectAll()
    End Sub

    ''' <summary>
    ''' The short respondent field on page 1 is separate from the respondent name box on page 2.
    ''' Each loads from its own column.
    ''' </summary>
    Private Sub txtRespondent_Enter(sender As Object, e As EventArgs) Handles txtRespondent.Enter
        txtRespondent.SelectAll()
    End Sub

    Private Sub txtRespondentAddress_Enter(sender As Object, e As EventArgs) Handles txtRespondentAddress.Enter
        txtRespondentAddress.SelectAll()
    End Sub

    Private Sub txtRespondentDesignation_Enter(sender As Object, e As EventArgs) Handles txtRespondentDesignation.Enter
        txtRespondentDesignation.SelectAll()
    End Sub

    Private Sub txtRespondentEmail_Enter(sender As Object, e As EventArgs) Handles txtRespondentEmail.Enter
        txtRespondentEmail.SelectAll()
    End Sub

    Private Sub txtRespondentName_Enter(sender As Object, e As EventArgs) Handles txtRespondentName.Enter
        txtRespondentName.SelectAll()
    End Sub

    ''' <summary>
    ''' The respondent PAN box follows the same select-on-entry rule as the appellant PAN, so a
    ''' fresh value overwrites the loaded one.
    ''' </summary>
    Private Sub txtRespondentPAN_Enter(sender As Object, e As EventArgs) Handles txtRespondentPAN.Enter
        txtRespondentPAN.SelectAll()
    End Sub

End Class
