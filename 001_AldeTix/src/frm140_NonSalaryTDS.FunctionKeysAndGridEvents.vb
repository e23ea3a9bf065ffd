' Handles the function-key buttons, section customisation and grid events of the non-salary TDS
' form, and keeps its totals and colours in step with the grids. The F-key handlers forward to
' save, load, clear and download routines. The customise panel saves the chosen section codes per
' assessee, and PopulateNatureOfPaymentist rebuilds the nature-of-payment and section lists from
' them. Quarter and branch changes reload deductor, challan and transaction data unless the shared
' blnFormLoad flag is set. Grid events recompute the challan row total, the filtered or full
' amount/TDS totals and the transaction shown in the entry sheet, using blnShowTransaction to mark
' when a stored transaction is being loaded.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    Private Sub btnF2_Click(sender As Object, e As EventArgs) Handles btnF2.Click
        sprEntry.Focus()
        ' Puts the cursor on the first row's column 1, the first editable cell of the entry sheet.
        sprEntry_Sheet1.SetActiveCell(0, 1)
    End Sub
    Private Sub btnF3_Click(sender As Object, e As EventArgs) Handles btnF3.Click
        cboQuarter.Focus()
    End Sub
    Private Sub btnF4_Click(sender As Object, e As EventArgs) Handles btnF4.Click
        SaveChallanDetails()
    End Sub

    Private Sub btnF5_Click(sender As Object, e As EventArgs) Handles btnF5.Click
        ' A transaction is saved without asking when column 9 of the entry sheet is blank or
        ' "NotPrepared", or when the return type is Revised; otherwise the user must confirm.
        If sprEntry_Sheet1.Cells(0, 9).Text = "" Or sprEntry_Sheet1.Cells(0, 9).Text = "NotPrepared" Or cboReturnType.Text = "Revised" Then
            SaveTransaction()
        Else
            If MsgBox("Msgbox Challan is already Prepared for this transaction. Do you want to Save this Transaction.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveTransaction()
            Else
                ' Declining returns before the reload below, so the transaction list is left as it
                ' was.
                Exit Sub
            End If
        End If

        ' Reloads the list so the saved transaction appears in it.
        LoadAllTransaction(False)
    End Sub

    Private Sub btnF6_Click(sender As Object, e As EventArgs) Handles btnF6.Click
        LoadAllTransaction(False)
    End Sub

    Private Sub btnF7_Click(sender As Object, e As EventArgs) Handles btnF7.Click
        ClearTransaction()
    End Sub
    Private Sub btnF8_Click(sender As Object, e As EventArgs) Handles btnF8.Click
        btnDownloadChallan_Click(sender, e)
    End Sub
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim dtCustomSecList As New DataTable
        Dim dr As DataRow
        Dim strSql As String
        Dim i As Integer
        Dim blnNewRecord As Boolean

        ' Replaces all saved sections for this assessee and form type 140 with the rows ticked in
        ' column 0 of sprCustomize.
        CheckCustomizeSectionTable()
        strSql = "Delete From TDSForm140_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='140'"
        Call RunSql(strSql)
        strSql = "Select * From TDSForm140_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='140'"
        ' The rows were just deleted, so this select normally returns an empty table that still
        ' has the right columns, and each ticked section is added as a new row.
        dtCustomSecList = Connect.GetTable(strSql)

        For i = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            blnNewRecord = False
            If sprCustomize_Sheet1.Cells(i, 0).Value = True Then
                If dtCustomSecList.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'").Length = 0 Then
                    dr = dtCustomSecList.NewRow
                    blnNewRecord = True
                Else
                    dr = dtCustomSecList.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'")(0)
                End If
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("SectionCode") = sprCustomize_Sheet1.Cells(i, 3).Text
                dr("FormType") = "140"
                If blnNewRecord = True Then
                    dtCustomSecList.Rows.Add(dr)
                End If
            End If
        Next
        ' Writes the table back with the same select text, then rebuilds the section lists so the
        ' new choice takes effect at once.
        UpdateDataSet(strSql, dtCustomSecList)
        PopulateNatureOfPaymentist()
        pnlCustomize.Visible = False
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        pnlCustomize.Visible = False
    End Sub
    Private Sub PopulateNatureOfPaymentist(Optional blnLoadAll As Boolean = False)
        Dim strSql As String = ""
        Dim dtCustomSecList As New DataTable

        CheckCustomizeSectionTable()
        strSql = "Select * From TDSForm140_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='140'"
        dtCustomSecList = Connect.GetTable(strSql)
        Dim intCount As Integer
        ' VB array bounds are upper indexes: 39 gives 40 slots when nothing is saved or all
        ' sections are asked for; otherwise the arrays hold exactly the saved rows, e.g. 3 saved
        ' sections give indexes 0 to 2.
        If dtCustomSecList.Rows.Count = 0 Or blnLoadAll = True Then
            intCount = 39
        Else
            intCount = dtCustomSecList.Rows.Count - 1
        End If
        Dim aryPaymentList(intCount) As String

        Dim aryCodeList(intCount) As String
        Dim arySectionList(intCount) As String
        Dim aryNewCodeList(intCount) As String

        Dim i As Integer = 0
        Dim j As Integer = 0

        ' Keeps only master sections whose code has a saved row, in master-list order, packed from
        ' index 0.
        If blnLoadAll = False Then
            For i = 0 To lstSecMaster.Count - 1
                If dtCustomSecList.Select("SectionCode='" & lstSecMaster.Item(i).ReturnSecCode & "'").Length = 1 Then
                    aryPaymentList(j) = lstSecMaster.Item(i).NatureOfPayment
                    aryCodeList(j) = lstSecMaster.Item(i).ReturnSecCode
                    arySectionList(j) = lstSecMaster.Item(i).TDSSection
                    aryNewCodeList(j) = lstSecMaster.Item(i).ReturnSecCode
                    j = j + 1
                End If
            Next
        End If
        ' With no saved rows, the first loop adds nothing and j is still 0, so every master
        ' section is listed; blnLoadAll skips the first loop for the same result.
        If dtCustomSecList.Rows.Count = 0 Or blnLoadAll = True Then
            For i = 0 To lstSecMaster.Count - 1
                aryPaymentList(j) = lstSecMaster.Item(i).NatureOfPayment
                aryCodeList(j) = lstSecMaster.Item(i).ReturnSecCode
                aryNewCodeList(j) = lstSecMaster.Item(i).ReturnSecCode
                arySectionList(j) = lstSecMaster.Item(i).TDSSection
                j = j + 1
            Next
        End If

        Dim ct140 As New ComboBoxCellType
        ct140.Editable = False
        ct140.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        ct140.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        ct140.AutoCompleteSource = AutoCompleteSource.ListItems
        ct140.ListWidth = 700
        ct140.MaxDrop = 26
        ' Shows the nature of payment in the list, while EditorValue.ItemData makes the cell's
        ' value the matching return section code.
        ct140.Items = aryPaymentList
        ct140.ItemData = aryCodeList
        ct140.EditorValue = EditorValue.ItemData
        sprEntry_Sheet1.Cells(3, 1).CellType = ct140

        Dim ct140b As New ComboBoxCellType
        ct140b.Items = aryNewCodeList
        ' The challan grid's section column lists the same codes, so challans and entries use one
        ' code set.
        sprChallan_Sheet1.Columns(3).CellType = ct140b

        cboSection.Items.Clear()
        cboSection.Items.Add("All")
        If aryCodeList IsNot Nothing AndAlso aryCodeList.Length > 0 Then
            ' Unfilled slots in the 40-slot arrays stay Nothing and are filtered out here, so the
            ' filter combo holds "All" plus real codes only.
            cboSection.Items.AddRange(aryCodeList.Where(Function(x) Not String.IsNullOrWhiteSpace(x)).ToArray())
        End If
    End Sub

    Private Sub btnF12_Click(sender As Object, e As EventArgs) Handles btnF12.Click
        pnlCustomize.Visible = True
        pnlCustomize.BringToFront()
        pnlCustomize.Location = New Point(177, 38)
        pnlCustomize.Size = New Point(1126, 782)
        sprCustomize.Width = pnlCustomize.Width - 30


        Dim Txt4 As New TextCellType
        Txt4.Multiline = True
        Txt4.WordWrap = True

        sprCustomize_Sheet1.Rows.Default.Height = 40
        sprCustomize_Sheet1.Columns(2).CellType = Txt4

        Dim i As Int16
        Dim strSql As String
        Dim dtCustomSecList As New DataTable

        strSql = "Select * From TDSForm140_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='140'"
        dtCustomSecList = Connect.GetTable(strSql)


        For i = 0 To lstSecMaster.Count - 1
            ' When the index reaches the last row, one more row is appended, so the sheet stays a
            ' row ahead of the master list.
            If i >= sprCustomize_Sheet1.RowCount - 1 Then sprCustomize_Sheet1.RowCount += 1
            sprCustomize_Sheet1.Cells(i, 1).Text = lstSecMaster(i).TDSSection
            sprCustomize_Sheet1.Cells(i, 2).Text = lstSecMaster(i).NatureOfPayment
            sprCustomize_Sheet1.Cells(i, 3).Text = lstSecMaster(i).ReturnSecCode
            ' Ticks a row only when its code already has a saved row, so the panel opens with the
            ' current selection.
            If dtCustomSecList.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'").Length = 0 Then
                sprCustomize_Sheet1.Cells(i, 0).Value = False
            Else
                sprCustomize_Sheet1.Cells(i, 0).Value = True
            End If
        Next
    End Sub


    Private Sub cboQuarter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboQuarter.SelectedIndexChanged
        ' blnFormLoad is checked so setting the combo during form load does not fire the reloads
        ' below.
        If blnFormLoad = True Then Exit Sub
        Select Case cboQuarter.SelectedIndex
            Case 0
                ' The first four characters of lblFY are used as the starting year and the last
                ' four as the ending year; index 0 covers the whole year, indexes 1 to 3 the first
                ' three quarters of the starting year, and index 4 January to March of the ending
                ' year.
                mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)
            Case 1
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
        ' A new period clears the previous acknowledgement number before deductor, challan and
        ' transaction data are reloaded in that order.
        txtPreviousAckNo.Text = ""
        Call LoadDeductorInfo()
        Call LoadChallanDetails()
        LoadAllTransaction(False)
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBranch.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Call LoadChallanDetails()
        LoadAllTransaction(False)
    End Sub


    Private Sub sprChallan_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprChallan_Sheet1.CellChanged
        ' Row or column -1 marks header events, which have no cell to total.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        If IsNumeric(lblAssesseeNo.Text) = False Then Exit Sub
        ' Column 10 is the sum of columns 4 to 9; e.g. 100, 10, 0, 0, 5 and 0 give 115. Val turns
        ' blank cells into 0.
        If e.Column = 4 Or e.Column = 5 Or e.Column = 6 Or e.Column = 7 Or e.Column = 8 Or e.Column = 9 Then
            sprChallan_Sheet1.Cells(e.Row, 10).Value = Val(sprChallan_Sheet1.Cells(e.Row, 4).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 5).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 6).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 7).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 8).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 9).Value)
        End If
    End Sub

