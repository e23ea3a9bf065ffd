' Fills and outputs a Form 49B record. On load, the form reads stored page margins and fills the
' cboPendingTAN combo through FillCombo. Picking a combo entry runs Resetform, stores the row ID
' in lblID and then calls LoadForm49B. Preview and Print both store edited margins, load
' Form49B.rpt into the shared ReportToView and run Populate49B, and only then set A4 paper and the
' margins. blnMarginChange is shared state: the margin text boxes set it, the load routine clears
' it, and both output buttons read it before building the report.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmForm49B
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each text field, and one ticked option per group, into named text objects of
    ''' ReportToView, so the report must already be loaded when this runs. Report object names are
    ''' literals and several differ from the control that feeds them, e.g. txtGovtOrganisation takes
    ''' txtGovtOrganization, txtCity takes txtTown and txtBranchCoName takes txtCoBranchName.
    ''' </summary>
    Private Sub Populate49B()
        ' Under Resume Next, a SetCrText call that raises an error is skipped and the remaining
        ' fields are still written, so one failing object leaves a gap in the report instead of
        ' stopping the output.
        On Error Resume Next
        SetCrText(ReportToView, "txtAssessingOfficer", txtAssessingOfficer.Text)
        SetCrText(ReportToView, "txtITOffice", txtITOffice.Text)
        SetCrText(ReportToView, "txtAOCode", txtAOCode.Text)
        SetCrText(ReportToView, "txtAreaCode", txtAreaCode.Text)
        SetCrText(ReportToView, "txtRangeCode", txtRangeCode.Text)
        SetCrText(ReportToView, "txtAONumber", txtAONumber.Text)
        SetCrText(ReportToView, "txtAOType", txtAOType.Text)
        SetCrText(ReportToView, "txtGovtOffice", txtGovtOffice.Text)
        SetCrText(ReportToView, "txtGovtOrganisation", txtGovtOrganization.Text)
        SetCrText(ReportToView, "txtGovtDept", txtGovtDept.Text)
        SetCrText(ReportToView, "txtGovtMinistry", txtGovtMinistry.Text)
        SetCrText(ReportToView, "txtGovtPersonResponsible", txtGovtPersonResponsible.Text)
        SetCrText(ReportToView, "txtLAOffice", txtLAOffice.Text)
        SetCrText(ReportToView, "txtLAOrganisation", txtLAOrganization.Text)
        SetCrText(ReportToView, "txtLAPersonResponsible", txtLAPersonResponsible.Text)
        SetCrText(ReportToView, "txtCoName", txtCoName.Text)
        SetCrText(ReportToView, "txtCoPersonResponsible", txtCoPersonResponsible.Text)
        SetCrText(ReportToView, "txtBranchCoName", txtCoBranchName.Text)
        SetCrText(ReportToView, "txtBranchCoDivision", txtCoBranchDivision.Text)
        SetCrText(ReportToView, "txtBranchLocation", txtCoBranchLocation.Text)
        SetCrText(ReportToView, "txtBranchPersonResponsible", txtCoBranchPersonResponsible.Text)

        SetCrText(ReportToView, "txtIndividualLastName", txtLastName.Text)
        SetCrText(ReportToView, "txtIndividualFirstName", txtFirstName.Text)
        SetCrText(ReportToView, "txtIndividualMiddleName", txtMiddleName.Text)
        SetCrText(ReportToView, "txtBussLastName", txtBussLastName.Text)
        SetCrText(ReportToView, "txtBussFirstName", txtBussFirstName.Text)
        SetCrText(ReportToView, "txtBussMiddleName", txtBussMiddleName.Text)
        SetCrText(ReportToView, "txtBussLocation", txtBussLocation.Text)
        SetCrText(ReportToView, "txtFirmName", txtFirmName.Text)
        SetCrText(ReportToView, "txtFirmBranchName", txtFirmBranchName.Text)
        SetCrText(ReportToView, "txtFirmBranchLocation", txtFirmBranchLocation.Text)
        SetCrText(ReportToView, "txtFlat", txtFlat.Text)
        SetCrText(ReportToView, "txtPremises", txtPremises.Text)
        SetCrText(ReportToView, "txtRoad", txtRoad.Text)
        SetCrText(ReportToView, "txtArea", txtArea.Text)
        SetCrText(ReportToView, "txtCity", txtTown.Text)
        SetCrText(ReportToView, "txtState", txtState.Text)
        SetCrText(ReportToView, "txtPIN", txtPINCode.Text)
        SetCrText(ReportToView, "txtSTDCode", txtSTDNo.Text)
        SetCrText(ReportToView, "txtTelNo", txtTelNo.Text)
        SetCrText(ReportToView, "txtEmail", txtEmail.Text)
        SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        SetCrText(ReportToView, "txtTAN", txtTAN.Text)
        SetCrText(ReportToView, "txtTCN", txtTCN.Text)
        ' The masked text is passed as displayed, so an unfilled date sends its placeholder
        ' characters (for example "__/__/____" after Resetform) to the report.
        SetCrText(ReportToView, "txtDate", mskDate.Text)
        SetCrText(ReportToView, "txtVerificationName", txtVerificationName.Text)
        SetCrText(ReportToView, "txtVerificationCapacity", txtVerificationCapacity.Text)
        SetCrText(ReportToView, "txtVerificationDay", txtVerificationDay.Text)

        ' Each If/ElseIf chain writes the marker only for the first checked box in the listed
        ' order. If chkCentralStateGovt and chkCentralStateGovt2 are both checked, only
        ' txtCentralStateGovt1 is marked. In this group the report numbering runs one ahead of the
        ' check box suffix. If no box in a group is checked, none of its objects is written.
        If chkCentralStateGovt.Checked = True Then
            SetCrText(ReportToView, "txtCentralStateGovt1", "ü")
        ElseIf chkCentralStateGovt1.Checked = True Then
            SetCrText(ReportToView, "txtCentralStateGovt2", "ü")
        ElseIf chkCentralStateGovt2.Checked = True Then
            SetCrText(ReportToView, "txtCentralStateGovt3", "ü")
        ElseIf chkCentralStateGovt3.Checked = True Then
            SetCrText(ReportToView, "txtCentralStateGovt4", "ü")
        End If

        If chkStatutoryAutonomous1.Checked = True Then
            SetCrText(ReportToView, "txtStatutoryAutonomous1", "ü")
        ElseIf chkStatutoryAutonomous2.Checked = True Then
            SetCrText(ReportToView, "txtStatutoryAutonomous2", "ü")
        End If

        If chkCompany1.Checked = True Then
            SetCrText(ReportToView, "txtCompany1", "ü")
        ElseIf chkCompany2.Checked = True Then
            SetCrText(ReportToView, "txtCompany2", "ü")
        ElseIf chkCompany3.Checked = True Then
            SetCrText(ReportToView, "txtCompany3", "ü")
        ElseIf chkCompany4.Checked = True Then
            SetCrText(ReportToView, "txtCompany4", "ü")
        End If

        If chkCoBranchDivision1.Checked = True Then
            SetCrText(ReportToView, "txtCoBranchDivision1", "ü")
        ElseIf chkCoBranchDivision2.Checked = True Then
            SetCrText(ReportToView, "txtCoBranchDivision2", "ü")
        ElseIf chkCoBranchDivision3.Checked = True Then
            SetCrText(ReportToView, "txtCoBranchDivision3", "ü")
        ElseIf chkCoBranchDivision4.Checked = True Then
            SetCrText(ReportToView, "txtCoBranchDivision4", "ü")
        End If

        If chkIndividualHUF1.Checked = True Then
            SetCrText(ReportToView, "txtIndividualHUF1", "ü")
        ElseIf chkIndividualHUF2.Checked = True Then
            SetCrText(ReportToView, "txtIndividualHUF2", "ü")
        End If

        ' The tick objects here carry a "Tick" suffix that the check box names lack, so a renamed
        ' report object must be matched in this literal.
        If chkIndividualPrefix1.Checked = True Then
            SetCrText(ReportToView, "txtIndividualPrefixTick1", "ü")
        ElseIf chkIndividualPrefix2.Checked = True Then
            SetCrText(ReportToView, "txtIndividualPrefixTick2", "ü")
        ElseIf chkIndividualPrefix3.Checked = True Then
            SetCrText(ReportToView, "txtIndividualPrefixTick3", "ü")
        End If

        If chkIndividualHUFBranch1.Checked = True Then
            SetCrText(ReportToView, "txtIndividualHUFBranch1", "ü")
        ElseIf chkIndividualHUFBranch2.Checked = True Then
            SetCrText(ReportToView, "txtIndividualHUFBranch2", "ü")
        End If

        If chkIndividualBranchPrefix1.Checked = True Then
            SetCrText(ReportToView, "txtIndividualBranchPrefixTick1", "ü")
        ElseIf chkIndividualBranchPrefix2.Checked = True Then
            SetCrText(ReportToView, "txtIndividualBranchPrefixTick2", "ü")
        ElseIf chkIndividualBranchPrefix3.Checked = True Then
            SetCrText(ReportToView, "txtIndividualBranchPrefixTick3", "ü")
        End If

        If chkNationality1.Checked = True Then
            SetCrText(ReportToView, "txtNationality1", "ü")
        ElseIf chkNationality2.Checked = True Then
            SetCrText(ReportToView, "txtNationality2", "ü")
        End If

    End Sub
    
    ''' <summary>
    ''' Every selection change clears the form first. Selecting nothing, or hitting a guard below,
    ''' therefore leaves a blank form with lblID at "-1".
    ''' </summary>
    Private Sub cboPendingTAN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPendingTAN.SelectedIndexChanged
        On Error GoTo L1
        Call Resetform()
        If cboPendingTAN.SelectedIndex = -1 Then Exit Sub
        ' Skips the moment when the combo text is the bound row's type name rather than a real
        ' value, which would otherwise load a record for a meaningless entry.
        If cboPendingTAN.Text = "System.Data.DataRowView" Then Exit Sub

        If cboPendingTAN.Text <> "" Then
            ' The default indexer takes the first column of the selected item as the record ID. It
            ' is stored in lblID before LoadForm49B is called.
            lblID.Text = cboPendingTAN.Items(cboPendingTAN.SelectedIndex)(0).ToString
            Call LoadForm49B()
        End If

