' Loads saved deductor and responsible-person details for the assessee number in lblAssesseeNo
' into the form's controls, and keeps the month and return-type selections in step with the
' displayed labels and control states. Each fill routine reads only the first row of its query and
' reports any runtime error in a message box. FillTDSAuthority reads cboCategory, which
' FillDeductorInfo sets, so the deductor state is filled only if the category already shows index
' 1 when it runs. The month and return-type handlers update labels or enable and disable controls,
' then call LoadForm24G, LoadForm24GDetails and LoadForm24GRevised in that order.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Data.SqlClient

Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form

#Region "MESSAGES"
    ''' <summary>
    ''' Copies the responsible person, ministry and account-officer fields from TDS_TDSAuthority.
    ''' When no row matches, nothing is changed and the controls keep their current values.
    ''' </summary>
    Private Sub FillTDSAuthority()
        On Error GoTo L6
        ' Val reads the leading number of the label text, so "12abc" gives 12 and text with no
        ' leading digits gives 0, which queries AssesseeNo = 0.
        Dim strSQL As String = "Select * From TDS_TDSAuthority Where AssesseeNo =" & Val(lblAssesseeNo.Text)
        Dim rsTmp As DataTable = Connect.GetTable(strSQL)
        If rsTmp.Rows.Count > 0 Then
            txtPRName.Text = rsTmp.Rows(0)("PRName").ToString()
            txtVerName.Text = rsTmp.Rows(0)("PRName").ToString()
            txtPRDesignation.Text = rsTmp.Rows(0)("PRDesignation").ToString()
            txtPRAddress1.Text = rsTmp.Rows(0)("PRFlat").ToString()
            txtPRAddress2.Text = rsTmp.Rows(0)("PRPremises").ToString()
            txtPRAddress3.Text = rsTmp.Rows(0)("PRRoad").ToString()
            txtPRAddress4.Text = rsTmp.Rows(0)("PRArea").ToString()
            txtPRCity.Text = rsTmp.Rows(0)("PRCity").ToString()
            txtPlace.Text = rsTmp.Rows(0)("PRCity").ToString()

            ' An empty stored state clears the combo selection. A stored "UTTARANCHAL" is shown as
            ' "UTTARAKHAND", and any other value is written to the combo text unchanged.
            If rsTmp.Rows(0)("PRState").ToString <> "" Then
                If rsTmp.Rows(0)("PRState").ToString = "UTTARANCHAL" Then
                    cboPRState.Text = "UTTARAKHAND"
                Else
                    cboPRState.Text = rsTmp.Rows(0)("PRState").ToString
                End If
            Else
                cboPRState.SelectedIndex = -1
            End If

            txtPRPin.Text = rsTmp.Rows(0)("PRPIN").ToString
            txtPRSTD.Text = rsTmp.Rows(0)("PRSTD").ToString
            txtPRPhone.Text = rsTmp.Rows(0)("PRPhone").ToString
            txtPREmail.Text = rsTmp.Rows(0)("PREmailID").ToString
            txtPAORegistrationNo.Text = rsTmp.Rows(0)("PAORegistrationNumber").ToString

            ' The index positions must match the order of cboMinistry's items. Any other value,
            ' including an empty one, leaves the current selection as it was.
            Select Case rsTmp.Rows(0)("MinistryType").ToString()
                Case "Civil"
                    cboMinistry.SelectedIndex = 0
                Case "Railway"
                    cboMinistry.SelectedIndex = 1
                Case "Defence"
                    cboMinistry.SelectedIndex = 2
                Case "Telecommunication"
                    cboMinistry.SelectedIndex = 3
                Case "Post"
                    cboMinistry.SelectedIndex = 4
            End Select

            ' An empty MinistryCode leaves cboSubMinistry's existing text in place rather than
            ' clearing it.
            If rsTmp.Rows(0)("MinistryCode").ToString <> "" Then
                cboSubMinistry.Text = rsTmp.Rows(0)("MinistryCode").ToString
            End If

            txtSubMinistryNameOther.Text = rsTmp.Rows(0)("MinistryOtherName").ToString
            ' Index 1 is what FillDeductorInfo sets for "State Government", so this block depends
            ' on that routine having run first. An empty StateName leaves cboDeductorState
            ' untouched, unlike PRState above, which clears its combo.
            If cboCategory.SelectedIndex = 1 Then
                If rsTmp.Rows(0)("StateName").ToString <> "" Then
                    If rsTmp.Rows(0)("StateName").ToString = "UTTARANCHAL" Then
                        cboDeductorState.Text = "UTTARAKHAND"
                    Else
                        cboDeductorState.Text = rsTmp.Rows(0)("StateName").ToString
                    End If
                End If
            End If

            txtAIN.Text = rsTmp.Rows(0)("AccountOfficerIDNo").ToString
            txtPRMobileNo.Text = rsTmp.Rows(0)("PRMobileNo").ToString
        End If
