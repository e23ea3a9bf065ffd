' Wires the form's function-key buttons and grid events to its loading, saving and clearing
' routines, and keeps a per-assessee set of chosen section codes. Ticked rows of the customize
' grid are written to TDSForm143_CustomizeSection. PopulateNatureOfPaymentist then reads that set
' back to build the section drop-down in the entry grid and the section filter combo. Quarter and
' branch changes reload the period's data, but not while blnFormLoad is True. Transaction-grid
' events recompute the amount, tax and challan totals, and either show the chosen transaction or
' clear the entry area.
Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    Private Sub btnF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF2.Click
        sprEntry.Focus()
        ' Row 0, column 1 of the entry sheet is where the cursor lands when F2 is pressed.
        sprEntry_Sheet1.SetActiveCell(0, 1)
    End Sub

    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        'F3 - Quarter Period
        cboQuarter.Focus()
    End Sub

    Private Sub btnF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF4.Click
        SaveChallanDetails()
    End Sub

    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        ' Column 9 of the entry sheet's first row holds the challan status text. A blank or
        ' "NotPrepared" status, or a Revised return type, saves at once; any other status needs
        ' the user to answer Yes first.
        If (sprEntry_Sheet1.Cells(0, 9).Text = "") Or (sprEntry_Sheet1.Cells(0, 9).Text = "NotPrepared") Or (cboReturnType.Text = "Revised") Then
            SaveTransaction()
        Else
            If MsgBox("Msgbox Challan is already Prepared for this transaction. Do you want to Save this Transaction.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then SaveTransaction()
        End If
        ' The list is reloaded whether or not the save ran, so declining the prompt still
        ' refreshes the grid.
        LoadAllTransaction(False)
    End Sub

    Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click
        LoadAllTransaction(False)
    End Sub

    Private Sub btnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF7.Click
        ClearTransaction()
    End Sub

    Private Sub btnF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF8.Click
        ' F8 runs the download-challan handler, passing on the same sender and event arguments.
        btnDownloadChallan_Click(sender, e)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        On Error GoTo ErrHandler
        Dim tblCustomizeSection As New DataTable
        Dim strSQL As String
        Dim drCustom As DataRow
        Dim i As Integer
        Dim blnAdd As Boolean

        CheckDatabaseConnection()
        CheckCustomizeSectionTable()
        ' Deleting every stored row for this assessee and form type first means unticked sections
        ' drop out. The Select that follows therefore returns an empty table, which supplies the
        ' column layout for the new rows.
        strSQL = "Delete From TDSForm143_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='143'"

        Call RunSql(strSQL)
        strSQL = "Select * From TDSForm143_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='143'"
        tblCustomizeSection = GetTable(strSQL)

        For i = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            blnAdd = False
            If sprCustomize_Sheet1.Cells(i, 0).Value = True Then
                ' Rows added earlier in this loop are already in the table. So if two ticked grid
                ' rows carry the same section code, the second reuses the first's row instead of
                ' adding a duplicate.
                If tblCustomizeSection.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'").Length = 0 Then
                    drCustom = tblCustomizeSection.NewRow
                    blnAdd = True
                Else
                    drCustom = tblCustomizeSection.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'")(0)
                End If
                drCustom.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                drCustom.Item("SectionCode") = sprCustomize_Sheet1.Cells(i, 3).Text
                drCustom.Item("FormType") = "143"
                If blnAdd Then tblCustomizeSection.Rows.Add(drCustom)
            End If
        Next
        ' The rows built above are passed to UpdateDataSet along with the select text that
        ' produced the table. The section list is then rebuilt from the stored set, and the panel
        ' is hidden.
        Call UpdateDataSet(strSQL, tblCustomizeSection)
        PopulateNatureOfPaymentist()
        grpCustomize.Visible = False

ExitHere:
        Exit Sub
ErrHandler:
        ' On any error the panel stays open, because the hide step is skipped.
        MsgBox("Error at frm143_NonSalaryTCS : btnOk_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        grpCustomize.Visible = False
    End Sub
    ''' <summary>
    ''' When blnLoadAll is False, customize rows whose code is stored for this assessee are ticked
    ''' and the others unticked. Only the ticked sections go into the entry drop-down, shown by
    ''' description with the code as item data. When blnLoadAll is True, the ticks are left alone
    ''' and every section is offered as "code-description".
    ''' </summary>
    Private Sub PopulateNatureOfPaymentist(Optional ByVal blnLoadAll As Boolean = False)
        On Error GoTo ErrHandler
        Dim strSQL As String
        CheckDatabaseConnection()
        CheckCustomizeSectionTable()
        strSQL = "Select * From TDSForm143_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='143'"
        Dim dtNatureOfPayment As DataTable = GetTable(strSQL)

        Dim ctCode As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        ctCode.Editable = False
        ctCode.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        ctCode.AutoCompleteMode = Windows.Forms.AutoCompleteMode.SuggestAppend
        ctCode.AutoCompleteSource = Windows.Forms.AutoCompleteSource.ListItems
        ctCode.ListWidth = 600
        ctCode.MaxDrop = 25

        ' Both arrays start with one empty slot. If stored codes exist but none match a grid row,
        ' the drop-down holds a single empty item.
        Dim items(0) As String
        Dim itemdata(0) As String
        Dim lngCntr As Int16 = 0

        Dim i As Integer
        If blnLoadAll = False Then
            For i = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                If dtNatureOfPayment.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'").Length = 0 Then
                    sprCustomize_Sheet1.Cells(i, 0).Value = False
                Else
                    sprCustomize_Sheet1.Cells(i, 0).Value = True
                    ' ReDim Preserve grows both arrays by one for each matched row, so items and
                    ' itemdata stay aligned by index.
                    ReDim Preserve items(lngCntr)
                    ReDim Preserve itemdata(lngCntr)
                    items(lngCntr) = sprCustomize_Sheet1.Cells(i, 2).Text
                    itemdata(lngCntr) = sprCustomize_Sheet1.Cells(i, 3).Text
                    lngCntr += 1
                End If
            Next
        End If
        ' With nothing stored, every row is ticked. For example, an assessee with no saved set and
        ' ten section rows gets all ten ticked and all ten listed below.
        If dtNatureOfPayment.Rows.Count = 0 And Not (blnLoadAll) Then
            'default Tick All when Form Loads as There are no custom data : 140 Updated on 25th Apr 2008
            For i = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                sprCustomize_Sheet1.Cells(i, 0).Value = True
            Next
        End If
        ' The counter resets so the full list is written from index 0. This branch only runs when
        ' the first loop added nothing, either because blnLoadAll skipped it or because the stored
        ' table is empty.
        lngCntr = 0
        If dtNatureOfPayment.Rows.Count = 0 Or blnLoadAll Then
            For i = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                ReDim Preserve items(lngCntr)
                ReDim Preserve itemdata(lngCntr)
                ' A row with code X and description Y is shown as "X-Y", while its item data is
                ' just X.
                items(lngCntr) = sprCustomize_Sheet1.Cells(i, 3).Text & "-" & sprCustomize_Sheet1.Cells(i, 2).Text
                itemdata(lngCntr) = sprCustomize_Sheet1.Cells(i, 3).Text
                lngCntr += 1
            Next
        End If
        ctCode.Items = items
        ctCode.ItemData = itemdata
        ' Choosing ItemData as the editor value makes the cell's value the section code rather
        ' than the displayed text.
        ctCode.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        ctCode.ListWidth = 0
        ' Only row 3, column 1 of the entry sheet gets this section drop-down.
        sprEntry_Sheet1.Cells(3, 1).CellType = ctCode 'Section Code
        cboSection.Items.Clear()
        ' The filter combo always starts with "All". It then lists every section in grid order,
        ' whether ticked or not.
        cboSection.Items.Add("All")
        For i = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            cboSection.Items.Add(sprCustomize_Sheet1.Cells(i, 3).Text & "-" & sprCustomize_Sheet1.Cells(i, 2).Text)
        Next
ExitHere:
        Exit Sub
ErrHandler:
        MsgBox("frm143_NonSalaryTCS -PopulateNatureOfPaymentist :" & Err.Description)
        Resume ExitHere
    End Sub
    Private Sub btnF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF12.Click
        'T-2418 
        grpCustomize.Visible = True
        grpCustomize.BringToFront()
        ' The panel is sized 950 by 650 and placed at left 112, top 5, in front of the other
        ' controls.
        grpCustomize.Size = New Point(950, 650)
        grpCustomize.Left = 112
        grpCustomize.Top = 5
    End Sub

    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged
        On Error GoTo ErrHandler
        If blnFormLoad = True Then Exit Sub
        ' The first four characters of lblFY give the start year and the last four the end year.
        ' The yearly option spans 01/04 of the start year to 31/03 of the end year. Quarters 1 to
        ' 3 use the start year, and quarter 4 runs from 01/01 to 31/03 of the end year.
        Select Case cboQuarter.SelectedIndex
            Case 0  'Yearly
                mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            Case 1  'Quarter 1
                mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case 2  'Quarter 2
                mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case 3  'Quarter 3
                mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case 4  'Quarter 4
                mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
        End Select
        ' The previous acknowledgement number is blanked on every quarter change. Deductor,
        ' challan and transaction data are then reloaded in that order for the new period.
        txtPreviousAckNo.Text = ""
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)
ExitHere:
        Exit Sub
ErrHandler:
        MsgBox("Error at frm143_NonSalaryTCS : cboQuarter_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        On Error GoTo ErrHandler
        If blnFormLoad = True Then Exit Sub
        LoadChallanDetails()
        LoadAllTransaction(False)
ExitHere:
        Exit Sub
ErrHandler:
        MsgBox("Error at frm143_NonSalaryTCS : cboBranch_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

    Private Sub sprChallan_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprChallan_Sheet1.CellChanged
        On Error GoTo ErrHandler
        ' Change notices carrying a row or column of -1 are ignored.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Nothing is recalculated unless lblAssesseeNo holds a number.
        If Not (IsNumeric(lblAssesseeNo.Text)) Then Exit Sub
        ' Any change in columns 4 to 9 rewrites column 10 with their sum, and Val turns blank
        ' cells into 0. For example, 1000, 20 and 4 in columns 4, 5 and 6, with the rest blank,
        ' give 1024.
        If e.Column = 4 Or e.Column = 5 Or e.Column = 6 Or e.Column = 7 Or e.Column = 8 Or e.Column = 9 Then
            'TDS
            sprChallan_Sheet1.Cells(e.Row, 10).Value = Val(sprChallan_Sheet1.Cells(e.Row, 4).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 5).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 6).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 7).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 8).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 9).Value)
        End If
