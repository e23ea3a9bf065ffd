' Fills the group and sub-group combo boxes from TDS_AssesseeInfo, and reloads the assessee list
' whenever the group, sub-group or category filter changes. When password security is on,
' non-admin users see only the groups in their permission list. cboGroup starts with three fixed
' entries (All, Filter, Mark for SMS), so only an index above 2 is a real group, and only that
' loads sub-groups. The Enter handlers select the existing text, and Delete clears the selection.
' ClearAssesseeInfo blanks every detail field, status label and the bank grid so a new record
' starts empty.
Imports System.Data
Imports TaxPro.TaxProCOMReporting
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO.Compression
Imports System.Net.Mail
Imports FarPoint.Win.Spread
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' cboGroup gets the three fixed entries before the group names, but cboGroupMain gets only the
    ''' names, so the same group sits three places later in cboGroup than in cboGroupMain.
    ''' </summary>
    Public Sub LoadGroup()
        Dim strQry As String = ""
        Dim strGroupPermission As String = ""


        ' Without security the permission string stays empty and is never consulted, because the
        ' loop below takes its Else branch.
        If blnEnablePasswordSecurity Then
            strGroupPermission = GetGroupPermission()
        End If

        strQry = "Select Distinct Assessee_Group as AGroup From TDS_AssesseeInfo Order by Assessee_Group"

        Dim dtList As DataTable = Connect.GetTable(strQry)
        cboGroup.Items.Clear()
        cboGroup.Items.Add("All")
        cboGroup.Items.Add("Filter")
        cboGroup.Items.Add("Mark for SMS")
        cboGroupMain.Items.Clear()
        Dim intRow As Integer
        For intRow = 0 To dtList.Rows.Count - 1
            ' A non-admin under security gets only groups whose quoted name appears in the
            ' permission string. For example, "'North','South'" admits North but not Nort. An
            ' empty or "All" permission adds no group names in this branch. A null group is tested
            ' as the quoted empty string.
            If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
                If strGroupPermission <> "" And strGroupPermission <> "All" Then
                    If strGroupPermission.Contains("'" & IIf(IsDBNull(dtList.Rows(intRow)("AGroup")), "", dtList.Rows(intRow)("AGroup")).ToString & "'") Then
                        cboGroup.Items.Add(dtList.Rows(intRow)("AGroup").ToString)
                        cboGroupMain.Items.Add(dtList.Rows(intRow)("AGroup").ToString)
                    End If
                End If
            Else
                ' Groups with a null or empty name are skipped here, because a DBNull converts to
                ' an empty string.
                If dtList.Rows(intRow)("AGroup").ToString <> "" Then
                    cboGroup.Items.Add(dtList.Rows(intRow)("AGroup").ToString)
                    cboGroupMain.Items.Add(dtList.Rows(intRow)("AGroup").ToString)
                End If
            End If
        Next

        ' Selecting All raises cboGroup_SelectedIndexChanged, which loads the assessee list.
        ' Callers set blnDonotLoadAssesseeList to refill the lists without that reload.
        If Not blnDonotLoadAssesseeList Then cboGroup.SelectedIndex = 0
        dtList.Dispose()
    End Sub
    ''' <summary>
    ''' Does nothing for the three fixed entries or no selection, leaving the previous sub-group
    ''' lists in place. Callers can therefore invoke it without checking the index.
    ''' </summary>
    Private Sub LoadSubGroup()
        Dim strQry As String
        Dim cmdTemp As New SqlClient.SqlCommand
        If cboGroup.SelectedIndex > 2 Then
            CheckDatabaseConnection()
            ' Doubling single quotes keeps the group name inside the SQL literal. For example,
            ' O'Neil becomes O''Neil.
            strQry = "Select  Distinct SubGroup From TDS_AssesseeInfo " & _
            "Where Assessee_Group = '" & cboGroup.Text.Replace("'", "''") & "' order by SubGroup"

            Dim dtList As DataTable = Connect.GetTable(strQry)
            cboSubGroup.Items.Clear()
            cboSubGroup.Items.Add("All")
            cboSubGroupMain.Items.Clear()
            Dim intRow As Integer
            For intRow = 0 To dtList.Rows.Count - 1
                Dim objRow As DataRow = dtList.Rows(intRow)
                ' Unlike groups, null or empty sub-groups are added as empty entries in both
                ' lists.
                cboSubGroup.Items.Add(objRow("SubGroup").ToString)
                cboSubGroupMain.Items.Add(objRow("SubGroup").ToString)
            Next
            ' Selecting All here raises cboSubGroup_SelectedIndexChanged, which loads the assessee
            ' list again for the chosen group.
            cboSubGroup.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboGroup_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroup.Enter
        cboGroup.SelectAll()
    End Sub

    Private Sub cboGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboGroup.KeyDown
        ' Setting the index to -1 leaves no group selected. The change handler then reloads the
        ' list and skips the sub-group load.
        If e.KeyCode = Keys.Delete Then
            cboGroup.SelectedIndex = -1
        End If
    End Sub
    Public Sub cboGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroup.SelectedIndexChanged
        ' The TAN check box and the list stay disabled while the list reloads, so they cannot be
        ' used until both loads finish.
        chkTAN.Enabled = False
        lstList.Enabled = False

        ' The list is loaded before the sub-groups, so picking a real group reloads it twice: once
        ' here and once when LoadSubGroup selects All.
        LoadAssesseeList()

        If cboGroup.SelectedIndex > 2 Then
            LoadSubGroup()
        End If
        lstList.Enabled = True
        chkTAN.Enabled = True
    End Sub

    Private Sub cboSubGroup_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubGroup.Enter
        cboSubGroup.SelectAll()
    End Sub

    Private Sub cboSubGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSubGroup.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboSubGroup.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboSubGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubGroup.SelectedIndexChanged
        ' Blank text is skipped, such as after Delete sets the index to -1, so no reload happens
        ' then.
        If cboSubGroup.Text <> "" Then LoadAssesseeList()
    End Sub

    Private Sub picSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSearch.Click
        ' Places the search menu 20 pixels below the top of picSearch. The position is given
        ' relative to picSearch itself.
        ContextMenuStrip2.Show(picSearch, New Point(0, 20))
    End Sub

    Private Sub picBG6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBG6.Click

    End Sub

    Private Sub cboCategory_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.Enter
        cboCategory.SelectAll()
    End Sub

    Private Sub cboCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategory.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboCategory.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboCategory_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.TextChanged
        ' TextChanged fires on every keystroke and on clearing, so typing a five-letter category
        ' reloads the list five times.
        LoadAssesseeList()
    End Sub

    Private Sub mskPRDOB_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPRDOB.Enter
        mskPRDOB.SelectAll()
    End Sub

    ''' <summary>
    ''' In add mode the last-name box is moved to a fixed position, and in every case it is set to
    ''' 195 pixels wide. The father-name and Aadhaar fields are shown again.
    ''' </summary>
    Private Sub ClearAssesseeInfo()
        If blnAddNew Then
            txtLName.Location = New Point(472, 65)
        End If
        txtLName.Width = 195

        lblFatherName.Visible = True
        txtFatherName.Visible = True

        lblAadhaar.Visible = True
        txtAadhaarNo.Visible = True


        txtPAN.Text = ""
        txtTAN.Text = ""
        ' Masked boxes are reset to their placeholder pattern of underscores rather than an empty
        ' string.
        mskDOB.Text = "__/__/____"
        ' Combo boxes lose both their selected item and any typed text.
        cboStatus.SelectedIndex = -1
        cboStatus.Text = ""
        cboResStatus.SelectedIndex = -1
        cboResStatus.Text = ""
        txtPrefix.Text = ""
        txtFName.Text = ""
        txtMName.Text = ""
        txtLName.Text = ""
        txtFatherName.Text = ""
        txtOfficeName.Text = ""
        txtGSTIN.Text = ""
        txtBranchName.Text = ""
        cboCategoryMain.SelectedIndex = -1
        cboCategoryMain.Text = ""
        cboState.SelectedIndex = -1
        txtFlat.Text = ""
        txtPremises.Text = ""
        txtRoad.Text = ""
        txtArea.Text = ""
        txtCity.Text = ""
        txtDistrict.Text = ""
        mskPIN.Text = "______"
        txtSTD1.Text = ""
        txtPhone1.Text = ""
        txtSTD2.Text = ""
        txtPhone2.Text = ""
        txtMobile1.Text = ""
        txtMobile2.Text = ""
        txtEmail1.Text = ""
        txtEmail2.Text = ""
        cboGender.SelectedIndex = -1
        cboGender.Text = ""
        cboWard.SelectedIndex = -1
        cboWard.Text = ""
        txtFAXNo.Text = ""
        cboGroupMain.SelectedIndex = -1
        cboGroupMain.Text = ""
        cboSubGroupMain.SelectedIndex = -1
        cboSubGroupMain.Text = ""
        txtAadhaarNo.Text = ""
        txtFileNo.Text = ""
        txtRemark.Text = ""
        txtTANRegNo.Text = ""
        txtITEfilingPassword.Text = ""
        txtNSDLID.Text = ""
        txtNSDLPassword.Text = ""
        txtTRACESID.Text = ""
        txtTRACESPassword.Text = ""
        txtTDSLoginID.Text = ""
        txtTDSPassword.Text = ""
        txtTaxPayerID.Text = ""
        txtTaxPayerPassword.Text = ""
        cboDeductorType.SelectedIndex = -1
        cboDeductorType.Text = ""
        txtPRNAme.Text = ""
        txtPRFatherName.Text = ""
        mskPRDOB.Text = ""
        txtPRPAN.Text = ""
        txtPRDesignation.Text = ""
        txtPRMobileNo.Text = ""
        txtPRFlat.Text = ""
        txtPRPremises.Text = ""
        txtPRRoad.Text = ""
        txtPRArea.Text = ""
        txtPRCity.Text = ""
        txtPRPIN.Text = ""
        cboPRState.SelectedIndex = -1
        txtPRStd.Text = ""
        txtPRPhone.Text = ""
        txtPRAltStd.Text = ""
        txtPRAltPhone.Text = ""
        txtPREmail1.Text = ""
        txtPREmail2.Text = ""
        txtPAOCode.Text = ""
        txtDDOCode.Text = ""
        txtPAORegNo.Text = ""
        txtDDORegNo.Text = ""
        txtAIN.Text = ""
        cboMinistryType.SelectedIndex = -1
        cboMinistryType.Text = ""
        cboMinistryName.SelectedIndex = -1
        cboMinistryName.Text = ""
        txtOtherName.Text = ""
        cboStateName.SelectedIndex = -1
        cboStateName.Text = ""
        txtCITAddress.Text = ""
        txtCITCity.Text = ""
        txtCITPincode.Text = ""
        ' The quarterly labels for forms 24Q, 26Q, 27Q and 27EQ are blanked so they no longer show
        ' values from the previously displayed assessee.
        lbl24Q1.Text = ""
        lbl24Q2.Text = ""
        lbl24Q3.Text = ""
        lbl24Q4.Text = ""
        lbl24Q1R.Text = ""
        lbl24Q2R.Text = ""
        lbl24Q3R.Text = ""
        lbl24Q4R.Text = ""
        lbl26Q1.Text = ""
        lbl26Q2.Text = ""
        lbl26Q3.Text = ""
        lbl26Q4.Text = ""
        lbl26Q1R.Text = ""
        lbl26Q2R.Text = ""
        lbl26Q3R.Text = ""
        lbl26Q4R.Text = ""
        lbl27Q1.Text = ""
        lbl27Q2.Text = ""
        lbl27Q3.Text = ""
        lbl27Q4.Text = ""
        lbl27Q1R.Text = ""
        lbl27Q2R.Text = ""
        lbl27Q3R.Text = ""
        lbl27Q4R.Text = ""
        lbl27EQ1.Text = ""
        lbl27EQ2.Text = ""
        lbl27EQ3.Text = ""
        lbl27EQ4.Text = ""
        lbl27EQ1R.Text = ""
        lbl27EQ2R.Text = ""
        lbl27EQ3R.Text = ""
        lbl27EQ4R.Text = ""
        txtUserID.Text = ""
        txtDSCSerialNo.Text = ""
        txtNameOfAuthoritySignatory.Text = ""
        txtNameOfDSC.Text = ""
        cboNameOfIssuingAuthority.SelectedIndex = -1
        txtDesignation.Text = ""
        txtDesignationOfDSCHolder.Text = ""
        txtContactNo.Text = ""
        txtEmailID.Text = ""
        cboClassOfDSC.SelectedIndex = -1
        cboClassOfDSC.Text = ""
        txtDeductorEfilingOtherFormPassword.Text = ""
        ' Clears every cell of the bank grid, from the first row and column through the sheet's
        ' full row and column counts.
        sprBank_Sheet1.ClearRange(0, 0, sprBank_Sheet1.RowCount, sprBank_Sheet1.ColumnCount, True)
        txtToken.Text = ""
        ' The last date, token and password fields are reset too, so nothing from the previous
        ' assessee's logins carries over.
        mskTAD.Text = "__/__/____"
        txtTokenExp.Text = ""
        txtITDPwd.Text = ""

    End Sub

End Class
