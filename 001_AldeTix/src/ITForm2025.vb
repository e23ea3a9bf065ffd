' Shows one of several spreadsheet grids at a time, chosen by radio buttons, and filters the rows
' of the chosen grid by the text in a search box. Each radio button's CheckedChanged handler hides
' the other grids and docks its own grid to fill the area. txtSearch_TextChanged reads the same
' radio buttons to pick which sheet to filter. A separate shared field, activeSpread, is set by a
' mouse-down on any grid and read by the export menu item, so export follows the last grid clicked
' rather than the radio selection. Load checks radITForm so its handler can bring up the first
' grid.
Partial Public Class ITForm2025
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows from index 2 onward are shown when any of their first three cells contains the search
    ''' text, and hidden otherwise; rows 0 and 1 are never changed by the filter. For example, a
    ''' search of "rent" becomes "RENT" and keeps a row whose cell reads "Rent on plant", while a
    ''' row with no such cell is hidden.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged

        ' Contains is case-sensitive, so both the search and the cell text are upper-cased before
        ' they are compared.
        Dim Searchstr As String = UCase(txtSearch.Text)

        ' radDueDate filters the due date chart; any other selection, radSection, falls to the
        ' last branch and filters the proposed-rate sheet.
        If radITForm.Checked = True Then

            ' The branches are tested in order and the first checked button decides the sheet; the
            ' loop runs up to NonEmptyRowCount - 1, the last row the sheet counts as non-empty.
            For i As Int16 = 2 To sprITForm2026_Sheet1.NonEmptyRowCount - 1
                ' An empty search makes every row in range visible again, undoing any earlier
                ' filter on this sheet.
                If Searchstr <> "" Then
                    ' Or evaluates all three cells without short-circuit; a match in any one of
                    ' them keeps the row visible.
                    If UCase(sprITForm2026_Sheet1.Cells(i, 0).Text).Contains(Searchstr) _
                                                  Or UCase(sprITForm2026_Sheet1.Cells(i, 1).Text).Contains(Searchstr) Or UCase(sprITForm2026_Sheet1.Cells(i, 2).Text).Contains(Searchstr) Then
                        sprITForm2026_Sheet1.Rows(i).Visible = True
                    Else
                        sprITForm2026_Sheet1.Rows(i).Visible = False
                    End If
                Else
                    sprITForm2026_Sheet1.Rows(i).Visible = True
                End If
            Next
        ElseIf rdoTDSResident.Checked = True Then
            ' Same filter as above on the resident-rate sheet, over columns 0 to 2.
            For i As Int16 = 2 To sprTDSRateResident_Sheet1.NonEmptyRowCount - 1
                If Searchstr <> "" Then
                    If UCase(sprTDSRateResident_Sheet1.Cells(i, 0).Text).Contains(Searchstr) _
                                                  Or UCase(sprTDSRateResident_Sheet1.Cells(i, 1).Text).Contains(Searchstr) Or UCase(sprTDSRateResident_Sheet1.Cells(i, 2).Text).Contains(Searchstr) Then
                        sprTDSRateResident_Sheet1.Rows(i).Visible = True
                    Else
                        sprTDSRateResident_Sheet1.Rows(i).Visible = False
                    End If
                Else
                    sprTDSRateResident_Sheet1.Rows(i).Visible = True
                End If
            Next
        ElseIf rdoTDSNRI.Checked = True Then
            ' Same filter on the NRI-rate sheet, over columns 0 to 2.
            For i As Int16 = 2 To sprTDSRateNRI_Sheet1.NonEmptyRowCount - 1
                If Searchstr <> "" Then
                    If UCase(sprTDSRateNRI_Sheet1.Cells(i, 0).Text).Contains(Searchstr) _
                                       Or UCase(sprTDSRateNRI_Sheet1.Cells(i, 1).Text).Contains(Searchstr) Or UCase(sprTDSRateNRI_Sheet1.Cells(i, 2).Text).Contains(Searchstr) Then
                        sprTDSRateNRI_Sheet1.Rows(i).Visible = True
                    Else
                        sprTDSRateNRI_Sheet1.Rows(i).Visible = False
                    End If
                Else
                    sprTDSRateNRI_Sheet1.Rows(i).Visible = True
                End If
            Next
        ElseIf rdoTCS.Checked = True Then
            ' Same filter on the TCS-rate sheet, over columns 0 to 2.
            For i As Int16 = 2 To sprTCSRate_Sheet1.NonEmptyRowCount - 1
                If Searchstr <> "" Then
                    If UCase(sprTCSRate_Sheet1.Cells(i, 0).Text).Contains(Searchstr) _
                                       Or UCase(sprTCSRate_Sheet1.Cells(i, 1).Text).Contains(Searchstr) Or UCase(sprTCSRate_Sheet1.Cells(i, 2).Text).Contains(Searchstr) Then
                        sprTCSRate_Sheet1.Rows(i).Visible = True
                    Else
                        sprTCSRate_Sheet1.Rows(i).Visible = False
                    End If
                Else
                    sprTCSRate_Sheet1.Rows(i).Visible = True
                End If
            Next
        ElseIf radDueDate.Checked = True Then
            ' Rows 0 and 1 of the due date chart are left as they are, like the other sheets.
            For i As Int16 = 2 To sprDueDateChart_Sheet1.NonEmptyRowCount - 1
                If Searchstr <> "" Then
                    ' The due date chart has two columns.
                    If UCase(sprDueDateChart_Sheet1.Cells(i, 0).Text).Contains(Searchstr) _
                                       Or UCase(sprDueDateChart_Sheet1.Cells(i, 1).Text).Contains(Searchstr) Then
                        sprDueDateChart_Sheet1.Rows(i).Visible = True
                    Else
                        sprDueDateChart_Sheet1.Rows(i).Visible = False
                    End If
                Else
                    sprDueDateChart_Sheet1.Rows(i).Visible = True
                End If
            Next
        Else

            For i As Int16 = 2 To sprproposedTDSRate_Sheet1.NonEmptyRowCount - 1
                If Searchstr <> "" Then
                    If UCase(sprproposedTDSRate_Sheet1.Cells(i, 0).Text).Contains(Searchstr) _
                                                  Or UCase(sprproposedTDSRate_Sheet1.Cells(i, 1).Text).Contains(Searchstr) Or UCase(sprproposedTDSRate_Sheet1.Cells(i, 2).Text).Contains(Searchstr) Then
                        sprproposedTDSRate_Sheet1.Rows(i).Visible = True
                    Else
                        sprproposedTDSRate_Sheet1.Rows(i).Visible = False
                    End If
                Else
                    sprproposedTDSRate_Sheet1.Rows(i).Visible = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button becomes checked and when it loses its check, and
    ''' this handler does not test Checked, so it also runs when the user switches away from this
    ''' grid.
    ''' </summary>
    Private Sub radITForm_CheckedChanged(sender As Object, e As EventArgs) Handles radITForm.CheckedChanged
        sprproposedTDSRate.Visible = False
        sprTCSRate.Visible = False
        sprTDSRateNRI.Visible = False
        sprTDSRateResident.Visible = False
        sprITForm2026.Visible = True
        ' Fill docking makes the grid take the whole free area of its container; BringToFront puts
        ' it above any other grid still visible in the same space.
        sprITForm2026.Dock = DockStyle.Fill
        sprITForm2026.BringToFront()
    End Sub

    ''' <summary>
    ''' Hides four grids and shows the proposed-rate grid; it runs on both check and uncheck, like
    ''' the other radio handlers.
    ''' </summary>
    Private Sub radSection_CheckedChanged(sender As Object, e As EventArgs) Handles radSection.CheckedChanged
        sprITForm2026.Visible = False
        sprTCSRate.Visible = False
        sprTDSRateNRI.Visible = False
        sprTDSRateResident.Visible = False
        sprproposedTDSRate.Visible = True
        sprproposedTDSRate.Dock = DockStyle.Fill
        sprproposedTDSRate.BringToFront()
    End Sub

    Private Sub ITForm2025_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting Checked raises radITForm_CheckedChanged only if the button was not already
        ' checked, and that handler is what shows the form grid at start.
        radITForm.Checked = True
        Call TextBackColor(Panel1)
        Call TextBackColor(Panel2)
        ' Only these two sheets get this gray-area color here; the other sheets keep whatever
        ' setting they already have.
        sprITForm2026_Sheet1.GrayAreaBackColor = Color.FromArgb(235, 228, 255)
        sprproposedTDSRate_Sheet1.GrayAreaBackColor = Color.FromArgb(235, 228, 255)

    End Sub

    ''' <summary>
    ''' Shows the resident-rate grid after hiding the form, TCS, NRI and proposed-rate grids.
    ''' </summary>
    Private Sub rdoTDSResident_CheckedChanged(sender As Object, e As EventArgs) Handles rdoTDSResident.CheckedChanged
        sprITForm2026.Visible = False
        sprTCSRate.Visible = False
        sprTDSRateNRI.Visible = False
        sprproposedTDSRate.Visible = False
        sprTDSRateResident.Visible = True
        sprTDSRateResident.Dock = DockStyle.Fill
        sprTDSRateResident.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows the NRI-rate grid after hiding the form, TCS, proposed-rate and resident-rate grids.
    ''' </summary>
    Private Sub rdoTDSNRI_CheckedChanged(sender As Object, e As EventArgs) Handles rdoTDSNRI.CheckedChanged
        sprITForm2026.Visible = False
        sprTCSRate.Visible = False
        sprproposedTDSRate.Visible = False
        sprTDSRateResident.Visible = False
        sprTDSRateNRI.Visible = True
        sprTDSRateNRI.Dock = DockStyle.Fill
        sprTDSRateNRI.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows the TCS-rate grid after hiding the form, NRI, proposed-rate and resident-rate grids.
    ''' </summary>
    Private Sub rdoTCS_CheckedChanged(sender As Object, e As EventArgs) Handles rdoTCS.CheckedChanged
        sprITForm2026.Visible = False
        sprTDSRateNRI.Visible = False
        sprproposedTDSRate.Visible = False
        sprTDSRateResident.Visible = False
        sprTCSRate.Visible = True
        sprTCSRate.Dock = DockStyle.Fill
        sprTCSRate.BringToFront()
    End Sub

    ''' <summary>
    ''' Hides four grids but leaves sprproposedTDSRate's visibility as it was, so BringToFront is
    ''' what keeps the chart on top of it.
    ''' </summary>
    Private Sub radDueDate_CheckedChanged(sender As Object, e As EventArgs) Handles radDueDate.CheckedChanged
        sprITForm2026.Visible = False
        sprTDSRateResident.Visible = False
        sprTDSRateNRI.Visible = False
        sprTCSRate.Visible = False
        sprDueDateChart.Visible = True
        sprDueDateChart.Dock = DockStyle.Fill
        sprDueDateChart.BringToFront()
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ' Exports whichever grid activeSpread holds, which is the last grid a mouse button was
        ' pressed on, not necessarily the one the radio buttons show.
        Call ExportSpreadsheetToExcel(activeSpread)
    End Sub

    ''' <summary>
    ''' Each grid's MouseDown records that grid as the export target; these six handlers are the
    ''' only code here that set activeSpread.
    ''' </summary>
    Private Sub sprITForm2026_MouseDown(sender As Object, e As MouseEventArgs) Handles sprITForm2026.MouseDown
        activeSpread = Me.sprITForm2026
    End Sub

    Private Sub sprproposedTDSRate_MouseDown(sender As Object, e As MouseEventArgs) Handles sprproposedTDSRate.MouseDown
        activeSpread = Me.sprproposedTDSRate
    End Sub

    Private Sub sprTDSRateResident_MouseDown(sender As Object, e As MouseEventArgs) Handles sprTDSRateResident.MouseDown
        activeSpread = Me.sprTDSRateResident
    End Sub

    Private Sub sprTDSRateNRI_MouseDown(sender As Object, e As MouseEventArgs) Handles sprTDSRateNRI.MouseDown
        activeSpread = Me.sprTDSRateNRI
    End Sub

    Private Sub sprDueDateChart_MouseDown(sender As Object, e As MouseEventArgs) Handles sprDueDateChart.MouseDown
        activeSpread = Me.sprDueDateChart
    End Sub

    Private Sub sprTCSRate_MouseDown(sender As Object, e As MouseEventArgs) Handles sprTCSRate.MouseDown
        activeSpread = Me.sprTCSRate
    End Sub
End Class