ExitHere:
        Exit Sub
ErrHandler:
        MsgBox("Error at frm143_NonSalaryTCS : sprChallan_Sheet1_CellChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

    Private Sub sprTransDetails_AutoFilteredColumn(sender As Object, e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles sprTransDetails.AutoFilteredColumn
        On Error GoTo ErrHandler
        Dim rowFilter As FarPoint.Win.Spread.HideRowFilter
        rowFilter = sprTransDetails_Sheet1.RowFilter
        ' When this returns Nothing, the full-sheet routine recomputes everything. Otherwise only
        ' the listed rows are summed, and the challan total and row colors are left as they were.
        Dim rows() As Integer = rowFilter.GetIntersectedFilteredInRows()
        If rows Is Nothing Then
            CalculateTDSAndChallanTotal()
        Else
            txtAmtPaidTotal.Text = ""
            txtTDSTotal.Text = ""
            Dim i As Integer
            For i = 0 To rows.Length - 1
                ' Column 10 is summed into the amount total and column 14 into the tax total. Each
                ' step re-reads the running text with Val, so the boxes hold plain, unformatted
                ' sums.
                txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(rows(i), 10).Value)
                txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(rows(i), 14).Value)
            Next
        End If
ExitHere:
        Exit Sub
ErrHandler:
        MsgBox("Error at frm143_NonSalaryTCS : sprTransDetails_AutoFilteredColumn " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

    Private Sub sprTransDetails_EnterCell(sender As Object, e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprTransDetails.EnterCell

    End Sub
    ''' <summary>
    ''' Walks every non-empty transaction row to color it and to add its amount and tax. The challan
    ''' total comes either from all challan rows or from the single row picked in cboChallanID.
    ''' </summary>
    Private Sub CalculateTDSAndChallanTotal()
        On Error GoTo ErrHandler
        Dim i As Integer
        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""
        txtChallanTotal.Text = ""
        For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
            ' A blank or "0" in column 19 leaves the row white; any other value paints the whole
            ' row pale green.
            Select Case sprTransDetails_Sheet1.Cells(i, 19).Text
                Case "0", ""
                    sprTransDetails_Sheet1.Rows(i).BackColor = Color.White
                Case Else
                    sprTransDetails_Sheet1.Rows(i).BackColor = Color.PaleGreen
            End Select

            ' A flag of "N" or "Y" in column 32 gives column 3 the color of the partial-match or
            ' match legend label. A blank makes it transparent, and any other value leaves it
            ' unchanged.
            Select Case sprTransDetails_Sheet1.Cells(i, 32).Text
                Case "N"
                    sprTransDetails_Sheet1.Cells(i, 3).BackColor = lblPartialMAtch.BackColor
                Case "Y"
                    sprTransDetails_Sheet1.Cells(i, 3).BackColor = lblMatch.BackColor
                Case ""
                    sprTransDetails_Sheet1.Cells(i, 3).BackColor = Color.Transparent
            End Select

            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(i, 10).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(i, 14).Value)
        Next
        ' No selection, blank text, "All" or index 1 all sum the whole challan sheet. From index 2
        ' onward, the combo index minus 2 picks the challan row; for example, index 4 reads column
        ' 10 of row 2.
        If cboChallanID.SelectedIndex = -1 Or cboChallanID.Text = "" Or cboChallanID.Text = "All" Or cboChallanID.SelectedIndex = 1 Then
            For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(i, 10).Value)
            Next
        Else
            ' The box was cleared above, so this is just that one row's amount.
            txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(cboChallanID.SelectedIndex - 2, 10).Value)
        End If

ExitHere:
        Exit Sub
ErrHandler:
        MsgBox("Error at frm143_NonSalaryTCS : CalculateTDSAndChallanTotal " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

    Private Sub sprTransDetails_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTransDetails.CellClick
        On Error GoTo ErrHandler
        If sprTransDetails_Sheet1.NonEmptyRowCount > 0 Then
            ' Column 0 holds the transaction id. A positive id loads that transaction into the
            ' entry area; anything else, including a blank, clears it.
            If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
                ' The flag is set True only for the length of the ShowTransaction call.
                blnShowTransaction = True
                ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
                blnShowTransaction = False
            Else
                ClearTransaction()
            End If
        Else
            ClearTransaction()
        End If
ExitHere:
        Exit Sub
ErrHandler:
        MsgBox("Error at frm143_NonSalaryTCS : sprTransDetails_CellClick " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub
    Private Sub sprTransDetails_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged
        On Error GoTo ErrHandler
        ' Works like the click handler, but without the empty-sheet check, so it reads column 0 of
        ' the active row directly.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If
ExitHere:
        Exit Sub
ErrHandler:
        MsgBox("Error at frm143_NonSalaryTCS : sprTransDetails_SelectionChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub
End Class
