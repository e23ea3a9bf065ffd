' Handles row-level editing on the two Form 15H supplement grids and fills both grids from saved
' Form 15H records. Each basic-detail row gets a UIN in column 3, built from the serial in column
' 2, the first four and last two characters of lblFY, and txtTAN. Each income row copies the UIN
' and name of its parent basic row into columns 1 and 2. In both grids, column 0 does two jobs: a
' positive Value is read as the database ID that the delete handlers use, and the edit handlers
' set its Tag to "1". The error-trapped handlers show a message naming the method and then exit.
Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The "Original" return type hides grid column 1 and the acknowledgement label and box, and
    ''' any other type shows them. The visibility is set before the three reload calls, which then
    ''' run in a fixed order.
    ''' </summary>
    Private Sub cboReturnType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReturnType.SelectedIndexChanged
        If cboReturnType.Text = "Original" Then
            sprBasicDetails_Sheet1.Columns(1).Visible = False
            lblAckNo.Visible = False
            txtAckNo.Visible = False
        Else
            sprBasicDetails_Sheet1.Columns(1).Visible = True
            lblAckNo.Visible = True
            txtAckNo.Visible = True
        End If
        LoadDetails()
        ' The form's own button handler is called directly with this event's sender and arguments,
        ' so a return-type change also runs that fill step.
        btnFillFromMaster_Click(sender, e)
        LoadAuthorizePersonDetails()
    End Sub

    Private Sub InsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertRow.Click
        ' Rows.Add inserts one blank row at the active row index, so existing rows from that point
        ' move down by one.
        sprBasicDetails_Sheet1.Rows.Add(sprBasicDetails_Sheet1.ActiveRowIndex, 1)
    End Sub

    Private Sub InsertIncomeRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertIncomeRow.Click
        sprIncomeDetails_Sheet1.Rows.Add(sprIncomeDetails_Sheet1.ActiveRowIndex, 1)
    End Sub

    Private Sub sprBasicDetails_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprBasicDetails_Sheet1.CellChanged
        ' Event arguments with a row or column of -1 do not point at a single cell, so they are
        ' ignored before any Tag or UIN is written.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub

        ' Any edit in the row marks it by setting the Tag of its column 0 cell to "1".
        sprBasicDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
        ' Column 1 is the column that cboReturnType shows or hides. An edit there rebuilds this
        ' row's UIN at once, and generateUINNo then rebuilds every row anyway.
        If e.Column = 1 Then
            If IsNumeric(sprBasicDetails_Sheet1.Cells(e.Row, 2).Text) = True Then
                ' With lblFY "2023-2024", a serial of 7 and TAN text T, this gives "H" +
                ' "000000007" + "2023" + "24" + T, which is "H000000007202324T".
                sprBasicDetails_Sheet1.Cells(e.Row, 3).Text = "H" & Format(Val(sprBasicDetails_Sheet1.Cells(e.Row, 2).Value), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text
            Else
                sprBasicDetails_Sheet1.Cells(e.Row, 3).Text = ""
            End If
        End If
        generateUINNo()
    End Sub

    ''' <summary>
    ''' Rebuilds column 3 for every row up to NonEmptyRowCount, using the same formula as the
    ''' CellChanged handler. A row whose column 2 is not numeric gets an empty UIN instead of
    ''' keeping a stale one. The loop counter is a Short, which sets its upper limit.
    ''' </summary>
    Private Sub generateUINNo()
        Dim i As Short
        For i = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            If IsNumeric(sprBasicDetails_Sheet1.Cells(i, 2).Text) = True Then
                sprBasicDetails_Sheet1.Cells(i, 3).Text = "H" & Format(Val(sprBasicDetails_Sheet1.Cells(i, 2).Value), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text
            Else
                sprBasicDetails_Sheet1.Cells(i, 3).Text = ""
            End If
        Next
    End Sub

    Private Sub sprIncomeDetails_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprIncomeDetails_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        sprIncomeDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub

    Private Sub DeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRow.Click
        On Error GoTo L1
        ' Column 0 of the active row is read before the prompt. Val turns blank or non-numeric
        ' text into 0, which marks the row as not yet saved.
        Dim RetuVal As Long = Val(sprBasicDetails_Sheet1.Cells(sprBasicDetails_Sheet1.ActiveRowIndex, 0).Value)

        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' A saved row has its database record deleted by ID before the grid row is removed. An
            ' unsaved row only leaves the grid.
            If (RetuVal > 0) Then
                Dim sSQL As String
                DataGateway.CheckDatabaseConnection()
                sSQL = "Delete from TDS_Form15HSupBasicDetail Where ID =" & RetuVal.ToString
                Connect.RunSql((sSQL))
                sprBasicDetails_Sheet1.RemoveRows(sprBasicDetails_Sheet1.ActiveRowIndex, 1)
            Else
                sprBasicDetails_Sheet1.RemoveRows(sprBasicDetails_Sheet1.ActiveRowIndex, 1)
            End If
        End If

L0:
        Exit Sub
L1:
        MsgBox("FrmForm15HSupplement - DeleteRow_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

    Private Sub DeleteIncomeRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteIncomeRows.Click
        On Error GoTo L1
        ' Same flow as DeleteRow_Click, but on the income grid and TDS_Form15HSupIncomeDetail. A
        ' zero or non-numeric ID in column 0 skips the database delete.
        Dim RetuVal As Long = Val(sprIncomeDetails_Sheet1.Cells(sprIncomeDetails_Sheet1.ActiveRowIndex, 0).Value)

        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If (RetuVal > 0) Then
                Dim sSQL As String
                DataGateway.CheckDatabaseConnection()
                sSQL = "Delete from TDS_Form15HSupIncomeDetail Where ID =" & RetuVal.ToString
                Connect.RunSql((sSQL))
                sprIncomeDetails_Sheet1.RemoveRows(sprIncomeDetails_Sheet1.ActiveRowIndex, 1)
            Else
                sprIncomeDetails_Sheet1.RemoveRows(sprIncomeDetails_Sheet1.ActiveRowIndex, 1)
            End If
        End If

L0:
        Exit Sub
L1:
        MsgBox("FrmForm15HSupplement - DeleteIncomeRows_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

    Private Sub DeleteBulkRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteBulkRow.Click
        On Error GoTo L1
        Dim RetuValList As String = ""
        Dim fromRow As Integer
        Dim RowNum(2) As String
        ' The input is split on "-" into 1-based row numbers, and Split replaces the array
        ' declared above. Input with no dash leaves RowNum(1) missing, which raises an error that
        ' L1 reports.
        RowNum = Split(InputBox("Please Provide the Proper range of Rows seperated by dash is to be Deleted, Ex.0 - 5 ", , , -1, -1), "-")
        fromRow = RowNum(0)
        Dim NoOfRow As Integer = RowNum(1)
        ' Worked example: input "2-5" gives fromRow 2 and NoOfRow 5 - 2 + 1 = 4. The loop then
        ' visits zero-based rows 1 to 4, and RemoveRows(1, 4) removes those same rows.
        NoOfRow = NoOfRow - fromRow + 1
        ' A reversed range such as "5-2" gives a negative count (-2), so nothing is asked or
        ' deleted. A range with equal ends gives 1.
        If Not NoOfRow < 0 Then
            If MsgBox("Do you want to delete total " & NoOfRow.ToString & " Rows ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Only rows whose column 0 holds a positive ID are added to the comma-separated
                ' list. Unsaved rows in the range are removed from the grid without any SQL.
                For i As Integer = fromRow - 1 To Val(RowNum(1)) - 1
                    Dim RetuVal As Long = Val(sprBasicDetails_Sheet1.Cells(i, 0).Value)
                    If (RetuVal > 0) Then
                        If RetuValList = "" Then
                            RetuValList = RetuVal.ToString
                        Else
                            RetuValList = RetuValList & ", " & RetuVal.ToString
                        End If
                    End If
                Next i
                ' One IN(...) delete covers all saved rows in the range. When none are saved the
                ' SQL is skipped, but the grid rows are still removed.
                If RetuValList <> "" Then
                    Dim sSQL As String
                    DataGateway.CheckDatabaseConnection()
                    sSQL = "Delete from TDS_Form15HSupBasicDetail Where ID IN(" & RetuValList & ")"
                    Connect.RunSql((sSQL))
                End If
                sprBasicDetails_Sheet1.RemoveRows(fromRow - 1, NoOfRow)
            End If
        End If

L0:
        Exit Sub
L1:
        MsgBox("FrmForm15HSupplement - DeleteBulkRow_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

    Private Sub DeleteBulkIncomeRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteBulkIncomeRow.Click
        On Error GoTo L1

        Dim RetuValList As String = ""
        Dim fromRow As Integer
        Dim RowNum(2) As String
        ' Same range parsing and arithmetic as DeleteBulkRow_Click. For example, "3-3" deletes
        ' only the third income row.
        RowNum = Split(InputBox("Please Provide the Proper range of Rows seperated by dash is to be Deleted, Ex.0 - 5 ", , , -1, -1), "-")
        fromRow = RowNum(0)
        Dim NoOfRow As Integer = RowNum(1)
        NoOfRow = NoOfRow - fromRow + 1
        If Not NoOfRow < 0 Then
            If MsgBox("Do you want to delete total " & NoOfRow.ToString & " Rows ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For i As Integer = fromRow - 1 To Val(RowNum(1)) - 1
                    Dim RetuVal As Long = Val(sprIncomeDetails_Sheet1.Cells(i, 0).Value)
                    If (RetuVal > 0) Then
                        If RetuValList = "" Then
                            RetuValList = RetuVal.ToString
                        Else
                            RetuValList = RetuValList & ", " & RetuVal.ToString
                        End If
                    End If
                Next i
                If RetuValList <> "" Then
                    Dim sSQL As String
                    DataGateway.CheckDatabaseConnection()
                    ' IDs are gathered from column 0 of the income grid and deleted from
                    ' TDS_Form15HSupIncomeDetail in one statement.
                    sSQL = "Delete from TDS_Form15HSupIncomeDetail Where ID IN(" & RetuValList & ")"
                    Connect.RunSql((sSQL))
                End If
                sprIncomeDetails_Sheet1.RemoveRows(fromRow - 1, NoOfRow)
            End If
        End If

L0:
        Exit Sub
L1:
        MsgBox("FrmForm15HSupplement - DeleteBulkIncomeRow_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

    Private Sub btnFillFrom15H_Click(sender As Object, e As EventArgs) Handles btnFillFrom15H.Click
        On Error GoTo L5
        If MsgBox("This will import data from already saved Form 15H for this Deductor. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DataGateway.CheckDatabaseConnection()
            Dim SQl, PY, yyyymmPY, PW, yyyymmPW As String
            Dim dt As New DataTable
            Dim DtIncome As New DataTable
            Dim dr As DataRow
            Dim drIncome As DataRow
            Dim FromDate As String = ""
            Dim ToDate As String = ""
            Dim DoDR As String
            Dim i, Incomei As Integer

            ' The quarter sets the date window. Q1 to Q3 take their year from the first four
            ' characters of lblFY and Q4 from the last four, so "2023-2024" gives Q4 the window
            ' 01/01/2024 to 31/03/2024. Any other quarter text leaves both dates empty, and the
            ' CDate calls below then fail into L5.
            Select Case cboQuarter.Text
                Case "Q1"
                    FromDate = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    ToDate = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q2"
                    FromDate = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    ToDate = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q3"
                    FromDate = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    ToDate = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q4"
                    FromDate = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    ToDate = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            End Select

            ' Both grids are cleared of data, keeping their row counts and formatting, so the
            ' import starts writing at row 0. Cells outside the quarter window stay empty.
            sprBasicDetails_Sheet1.ClearRange(0, 0, sprBasicDetails_Sheet1.RowCount, sprBasicDetails_Sheet1.ColumnCount, True)
            sprIncomeDetails_Sheet1.ClearRange(0, 0, sprIncomeDetails_Sheet1.RowCount, sprIncomeDetails_Sheet1.ColumnCount, True)
            ' All income rows for this assessee number and year are loaded once, sorted by
            ' ParentID and then ID. Each basic record then filters this table instead of querying
            ' again.
            SQl = "Select * From TDS_Form15HIncome where AssesseeNo= " & CLng(Val(lblAssesseeNo.Text)).ToString & "  and FY='" & Replace(lblFY.Text, "'", "''") & "' Order by ParentID,ID"
            DtIncome = Connect.GetTable(SQl)
            ' Incomei and i are the next-free-row counters for the two grids and start at -1
            ' because they are increased before each write. Incomei keeps running across parents,
            ' so the income rows of all parents are stacked one after another.
            Incomei = -1
            i = -1

            SQl = "Select * From TDS_Form15HNew Where AssesseeNo=" & CLng(Val(lblAssesseeNo.Text)).ToString & " and FY='" & Replace(lblFY.Text, "'", "''") & "'"
            dt = Connect.GetTable(SQl)

            If dt.Rows.Count > 0 Then
                For ii As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(ii)
                    DoDR = dr("DateofDeclarationReceived").ToString()
                    ' Records whose declaration date does not parse, or falls outside the window,
                    ' are skipped. The window ends are day/month/year strings, so the comparison
                    ' depends on CDate reading them in that order.
                    If IsDate(DoDR) Then
                        If CDate(DoDR) >= CDate(FromDate) And CDate(DoDR) <= CDate(ToDate) Then
                            i = i + 1
                            ' The sheet grows by five rows at a time when the source index ii
                            ' reaches the last sheet row. Blank rows are added at the end rather
                            ' than one per record.
                            If ii >= sprBasicDetails_Sheet1.RowCount - 1 Then
                                sprBasicDetails_Sheet1.RowCount = sprBasicDetails_Sheet1.RowCount + 5
                            End If

                            Dim Id As Integer = Val(dr("ID").ToString())
                            Dim UIN As String = dr("UIN").ToString()
                            ' Every "H" is removed from the stored UIN, and Val keeps only the
                            ' leading numeric part as the serial in column 2. Column 3 is then
                            ' rebuilt from that serial with the current lblFY and txtTAN.
                            UIN = Replace(UIN, "H", "")
                            sprBasicDetails_Sheet1.Cells(i, 0).Tag = "1"
                            sprBasicDetails_Sheet1.Cells(i, 2).Text = Val(UIN)
                            If IsNumeric(sprBasicDetails_Sheet1.Cells(i, 2).Text) = True Then
                                sprBasicDetails_Sheet1.Cells(i, 3).Text = "H" & Format(Val(sprBasicDetails_Sheet1.Cells(i, 2).Value), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text
                            Else
                                sprBasicDetails_Sheet1.Cells(i, 3).Text = ""
                            End If
                            sprBasicDetails_Sheet1.Cells(i, 4).Text = dr("NameOfAssessee").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 5).Text = dr("PAN").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 6).Text = dr("DOB").ToString()
                            PY = dr("PY").ToString()
                            ' A year text such as "2023-2024" is shortened to its first five
                            ' characters plus its last two, giving "2023-24". Text shorter than
                            ' five characters becomes empty.
                            If PY.Length >= 5 Then
                                yyyymmPY = Microsoft.VisualBasic.Left(PY, 5) & Microsoft.VisualBasic.Right(PY, 2)
                            Else
                                yyyymmPY = ""
                            End If
                            sprBasicDetails_Sheet1.Cells(i, 8).Text = yyyymmPY
                            sprBasicDetails_Sheet1.Cells(i, 9).Text = dr("Flat").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 11).Text = dr("Premises").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 10).Text = dr("Road").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 12).Text = dr("Area").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 13).Text = dr("Town").ToString()
                            ' An empty state is written as "-1" rather than left blank. The
                            ' assessed-to-tax column below follows the same rule.
                            If dr("state").ToString() <> "" Then
                                sprBasicDetails_Sheet1.Cells(i, 16).Text = dr("state").ToString()
                            Else
                                sprBasicDetails_Sheet1.Cells(i, 16).Text = -1
                            End If
                            sprBasicDetails_Sheet1.Cells(i, 14).Text = dr("PIN").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 18).Text = dr("Email").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 19).Text = dr("STD").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 20).Text = dr("Telephone").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 21).Text = dr("Mobile").ToString()
                            If dr("WhetherAssessedToTax").ToString() <> "" Then
                                sprBasicDetails_Sheet1.Cells(i, 22).Text = dr("WhetherAssessedToTax").ToString
                            Else
                                sprBasicDetails_Sheet1.Cells(i, 22).Text = -1
                            End If
                            PW = dr("LatestAYAssessed").ToString()
                            If PW.Length >= 5 Then
                                yyyymmPW = Microsoft.VisualBasic.Left(PW, 5) & Microsoft.VisualBasic.Right(PW, 2)
                            Else
                                yyyymmPW = ""
                            End If
                            sprBasicDetails_Sheet1.Cells(i, 23).Text = yyyymmPW
                            sprBasicDetails_Sheet1.Cells(i, 24).Text = Val(dr("EstimatedDeclarationIncome").ToString())
                            sprBasicDetails_Sheet1.Cells(i, 25).Text = Val(dr("EstimatedTotalPIIncome").ToString())
                            sprBasicDetails_Sheet1.Cells(i, 26).Text = dr("TotalNoOf15H").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 27).Text = Val(dr("AgrAmtOfIncome15H").ToString())
                            sprBasicDetails_Sheet1.Cells(i, 28).Text = dr("DateofDeclarationReceived").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 29).Text = dr("AmountOfIncome").ToString()
                            sprBasicDetails_Sheet1.Cells(i, 30).Text = dr("DateOfIncomecredited").ToString()
                            ' Child income rows are matched to this record by ParentID equal to
                            ' its ID. Records with no match add no income rows.
                            If DtIncome.Select("ParentID=" & Id.ToString).Length > 0 Then
                                For iii As Integer = 0 To Val(DtIncome.Select("ParentID=" & Id.ToString).Length) - 1
                                    ' The income grid grows by five rows when the next write index
                                    ' reaches its last row, so Incomei + 1 always has a row to
                                    ' write to.
                                    If Incomei + 1 >= sprIncomeDetails_Sheet1.RowCount - 1 Then
                                        sprIncomeDetails_Sheet1.RowCount = sprIncomeDetails_Sheet1.RowCount + 5
                                    End If
                                    Incomei = Incomei + 1
                                    drIncome = DtIncome.Select("ParentID=" & Id.ToString)(iii)
                                    sprIncomeDetails_Sheet1.Cells(Incomei, 0).Tag = "1"
                                    sprIncomeDetails_Sheet1.Cells(Incomei, 1).Text = sprBasicDetails_Sheet1.Cells(i, 3).Text  'Form 15H UIN
                                    sprIncomeDetails_Sheet1.Cells(Incomei, 2).Text = sprBasicDetails_Sheet1.Cells(i, 4).Text   'Name
                                    sprIncomeDetails_Sheet1.Cells(Incomei, 3).Text = drIncome("IDNoOfAccount").ToString()
                                    Dim SectionUnderWhichTaxDeductible As String = drIncome("SectionUnderWhichTaxDeductible").ToString()
                                    ' Order matters here, because "194" is a substring of 194A,
                                    ' 194EE and 194K, and so it is tested last. For example,
                                    ' "194K" fails the earlier tests and gets the 194K text. A
                                    ' section matching none of the tests leaves column 4 blank.
                                    If SectionUnderWhichTaxDeductible.Contains("192A") Then
                                        sprIncomeDetails_Sheet1.Cells(Incomei, 4).Text = "192A-Payment of accumulated balance due to an employee"
                                    ElseIf SectionUnderWhichTaxDeductible.Contains("193") Then
                                        sprIncomeDetails_Sheet1.Cells(Incomei, 4).Text = "193-Interest on securities"
                                    ElseIf SectionUnderWhichTaxDeductible.Contains("194A") Then
                                        sprIncomeDetails_Sheet1.Cells(Incomei, 4).Text = "194A-Interest other than Interest on securities"
                                    ElseIf SectionUnderWhichTaxDeductible.Contains("194EE") Then
                                        sprIncomeDetails_Sheet1.Cells(Incomei, 4).Text = "194EE-Payments in respect of deposits under National Savings Scheme"
                                    ElseIf SectionUnderWhichTaxDeductible.Contains("194K") Then
                                        sprIncomeDetails_Sheet1.Cells(Incomei, 4).Text = "194K-Income in respect of units"
                                    ElseIf SectionUnderWhichTaxDeductible.Contains("194") Then
                                        sprIncomeDetails_Sheet1.Cells(Incomei, 4).Text = "194-Dividends"
                                    End If
                                    sprIncomeDetails_Sheet1.Cells(Incomei, 5).Text = drIncome("NatureOfIncome").ToString()
                                    ' The amount is stored through Value as a number from Val, so
                                    ' a blank or non-numeric amount becomes 0.
                                    sprIncomeDetails_Sheet1.Cells(Incomei, 6).Value = Val(drIncome("AmountOfIncome").ToString())
                                Next iii
                            End If
                        End If
                    End If
                Next
            End If
        End If