L5:
        Exit Sub
' Any runtime error, such as a missing column, jumps here. Fields assigned before the failing line
' keep their new values, so the form can be left partly filled, and Resume L5 then leaves the sub.
L6:
        MsgBox("Error at frmForm137_24G : FillTDSAuthority " & vbCrLf & Err.Description, vbInformation)
        Resume L5
    End Sub
    ''' <summary>
    ''' Copies the deductor's TAN, name, address, contact details and category from TDS_AssesseeInfo
    ''' for the same assessee number, using only the first matching row.
    ''' </summary>
    Private Sub FillDeductorInfo()
        On Error GoTo L1
        Dim strSQL As String = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & Val(lblAssesseeNo.Text)
        Dim rsTmp As DataTable = Connect.GetTable(strSQL)
        If rsTmp.Rows.Count > 0 Then
            msktxtAOTAN.Text = rsTmp.Rows(0)("TAN").ToString()
            txtAccountantName.Text = rsTmp.Rows(0)("Assessee_Name").ToString()
            txtAddress1.Text = rsTmp.Rows(0)("Address1").ToString()
            txtAddress2.Text = rsTmp.Rows(0)("Address2").ToString()
            txtAddress3.Text = rsTmp.Rows(0)("Address3").ToString()
            txtAddress4.Text = rsTmp.Rows(0)("Address4").ToString()
            txtCity.Text = rsTmp.Rows(0)("City").ToString

            ' This follows the same state rule as FillTDSAuthority: an empty value clears the
            ' selection, and "UTTARANCHAL" is shown as "UTTARAKHAND".
            If rsTmp.Rows(0)("State").ToString() <> "" Then
                If rsTmp.Rows(0)("State").ToString = "UTTARANCHAL" Then
                    cboState.Text = "UTTARAKHAND"
                Else
                    cboState.Text = rsTmp.Rows(0)("State").ToString
                End If
            Else
                cboState.SelectedIndex = -1
            End If

            txtPIN.Text = rsTmp.Rows(0)("PIN").ToString
            txtAOSTD.Text = rsTmp.Rows(0)("STDCode").ToString
            txtAOPhone.Text = rsTmp.Rows(0)("Phone").ToString
            txtEmail.Text = rsTmp.Rows(0)("eMail").ToString

            ' Only the two exact strings map to a category. Any other text, including empty,
            ' clears cboCategory to -1, which also stops FillTDSAuthority from filling the
            ' deductor state.
            If rsTmp.Rows(0)("DeductorType").ToString() = "Central Government" Then
                cboCategory.SelectedIndex = 0
            ElseIf rsTmp.Rows(0)("DeductorType").ToString() = "State Government" Then
                cboCategory.SelectedIndex = 1
            Else
                cboCategory.SelectedIndex = -1
            End If
        End If
L0:
        Exit Sub
