' Partial class of the assessee index form that handles search-field menus, list selection, theme
' picking and opening the quarterly Form 24Q and import screens. Search menu items record the
' chosen field in strSearchOn and rerun the group filter. Selecting an assessee row stores its
' number in lnAssesseeNo, which the loader routines then use to fill the address, DSC, bank,
' return-file and status panels. Later screens read that same lnAssesseeNo when they open. Form
' 24Q, Import Assessee and bulk deletion check a permission level first, but only when password
' security is enabled.
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Private Sub btnAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddress.Click
        grpAddress.BringToFront()
    End Sub

    Private Sub btnContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContact.Click
        grpContacts.BringToFront()
    End Sub

    Private Sub PANToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PANToolStripMenuItem.Click
        ' Each search menu item sets the field name and then reruns the filter only when search
        ' text is present; with an empty box, only the field choice is stored.
        strSearchOn = "PAN"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            ' Calling the handler directly reruns the filter even when the index is already 1.
            ' Assigning an unchanged SelectedIndex raises no change event.
            Me.cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub TANToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TANToolStripMenuItem.Click
        strSearchOn = "TAN"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            Me.cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        strSearchOn = "Name"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            Me.cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub OfficeNameToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OfficeNameToolStripMenuItem.Click
        strSearchOn = "Office Name"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            Me.cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub AddressToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddressToolStripMenuItem.Click
        strSearchOn = "Address"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            Me.cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub CityToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CityToolStripMenuItem.Click
        strSearchOn = "City"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            Me.cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub FileNoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileNoToolStripMenuItem.Click
        strSearchOn = "File No"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            Me.cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub MobileNoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MobileNoToolStripMenuItem.Click
        strSearchOn = "Mobile No"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            Me.cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub AadhaarNoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AadhaarNoToolStripMenuItem.Click
        strSearchOn = "Aadhaar No"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            Me.cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub EmailToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailToolStripMenuItem.Click
        strSearchOn = "Email"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            Me.cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Each tick swaps the caption between its text and an empty string, so the save button blinks
    ''' at the timer's interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If btnSave.Text = "" Then
            btnSave.Text = "Save Assessee Info"
        Else
            btnSave.Text = ""
        End If
    End Sub

    Private Sub lstList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstList.Click
        ' The panels are cleared and reloaded before the selection check, so a click on empty
        ' space still runs the loaders.
        ClearAssesseeInfo()
        LoadAssesseeInfo()
        LoadDSC()
        LoadBankInfo()
        If lstList.SelectedItems.Count = 0 Then Exit Sub
        Dim itemX As ListViewItem
        itemX = lstList.SelectedItems(0)
        ' The assessee number is read from the third column; Val keeps only the leading digits, so
        ' "105" gives 105 and an empty cell gives 0.
        lnAssesseeNo = Val(itemX.SubItems(2).Text.ToString())
        LoadDataStatusOfAssessee()
    End Sub

    Private Sub lstList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstList.SelectedIndexChanged
        ' Any runtime error in the loaders jumps to L1, shows the message, then resumes at L0 and
        ' leaves the handler.
        On Error GoTo L1
        Dim lnAssessee_No As Long

        ' This event also fires when an item is deselected; with nothing selected it returns and
        ' keeps the current assessee.
        If lstList.SelectedItems.Count = 0 Then Exit Sub
        Dim itemX As ListViewItem
        itemX = lstList.SelectedItems(0)
        lnAssessee_No = Val(itemX.SubItems(2).Text)
        ' Returns when the row's assessee is already loaded, so a repeat event for the same row
        ' does no reload. For example, lnAssesseeNo = 105 and a row reading "105" returns at once.
        If lnAssessee_No = lnAssesseeNo Then Exit Sub
        ' The shared number is updated before the loaders run, so each of them sees the newly
        ' selected assessee.
        lnAssesseeNo = lnAssessee_No
        ClearAssesseeInfo()
        LoadAssesseeInfo()
        LoadDSC()
        LoadBankInfo()
        LoadReturnFileDetails()
        LoadDataStatusOfAssessee()
L0:
        Exit Sub

L1:
        MsgBox("Error at frmAssesseeIndex : lstList_SelectedIndexChanged" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub picBG6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBG6.DoubleClick
        Call RemoveTheme()
        ' The picture's Tag holds the theme index; Val turns a missing or non-numeric tag into 0.
        Call UpdateThemeIndex(Val(picBG6.Tag))
        btnImage.BackgroundImage = Nothing
        grpThemes.Visible = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' The four quarter labels open the original return for Q1 to Q4, and the R labels open the
    ''' revised return for the same quarter.
    ''' </summary>
    Private Sub lbl24Q1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl24Q1.Click
        Call EnableSalaryTDSForm24Q("Q1", "Original")
    End Sub

    Private Sub lbl24Q2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl24Q2.Click
        Call EnableSalaryTDSForm24Q("Q2", "Original")
    End Sub

    Private Sub lbl24Q3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl24Q3.Click
        Call EnableSalaryTDSForm24Q("Q3", "Original")
    End Sub

    Private Sub lbl24Q4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl24Q4.Click
        Call EnableSalaryTDSForm24Q("Q4", "Original")
    End Sub

    Private Sub lbl24Q1R_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl24Q1R.Click
        Call EnableSalaryTDSForm24Q("Q1", "Revised")
    End Sub

    ''' <summary>
    ''' Opens the shared default instance of the Form 24Q screen for the current assessee, preset to
    ''' the given quarter and return type. The user's module permission decides whether it opens, is
    ''' refused, or opens read-only.
    ''' </summary>
    Sub EnableSalaryTDSForm24Q(ByVal StrQuater As String, ByVal strReturnFormType As String)
        ' This is a text comparison, so it works on the fixed "YYYY-YYYY" layout. "2027-2028"
        ' passes, while "2025-2026" or an empty box shows the message instead.
        If Me.cboFY.Text >= "2026-2027" Then
            ' Permissions are checked only for non-Admin users with security enabled; everyone
            ' else gets the full screen.
            If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
                Dim StrPermission As String = ""
                StrPermission = GetModulePermission("24Q")
                Select Case StrPermission
                    Case "Yes"
                        With frmForm138_24Q
                            ' The flag is held True while quarter and return type are set, then
                            ' lowered before LoadFormData is called. The data therefore loads
                            ' once, after both values are in place.
                            .blnDirectLoad = True
                            .MdiParent = Me.MdiParent
                            .lblAssesseeNo.Text = lnAssesseeNo
                            .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            .Show()
                            .blnDirectLoad = True
                            .cboQuarter.Text = StrQuater
                            .cboReturnType.Text = strReturnFormType
                            .blnDirectLoad = False
                            Call .LoadFormData()
                            .BringToFront()
                        End With
                    ' An empty permission string is refused just like "No".
                    Case "No", ""
                        MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                        Exit Sub

                    ' Read-only access opens the same screen, then disables text import and
                    ' challan verification. It also locks the challan sheet and removes its
                    ' context menu.
                    Case "Read Only"
                        With frmForm138_24Q
                            .blnDirectLoad = True
                            .MdiParent = Me.MdiParent
                            .lblAssesseeNo.Text = lnAssesseeNo
                            .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            .Show()
                            .blnDirectLoad = True
                            .cboQuarter.Text = StrQuater
                            .cboReturnType.Text = strReturnFormType
                            .blnDirectLoad = False
                            Call .LoadFormData()
                            .BringToFront()
                            .btnImportTextFile.Enabled = False
                            .btnVerifyChallan.Enabled = False
                            .sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            .sprChallan.ContextMenu = Nothing
                        End With

                    ' Any permission value other than Yes, No, empty or Read Only gets full
                    ' access.
                    Case Else
                        With frmForm138_24Q
                            .blnDirectLoad = True
                            .MdiParent = Me.MdiParent
                            .lblAssesseeNo.Text = lnAssesseeNo
                            .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            .Show()
                            .blnDirectLoad = True
                            .cboQuarter.Text = StrQuater
                            .cboReturnType.Text = strReturnFormType
                            .blnDirectLoad = False
                            Call .LoadFormData()
                            .BringToFront()
                        End With
                End Select
            Else
                With frmForm138_24Q
                    .blnDirectLoad = True
                    .MdiParent = Me.MdiParent
                    .lblAssesseeNo.Text = lnAssesseeNo
                    .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    .Show()
                    .blnDirectLoad = True
                    .cboQuarter.Text = StrQuater
                    .cboReturnType.Text = strReturnFormType
                    .blnDirectLoad = False
                    Call .LoadFormData()
                    .BringToFront()
                End With
            End If
        Else
            MessageBox.Show("Kindly select the License Tax Year")
        End If
    End Sub

    Private Sub lbl24Q2R_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl24Q2R.Click
        Call EnableSalaryTDSForm24Q("Q2", "Revised")
    End Sub

    Private Sub lbl24Q3R_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl24Q3R.Click
        Call EnableSalaryTDSForm24Q("Q3", "Revised")
    End Sub

    Private Sub lbl24Q4R_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl24Q4R.Click
        Call EnableSalaryTDSForm24Q("Q4", "Revised")
    End Sub

    Private Sub DeleteAllAssesseeFromTheDatabaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteAllAssesseeFromTheDatabaseToolStripMenuItem.Click
        Dim strPass As String
        ' With security off, all assessees are deleted without any check or prompt.
        If blnEnablePasswordSecurity = True Then
            If blnDeletePermission = True Then
                ' An empty deletion password means a user with delete permission deletes without
                ' being prompted.
                If strDeletePassword = "" Then
                    DeleteAllAssessee()
                Else
                    strPass = InputBox("Enter Password for Deletion :", "GalreRen e-TDS - Assessee Deletion")
                    ' A cancelled input box returns an empty string, which never matches a
                    ' non-empty password, so nothing is deleted.
                    If strPass = strDeletePassword Then
                        DeleteAllAssessee()
                    Else
                        MsgBox("Password for Assessee Deletion not match. Assessee Deletion Cancel")
                    End If
                End If
            Else
                MsgBox("You don't have permission to delete the Assessee. Contact the Admin User of GalreRen e-TDS")
            End If
        Else
            DeleteAllAssessee()
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' The return-file details screen opens only when the year is exactly "2026-2027".
        If cboFY.Text = "2026-2027" Then
            With frmTDSReturnFileDetails
                .lblAssesseeNo.Text = lnAssesseeNo
                .Show()
                .BringToFront()
            End With
        Else
            MessageBox.Show("Please select the License Tax Year.")
        End If
    End Sub

    Private Sub ImportMasterFromOldAccessDatabaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportMasterFromOldAccessDatabaseToolStripMenuItem.Click
        ' Each path creates a new import form, so repeated clicks open separate windows, unlike
        ' the single shared Form 24Q instance.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim StrPermission As String = ""
            StrPermission = GetModulePermission("Import Assessee")
            Select Case StrPermission
                Case "Yes"
                    With New frmImportAssessee
                        .Show()
                        .BringToFront()
                    End With
                Case "No", ""
                    MsgBox("You don't have permission for Import Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub

                ' Read-only users can view the import screen, but its browse and import buttons
                ' are disabled.
                Case "Read Only"
                    With New frmImportAssessee
                        .Show()
                        .BringToFront()
                        .btnBrowse.Enabled = False
                        .btnImportData.Enabled = False
                    End With

                Case Else
                    With New frmImportAssessee
                        .Show()
                        .BringToFront()
                    End With
            End Select
        Else
            With New frmImportAssessee
                .Show()
                .BringToFront()
            End With
        End If
    End Sub

    Private Sub txtPAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAN.TextChanged
    End Sub
End Class
