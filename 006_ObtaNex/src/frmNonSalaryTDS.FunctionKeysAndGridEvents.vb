' Drives the non-salary deduction entry screen from the keyboard and its grids. Function-key
' buttons move focus or call the form's save, load, clear and challan-download routines, each
' trapping errors into a message box. A customize panel lets the user choose which master sections
' apply to this assessee. That choice is saved to TDS_CustomizeSection and then feeds the
' payment-nature dropdowns and section lists. Quarter and branch changes reload deductor, challan
' and transaction data, and the grid handlers keep the challan and TDS totals and the row colours
' current.
Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the caret in column 1 of the first entry row so typing can begin at once.
    ''' </summary>
    Private Sub btnF2_Click(sender As Object, e As EventArgs) Handles btnF2.Click
        sprEntry.Focus()
        sprEntry_Sheet1.SetActiveCell(0, 1)
    End Sub

    Private Sub btnF3_Click(sender As Object, e As EventArgs) Handles btnF3.Click
        cboQuarter.Focus()
    End Sub

    ''' <summary>
    ''' Every handler that uses On Error shows the failing routine's name and the error text, then
    ''' resumes at L0 and leaves. Errors raised inside the called routine therefore surface here and
    ''' do not end the program.
    ''' </summary>
    Private Sub btnF4_Click(sender As Object, e As EventArgs) Handles btnF4.Click
        On Error GoTo L1

        SaveChallanDetails()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "btnF4_Click " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnF5_Click(sender As Object, e As EventArgs) Handles btnF5.Click
        On Error GoTo L1

        ' Column 9 of the first entry row holds the challan status. A blank or "NotPrepared"
        ' status, or a Revised return, saves without asking; any other status needs the user to
        ' confirm first.
        If sprEntry_Sheet1.Cells(0, 9).Text = "" Or sprEntry_Sheet1.Cells(0, 9).Text = "NotPrepared" Or cboReturnType.Text = "Revised" Then
            SaveTransaction()
        Else
            If MsgBox("Msgbox Challan is already Prepared for this transaction. Do you want to Save this Transaction.", vbYesNo) = vbYes Then
                SaveTransaction()
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "btnF5_Click " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnF6_Click(sender As Object, e As EventArgs) Handles btnF6.Click
        On Error GoTo L1

        LoadAllTransaction(False)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "btnF6_Click " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnF7_Click(sender As Object, e As EventArgs) Handles btnF7.Click
        On Error GoTo L1

        ClearTransaction()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "btnF7_Click " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnF8_Click(sender As Object, e As EventArgs) Handles btnF8.Click
        On Error GoTo L1

        ' Reuses the download button's handler so F8 and the button behave the same.
        btnDownloadChallan_Click(sender, e)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "btnF8_Click " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        On Error GoTo L1

        Dim dt As New DataTable
        Dim dr As DataRow
        Dim strQry As String
        Dim i As Integer
        Dim blnNewRowAdded As Boolean

        ' Called before any read or write of the table, so its access never depends on call order
        ' elsewhere.
        CheckCustomizeSectionTable()

        ' The saved selection is replaced as a whole: old rows for this assessee and form type 26Q
        ' are deleted first, so unticked sections drop out.
        strQry = "Delete From TDS_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='26Q'"
        Connect.RunSql(strQry)

        ' After the delete this reload holds no rows for the key. It still supplies the schema and
        ' gives UpdateDataSet an adapter query.
        strQry = "Select * From TDS_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='26Q'"
        dt = Connect.GetTable(strQry)

        For i = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            blnNewRowAdded = False
            If sprCustomize_Sheet1.Cells(i, 0).Value = True Then
                ' Every ticked row becomes a new row unless an earlier ticked grid row already
                ' added the same section code. In that case the pending row is reused, so
                ' duplicate codes in the grid save only once.
                If dt.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'").Length = 0 Then
                    dr = dt.NewRow
                    blnNewRowAdded = True
                Else
                    dr = dt.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'")(0)
                End If
                dr!AssesseeNo = Val(lblAssesseeNo.Text)
                dr!SectionCode = sprCustomize_Sheet1.Cells(i, 3).Text
                dr!FormType = "26Q"
                If blnNewRowAdded Then
                    dt.Rows.Add(dr)
                End If
            End If
        Next
        ' Hands the rebuilt table and its select query to Connect.UpdateDataSet to write the
        ' pending rows.
        Connect.UpdateDataSet(strQry, dt)
        ' Rebuilds the dropdowns from the selection that was just saved, then hides the panel.
        PopulateNatureOfPaymentist(False)
        pnlCustomize.Visible = False
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "btnOk_Click " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        pnlCustomize.Visible = False
    End Sub

    ''' <summary>
    ''' Builds three lists from lstSecMaster: the entry-grid payment-nature dropdown, the challan
    ''' section column and cboSection. Entries are filtered by the saved customization unless
    ''' blnLoadAll is True or nothing is saved.
    ''' </summary>
    Private Sub PopulateNatureOfPaymentist(Optional blnLoadAll As Boolean = False)
        On Error GoTo L1

        Dim strQry As String = ""
        Dim dtTemp As New DataTable
        Dim intListCount As Integer
        Dim strSecList() As String
        Dim strValues() As String
        Dim strDescription() As String
        Dim strReturnSecCode() As String
        Dim cboList As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim cbo As FarPoint.Win.Spread.CellType.ComboBoxCellType

        CheckCustomizeSectionTable()

        strQry = "Select * From TDS_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='26Q'"
        dtTemp = Connect.GetTable(strQry)

        ' With no saved rows, or when all are forced, the arrays get an upper bound of 41.
        ' Otherwise the bound is the saved row count minus one, so 5 saved sections give indexes 0
        ' to 4.
        If dtTemp.Rows.Count = 0 Or blnLoadAll = True Then
            intListCount = 41
        Else
            intListCount = dtTemp.Rows.Count - 1
        End If


        ' ReDim takes an upper bound, so each parallel array holds intListCount + 1 slots. Any
        ' slot left unfilled stays Nothing.
        ReDim strSecList(intListCount)
        ReDim strValues(intListCount)
        ReDim strReturnSecCode(intListCount)
        ReDim strDescription(intListCount)

        ' Filtered mode keeps lstSecMaster order, not the table's order. A master entry is taken
        ' only when its code matches exactly one saved row.
        If blnLoadAll = False Then
            For i = 0 To lstSecMaster.Count - 1
                If dtTemp.Select("SectionCode='" & lstSecMaster(i).ReturnSecCode & "'").Length = 1 Then
                    strSecList(j) = lstSecMaster(i).NatureOfPayment
                    strValues(j) = lstSecMaster(i).ReturnSecCode
                    strDescription(j) = lstSecMaster(i).TDSSection
                    strReturnSecCode(j) = lstSecMaster(i).ReturnSecCode
                    j += 1
                End If
            Next
        End If


        ' In this mode every master entry is copied in order, and j restarts at 0 because the
        ' filtered loop above did not run.
        If dtTemp.Rows.Count = 0 Or blnLoadAll = True Then
            For i = 0 To lstSecMaster.Count - 1
                strSecList(j) = lstSecMaster(i).NatureOfPayment
                strValues(j) = lstSecMaster(i).ReturnSecCode
                strReturnSecCode(j) = lstSecMaster(i).ReturnSecCode
                strDescription(j) = lstSecMaster(i).TDSSection
                j += 1
            Next
        End If

        cboList = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        cboList.Editable = False
        cboList.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cboList.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cboList.AutoCompleteSource = AutoCompleteSource.ListItems
        cboList.ListWidth = 700
        cboList.MaxDrop = 26

        ' The dropdown shows NatureOfPayment but returns ItemData as the cell value, so cell (3,1)
        ' of the entry sheet stores the ReturnSecCode.
        cboList.Items = strSecList
        cboList.ItemData = strValues
        cboList.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        sprEntry_Sheet1.Cells(3, 1).CellType = cboList

        ' The challan column shows grouped codes. For example 94C1, 4C2 and the other 94C/4C
        ' variants all show as "94C", BA1 and BA2 show as "BA", and 4IA and 4IB show as "94I".
        ' Other codes are unchanged.
        For i = 0 To strReturnSecCode.Length - 1
            If strReturnSecCode(i) = "94C1" Or strReturnSecCode(i) = "94C2" Or strReturnSecCode(i) = "94C3" Or _
               strReturnSecCode(i) = "4C1" Or strReturnSecCode(i) = "4C2" Or strReturnSecCode(i) = "4C3" Then
                strReturnSecCode(i) = "94C"
            ElseIf strReturnSecCode(i) = "BA1" Then
                strReturnSecCode(i) = "BA"
            ElseIf strReturnSecCode(i) = "BA2" Then
                strReturnSecCode(i) = "BA"
            ElseIf strReturnSecCode(i) = "4IA" Or strReturnSecCode(i) = "4IB" Then
                strReturnSecCode(i) = "94I"
            End If
        Next

        ' strReturnSecCode is changed in place only after its values went into ItemData above. The
        ' entry dropdown therefore still returns the ungrouped codes.
        cbo = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        cbo.Items = strReturnSecCode

        sprChallan_Sheet1.Columns(3).CellType = cbo


        ' "All" always takes index 0, so each TDSSection description sits one index above its
        ' position in the arrays.
        cboSection.Items.Clear()
        cboSection.Items.Add("All")
        cboSection.Items.AddRange(strDescription)

L0:
        Exit Sub
L1:
        MsgBox("frmNonSalaryTDS -" + "PopulateNatureOfPaymentist" + " :" + Err.Description)
        Resume L0
    End Sub


    ''' <summary>
    ''' Fills the customize grid from lstSecMaster, with columns 1 to 3 holding section, nature and
    ''' return code. Column 0 is ticked when that code is already saved for this assessee and form
    ''' 26Q.
    ''' </summary>
    Private Sub btnF12_Click(sender As Object, e As EventArgs) Handles btnF12.Click

        Dim dt As DataTable
        Dim strQry As String
        Dim i As Int16


        pnlCustomize.Visible = True
        pnlCustomize.BringToFront()
        pnlCustomize.Location = New Point(177, 38)
        pnlCustomize.Size = New Point(1126, 782)
        sprCustomize.Width = pnlCustomize.Width - 30

        strQry = "Select * From TDS_CustomizeSection Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormType='26Q'"
        dt = Connect.GetTable(strQry)
        For i = 0 To lstSecMaster.Count - 1
            ' A row is added once i reaches the last row, which keeps one spare row at the end.
            ' Starting from 3 rows, i = 2 makes 4 rows and i = 3 makes 5.
            If i < sprCustomize_Sheet1.RowCount - 1 Then

            Else
                sprCustomize_Sheet1.RowCount += 1
            End If

            sprCustomize_Sheet1.Cells(i, 1).Text = lstSecMaster(i).TDSSection
            sprCustomize_Sheet1.Cells(i, 2).Text = lstSecMaster(i).NatureOfPayment
            sprCustomize_Sheet1.Cells(i, 3).Text = lstSecMaster(i).ReturnSecCode
            If dt.Select("SectionCode='" & sprCustomize_Sheet1.Cells(i, 3).Text & "'").Length = 0 Then
                sprCustomize_Sheet1.Cells(i, 0).Value = False
            Else
                sprCustomize_Sheet1.Cells(i, 0).Value = True
            End If

        Next
    End Sub

    Private Sub cboQuarter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboQuarter.SelectedIndexChanged
        On Error GoTo L1
        ' blnFormLoad stops the cascade of reloads while the form is still setting its controls
        ' up.
        If blnFormLoad = True Then
            Exit Sub
        End If

        ' The year parts come from lblFY: the first four characters give the starting year and the
        ' last four give the closing year. Index 0 spans the whole year, from 01/04 to 31/03.
        ' Indexes 1 to 3 use the starting year, and index 4 (January to March) uses the closing
        ' year.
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

        ' The old acknowledgement number is cleared, then deductor data is reloaded before the
        ' challans and transactions, which are reloaded for the new period.
        txtPreviousAckNo.Text = ""
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "cboQuarter_SelectedIndexChanged " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBranch.SelectedIndexChanged
        On Error GoTo L1
        If blnFormLoad = True Then
            Exit Sub
        End If
        ' A branch change keeps the deductor and period and reloads only the challans and
        ' transactions.
        LoadChallanDetails()
        LoadAllTransaction(False)

