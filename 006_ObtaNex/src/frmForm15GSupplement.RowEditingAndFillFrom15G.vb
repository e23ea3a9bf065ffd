' Drives editing of two linked grids: a basic-details sheet with one row per declarant and an
' income-details sheet with one or more income rows per declarant, joined by the UIN and assessee
' name. Edits, combo changes, key presses and imported rows all stamp the affected row's ID or
' RowStatus cell Tag with "1". Changing the quarter or return type reruns LoadDetails,
' btnFillFromMaster_Click and LoadAuthorizePersonDetails in that order. Deletes remove rows that
' carry a positive database ID from their table before removing them from the grid. The import
' button rebuilds both sheets from saved Form 15G rows whose declaration date falls in the chosen
' quarter, deriving each UIN from the sequence number, the FY label and the TAN box.
Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

#Region "SpreadSheet Events"
    Private Sub sprIncomeDetails_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprIncomeDetails.ComboCloseUp
        ' Any runtime error jumps to L1, which shows the message and resumes at L0 to leave the
        ' handler, so a failed lookup never reaches the caller.
        On Error GoTo L1
        sprIncomeDetails_Sheet1.Cells(e.Row, EIDDetails.ID).Tag = "1"

        Dim strNatureOfIncome As String = sprIncomeDetails_Sheet1.Cells(e.Row, EIncomeDetails.SCNatureOfIncome).Text
        ' Combo items have the form "code-description", so splitting on the dash and taking piece
        ' 1 keeps the description. "194A-Interest other than Interest on securities" puts
        ' "Interest other than Interest on securities" into NatureOfIncome. A text with no dash
        ' leaves NatureOfIncome unchanged.
        If e.Column = EIncomeDetails.SCNatureOfIncome And strNatureOfIncome.Contains("-") Then
            sprIncomeDetails_Sheet1.Cells(e.Row, EIncomeDetails.NatureOfIncome).Text = Trim(strNatureOfIncome.Split("-"c)(1))
            ' Moves focus past NatureOfIncome, which has just been filled, to the column after it.
            sprIncomeDetails_Sheet1.SetActiveCell(e.Row, EIncomeDetails.NatureOfIncome + 1)
        End If
        ' Closing the UIN combo sends focus straight to the IDNo column of the same row.
        If e.Column = EIncomeDetails.UIN Then
            sprIncomeDetails_Sheet1.SetActiveCell(e.Row, EIncomeDetails.IDNo)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15GSupplement : sprIncomeDetails_ComboCloseUp " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub sprIncomeDetails_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprIncomeDetails.ComboSelChange
        ' Errors are ignored here, so a row index the sheet rejects simply leaves the Tag unset.
        On Error Resume Next
        sprIncomeDetails_Sheet1.Cells(e.Row, EIDDetails.ID).Tag = "1"
    End Sub

    Private Sub sprIncomeDetails_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprIncomeDetails.EditChange
        ' Sets the form-wide change flag as well as the row marker. The combo and cell-change
        ' handlers in this region set only the row marker.
        blnFormChange = True
        sprIncomeDetails_Sheet1.Cells(e.Row, EIDDetails.ID).Tag = "1"
    End Sub

#End Region

