' Fills the group and sub-group combo boxes from the distinct values stored in TDS_AssesseeInfo,
' and blanks every assessee detail field. When password security is on and the user is not Admin,
' groups are limited to those named in the user's permission string. cboGroup always begins with
' three fixed entries ("All", "Filter", "Mark for SMS"), so index 3 and above means a real group.
' Selecting an entry reloads the assessee list and, for a real group, the sub-groups. Each
' sub-group load sets its own selection, which reloads the list a second time.
Imports visualBasic = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Web
Imports System.Math
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports HtmlAgilityPack

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds cboGroup, with its fixed entries, and cboGroupMain, with stored groups only. It
    ''' then selects index 0. Because the clear left the index at -1, this raises
    ''' cboGroup_SelectedIndexChanged, which loads the assessee list.
    ''' </summary>
    Sub LoadGroup()

        On Error GoTo L1

        Dim FilterGroup As String = ""
        Dim strSQL As String = ""
        Dim d As System.Data.DataTable

        Dim dr As DataRow

        ' The permission string is only fetched when security is on. Without security it stays
        ' empty and is never consulted below.
        If GalreRen_TDS.blnEnablePasswordSecurity = True Then
            FilterGroup = GetGroupPermission()
        End If

        strSQL = "Select Distinct Assessee_Group as AGroup From TDS_AssesseeInfo Order by Assessee_Group"
        d = Connect.GetTable(strSQL)

        cboGroup.Items.Clear()

        ' These occupy indexes 0 to 2, which is why the group checks elsewhere use SelectedIndex >
        ' 2.
        cboGroup.Items.Add("All")
        cboGroup.Items.Add("Filter")
        cboGroup.Items.Add("Mark for SMS")

        cboGroupMain.Items.Clear()

        Dim i As Integer

        For i = 0 To d.Rows.Count - 1
            dr = d.Rows(i)
            ' Restricted branch. A group is listed only if it appears in the permission string
            ' wrapped in single quotes. A permission string that is empty or exactly "All" adds no
            ' groups here, leaving only the three fixed entries.
            If GalreRen_TDS.blnEnablePasswordSecurity = True And GalreRen_TDS.strAccessLevel <> "Admin" Then

                If FilterGroup <> "" And FilterGroup <> "All" Then
                    ' The quotes force a whole-name match. For example, with "'Sales','North'",
                    ' the group Sales matches "'Sales'", but a group named Sale does not match
                    ' inside it. A null group is tested as "''".
                    If FilterGroup.Contains("'" & IIf(IsDBNull(dr("AGroup")), "", dr("AGroup")).ToString & "'") = True Then
                        cboGroup.Items.Add(dr("AGroup").ToString)
                        cboGroupMain.Items.Add(dr("AGroup").ToString)
                    End If
                End If

            Else
                ' In the unrestricted branch, blank and null group names are skipped.
                If dr("AGroup").ToString <> "" Then
                    cboGroup.Items.Add(dr("AGroup").ToString)
                    cboGroupMain.Items.Add(dr("AGroup").ToString)
                End If
            End If
        Next i

        ' When this flag is set, the list is filled but nothing is selected, so no assessee list
        ' load is triggered from here.
        If blnDonotLoadAssesseeList = False Then
            cboGroup.SelectedIndex = 0
        End If

        d.Dispose()
L0:     Exit Sub
' Any runtime error shows the message and resumes at L0, so the sub exits without rethrowing. In
' that case the table is not disposed.
L1:     MsgBox("Error at frmAssesseeIndex : LoadGroup" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Loads the sub-groups of the selected real group into cboSubGroup, headed by "All", and into
    ''' cboSubGroupMain without that header. Nothing is changed when a fixed entry or no group is
    ''' selected.
    ''' </summary>
    Private Sub LoadSubGroup()

        On Error GoTo L1

        Dim I As Integer
        Dim strSQL As String
        Dim d As System.Data.DataTable
        Dim dr As DataRow
        Dim cm As New System.Data.SqlClient.SqlCommand

        If cboGroup.SelectedIndex > 2 Then
            CheckDatabaseConnection()

            ' Single quotes in the group name are doubled to keep the SQL literal intact. For
            ' example, O'Neil becomes O''Neil.
            strSQL = "Select  Distinct SubGroup From TDS_AssesseeInfo Where Assessee_Group = '" & Replace(cboGroup.Text, "'", "''") & "' order by SubGroup"
            d = Connect.GetTable(strSQL)

            cboSubGroup.Items.Clear()
            cboSubGroup.Items.Add("All")

            cboSubGroupMain.Items.Clear()

            For I = 0 To d.Rows.Count - 1
                dr = d.Rows(I)
                ' A null SubGroup converts to an empty string, so it appears as a blank item.
                cboSubGroup.Items.Add(dr.Item("SubGroup").ToString)
                cboSubGroupMain.Items.Add(dr.Item("SubGroup").ToString)
            Next I
            ' Selecting "All" raises cboSubGroup_SelectedIndexChanged, whose text is not empty, so
            ' the assessee list is reloaded again.
            cboSubGroup.SelectedIndex = 0
        End If