L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "cboBranch_SelectedIndexChanged " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub


    Private Sub sprChallan_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprChallan_Sheet1.CellChanged
        On Error GoTo L1
        ' Row or column -1 means a header change, which carries no amount.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Totals are only kept while a numeric assessee number is loaded.
        If IsNumeric(lblAssesseeNo.Text) = False Then Exit Sub
        ' Only the six amount columns 4 to 9 trigger the sum. Writing the result to column 10
        ' therefore does not re-enter this sum.
        If e.Column = 4 Or e.Column = 5 Or e.Column = 6 Or e.Column = 7 Or e.Column = 8 Or e.Column = 9 Then

            ' Val turns blank or non-numeric cells into 0. Amounts of 100, 10 and 5 with the other
            ' cells empty give 115 in column 10.
            sprChallan_Sheet1.Cells(e.Row, 10).Value = Val(sprChallan_Sheet1.Cells(e.Row, 4).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 5).Value) + _
                        Val(sprChallan_Sheet1.Cells(e.Row, 6).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 7).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 8).Value) + _
                        Val(sprChallan_Sheet1.Cells(e.Row, 9).Value)
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "sprChallan_Sheet1_CellChanged " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub sprTransDetails_AutoFilteredColumn(sender As Object, e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles sprTransDetails.AutoFilteredColumn
        On Error GoTo L1

        Dim objFilter As FarPoint.Win.Spread.HideRowFilter
        Dim intRow() As Integer
        Dim i As Integer

        objFilter = sprTransDetails_Sheet1.RowFilter
        ' This returns the rows that pass every active column filter. Nothing means no filter is
        ' active, so the full recalculation is used.
        intRow = objFilter.GetIntersectedFilteredInRows

        If intRow Is Nothing Then
            CalculateTDSAndChallanTotal()
        Else
            txtAmtPaidTotal.Text = ""
            txtTDSTotal.Text = ""
            ' Only the rows that pass the filter are summed: amount paid from column 9 and TDS
            ' from column 13. Each step parses the running text total back with Val.
            For i = 0 To intRow.Length - 1
                txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(intRow(i), 9).Value)
                txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(intRow(i), 13).Value)
            Next
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "sprTransDetails_AutoFilteredColumn " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub sprTransDetails_EnterCell(sender As Object, e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprTransDetails.EnterCell

    End Sub
    ''' <summary>
    ''' Colours each transaction row and totals amount paid, TDS and challan amounts into the three
    ''' total boxes, which start blank.
    ''' </summary>
    Private Sub CalculateTDSAndChallanTotal()
        On Error GoTo L5

        Dim i As Integer

        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""
        txtChallanTotal.Text = ""
        For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
            ' A value other than "0" or blank in column 18 turns the whole row pale green.
            Select Case sprTransDetails_Sheet1.Cells(i, 18).Text
                Case "0", ""
                    sprTransDetails_Sheet1.Rows(i).BackColor = Color.White
                Case Else
                    sprTransDetails_Sheet1.Rows(i).BackColor = Color.PaleGreen
            End Select
            ' The flag in column 31 colours column 3 with the colour of the match or partial-match
            ' legend label. Any value other than N, Y or blank leaves the colour as it was.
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
        ' No selection, blank, "All" or index 1 counts as all challans, and column 10 is summed
        ' over every challan row.
        If cboChallanID.SelectedIndex = -1 Or cboChallanID.Text = "" Or cboChallanID.Text = "All" Or cboChallanID.SelectedIndex = 1 Then
            For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(i, 10).Value)
            Next
        Else
            ' A specific choice maps list index n to challan row n - 2. Index 3, for example,
            ' reads row 1.
            txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(cboChallanID.SelectedIndex - 2, 10).Value)
        End If
L4:
        Exit Sub
L5:
        MsgBox("Error at frmNonSalaryTDS : " & "CalculateTDSAndChallanTotal " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L4
    End Sub

    Private Sub sprTransDetails_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTransDetails.CellClick
        ' Column 0 holds the transaction number, and a value of 0 or blank clears the entry area
        ' instead.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            ' blnShowTransaction is True only while ShowTransaction runs, so code reached during
            ' the load can tell it apart from user edits.
            blnShowTransaction = True
            ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If

    End Sub

    Private Sub sprTransDetails_SelectionChanged(sender As Object, e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged
        On Error GoTo L1
        ' Same rule as the click handler, so keyboard moves between rows also load or clear the
        ' entry.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : " & "sprTransDetails_SelectionChanged " & vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
