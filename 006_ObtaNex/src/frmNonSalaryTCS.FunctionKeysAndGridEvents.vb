' Wires the form's function-key buttons, the section-customization panel, the quarter and branch
' pickers and the challan and transaction grids to the form's load, save and display routines. The
' F-key handlers only move focus or delegate to SaveTransaction, SaveChallanDetails,
' LoadAllTransaction, ClearTransaction and the challan download handler. The customization panel
' stores the checked section codes in TDS_CustomizeSection under form type '27EQ' and then
' rebuilds the section drop-down in the entry grid and the cboSection filter list. Changing the
' quarter or the branch reloads the challans and then the transactions, and changing the quarter
' also resets the period dates first; both handlers do nothing while blnFormLoad is True. Grid
' handlers keep the amount, tax and challan totals in step with what the grids show, and they open
' or clear a transaction when the active row changes.
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form


    Private Sub btnF2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.Click

        ' Focus has to land on the grid before the active cell is set, so that typing goes
        ' straight into row 0, column 1 of the entry sheet.
        sprEntry.Focus()
        sprEntry_Sheet1.SetActiveCell(0, 1)

    End Sub

    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click
        cboQuarter.Focus()

    End Sub


    Private Sub btnF4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF4.Click
        SaveChallanDetails()
    End Sub

    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click

        ' The save goes ahead without asking when column 9 of row 0 is blank or "NotPrepared", or
        ' when the return type is "Revised"; any other status needs a Yes in the confirmation box.
        If sprEntry_Sheet1.Cells(0, 9).Text = "" Or sprEntry_Sheet1.Cells(0, 9).Text = "NotPrepared" Or cboReturnType.Text = "Revised" Then

            SaveTransaction()

        Else

            If MsgBox("Msgbox Challan is already Prepared for this transaction. Do you want to Save this Transaction.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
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

    Private Sub btnF8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.Click
        ' F8 has no logic of its own and runs the challan download button's handler with the same
        ' arguments.
        btnDownloadChallan_Click(sender, e)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        On Error GoTo ErrorHandler
        Dim tblCustomizeSection As New DataTable
        Dim strSql As String
        Dim IntI As Integer
        Dim drCustomizeSection As DataRow
        Dim blnInsert As Boolean

        ' Checking the connection and the customize table comes before the delete, so both SQL
        ' statements below run against a table that exists.
        DataGateway.CheckDatabaseConnection()
        CheckCustomizeSectionTable()

        ' Every saved section for this assessee and form type is wiped first, so unchecking a row
        ' in the grid removes that section when the grid is written back.
        strSql = "Delete From TDS_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='27EQ'"
        Call RunSql(strSql)

        ' Because the delete has just run, this reload returns no rows for the assessee, and it
        ' gives the schema and the select command that UpdateDataSet later uses to write the new
        ' rows.
        strSql = "Select * From TDS_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='27EQ'"
        tblCustomizeSection = GetTable(strSql)

        For IntI = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1

            blnInsert = False

            If sprCustomize_Sheet1.Cells(IntI, 0).Value = True Then

                ' The lookup finds an existing row only when the same section code shows up
                ' earlier in this loop, so a repeated code in the grid reuses that row and is not
                ' inserted twice.
                If tblCustomizeSection.Select("SectionCode='" & sprCustomize_Sheet1.Cells(IntI, 3).Text & "'").Length = 0 Then

                    drCustomizeSection = tblCustomizeSection.NewRow
                    blnInsert = True

                Else
                    drCustomizeSection = tblCustomizeSection.Select("SectionCode='" & sprCustomize_Sheet1.Cells(IntI, 3).Text & "'")(0)
                End If

                drCustomizeSection("AssesseeNo") = Val(lblAssesseeNo.Text)
                drCustomizeSection("SectionCode") = sprCustomize_Sheet1.Cells(IntI, 3).Text
                drCustomizeSection("FormType") = "27EQ"
                ' Only rows created by NewRow are added; a reused row is already in the table and
                ' only has its fields overwritten.
                If blnInsert = True Then tblCustomizeSection.Rows.Add(drCustomizeSection)

            End If

        Next

        UpdateDataSet(strSql, tblCustomizeSection)
        ' Passing False rebuilds the entry drop-down from the checkboxes just saved, so the entry
        ' grid offers only the chosen sections.
        PopulateNatureOfPaymentist(False)
        grpCustomize.Visible = False
ExitHandler:
        Exit Sub

ErrorHandler:
        MsgBox("Error at frmNonSalaryTCS : btnOk_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        grpCustomize.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the section combo cell in the entry grid from the customize grid and the saved
    ''' sections. With blnLoadAll False and saved rows present, only matching rows are checked and
    ''' listed. With blnLoadAll False and no saved rows, every row is checked and every row is
    ''' listed. With blnLoadAll True the checkboxes are left as they are and every row is listed.
    ''' </summary>
    Private Sub PopulateNatureOfPaymentist(Optional blnLoadAll As Boolean = False)
        On Error GoTo ErrorHandler

        Dim tblCustomizeSection As DataTable
        Dim strSql As String
        Dim IntJ As Integer
        Dim objCellType As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        ' Each array starts with one empty element, so when nothing matches, the combo still gets
        ' a single blank item rather than an empty list.
        Dim strItems(0) As String, strItemsData(0) As String
        Dim shtCount As Short = 0

        DataGateway.CheckDatabaseConnection()
        CheckCustomizeSectionTable()

        strSql = "Select * From TDS_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='27EQ'"
        tblCustomizeSection = GetTable(strSql)

        objCellType.Editable = False
        objCellType.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        objCellType.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        objCellType.AutoCompleteSource = AutoCompleteSource.ListItems
        objCellType.ListWidth = 600
        objCellType.MaxDrop = 25

        If blnLoadAll = False Then
            For IntJ = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                ' Section codes are matched against column 3 of the customize grid, and column 2
                ' supplies the text shown in the list.
                If tblCustomizeSection.Select("SectionCode='" & sprCustomize_Sheet1.Cells(IntJ, 3).Text & "'").Length = 0 Then
                    sprCustomize_Sheet1.Cells(IntJ, 0).Value = False
                Else
                    sprCustomize_Sheet1.Cells(IntJ, 0).Value = True
                    ReDim Preserve strItems(shtCount)
                    ReDim Preserve strItemsData(shtCount)
                    strItems(shtCount) = sprCustomize_Sheet1.Cells(IntJ, 2).Text
                    strItemsData(shtCount) = sprCustomize_Sheet1.Cells(IntJ, 3).Text
                    shtCount = shtCount + 1
                End If
            Next
        End If

        ' A table with no saved rows means the assessee has never customized, so every section
        ' counts as selected.
        If tblCustomizeSection.Rows.Count = 0 And blnLoadAll = False Then
            For IntJ = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                sprCustomize_Sheet1.Cells(IntJ, 0).Value = True
            Next
        End If

        ' The counter is reset so that the full list below overwrites the arrays from index 0; for
        ' example, a table with no saved rows fills the arrays again with all N grid rows.
        shtCount = 0
        If tblCustomizeSection.Rows.Count = 0 Or blnLoadAll = True Then
            For IntJ = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                ReDim Preserve strItems(shtCount)
                ReDim Preserve strItemsData(shtCount)
                strItems(shtCount) = sprCustomize_Sheet1.Cells(IntJ, 2).Text
                strItemsData(shtCount) = sprCustomize_Sheet1.Cells(IntJ, 3).Text
                shtCount = shtCount + 1
            Next
        End If

        objCellType.Items = strItems
        objCellType.ItemData = strItemsData
        ' The cell stores the section code (ItemData), not the visible text, so code that reads
        ' row 3 of the entry sheet gets the code.
        objCellType.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData

        sprEntry_Sheet1.Cells(3, 1).CellType = objCellType

        ' The filter combo always lists "All" and then every section as "code-description", no
        ' matter which sections are checked.
        cboSection.Items.Clear()
        cboSection.Items.Add("All")
        For IntJ = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            cboSection.Items.Add(sprCustomize_Sheet1.Cells(IntJ, 3).Text & "-" & sprCustomize_Sheet1.Cells(IntJ, 2).Text)
        Next

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("frmNonSalaryTCS -PopulateNatureOfPaymentist :" & Err.Description)
        Resume ExitHandler
    End Sub


    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
        grpCustomize.Visible = True
        grpCustomize.BringToFront()
        grpCustomize.Size = New Point(950, 650)
        grpCustomize.Left = 112
        grpCustomize.Top = 5
    End Sub

    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged
        On Error GoTo ErrorHandler

        ' Setting the quarter while the form loads would otherwise set off three database reloads
        ' before the form is ready.
        If blnFormLoad = True Then Exit Sub

        ' lblFY is read as text whose first four characters are the starting year and whose last
        ' four are the ending year. Index 0 covers the whole year, and indexes 1 to 4 are the four
        ' quarters; the last quarter falls entirely in the ending year.
        Select Case cboQuarter.SelectedIndex
            Case 0
                mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            Case 1
                mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case 2
                mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case 3
                mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case 4
                mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
        End Select

        txtPreviousAckNo.Text = ""

        ' Deductor info loads first, then challans, then transactions, in that order, each working
        ' from the period dates set above.
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)

ExitHandler:
        Exit Sub
ErrorHandler:

        MsgBox("Error at frmNonSalaryTCS : cboQuarter_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler

    End Sub

    Private Sub cboBranch_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        On Error GoTo ErrorHandler

        If blnFormLoad = True Then Exit Sub

        LoadChallanDetails()
        LoadAllTransaction(False)

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmNonSalaryTCS : cboBranch_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler

    End Sub

    Private Sub sprChallan_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprChallan_Sheet1.CellChanged
        On Error GoTo ErrorHandler

        ' A column or row of -1 means the change is not tied to a single cell, so there is nothing
        ' to total.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        If IsNumeric(lblAssesseeNo.Text) = False Then Exit Sub 'Exit if Assessee No is not Selected

        If e.Column = 4 Or e.Column = 5 Or e.Column = 6 Or e.Column = 7 Or e.Column = 8 Or e.Column = 9 Then
            ' Column 10 holds the sum of columns 4 to 9 on the same row, and Val turns blanks into
            ' 0; for example, 100, 10 and 5 with three blank cells gives 115.
            sprChallan_Sheet1.Cells(e.Row, 10).Value = Val(sprChallan_Sheet1.Cells(e.Row, 4).Value) + _
                                                     Val(sprChallan_Sheet1.Cells(e.Row, 5).Value) + _
                                                     Val(sprChallan_Sheet1.Cells(e.Row, 6).Value) + _
                                                     Val(sprChallan_Sheet1.Cells(e.Row, 7).Value) + _
                                                     Val(sprChallan_Sheet1.Cells(e.Row, 8).Value) + _
                                                     Val(sprChallan_Sheet1.Cells(e.Row, 9).Value)
        End If

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmNonSalaryTCS : sprChallan_Sheet1_CellChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler

    End Sub

#Region "Calculate Total"
    ''' <summary>
    ''' When a column filter leaves a subset of rows, the amount total (column 10) and the tax total
    ''' (column 14) are worked out only over the rows still visible; the challan total is not
    ''' changed.
    ''' </summary>
    Private Sub sprTransDetails_AutoFilteredColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles sprTransDetails.AutoFilteredColumn

        On Error GoTo ErrorHandler

        Dim intI As Integer
        Dim m_Filter As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim arrFilteredInRows() As Integer

        arrFilteredInRows = m_Filter.GetIntersectedFilteredInRows
        ' Nothing means no filter is limiting the rows, so the full recalculation runs instead and
        ' also restores the row colors.
        If arrFilteredInRows Is Nothing Then
            CalculateTDSAndChallanTotal()
            Exit Sub
        End If

        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""

        For intI = 0 To arrFilteredInRows.Length - 1
            ' The text box doubles as the running total: Val reads back the sum so far and the new
            ' cell value is added to it.
            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(arrFilteredInRows(intI), 10).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(arrFilteredInRows(intI), 14).Value)
        Next

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmNonSalaryTCS : sprTransDetails_AutoFilteredColumn " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler

    End Sub

    Private Sub sprTransDetails_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprTransDetails.EnterCell

    End Sub

    ''' <summary>
    ''' Goes over every non-empty transaction row to color it and add up its amounts, then fills in
    ''' the challan total based on the challan picked in cboChallanID.
    ''' </summary>
    Private Sub CalculateTDSAndChallanTotal()
        On Error GoTo ErrorHandler

        Dim IntI As Integer
        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""
        txtChallanTotal.Text = ""

        For IntI = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

            ' A blank or "0" in column 19 leaves the row white, and any other value turns it pale
            ' green.
            Select Case sprTransDetails_Sheet1.Cells(IntI, 19).Text

                Case "0", ""
                    sprTransDetails_Sheet1.Rows(IntI).BackColor = Color.White

                Case Else
                    sprTransDetails_Sheet1.Rows(IntI).BackColor = Color.PaleGreen

            End Select

            ' Column 32 chooses the color of column 3 from the two legend labels, so the grid
            ' matches the legend; any value other than "N", "Y" or blank leaves the cell color as
            ' it was.
            Select Case sprTransDetails_Sheet1.Cells(IntI, 32).Text

                Case "N"
                    sprTransDetails_Sheet1.Cells(IntI, 3).BackColor = lblPartialMAtch.BackColor

                Case "Y"
                    sprTransDetails_Sheet1.Cells(IntI, 3).BackColor = lblMatch.BackColor

                Case ""
                    sprTransDetails_Sheet1.Cells(IntI, 3).BackColor = Color.Transparent

                Case Else

            End Select

            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(IntI, 10).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(IntI, 14).Value)

        Next

        ' No selection, a blank, "All" or index 1 adds up every challan row. Any other index picks
        ' a single challan row at index minus two, so index 2 reads row 0 and index 5 reads row 3.
        If cboChallanID.SelectedIndex = -1 Or cboChallanID.Text = "" Or cboChallanID.Text = "All" Or cboChallanID.SelectedIndex = 1 Then
            For IntI = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(IntI, 10).Value)
            Next
        Else
            txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(cboChallanID.SelectedIndex - 2, 10).Value)
        End If

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmNonSalaryTCS : CalculateTDSAndChallanTotal " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler

    End Sub
#End Region

    Private Sub sprTransDetails_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTransDetails.CellClick

        On Error GoTo ErrorHandler

        ' A positive value in column 0 of the active row is taken as the transaction id to show,
        ' while a zero or blank clears the entry area.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            ' The flag is True only while ShowTransaction runs and is set back to False right
            ' after it returns.
            blnShowTransaction = True
            ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmNonSalaryTCS : sprTransDetails_CellClick " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub


    ''' <summary>
    ''' Does the same work as the click handler, so moving through rows with the keyboard also shows
    ''' or clears the transaction.
    ''' </summary>
    Private Sub sprTransDetails_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged
        On Error GoTo ErrorHandler

        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmNonSalaryTCS : sprTransDetails_SelectionChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub


End Class