#Region "Combo Events"
    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged
        ' Processes pending window messages so the combo repaints before the reload and master
        ' fill, which may take time.
        Application.DoEvents()
        LoadDetails()
        btnFillFromMaster_Click(sender, e)
        LoadAuthorizePersonDetails()
        ' An empty FY label leaves lblDueDate untouched. An FY label that is not empty always
        ' replaces it, with "" when no case matches.
        If Not lblFY.Text = "" Then
            Select Case lblFY.Text
                ' This is a string comparison, and it works only because labels share the
                ' "YYYY-YYYY" shape. "2017-2018" compares greater than "2016-2017" character by
                ' character and so takes this branch.
                Case Is >= "2016-2017"
                    Select Case cboQuarter.Text
                        Case "Q1"
                            ' Only the first year in this branch gets special Q1 and Q2 texts.
                            ' Later years use a different day and month prefix followed by the
                            ' same first four characters of the label.
                            If lblFY.Text = "2016-2017" Then
                                lblDueDate.Text = "31/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                            Else
                                lblDueDate.Text = "15/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                            End If
                        Case "Q2"
                            If lblFY.Text = "2016-2017" Then
                                lblDueDate.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                            Else
                                lblDueDate.Text = "15/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                            End If
                        Case "Q3"
                            ' Q3 and Q4 use the last four characters of the FY label, the year in
                            ' which those quarters fall. For "2017-2018" they append "2018".
                            lblDueDate.Text = "15/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                        Case "Q4"
                            lblDueDate.Text = "30/04/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                        Case Else
                            lblDueDate.Text = ""
                    End Select
                ' FY labels below "2016-2017" need an exact match. Any other value drops to Case
                ' Else and clears the due date.
                Case "2015-2016"
                    Select Case cboQuarter.Text
                        Case "Q1"
                            lblDueDate.Text = "Not Applicable as w.e.f. 01/10/2015"
                        Case "Q2"
                            lblDueDate.Text = "Not Applicable as w.e.f. 01/10/2015"
                        Case "Q3"
                            lblDueDate.Text = "31/10/2016"
                        Case "Q4"
                            lblDueDate.Text = "31/10/2016"
                        Case Else
                            lblDueDate.Text = ""
                    End Select
                Case "2014-2015"
                    lblDueDate.Text = "Not Applicable as w.e.f. 01/10/2015"
                Case Else
                    lblDueDate.Text = ""
            End Select
        End If
    End Sub

    Private Sub cboReturnType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReturnType.SelectedIndexChanged
        ' The acknowledgement number column and its label and textbox are shown for every return
        ' type except "Original". The form is then reloaded for that type.
        If cboReturnType.Text = "Original" Then
            sprBasicDetails_Sheet1.Columns(EBasicDetails.AckNo).Visible = False
            lblAckNo.Visible = False
            txtAckNo.Visible = False
        Else
            sprBasicDetails_Sheet1.Columns(EBasicDetails.AckNo).Visible = True
            lblAckNo.Visible = True
            txtAckNo.Visible = True
        End If
        LoadDetails()
        btnFillFromMaster_Click(sender, e)
        LoadAuthorizePersonDetails()
    End Sub

#End Region

#Region "Add / Insert Row Events"
    Private Sub InsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertRow.Click
        ' Inserts one blank row at the active row index, which pushes the current row and every
        ' row below it down by one.
        sprBasicDetails_Sheet1.Rows.Add(sprBasicDetails_Sheet1.ActiveRowIndex, 1)
    End Sub

    Private Sub InsertIncomeRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertIncomeRow.Click
        ' Works the same way on the income sheet: one blank row goes in above the active row.
        sprIncomeDetails_Sheet1.Rows.Add(sprIncomeDetails_Sheet1.ActiveRowIndex, 1)
    End Sub

#End Region

