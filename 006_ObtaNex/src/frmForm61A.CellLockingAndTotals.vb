' Manages the transaction-detail grid of the form. It fills a per-cell district drop-down from the
' state's rows in dtCode, shows or hides header controls and grid columns by return type, and
' locks or unlocks cell ranges of a row by edit mode or by the value in column 0. Totals are built
' either from the grid (CalculateTotal, run from the refresh button) or from a DataTable with
' named columns (CalculateTotalNew). They are written into text boxes whose TextChanged handlers
' copy the count and derive the net value of transactions. Each routine traps errors with On
' Error, shows the message in a box and exits instead of raising the error to its caller.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives one grid cell its own non-editable combo box listing the DistrictName values of the
    ''' dtCode rows whose StateName equals strState; intRow is the sheet row and intCol the column.
    ''' </summary>
    Private Sub LoadDistrictSpread(strState As String, intCol As Integer, intRow As Long)
        On Error GoTo err_Handler
        Dim objDistCode As New ComboBoxCellType
        objDistCode.Editable = False
        objDistCode.ListWidth = 200
        Dim strDistCost() As String, lnRowCount As Long
        ' This first count only sizes the array, so it never drops below 1; ReDim with an upper
        ' bound of n creates n+1 slots, so for 3 matching rows the array has indices 0 to 3 and
        ' index 3 stays Nothing.
        If dtCode.Select("StateName='" & strState & "' ").Length > 0 Then lnRowCount = dtCode.Select("StateName='" & strState & "' ").Length Else lnRowCount = 1
        ReDim strDistCost(lnRowCount)
        ' This second count drives the fill loop and is 0 when the state has no rows, so the loop
        ' is skipped and the combo gets only unfilled entries.
        If dtCode.Select("StateName='" & strState & "' ").Length > 0 Then lnRowCount = dtCode.Select("StateName='" & strState & "' ").Length Else lnRowCount = 0

        For ctr As Integer = 0 To lnRowCount - 1
            ' Select is re-run on every pass, so the names appear in the order the filter returns
            ' the rows.
            strDistCost(ctr) = dtCode.Select("StateName='" & strState & "' ")(ctr)("DistrictName").ToString()
        Next
        sprTranDetail_Sheet1.Cells(intRow, intCol).CellType = objDistCode
        objDistCode.Items = strDistCost
ExitFunction:
        Exit Sub
