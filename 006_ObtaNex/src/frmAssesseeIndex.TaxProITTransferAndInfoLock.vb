' Copies the assessee on this form into a separate TaxProIT database, switches the assessee fields
' between locked and editable, loads digital signature (DSC) details, and handles toolbar clicks
' and button hover images. The selected lstList item carries the assessee number in SubItems(2),
' and both LoadDSC and picDelete_Click read it from there. Form-level state such as
' strRegConnectionString, strAssesseeName, blnEnablePasswordSecurity, blnAddNew and blnModify is
' shared with the rest of the form. Most routines use On Error GoTo Line1, where the error is
' logged with LogError and ReportErrors and Resume Line0 then leaves the routine.
Imports FarPoint.Win
Imports RestSharp
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts one AssesseeInfo row into TaxProIT, built from the current control values. It first
    ''' checks through the master database that TaxProIT exists. It then fills an empty table to get
    ''' the schema, adds one row, and lets SqlCommandBuilder produce the INSERT.
    ''' </summary>
    Private Sub AddAssesseeToTaxProIT(lnANO As Integer)
        On Error GoTo Line1

        Dim strTaxProITDBConnectionString As String
        ' The connection string is derived by text substitution, so it only points elsewhere if
        ' the registered string contains "TaxProTDS". For example, "Initial Catalog=TaxProTDS"
        ' becomes "Initial Catalog=TaxProIT"; without that text the string is unchanged.
        strTaxProITDBConnectionString = strRegConnectionString.Replace("TaxProTDS", "TaxProIT")

        Dim strMasterConnectionString As String
        ' Connecting to master lets the existence check run even when TaxProIT is absent, where
        ' opening TaxProIT directly would fail.
        strMasterConnectionString = strRegConnectionString.Replace("TaxProTDS", "master")
        Dim SQLServerConnection As New SqlConnection(strMasterConnectionString)
        SQLServerConnection.Open()
        Dim CMD As New SqlCommand
        Dim strQuery As String
        strQuery = "select * from sys.databases where name='TaxProIT'"
        CMD = New SqlCommand(strQuery, SQLServerConnection)
        Dim sqlRDR As SqlDataReader = CMD.ExecuteReader()

        ' No TaxProIT database means nothing is copied and no message is shown; the connection is
        ' released before returning.
        If Not sqlRDR.HasRows Then
            sqlRDR.Close()
            SQLServerConnection.Close()
            CMD = Nothing
            SQLServerConnection.Dispose()
            Exit Sub
        End If

        sqlRDR.Close()
        SQLServerConnection.Close()
        CMD = Nothing

        Dim TaxProITServerConnection As New SqlConnection(strTaxProITDBConnectionString)
        TaxProITServerConnection.Open()

        Dim da As New SqlDataAdapter
        Dim dt As New DataTable
        Dim str As String

        ' AssesseeNo=-1 is expected to match no rows, so Fill loads only the column schema that
        ' NewRow needs.
        str = "Select * From AssesseeInfo Where AssesseeNo=" & -1

        da = New SqlDataAdapter(str, TaxProITServerConnection)
        da.Fill(dt)

        Dim dtNewRow As DataRow
        ' NewRow takes its columns from the filled schema, so every column name assigned below
        ' must exist in AssesseeInfo, or an error jumps to Line1.
        dtNewRow = dt.NewRow

        dtNewRow.Item("Name_Prefix") = txtPrefix.Text
        dtNewRow.Item("FirstName") = txtFName.Text
        dtNewRow.Item("MiddleName") = txtMName.Text
        dtNewRow.Item("LastName") = txtLName.Text
        ' strAssesseeName is a form-level value, not a control, so it holds whatever was set
        ' before this call.
        dtNewRow.Item("AssesseeName") = strAssesseeName
        dtNewRow.Item("FatherName") = txtFatherName.Text
        dtNewRow.Item("PAN") = txtPAN.Text
        dtNewRow.Item("TAN") = txtTAN.Text
        dtNewRow.Item("OfficeName") = txtOfficeName.Text
        ' Masked dates are stored as their raw text, including any literal mask characters.
        dtNewRow.Item("DOB") = mskDOB.Text
        dtNewRow.Item("Sex") = cboGender.Text
        dtNewRow.Item("ResidentialStatus") = cboResStatus.Text
        dtNewRow.Item("PAFlat") = txtFlat.Text
        dtNewRow.Item("PAPremises") = txtPremises.Text
        dtNewRow.Item("PARoad") = txtRoad.Text
        dtNewRow.Item("PAArea") = txtArea.Text
        dtNewRow.Item("PATown") = txtCity.Text
        dtNewRow.Item("PADistrict") = txtDistrict.Text
        dtNewRow.Item("PAState") = cboState.Text
        dtNewRow.Item("PAPin") = mskPIN.Text
        dtNewRow.Item("PASTDCode") = txtSTD1.Text
        dtNewRow.Item("PAPhone") = txtPhone1.Text
        dtNewRow.Item("PAMobileNo") = txtMobile1.Text
        dtNewRow.Item("PAFax") = txtFAXNo.Text
        ' The RA address group and the later trust and representative columns are set to empty
        ' strings rather than left as DBNull.
        dtNewRow.Item("RAFlat") = ""
        dtNewRow.Item("RAPremises") = ""
        dtNewRow.Item("RARoad") = ""
        dtNewRow.Item("RAArea") = ""
        dtNewRow.Item("RATown") = ""
        dtNewRow.Item("RADistrict") = ""
        dtNewRow.Item("RAState") = ""
        dtNewRow.Item("RAPin") = ""
        dtNewRow.Item("RASTDCode") = ""
        dtNewRow.Item("RAPhone") = ""
        dtNewRow.Item("RAMobile") = ""
        dtNewRow.Item("RAFax") = ""
        dtNewRow.Item("eFileMail") = txtEmail1.Text
        dtNewRow.Item("eMail2") = txtEmail2.Text
        dtNewRow.Item("Assessee_Group") = cboGroup.Text
        dtNewRow.Item("eFilePwd") = txtITEfilingPassword.Text
        dtNewRow.Item("File_No") = txtFileNo.Text
        dtNewRow.Item("Ward") = cboWard.Text
        dtNewRow.Item("AuthName") = txtPRNAme.Text
        dtNewRow.Item("AuthFName") = txtPRFatherName.Text
        dtNewRow.Item("AuthPAN") = txtPRPAN.Text
        dtNewRow.Item("AuthDOB") = mskPRDOB.Text
        dtNewRow.Item("AuthMail") = txtPREmail1.Text
        dtNewRow.Item("AuthCap") = txtPRDesignation.Text
        ' STD code and number are joined with a hyphen; if both are blank the stored value is "-".
        dtNewRow.Item("AuthPhone") = txtPRStd.Text & "-" & txtPRPhone.Text
        dtNewRow.Item("status") = cboStatus.Text
        ' EnableStatus and EmpCat are fixed values and are not taken from the form.
        dtNewRow.Item("EnableStatus") = 1
        dtNewRow.Item("EmpCat") = 0
        dtNewRow.Item("TrustReg") = ""
        dtNewRow.Item("RegDate") = ""
        dtNewRow.Item("AssesseeLock") = ""
        dtNewRow.Item("RepName") = ""
        dtNewRow.Item("RepAdd") = ""
        dtNewRow.Item("RepPAN") = ""

        dt.Rows.Add(dtNewRow)

        Dim dbCommandBuilder As New SqlCommandBuilder

        ' The builder must be attached to the adapter before Update so it can derive an INSERT
        ' from the single-table SELECT. Only one added row exists, so one INSERT runs.
        dbCommandBuilder = New SqlCommandBuilder(da)

        da.Update(dt)
        da.Dispose()
        dt.Dispose()
        TaxProITServerConnection.Close()

' Both the success path and the error handler reach here, so the connections are disposed on
' either path. The Nothing checks cover connections that were never created.
Line0:
        If SQLServerConnection IsNot Nothing Then SQLServerConnection.Dispose()
        If TaxProITServerConnection IsNot Nothing Then TaxProITServerConnection.Dispose()
        Exit Sub
Line1:
        ' Unlike LockAssesseeInfo and LoadDSC, this handler also shows the error text to the user
        ' before logging.
        MsgBox("Error at frmAssesseeIndex : AddAssesseeToTaxProIT" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Dim strErrorLogMsg As String = "Error at frmAssesseeIndex : AddAssesseeToTaxProIT"
        LogError(strErrorLogMsg)
        ReportErrors()
        Resume Line0

    End Sub
    ''' <summary>
    ''' Passing True locks the assessee fields and False unlocks them. Text and masked boxes use
    ''' ReadOnly, while combos and the DSC class/authority lists use Enabled = Not blnFlag. A
    ''' control added to the form stays editable unless it is also listed here.
    ''' </summary>
    Private Sub LockAssesseeInfo(ByVal blnFlag As Boolean)
        On Error GoTo Line1

        txtPAN.ReadOnly = blnFlag
        txtTAN.ReadOnly = blnFlag
        mskDOB.ReadOnly = blnFlag

        cboStatus.Enabled = Not blnFlag
        cboResStatus.Enabled = Not blnFlag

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

        ' When locked, these three combos switch to DropDownList so no free text can be typed;
        ' unlocking restores DropDown so users can type new values.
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


        ' The bank grid is locked as a whole through the Spread sheet's operation mode, not cell
        ' by cell.
        If blnFlag = True Then
            Me.sprBank_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Else
            Me.sprBank_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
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