#Region "SpreadSheet Sheet Events"
    Private Sub sprBasicDetails_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprBasicDetails_Sheet1.CellChanged
        ' A column or row of -1 means the event concerns a whole row or column rather than a
        ' single cell, so it is ignored.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        sprBasicDetails_Sheet1.Cells(e.Row, EBasicDetails.RowStatus).Tag = "1"
        ' The UIN is rebuilt only when the AckNo cell changes. It uses that row's SeqNo, and a
        ' SeqNo that is not numeric blanks the UIN.
        If e.Column = EBasicDetails.AckNo Then
            If IsNumeric(sprBasicDetails_Sheet1.Cells(e.Row, EBasicDetails.SeqNo).Text) Then
                ' Format: "G", the sequence number padded to nine digits, the first four and last
                ' two characters of the FY label, then the TAN box text. SeqNo 12 with FY
                ' "2017-2018" gives "G000000012" + "2017" + "18" + TAN.
                sprBasicDetails_Sheet1.Cells(e.Row, EBasicDetails.UIN).Text = "G" & Format(Val(sprBasicDetails_Sheet1.Cells(e.Row, EBasicDetails.SeqNo).Value), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text
            Else
                sprBasicDetails_Sheet1.Cells(e.Row, EBasicDetails.UIN).Text = ""
            End If
        End If
        ' Runs after every cell change in the basic sheet, whichever column changed.
        generateUINNo()
    End Sub

    Private Sub sprIncomeDetails_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprIncomeDetails_Sheet1.CellChanged
        ' Whole-row and whole-column events are skipped, matching the basic-sheet handler.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        sprIncomeDetails_Sheet1.Cells(e.Row, EIDDetails.ID).Tag = "1"
    End Sub
#End Region

#Region "Delete Row Events"
    Private Sub DeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRow.Click
        On Error GoTo L1
        Dim strSQL As String
        ' Val turns an empty or non-numeric ID cell into 0, which marks a row that was never
        ' saved. The ID is read before the prompt, so it belongs to the row that was active when
        ' the button was pressed.
        Dim ID As Long = Val(sprBasicDetails_Sheet1.Cells(sprBasicDetails_Sheet1.ActiveRowIndex, EBasicDetails.ID).Value)
        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' A saved row is deleted from the database first. If RunSql raises an error, control
            ' jumps to L1 before RemoveRows, so the row stays in the grid.
            If (ID > 0) Then
                DataGateway.CheckDatabaseConnection()
                strSQL = "Delete from TDS_Form15GSupBasicDetail Where ID =" & ID.ToString
                Connect.RunSql(strSQL)
                sprBasicDetails_Sheet1.RemoveRows(sprBasicDetails_Sheet1.ActiveRowIndex, 1)
            Else
                ' An unsaved row has no database record, so only the grid row is removed.
                sprBasicDetails_Sheet1.RemoveRows(sprBasicDetails_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("FrmForm15GSupplement - DeleteRow_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

    Private Sub DeleteIncomeRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteIncomeRows.Click
        On Error GoTo L1
        Dim strSQL As String
        ' Same ID test as DeleteRow, applied to the income sheet and its own table.
        Dim ID As Long = Val(sprIncomeDetails_Sheet1.Cells(sprIncomeDetails_Sheet1.ActiveRowIndex, EIDDetails.ID).Value)
        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Database delete before grid removal. If the SQL fails, the handler exits and the
            ' income row stays visible.
            If (ID > 0) Then
                DataGateway.CheckDatabaseConnection()
                strSQL = "Delete from TDS_Form15GSupIncomeDetail Where ID =" & ID.ToString
                Connect.RunSql(strSQL)
                sprIncomeDetails_Sheet1.RemoveRows(sprIncomeDetails_Sheet1.ActiveRowIndex, 1)
            Else
                sprIncomeDetails_Sheet1.RemoveRows(sprIncomeDetails_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("FrmForm15GSupplement - DeleteIncomeRows_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub


    Private Sub DeleteBulkRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteBulkRow.Click
        On Error GoTo L1
        Dim strDeleteID As String = ""
        Dim i As Integer
        Dim strValue(2) As String
        ' The reply is split on "-" into a start and end row, both counted from 1. A reply without
        ' a dash makes strValue(1) out of range, and text that is not a number makes CInt fail.
        ' Either error jumps to L1 and only shows a message.
        strValue = Split(InputBox("Please Provide the Proper range of Rows seperated by dash is to be Deleted, Ex.0 - 5 "), "-")
        i = CInt(strValue(0))
        Dim intTotalDelete As Integer = CInt(strValue(1))
        ' The count includes both ends. "3-5" gives i = 3 and intTotalDelete = 5 - 3 + 1 = 3.
        intTotalDelete = intTotalDelete - i + 1
        ' An end more than one below the start makes the count negative, and nothing is asked or
        ' deleted.
        If intTotalDelete >= 0 Then
            If MsgBox("Do you want to delete total " & intTotalDelete.ToString & " Rows ?",
                      MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Converts the 1-based range to grid indexes. For "3-5", j runs 2, 3, 4.
                For j As Integer = i - 1 To Val(strValue(1)) - 1
                    Dim lngID As Long = Val(sprBasicDetails_Sheet1.Cells(j, EBasicDetails.ID).Value)
                    ' Only rows with a positive ID exist in the table. They are joined into one
                    ' comma-separated list such as "17, 18, 21" for a single IN delete.
                    If lngID > 0 Then
                        If strDeleteID = "" Then
                            strDeleteID = lngID.ToString
                        Else
                            strDeleteID = strDeleteID & ", " & lngID.ToString
                        End If
                    End If
                Next
                ' When every row in the range is unsaved, no SQL is sent and the rows are only
                ' removed from the grid.
                If strDeleteID <> "" Then
                    DataGateway.CheckDatabaseConnection()
                    Dim strSQL As String = "Delete from TDS_Form15GSupBasicDetail Where ID IN(" & strDeleteID & ")"
                    Connect.RunSql(strSQL)
                End If
                ' Removes intTotalDelete rows starting at the zero-based start index after the
                ' database delete. A failed delete skips this line through the error handler.
                sprBasicDetails_Sheet1.RemoveRows(i - 1, intTotalDelete)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("FrmForm15GSupplement - DeleteBulkRow_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

    Private Sub DeleteBulkIncomeRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteBulkIncomeRow.Click
        On Error GoTo L1
        Dim strDeleteID As String = ""
        Dim i As Integer
        Dim strValue(2) As String
        ' Same range prompt and parsing as DeleteBulkRow, applied to the income sheet and its
        ' table.
        strValue = Split(InputBox("Please Provide the Proper range of Rows seperated by dash is to be Deleted, Ex.0 - 5 "), "-")
        i = CInt(strValue(0))
        Dim intTotalDelete As Integer = CInt(strValue(1))
        ' "2-4" gives a count of 3 and deletes grid rows 1, 2 and 3.
        intTotalDelete = intTotalDelete - i + 1
        If intTotalDelete >= 0 Then
            If MsgBox("Do you want to delete total " & intTotalDelete.ToString & " Rows ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For j As Integer = i - 1 To Val(strValue(1)) - 1
                    Dim lngID As Long = Val(sprIncomeDetails_Sheet1.Cells(j, EIDDetails.ID).Value)
                    If lngID > 0 Then
                        If strDeleteID = "" Then
                            strDeleteID = lngID.ToString
                        Else
                            strDeleteID = strDeleteID & ", " & lngID.ToString
                        End If
                    End If
                Next
                ' The ID list is built only from saved income rows. A range with none of them
                ' skips the database call.
                If strDeleteID <> "" Then
                    DataGateway.CheckDatabaseConnection()
                    Dim strSQL As String = "Delete from TDS_Form15GSupIncomeDetail Where ID IN(" & strDeleteID & ")"
                    Connect.RunSql(strSQL)
                End If
                ' Grid removal follows the database delete, as in the other delete handlers.
                sprIncomeDetails_Sheet1.RemoveRows(i - 1, intTotalDelete)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("FrmForm15GSupplement - DeleteBulkIncomeRow_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

#End Region

#Region "Form Filling Button Click"
    Private Sub btnFillFrom15G_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFrom15G.Click
        ' The whole import depends on this confirmation. Answering No leaves both sheets as they
        ' are.
        If MsgBox("This will import data from already saved Form 15G for this Deductor. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DataGateway.CheckDatabaseConnection()
            Dim strSQL As String
            Dim dtFy15G As New DataTable
            Dim dtsetFy15G As New DataSet
            Dim dtIncomeTable As New DataTable
            Dim strSelectedQ15G As String = ""
            Dim strSelectedQ15G_End As String = ""
            ' Builds the quarter's first and last day as dd/MM/yyyy strings. Q1 to Q3 use the
            ' first year of the FY label, and Q4 uses the second, so for "2017-2018" Q4 spans
            ' January to March 2018.
            Select Case cboQuarter.Text
                Case "Q1"
                    strSelectedQ15G = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    strSelectedQ15G_End = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q2"
                    strSelectedQ15G = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    strSelectedQ15G_End = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q3"
                    strSelectedQ15G = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    strSelectedQ15G_End = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q4"
                    strSelectedQ15G = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    strSelectedQ15G_End = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            End Select


            ' Both sheets are cleared of data before filling, so the import replaces rather than
            ' adds to what was on screen.
            sprBasicDetails_Sheet1.ClearRange(0, 0, sprBasicDetails_Sheet1.RowCount, sprBasicDetails_Sheet1.ColumnCount, True)
            sprIncomeDetails_Sheet1.ClearRange(0, 0, sprIncomeDetails_Sheet1.RowCount, sprIncomeDetails_Sheet1.ColumnCount, True)
            'Get Income Table
            If Not GalreRen_TDS.blnIsMySql Then
                strSQL = "Select * From [TDS_Form15GIncome] where AssesseeNo= " & Val(lblAssesseeNo.Text) _
                & "  and FY='" & Replace(lblFY.Text, "'", "''") & "' Order by ParentID,ID"
            Else
                strSQL = "Select * From TDS_Form15GIncome where AssesseeNo= " & Val(lblAssesseeNo.Text) _
                & "  and FY='" & Replace(lblFY.Text, "'", "''") & "' Order by ParentID,ID"
            End If
            ' All income rows for the assessee and FY are loaded once, ordered by ParentID and ID,
            ' and later filtered in memory for each parent.
            dtIncomeTable = Connect.GetTable(strSQL)
            ' Both counters start at -1 so the first increment writes to row 0.
            ' intQ15GBasicCleaned_Count is the next basic-sheet row and counts only declarations
            ' inside the quarter. intQ15GBasic_Count is the next income-sheet row and runs on
            ' across all parents.
            Dim intQ15GBasic_Count As Integer = -1
            Dim intQ15GBasicCleaned_Count As Integer = -1
            If Not GalreRen_TDS.blnIsMySql Then
                strSQL = "Select * From [TDS_Form15GNew] Where AssesseeNo=" & Val(lblAssesseeNo.Text) _
                    & " and FY='" & Replace(lblFY.Text, "'", "''") & "' order by ID"
            Else
                strSQL = "Select * From TDS_Form15GNew Where AssesseeNo=" & Val(lblAssesseeNo.Text) _
                    & " and FY='" & Replace(lblFY.Text, "'", "''") & "' order by ID"
            End If
            dtFy15G = Connect.GetTable(strSQL)
            If dtFy15G.Rows.Count > 0 Then
                For i As Integer = 0 To dtFy15G.Rows.Count - 1
                    Dim dr15G As DataRow = dtFy15G.Rows(i)
                    Dim str15GFilledOnDate As String = dr15G("DateofDeclarationReceived").ToString
                    ' Rows whose declaration date is empty or cannot be read as a date are skipped
                    ' without being counted.
                    If IsDate(str15GFilledOnDate) Then
                        If CDate(str15GFilledOnDate) >= CDate(strSelectedQ15G) _
                            And CDate(str15GFilledOnDate) <= CDate(strSelectedQ15G_End) Then
                            intQ15GBasicCleaned_Count = intQ15GBasicCleaned_Count + 1
                            ' The source index i is never smaller than the count of rows kept, so
                            ' comparing i with the last row index grows the sheet by five rows
                            ' before the next write could fall past its end.
                            If i >= sprBasicDetails_Sheet1.RowCount - 1 Then
                                sprBasicDetails_Sheet1.RowCount = sprBasicDetails_Sheet1.RowCount + 5
                            End If
                            'Fill Basic Details
                            Dim lngId As Integer = Val(dr15G("ID").ToString)
                            Dim strUIN = dr15G("UINumber").ToString
                            ' Every "G" is removed and Val reads only the first nine digits as the
                            ' sequence number. The UIN is then rebuilt from that number using this
                            ' form's FY and TAN.
                            strUIN = Replace(strUIN, "G", "")
                            ' Imported rows are marked with the same "1" RowStatus Tag that
                            ' CellChanged sets on edited rows.
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.RowStatus).Tag = "1"
                            ' A stored "G000000012" followed by FY and TAN characters becomes
                            ' "000000012…" after the G is removed. The first nine characters give
                            ' Val 12, so SeqNo shows "12".
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.SeqNo).Text = Val(Microsoft.VisualBasic.Left(strUIN, 9))

                            ' This is the same UIN rule as the CellChanged handler. Because the
                            ' UIN uses this form's FY label and TAN box, it can differ from the
                            ' stored UINumber.
                            If IsNumeric(sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.SeqNo).Text) Then
                                sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.UIN).Text = "G" & Format(Val(sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.SeqNo).Value), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text
                            Else
                                sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.UIN).Text = ""
                            End If

                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.OriginalName).Text = dr15G("NameOfAssessee").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.PAN).Text = dr15G("PAN").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.StatusCode).Text = dr15G("Status").ToString
                            Dim strPY As String = dr15G("PY").ToString
                            Dim strPeriod As String
                            ' Turns a "YYYY-YYYY" year into "YYYY-YY" by keeping the first five
                            ' and last two characters. "2017-2018" becomes "2017-18". Anything
                            ' shorter than five characters gives "".
                            If strPY.Length >= 5 Then
                                strPeriod = Microsoft.VisualBasic.Left(strPY, 5) & Microsoft.VisualBasic.Right(strPY, 2)
                            Else
                                strPeriod = ""
                            End If
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.Period).Text = strPeriod
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.ResidentialCode).Text = dr15G("RStatus").ToString

                            'Address
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.Flat).Text = dr15G("Flat").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.Premises).Text = dr15G("Premises").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.Road).Text = dr15G("Road").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.Area).Text = dr15G("Area").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.Town).Text = dr15G("Town").ToString
                            ' An empty stored state becomes the text -1 in the State cell rather
                            ' than an empty string.
                            If dr15G("state").ToString <> "" Then
                                sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.State).Text = dr15G("state").ToString
                            Else
                                sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.State).Text = -1
                            End If
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.PinCode).Text = dr15G("PIN").ToString
                            'Contact Details
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.Email).Text = dr15G("Email").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.STD).Text = dr15G("STD").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.LandlineNo).Text = dr15G("Telephone").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.MobileNo).Text = dr15G("Mobile").ToString

                            ' An empty WhetherAssessedToTax value is written as -1, like the state
                            ' column.
                            If dr15G("WhetherAssessedToTax").ToString <> "" Then
                                sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.StatusForAssessee).Text = dr15G("WhetherAssessedToTax")
                            Else
                                sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.StatusForAssessee).Text = -1
                            End If
                            Dim strLastyear As String = dr15G("LatestAYAssessed").ToString
                            Dim strLastAYPeriod As String
                            ' Same shortening rule as the PY period: "2016-2017" becomes
                            ' "2016-17".
                            If strLastyear.Length >= 5 Then
                                strLastAYPeriod = Microsoft.VisualBasic.Left(strLastyear, 5) & Microsoft.VisualBasic.Right(strLastyear, 2)
                            Else
                                strLastAYPeriod = ""
                            End If
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.LatestAssessedYear).Text = strLastAYPeriod
                            ' Val turns empty or non-numeric amounts into 0 so these cells always
                            ' hold a number.
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.EstimatedIncome).Text = Val(dr15G("EstimatedIncomeForDeclaration").ToString)
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.PreviousFYIncome).Text = Val(dr15G("EstimatedTotalIncomeOfPY").ToString)

                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.Total15G).Text = dr15G("TotalNoOf15G").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.AggregateIncome).Text = dr15G("Form15GAgrIncome").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.DeclarationDate).Text = dr15G("DateofDeclarationReceived").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.AmountOfIncomePaid).Text = dr15G("AmountOfIncomePaid").ToString
                            sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.DepositCreditDate).Text = dr15G("DateofIncomeCredited").ToString
                            'Now Import all associated Detail Rows for the Parent Row
                            If dtIncomeTable.Select("ParentID=" & lngId.ToString).Length > 0 Then
                                For j As Integer = 0 To Val(dtIncomeTable.Select("ParentID=" & lngId.ToString).Length) - 1
                                    ' The test runs before the increment, so the row about to be
                                    ' written is checked. The sheet grows by five when that row
                                    ' would be the last one or beyond it.
                                    If intQ15GBasic_Count + 1 >= sprIncomeDetails_Sheet1.RowCount - 1 Then
                                        sprIncomeDetails_Sheet1.RowCount = sprIncomeDetails_Sheet1.RowCount + 5
                                    End If
                                    intQ15GBasic_Count = intQ15GBasic_Count + 1

                                    Dim drIncome As DataRow = dtIncomeTable.Select("ParentID=" & lngId.ToString)(j)
                                    sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.ID).Tag = "1"
                                    ' Each income row copies the UIN and name from the basic row
                                    ' just written, so the basic row's UIN must be built before
                                    ' this loop runs.
                                    sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.UIN).Text = sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.UIN).Text
                                    sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.AssesseeName).Text = sprBasicDetails_Sheet1.Cells(intQ15GBasicCleaned_Count, EBasicDetails.OriginalName).Text
                                    sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.IDNo).Text = drIncome("IDNoOfAccount").ToString

                                    Dim strIncomeType As String = drIncome("SectionUnderWhichTaxDeductible").ToString
                                    ' The order of tests matters because "194A", "194EE" and
                                    ' "194K" all contain "194". The plain "194" test comes last so
                                    ' that "194K" maps to "Income in respect of units" and not to
                                    ' "Dividends". A section matching none of these leaves the
                                    ' cell empty from the earlier clear.
                                    If strIncomeType.Contains("192A") Then
                                        sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.SCNatureOfIncome).Text = "192A-Payment of accumulated balance due to an employee"
                                    ElseIf strIncomeType.Contains("193") Then
                                        sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.SCNatureOfIncome).Text = "193-Interest on securities"
                                    ElseIf strIncomeType.Contains("194A") Then
                                        sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.SCNatureOfIncome).Text = "194A-Interest other than Interest on securities"
                                    ElseIf strIncomeType.Contains("194EE") Then
                                        sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.SCNatureOfIncome).Text = "194EE-Payments in respect of deposits under National Savings Scheme"
                                    ElseIf strIncomeType.Contains("194K") Then
                                        sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.SCNatureOfIncome).Text = "194K-Income in respect of units"
                                    ElseIf strIncomeType.Contains("194") Then
                                        sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.SCNatureOfIncome).Text = "194-Dividends"
                                    End If
                                    sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.NatureOfIncome).Text = drIncome("NatureOfIncome").ToString
                                    ' The amount goes into Value as a number. Val turns a blank
                                    ' amount into 0.
                                    sprIncomeDetails_Sheet1.Cells(intQ15GBasic_Count, EIncomeDetails.AmountOfIncome).Value = Val(drIncome("AmountOfIncome").ToString)
                                Next
                            End If

                        End If
                    End If
                Next
            End If

        End If
    End Sub
