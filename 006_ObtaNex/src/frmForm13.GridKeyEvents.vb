' Gives frmForm13 a common clear-cell shortcut for its nineteen grid sheets, tracks edits to the
' left and top margin boxes, and reloads data when the assessment year changes. Every grid KeyDown
' handler follows one pattern: it reads the active cell of that grid's first sheet and, on Delete
' or Escape, clears the cell's text only if the cell is both selected and unlocked. The margin
' handlers only raise the form-level blnMarginChange flag, leaving any reaction to code that reads
' it. Changing the assessment year runs LoadForm13 and then the five detail loaders for sheets V
' to IX, in that fixed order.
Partial Public Class frmForm13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the active cell of the contract grid when Delete or Escape is pressed. e.Handled is
    ''' never set, so the key event is not marked as handled by this code.
    ''' </summary>
    Private Sub sprContract_KeyDown(sender As Object, e As KeyEventArgs) Handles sprContract.KeyDown
        ' Only the active cell is considered, so with a multi-cell selection the other selected
        ' cells keep their text.
        Dim row As Integer = sprContract_Sheet1.ActiveRowIndex
        Dim col As Integer = sprContract_Sheet1.ActiveColumnIndex
        ' Escape is treated the same as Delete here, so it empties the cell instead of doing
        ' nothing. VB's Or is not short-circuiting, so both key comparisons are always evaluated.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            ' VB's And does not short-circuit either, so the Locked lookup on Cells(row, col) runs
            ' even when IsSelected returns False. Both conditions must hold before anything is
            ' cleared.
            If sprContract_Sheet1.IsSelected(row, col) And sprContract_Sheet1.Cells(row, col).Locked = False Then
                ' ResetText clears the cell's text. The Locked test above is the only thing that
                ' keeps this from emptying read-only cells.
                sprContract_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the contract grid, applied to the dividends sheet. For example, if the active
    ''' cell is at row 3, column 2 and is selected and unlocked, pressing Escape blanks it. The same
    ''' key on a locked cell at that position leaves it unchanged.
    ''' </summary>
    Private Sub sprDividends_KeyDown(sender As Object, e As KeyEventArgs) Handles sprDividends.KeyDown
        Dim row As Integer = sprDividends_Sheet1.ActiveRowIndex
        Dim col As Integer = sprDividends_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprDividends_Sheet1.IsSelected(row, col) And sprDividends_Sheet1.Cells(row, col).Locked = False Then
                sprDividends_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprFees_KeyDown(sender As Object, e As KeyEventArgs) Handles sprFees.KeyDown
        Dim row As Integer = sprFees_Sheet1.ActiveRowIndex
        Dim col As Integer = sprFees_Sheet1.ActiveColumnIndex
        ' Keys other than Delete and Escape, including Backspace, reach no code in this handler.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprFees_Sheet1.IsSelected(row, col) And sprFees_Sheet1.Cells(row, col).Locked = False Then
                sprFees_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprImmovableProperty_KeyDown(sender As Object, e As KeyEventArgs) Handles sprImmovableProperty.KeyDown
        Dim row As Integer = sprImmovableProperty_Sheet1.ActiveRowIndex
        Dim col As Integer = sprImmovableProperty_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            ' When IsSelected returns False for the active cell, the key press leaves that cell
            ' untouched even if it is unlocked.
            If sprImmovableProperty_Sheet1.IsSelected(row, col) And sprImmovableProperty_Sheet1.Cells(row, col).Locked = False Then
                sprImmovableProperty_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprInsurenceIII_KeyDown(sender As Object, e As KeyEventArgs) Handles sprInsurenceIII.KeyDown
        Dim row As Integer = sprInsurenceIII_Sheet1.ActiveRowIndex
        Dim col As Integer = sprInsurenceIII_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprInsurenceIII_Sheet1.IsSelected(row, col) And sprInsurenceIII_Sheet1.Cells(row, col).Locked = False Then
                sprInsurenceIII_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprIntOnSecurities_KeyDown(sender As Object, e As KeyEventArgs) Handles sprIntOnSecurities.KeyDown
        Dim row As Integer = sprIntOnSecurities_Sheet1.ActiveRowIndex
        Dim col As Integer = sprIntOnSecurities_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprIntOnSecurities_Sheet1.IsSelected(row, col) And sprIntOnSecurities_Sheet1.Cells(row, col).Locked = False Then
                sprIntOnSecurities_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprLotteryCommission_KeyDown(sender As Object, e As KeyEventArgs) Handles sprLotteryCommission.KeyDown
        Dim row As Integer = sprLotteryCommission_Sheet1.ActiveRowIndex
        Dim col As Integer = sprLotteryCommission_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprLotteryCommission_Sheet1.IsSelected(row, col) And sprLotteryCommission_Sheet1.Cells(row, col).Locked = False Then
                sprLotteryCommission_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprNotInsuranceCommission_KeyDown(sender As Object, e As KeyEventArgs) Handles sprNotInsuranceCommission.KeyDown
        Dim row As Integer = sprNotInsuranceCommission_Sheet1.ActiveRowIndex
        Dim col As Integer = sprNotInsuranceCommission_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprNotInsuranceCommission_Sheet1.IsSelected(row, col) And sprNotInsuranceCommission_Sheet1.Cells(row, col).Locked = False Then
                sprNotInsuranceCommission_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprOtherInterest_KeyDown(sender As Object, e As KeyEventArgs) Handles sprOtherInterest.KeyDown
        Dim row As Integer = sprOtherInterest_Sheet1.ActiveRowIndex
        Dim col As Integer = sprOtherInterest_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprOtherInterest_Sheet1.IsSelected(row, col) And sprOtherInterest_Sheet1.Cells(row, col).Locked = False Then
                sprOtherInterest_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The IX sheet is one of the five whose details are reloaded by
    ''' cboAssessmentYear_SelectedIndexChanged through LoadForm13SprIXDetails.
    ''' </summary>
    Private Sub sprPointIX_KeyDown(sender As Object, e As KeyEventArgs) Handles sprPointIX.KeyDown
        Dim row As Integer = sprPointIX_Sheet1.ActiveRowIndex
        Dim col As Integer = sprPointIX_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPointIX_Sheet1.IsSelected(row, col) And sprPointIX_Sheet1.Cells(row, col).Locked = False Then
                sprPointIX_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprPointV_KeyDown(sender As Object, e As KeyEventArgs) Handles sprPointV.KeyDown
        Dim row As Integer = sprPointV_Sheet1.ActiveRowIndex
        Dim col As Integer = sprPointV_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPointV_Sheet1.IsSelected(row, col) And sprPointV_Sheet1.Cells(row, col).Locked = False Then
                sprPointV_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprPointVI_KeyDown(sender As Object, e As KeyEventArgs) Handles sprPointVI.KeyDown
        Dim row As Integer = sprPointVI_Sheet1.ActiveRowIndex
        Dim col As Integer = sprPointVI_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPointVI_Sheet1.IsSelected(row, col) And sprPointVI_Sheet1.Cells(row, col).Locked = False Then
                sprPointVI_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprPointVII_KeyDown(sender As Object, e As KeyEventArgs) Handles sprPointVII.KeyDown
        Dim row As Integer = sprPointVII_Sheet1.ActiveRowIndex
        Dim col As Integer = sprPointVII_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPointVII_Sheet1.IsSelected(row, col) And sprPointVII_Sheet1.Cells(row, col).Locked = False Then
                sprPointVII_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprPointVIII_KeyDown(sender As Object, e As KeyEventArgs) Handles sprPointVIII.KeyDown
        Dim row As Integer = sprPointVIII_Sheet1.ActiveRowIndex
        Dim col As Integer = sprPointVIII_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPointVIII_Sheet1.IsSelected(row, col) And sprPointVIII_Sheet1.Cells(row, col).Locked = False Then
                sprPointVIII_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprRent_KeyDown(sender As Object, e As KeyEventArgs) Handles sprRent.KeyDown
        Dim row As Integer = sprRent_Sheet1.ActiveRowIndex
        Dim col As Integer = sprRent_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprRent_Sheet1.IsSelected(row, col) And sprRent_Sheet1.Cells(row, col).Locked = False Then
                sprRent_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same clear-on-Delete-or-Escape rule; the control and sheet names are used exactly as
    ''' declared.
    ''' </summary>
    Private Sub sprSalari_KeyDown(sender As Object, e As KeyEventArgs) Handles sprSalari.KeyDown
        Dim row As Integer = sprSalari_Sheet1.ActiveRowIndex
        Dim col As Integer = sprSalari_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprSalari_Sheet1.IsSelected(row, col) And sprSalari_Sheet1.Cells(row, col).Locked = False Then
                sprSalari_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprTCSScheduleI_KeyDown(sender As Object, e As KeyEventArgs) Handles sprTCSScheduleI.KeyDown
        Dim row As Integer = sprTCSScheduleI_Sheet1.ActiveRowIndex
        Dim col As Integer = sprTCSScheduleI_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprTCSScheduleI_Sheet1.IsSelected(row, col) And sprTCSScheduleI_Sheet1.Cells(row, col).Locked = False Then
                sprTCSScheduleI_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub

    Private Sub sprTCSScheduleII_KeyDown(sender As Object, e As KeyEventArgs) Handles sprTCSScheduleII.KeyDown
        Dim row As Integer = sprTCSScheduleII_Sheet1.ActiveRowIndex
        Dim col As Integer = sprTCSScheduleII_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprTCSScheduleII_Sheet1.IsSelected(row, col) And sprTCSScheduleII_Sheet1.Cells(row, col).Locked = False Then
                sprTCSScheduleII_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The units grid uses the identical pattern. Because no shared helper exists, any change to
    ''' the clearing rule must be repeated in all nineteen handlers.
    ''' </summary>
    Private Sub sprUnits_KeyDown(sender As Object, e As KeyEventArgs) Handles sprUnits.KeyDown
        Dim row As Integer = sprUnits_Sheet1.ActiveRowIndex
        Dim col As Integer = sprUnits_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprUnits_Sheet1.IsSelected(row, col) And sprUnits_Sheet1.Cells(row, col).Locked = False Then
                sprUnits_Sheet1.Cells(row, col).ResetText()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any text change sets the flag, even one that restores the previous value or is made from
    ''' code. Nothing in these handlers sets it back to False.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Shares blnMarginChange with txtLeft, so the flag cannot tell which margin box changed.
    ''' </summary>
    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub
    ''' <summary>
    ''' SelectedIndexChanged also fires when the index is set from code, so selecting a year
    ''' programmatically triggers the full reload as well.
    ''' </summary>
    Private Sub cboAssessmentYear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAssessmentYear.SelectedIndexChanged
        ' LoadForm13 runs before the five detail loaders. Of the nineteen grids, only sheets V to
        ' IX get their own detail loader call here.
        LoadForm13()
        LoadForm13SprVDetails()
        LoadForm13SprVIDetails()
        LoadForm13SprVIIDetails()
        LoadForm13SprVIIIDetails()
        LoadForm13SprIXDetails()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub
End Class
