' Maintains user accounts, named permission levels and each user's allowed assessee groups,
' editing each in a Spread grid and saving it to the TDS_UserLevel, TDS_UserManagement and
' TDS_UserGroup tables through Connect. The level and user saves read the current table, match
' grid rows by the ID kept in column 0 (a blank or zero ID inserts, a known ID updates), hand the
' table back with the same query and then reload the grid so new IDs appear. Group rights use
' delete-then-insert for the user whose name sits in lblUserName, which clicking the column 4
' button in the user grid sets. Load must run the table checks before any query and must fill the
' level list for user column 3 before users are shown.
Imports FarPoint.Win.Spread

Public Class frmUserManagement
    Private blnNewLevel As Boolean

    Private Sub frmUserManagement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo Err_Label
        ' Copies the look of frmAssesseeIndex; the hover handlers below swap each button to
        ' btnImage.Image, and the leave handlers restore this BackgroundImage.
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.MdiParent = MDIParent1
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnCloseGroup.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteLevel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNewLevel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSaveGroup.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSaveLevel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSaveUserDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Each method here uses the error pattern below: any runtime error shows a message and
        ' jumps to Exit_Label, so the rest of that method is skipped rather than the form failing.
        checkUserLevelTable()
        checkUserGroupTable()
        checkUserManagementTable()
        ' Runs before LoadUserManagement so the level dropdown of user column 3 exists when user
        ' rows are written into it.
        AssignUserLevelCombo()
        LoadUserLevelCombo()
        LoadUserManagement()
        ' Hides, not clears, permission rows depending on the global flags: blnETDSStandard hides
        ' ten rows, blnETDSProfessional four. Hidden rows still hold text, so
        ' SaveUserLevelPermission still writes them.
        If blnETDSStandard Then
            sprLevel_Sheet1.Rows(9).Visible = False
            sprLevel_Sheet1.Rows(10).Visible = False
            sprLevel_Sheet1.Rows(12).Visible = False
            sprLevel_Sheet1.Rows(13).Visible = False
            sprLevel_Sheet1.Rows(15).Visible = False
            sprLevel_Sheet1.Rows(16).Visible = False
            sprLevel_Sheet1.Rows(22).Visible = False
            sprLevel_Sheet1.Rows(23).Visible = False
            sprLevel_Sheet1.Rows(24).Visible = False
            sprLevel_Sheet1.Rows(25).Visible = False
        ElseIf blnETDSProfessional Then
            sprLevel_Sheet1.Rows(22).Visible = False
            sprLevel_Sheet1.Rows(23).Visible = False
            sprLevel_Sheet1.Rows(24).Visible = False
            sprLevel_Sheet1.Rows(25).Visible = False
        End If
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : frmUserManagement_Load " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub
    Private Sub LoadUserLevelCombo()
        On Error GoTo Err_Label
        Dim dt As New DataTable
        CheckDatabaseConnection()
        Dim row As Integer
        ' Admin is excluded here and added by hand first, so it is always item 0 even when no
        ' Admin rows exist; Distinct is needed because the table holds one row per module for each
        ' level.
        Dim sqlstr As String = "Select Distinct LevelName From TDS_UserLevel Where LevelName<>'Admin' Order by LevelName"

        dt = Connect.GetTable(sqlstr)
        cboLevel.Items.Clear()
        cboLevel.Items.Add("Admin")
        For row = 0 To dt.Rows.Count - 1
            cboLevel.Items.Add(dt.Rows(row)("LevelName").ToString)
        Next
        ' Setting index 0 raises SelectedIndexChanged only when the index actually changes, so the
        ' explicit load after it makes sure the grid shows Admin's rights in every case.
        cboLevel.SelectedIndex = 0
        LoadUserLevelPermission()
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : LoadUserLevelCombo " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub
    Private Sub SaveUserLevelPermission()
        On Error GoTo Err_Label
        CheckDatabaseConnection()
        checkUserLevelTable()
        Dim sqlstr As String
        Dim Row As Integer
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dRow As DataRow
        Dim lngID As Long

        ' Only this level's rows are fetched, so an ID in column 0 must belong to the selected
        ' level to be found below.
        sqlstr = "Select * From TDS_UserLevel where LevelName= '" & Replace(cboLevel.Text, "'", "''") & "' Order By ID"
        dt = Connect.GetTable(sqlstr)
        ' Column 0 holds the stored ID; Val of a blank cell is 0, so that row becomes an insert. A
        ' row showing 57 instead fetches and edits ID 57; if no such row is in dt, indexing the
        ' empty Select result raises an error and the handler skips the save.
        For Row = 0 To sprLevel_Sheet1.NonEmptyRowCount - 1
            lngID = Val(sprLevel_Sheet1.Cells(Row, 0).Value)
            If lngID = 0 Then
                dRow = dt.NewRow
            Else
                dRow = dt.Select("ID=" & lngID.ToString())(0)
            End If
            ' The level name comes from the combo text, so a level added through btnNewLevel_Click
            ' is first written to the table here.
            dRow("LevelName") = cboLevel.Text
            dRow("ModuleName") = sprLevel_Sheet1.Cells(Row, 1).Text
            dRow("UserPermission") = sprLevel_Sheet1.Cells(Row, 2).Text
            If lngID = 0 Then
                dt.Rows.Add(dRow)
            End If
        Next
        ' Reloading after the update puts the new IDs into column 0, so a second save updates
        ' those rows instead of inserting them again.
        Connect.UpdateDataSet(sqlstr, dt)
        LoadUserLevelPermission()
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : SaveUserLevelPermission " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub
    Private Sub SaveUserGroupPermission()
        On Error GoTo Err_Label
        CheckDatabaseConnection()
        checkUserGroupTable()
        Dim sqlstr As String
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dRow As DataRow
        ' Removing every existing row for this user first means the table ends up holding exactly
        ' the groups ticked now, with no duplicates from earlier saves.
        sqlstr = "Delete From TDS_UserGroup Where UserName='" & Replace(lblUserName.Text, "'", "''") & "'"
        Connect.RunSql(sqlstr)

        ' After the delete this query returns no rows; it serves as an empty table with the right
        ' columns for the inserts and as the query passed to UpdateDataSet.
        sqlstr = "Select * From TDS_UserGroup where UserName= '" & Replace(lblUserName.Text, "'", "''") & "' "
        dt = Connect.GetTable(sqlstr)
        For i = 0 To sprGroup_Sheet1.NonEmptyRowCount - 1
            ' Column 0 is the tick box and column 1 the group name filled by LoadGroup.
            If sprGroup_Sheet1.Cells(i, 0).Value = True Then
                dRow = dt.NewRow
                dRow("UserName") = lblUserName.Text
                dRow("GroupName") = sprGroup_Sheet1.Cells(i, 1).Text
                dt.Rows.Add(dRow)
            End If
        Next
        ' With nothing ticked no insert is sent and the grid is not reloaded; the delete above has
        ' already left the user with no group rows.
        If dt.Rows.Count > 0 Then
            Connect.UpdateDataSet(sqlstr, dt)
            LoadUserGroupPermission()
        End If
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : SaveUserGroupPermission " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub
    Private Sub SaveUserManagement()
        On Error GoTo Err_Label
        CheckDatabaseConnection()
        checkUserGroupTable()
        Dim sqlstr As String
        Dim Row As Integer
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dRow As DataRow
        Dim lngID As Long

        ' The whole table is read because any grid row may point at any user ID.
        sqlstr = "Select * From TDS_UserManagement Order by ID "
        dt = Connect.GetTable(sqlstr)
        For Row = 0 To sprUser_Sheet1.NonEmptyRowCount - 1
            lngID = Val(sprUser_Sheet1.Cells(Row, 0).Value)
            If lngID = 0 Then
                dRow = dt.NewRow
            Else
                dRow = dt.Select("ID=" & lngID.ToString())(0)
            End If
            ' Grid columns map as 1 name, 2 password, 3 level, 5 AssesseeDeletion, 6
            ' DeletionPassword; column 4 is the group button and is not stored.
            dRow("UserName") = sprUser_Sheet1.Cells(Row, 1).Text
            dRow("UserPassword") = sprUser_Sheet1.Cells(Row, 2).Text
            dRow("UserLevel") = sprUser_Sheet1.Cells(Row, 3).Text
            dRow("AssesseeDeletion") = sprUser_Sheet1.Cells(Row, 5).Text
            dRow("DeletionPassword") = sprUser_Sheet1.Cells(Row, 6).Text
            If lngID = 0 Then
                dt.Rows.Add(dRow)
            End If
        Next
        Connect.UpdateDataSet(sqlstr, dt)
        LoadUserManagement()
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : SaveUserManagement " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub
    Private Sub LoadUserManagement()
        On Error GoTo Err_Label
        CheckDatabaseConnection()
        checkUserManagementTable()
        Dim sqlstr As String
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dRow As DataRow

        ' Clears every cell so rows from a previous load do not linger after a user is removed.
        sprUser_Sheet1.ClearRange(0, 0, sprUser_Sheet1.RowCount, sprUser_Sheet1.ColumnCount, True)

        sqlstr = "Select * From TDS_UserManagement  Order By ID"
        dt = Connect.GetTable(sqlstr)
        ' With an empty table a default Admin row is shown with a blank ID; saving it then inserts
        ' it, because Val of the blank ID is 0.
        If dt.Rows.Count > 0 Then
            For i = 0 To dt.Rows.Count - 1
                dRow = dt.Rows(i)
                sprUser_Sheet1.Cells(i, 0).Text = dRow("ID").ToString
                sprUser_Sheet1.Cells(i, 1).Text = dRow("UserName").ToString
                ' The Admin row's name and level cells are locked so it cannot be renamed or moved
                ' to another level from the grid; the delete menu handler also refuses it.
                If sprUser_Sheet1.Cells(i, 1).Text = "Admin" Then
                    sprUser_Sheet1.Cells(i, 1).Locked = True
                Else
                    sprUser_Sheet1.Cells(i, 1).Locked = False
                End If
                sprUser_Sheet1.Cells(i, 2).Text = dRow("UserPassword").ToString
                sprUser_Sheet1.Cells(i, 3).Text = dRow("UserLevel").ToString
                If sprUser_Sheet1.Cells(i, 1).Text = "Admin" Then
                    sprUser_Sheet1.Cells(i, 3).Locked = True
                Else
                    sprUser_Sheet1.Cells(i, 3).Locked = False
                End If
                sprUser_Sheet1.Cells(i, 5).Text = dRow("AssesseeDeletion").ToString
                sprUser_Sheet1.Cells(i, 6).Text = dRow("DeletionPassword").ToString
            Next
        Else
            sprUser_Sheet1.Cells(0, 0).Text = ""
            sprUser_Sheet1.Cells(0, 1).Text = "Admin"
            sprUser_Sheet1.Cells(0, 1).Locked = True
            sprUser_Sheet1.Cells(0, 2).Text = "admin"
            sprUser_Sheet1.Cells(0, 3).Text = "Admin"
            sprUser_Sheet1.Cells(0, 3).Locked = True
            sprUser_Sheet1.Cells(0, 5).Text = "Yes"
            sprUser_Sheet1.Cells(0, 6).Text = ""
        End If
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : LoadUserManagement " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub
    Private Sub LoadUserGroupPermission()
        On Error GoTo Err_Label
        ' No user picked yet, so there is no name to look up rights for.
        If lblUserName.Text = "" Then Exit Sub
        ' Rebuilds the group list with every box unticked, so groups without a stored row stay
        ' unticked below.
        LoadGroup()
        CheckDatabaseConnection()
        checkUserGroupTable()
        Dim sqlstr As String
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dRow As DataRow

        sqlstr = "Select * From TDS_UserGroup where UserName= '" & Replace(lblUserName.Text, "'", "''") & "' Order By ID"
        dt = Connect.GetTable(sqlstr)
        If dt.Rows.Count > 0 Then
            For i = 0 To sprGroup_Sheet1.NonEmptyRowCount - 1
                ' Quotes in the group name are doubled so the DataTable filter expression stays
                ' valid.
                If dt.Select("GroupName='" & Replace(sprGroup_Sheet1.Cells(i, 1).Text, "'", "''") & "'").Length > 0 Then
                    sprGroup_Sheet1.Cells(i, 0).Value = True
                Else
                    sprGroup_Sheet1.Cells(i, 0).Value = False
                End If
            Next
        End If
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : LoadUserGroupPermission " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub
    Private Sub LoadUserLevelPermission()
        On Error GoTo Err_Label
        CheckDatabaseConnection()
        checkUserLevelTable()
        Dim sqlstr As String
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dRow As DataRow

        sqlstr = "Select * From TDS_UserLevel where LevelName= '" & Replace(cboLevel.Text, "'", "''") & "' Order By ID"

        ' Only columns 0 (ID) and 2 (permission) are cleared; column 1 keeps the module names that
        ' rows are matched on and that NonEmptyRowCount relies on.
        sprLevel_Sheet1.ClearRange(0, 0, sprLevel_Sheet1.RowCount, 1, True)
        sprLevel_Sheet1.ClearRange(0, 2, sprLevel_Sheet1.RowCount, 1, True)

        dt = Connect.GetTable(sqlstr)
        If dt.Rows.Count > 0 Then
            For i = 0 To sprLevel_Sheet1.NonEmptyRowCount - 1
                ' Unlocks the permission column in case the Admin defaults below locked it on an
                ' earlier load; btnNewLevel_Click unlocks it separately for a level that has no
                ' rows yet.
                sprLevel_Sheet1.Columns(2).Locked = False
                ' The first stored row whose ModuleName equals the grid's module text supplies
                ' that row's ID and permission; unmatched rows stay blank.
                If dt.Select("ModuleName='" & sprLevel_Sheet1.Cells(i, 1).Text & "'").Length > 0 Then
                    dRow = dt.Select("ModuleName='" & sprLevel_Sheet1.Cells(i, 1).Text & "'")(0)
                    sprLevel_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dRow("ID")), "", dRow("ID"))
                    sprLevel_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dRow("UserPermission")), "", dRow("UserPermission"))
                End If
            Next
        End If

        ' Admin with nothing saved gets Yes on rows 0 to 26 and a locked column. Saving then
        ' inserts those rows with ID 0, and the next load finds rows and unlocks the column.
        If (dt.Rows.Count = 0) And cboLevel.Text = "Admin" Then
            sprLevel_Sheet1.Cells(0, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(1, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(2, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(3, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(4, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(5, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(6, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(7, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(8, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(9, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(10, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(11, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(12, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(13, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(14, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(15, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(16, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(17, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(18, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(19, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(20, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(21, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(22, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(23, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(24, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(25, 2).Text = "Yes"
            sprLevel_Sheet1.Cells(26, 2).Text = "Yes"
            sprLevel_Sheet1.Columns(2).Locked = True
        End If
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : LoadUserLevelPermission " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub


    Private Sub btnSaveLevel_Click(sender As Object, e As EventArgs) Handles btnSaveLevel.Click
        SaveUserLevelPermission()
        ' Refreshes user column 3 so a level saved just now can be chosen for users.
        AssignUserLevelCombo()
    End Sub
    Private Sub LoadGroup()
        On Error GoTo Err_Label
        CheckDatabaseConnection()
        Dim sqlstr As String
        Dim Row As Integer
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dRow As DataRow

        ' The group list comes from the distinct Assessee_Group values in the assessee table, so a
        ' group appears only once some assessee uses it.
        sqlstr = "Select Distinct Assessee_Group as AGroup From TDS_AssesseeInfo Order by Assessee_Group"
        sprGroup_Sheet1.ClearRange(0, 0, sprGroup_Sheet1.RowCount, 2, True)

        dt = Connect.GetTable(sqlstr)
        If dt.Rows.Count > 0 Then
            For I = 0 To dt.Rows.Count - 1
                dRow = dt.Rows(I)
                ' Grows the sheet when the index reaches its last row, keeping one spare row; with
                ' RowCount 10, I = 9 raises it to 11.
                If I >= sprGroup_Sheet1.RowCount - 1 Then
                    sprGroup_Sheet1.RowCount = sprGroup_Sheet1.RowCount + 1
                End If
                sprGroup_Sheet1.Cells(I, 0).Value = False
                sprGroup_Sheet1.Cells(I, 1).Text = IIf(IsDBNull(dRow("AGroup")), "", dRow("AGroup"))
            Next
        End If
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : LoadGroup " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub
    Private Sub btnNewLevel_Click(sender As Object, e As EventArgs) Handles btnNewLevel.Click
        blnNewLevel = True
        Dim strLevelName As String = ""
        ' InputBox returns an empty string on Cancel, so cancelling and leaving the box blank both
        ' end here.
        strLevelName = InputBox("Enter Level Name that you want to give?", "TaxPro e-TDS")
        If strLevelName = "" Then Exit Sub
        ' Contains compares whole strings exactly, so a name differing only in letter case is
        ' treated as new.
        If cboLevel.Items.Contains(strLevelName) Then
            MsgBox("Level Name :" & strLevelName & " already exist")
            Exit Sub
        End If
        blnNewLevel = True
        ' The new level exists only in the combo until saved; selecting it loads no stored rows,
        ' which leaves the permission column blank for entry.
        cboLevel.Items.Add(strLevelName)
        cboLevel.SelectedIndex = cboLevel.Items.Count - 1
        sprLevel_Sheet1.Columns(2).Locked = False
    End Sub

    Private Sub cboLevel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLevel.SelectedIndexChanged
        LoadUserLevelPermission()
    End Sub

    Private Sub btnDeleteLevel_Click(sender As Object, e As EventArgs) Handles btnDeleteLevel.Click
        On Error GoTo Err_Label
        ' Admin and a blank selection are never deleted.
        If cboLevel.Text = "" Or cboLevel.Text = "Admin" Then Exit Sub
        Dim strSQL As String = ""
        If MsgBox("This will delete all the data of selected certificate. Do you want to continue?", MsgBoxStyle.Question + vbYesNo) = vbYes Then
            ' Removes only this level's permission rows; user rows that name the level in
            ' TDS_UserManagement are not changed here.
            strSQL = "Delete From TDS_UserLevel Where LevelName='" & Replace(cboLevel.Text, "'", "''") & "'"
            Connect.RunSql(strSQL)
            MsgBox("Selected User Level Deleted Successfully")
            ' Reloading the combo returns the selection to Admin and refreshes its rights.
            LoadUserLevelCombo()
        End If
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : btnDeleteLevel_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub

    Private Sub chkAllGroup_CheckedChanged(sender As Object, e As EventArgs) Handles chkAllGroup.CheckedChanged
        ' Only shows or hides the group grid; the ticks in it are left as they are.
        If chkAllGroup.Checked = True Then
            sprGroup.Visible = False
        Else
            sprGroup.Visible = True
        End If
    End Sub

    Private Sub btnSaveGroup_Click(sender As Object, e As EventArgs) Handles btnSaveGroup.Click
        SaveUserGroupPermission()
    End Sub

    Private Sub btnCloseGroup_Click(sender As Object, e As EventArgs) Handles btnCloseGroup.Click
        grpGroup.Visible = False
    End Sub

    Private Sub sprUser_Advance(sender As Object, e As AdvanceEventArgs) Handles sprUser.Advance
        ' Moving forward past the last cell adds a row so another user can be typed in.
        If e.AdvanceNext Then
            sprUser_Sheet1.RowCount = sprUser_Sheet1.RowCount + 1
        End If
    End Sub
    Private Sub sprUser_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles sprUser.ButtonClicked
        ' Column 4 is the group button; a row with no user name is ignored because group rights
        ' are stored by user name.
        If e.Column = 4 Then
            If sprUser_Sheet1.Cells(e.Row, 1).Text <> "" Then
                lblUserName.Text = sprUser_Sheet1.Cells(e.Row, 1).Text
                grpGroup.Visible = True
                LoadUserGroupPermission()
            End If
        End If
    End Sub

    Private Sub sprUser_CellClick(sender As Object, e As CellClickEventArgs) Handles sprUser.CellClick

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets user column 3 to a non-editable dropdown of Admin followed by the stored level names in
    ''' alphabetical order.
    ''' </summary>
    Private Sub AssignUserLevelCombo()
        On Error GoTo Err_Label
        Dim strsql As String = "Select Distinct LevelName from TDS_UserLevel Where LevelName<>'Admin' Order by LevelName"
        Dim dt As DataTable
        dt = Connect.GetTable(strsql)

        Dim Cbo As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Cbo.Editable = False
        Cbo.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        Cbo.AutoCompleteMode = AutoCompleteMode.Suggest

        Dim row As Integer = 0
        ' With no stored levels the array has one slot holding Admin and the loop does not run.
        ' Otherwise it has Count + 1 slots: two levels A and B give Admin, A, B.
        If dt.Rows.Count = 0 Then
            Dim strALevelNames(0) As String
            strALevelNames(row) = "Admin"
            For row = 0 To dt.Rows.Count - 1
                strALevelNames(row + 1) = IIf(IsDBNull(dt.Rows(row)("LevelName")), "", dt.Rows(row)("LevelName"))
            Next
            sprUser_Sheet1.Columns(3).CellType = Cbo
            Cbo.Items = strALevelNames
        Else
            Dim strALevelNames(dt.Rows.Count) As String
            strALevelNames(row) = "Admin"
            For row = 0 To dt.Rows.Count - 1
                strALevelNames(row + 1) = IIf(IsDBNull(dt.Rows(row)("LevelName")), "", dt.Rows(row)("LevelName"))
            Next
            sprUser_Sheet1.Columns(3).CellType = Cbo
            Cbo.Items = strALevelNames
        End If

Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("frmUserManagement -AssignUserLevelCombo :" & Err.Description)
        Resume Exit_Label
    End Sub

    Private Sub btnSaveUserDetails_Click(sender As Object, e As EventArgs) Handles btnSaveUserDetails.Click
        SaveUserManagement()
    End Sub
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ' Shows the hover image; the matching MouseLeave handler restores the normal background.
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnCloseGroup_MouseHover(sender As Object, e As EventArgs) Handles btnCloseGroup.MouseHover
        btnCloseGroup.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnCloseGroup_MouseLeave(sender As Object, e As EventArgs) Handles btnCloseGroup.MouseLeave
        btnCloseGroup.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnDeleteLevel_MouseHover(sender As Object, e As EventArgs) Handles btnDeleteLevel.MouseHover
        btnDeleteLevel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnDeleteLevel_MouseLeave(sender As Object, e As EventArgs) Handles btnDeleteLevel.MouseLeave
        btnDeleteLevel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnNewLevel_MouseHover(sender As Object, e As EventArgs) Handles btnNewLevel.MouseHover
        btnNewLevel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnNewLevel_MouseLeave(sender As Object, e As EventArgs) Handles btnNewLevel.MouseLeave
        btnNewLevel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSaveGroup_MouseHover(sender As Object, e As EventArgs) Handles btnSaveGroup.MouseHover
        btnSaveGroup.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSaveGroup_MouseLeave(sender As Object, e As EventArgs) Handles btnSaveGroup.MouseLeave
        btnSaveGroup.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSaveLevel_MouseHover(sender As Object, e As EventArgs) Handles btnSaveLevel.MouseHover
        btnSaveLevel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSaveLevel_MouseLeave(sender As Object, e As EventArgs) Handles btnSaveLevel.MouseLeave
        btnSaveLevel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSaveUserDetails_MouseHover(sender As Object, e As EventArgs) Handles btnSaveUserDetails.MouseHover
        btnSaveUserDetails.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSaveUserDetails_MouseLeave(sender As Object, e As EventArgs) Handles btnSaveUserDetails.MouseLeave
        btnSaveUserDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        On Error GoTo Err_Label
        ' The Admin row is never deleted from this menu.
        If sprUser_Sheet1.Cells(sprUser_Sheet1.ActiveRowIndex, 1).Text = "Admin" Then Exit Sub
        If MsgBox("Do you want to delete the selected user?", MsgBoxStyle.Question + vbYesNo) <> vbYes Then Exit Sub
        ' The ID comes from column 0; for a row not yet saved the blank ID gives ID=0, and the
        ' grid row is still removed below.
        Dim strSql As String = "Delete From TDS_UserManagement where ID=" & Val(sprUser_Sheet1.Cells(sprUser_Sheet1.ActiveRowIndex, 0).Value).ToString
        Connect.RunSql(strSql)
        ShowMessage("Data Deleted Successfully..")
        sprUser_Sheet1.RemoveRows(sprUser_Sheet1.ActiveRowIndex, 1)
Exit_Label:
        Exit Sub
Err_Label:
        MsgBox("Error at frmUserManagement : ToolStripMenuItem1_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub
End Class