#End Region

#Region "Spread Sheet Key Down"
    Private Sub sprIncomeDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles sprIncomeDetails.KeyDown
        ' Any key press in the income grid marks the active row, even keys that change nothing.
        sprIncomeDetails_Sheet1.Cells(sprIncomeDetails_Sheet1.ActiveRowIndex, EIDDetails.ID).Tag = "1"
        If (e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape) Then
            Dim intActiveRow As Integer = sprIncomeDetails_Sheet1.ActiveRowIndex
            Dim intActiveColumn As Integer = sprIncomeDetails_Sheet1.ActiveColumnIndex
            ' Delete or Escape clears only the active cell, and only when that cell is selected
            ' and neither its column nor the cell itself is locked.
            If (sprIncomeDetails_Sheet1.IsSelected(intActiveRow, intActiveColumn) And Not sprIncomeDetails_Sheet1.Columns(intActiveColumn).Locked) Then
                If Not (sprIncomeDetails_Sheet1.Cells(intActiveRow, intActiveColumn).Locked) Then
                    sprIncomeDetails_Sheet1.Cells(intActiveRow, intActiveColumn).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves right from AssesseeName, IDNo and NatureOfIncome. From AmountOfIncome it
            ' wraps to the UIN column of the next row. Other columns get no extra movement from
            ' this handler.
            Select Case sprIncomeDetails_Sheet1.ActiveColumnIndex
                Case EIncomeDetails.AssesseeName, EIncomeDetails.IDNo, EIncomeDetails.NatureOfIncome
                    sprIncomeDetails_Sheet1.SetActiveCell(sprIncomeDetails_Sheet1.ActiveRowIndex, sprIncomeDetails_Sheet1.ActiveColumnIndex + 1)
                Case EIncomeDetails.AmountOfIncome
                    sprIncomeDetails_Sheet1.SetActiveCell(sprIncomeDetails_Sheet1.ActiveRowIndex + 1, EIncomeDetails.UIN)
            End Select
        End If
    End Sub
#End Region


End Class