#Region "Chalan VS Transaction"

    Private Sub sprTransDetails_AutoFilteredColumn(sender As Object, e As AutoFilteredColumnEventArgs) Handles sprTransDetails.AutoFilteredColumn

        Dim filter = TryCast(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
        ' Gives the rows that pass every active filter; Nothing leads to a full recalculation over
        ' all rows instead.
        Dim filteredRows = filter.GetIntersectedFilteredInRows()

        If filteredRows Is Nothing Then
            CalculateTDSAndChallanTotal()
            Exit Sub
        End If

        ' Clearing the boxes makes Val start the running sums at 0; column 9 holds the amount paid
        ' and column 13 the TDS.
        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""

        For i = 0 To filteredRows.Length - 1
            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(filteredRows(i), 9).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(filteredRows(i), 13).Value)
        Next
    End Sub
    Private Sub sprTransDetails_EnterCell(sender As Object, e As EnterCellEventArgs) Handles sprTransDetails.EnterCell
    End Sub

    Private Sub CalculateTDSAndChallanTotal()
        Dim i As Integer

        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""
        txtChallanTotal.Text = ""


        For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
            ' A value other than blank or "0" in column 18 shades the whole row PaleGreen.
            Select Case sprTransDetails_Sheet1.Cells(i, 18).Text
                Case "0", ""
                    sprTransDetails_Sheet1.Rows(i).BackColor = Color.White
                Case Else
                    sprTransDetails_Sheet1.Rows(i).BackColor = Color.PaleGreen
            End Select

            ' Column 31's Y/N flag colours column 3 like the match or partial-match legend labels;
            ' any other value leaves the colour as it was.
            Select Case sprTransDetails_Sheet1.Cells(i, 31).Text
                Case "N"
                    sprTransDetails_Sheet1.Cells(i, 3).BackColor = lblPartialMAtch.BackColor
                Case "Y"
                    sprTransDetails_Sheet1.Cells(i, 3).BackColor = lblMatch.BackColor
                Case ""
                    sprTransDetails_Sheet1.Cells(i, 3).BackColor = Color.Transparent
            End Select

            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(i, 9).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(i, 13).Value)
        Next

        ' No selection, "All" or index 1 totals every challan row; otherwise combo index n maps to
        ' challan row n-2, e.g. index 4 uses row 2.
        If cboChallanID.SelectedIndex = -1 Or cboChallanID.Text = "" Or cboChallanID.Text = "All" Or cboChallanID.SelectedIndex = 1 Then
            For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(i, 10).Value)
            Next
        Else
            txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(cboChallanID.SelectedIndex - 2, 10).Value)
        End If
    End Sub

    Private Sub sprTransDetails_CellClick(sender As Object, e As CellClickEventArgs) Handles sprTransDetails.CellClick
        If sprTransDetails_Sheet1.NonEmptyRowCount > 0 Then
            ' Column 0 holds the transaction id; a positive id loads it, while zero or blank
            ' clears the entry sheet.
            If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
                ' The flag is set only for the duration of ShowTransaction, so other handlers can
                ' tell a stored transaction is being loaded.
                blnShowTransaction = True
                Call ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
                blnShowTransaction = False
            Else
                Call ClearTransaction()
            End If
        Else
            Call ClearTransaction()
        End If
        ' Runs the entry sheet's change handler with Nothing for both arguments, so that handler
        ' must not use sender or e.
        sprEntry_Change(Nothing, Nothing)
    End Sub

    Private Sub sprTransDetails_SelectionChanged(sender As Object, e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged
        ' Repeats the click logic for keyboard selection, without the empty-sheet check or the
        ' entry refresh.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            Call ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            Call ClearTransaction()
        End If
    End Sub

#End Region

End Class