err_Handler:
        MsgBox("Error at frmForm61A : LoadDistrictSpread " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitFunction
    End Sub

    ''' <summary>
    ''' For the exact text "Original", the reference fields for earlier returns are disabled, and
    ''' grid columns 1, 2 and 30 through the second-to-last are hidden together with the
    ''' previous-total labels and boxes. Any other text, including an empty one, enables and shows
    ''' them all.
    ''' </summary>
    Private Sub cboReturnType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReturnType.SelectedIndexChanged
        On Error GoTo err_Handler
        If cboReturnType.Text = "Original" Then
            cboSupplementryFiled.Enabled = False
            mskCITLetterDate.Enabled = False
            txtCITLetterRefNumber.Enabled = False
            txtOriginalRRRNumber.Enabled = False
            mskOriginalRRDate.Enabled = False
            txtPreviousRRRNumber.Enabled = False
            mskPreviousRRRDate.Enabled = False
            sprTranDetail_Sheet1.Columns(1).Visible = False
            sprTranDetail_Sheet1.Columns(2).Visible = False
            ' The last column (ColumnCount - 1) is outside this range, so its visibility is never
            ' changed here; the Else branch restores exactly the same range.
            For intCol = 30 To sprTranDetail_Sheet1.ColumnCount - 2
                sprTranDetail_Sheet1.Columns(intCol).Visible = False
            Next
            Label43.Visible = False
            txtPrevTotalAIRTransaction.Visible = False
            Label44.Visible = False
            txtPrevTotalAmt.Visible = False
        Else
            cboSupplementryFiled.Enabled = True
            mskCITLetterDate.Enabled = True
            txtCITLetterRefNumber.Enabled = True
            txtOriginalRRRNumber.Enabled = True
            mskOriginalRRDate.Enabled = True
            txtPreviousRRRNumber.Enabled = True
            mskPreviousRRRDate.Enabled = True
            sprTranDetail_Sheet1.Columns(1).Visible = True
            sprTranDetail_Sheet1.Columns(2).Visible = True
            For intCol = 30 To sprTranDetail_Sheet1.ColumnCount - 2
                sprTranDetail_Sheet1.Columns(intCol).Visible = True
            Next
            Label43.Visible = True
            txtPrevTotalAIRTransaction.Visible = True
            Label44.Visible = True
            txtPrevTotalAmt.Visible = True
        End If
        ' While blnFormLoad is set, only the status label is cleared. Otherwise a change of return
        ' type reloads the header data and, unless blnAlwaysLoadChallanWiseData is set, the
        ' transaction rows as well.
        If blnFormLoad = True Then
            lblStatus.Text = ""
        Else
            LoadForm61AInfo()
            If blnAlwaysLoadChallanWiseData = False Then
                ' The message is written before LoadTransDetails is called; nothing in this
                ' handler clears it afterwards.
                lblStatus.Text = "Please wait Loading Data...."
                LoadTransDetails()
            End If
        End If
ExitFunction:
        Exit Sub
err_Handler:
        MsgBox("Error at frmForm61A : cboReturnType_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitFunction
    End Sub
    ''' <summary>
    ''' Sets the Locked flags of one row according to strMode, matched against the strings "Update",
    ''' "Delete" and "Add"; any other value leaves the row unchanged. Column 1 is not touched in any
    ''' mode.
    ''' </summary>
    Private Sub LockCellForUpdationMode(ByVal lnRow As Long, strMode As String)
        On Error GoTo err_Handler
        Select Case strMode
            ' Update and Add apply the same pattern: column 0 and columns 3 through 16 are
            ' editable, column 2 is locked, and columns 17 through 29 follow the value in column
            ' 0.
            Case "Update"
                sprTranDetail_Sheet1.Cells(lnRow, 0).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 2).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 3).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 4).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 5).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 6).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 7).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 8).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 9).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 10).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 11).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 12).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 13).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 14).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 15).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 16).Locked = False
                ' Columns 17 through 29 open only when column 0 holds a positive number. Val of an
                ' empty or non-numeric value is 0, so such a row keeps them locked; for example
                ' "2" unlocks them, while "0" or "" locks them.
                If Val(sprTranDetail_Sheet1.Cells(lnRow, 0).Value) > 0 Then
                    sprTranDetail_Sheet1.Cells(lnRow, 17).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 18).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 19).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 20).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 21).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 22).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 23).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 24).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 25).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 26).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 27).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 28).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 29).Locked = False
                Else
                    sprTranDetail_Sheet1.Cells(lnRow, 17).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 18).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 19).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 20).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 21).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 22).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 23).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 24).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 25).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 26).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 27).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 28).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 29).Locked = True
                End If
            ' Delete locks column 0 and every column from 2 through 29, so none of those cells in
            ' a row in this mode can be edited.
            Case "Delete"
                sprTranDetail_Sheet1.Cells(lnRow, 0).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 2).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 3).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 4).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 5).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 6).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 7).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 8).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 9).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 10).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 11).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 12).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 13).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 14).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 15).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 16).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 17).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 18).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 19).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 20).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 21).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 22).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 23).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 24).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 25).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 26).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 27).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 28).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 29).Locked = True
            Case "Add"
                sprTranDetail_Sheet1.Cells(lnRow, 0).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 2).Locked = True
                sprTranDetail_Sheet1.Cells(lnRow, 3).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 4).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 5).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 6).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 7).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 8).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 9).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 10).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 11).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 12).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 13).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 14).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 15).Locked = False
                sprTranDetail_Sheet1.Cells(lnRow, 16).Locked = False
                ' Same column 0 test as in Update, so a new row gets the 17 to 29 range only once
                ' column 0 is positive.
                If Val(sprTranDetail_Sheet1.Cells(lnRow, 0).Value) > 0 Then
                    sprTranDetail_Sheet1.Cells(lnRow, 17).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 18).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 19).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 20).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 21).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 22).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 23).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 24).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 25).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 26).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 27).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 28).Locked = False
                    sprTranDetail_Sheet1.Cells(lnRow, 29).Locked = False
                Else
                    sprTranDetail_Sheet1.Cells(lnRow, 17).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 18).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 19).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 20).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 21).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 22).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 23).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 24).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 25).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 26).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 27).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 28).Locked = True
                    sprTranDetail_Sheet1.Cells(lnRow, 29).Locked = True
                End If
        End Select
ExitFunction:
        Exit Sub
err_Handler:
        MsgBox("Error at frmForm61A : LockCellForUpdationMode " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitFunction
    End Sub
    ''' <summary>
    ''' Locks columns 17 through 29 of the row when intJTP is 0 and unlocks them for any other
    ''' value, negatives included, whereas LockCellForUpdationMode unlocks them only for values
    ''' above 0.
    ''' </summary>
    Private Sub LockCellForJTP(ByVal lnRow As Long, intJTP As Short)
        On Error GoTo err_Handler
        If intJTP = 0 Then
            sprTranDetail_Sheet1.Cells(lnRow, 17).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 18).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 19).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 20).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 21).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 22).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 23).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 24).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 25).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 26).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 27).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 28).Locked = True
            sprTranDetail_Sheet1.Cells(lnRow, 29).Locked = True
        Else
            sprTranDetail_Sheet1.Cells(lnRow, 17).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 18).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 19).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 20).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 21).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 22).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 23).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 24).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 25).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 26).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 27).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 28).Locked = False
            sprTranDetail_Sheet1.Cells(lnRow, 29).Locked = False
        End If