L0:     Exit Sub

L1:     MsgBox("Error at frmAssesseeIndex : LoadSubGroup" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    Private Sub cboGroup_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroup.Enter
        cboGroup.SelectAll()
    End Sub
    ''' <summary>
    ''' Delete clears the selection. The resulting SelectedIndexChanged still reloads the assessee
    ''' list, while index -1 skips the sub-group load.
    ''' </summary>
    Private Sub cboGroup_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboGroup.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboGroup.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' The list and the TAN checkbox are disabled while the assessee list and sub-groups reload,
    ''' then re-enabled. There is no error handler here, so an error raised in between would skip
    ''' the re-enable.
    ''' </summary>
    Public Sub cboGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroup.SelectedIndexChanged
        chkTAN.Enabled = False
        lstList.Enabled = False

        LoadAssesseeList()

        ' Only real groups (index 3 and up) have sub-groups. For "All", "Filter" and "Mark for
        ' SMS", the previous sub-group items are left in place.
        If cboGroup.SelectedIndex > 2 Then
            LoadSubGroup()
        End If

        lstList.Enabled = True
        chkTAN.Enabled = True
    End Sub

    Private Sub cboSubGroup_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubGroup.Enter
        cboSubGroup.SelectAll()
    End Sub
    Private Sub cboSubGroup_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboSubGroup.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboSubGroup.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboSubGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubGroup.SelectedIndexChanged
        ' An empty text, as after Delete clears the selection, skips the reload.
        If Not cboSubGroup.Text = "" Then
            LoadAssesseeList()
        End If
    End Sub

    Private Sub picSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSearch.Click
        ' The menu opens 20 pixels below the top of the search icon, placed relative to the icon
        ' itself.
        ContextMenuStrip2.Show(picSearch, New Point(0, 20))

    End Sub


    Private Sub picBG6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBG6.Click

    End Sub

    Private Sub cboCategory_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.Enter
        cboCategory.SelectAll()
    End Sub
    Private Sub cboCategory_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboCategory.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboCategory.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Fires on every text change, including each typed character, so the assessee list is reloaded
    ''' once per keystroke.
    ''' </summary>
    Private Sub cboCategory_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.TextChanged

        On Error GoTo L1

        LoadAssesseeList()

L0:     Exit Sub

L1:     MsgBox("Error at frmAssesseeIndex : cboCategory_TextChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    Private Sub mskPRDOB_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPRDOB.Enter
        mskPRDOB.SelectAll()
    End Sub

    ''' <summary>
    ''' Returns the detail form to a blank state: identity, address, contact, login,
    ''' responsible-person, government, return-status labels, signing certificate, and the bank
    ''' grid. Errors are reported and the sub exits, so fields after the failing line stay as they
    ''' were.
    ''' </summary>
    Private Sub ClearAssesseeInfo()

        On Error GoTo L1

        ' The last-name box is moved only in add-new mode, but its width is reset in every case.
        If blnAddNew = True Then
            txtLName.Location = New Point(472, 65)
        End If
        txtLName.Width = 195
        lblFatherName.Visible = True
        txtFatherName.Visible = True

        lblAadhaar.Visible = True
        txtAadhaarNo.Visible = True

        txtPAN.Text = ""
        txtTAN.Text = ""
        ' Masked boxes are given their prompt pattern rather than an empty string, matching a date
        ' mask of __/__/____. The PIN box below gets six underscores in the same way.
        mskDOB.Text = "__/__/____"
        ' For editable combos, clearing SelectedIndex may leave typed text behind, so Text is
        ' blanked as well.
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
        txtTracesTANID.Text = ""
        txtTRACESPassword.Text = ""
        txtTDSLoginID.Text = ""
        txtTDSPassword.Text = ""

        txtTaxPayerID.Text = ""
        txtTaxPayerPassword.Text = ""

        cboDeductorType.SelectedIndex = -1
        cboDeductorType.Text = ""

        txtPRNAme.Text = ""
        txtPRFatherName.Text = ""
        ' Unlike mskDOB, this masked date box is set to an empty string rather than a prompt
        ' pattern.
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

        ' The quarter labels for the 24, 26, 27 and 27E series, with their R counterparts, are
        ' cleared so no earlier assessee's values remain.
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

        ' Clears every row and column of the bank sheet from cell 0,0. The final True limits the
        ' clearing to data, leaving cell formatting in place.
        sprBank_Sheet1.ClearRange(0, 0, sprBank_Sheet1.RowCount, sprBank_Sheet1.ColumnCount, True)
L0:     Exit Sub
L1:     MsgBox("Error at frmAssesseeIndex : ClearAssesseeInfo" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub


End Class