L4:
        Exit Sub
L5:
        MsgBox("FrmForm15HSupplement - btnFillFrom15H_Click :" & vbNewLine & Err.Description)
        Resume L4
    End Sub

    Private Sub sprIncomeDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprIncomeDetails.KeyDown
        ' Any key press in the income grid marks the active row, even keys that change nothing.
        sprIncomeDetails_Sheet1.Cells(sprIncomeDetails_Sheet1.ActiveRowIndex, 0).Tag = "1"
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            Dim I As Integer = sprIncomeDetails_Sheet1.ActiveRowIndex
            Dim J As Integer = sprIncomeDetails_Sheet1.ActiveColumnIndex
            ' Delete or Escape clears the active cell only when it is selected and neither its
            ' column nor the cell is locked.
            If sprIncomeDetails_Sheet1.IsSelected(I, J) And sprIncomeDetails_Sheet1.Columns(J).Locked = False Then
                If sprIncomeDetails_Sheet1.Cells(I, J).Locked = False Then
                    sprIncomeDetails_Sheet1.Cells(I, J).ResetText()
                End If
            End If
        Else
            If e.KeyCode = Keys.Enter Then
                ' Enter moves right from columns 2, 3 and 5. From column 6 it wraps to column 1 of
                ' the next row. Other columns get no move here.
                Select Case sprIncomeDetails_Sheet1.ActiveColumnIndex
                    Case 2, 3, 5
                        sprIncomeDetails_Sheet1.SetActiveCell(sprIncomeDetails_Sheet1.ActiveRowIndex, sprIncomeDetails_Sheet1.ActiveColumnIndex + 1)
                    Case 6
                        sprIncomeDetails_Sheet1.SetActiveCell(sprIncomeDetails_Sheet1.ActiveRowIndex + 1, 1)
                End Select
            End If
        End If
    End Sub

    Private Sub sprIncomeDetails_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles sprIncomeDetails.LeaveCell
        On Error GoTo L1
        sprIncomeDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
        Dim sec_details As String = sprIncomeDetails_Sheet1.Cells(e.Row, 4).Text
        ' When leaving column 4, the text between its first and second dash is copied into column
        ' 5. For example, "193-Interest on securities" fills column 5 with "Interest on
        ' securities". Text with no dash leaves column 5 as it was.
        If e.Column = 4 And sec_details.Contains("-") Then
            sprIncomeDetails_Sheet1.Cells(e.Row, 5).Text = sec_details.Split("-"c)(1)
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15HSupplement : sprIncomeDetails_LeaveCell " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub cboPANList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPANList.KeyDown
        ' The Delete key clears the PAN selection by setting SelectedIndex to -1, which also
        ' empties the shown choice.
        If e.KeyCode = Keys.Delete Then cboPANList.SelectedIndex = -1
    End Sub
End Class