' The handler reports the error and resumes at L0 to exit, keeping whatever fields were already
' assigned.
L1:
        MsgBox("Error at frmForm137_24G : FillDeductorInfo " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
#End Region
#Region "Textbox GotFocus - SelectAll"
    ''' <summary>
    ''' Each handler below selects the control's whole content when it gains focus, so typing
    ''' replaces the old value instead of inserting into it.
    ''' </summary>
    Private Sub txtOriginalReceiptNo_GotFocus(sender As Object, e As System.EventArgs) Handles txtOriginalReceiptNo.GotFocus
        txtOriginalReceiptNo.SelectAll()
    End Sub
    Private Sub txtPreviousReceiptNo_GotFocus(sender As Object, e As System.EventArgs) Handles txtPreviousReceiptNo.GotFocus
        txtPreviousReceiptNo.SelectAll()
    End Sub
    Private Sub txtAIN_GotFocus(sender As Object, e As System.EventArgs) Handles txtAIN.GotFocus
        txtAIN.SelectAll()
    End Sub
    Private Sub txtPAORegistrationNo_GotFocus(sender As Object, e As System.EventArgs) Handles txtPAORegistrationNo.GotFocus
        txtPAORegistrationNo.SelectAll()
    End Sub
    Private Sub txtAccountantName_GotFocus(sender As Object, e As System.EventArgs) Handles txtAccountantName.GotFocus
        txtAccountantName.SelectAll()
    End Sub
    Private Sub txtAddress1_GotFocus(sender As Object, e As System.EventArgs) Handles txtAddress1.GotFocus
        txtAddress1.SelectAll()
    End Sub
    Private Sub txtAddress2_GotFocus(sender As Object, e As System.EventArgs) Handles txtAddress2.GotFocus
        txtAddress2.SelectAll()
    End Sub
    Private Sub txtAddress3_GotFocus(sender As Object, e As System.EventArgs) Handles txtAddress3.GotFocus
        txtAddress3.SelectAll()
    End Sub
    Private Sub txtAddress4_GotFocus(sender As Object, e As System.EventArgs) Handles txtAddress4.GotFocus
        txtAddress4.SelectAll()
    End Sub
    Private Sub txtCity_GotFocus(sender As Object, e As System.EventArgs) Handles txtCity.GotFocus
        txtCity.SelectAll()
    End Sub
    Private Sub txtPIN_GotFocus(sender As Object, e As System.EventArgs) Handles txtPIN.GotFocus
        txtPIN.SelectAll()
    End Sub
    Private Sub txtAOSTD_GotFocus(sender As Object, e As System.EventArgs) Handles txtAOSTD.GotFocus
        txtAOSTD.SelectAll()
    End Sub
    Private Sub txtAOPhone_GotFocus(sender As Object, e As System.EventArgs) Handles txtAOPhone.GotFocus
        txtAOPhone.SelectAll()
    End Sub
    Private Sub txtEmail_GotFocus(sender As Object, e As System.EventArgs) Handles txtEmail.GotFocus
        txtEmail.SelectAll()
    End Sub
    Private Sub txtPRName_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRName.GotFocus
        txtPRName.SelectAll()
    End Sub
    Private Sub txtPRDesignation_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRDesignation.GotFocus
        txtPRDesignation.SelectAll()
    End Sub
    Private Sub txtPRAddress1_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRAddress1.GotFocus
        txtPRAddress1.SelectAll()
    End Sub
    Private Sub txtPRAddress2_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRAddress2.GotFocus
        txtPRAddress2.SelectAll()
    End Sub
    Private Sub txtPRAddress3_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRAddress3.GotFocus
        txtPRAddress3.SelectAll()
    End Sub
    Private Sub txtPRAddress4_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRAddress4.GotFocus
        txtPRAddress4.SelectAll()
    End Sub
    ''' <summary>
    ''' On a combo box, SelectAll selects the text in its editable portion.
    ''' </summary>
    Private Sub cboPRState_GotFocus(sender As Object, e As System.EventArgs) Handles cboPRState.GotFocus
        cboPRState.SelectAll()
    End Sub
    Private Sub txtPRCity_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRCity.GotFocus
        txtPRCity.SelectAll()
    End Sub
    Private Sub txtPRPin_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRPin.GotFocus
        txtPRPin.SelectAll()
    End Sub
    Private Sub txtPRSTD_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRSTD.GotFocus
        txtPRSTD.SelectAll()
    End Sub
    Private Sub txtPRPhone_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRPhone.GotFocus
        txtPRPhone.SelectAll()
    End Sub
    Private Sub txtPREmail_GotFocus(sender As Object, e As System.EventArgs) Handles txtPREmail.GotFocus
        txtPREmail.SelectAll()
    End Sub
    Private Sub txtPRMobileNo_GotFocus(sender As Object, e As System.EventArgs)
        txtPRMobileNo.SelectAll()
    End Sub
    Private Sub txtProvisionalReceiptNo_GotFocus(sender As Object, e As System.EventArgs) Handles txtProvisionalReceiptNo.GotFocus
        txtProvisionalReceiptNo.SelectAll()
    End Sub
    Private Sub txtSubMinistryNameOther_GotFocus(sender As Object, e As System.EventArgs) Handles txtSubMinistryNameOther.GotFocus
        txtSubMinistryNameOther.SelectAll()
    End Sub
    Private Sub txtVerName_GotFocus(sender As Object, e As System.EventArgs) Handles txtVerName.GotFocus
        txtVerName.SelectAll()
    End Sub
    Private Sub txtPlace_GotFocus(sender As Object, e As System.EventArgs) Handles txtPlace.GotFocus
        txtPlace.SelectAll()
    End Sub
    Private Sub mskDate_GotFocus(sender As Object, e As System.EventArgs) Handles mskDate.GotFocus
        mskDate.SelectAll()
    End Sub
    Private Sub txtCountOfDDO_GotFocus(sender As Object, e As System.EventArgs) Handles txtCountOfDDO.GotFocus
        txtCountOfDDO.SelectAll()
    End Sub
    Private Sub txtNoOfItem5_GotFocus(sender As Object, e As System.EventArgs) Handles txtNoOfItem5.GotFocus
        txtNoOfItem5.SelectAll()
    End Sub
    Private Sub txtTotalTDSRemitted_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalTDSRemitted.GotFocus
        txtTotalTDSRemitted.SelectAll()
    End Sub
    Private Sub txtTotalTDSReported_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalTDSReported.GotFocus
        txtTotalTDSReported.SelectAll()
    End Sub
    Private Sub txtDDOAdded_GotFocus(sender As Object, e As System.EventArgs) Handles txtDDOAdded.GotFocus
        txtDDOAdded.SelectAll()
    End Sub
    Private Sub txtDDODeleted_GotFocus(sender As Object, e As System.EventArgs) Handles txtDDODeleted.GotFocus
        txtDDODeleted.SelectAll()
    End Sub
    Private Sub txtDDOUpdated_GotFocus(sender As Object, e As System.EventArgs) Handles txtDDOUpdated.GotFocus
        txtDDOUpdated.SelectAll()
    End Sub
#End Region
#Region "Month Selectedindex"


    ''' <summary>
    ''' Builds the month-end label and an "MM-YYYY" label from the financial-year text in lblFY. For
    ''' Jan to Mar the year is the last four characters, and for Apr to Dec it is the first four.
    ''' For example, "2023-2024" gives "31st Jan, 2024" and "01-2024", but "30th Apr, 2023" and
    ''' "04-2023".
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        Select Case cboMonth.Text
            Case "Jan"
                lblMonthEnding.Text = "31st Jan, " & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                lblMonth.Text = "01-" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            Case "Feb"
                ' The four-character year is converted to a number for Mod. A year divisible by 4,
                ' such as 2024, gives "29th Feb", and 2023 gives "28th Feb".
                If Microsoft.VisualBasic.Right(lblFY.Text, 4) Mod 4 = 0 Then
                    lblMonthEnding.Text = "29th Feb, " & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                Else
                    lblMonthEnding.Text = "28th Feb, " & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                End If
                lblMonth.Text = "02-" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            Case "Mar"
                lblMonthEnding.Text = "31st Mar, " & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                lblMonth.Text = "03-" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            Case "Apr"
                lblMonthEnding.Text = "30th Apr, " & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                lblMonth.Text = "04-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "May"
                lblMonthEnding.Text = "31st May, " & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                lblMonth.Text = "05-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "Jun"
                lblMonthEnding.Text = "30th Jun, " & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                lblMonth.Text = "06-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "Jul"
                lblMonthEnding.Text = "31st Jul, " & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                lblMonth.Text = "07-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "Aug"
                lblMonthEnding.Text = "31st Aug, " & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                lblMonth.Text = "08-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "Sep"
                lblMonthEnding.Text = "30th Sep, " & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                lblMonth.Text = "09-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "Oct"
                lblMonthEnding.Text = "31st Oct, " & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                lblMonth.Text = "10-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "Nov"
                lblMonthEnding.Text = "30th Nov, " & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                lblMonth.Text = "11-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "Dec"
                lblMonthEnding.Text = "31st Dec, " & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                lblMonth.Text = "12-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        End Select

        ' These reloads sit outside the Select Case, so they run even when the month text matches
        ' no case and the labels keep their earlier values.
        LoadForm24G()
        LoadForm24GDetails()
        LoadForm24GRevised()

    End Sub
#End Region
#Region "Return type"
    ''' <summary>
    ''' Index 0 is the original return and index 1 the revised one. Any other index, such as -1,
    ''' changes no control state but still triggers the three reloads below.
    ''' </summary>
    Private Sub cboReturnType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboReturnType.SelectedIndexChanged

        ''Original
        If cboReturnType.SelectedIndex = 0 Then
            ' For an original return, the last-category combo and the revised group are disabled,
            ' AIN and PAO registration stay editable, and only the first DDO spread is visible.
            cboLastCategory.Enabled = False
            txtAIN.Enabled = True
            txtPAORegistrationNo.Enabled = True
            sprDDODetails.Visible = True
            sprDDODetailsRevised.Visible = False
            grpRevised.Enabled = False

        ElseIf cboReturnType.SelectedIndex = 1 Then
            ' For a revised return the enabled states are reversed, and the revised DDO spread
            ' replaces the original one.
            cboLastCategory.Enabled = True
            txtAIN.Enabled = False
            txtPAORegistrationNo.Enabled = False
            sprDDODetails.Visible = False
            sprDDODetailsRevised.Visible = True
            ' Choosing revised always resets the correction type to its first entry, overwriting
            ' any earlier choice.
            cboCorrectionType.SelectedIndex = 0
            grpRevised.Enabled = True
            ' Both receipt numbers are filled from the same GetPreviousPRN call using "137", the
            ' financial year, the month and False. Each is filled only when empty, so a value
            ' already typed in is kept.
            If txtOriginalReceiptNo.Text = "" Then txtOriginalReceiptNo.Text = TaxPro_TDS.GetPreviousPRN("137", lblFY.Text, cboMonth.Text, False)
            If txtPreviousReceiptNo.Text = "" Then txtPreviousReceiptNo.Text = TaxPro_TDS.GetPreviousPRN("137", lblFY.Text, cboMonth.Text, False)
        End If

        ' The reloads run after the control states are set, in the same order as in the month
        ' handler.
        LoadForm24G()
        LoadForm24GDetails()
        LoadForm24GRevised()

    End Sub
#End Region
    ''' <summary>
    ''' Me.Close closes the form and raises its closing events.
    ''' </summary>
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

End Class