Line0:
        Exit Sub
Line1:
        ' Errors here are only logged; no message box is shown.
        Dim strErrorLogMsg As String = "Error at frmAssesseeIndex : LockAssesseeInfo :"
        LogError(strErrorLogMsg)
        ReportErrors()
        Resume Line0
    End Sub
    ''' <summary>
    ''' Fills the DSC controls from TDS_DSC for the assessee selected in lstList. i is never
    ''' assigned, so it stays 0 and only the first returned row is read.
    ''' </summary>
    Private Sub LoadDSC()

        Dim i As Int16

        On Error GoTo Line1

        If Me.lstList.SelectedItems.Count = 0 Then Exit Sub

        Dim lstitem As ListViewItem
        lstitem = Me.lstList.SelectedItems(0)


        Dim strSQL As String

        ' Val reads leading numeric characters, so "123abc" gives 123 and non-numeric text gives
        ' 0, which makes the query look for AssesseeNo =0.
        strSQL = "Select * From TDS_DSC Where AssesseeNo =" & CLng(Val(lstitem.SubItems(2).Text.ToString)).ToString

        Dim Rs As DataTable

        Rs = GetTable(strSQL)

        ' When no row is found, the DSC controls keep whatever values they already showed.
        If Rs.Rows.Count > 0 Then

            ' IIf evaluates both branches, and a DBNull value is replaced with "" before ToString.
            Me.txtUserID.Text = IIf(IsDBNull(Rs.Rows(i).Item("UserIDForDSC")), "", Rs.Rows(i).Item("UserIDForDSC")).ToString
            Me.cboClassOfDSC.Text = IIf(IsDBNull(Rs.Rows(i).Item("ClassOfDSC")), "", Rs.Rows(i).Item("ClassOfDSC")).ToString
            Me.txtNameOfDSC.Text = IIf(IsDBNull(Rs.Rows(i).Item("NameOfDSCHolder")), "", Rs.Rows(i).Item("NameOfDSCHolder")).ToString
            Me.txtContactNo.Text = IIf(IsDBNull(Rs.Rows(i).Item("ContactNo")), "", Rs.Rows(i).Item("ContactNo")).ToString
            Me.txtDesignationOfDSCHolder.Text = IIf(IsDBNull(Rs.Rows(i).Item("DesinationOfDSCHolder")), "", Rs.Rows(i).Item("DesinationOfDSCHolder")).ToString
            Me.txtEmailID.Text = IIf(IsDBNull(Rs.Rows(i).Item("AssesseeEmailID")), "", Rs.Rows(i).Item("AssesseeEmailID")).ToString
            Me.txtNameOfAuthoritySignatory.Text = IIf(IsDBNull(Rs.Rows(i).Item("NameOfAuthorisedSignatory")), "", Rs.Rows(i).Item("NameOfAuthorisedSignatory")).ToString
            Me.txtDSCSerialNo.Text = IIf(IsDBNull(Rs.Rows(i).Item("DSCSerialNo")), "", Rs.Rows(i).Item("DSCSerialNo")).ToString

            ' The issuing authority is applied only if it is already one of the combo's items.
            ' Otherwise the selection is cleared so an earlier assessee's choice does not remain.
            If Me.cboNameOfIssuingAuthority.Items.Contains(IIf(IsDBNull(Rs.Rows(i).Item("NameOfDSCIssuingAuthority")), "", Rs.Rows(i).Item("NameOfDSCIssuingAuthority")).ToString) Then
                Me.cboNameOfIssuingAuthority.Text = IIf(IsDBNull(Rs.Rows(i).Item("NameOfDSCIssuingAuthority")), "", Rs.Rows(i).Item("NameOfDSCIssuingAuthority")).ToString
            Else
                Me.cboNameOfIssuingAuthority.SelectedIndex = -1
            End If

            ' No DBNull check is needed here for the text, since DBNull.Value.ToString returns an
            ' empty string.
            Me.txtDesignation.Text = Rs.Rows(i).Item("DesignationOfAuthorisedSignatory").ToString

        End If

        Rs.Dispose()

