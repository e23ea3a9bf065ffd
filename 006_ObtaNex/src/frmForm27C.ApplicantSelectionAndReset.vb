' Fills and clears the applicant fields of this entry form and loads the list of records already
' saved for it. When an applicant is picked, cboApplicant_SelectedIndexChanged looks up one row,
' either by PAN in TDS_DeducteeDetails or by number in TDS_AssesseeInfo depending on
' cboApplicantFrom. It copies that row's columns into the text boxes and maps its status text to a
' numbered category. FillCombo binds saved TDS_Form27C rows for the current assessee and FY to
' cbo27CSaved, raising blnLoadList while it works, and cboApplicant_SelectedIndexChanged returns
' early while that flag is set. ResetForm, which btnNew calls, blanks every field and restores
' default dates.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class frmForm27C
    Inherits System.Windows.Forms.Form

    Private Sub cboApplicant_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboApplicant.SelectedIndexChanged
        On Error GoTo L1
        Dim Str As String
        ' -1 means nothing is selected, which is also the state right after the list is rebound or
        ' cleared.
        If cboApplicant.SelectedIndex = -1 Then Exit Sub
        ' While a bound combo has not yet resolved its display member, Text shows the row-view
        ' type name; querying with it would look up a meaningless key.
        If cboApplicant.Text = "System.Data.DataRowView" Then Exit Sub
        ' blnLoadList is true while a list is being bound, so selection events raised by that
        ' binding do no lookups.
        If blnLoadList = True Then Exit Sub
        ' Index 0 reads the deductee table keyed by PAN and index 1 reads the assessee table keyed
        ' by number; any other index leaves the fields untouched.
        If cboApplicantFrom.SelectedIndex = 0 Then
            If cboApplicant.Items(cboApplicant.SelectedIndex).ToString = "" Then
                Exit Sub
            End If
            ' Item(...)(0) is the first column of the selected bound row. Single quotes are
            ' doubled so a key containing an apostrophe cannot end the SQL literal early.
            Str = "Select * From TDS_DeducteeDetails Where PAN ='" & cboApplicant.Items(cboApplicant.SelectedIndex)(0).ToString.Replace("'", "''") & "'"
            Dim dt As DataTable = Connect.GetTable(Str)
            ' Only the first matching row is used; further rows with the same PAN are ignored.
            If dt.Rows.Count > 0 Then
                txtBuyerPAN.Text = IIf(IsDBNull(dt.Rows(0).Item("PAN")) = True, "", dt.Rows(0).Item("PAN"))
                txtBuyerName.Text = (IIf(IsDBNull(dt.Rows(0).Item("DeducteeName")) = True, "", dt.Rows(0).Item("DeducteeName")))
                txtVerName.Text = (IIf(IsDBNull(dt.Rows(0).Item("DeducteeName")) = True, "", dt.Rows(0).Item("DeducteeName")))
                txtFlat.Text = (IIf(IsDBNull(dt.Rows(0).Item("Address1")) = True, "", dt.Rows(0).Item("Address1")))
                txtPremises.Text = (IIf(IsDBNull(dt.Rows(0).Item("Address2")) = True, "", dt.Rows(0).Item("Address2")))
                txtArea.Text = (IIf(IsDBNull(dt.Rows(0).Item("Address3")) = True, "", dt.Rows(0).Item("Address3")))
                ' No road column is read in this branch, so the field is blanked rather than left
                ' holding the previous applicant's value.
                txtRoad.Text = ""
                txtPIN.Text = (IIf(IsDBNull(dt.Rows(0).Item("Pin")) = True, "", dt.Rows(0).Item("Pin")))
                ' City is taken from Address3, the same column as Area.
                txtCity.Text = (IIf(IsDBNull(dt.Rows(0).Item("Address3")) = True, "", dt.Rows(0).Item("Address3")))
                Dim str1 As Object = IIf(IsDBNull(dt.Rows(0).Item("Status")) = True, "", dt.Rows(0).Item("Status"))
                ' Example: "Professional Firm" gives "2-Firm", "BOI" gives "3-AOP/BOI", and a NULL
                ' status becomes "" and falls through to "6-Others".
                If str1 = "Individual" Then
                    txtStatus.Text = "5-Individual"
                ElseIf str1 = "HUF" Then
                    txtStatus.Text = "4-HUF"
                ElseIf str1 = "Firm" OrElse str1 = "Professional Firm" OrElse str1 = "Unregistered Firm" OrElse str1 = "Limited Liability Firm" Then
                    txtStatus.Text = "2-Firm"
                ElseIf str1 = "AOP" OrElse str1 = "BOI" Then
                    txtStatus.Text = "3-AOP/BOI"
                ElseIf str1 = "Public Company" OrElse str1 = "Private Company" OrElse str1 = "Foreign Company" Then
                    txtStatus.Text = "1-Company"
                Else
                    txtStatus.Text = "6-Others"
                End If
                ' These fields have no source in the deductee row, so they are cleared to avoid
                ' mixing data from two applicants.
                txtEmail.Text = ""
                cboState.Text = ""
                txtBussNature.Text = ""
                txtSTD.Text = ""
                txtTelephone.Text = ""
                txtWard.Text = ""
                txtMobNo.Text = ""
                txtPresentWard.Text = ""
                ' The assessment-year box simply receives the financial-year label's text.
                txtAY.Text = lblFY.Text
            Else
                ' No row matched: every applicant field is cleared, but the year box is still
                ' filled from lblFY.
                txtBuyerPAN.Text = ""
                txtBuyerName.Text = ""
                txtVerName.Text = ""
                txtFlat.Text = ""
                txtPremises.Text = ""
                txtArea.Text = ""
                txtRoad.Text = ""
                txtPIN.Text = ""
                txtCity.Text = ""
                txtEmail.Text = ""
                cboState.Text = ""
                txtStatus.Text = ""
                txtBussNature.Text = ""
                txtSTD.Text = ""
                txtTelephone.Text = ""
                txtWard.Text = ""
                txtMobNo.Text = ""
                txtPresentWard.Text = ""
                txtAY.Text = lblFY.Text

            End If
        ElseIf cboApplicantFrom.SelectedIndex = 1 Then
            DataGateway.CheckDatabaseConnection()
            If cboApplicant.Items(cboApplicant.SelectedIndex).ToString = "" Then
                Exit Sub
            End If
            ' This key is concatenated into the SQL without quotes, so only numeric text goes on.
            ' For example, "12" is queried, while "A1" exits with no change.
            If Not IsNumeric(cboApplicant.Items(cboApplicant.SelectedIndex)(0).ToString) Then
                Exit Sub
            End If
            Str = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & cboApplicant.Items(cboApplicant.SelectedIndex)(0).ToString
            Dim dt As DataTable = Connect.GetTable(Str)
            If dt.Rows.Count > 0 Then
                txtBuyerPAN.Text = (IIf(IsDBNull(dt.Rows(0).Item("PAN")) = True, "", dt.Rows(0).Item("PAN")))
                txtBuyerName.Text = (IIf(IsDBNull(dt.Rows(0).Item("Assessee_Name")) = True, "", dt.Rows(0).Item("Assessee_Name")))
                txtVerName.Text = (IIf(IsDBNull(dt.Rows(0).Item("Assessee_Name")) = True, "", dt.Rows(0).Item("Assessee_Name")))
                txtFlat.Text = (IIf(IsDBNull(dt.Rows(0).Item("Address1")) = True, "", dt.Rows(0).Item("Address1")))
                txtPremises.Text = (IIf(IsDBNull(dt.Rows(0).Item("Address2")) = True, "", dt.Rows(0).Item("Address2")))
                txtArea.Text = (IIf(IsDBNull(dt.Rows(0).Item("Address3")) = True, "", dt.Rows(0).Item("Address3")))
                txtRoad.Text = (IIf(IsDBNull(dt.Rows(0).Item("Address4")) = True, "", dt.Rows(0).Item("Address4")))
                txtPIN.Text = (IIf(IsDBNull(dt.Rows(0).Item("PIN")) = True, "", dt.Rows(0).Item("PIN")))
                txtCity.Text = (IIf(IsDBNull(dt.Rows(0).Item("City")) = True, "", dt.Rows(0).Item("City")))
                txtEmail.Text = (IIf(IsDBNull(dt.Rows(0).Item("eMail")) = True, "", dt.Rows(0).Item("eMail")))
                cboState.Text = (IIf(IsDBNull(dt.Rows(0).Item("State")) = True, "", dt.Rows(0).Item("State")))
                txtBussNature.Text = (IIf(IsDBNull(dt.Rows(0).Item("Office_Name")) = True, "", dt.Rows(0).Item("Office_Name")))
                txtSTD.Text = (IIf(IsDBNull(dt.Rows(0).Item("STDCode")) = True, "", dt.Rows(0).Item("STDCode")))
                txtTelephone.Text = (IIf(IsDBNull(dt.Rows(0).Item("Phone")) = True, "", dt.Rows(0).Item("Phone")))
                txtPresentWard.Text = (IIf(IsDBNull(dt.Rows(0).Item("Ward")) = True, "", dt.Rows(0).Item("Ward")))
                txtMobNo.Text = (IIf(IsDBNull(dt.Rows(0).Item("MobileNo")) = True, "", dt.Rows(0).Item("MobileNo")))
                txtPresentWard.Text = (IIf(IsDBNull(dt.Rows(0).Item("Ward")) = True, "", dt.Rows(0).Item("Ward")))
                txtAY.Text = lblFY.Text

                ' Same status-to-category mapping as the deductee branch, applied to the
                ' assessee's Status column.
                Dim cboStatus As Object = IIf(IsDBNull(dt.Rows(0).Item("Status")) = True, "", dt.Rows(0).Item("Status"))
                If cboStatus = "Individual" Then
                    txtStatus.Text = "5-Individual"
                ElseIf cboStatus = "HUF" Then
                    txtStatus.Text = "4-HUF"
                ElseIf cboStatus = "Firm" OrElse cboStatus = "Professional Firm" OrElse cboStatus = "Unregistered Firm" OrElse cboStatus = "Limited Liability Firm" Then
                    txtStatus.Text = "2-Firm"
                ElseIf cboStatus = "AOP" OrElse cboStatus = "BOI" Then
                    txtStatus.Text = "3-AOP/BOI"
                ElseIf cboStatus = "Public Company" OrElse cboStatus = "Private Company" OrElse cboStatus = "Foreign Company" Then
                    txtStatus.Text = "1-Company"
                Else
                    txtStatus.Text = "6-Others"
                End If
            Else
                ' No assessee row matched: all applicant fields are cleared and the year is
                ' refilled from lblFY.
                txtBuyerPAN.Text = ""
                txtBuyerName.Text = ""
                txtVerName.Text = ""
                txtFlat.Text = ""
                txtPremises.Text = ""
                txtArea.Text = ""
                txtRoad.Text = ""
                txtPIN.Text = ""
                txtCity.Text = ""
                txtEmail.Text = ""
                cboState.Text = ""
                txtBussNature.Text = ""
                txtSTD.Text = ""
                txtTelephone.Text = ""
                txtWard.Text = ""
                txtMobNo.Text = ""
                txtStatus.Text = ""
                txtPresentWard.Text = ""
                txtAY.Text = lblFY.Text
            End If
        End If
