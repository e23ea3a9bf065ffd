' Switches the assessee form's edit controls between a locked view state and an editable state,
' and fills the digital signature certificate (DSC) fields for the assessee picked in lstList. It
' also decides whether that assessee may be deleted under the password security settings, and
' opens the deductee master with the user's module permission applied. LoadDSC and picDelete_Click
' both take the assessee number from the third column (SubItems(2)) of the first selected list
' item, and both return at once when nothing is selected. The remaining handlers swap button
' images on hover, start the Windows calculator and show the about box.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports System
Imports System.Windows.Forms
Imports System.Diagnostics.Process
Imports System.Math
Imports System.Security
Imports AldeTix.TaxPro_TDS
Imports AldeTix.UnzipFiles


Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True locks every listed field and False unlocks it. Text and masked boxes use ReadOnly, so
    ''' their content can still be selected and copied. Combo boxes have no ReadOnly, so they are
    ''' disabled instead. The bank grid uses its sheet's OperationMode.
    ''' </summary>
    Private Sub LockAssesseeInfo(ByVal blnFlag As Boolean)

        txtPAN.ReadOnly = blnFlag
        txtTAN.ReadOnly = blnFlag
        mskDOB.ReadOnly = blnFlag
        mskTAD.ReadOnly = blnFlag

        txtITDPwd.ReadOnly = blnFlag

        cboStatus.Enabled = Not (blnFlag)

        cboResStatus.Enabled = Not (blnFlag)

        txtPrefix.ReadOnly = blnFlag
        txtFName.ReadOnly = blnFlag

        txtMName.ReadOnly = blnFlag

        txtLName.ReadOnly = blnFlag

        txtFatherName.ReadOnly = blnFlag

        txtOfficeName.ReadOnly = blnFlag

        txtBranchName.ReadOnly = blnFlag

        cboCategoryMain.Enabled = Not blnFlag

        txtFlat.ReadOnly = blnFlag

        txtPremises.ReadOnly = blnFlag

        txtRoad.ReadOnly = blnFlag

        txtArea.ReadOnly = blnFlag

        txtCity.ReadOnly = blnFlag

        txtDistrict.ReadOnly = blnFlag

        mskPIN.ReadOnly = blnFlag

        cboState.Enabled = Not blnFlag

        txtSTD1.ReadOnly = blnFlag

        txtPhone1.ReadOnly = blnFlag

        txtSTD2.ReadOnly = blnFlag

        txtPhone2.ReadOnly = blnFlag

        txtMobile1.ReadOnly = blnFlag

        txtMobile2.ReadOnly = blnFlag

        txtEmail1.ReadOnly = blnFlag

        txtEmail2.ReadOnly = blnFlag

        cboGender.Enabled = Not blnFlag

        cboWard.Enabled = Not blnFlag

        cboGroupMain.Enabled = Not blnFlag
        cboSubGroupMain.Enabled = Not blnFlag

        ' DropDownList blocks typing, so a locked combo can only show listed values. In edit mode
        ' DropDown lets the user type a group, subgroup or ward that is not in the list. Only
        ' these three combos change style; the others keep the style set in the designer.
        If blnFlag = True Then
            cboGroupMain.DropDownStyle = ComboBoxStyle.DropDownList
            cboSubGroupMain.DropDownStyle = ComboBoxStyle.DropDownList
            cboWard.DropDownStyle = ComboBoxStyle.DropDownList
        Else
            cboGroupMain.DropDownStyle = ComboBoxStyle.DropDown
            cboSubGroupMain.DropDownStyle = ComboBoxStyle.DropDown
            cboWard.DropDownStyle = ComboBoxStyle.DropDown
        End If

        txtFAXNo.ReadOnly = blnFlag

        txtAadhaarNo.ReadOnly = blnFlag

        txtFileNo.ReadOnly = blnFlag

        txtRemark.ReadOnly = blnFlag

        txtTANRegNo.ReadOnly = blnFlag
        txtITEfilingPassword.ReadOnly = blnFlag
        txtNSDLID.ReadOnly = blnFlag
        txtNSDLPassword.ReadOnly = blnFlag
        txtTRACESID.ReadOnly = blnFlag
        txtTRACESPassword.ReadOnly = blnFlag
        txtTDSLoginID.ReadOnly = blnFlag
        txtTDSPassword.ReadOnly = blnFlag
        txtTaxPayerID.ReadOnly = blnFlag
        txtTaxPayerPassword.ReadOnly = blnFlag
        txtDeductorEfilingOtherFormPassword.ReadOnly = blnFlag


        cboDeductorType.Enabled = Not blnFlag

        txtPRNAme.ReadOnly = blnFlag

        txtPRFatherName.ReadOnly = blnFlag

        mskPRDOB.ReadOnly = blnFlag

        txtPRPAN.ReadOnly = blnFlag

        txtPRDesignation.ReadOnly = blnFlag

        txtPRMobileNo.ReadOnly = blnFlag

        txtPRFlat.ReadOnly = blnFlag

        txtPRPremises.ReadOnly = blnFlag

        txtPRRoad.ReadOnly = blnFlag

        txtPRArea.ReadOnly = blnFlag

        txtPRCity.ReadOnly = blnFlag

        txtPRPIN.ReadOnly = blnFlag

        cboPRState.Enabled = Not blnFlag
        txtPRStd.ReadOnly = blnFlag
        txtPRPhone.ReadOnly = blnFlag
        txtPRAltStd.ReadOnly = blnFlag
        txtPRAltPhone.ReadOnly = blnFlag
        txtPREmail1.ReadOnly = blnFlag
        txtPREmail2.ReadOnly = blnFlag


        txtPAOCode.ReadOnly = blnFlag
        txtDDOCode.ReadOnly = blnFlag
        txtPAORegNo.ReadOnly = blnFlag
        txtDDORegNo.ReadOnly = blnFlag
        txtAIN.ReadOnly = blnFlag
        cboMinistryType.Enabled = Not blnFlag
        cboMinistryName.Enabled = Not blnFlag
        txtOtherName.ReadOnly = blnFlag
        cboStateName.Enabled = Not blnFlag
        txtCITAddress.ReadOnly = blnFlag
        txtCITCity.ReadOnly = blnFlag
        txtCITPincode.ReadOnly = blnFlag

        ' OperationMode.ReadOnly stops cell editing on the bank sheet, and Normal restores it.
        If blnFlag = True Then
            sprBank_Sheet1.OperationMode = OperationMode.ReadOnly
        Else
            sprBank_Sheet1.OperationMode = OperationMode.Normal
        End If

        txtDSCSerialNo.ReadOnly = blnFlag
        txtUserID.ReadOnly = blnFlag
        txtNameOfDSC.ReadOnly = blnFlag
        txtNameOfAuthoritySignatory.ReadOnly = blnFlag
        cboNameOfIssuingAuthority.Enabled = Not blnFlag
        txtDesignation.ReadOnly = blnFlag
        txtDesignationOfDSCHolder.ReadOnly = blnFlag
        txtContactNo.ReadOnly = blnFlag
        txtEmailID.ReadOnly = blnFlag
        cboClassOfDSC.Enabled = Not blnFlag

    End Sub

    ''' <summary>
    ''' Copies the first TDS_DSC row for the selected assessee into the DSC controls. When the query
    ''' returns no row, the controls are left unchanged.
    ''' </summary>
    Private Sub LoadDSC()
        Dim SQLString As String
        Dim lstitem As ListViewItem
        If lstList.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        lstitem = lstList.SelectedItems.Item(0)
        ' Val reads the leading number of the column text, so "125" gives "AssesseeNo =125" and
        ' text with no leading digits gives 0.
        SQLString = "Select * From TDS_DSC Where AssesseeNo =" & Val(lstitem.SubItems(2).Text.ToString)
        ' x is never assigned, so it stays 0 and only the first matching row is read.
        Dim x As Short
        Dim dataTable = GetTable(SQLString)
        If (dataTable.Rows.Count > 0) Then
            ' Each IIf maps a DBNull column to "" before ToString, so a missing value shows as an
            ' empty box.
            txtUserID.Text = IIf(IsDBNull(dataTable.Rows(x)("UserIDForDSC")) = True, "", dataTable.Rows(x)("UserIDForDSC")).ToString
            cboClassOfDSC.Text = IIf(IsDBNull(dataTable.Rows(x)("ClassOfDSC")) = True, "", dataTable.Rows(x)("ClassOfDSC")).ToString
            txtNameOfDSC.Text = IIf(IsDBNull(dataTable.Rows(x)("NameOfDSCHolder")) = True, "", dataTable.Rows(x)("NameOfDSCHolder")).ToString
            txtContactNo.Text = IIf(IsDBNull(dataTable.Rows(x)("ContactNo")) = True, "", dataTable.Rows(x)("ContactNo")).ToString
            txtDesignationOfDSCHolder.Text = IIf(IsDBNull(dataTable.Rows(x)("DesinationOfDSCHolder")) = True, "", dataTable.Rows(x)("DesinationOfDSCHolder")).ToString
            txtEmailID.Text = IIf(IsDBNull(dataTable.Rows(x)("AssesseeEmailID")) = True, "", dataTable.Rows(x)("AssesseeEmailID")).ToString
            txtNameOfAuthoritySignatory.Text = IIf(IsDBNull(dataTable.Rows(x)("NameOfAuthorisedSignatory")) = True, "", dataTable.Rows(x)("NameOfAuthorisedSignatory")).ToString
            txtDSCSerialNo.Text = IIf(IsDBNull(dataTable.Rows(x)("DSCSerialNo")) = True, "", dataTable.Rows(x)("DSCSerialNo")).ToString
            ' The issuing authority is shown only when the combo already holds an item equal to
            ' the stored value. Otherwise SelectedIndex = -1 clears the selection, so no unlisted
            ' name appears in the combo.
            If (cboNameOfIssuingAuthority.Items.Contains(IIf(IsDBNull(dataTable.Rows(x)("NameOfDSCIssuingAuthority")) = True, "", dataTable.Rows(x)("NameOfDSCIssuingAuthority")).ToString())) Then
                cboNameOfIssuingAuthority.Text = IIf(IsDBNull(dataTable.Rows(x)("NameOfDSCIssuingAuthority")) = True, "", dataTable.Rows(x)("NameOfDSCIssuingAuthority")).ToString
            Else
                cboNameOfIssuingAuthority.SelectedIndex = -1
            End If
            ' No DBNull test is needed here because DBNull.Value.ToString returns an empty string,
            ' giving the same result as the IIf lines above.
            txtDesignation.Text = dataTable.Rows(x)("DesignationOfAuthorisedSignatory").ToString

        End If
        ' The table is released once its values have been copied into the controls.
        dataTable.Dispose()
    End Sub

    ''' <summary>
    ''' With security off, the assessee is deleted directly. With security on, the user needs delete
    ''' permission. An empty delete password then deletes without a prompt; otherwise the typed
    ''' password must equal strDeletePassword. Cancelling the InputBox returns "", which never
    ''' matches a non-empty password, so the deletion is cancelled.
    ''' </summary>
    Private Sub picDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDelete.Click, picDeleteMouseOver.Click

        Dim lstitem As ListViewItem
        Dim strPassword As String
        If lstList.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        lstitem = lstList.SelectedItems.Item(0)

        If blnEnablePasswordSecurity = True Then
            If blnDeletePermission = True Then
                If strDeletePassword = "" Then
                    ' Unlike Val in LoadDSC, CLng throws an InvalidCastException if the column
                    ' text is not numeric.
                    DeleteAssessee(CLng(lstitem.SubItems(2).Text.ToString))
                    Exit Sub
                Else
                    strPassword = InputBox("Enter Password for Deletion :", "TaxPro e-TDS - Assessee Deletion")
                    If strPassword = strDeletePassword Then
                        DeleteAssessee(CLng(lstitem.SubItems(2).Text.ToString))
                    Else
                        MsgBox("Password for Assessee Deletion not match. Assessee Deletion Cancel")
                        Exit Sub
                    End If
                End If
            Else
                MsgBox("You don't have permission to delete the Assessee. Contact the Admin User of TaxPro e-TDS")
                Exit Sub
            End If
        Else
            DeleteAssessee(CLng(lstitem.SubItems(2).Text.ToString))
        End If

    End Sub


    ''' <summary>
    ''' The field turns white only when it is enabled, so a locked field keeps its read-only look
    ''' when it gets focus.
    ''' </summary>
    Private Sub cboPRState_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPRState.GotFocus
        If cboPRState.Enabled = True Then
            cboPRState.BackColor = System.Drawing.Color.White
        End If
    End Sub

    ''' <summary>
    ''' This checks ReadOnly rather than Enabled because masked boxes are locked through ReadOnly in
    ''' LockAssesseeInfo.
    ''' </summary>
    Private Sub mskPRDOB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPRDOB.GotFocus
        If mskPRDOB.ReadOnly = False Then
            mskPRDOB.BackColor = System.Drawing.Color.White
        End If
    End Sub

    Private Sub picWinCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picWinCalc.Click, picWinCalcMouseOver.Click
        ' The calculator is started from a fixed system path with normal focus.
        Shell("C:\WINDOWS\system32\calc.exe", AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' btnImage holds both button looks: its Image is the hover picture and its BackgroundImage is
    ''' the normal picture.
    ''' </summary>
    Private Sub btnAdd_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.MouseHover
        btnAdd.BackgroundImage = btnImage.Image

    End Sub

    Private Sub btnAdd_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.MouseLeave
        ' While blnAddNew is True, the hover image stays after the mouse leaves, so the button
        ' marks that add mode is active.
        If blnAddNew = False Then
            btnAdd.BackgroundImage = btnImage.BackgroundImage
        End If
    End Sub


    Private Sub btnCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseHover
        btnCancel.BackgroundImage = btnImage.Image
    End Sub

    Private Sub btnCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseLeave
        btnCancel.BackgroundImage = btnImage.BackgroundImage
    End Sub

    Private Sub btnModify_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModify.MouseHover
        btnModify.BackgroundImage = btnImage.Image
    End Sub

    Private Sub btnModify_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModify.MouseLeave
        ' Same rule as btnAdd, but keyed to blnModify, so Modify stays highlighted during an edit.
        If blnModify = False Then
            btnModify.BackgroundImage = btnImage.BackgroundImage
        End If
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = btnImage.BackgroundImage
    End Sub
    Private Sub btnTDSComputation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTDSComputation.MouseHover
        btnTDSComputation.BackgroundImage = btnImage.Image
    End Sub

    Private Sub btnTDSComputation_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTDSComputation.MouseLeave
        btnTDSComputation.BackgroundImage = btnImage.BackgroundImage
    End Sub
    Private Sub picAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAbout.Click, picAboutMouseOver.Click
        frmAboutBox.ShowDialog()
    End Sub
    ''' <summary>
    ''' The permission check runs only when password security is on and the access level is not
    ''' "Admin"; in every other case the master opens with full access. "No" or an empty permission
    ''' blocks the form. Any value other than "Yes", "No", "" or "Read Only" falls to Case Else and
    ''' also opens with full access.
    ''' </summary>
    Private Sub picMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMaster.Click, picMasterMouseOver.Click

        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim ModulePermission As String = ""
            ModulePermission = TaxPro_TDS.GetModulePermission("Deductee Master")
            Select Case ModulePermission
                Case "Yes"
                    ' Setting MdiParent to this form's parent opens the master as a sibling child
                    ' in the same MDI container. Because the default instance is reused,
                    ' BringToFront raises it if it is already open.
                    frmDeducteeMaster.MdiParent = Me.MdiParent
                    frmDeducteeMaster.Show()
                    frmDeducteeMaster.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Deductee Master. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ' Read Only opens the form first and then disables its export, TRACES login, PAN
                ' verification, preview and save buttons. The deductee sheet is also made
                ' read-only.
                Case "Read Only"
                    frmDeducteeMaster.MdiParent = Me.MdiParent
                    frmDeducteeMaster.Show()
                    frmDeducteeMaster.BringToFront()
                    frmDeducteeMaster.btnExportToExcel.Enabled = False
                    frmDeducteeMaster.btnLoginToTRACES.Enabled = False
                    frmDeducteeMaster.btnPANVerification.Enabled = False
                    frmDeducteeMaster.btnPreview.Enabled = False
                    frmDeducteeMaster.btnSave.Enabled = False
                    frmDeducteeMaster.sprDeducteeMaster_Sheet1.OperationMode = OperationMode.ReadOnly
                    ' From here to the end of the procedure, errors are ignored. A failure while
                    ' clearing the spread's context menu therefore does not stop the read-only
                    ' setup; removing the menu keeps the sheet's right-click actions out of reach.
                    On Error Resume Next
                    CType(frmDeducteeMaster.sprDeducteeMaster, Control).ContextMenu = Nothing
                Case Else
                    frmDeducteeMaster.MdiParent = Me.MdiParent
                    frmDeducteeMaster.Show()
                    frmDeducteeMaster.BringToFront()

            End Select
        Else
            frmDeducteeMaster.MdiParent = Me.MdiParent
            frmDeducteeMaster.Show()
            frmDeducteeMaster.BringToFront()

        End If
    End Sub
End Class
