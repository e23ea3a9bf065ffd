' Lets the user choose which assessee field to search on from a menu and rerun the grouped search,
' shows full details for the assessee picked in the list, blinks the save button, and applies a
' theme from a picture. Each search menu handler stores a field label in the shared strSearchOn
' and, only when search text is present, selects the second entry of cboGroup and calls its change
' handler directly to refresh the results. Both list handlers clear and reload the detail panes,
' then read the assessee number from the third column into the shared lnAssesseeNo before loading
' the assessee's data status. Runtime errors in the list handlers are reported in a message box,
' after which the handler exits.
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Private Sub PANToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PANToolStripMenuItem.Click
        strSearchOn = "PAN"
        ' strSearchOn was just set, so only txtSearch decides this; with empty search text only
        ' the label changes and a later search uses it.
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            cboGroup.SelectedIndex = 1
            ' Setting SelectedIndex to the value it already holds raises no SelectedIndexChanged,
            ' so the direct call makes the search rerun even when the second entry was already
            ' selected.
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub TANToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TANToolStripMenuItem.Click
        strSearchOn = "TAN"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        strSearchOn = "Name"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub OfficeNameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OfficeNameToolStripMenuItem.Click
        strSearchOn = "Office Name"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub AddressToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddressToolStripMenuItem.Click
        strSearchOn = "Address"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub CityToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CityToolStripMenuItem.Click
        strSearchOn = "City"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub FileNoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileNoToolStripMenuItem.Click
        strSearchOn = "File No"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub MobileNoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MobileNoToolStripMenuItem.Click
        strSearchOn = "Mobile No"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub AadhaarNoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AadhaarNoToolStripMenuItem.Click
        strSearchOn = "Aadhaar No"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub EmailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmailToolStripMenuItem.Click
        strSearchOn = "Email"
        If txtSearch.Text <> "" And strSearchOn <> "" Then
            cboGroup.SelectedIndex = 1
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick swaps between empty text and the label, so the button blinks at the timer's
        ' interval.
        If btnSave.Text = "" Then
            btnSave.Text = "Save Assessee Info"
        Else
            btnSave.Text = ""
        End If
    End Sub

    Private Sub lstList_Click(sender As Object, e As EventArgs) Handles lstList.Click
        ' Any error jumps to L1, shows the message, then resumes at L0 to leave the handler.
        On Error GoTo L1
        Dim lstItem As ListViewItem

        ClearAssesseeInfo()
        LoadAssesseeInfo()

        LoadDSC()

        LoadBankInfo()

        ' With nothing selected the panes stay cleared and lnAssesseeNo keeps its previous value.
        If lstList.SelectedItems.Count = 0 Then Exit Sub

        lstItem = lstList.SelectedItems(0)
        ' Val reads leading digits, so "1042" gives 1042 and text not starting with a number gives
        ' 0.
        lnAssesseeNo = Val(lstItem.SubItems(2).Text.ToString)

        LoadDataStatusOfAssessee()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmAssesseeIndex : lstList_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub


    ''' <summary>
    ''' Does the same steps as lstList_Click plus LoadReturnFileDetails; ListView raises this event
    ''' on deselection too, which the count check below covers.
    ''' </summary>
    Private Sub lstList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstList.SelectedIndexChanged
        On Error GoTo L1
        Dim lstItem As ListViewItem

        ClearAssesseeInfo()
        LoadAssesseeInfo()

        LoadDSC()

        LoadBankInfo()

        If lstList.SelectedItems.Count = 0 Then Exit Sub

        lstItem = lstList.SelectedItems(0)
        lnAssesseeNo = Val(lstItem.SubItems(2).Text.ToString)

        LoadReturnFileDetails()

        LoadDataStatusOfAssessee()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmAssesseeIndex : lstList_SelectedIndexChanged" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub picBG6_DoubleClick(sender As Object, e As EventArgs) Handles picBG6.DoubleClick
        RemoveTheme()
        ' The picture's Tag holds its theme index, converted through Val and CShort, so a Tag of
        ' "6" gives 6.
        UpdateThemeIndex(CShort(Val(picBG6.Tag)))
        ' Clears the button's preview and hides the theme picker once a theme is applied.
        btnImage.BackgroundImage = Nothing
        grpThemes.Visible = False
    End Sub
End Class
