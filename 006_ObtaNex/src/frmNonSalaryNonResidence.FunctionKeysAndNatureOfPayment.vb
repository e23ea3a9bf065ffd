' Handles the function-key buttons and selection events of a tax entry form. It also manages, per
' assessee, which nature-of-payment section codes are offered for Form 27Q entries. Most function
' keys hand off to save, load, clear and download routines defined elsewhere in the form. The
' customize panel stores the ticked section codes in the TDS_CustomizeSection table, and
' PopulateNatureOfPaymentist reads that table back to keep the panel's tick boxes in step and to
' build the combo box cell in the entry grid. Quarter and branch changes rebuild the period and
' reload challans and transactions unless blnFormLoad is set, and two grid events keep challan and
' transaction totals current.
Option Explicit On

Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports Newtonsoft.Json.Linq

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F2 puts keyboard focus in the entry grid and makes row 0, column 1 the active cell, so
    ''' typing starts there.
    ''' </summary>
    Private Sub btnF2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.Click
        sprEntry.Focus()
        sprEntry_Sheet1.SetActiveCell(0, 1)
    End Sub

    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click
        cboQuarter.Focus()
    End Sub

    Private Sub btnF4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF4.Click
        SaveChallanDetails()
    End Sub

    ''' <summary>
    ''' F5 saves without asking when cell (0,9) of the entry sheet is empty or reads "NotPrepared",
    ''' or when the return type is "Revised". Any other value in that cell makes the user confirm
    ''' with Yes before SaveTransaction runs, as the message says a challan is already prepared.
    ''' </summary>
    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click


        If sprEntry_Sheet1.Cells(0, 9).Text = "" Or sprEntry_Sheet1.Cells(0, 9).Text = "NotPrepared" Or cboReturnType.Text = "Revised" Then
            SaveTransaction()
        Else
            If MsgBox("Msgbox Challan is already Prepared for this transaction. Do you want to save this transaction.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveTransaction()
            End If
        End If
    End Sub

    Private Sub btnF6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.Click
        LoadAllTransaction(False)
    End Sub

    Private Sub btnF7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.Click
        ClearTransaction()
    End Sub


    ''' <summary>
    ''' F8 reuses the download-challan button handler and passes the same sender and event arguments
    ''' through.
    ''' </summary>
    Private Sub btnF8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.Click

        btnDownloadChallan_Click(sender, e)

    End Sub


    ''' <summary>
    ''' Saves the customize panel by replacing the assessee's stored 27Q section list with the rows
    ''' currently ticked in column 0, using column 3 as the section code. It then rebuilds the entry
    ''' combo and closes the panel.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim tblCustomizeForm As New DataTable
        Dim strQuery As String
        Dim i As Integer
        Dim row As DataRow
        Dim blnAddRow As Boolean
        DataGateway.CheckDatabaseConnection()
        CheckCustomizeSectionTable()
        ' Every saved section for this assessee and form type is deleted first, so afterwards the
        ' table holds exactly the ticked rows. Val turns a non-numeric assessee label into 0
        ' before CLng.
        strQuery = "Delete From TDS_CustomizeSection Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FormType='27Q'"
        tblCustomizeForm = Connect.GetTable(strQuery)

        ' Re-reading after the delete gives an empty table that still has the column layout NewRow
        ' needs. strQuery keeps this select text because UpdateDataSet uses it to write the table
        ' back.
        strQuery = "Select * From TDS_CustomizeSection Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FormType='27Q'"
        tblCustomizeForm = Connect.GetTable(strQuery)

        For i = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            ' blnAddRow marks a newly created row. Only those rows are added to the table, because
            ' a row found by Select already belongs to it.
            blnAddRow = False
            'If there then update that row..

            If sprCustomize_Sheet1.Cells(i, 0).Value = True Then   'Need to Save That Row

                'New Entry
                If tblCustomizeForm.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'").Length = 0 Then
                    row = tblCustomizeForm.NewRow
                    blnAddRow = True
                Else
                    ' The table starts empty, so a match here only happens when the same section
                    ' code is ticked on more than one panel row. The earlier row is reused, so
                    ' each code is stored once.
                    row = tblCustomizeForm.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'")(0)
                End If
                row("AssesseeNo") = Val(lblAssesseeNo.Text)
                row("SectionCode") = sprCustomize_Sheet1.Cells(i, 3).Text
                row("FormType") = "27Q"
                If blnAddRow Then
                    tblCustomizeForm.Rows.Add(row)
                End If
            End If
        Next
        ' Writes the added rows back through the same select query that loaded the table.
        Connect.UpdateDataSet(strQuery, tblCustomizeForm)

        ' Rebuilds the entry-grid combo with False, so it offers only the codes just saved.
        PopulateNatureOfPaymentist(False)

        grpCustomize.Visible = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        grpCustomize.Visible = False
    End Sub


    ''' <summary>
    ''' Builds the nature-of-payment drop-down for entry cell (3,1). With blnLoadAll False and saved
    ''' rows present, the list holds only the saved codes, and the panel's tick boxes are reset to
    ''' match the table. With no saved rows, or blnLoadAll True, all 36 default codes are offered.
    ''' </summary>
    Private Sub PopulateNatureOfPaymentist(Optional ByVal blnLoadAll As Boolean = False)


        Dim strQuery As String = ""
        Dim tblCustomizeForm As New DataTable
        Dim intTotalNatureOfPaymentList As Integer
        DataGateway.CheckDatabaseConnection()
        CheckCustomizeSectionTable()

        strQuery = "Select * From TDS_CustomizeSection Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FormType='27Q'"
        tblCustomizeForm = Connect.GetTable(strQuery)

        ' The combo cannot be typed into freely: with Editable False and multi-character auto
        ' search, typed letters only move the selection to a matching list item.
        Dim cellTypeComboBoxNature As New FarPoint.Win.Spread.CellType.ComboBoxCellType

        cellTypeComboBoxNature.Editable = False
        cellTypeComboBoxNature.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cellTypeComboBoxNature.AutoCompleteMode = AutoCompleteMode.SuggestAppend        'Autocomplete mode prevents scrolling data when user types
        cellTypeComboBoxNature.AutoCompleteSource = AutoCompleteSource.ListItems
        cellTypeComboBoxNature.ListWidth = 0
        ' MaxDrop caps the visible drop-down at 35 rows.
        cellTypeComboBoxNature.MaxDrop = 35


        ' VB array bounds are upper indexes, so Dim items(n) gives n+1 slots. A bound of 35 gives
        ' 36 slots for the full default list. Five saved rows give a bound of 4, which is five
        ' slots.
        If tblCustomizeForm.Rows.Count = 0 Or blnLoadAll = True Then  'Provide All items to choose from
            intTotalNatureOfPaymentList = 35
        Else    'Provide only those list items which are saved in Section Table
            intTotalNatureOfPaymentList = tblCustomizeForm.Rows.Count - 1
        End If

        Dim items(intTotalNatureOfPaymentList) As String   'This variable will have the data that will be displayed to user
        Dim itemData(intTotalNatureOfPaymentList) As String    'This variable will have the data against which the selection is to be saved in Database.

        Dim j As Integer
        Dim k As Integer

        k = 0
        ' Walks the panel rows in grid order, so the customized list follows the panel's row
        ' order, not the table's. Every panel row's tick box is rewritten to show whether its code
        ' is saved.
        If blnLoadAll = False Then
            For j = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                If tblCustomizeForm.Select("SectionCode='" & sprCustomize_Sheet1.Cells(j, 3).Text & "'").Length = 0 Then
                    sprCustomize_Sheet1.Cells(j, 0).Value = False
                Else
                    sprCustomize_Sheet1.Cells(j, 0).Value = True
                    ' Maps each saved code to the description shown to the user. The code itself
                    ' is kept in itemData at the same index.
                    Select Case sprCustomize_Sheet1.Cells(j, 3).Text
                        Case "94E"
                            items(k) = "Payment to a non-resident foreign citizen sportsman/entertainer or non-resident sports association"
                            itemData(k) = "94E"
                        Case "195(1)"
                            items(k) = "Income from Foreign exchange assets payable to an Indian citizen"
                            itemData(k) = "195(1)"
                        Case "195(2)"
                            items(k) = "Income by way of long-term capital gains referred to in Sec 115E or section 112(1)(c)"
                            itemData(k) = "195(2)"

                        Case "195(3)"
                            items(k) = "Short-term capital-gains under section 111A"
                            itemData(k) = "195(3)"

                        Case "195(4)"
                            items(k) = "Long-term capital gains [not being covered by Sec10(33), 10(36) & 10(38)]"
                            itemData(k) = "195(4)"

                        Case "195(5)"
                            items(k) = "Income by way of interst payable by Govt./Indian concern on money borrowed or debt incurred by Govt. or Indian concern in foreign currency"
                            itemData(k) = "195(5)"

                        Case "195(6)"
                            items(k) = "Royalty"
                            itemData(k) = "195(6)"

                        Case "195(7)"
                            items(k) = "Fees for technical services where the agreement is made on or after April 1, 1976"
                            itemData(k) = "195(7)"

                        Case "195(8)"
                            items(k) = "Any other income"
                            itemData(k) = "195(8)"

                        Case "96B"
                            items(k) = "Income from units (including long-term capital gains on transfer of such units) to an offshore fund"
                            itemData(k) = "96B"

                        Case "96C"
                            items(k) = "Income from foreign currency bonds or GDR (including long-term capital gains on transfer of such bonds) (not being dividend)"
                            itemData(k) = "96C"

                        Case "96D"
                            items(k) = "Income of Foreign Institutional Investors from securities (not being dividend, short-term or long-term capital gain)"
                            itemData(k) = "96D"

                        Case "4LB"
                            items(k) = "Payment / Credit by way of interest by infrastructure debt fund"
                            itemData(k) = "4LB"

                        Case "4LC"
                            items(k) = "Payment / Credit of interest by an Indian specified company on foreign currency approved loan/ long-term infrastruture bonds from outside India"
                            itemData(k) = "4LC"

                        Case "4LD"
                            items(k) = "Interest on a rupee denominated bond of an Indian company or Government Security"
                            itemData(k) = "4LD"

                        Case "4BA"
                            items(k) = "Payment of the nature referred to in section 10(23FC) by business trust to unit holders"
                            itemData(k) = "4BA"

                        Case "BA1"
                            items(k) = "Certain income from units of a business trust(@5%)"
                            itemData(k) = "BA1"

                        Case "BA2"
                            items(k) = "Certain income in the form of dividend from units of a business trust(@10%)"
                            itemData(k) = "BA2"

                        Case "BA3"
                            items(k) = "Certain income from units of a business trust(@30%)"
                            itemData(k) = "BA3"

                        Case "LBB"
                            items(k) = "Income in respect of units of investment fund"
                            itemData(k) = "LBB"

                        Case "LBC"
                            items(k) = "Income in respect of investment in securitization trust"
                            itemData(k) = "LBC"


                        Case "2AA"
                            items(k) = "Payment of AccumulatedBalance Due - to an Employee by EPF"
                            itemData(k) = "2AA"

                        Case "94N"
                            items(k) = "Payment of certain amounts in cash i.e. TDS on cash withdrawal in excess of Rs 1 crore"
                            itemData(k) = "94N"

                        Case "4NF"
                            items(k) = "Payment of certain amounts in cash to non-filers"
                            itemData(k) = "4NF"

                        Case "94O"
                            items(k) = "TDS on E-commerce transations"
                            itemData(k) = "94O"

                        Case "LC1"
                            items(k) = "Income under clause (i) and (ia) of sub-section (2) of section 194LC"
                            itemData(k) = "LC1"

                        Case "LC2"
                            items(k) = "Income under clause (ib) of sub-section (2) of section 194LC"
                            itemData(k) = "LC2"

                        Case "LC3"
                            items(k) = "Income under clause (ic) of sub-section (2) of section 194LC"
                            itemData(k) = "LC3"

                        Case "94B"
                            items(k) = "Winnings from lottery or crossword puzzle, etc"
                            itemData(k) = "94B"

                        Case "4BP"
                            items(k) = "Winnings from  lottery or crossword puzzle, etc where consideration is made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such winnings are released"
                            itemData(k) = "4BP"

                        Case "9BA"
                            items(k) = "Winnings from online games"
                            itemData(k) = "9BA"

                        Case "4AP"
                            items(k) = "Net Winnings from online games where the net winnings are made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such net winnings are released"
                            itemData(k) = "4AP"

                        Case "4BB"
                            items(k) = "Winnings from horse race"
                            itemData(k) = "4BB"

                        Case "4NC"
                            items(k) = "Payment of certain amounts in cash to co-operative societies not covered by first proviso"
                            itemData(k) = "4NC"

                        Case "9FT"
                            items(k) = "First Proviso read with Third Proviso- Payment of certain amount in cash to non-filers being co-operative societies"
                            itemData(k) = "9FT"

                        Case "94T"
                            items(k) = "Payment of salary, remuneration, commission, bonus or interest to a partner of the firm"
                            itemData(k) = "94T"

                    End Select
                    ' k advances once for each panel row whose code is saved. It is the next free
                    ' slot in both arrays.
                    k = k + 1
                End If
            Next
        End If

        'If Data is blank then load all default data
        If tblCustomizeForm.Rows.Count = 0 Or blnLoadAll = True Then
            ' This block fills all 36 slots and overwrites anything the loop above put there. When
            ' blnLoadAll is True the loop was skipped, so the panel's tick boxes keep their
            ' current state. Here "2AA" comes before "LBC", which differs from the order of the
            ' Select Case above.
            items(0) = "Payment to a non-resident foreign citizen sportsman/entertainer or non-resident sports association"
            itemData(0) = "94E"
            items(1) = "Income from Foreign exchange assets payable to an Indian citizen"
            itemData(1) = "195(1)"
            items(2) = "Income by way of long-term capital gains referred to in Sec 115E or section 112(1)(c)"
            itemData(2) = "195(2)"
            items(3) = "Short-term capital-gains under section 111A"
            itemData(3) = "195(3)"
            items(4) = "Long-term capital gains [not being covered by Sec10(33), 10(36) & 10(38)]"
            itemData(4) = "195(4)"
            items(5) = "Income by way of interst payable by Govt./Indian concern on money borrowed or debt incurred by Govt. or Indian concern in foreign currency"
            itemData(5) = "195(5)"
            items(6) = "Royalty"
            itemData(6) = "195(6)"
            items(7) = "Fees for technical services where the agreement is made on or after April 1, 1976"
            itemData(7) = "195(7)"
            items(8) = "Any other income"
            itemData(8) = "195(8)"
            items(9) = "Income from units (including long-term capital gains on transfer of such units) to an offshore fund"
            itemData(9) = "96B"
            items(10) = "Income from foreign currency bonds or GDR (including long-term capital gains on transfer of such bonds) (not being dividend)"
            itemData(10) = "96C"
            items(11) = "Income of Foreign Institutional Investors from securities (not being dividend, short-term or long-term capital gain)"
            itemData(11) = "96D"
            items(12) = "Payment / Credit by way of interest by infrastructure debt fund"
            itemData(12) = "4LB"
            items(13) = "Payment / Credit of interest by an Indian specified company on foreign currency approved loan/ long-term infrastruture bonds from outside India"
            itemData(13) = "4LC"
            items(14) = "Interest on a rupee denominated bond of an Indian company or Government Security"
            itemData(14) = "4LD"
            items(15) = "Payment of the nature referred to in section 10(23FC) by business trust to unit holders"
            itemData(15) = "4BA"
            items(16) = "Certain income from units of a business trust(@5%)"
            itemData(16) = "BA1"
            items(17) = "Certain income in the form of dividend from units of a business trust(@10%)"
            itemData(17) = "BA2"
            items(18) = "Certain income from units of a business trust(@30%)"
            itemData(18) = "BA3"
            items(19) = "Income in respect of units of investment fund"
            itemData(19) = "LBB"
            items(20) = "Payment of AccumulatedBalance Due - to an Employee by EPF"
            itemData(20) = "2AA"
            items(21) = "Income in respect of investment in securitization trust"
            itemData(21) = "LBC"
            items(22) = "Payment of certain amounts in cash i.e. TDS on cash withdrawal in excess of Rs 1 crore"
            itemData(22) = "94N"
            items(23) = "Payment of certain amounts in cash to non-filers"
            itemData(23) = "4NF"
            items(24) = "TDS on E-commerce transations"
            itemData(24) = "94O"
            items(25) = "Income under clause (i) and (ia) of sub-section (2) of section 194LC"
            itemData(25) = "LC1"
            items(26) = "Income under clause (ib) of sub-section (2) of section 194LC"
            itemData(26) = "LC2"
            items(27) = "Income under clause (ic) of sub-section (2) of section 194LC"
            itemData(27) = "LC3"
            items(28) = "Winnings from lottery or crossword puzzle, etc"
            itemData(28) = "94B"
            items(29) = "Winnings from  lottery or crossword puzzle, etc where consideration is made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such winnings are released"
            itemData(29) = "4BP"
            items(30) = "Winnings from online games"
            itemData(30) = "9BA"
            items(31) = "Net Winnings from online games where the net winnings are made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such net winnings are released"
            itemData(31) = "4AP"
            items(32) = "Winnings from horse race"
            itemData(32) = "4BB"
            items(33) = "Payment of certain amounts in cash to co-operative societies not covered by first proviso"
            itemData(33) = "4NC"
            items(34) = "First Proviso read with Third Proviso- Payment of certain amount in cash to non-filers being co-operative societies"
            itemData(34) = "9FT"
            items(35) = "Payment of salary, remuneration, commission, bonus or interest to a partner of the firm"
            itemData(35) = "94T"


        End If

        ' items and itemData are parallel arrays: the entry at index i is displayed as items(i)
        ' and carries itemData(i).
        cellTypeComboBoxNature.Items = items
        cellTypeComboBoxNature.ItemData = itemData


        ' With EditorValue set to ItemData, the cell's value is the section code, for example
        ' "195(6)" rather than "Royalty". That code is what gets read from the cell.
        cellTypeComboBoxNature.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        ' Only cell (3,1) of the entry sheet receives this combo type. Other cells keep their own
        ' cell types.
        sprEntry_Sheet1.Cells(3, 1).CellType = cellTypeComboBoxNature

    End Sub


    ''' <summary>
    ''' F12 brings the customize panel in front of the other controls at a fixed position and size.
    ''' OK or Cancel hides it again.
    ''' </summary>
    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
        grpCustomize.Visible = True
        grpCustomize.BringToFront()
        grpCustomize.Location = New Point(100, 40)
        grpCustomize.Size = New Point(1248, 789)
    End Sub


    ''' <summary>
    ''' Sets the period range from the chosen quarter and then reloads deductor info, challans and
    ''' transactions. The handler does nothing while blnFormLoad is set, so none of these reloads
    ''' fire during form load.
    ''' </summary>
    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged
        If blnFormLoad Then
            Exit Sub
        End If
        ' The first four characters of lblFY are the start year Y1 and the last four are the end
        ' year Y2. Index 0 covers the whole year, from 01/04/Y1 to 31/03/Y2. Indexes 1 to 3 are
        ' the three quarters inside Y1. Index 4 runs from 01/01/Y2 to 31/03/Y2.
        Select Case cboQuarter.SelectedIndex
            Case 0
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
        ' The new period is in place before the previous acknowledgement number is cleared and the
        ' three loads run in order.
        txtPreviousAckNo.Text = ""
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)
    End Sub

    ''' <summary>
    ''' A branch change reloads challans and transactions but leaves the period and deductor info
    ''' unchanged. It is skipped during form load for the same reason as the quarter handler.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        If blnFormLoad Then
            Exit Sub
        End If
        LoadChallanDetails()
        LoadAllTransaction(False)
    End Sub

    ''' <summary>
    ''' Keeps column 10 of a challan row as the sum of columns 4 to 9 whenever one of those cells
    ''' changes.
    ''' </summary>
    Private Sub sprChallan_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprChallan_Sheet1.CellChanged
        ' An index of -1 means the event did not come from a single data cell, so there is nothing
        ' to total.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Without a numeric assessee number there is no assessee loaded, so edits are not
        ' totalled.
        If Not IsNumeric(lblAssesseeNo.Text) Then
            Exit Sub
        End If

        ' Val treats blank cells as 0. For example, 100, 10, blank, blank, 5 and blank in columns
        ' 4 to 9 put 115 in column 10.
        If e.Column = 4 Or e.Column = 5 Or e.Column = 6 Or e.Column = 7 Or e.Column = 8 Or e.Column = 9 Then
            sprChallan_Sheet1.Cells(e.Row, 10).Value = Val(sprChallan_Sheet1.Cells(e.Row, 4).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 5).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 6).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 7).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 8).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 9).Value)
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the amount-paid and TDS totals over only the rows the transaction grid's filter
    ''' leaves showing.
    ''' </summary>
    Private Sub sprTransDetails_AutoFilteredColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles sprTransDetails.AutoFilteredColumn
        Dim rowFilter As FarPoint.Win.Spread.HideRowFilter
        rowFilter = sprTransDetails_Sheet1.RowFilter
        Dim intRowLength() As Integer
        intRowLength = rowFilter.GetIntersectedFilteredInRows

        ' When the filter reports no row list, CalculateTDSAndChallanTotal recomputes the totals
        ' instead and the loop is skipped.
        If intRowLength Is Nothing Then
            CalculateTDSAndChallanTotal()
            Exit Sub
        End If
        Dim i As Integer
        ' The boxes are blanked so that Val starts the running sums from 0. Each pass reads the
        ' text back, adds one row's value and stores the new sum as text.
        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""

        For i = 0 To intRowLength.Length - 1
            ' Only the rows still shown by the filter are summed: column 10 for amount paid and
            ' column 14 for TDS.
            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(intRowLength(i), 10).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(intRowLength(i), 14).Value)
        Next

    End Sub

End Class