Line0:
        Exit Sub
Line1:
        Dim strErrorLogMsg As String = "Error at frmAssesseeIndex : LoadDSC :"
        LogError(strErrorLogMsg)
        ReportErrors()
        Resume Line0
    End Sub
    ''' <summary>
    ''' Deletes the selected assessee via DeleteAssessee, passing the SubItems(2) text. With
    ''' password security off, deletion proceeds directly. With security on, the user needs delete
    ''' permission, and a non-empty strDeletePassword must also be typed in.
    ''' </summary>
    Private Sub picDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDelete.Click, picDeleteMouseOver.Click

        On Error GoTo Line1

        If Me.lstList.SelectedItems.Count = 0 Then Exit Sub

        Dim lstitem As ListViewItem
        lstitem = Me.lstList.SelectedItems(0)

        Dim strPwd As String
        If blnEnablePasswordSecurity = True Then
            If blnDeletePermission = True Then
                If strDeletePassword = "" Then
                    DeleteAssessee(lstitem.SubItems(2).Text.ToString)
                Else
                    ' InputBox returns "" when cancelled, and strDeletePassword is non-empty on
                    ' this path, so cancelling falls into the mismatch message.
                    strPwd = InputBox("Enter Password for Deletion :", "TaxPro e-TDS - Assessee Deletion")
                    If strPwd = strDeletePassword Then
                        DeleteAssessee(lstitem.SubItems(2).Text.ToString)
                    Else
                        MsgBox("Password for Assessee Deletion not match. Assessee Deletion Cancel")
                    End If
                End If
            Else
                MsgBox("You don't have permission to delete the Assessee. Contact the Admin User of TaxPro e-TDS")
                Exit Sub
            End If
        Else
            DeleteAssessee(lstitem.SubItems(2).Text.ToString)
        End If

Line0:
        Exit Sub
Line1:
        Dim strErrorLogMsg As String = "Error at frmAssesseeIndex : picDelete_Click "
        LogError(strErrorLogMsg)
        ReportErrors()
        Resume Line0
    End Sub
    ''' <summary>
    ''' The background turns white only while the control is editable, so locked fields keep their
    ''' locked look.
    ''' </summary>
    Private Sub cboPRState_GotFocus(sender As Object, e As EventArgs) Handles cboPRState.GotFocus
        If cboPRState.Enabled = True Then cboPRState.BackColor = Color.White
    End Sub
    Private Sub mskPRDOB_GotFocus(sender As Object, e As EventArgs) Handles mskPRDOB.GotFocus
        If mskPRDOB.ReadOnly = False Then mskPRDOB.BackColor = Color.White
    End Sub
    Private Sub picWinCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picWinCalc.Click, picWinCalcMouseOver.Click
        ' The calculator is started from a fixed system path.
        Shell("C:\WINDOWS\system32\calc.exe", AppWinStyle.NormalFocus)
    End Sub
    ''' <summary>
    ''' btnImage is only a holder for images: its Image is the hover look and its BackgroundImage is
    ''' the normal look.
    ''' </summary>
    Private Sub btnAdd_MouseHover(sender As Object, e As EventArgs) Handles btnAdd.MouseHover
        btnAdd.BackgroundImage = btnImage.Image
    End Sub
    Private Sub btnAdd_MouseLeave(sender As Object, e As EventArgs) Handles btnAdd.MouseLeave
        ' While adding a new record, the Add button keeps its highlighted image after the mouse
        ' leaves, marking the active mode.
        If blnAddNew = False Then
            btnAdd.BackgroundImage = btnImage.BackgroundImage
        End If
    End Sub
    Private Sub btnCancel_MouseHover(sender As Object, e As EventArgs) Handles btnCancel.MouseHover
        btnCancel.BackgroundImage = btnImage.Image
    End Sub
    Private Sub btnCancel_MouseLeave(sender As Object, e As EventArgs) Handles btnCancel.MouseLeave
        btnCancel.BackgroundImage = btnImage.BackgroundImage
    End Sub
    Private Sub btnModify_MouseHover(sender As Object, e As EventArgs) Handles btnModify.MouseHover
        btnModify.BackgroundImage = btnImage.Image
    End Sub
    Private Sub btnModify_MouseLeave(sender As Object, e As EventArgs) Handles btnModify.MouseLeave
        ' While modifying, the Modify button keeps its highlight in the same way.
        If blnModify = False Then
            btnModify.BackgroundImage = btnImage.BackgroundImage
        End If
    End Sub
    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = btnImage.Image
    End Sub
    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = btnImage.BackgroundImage
    End Sub
    Private Sub btnTDSComputation_MouseHover(sender As Object, e As EventArgs) Handles btnTDSComputation.MouseHover
        btnTDSComputation.BackgroundImage = btnImage.Image
    End Sub
    Private Sub btnTDSComputation_MouseLeave(sender As Object, e As EventArgs) Handles btnTDSComputation.MouseLeave
        btnTDSComputation.BackgroundImage = btnImage.BackgroundImage
    End Sub
    Private Sub picAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAbout.Click, picAboutMouseOver.Click
        frmAboutBox.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens the Deductee Master as a child of this form's MDI parent. Admin users, or any user
    ''' when password security is off, open it without checks. Otherwise GetModulePermission
    ''' decides: "No" or "" refuses, "Read Only" opens it restricted, and "Yes" or any other value
    ''' opens it fully.
    ''' </summary>
    Private Sub picMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMaster.Click, picMasterMouseOver.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Deductee Master")
            If strModulePermission = "Yes" Then
                frmDeducteeMaster.MdiParent = Me.MdiParent
                frmDeducteeMaster.Show()
                frmDeducteeMaster.BringToFront()
            ElseIf strModulePermission = "No" OrElse strModulePermission = "" Then
                MsgBox("You don't have permission for Deductee Master. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                frmDeducteeMaster.MdiParent = Me.MdiParent
                frmDeducteeMaster.Show()
                frmDeducteeMaster.BringToFront()
                ' Read-only access disables the export, TRACES login, PAN verification, preview
                ' and save buttons, and makes the grid read-only.
                frmDeducteeMaster.btnExportToExcel.Enabled = False
                frmDeducteeMaster.btnLoginToTRACES.Enabled = False
                frmDeducteeMaster.btnPANVerification.Enabled = False
                frmDeducteeMaster.btnPreview.Enabled = False
                frmDeducteeMaster.btnSave.Enabled = False
                frmDeducteeMaster.sprDeducteeMaster_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                ' Any error from removing the grid's context menu is ignored, and the method then
                ' ends.
                On Error Resume Next
                frmDeducteeMaster.sprDeducteeMaster.ContextMenu = Nothing

            Else
                frmDeducteeMaster.MdiParent = Me.MdiParent
                frmDeducteeMaster.Show()
                frmDeducteeMaster.BringToFront()
            End If
        Else
            frmDeducteeMaster.MdiParent = Me.MdiParent
            frmDeducteeMaster.Show()
            frmDeducteeMaster.BringToFront()

        End If
    End Sub

End Class