ExitFunction:
        Exit Sub
err_Handler:
        MsgBox("Error at frmForm61A : LockCellForJTP " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitFunction
    End Sub

    ''' <summary>
    ''' Recomputes the totals from the current grid contents on demand.
    ''' </summary>
    Private Sub btnRefreshTotal_Click(sender As Object, e As EventArgs) Handles btnRefreshTotal.Click
        CalculateTotal()
    End Sub
    ''' <summary>
    ''' Rebuilds the four total boxes from grid rows 0 to NonEmptyRowCount - 1. The running sums are
    ''' kept in the text boxes themselves and re-read with Val on each row, so clearing them first
    ''' makes the first addition start from 0, since Val("") is 0.
    ''' </summary>
    Private Sub CalculateTotal()
        On Error GoTo err_Handler
        Dim lnTotalTransactionCount As Long, I As Long
        ' Assigning txtTotalAIRTransaction.Text and txtTotalAmt.Text raises their TextChanged
        ' handlers. Each change therefore refreshes txtTotalTransaction and txtTotalValueOfTrans,
        ' the latter using whatever txtPrevTotalAmt holds at that moment.
        txtTotalAIRTransaction.Text = "" : txtTotalAmt.Text = ""
        txtPrevTotalAIRTransaction.Text = "" : txtPrevTotalAmt.Text = ""
        lnTotalTransactionCount = 0
        ' Only the exact text "Revised" takes this branch; "Original" and any other value use the
        ' simpler count in the Else branch.
        If cboReturnType.Text = "Revised" Then
            For I = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1
                ' A row counts only when column 0 is positive and column 1 is non-empty; And
                ' evaluates both sides. Rows failing the test add nothing to any of the four
                ' totals.
                If Val(sprTranDetail_Sheet1.Cells(I, 0).Value) > 0 And sprTranDetail_Sheet1.Cells(I, 1).Text <> "" Then
                    ' "Update" adds 2 to the count and any other non-empty column 1 value adds 1;
                    ' for three qualifying rows marked Update, Add and Delete the count is 2 + 1 +
                    ' 1 = 4.
                    If sprTranDetail_Sheet1.Cells(I, 1).Text = "Update" Then lnTotalTransactionCount = lnTotalTransactionCount + 2 Else lnTotalTransactionCount = lnTotalTransactionCount + 1
                    txtTotalAmt.Text = Val(txtTotalAmt.Text) + Val(sprTranDetail_Sheet1.Cells(I, 18).Value)
                    If Val(sprTranDetail_Sheet1.Cells(I, 30).Value) > 0 Then txtPrevTotalAIRTransaction.Text = Val(txtPrevTotalAIRTransaction.Text) + 1
                    txtPrevTotalAmt.Text = Val(txtPrevTotalAmt.Text) + Val(sprTranDetail_Sheet1.Cells(I, 48).Value)
                    ' lnTransactionNo ends up holding column 32 of the last row, in grid order,
                    ' where that value is positive, whether or not the row was counted; if no row
                    ' has one, it keeps its earlier value.
                    If Val(sprTranDetail_Sheet1.Cells(I, 32).Value) > 0 Then lnTransactionNo = Val(sprTranDetail_Sheet1.Cells(I, 32).Value)
                Else
                    If Val(sprTranDetail_Sheet1.Cells(I, 32).Value) > 0 Then lnTransactionNo = Val(sprTranDetail_Sheet1.Cells(I, 32).Value)
                End If
            Next
            txtTotalAIRTransaction.Text = lnTotalTransactionCount
        Else
            For I = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1
                ' Here only the count depends on column 0; columns 18 and 48 and the column 30
                ' tally are added for every row. Example: rows with column 0 of 1, 0 and 3 and
                ' column 18 of 100, 50 and 200 give a count of 2 and a total of 350.
                If Val(sprTranDetail_Sheet1.Cells(I, 0).Value) > 0 Then lnTotalTransactionCount = lnTotalTransactionCount + 1
                txtTotalAmt.Text = Val(txtTotalAmt.Text) + Val(sprTranDetail_Sheet1.Cells(I, 18).Value)
                If Val(sprTranDetail_Sheet1.Cells(I, 30).Value) > 0 Then txtPrevTotalAIRTransaction.Text = Val(txtPrevTotalAIRTransaction.Text) + 1
                txtPrevTotalAmt.Text = Val(txtPrevTotalAmt.Text) + Val(sprTranDetail_Sheet1.Cells(I, 48).Value)
            Next
            ' The Long count is converted implicitly to a string for the text box.
            txtTotalAIRTransaction.Text = lnTotalTransactionCount
        End If
ExitFunction:
        Exit Sub
err_Handler:
        MsgBox("Error at frmForm61A : CalculateTotal " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitFunction
    End Sub
    ''' <summary>
    ''' Does the same totalling as CalculateTotal but reads each row of dt by column name.
    ''' JointTransPartyCount, RevisionMode, TransAmount, LastJointTransPartyCount, LastTransAmount
    ''' and LastTransactionDetailRecordNo take the place of grid columns 0, 1, 18, 30, 48 and 32. dt
    ''' is only read and never reassigned, so passing it ByRef changes nothing for the caller.
    ''' </summary>
    Private Sub CalculateTotalNew(ByRef dt As DataTable)
        On Error GoTo err_Handler
        Dim lnTotalTransactionCount As Long, rw As DataRow, I As Long
        txtTotalAIRTransaction.Text = "" : txtTotalAmt.Text = ""
        txtPrevTotalAIRTransaction.Text = "" : txtPrevTotalAmt.Text = ""
        lnTotalTransactionCount = 0
        If cboReturnType.Text = "Revised" Then
            For I = 0 To dt.Rows.Count - 1
                rw = dt.Rows(I)
                ' ToString turns a DBNull field into an empty string, which Val reads as 0, so
                ' null columns count as zero in every test and sum below.
                If Val(rw("JointTransPartyCount").ToString) > 0 And rw("RevisionMode").ToString <> "" Then
                    If rw("RevisionMode").ToString = "Update" Then lnTotalTransactionCount = lnTotalTransactionCount + 2 Else lnTotalTransactionCount = lnTotalTransactionCount + 1
                    txtTotalAmt.Text = Val(txtTotalAmt.Text) + Val(rw("TransAmount").ToString)
                    If Val(rw("LastJointTransPartyCount").ToString) > 0 Then txtPrevTotalAIRTransaction.Text = Val(txtPrevTotalAIRTransaction.Text) + 1
                    txtPrevTotalAmt.Text = Val(txtPrevTotalAmt.Text) + Val(rw("LastTransAmount").ToString)
                    ' As in the grid version, the last row with a positive
                    ' LastTransactionDetailRecordNo sets lnTransactionNo, including rows that were
                    ' not counted.
                    If Val(rw("LastTransactionDetailRecordNo").ToString) > 0 Then lnTransactionNo = Val(rw("LastTransactionDetailRecordNo").ToString)
                Else
                    If Val(rw("LastTransactionDetailRecordNo").ToString) > 0 Then lnTransactionNo = Val(rw("LastTransactionDetailRecordNo").ToString)
                End If
            Next
            txtTotalAIRTransaction.Text = lnTotalTransactionCount
        Else
            For I = 0 To dt.Rows.Count - 1
                rw = dt.Rows(I)
                ' Outside "Revised", every row's amounts are summed, while the count still
                ' requires a positive JointTransPartyCount.
                If Val(rw("JointTransPartyCount").ToString) > 0 Then lnTotalTransactionCount = lnTotalTransactionCount + 1
                txtTotalAmt.Text = Val(txtTotalAmt.Text) + Val(rw("TransAmount").ToString)
                If Val(rw("LastJointTransPartyCount").ToString) > 0 Then txtPrevTotalAIRTransaction.Text = Val(txtPrevTotalAIRTransaction.Text) + 1
                txtPrevTotalAmt.Text = Val(txtPrevTotalAmt.Text) + Val(rw("LastTransAmount").ToString)
            Next
            txtTotalAIRTransaction.Text = lnTotalTransactionCount
        End If
ExitFunction:
        Exit Sub
err_Handler:
        MsgBox("Error at frmForm61A : CalculateTotal " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitFunction
    End Sub
    ''' <summary>
    ''' Selecting the whole text on entry lets a typed value replace the total outright.
    ''' </summary>
    Private Sub txtTotalAIRTransaction_Enter(sender As Object, e As EventArgs) Handles txtTotalAIRTransaction.Enter
        txtTotalAIRTransaction.SelectAll()
    End Sub

    ''' <summary>
    ''' Mirrors the transaction count into txtTotalTransaction on every change, including the clear
    ''' at the start of each totalling routine.
    ''' </summary>
    Private Sub txtTotalAIRTransaction_TextChanged(sender As Object, e As EventArgs) Handles txtTotalAIRTransaction.TextChanged
        txtTotalTransaction.Text = txtTotalAIRTransaction.Text
    End Sub
    Private Sub txtTotalAmt_Enter(sender As Object, e As EventArgs) Handles txtTotalAmt.Enter
        txtTotalAmt.SelectAll()
    End Sub

    ''' <summary>
    ''' For an original return the net value equals the current total. Otherwise it is the current
    ''' total less the previous total: 1500 and 1000 give 500, and an empty previous total counts as
    ''' 0. The value is recomputed only when txtTotalAmt changes, so a change to txtPrevTotalAmt
    ''' alone leaves it as it was.
    ''' </summary>
    Private Sub txtTotalAmt_TextChanged(sender As Object, e As EventArgs) Handles txtTotalAmt.TextChanged
        If cboReturnType.Text = "Original" Then
            txtTotalValueOfTrans.Text = txtTotalAmt.Text
        Else
            txtTotalValueOfTrans.Text = Val(txtTotalAmt.Text) - Val(txtPrevTotalAmt.Text)
        End If
    End Sub
End Class