L0:
        Exit Sub
L1:
        ' Every error in this handler ends here. Resume L0 clears the error state and leaves the
        ' sub, so a failed load leaves whatever Resetform and LoadForm49B had already put on
        ' screen.
        MsgBox("Error at frmForm49B : cboPendingTAN_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Sets up the form: table check, MDI parent, shared button images, stored margins and the
    ''' pending combo. If the combo comes back empty, it falls back to filling from the assessee
    ''' index. Any error jumps to L1, which shows a message and exits, so the later setup steps are
    ''' skipped.
    ''' </summary>
    Private Sub frmForm49B_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Left As Int16
        Dim Top As Int16

        On Error GoTo L1

        ' Called first, ahead of the margin read and FillCombo.
        Call checkForm49BTable()

        Me.MdiParent = MDIParent1
        ' Defaults the verification day to today in day/month/four-digit-year form. Resetform
        ' later blanks this field instead of restoring today's date.
        txtVerificationDay.Text = DateTime.Today.ToString("dd/MM/yyyy")
        ' All panels and buttons borrow their images from frmAssesseeIndex.btnImage. The hover
        ' handlers below swap between that control's Image and BackgroundImage.
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        btnFillFromAssesseeIndex.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Left and Top are local Int16 variables that hide the form's own Left and Top properties
        ' inside this sub. They start at 0 and keep whatever GetMargin leaves in them, and those
        ' values go to the margin boxes.
        GetMargin("Form49B", Left, Top)
        txtLeft.Text = CInt(Left)
        txtTop.Text = CInt(Top)

        ' Assigning txtLeft and txtTop just above fires their TextChanged handlers, which set
        ' blnMarginChange to True. Clearing it here means margins are stored only after the user
        ' edits them.
        blnMarginChange = False
        lblID.Text = ""
        Call FillCombo()

        ' When FillCombo leaves no entries, the assessee-index fill handler is run directly, with
        ' the load event's own sender and arguments.
        If cboPendingTAN.Items.Count = 0 Then
            Call btnFillFromAssesseeIndex_Click(sender, e)
        End If
        ' Appends the assessee name to the caption on every load, separated by "- ".
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm49B : frmForm49B_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Blanks every input and option box. It is shared by btnNew and the combo selection handler.
    ''' lblID receives the integer -1, which becomes the text "-1".
    ''' </summary>
    Private Sub Resetform()
        lblID.Text = -1
        txtAssessingOfficer.Text = ""
        txtITOffice.Text = ""
        txtAOCode.Text = ""
        txtAreaCode.Text = ""
        txtAOType.Text = ""
        txtRangeCode.Text = ""
        txtAONumber.Text = ""
        txtGovtOffice.Text = ""
        txtGovtOrganization.Text = ""
        txtGovtDept.Text = ""
        txtGovtMinistry.Text = ""
        txtGovtPersonResponsible.Text = ""
        txtLAOffice.Text = ""
        txtLAOrganization.Text = ""
        txtLAPersonResponsible.Text = ""
        txtCoName.Text = ""
        txtCoPersonResponsible.Text = ""
        txtCoBranchName.Text = ""
        txtCoBranchDivision.Text = ""
        txtCoBranchLocation.Text = ""
        txtCoBranchPersonResponsible.Text = ""
        txtLastName.Text = ""
        txtFirstName.Text = ""
        txtMiddleName.Text = ""
        txtBussLastName.Text = ""
        txtBussFirstName.Text = ""
        txtBussMiddleName.Text = ""
        txtBussLocation.Text = ""
        txtFirmName.Text = ""
        txtFirmBranchName.Text = ""
        txtFirmBranchLocation.Text = ""
        txtFlat.Text = ""
        txtPremises.Text = ""
        txtRoad.Text = ""
        txtArea.Text = ""
        txtTown.Text = ""
        txtState.Text = ""
        txtSTDNo.Text = ""
        txtPINCode.Text = ""
        txtTelNo.Text = ""
        txtEmail.Text = ""
        txtPAN.Text = ""
        txtTAN.Text = ""
        txtTCN.Text = ""
        ' The literal placeholder resets the masked box to an empty-looking mask rather than an
        ' empty string.
        mskDate.Text = "__/__/____"
        txtVerificationName.Text = ""
        txtVerificationCapacity.Text = ""
        txtVerificationDay.Text = ""

        ' Unchecking every option box ensures that Populate49B's first-match chains only see boxes
        ' ticked after the reset.
        chkCentralStateGovt.Checked = False
        chkCentralStateGovt1.Checked = False
        chkCentralStateGovt2.Checked = False
        chkCentralStateGovt3.Checked = False
        chkStatutoryAutonomous1.Checked = False
        chkStatutoryAutonomous2.Checked = False
        chkCompany1.Checked = False
        chkCompany2.Checked = False
        chkCompany3.Checked = False
        chkCompany4.Checked = False
        chkCoBranchDivision1.Checked = False
        chkCoBranchDivision2.Checked = False
        chkCoBranchDivision3.Checked = False
        chkCoBranchDivision4.Checked = False
        chkIndividualHUF1.Checked = False
        chkIndividualHUF2.Checked = False
        chkIndividualPrefix1.Checked = False
        chkIndividualPrefix2.Checked = False
        chkIndividualPrefix3.Checked = False
        chkIndividualHUFBranch1.Checked = False
        chkIndividualHUFBranch2.Checked = False
        chkIndividualBranchPrefix1.Checked = False
        chkIndividualBranchPrefix2.Checked = False
        chkIndividualBranchPrefix3.Checked = False
        chkNationality1.Checked = False
        chkNationality2.Checked = False

    End Sub
   
    ''' <summary>
    ''' Each GotFocus handler from here on selects the whole content of its own box, so typing
    ''' replaces the old value. A new field needs its own handler in the same pattern.
    ''' </summary>
    Private Sub txtAssessingOfficer_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssessingOfficer.GotFocus
        txtAssessingOfficer.SelectAll()
    End Sub

    Private Sub txtITOffice_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtITOffice.GotFocus
        txtITOffice.SelectAll()
    End Sub

    Private Sub txtAOCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAOCode.GotFocus
        txtAOCode.SelectAll()
    End Sub

    Private Sub txtAreaCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAreaCode.GotFocus
        txtAreaCode.SelectAll()
    End Sub

    Private Sub txtRangeCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRangeCode.GotFocus
        txtRangeCode.SelectAll()
    End Sub

    Private Sub txtAONumber_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAONumber.GotFocus
        txtAONumber.SelectAll()
    End Sub

    Private Sub txtAOType_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAOType.GotFocus
        txtAOType.SelectAll()
    End Sub

    Private Sub txtGovtOffice_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGovtOffice.GotFocus
        txtGovtOffice.SelectAll()
    End Sub

    Private Sub txtGovtDept_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGovtDept.GotFocus
        txtGovtDept.SelectAll()
    End Sub

    Private Sub txtGovtMinistry_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGovtMinistry.GotFocus
        txtGovtMinistry.SelectAll()
    End Sub

    Private Sub txtGovtOrganization_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGovtOrganization.GotFocus
        txtGovtOrganization.SelectAll()
    End Sub

    Private Sub txtGovtPersonResponsible_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGovtPersonResponsible.GotFocus
        txtGovtPersonResponsible.SelectAll()
    End Sub

    Private Sub txtLAOffice_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLAOffice.GotFocus
        txtLAOffice.SelectAll()
    End Sub

    Private Sub txtLAOrganization_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLAOrganization.GotFocus
        txtLAOrganization.SelectAll()
    End Sub

    Private Sub txtLAPersonResponsible_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLAPersonResponsible.GotFocus
        txtLAPersonResponsible.SelectAll()
    End Sub

    Private Sub txtCoName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoName.GotFocus
        txtCoName.SelectAll()
    End Sub

    Private Sub txtCoPersonResponsible_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoPersonResponsible.GotFocus
        txtCoPersonResponsible.SelectAll()
    End Sub

    Private Sub txtCoBranchName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoBranchName.GotFocus
        txtCoBranchName.SelectAll()
    End Sub

    Private Sub txtCoBranchDivision_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoBranchDivision.GotFocus
        txtCoBranchDivision.SelectAll()
    End Sub

    Private Sub txtCoBranchLocation_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoBranchLocation.GotFocus
        txtCoBranchLocation.SelectAll()
    End Sub

    Private Sub txtCoBranchPersonResponsible_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoBranchPersonResponsible.GotFocus
        txtCoBranchPersonResponsible.SelectAll()
    End Sub

    Private Sub txtLastName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLastName.GotFocus
        txtLastName.SelectAll()
    End Sub

    Private Sub txtMiddleName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMiddleName.GotFocus
        txtMiddleName.SelectAll()
    End Sub

    Private Sub txtFirstName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirstName.GotFocus
        txtFirstName.SelectAll()
    End Sub

    Private Sub txtBussLastName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBussLastName.GotFocus
        txtBussLastName.SelectAll()
    End Sub

    Private Sub txtBussFirstName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBussFirstName.GotFocus
        txtBussFirstName.SelectAll()
    End Sub

    Private Sub txtBussMiddleName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBussMiddleName.GotFocus
        txtBussMiddleName.SelectAll()
    End Sub

    Private Sub txtBussLocation_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBussLocation.GotFocus
        txtBussLocation.SelectAll()
    End Sub

    Private Sub txtFirmName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirmName.GotFocus
        txtFirmName.SelectAll()
    End Sub

    Private Sub txtFirmBranchName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirmBranchName.GotFocus
        txtFirmBranchName.SelectAll()
    End Sub

    Private Sub txtFirmBranchLocation_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirmBranchLocation.GotFocus
        txtFirmBranchLocation.SelectAll()
    End Sub

    Private Sub txtFlat_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlat.GotFocus
        txtFlat.SelectAll()
    End Sub

    Private Sub txtPremises_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPremises.GotFocus
        txtPremises.SelectAll()
    End Sub

    Private Sub txtRoad_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoad.GotFocus
        txtRoad.SelectAll()
    End Sub

    Private Sub txtArea_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtArea.GotFocus
        txtArea.SelectAll()
    End Sub

    Private Sub txtTown_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTown.GotFocus
        txtTown.SelectAll()
    End Sub

    Private Sub txtState_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtState.GotFocus
        txtState.SelectAll()
    End Sub

    Private Sub txtPINCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPINCode.GotFocus
        txtPINCode.SelectAll()
    End Sub

    Private Sub txtSTDNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTDNo.GotFocus
        txtSTDNo.SelectAll()
    End Sub

    Private Sub txtTelNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelNo.GotFocus
        txtTelNo.SelectAll()
    End Sub

    Private Sub txtEmail_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.GotFocus
        txtEmail.SelectAll()
    End Sub

    Private Sub txtPAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAN.GotFocus
        txtPAN.SelectAll()
    End Sub

    Private Sub txtTAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTAN.GotFocus
        txtTAN.SelectAll()
    End Sub

    Private Sub txtTCN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTCN.GotFocus
        txtTCN.SelectAll()
    End Sub

    Private Sub mskDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDate.GotFocus
        mskDate.SelectAll()
    End Sub

    Private Sub txtVerificationName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVerificationName.GotFocus
        txtVerificationName.SelectAll()
    End Sub

    Private Sub txtVerificationCapacity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVerificationCapacity.GotFocus
        txtVerificationCapacity.SelectAll()
    End Sub

    Private Sub txtVerificationDay_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVerificationDay.GotFocus
        txtVerificationDay.SelectAll()
    End Sub

    ''' <summary>
    ''' Only clears the screen through Resetform. Nothing is written to or deleted from the table.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Call Resetform()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo L1
        ' The button is disabled while SaveForm49B runs and re-enabled on both the normal path and
        ' the error path, so it never stays disabled after a failure.
        btnSave.Enabled = False
        Call SaveForm49B()
        btnSave.Enabled = True
        ' Reached only when SaveForm49B raised no error. Otherwise the L1 message is shown
        ' instead.
        MsgBox("Data Saved Successfully")
L0:
        Exit Sub
L1:
        btnSave.Enabled = True
        MsgBox("Error at frmForm49B : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Builds a fresh report from the current screen values and hands it to the shared preview
    ''' viewer. The order matters: load the .rpt, populate it, then set paper and margins.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1

        Dim myPageMargins As PageMargins

        ' Blocks preview only when blnETDSStandard is False, LicenseType is LIC_VERSION and
        ' LicenseProduct is ETDS_STANDARD; all other combinations continue. And does not
        ' short-circuit, so both conditions are always evaluated.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", vbInformation)
                    Exit Sub
            End Select
        End If
        ' Val reads the leading number of the text, so "12.7mm" gives 12.7 and CShort stores 13.
        ' Empty text stores 0. A value outside the Short range raises an error into L1 before any
        ' report is built.
        If blnMarginChange = True Then
            AddUpdateMargin("Form49B", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
        End If

        ' ReportToView is shared between runs, so the previous document is closed and disposed
        ' before a new one replaces it.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ' The path is built from the application's startup folder. A missing or unreadable file
        ' raises an error into L1, and no preview is shown.
        ReportToView.Load(System.Windows.Forms.Application.StartupPath & "\Reports\Form49B.rpt", OpenReportMethod.OpenReportByDefault)
        ' Populating must follow Load, because SetCrText writes into objects of the loaded report.
        Call Populate49B()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' Margins are re-read from the text boxes, not from the stored Short values, and scaled by
        ' 56.7. A left margin of 10 becomes 567, while 12.7 becomes 720.09, which CInt rounds to
        ' 720 even though 13 was stored.
        myPageMargins.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        myPageMargins.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ' Only the left and top members are set. The local PageMargins structure keeps its default
        ' of zero for right and bottom.
        ReportToView.PrintOptions.ApplyPageMargins(myPageMargins)
        ' The viewer source is assigned before Show, so the preview opens with this document
        ' already populated.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

L0:
        Exit Sub

L1:
        MsgBox("Error at frmForm49B : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Follows the same license, margin, load and populate steps as btnPreview_Click, then shows
    ''' frmPrint instead of the preview viewer. ReportToView is left holding the populated document.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1

        Dim myPageMargins As PageMargins

        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", vbInformation)
                    Exit Sub
            End Select
        End If
        If blnMarginChange = True Then
            AddUpdateMargin("Form49B", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
        End If

        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(System.Windows.Forms.Application.StartupPath & "\Reports\Form49B.rpt", OpenReportMethod.OpenReportByDefault)
        Call Populate49B()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        myPageMargins.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        myPageMargins.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(myPageMargins)
        ' Shown only after paper size and margins are applied to ReportToView.
        frmPrint.Show()

L0:
        Exit Sub

L1:
        MsgBox("Error at frmForm49B : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Deletes the TDS_Form49B row whose ID is in lblID, after a Yes/No confirmation that names the
    ''' combo's current text.
    ''' </summary>
    Private Sub btnDeleteForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteForm.Click
        Dim strSelect As String
        On Error GoTo L1

        ' The only guard is a non-empty lblID; the row chosen is whatever ID the label holds.
        If lblID.Text <> "" Then
            If MsgBox("Do you want to delete Form No. 49B information for " & cboPendingTAN.Text & "?", vbQuestion + vbYesNo, "TaxPro e-TDS - Form No. 49B") = vbYes Then
                ' Str converts the label text to a number and back, so "15" becomes " 15" with a
                ' leading space in the SQL. Non-numeric text raises an error into L1, and nothing
                ' is deleted.
                strSelect = "DELETE FROM TDS_Form49B Where ID = " & Str(lblID.Text) & " "
                Call RunSql(strSelect)
                MsgBox("Deleted Successfully", vbInformation)
                ' Refreshes the combo after the delete. The deleted record's fields stay on screen
                ' until the next reset or selection.
                Call FillCombo()
            End If
        End If
L0:
        Exit Sub

L1:
        MsgBox("Error at frmForm49B : btnDeleteForm_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Each button has a hover/leave pair: hover shows btnImage.Image and leave restores
    ''' btnImage.BackgroundImage, which matches what the load routine assigned.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteForm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteForm.MouseHover
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteForm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteForm.MouseLeave
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnNew_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNew_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Same hover swap as the other buttons, applied to btnPrint.
    ''' </summary>
    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

End Class
