' Handles the function-key buttons, the panel that picks which nature-of-payment sections an
' assessee uses, and the grid events of the non-salary non-residence form. The function keys move
' focus, save challans or transactions, reload the transaction list, clear the entry, or hand off
' to challan download. Confirming the panel rewrites the assessee's rows in
' TDSForm144_CustomizeSection, and PopulateNatureOfPaymentist then rebuilds the section combo cell
' on the entry sheet and the section filter list from those rows. Quarter and branch changes
' reload challans and transactions unless blnFormLoad is set. Totals come from grid columns 10 and
' 14, either over all rows or over only the rows the auto filter leaves visible.
Option Explicit On

Imports FarPoint.Win.Spread

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    Private Sub btnF2_Click(sender As Object, e As EventArgs) Handles btnF2.Click
        sprEntry.Focus()
        ' Puts the cursor on the first entry row, column 1.
        sprEntry_Sheet1.SetActiveCell(0, 1)
    End Sub

    Private Sub btnF3_Click(sender As Object, e As EventArgs) Handles btnF3.Click
        cboQuarter.Focus()
    End Sub

    Private Sub btnF4_Click(sender As Object, e As EventArgs) Handles btnF4.Click
        SaveChallanDetails()
    End Sub

    Private Sub btnF5_Click(sender As Object, e As EventArgs) Handles btnF5.Click
        ' A save goes through without asking when column 9 of the first entry row is blank or
        ' "NotPrepared", or when the return is Revised; otherwise the user must confirm.
        If sprEntry_Sheet1.Cells(0, 9).Text = "" Or sprEntry_Sheet1.Cells(0, 9).Text = "NotPrepared" Or cboReturnType.Text = "Revised" Then
            SaveTransaction()
        Else
            If MsgBox("Msgbox Challan is already Prepared for this transaction. Do you want to save this transaction.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveTransaction()
            End If
        End If
        ' The list is reloaded even when the user answers No.
        LoadAllTransaction(False)
    End Sub

    Private Sub btnF6_Click(sender As Object, e As EventArgs) Handles btnF6.Click
        LoadAllTransaction(False)
    End Sub

    Private Sub btnF7_Click(sender As Object, e As EventArgs) Handles btnF7.Click
        ClearTransaction()
    End Sub

    Private Sub btnF8_Click(sender As Object, e As EventArgs) Handles btnF8.Click
        ' Reuses the download button's handler, passing on the same sender and event arguments.
        btnDownloadChallan_Click(sender, e)
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim dtbCustomize As New DataTable
        Dim strSQLQuery As String
        Dim intRow As Integer
        Dim dtrCustomize As DataRow

        Call DataGateway.CheckDatabaseConnection()
        Call CheckCustomizeSectionTable()

        ' Every saved row for this assessee and form type is deleted first, so the following
        ' select returns an empty table and each ticked grid row becomes a new row; unticked
        ' sections simply drop out.
        strSQLQuery = "Delete From TDSForm144_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='144'"
        dtbCustomize = Connect.GetTable(strSQLQuery)

        ' Re-reading with the same query gives UpdateDataSet a table whose shape matches the query
        ' it is later given.
        strSQLQuery = "Select * From TDSForm144_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='144'"
        dtbCustomize = Connect.GetTable(strSQLQuery)
        For intRow = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            Dim AddNew As Boolean = False
            If sprCustomize_Sheet1.Cells(intRow, 0).Value = True Then
                ' The lookup means a section code repeated in column 3 reuses the row already
                ' added instead of adding a second one.
                If dtbCustomize.Select("SectionCode='" & sprCustomize_Sheet1.Cells(intRow, 3).Text & "'").Length = 0 Then
                    dtrCustomize = dtbCustomize.NewRow()
                    AddNew = True
                Else
                    dtrCustomize = dtbCustomize.Select("SectionCode='" & sprCustomize_Sheet1.Cells(intRow, 3).Text & "'")(0)
                End If

                dtrCustomize("AssesseeNo") = Val(lblAssesseeNo.Text)
                dtrCustomize("SectionCode") = sprCustomize_Sheet1.Cells(intRow, 3).Text
                dtrCustomize("FormType") = "144"

                If AddNew Then dtbCustomize.Rows.Add(dtrCustomize)
            End If
        Next

        Call Connect.UpdateDataSet(strSQLQuery, dtbCustomize)
        ' Rebuilds the lists from the selection just saved, rather than from all sections.
        Call PopulateNatureOfPaymentist(False)
        grpCustomize.Visible = False
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        grpCustomize.Visible = False
    End Sub
    ''' <summary>
    ''' Builds the section list from the assessee's saved customisation, or from every row of the
    ''' customise grid when nothing is saved or blnLoadAll is True, and ticks column 0 of the grid
    ''' to match.
    ''' </summary>
    Private Sub PopulateNatureOfPaymentist(Optional blnLoadAll As Boolean = False)
        Dim strSQLQuery As String = ""
        Dim dtbCustomize As New DataTable
        Dim intListMaxDrop As Integer
        Dim intIndex As Integer

        Call DataGateway.CheckDatabaseConnection()
        Call CheckCustomizeSectionTable()

        strSQLQuery = "Select * From TDSForm144_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='144'"
        dtbCustomize = Connect.GetTable(strSQLQuery)

        Dim cmbType As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        cmbType.Editable = False
        cmbType.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cmbType.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmbType.AutoCompleteSource = AutoCompleteSource.ListItems
        cmbType.ListWidth = 0
        cmbType.MaxDrop = 29
        ' Dim arr(n) creates n+1 slots, so 5 saved rows give a bound of 4 and exactly 5 slots,
        ' while the load-all case always gets 30 slots.
        If dtbCustomize.Rows.Count = 0 Or blnLoadAll Then
            intListMaxDrop = 29
        Else
            intListMaxDrop = dtbCustomize.Rows.Count - 1
        End If
        Dim arrListItems(intListMaxDrop) As String
        Dim arrListData(intListMaxDrop) As String
        Dim intListIndex As Integer = 0

        ' Ticks grid rows whose code (column 3) is saved and unticks the rest, listing only the
        ' ticked ones as "code-description".
        If Not blnLoadAll Then
            For intIndex = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                If dtbCustomize.Select("SectionCode='" & sprCustomize_Sheet1.Cells(intIndex, 3).Text & "'").Length = 0 Then
                    sprCustomize_Sheet1.Cells(intIndex, 0).Value = False
                Else
                    sprCustomize_Sheet1.Cells(intIndex, 0).Value = True
                    arrListItems(intListIndex) = sprCustomize_Sheet1.Cells(intIndex, 3).Text & "-" & sprCustomize_Sheet1.Cells(intIndex, 2).Text
                    arrListData(intListIndex) = sprCustomize_Sheet1.Cells(intIndex, 3).Text
                    intListIndex = intListIndex + 1
                End If
            Next
        End If

        ' With nothing saved, the first loop matches no rows and leaves intListIndex at 0, so this
        ' loop ticks and lists every grid row; an empty customisation therefore means all
        ' sections.
        If dtbCustomize.Rows.Count = 0 Or blnLoadAll Then
            For intIndex = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                sprCustomize_Sheet1.Cells(intIndex, 0).Value = True
                arrListItems(intListIndex) = sprCustomize_Sheet1.Cells(intIndex, 3).Text & "-" & sprCustomize_Sheet1.Cells(intIndex, 2).Text
                arrListData(intListIndex) = sprCustomize_Sheet1.Cells(intIndex, 3).Text
                intListIndex = intListIndex + 1
            Next
        End If

        cmbType.Items = arrListItems
        cmbType.ItemData = arrListData
        ' With ItemData as the editor value, the cell holds the section code rather than the
        ' displayed "code-description" text.
        cmbType.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        cmbType.ListWidth = 0
        cmbType.ListOffset = 0
        ' Only row 3, column 1 of the entry sheet gets this combo.
        sprEntry_Sheet1.Cells(3, 1).CellType = cmbType

        cboSection.Items.Clear()
        ' "All" is always the first filter entry; section codes follow.
        cboSection.Items.Add("All")
        If Not arrListData Is Nothing Then
            For Each strSection In arrListData
                ' Slots beyond the rows actually filled stay empty and are skipped here.
                If Not String.IsNullOrWhiteSpace(strSection) Then
                    cboSection.Items.Add(strSection)
                End If
            Next
        End If
    End Sub

    Private Sub btnF12_Click(sender As Object, e As EventArgs) Handles btnF12.Click
        grpCustomize.Visible = True
        grpCustomize.BringToFront()
        grpCustomize.Location = New Point(100, 40)
        grpCustomize.Size = New Point(1248, 789)
    End Sub

    Private Sub cboQuarter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboQuarter.SelectedIndexChanged
        ' Prevents reloads while the form is still filling its controls.
        If blnFormLoad = True Then Exit Sub

        ' The first four characters of lblFY are treated as the starting year and the last four as
        ' the ending year, so for a label running from year Y to Y+1, Q3 gives 01/10/Y to 31/12/Y
        ' and Q4 gives 01/01/Y+1 to 31/03/Y+1.
        Select Case cboQuarter.SelectedIndex
            Case 0 'Annual
                mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)
            Case 1 'Q1
                mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4)
            Case 2
                mskPeriodFrom.Text = "01/07/" & Strings.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "30/09/" & Strings.Left(lblFY.Text, 4)
            Case 3
                mskPeriodFrom.Text = "01/10/" & Strings.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "31/12/" & Strings.Left(lblFY.Text, 4)
            Case 4
                mskPeriodFrom.Text = "01/01/" & Strings.Right(lblFY.Text, 4)
                mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)
        End Select

        ' Cleared before deductor info, challans and transactions are reloaded for the new period,
        ' in that order.
        txtPreviousAckNo.Text = ""
        LoadDeductorInfo()

        LoadChallanDetails()
        LoadAllTransaction(False)
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBranch.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        LoadChallanDetails()
        LoadAllTransaction(False)
    End Sub

    Private Sub sprChallan_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprChallan_Sheet1.CellChanged
        ' An index of -1 means the change is not tied to a single cell, so there is nothing to
        ' total.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        If Not IsNumeric(lblAssesseeNo.Text) Then Exit Sub

        ' Column 10 is the sum of columns 4 to 9, with Val turning blanks into 0; for example
        ' 1000, 0, 20, 0, 0, 5 gives 1025. CalculateTDSAndChallanTotal later adds up this column.
        If e.Column = 4 Or e.Column = 5 Or e.Column = 6 Or e.Column = 7 Or e.Column = 8 Or e.Column = 9 Then
            sprChallan_Sheet1.Cells(e.Row, 10).Value = Val(sprChallan_Sheet1.Cells(e.Row, 4).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 5).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 6).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 7).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 8).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 9).Value)
        End If
    End Sub

    Private Sub sprTransDetails_AutoFilteredColumn(sender As Object, e As AutoFilteredColumnEventArgs) Handles sprTransDetails.AutoFilteredColumn
        Dim filter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        ' The result is Nothing when no filter is active, and then the full recalculation runs
        ' instead.
        Dim RowIndices As Integer() = filter.GetIntersectedFilteredInRows()

        If RowIndices Is Nothing = True Then
            CalculateTDSAndChallanTotal()
            Exit Sub
        End If
        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""
        ' Only the amount-paid and TDS totals follow the filter; the challan total is left
        ' unchanged.
        For intRow = 0 To RowIndices.Length - 1
            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(RowIndices(intRow), 10).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(RowIndices(intRow), 14).Value)
        Next
    End Sub

    ''' <summary>
    ''' Colours each transaction row and recomputes the amount-paid (column 10) and TDS (column 14)
    ''' totals over all non-empty rows, plus the challan total from column 10 of the challan grid.
    ''' </summary>
    Private Sub CalculateTDSAndChallanTotal()
        Dim intIndex As Integer

        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""
        txtChallanTotal.Text = ""
        For intIndex = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
            ' A row whose column 19 holds anything other than "0" or blank is shown pale green.
            Select Case sprTransDetails_Sheet1.Cells(intIndex, 19).Text
                Case "0", ""
                    sprTransDetails_Sheet1.Rows(intIndex).BackColor = Color.White
                Case Else
                    sprTransDetails_Sheet1.Rows(intIndex).BackColor = Color.PaleGreen
            End Select

            ' Column 36 holds the match flag, and column 3 takes the colour of the matching legend
            ' label; any other value leaves the cell colour as it is.
            Select Case sprTransDetails_Sheet1.Cells(intIndex, 36).Text
                Case "N" 'Partial Match
                    sprTransDetails_Sheet1.Cells(intIndex, 3).BackColor = lblPartialMAtch.BackColor
                Case "Y" 'Full Match
                    sprTransDetails_Sheet1.Cells(intIndex, 3).BackColor = lblMatch.BackColor
                Case "" 'Not Match
                    sprTransDetails_Sheet1.Cells(intIndex, 3).BackColor = Color.Transparent
            End Select

            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(intIndex, 10).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(intIndex, 14).Value)
        Next

        ' The first two combo entries come before the challans, so index 4 maps to challan row 2;
        ' the listed cases total every challan instead.
        If cboChallanID.SelectedIndex = -1 Or cboChallanID.Text = "" Or cboChallanID.Text = "All" Or cboChallanID.SelectedIndex = 1 Then
            For intIndex = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(intIndex, 10).Value)
            Next
        Else
            txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(cboChallanID.SelectedIndex - 2, 10).Value)
        End If
    End Sub

    Private Sub sprTransDetails_CellClick(sender As Object, e As CellClickEventArgs) Handles sprTransDetails.CellClick
        If sprTransDetails_Sheet1.NonEmptyRowCount > 0 Then
            ' Column 0 holds the transaction number; a positive value loads that transaction, and
            ' anything else clears the entry fields.
            If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
                ' The flag is raised only while ShowTransaction runs.
                blnShowTransaction = True
                ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
                blnShowTransaction = False
            Else
                ClearTransaction()
            End If
        Else
            ClearTransaction()
        End If
    End Sub

    Private Sub sprTransDetails_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged
        ' Same as the click handler, but this runs without first checking that the grid has rows.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If
    End Sub

End Class