' L0 is the common exit and the place the error path resumes after its message.
L0:
        Exit Sub
L1:
        ' Because the error jumps straight here, fields assigned before the failing statement keep
        ' their new values and the rest keep their old ones.
        MsgBox("Error at frmForm27C : cboApplicant_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Starting a new entry only clears the form; nothing is saved or reloaded.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ResetForm()
    End Sub
    ''' <summary>
    ''' Rebinds cbo27CSaved to the saved rows for the assessee and year shown in lblAssesseeNo and
    ''' lblFY.
    ''' </summary>
    Private Sub FillCombo()
        Dim Str As String
        Dim dt As DataTable
        On Error GoTo L1
        ' The flag is raised before checkForm27C and the binding, and it is lowered at L0 on both
        ' the normal and the error path.
        blnLoadList = True
        checkForm27C()
        ' AssesseeNo is inserted unquoted, so it must be numeric text, and FY is quoted with
        ' apostrophes doubled. Rows come back in ascending ID order.
        Str = "Select ID,txtBuyerName as Name From TDS_Form27C where AssesseeNo=" & lblAssesseeNo.Text & " And FY='" & lblFY.Text.Replace("'", "''") & "' Order By ID"
        dt = Connect.GetTable(Str)
        ' With no rows, the empty table is bound, so the combo drops whatever list it already
        ' had.
        If dt.Rows.Count > 0 Then
            ' The display and value members are set before DataSource so the new binding uses Name
            ' for text and ID for value right away.
            cbo27CSaved.DisplayMember = "Name"
            cbo27CSaved.ValueMember = "ID"
            cbo27CSaved.DataSource = dt
            ' Clears the automatic first-item selection, so no saved record appears chosen after a
            ' reload.
            cbo27CSaved.SelectedIndex = -1
        Else
            cbo27CSaved.DataSource = dt
        End If
L0:
        ' Lowered at L0 so a failed load cannot leave cboApplicant_SelectedIndexChanged ignoring
        ' later selections.
        blnLoadList = False
        Exit Sub
L1:
        MsgBox("Error at frmForm27C : Fillcombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Returns every applicant, officer, seller and verification field to its blank or default
    ''' state.
    ''' </summary>
    Private Sub ResetForm()
        ' The integer is converted to the label text "-1".
        lblID.Text = -1
        txtBuyerName.Text = ""
        txtBuyerPAN.Text = ""
        txtFlat.Text = ""
        txtPremises.Text = ""
        txtStatus.Text = ""
        txtRoad.Text = ""
        txtArea.Text = ""
        txtWard.Text = ""
        txtCity.Text = ""
        txtAreaCode.Text = ""
        txtAOType.Text = ""
        txtRangeCode.Text = ""
        txtAONo.Text = ""
        cboState.SelectedIndex = -1
        txtPIN.Text = ""
        ' The underscores fill the year slots with placeholders instead of a value.
        txtAY.Text = "____-____"
        txtEmail.Text = ""
        txtSTD.Text = ""
        txtTelephone.Text = ""
        txtMobNo.Text = ""
        txtPresentWard.Text = ""
        txtPreAreaCode.Text = ""
        txtPreAOType.Text = ""
        txtPreRangeCode.Text = ""
        txtPreAONo.Text = ""
        txtComitioner.Text = ""
        txtBussNature.Text = ""
        txtGoodsNature.Text = ""
        chk1.Checked = False
        chk2.Checked = False
        txtGoodsNature.Text = ""
        txtVerName.Text = ""
        txtPlaceInVerification.Text = ""
        ' Date fields default to today in day/month/four-digit-year form, while the debiting date
        ' gets placeholders only.
        mskDateInVerification.Text = Date.Today.ToString("dd/MM/yyyy")
        txtSellerName.Text = ""
        txtSellerPAN.Text = ""
        txtSellerAdd.Text = ""
        txtSellerTAN.Text = ""
        txtSTD1.Text = ""
        txtTelephone1.Text = ""
        txtStatus1.Text = ""
        txtMob1.Text = ""
        mskDeclerationDate.Text = Date.Today.ToString("dd/MM/yyyy")
        mskDebetingDate.Text = "__/__/____"
        txtComitioner1.Text = ""
        txtPlace1.Text = ""
        mskDate1.Text = Date.Today.ToString("dd/MM/yyyy")

    End Sub
End Class
