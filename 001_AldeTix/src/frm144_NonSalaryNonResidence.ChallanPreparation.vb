' Two menu handlers each build one challan from the transaction grid and save it as a new row of
' TDS_ComputationChallan for the assessee, FY, quarter and return type shown on the form. Each
' takes grid rows with 0 in column 19, adds up columns 11 to 13 and gets each row's interest from
' GalreRen_TDS.CalculateTDSInterestForProfessional at the typed challan date. The totals are
' rounded, written into a new row of the loaded challan table and saved with
' Connect.UpdateDataSet. The highest ChallanID for the same keys is then read back and stamped on
' the used transactions, and both grids are reloaded. One handler uses only selected rows and the
' other every listed row; RoundComplete rounds the money totals up.
Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handler for "selected records": only rows with a selected cell and 0 in column 19 go into
    ''' the challan. When the grid's filter reports visible rows, only those row indexes are
    ''' visited; otherwise rows 0 to NonEmptyRowCount-1 are walked.
    ''' </summary>
    Private Sub PrepareChallanForSelectedRecordToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrepareChallanForSelectedRecordToolStripMenuItem.Click
        ' Quarter and return type are both needed because they key the challan query, the saved
        ' row and the later ChallanID lookup.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' With "All" or no section chosen, the user may go on. The section and major head then
        ' come from the first qualifying row in grid order.
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbCrLf & "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Dim strSection As String = ""

        ' GetIntersectedFilteredInRows gives the indexes of rows the filter leaves visible. Every
        ' loop below branches on whether this array is Nothing.
        Dim rowfilter As FarPoint.Win.Spread.HideRowFilter = DirectCast(sprTransDetails_Sheet1.RowFilter, FarPoint.Win.Spread.HideRowFilter)
        Dim RowIndexs As Integer() = rowfilter.GetIntersectedFilteredInRows()
        ' With no block and no selection, the handler ends here without any message.
        If sprTransDetails_Sheet1.IsBlockSelected Or sprTransDetails_Sheet1.SelectionCount > 0 Then
            Dim strMajorHead As String = ""
            ' These are Double despite the lng prefix, so fractions keep adding up. RoundComplete
            ' rounds each total up only when the row is filled.
            Dim lngTotalTDS As Double, lngTotalSurcharge As Double, lngTotalEduCess As Double, dblTotalInt As Double
            lngTotalTDS = 0 : lngTotalSurcharge = 0 : lngTotalEduCess = 0 : dblTotalInt = 0
            Dim strChallanDate As String
            Dim strSql As String
            Dim strID As String = ""
            Dim DestinationDt As DataTable

            Dim ObjDATAROW As DataRow

            Dim TransactionAmount As Double
            Dim IsTransactionSelected As Boolean = False
            Dim blnIsTDSTDSInterestZero As Boolean = True
            ' Pre-scan that only sets the warning flag. It stops at the first selected row whose
            ' column 19 is above 0, meaning that row already carries a challan.
            If RowIndexs Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) = True Then
                        If Val(sprTransDetails_Sheet1.Cells(i, 19).Value) > 0 Then
                            IsTransactionSelected = True
                            Exit For
                        End If
                    End If
                Next
            Else
                For i As Integer = 0 To RowIndexs.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(RowIndexs(i)) = True Then
                        If Val(sprTransDetails_Sheet1.Cells(RowIndexs(i), 19).Value) > 0 Then
                            IsTransactionSelected = True
                            Exit For
                        End If
                    End If
                Next
            End If
            ' This empty table is replaced by the query result below before it is used.
            DestinationDt = New DataTable
            ' The message is only a warning; choosing Yes goes on and the tagged rows are still
            ' skipped by the main loop.
            If IsTransactionSelected = True Then
                If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & "You might have select the record for which challan is already prepared.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Cancel stops the challan. An unreadable entry falls back to today's date in
            ' dd/MM/yyyy form. The text is kept as typed. That same string goes into the interest
            ' calculation and into both date columns of the challan.
            strChallanDate = InputBox("Enter the Date in which you want to prepare Challan", "GalreRen e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
            If strChallanDate = "" Then Exit Sub
            If IsDate(strChallanDate) = False Then
                strChallanDate = Date.Today.ToString("dd/MM/yyyy")
            End If
            ' Loads the existing challans for the same assessee, FY, quarter and return type. The
            ' same text is passed to UpdateDataSet later, so this table supplies the new row's
            ' columns and the save path. Quotes are doubled, and Val turns a non-numeric assessee
            ' label into 0.
            strSql = "Select * From TDS_ComputationChallan  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & Replace(lblFY.Text, "'", "''") & "'  And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "'"
            DestinationDt = Connect.GetTable(strSql)
            ' NewRow only makes a detached row with the table's columns; nothing is stored until
            ' Rows.Add and UpdateDataSet.
            ObjDATAROW = DestinationDt.NewRow
            strSection = ""
            ' Main pass when no filter array is returned: every row with a selected cell and 0 in
            ' column 19 adds to the totals, the interest and the ID list.
            If RowIndexs Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) = True AndAlso Val(sprTransDetails_Sheet1.Cells(i, 19).Value) = 0 Then
                        ' Only the first qualifying row sets section and major head. For example,
                        ' " 195x" in column 38 gives "195". Column 20 must be exactly "1" for
                        ' "020-Company"; blank or any other text gives "021-NonCompany".
                        If strSection = "" Then
                            strSection = Microsoft.VisualBasic.Left(Trim(sprTransDetails_Sheet1.Cells(i, 38).Text), 3)
                            If sprTransDetails_Sheet1.Cells(i, 20).Text = "1" Then
                                strMajorHead = "020-Company"
                            Else
                                strMajorHead = "021-NonCompany"
                            End If
                        End If
                        If Val(sprTransDetails_Sheet1.Cells(i, 19).Value) = 0 Then
                            ' IDs pass through Val and are joined with ", ", e.g. 12 then 15 gives
                            ' "12, 15". That text goes straight into the SQL IN list, and a
                            ' non-numeric cell becomes 0.
                            If strID = "" Then
                                strID = CStr(Val(sprTransDetails_Sheet1.Cells(i, 0).Text))
                            Else
                                strID = strID & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(i, 0).Text))
                            End If
                        End If
                        ' Only rows with 0 in column 19 are added to the totals and charged
                        ' interest. Rows with any other value there count as already having a
                        ' challan. Their IDs are left out of strID above as well.
                        If Val(sprTransDetails_Sheet1.Cells(i, 19).Value) = 0 Then
                            TransactionAmount = 0
                            lngTotalTDS = lngTotalTDS + Val(sprTransDetails_Sheet1.Cells(i, 11).Value)
                            lngTotalSurcharge = lngTotalSurcharge + Val(sprTransDetails_Sheet1.Cells(i, 12).Value)
                            lngTotalEduCess = lngTotalEduCess + Val(sprTransDetails_Sheet1.Cells(i, 13).Value)
                            ' Interest is worked out from column 14, not from the column 11 TDS
                            ' being totalled. Each row is charged on its own, using its column 4
                            ' and column 5 text and the typed challan date, and the results are
                            ' summed.
                            TransactionAmount = Val(sprTransDetails_Sheet1.Cells(i, 14).Value)
                            Dim strBSRCode As String = sprTransDetails_Sheet1.Cells(i, 5).Text
                            Dim strAcknowledgeNo As String = ""
                            strAcknowledgeNo = sprTransDetails_Sheet1.Cells(i, 4).Text
                            Dim intRptType As Integer = 0
                            Dim intForm As Integer = 0
                            Dim sngTDS As Double = 0
                            Dim sngSurcharge As Double = 0
                            Dim strPanNO As String
                            Dim strDeducteeName As String = ""
                            Dim sngTotalTDS As Double = TransactionAmount
                            Dim sngInterestCharge As Double = 0
                            strPanNO = ""
                            ' sngInterestCharge goes in as 0 and is read after the call as this
                            ' row's interest. The other zero and empty arguments are passed as
                            ' literals in every call in this file.
                            GalreRen_TDS.CalculateTDSInterestForProfessional(intRptType, intForm, sngTDS, sngSurcharge, strPanNO, "", strAcknowledgeNo, lblFY.Text, sngTotalTDS, strChallanDate, strBSRCode, sngInterestCharge, cboState.Text, False, False, True, "")
                            dblTotalInt = dblTotalInt + sngInterestCharge

                        End If
                    End If
                Next
            Else
                ' Same pass over the filter-visible indexes only, so a selected but hidden row is
                ' not included.
                For i As Integer = 0 To RowIndexs.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(RowIndexs(i)) = True AndAlso Val(sprTransDetails_Sheet1.Cells(RowIndexs(i), 19).Value) = 0 Then
                        If strSection = "" Then
                            strSection = Microsoft.VisualBasic.Left(Trim(sprTransDetails_Sheet1.Cells(RowIndexs(i), 38).Text), 3)
                            If sprTransDetails_Sheet1.Cells(RowIndexs(i), 20).Text = "1" Then
                                strMajorHead = "020-Company"
                            Else
                                strMajorHead = "021-NonCompany"
                            End If
                        End If
                        If Val(sprTransDetails_Sheet1.Cells(RowIndexs(i), 19).Value) = 0 Then
                            If strID = "" Then
                                strID = CStr(Val(sprTransDetails_Sheet1.Cells(RowIndexs(i), 0).Text))
                            Else
                                strID = strID & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(RowIndexs(i), 0).Text))
                            End If
                        End If
                        If Val(sprTransDetails_Sheet1.Cells(RowIndexs(i), 19).Value) = 0 Then
                            TransactionAmount = 0
                            lngTotalTDS = lngTotalTDS + Val(sprTransDetails_Sheet1.Cells(RowIndexs(i), 11).Value)
                            lngTotalSurcharge = lngTotalSurcharge + Val(sprTransDetails_Sheet1.Cells(RowIndexs(i), 12).Value)
                            lngTotalEduCess = lngTotalEduCess + Val(sprTransDetails_Sheet1.Cells(RowIndexs(i), 13).Value)
                            TransactionAmount = Val(sprTransDetails_Sheet1.Cells(RowIndexs(i), 14).Value)
                            Dim strBSRCode As String = sprTransDetails_Sheet1.Cells(RowIndexs(i), 5).Text
                            Dim strAcknowledgeNo As String = ""
                            strAcknowledgeNo = sprTransDetails_Sheet1.Cells(RowIndexs(i), 4).Text
                            Dim intRptType As Integer = 0
                            Dim intForm As Integer = 0
                            Dim sngTDS As Double = 0
                            Dim sngSurcharge As Double = 0
                            Dim strPanNO As String
                            Dim strDeducteeName As String = ""
                            Dim sngTotalTDS As Double = TransactionAmount
                            Dim sngInterestCharge As Double = 0
                            strPanNO = ""
                            GalreRen_TDS.CalculateTDSInterestForProfessional(intRptType, intForm, sngTDS, sngSurcharge, strPanNO, "", strAcknowledgeNo, lblFY.Text, sngTotalTDS, strChallanDate, strBSRCode, sngInterestCharge, cboState.Text, False, False, True, "")
                            dblTotalInt = dblTotalInt + sngInterestCharge
                        End If
                    End If
                Next
            End If
            ' Only the TDS total is checked. It is also 0 when no selected row qualified, and then
            ' saying Yes saves a challan with no transactions tagged.
            If lngTotalTDS = 0 Then
                If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' The challan row is filled from the form and the totals. Fees, Other and the "Last…"
            ' matching fields start at zero or blank.
            ObjDATAROW("AssesseeNo") = Val(lblAssesseeNo.Text)
            ObjDATAROW("UpdationMode") = ""
            ObjDATAROW("FY") = lblFY.Text
            ObjDATAROW("Quarter") = cboQuarter.Text
            ObjDATAROW("FormType") = "144"
            ObjDATAROW("ReturnType") = cboReturnType.Text
            ObjDATAROW("TDSSection") = Microsoft.VisualBasic.Left(strSection, 3)
            ' RoundComplete raises any fraction to the next whole number, e.g. 1000.4 becomes
            ' 1001. Interest uses Math.Round, which rounds a midpoint to the even value, e.g. 14.5
            ' becomes 14.
            ObjDATAROW("TDS") = RoundComplete(lngTotalTDS)
            ObjDATAROW("Surcharge") = RoundComplete(lngTotalSurcharge)
            ObjDATAROW("EduCess") = RoundComplete(lngTotalEduCess)
            ObjDATAROW("Interest") = Math.Round(dblTotalInt, 0)
            ObjDATAROW("Fees") = 0
            ObjDATAROW("Other") = 0
            ' Sum of the already rounded parts. For example, TDS 1000.4 to 1001, surcharge 0, cess
            ' 30.2 to 31 and interest 14.5 to 14 give 1046. Utilization below holds the same
            ' figure.
            ObjDATAROW("TotalTaxDeposited") = RoundComplete(lngTotalTDS) + RoundComplete(lngTotalSurcharge) + RoundComplete(lngTotalEduCess) + Math.Round(dblTotalInt, 0)
            ObjDATAROW("ModeOfDeposite") = ""
            ' BSR code and challan number stay blank here; only the date is known when the challan
            ' is prepared.
            ObjDATAROW("BSRCode") = ""
            ObjDATAROW("ChallanNo") = ""
            ObjDATAROW("DateOfDeposit") = strChallanDate
            ObjDATAROW("ChallanDate") = strChallanDate
            ObjDATAROW("MinorHead") = ""
            ObjDATAROW("Interest2") = Math.Round(dblTotalInt, 0)
            ObjDATAROW("Other2") = 0
            ObjDATAROW("ChequeNo") = 0
            ObjDATAROW("MajorHead") = strMajorHead
            ObjDATAROW("Utilization") = RoundComplete(lngTotalTDS) + RoundComplete(lngTotalSurcharge) + RoundComplete(lngTotalEduCess) + Math.Round(dblTotalInt, 0)
            ObjDATAROW("PendingBalance") = 0 : ObjDATAROW("LastTotalTaxDeposited") = 0
            ObjDATAROW("ChallanMatchStatus") = "" : ObjDATAROW("LastBSRCode") = "" : ObjDATAROW("LastChallanNo") = ""
            ObjDATAROW("LastDateOfDeposit") = ""

            ' The row is added and saved through the same select text. AcceptChanges then marks it
            ' unchanged, so another update of this table would not insert it again.
            DestinationDt.Rows.Add(ObjDATAROW)
            Connect.UpdateDataSet(strSql, DestinationDt)
            DestinationDt.AcceptChanges()
            ' Called before opening a reader on the shared connection.
            DataGateway.CheckDatabaseConnection()
            Dim lngChallanID As Long
            ' The new challan's ID is taken as the highest ChallanID under the same four keys.
            ' Isnull is used for SQL Server and Ifnull for MySQL, and each returns 0 when no row
            ' matches.
            If GalreRen_TDS.blnIsMySql = False Then
                strSql = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "'"
                Dim Readr As SqlClient.SqlDataReader
                Readr = Connect.GetReader(strSql)
                If Readr.Read = True Then
                    ' CID is converted implicitly to Long. The 0 from Isnull or Ifnull keeps the
                    ' tagging step below from running.
                    lngChallanID = Readr.Item("CID")
                Else
                    lngChallanID = 0
                End If
                ' The reader is closed before RunSql uses the connection again.
                Readr.Close()
            Else
                strSql = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "'"
                Dim Readr As MySql.Data.MySqlClient.MySqlDataReader
                Readr = Connect.GetReaderMysql(strSql)
                If Readr.Read = True Then
                    lngChallanID = Readr.Item("CID")
                Else
                    lngChallanID = 0
                End If
                Readr.Close()
            End If
            ' Transactions are tagged only when an ID came back and at least one row qualified.
            ' The table name carries strTaxYear, quoted with brackets for SQL Server and backticks
            ' for MySQL.
            If lngChallanID > 0 Then

                If strID <> "" Then
                    If GalreRen_TDS.blnIsMySql = False Then
                        strSql = "Update [TDSForm144_NonResidentTDSTransaction_" & GalreRen_TDS.strTaxYear & "] Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strID & ")"
                        Connect.RunSql(strSql)
                    Else
                        strSql = "Update `TDSForm144_NonResidentTDSTransaction_" & GalreRen_TDS.strTaxYear & "` Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strID & ")"
                        Connect.RunSql(strSql)
                    End If
                End If

            End If
            ' Both grids are reloaded so the new challan shows and the tagged rows no longer have
            ' 0 in column 19.
            LoadChallanDetails()
            Call LoadAllTransaction(False)

        End If
    End Sub
    ''' <summary>
    ''' Rounds up for any sign, because Int floors. For example, 7.2 gives 8 and 7 stays 7. For
    ''' -2.5, Int is -3, the difference 0.5 is above 0, so the result is -2. A value outside the
    ''' Long range raises an overflow when converted.
    ''' </summary>
    Public Function RoundComplete(ByVal dblAmt As Double) As Long
        RoundComplete = IIf(dblAmt - Int(dblAmt) > 0.0, Int(dblAmt) + 1, Int(dblAmt))
    End Function
    ''' <summary>
    ''' Handler for "all records": selection is ignored, and every row with 0 in column 19 goes into
    ''' one challan. Only filter-visible rows count when the filter returns indexes.
    ''' </summary>
    Private Sub PrepareChallanForAllRecordToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrepareChallanForAllRecordToolStripMenuItem.Click
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbCrLf & "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Replaced by the query result below; this first table is never filled.
        Dim DestinationDt As New DataTable
        Dim rowfilter As FarPoint.Win.Spread.HideRowFilter = DirectCast(sprTransDetails_Sheet1.RowFilter, FarPoint.Win.Spread.HideRowFilter)
        Dim RowIndexs As Integer() = rowfilter.GetIntersectedFilteredInRows()
        Dim lngTotalTDS As Double, lngTotalSurcharge As Double, lngTotalEduCess As Double, dblTotalInt As Double
        lngTotalTDS = 0 : lngTotalSurcharge = 0 : lngTotalEduCess = 0 : dblTotalInt = 0
        Dim TransactionAmount As Double
        Dim IsTransactionSelected As Boolean
        Dim ObjDATAROW As DataRow
        Dim lngChallanID As Long
        ' Pre-scan over all rows, or the visible ones, for any row that already has a nonzero
        ' column 19. It only decides whether the warning is shown.
        If RowIndexs Is Nothing Then
            For index As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(index, 19).Value) > 0 Then
                    IsTransactionSelected = True
                    Exit For
                End If
            Next
        Else
            For index As Integer = 0 To RowIndexs.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(RowIndexs(index), 19).Value) > 0 Then
                    IsTransactionSelected = True
                    Exit For
                End If
            Next
        End If

        Dim strSection As String = ""

        Dim strMajorHead As String = ""
        Dim strSql As String, blnIsTDSTDSInterestZero As Boolean
        Dim strChallanDate As String, strAllIDs As String = ""
        If IsTransactionSelected = True Then
            If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & "You might have select the record for which challan is already prepared.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        strChallanDate = InputBox("Enter the Date in which you want to prepare Challan", "GalreRen e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
        If strChallanDate = "" Then Exit Sub
        If IsDate(strChallanDate) = False Then
            strChallanDate = Date.Today.ToString("dd/MM/yyyy")
        End If
        ' Same challan query as the selected-record handler. It is reused by UpdateDataSet, so it
        ' must select the table being inserted into.
        strSql = "Select * From TDS_ComputationChallan  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & Replace(lblFY.Text, "'", "''") & "'  And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "'"
        DestinationDt = Connect.GetTable(strSql)
        ObjDATAROW = DestinationDt.NewRow
        strSection = ""
        ' No selection test here: each row with 0 in column 19 adds to the totals, interest and
        ' strAllIDs. As in the other handler, the first such row fixes section and major head.
        If RowIndexs Is Nothing Then
            For index As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(index, 19).Value) = 0 Then
                    TransactionAmount = 0
                    If strSection = "" Then
                        strSection = Microsoft.VisualBasic.Left(Trim(sprTransDetails_Sheet1.Cells(index, 38).Text), 3)
                        If sprTransDetails_Sheet1.Cells(index, 20).Text = "1" Then
                            strMajorHead = "020-Company"
                        Else
                            strMajorHead = "021-NonCompany"
                        End If
                    End If
                    ' Comma-joined numeric IDs for the IN list, built the same way as strID in the
                    ' selected-record handler.
                    If strAllIDs = "" Then
                        strAllIDs = CStr(Val(sprTransDetails_Sheet1.Cells(index, 0).Text))
                    Else
                        strAllIDs = strAllIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(index, 0).Text))
                    End If
                    lngTotalTDS = lngTotalTDS + Val(sprTransDetails_Sheet1.Cells(index, 11).Value)
                    lngTotalSurcharge = lngTotalSurcharge + Val(sprTransDetails_Sheet1.Cells(index, 12).Value)
                    lngTotalEduCess = lngTotalEduCess + Val(sprTransDetails_Sheet1.Cells(index, 13).Value)
                    ' Column 14 drives the interest call while column 11 feeds the TDS total, the
                    ' same split as in the selected-record handler.
                    TransactionAmount = Val(sprTransDetails_Sheet1.Cells(index, 14).Value)
                    Dim strBSRCode As String = sprTransDetails_Sheet1.Cells(index, 5).Text
                    Dim strAcknowledgeNo As String = ""
                    strAcknowledgeNo = sprTransDetails_Sheet1.Cells(index, 4).Text
                    Dim intRptType As Integer = 0
                    Dim intForm As Integer = 0
                    Dim sngTDS As Double = 0
                    Dim sngSurcharge As Double = 0
                    Dim strPanNO As String
                    Dim strDeducteeName As String = ""
                    Dim sngTotalTDS As Double = TransactionAmount
                    Dim sngInterestCharge As Double = 0
                    strPanNO = ""
                    ' Each row's interest comes back in sngInterestCharge and is added to
                    ' dblTotalInt; the result is rounded only once, on the total.
                    GalreRen_TDS.CalculateTDSInterestForProfessional(intRptType, intForm, sngTDS, sngSurcharge, strPanNO, "", strAcknowledgeNo, lblFY.Text, sngTotalTDS, strChallanDate, strBSRCode, sngInterestCharge, cboState.Text, False, False, True, "")
                    dblTotalInt = dblTotalInt + sngInterestCharge

                End If
            Next
        Else
            ' Same pass limited to the visible row indexes the filter returned.
            For index As Integer = 0 To RowIndexs.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(RowIndexs(index), 19).Value) = 0 Then
                    TransactionAmount = 0
                    If strSection = "" Then
                        strSection = Microsoft.VisualBasic.Left(Trim(sprTransDetails_Sheet1.Cells(RowIndexs(index), 38).Text), 3)
                        If sprTransDetails_Sheet1.Cells(RowIndexs(index), 20).Text = "1" Then
                            strMajorHead = "020-Company"
                        Else
                            strMajorHead = "021-NonCompany"
                        End If
                    End If
                    If strAllIDs = "" Then
                        strAllIDs = CStr(Val(sprTransDetails_Sheet1.Cells(RowIndexs(index), 0).Text))
                    Else
                        strAllIDs = strAllIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(RowIndexs(index), 0).Text))
                    End If
                    lngTotalTDS = lngTotalTDS + Val(sprTransDetails_Sheet1.Cells(RowIndexs(index), 11).Value)
                    lngTotalSurcharge = lngTotalSurcharge + Val(sprTransDetails_Sheet1.Cells(RowIndexs(index), 12).Value)
                    lngTotalEduCess = lngTotalEduCess + Val(sprTransDetails_Sheet1.Cells(RowIndexs(index), 13).Value)
                    TransactionAmount = Val(sprTransDetails_Sheet1.Cells(RowIndexs(index), 14).Value)
                    Dim strBSRCode As String = sprTransDetails_Sheet1.Cells(RowIndexs(index), 5).Text
                    Dim strAcknowledgeNo As String = ""
                    strAcknowledgeNo = sprTransDetails_Sheet1.Cells(RowIndexs(index), 4).Text
                    Dim intRptType As Integer = 0
                    Dim intForm As Integer = 0
                    Dim sngTDS As Double = 0
                    Dim sngSurcharge As Double = 0
                    Dim strPanNO As String
                    Dim strDeducteeName As String = ""
                    Dim sngTotalTDS As Double = TransactionAmount
                    Dim sngInterestCharge As Double = 0
                    strPanNO = ""
                    GalreRen_TDS.CalculateTDSInterestForProfessional(intRptType, intForm, sngTDS, sngSurcharge, strPanNO, "", strAcknowledgeNo, lblFY.Text, sngTotalTDS, strChallanDate, strBSRCode, sngInterestCharge, cboState.Text, False, False, True, "")
                    dblTotalInt = dblTotalInt + sngInterestCharge


                End If
            Next
        End If

        ' A zero TDS total, including the case with no eligible rows, still allows a nil challan
        ' when Yes is chosen.
        If lngTotalTDS = 0 Then
            If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ObjDATAROW("AssesseeNo") = Val(lblAssesseeNo.Text)
        ObjDATAROW("UpdationMode") = ""
        ObjDATAROW("FY") = lblFY.Text
        ObjDATAROW("Quarter") = cboQuarter.Text
        ObjDATAROW("FormType") = "144"
        ObjDATAROW("ReturnType") = cboReturnType.Text
        ObjDATAROW("TDSSection") = Microsoft.VisualBasic.Left(strSection, 3)
        ' RoundComplete already returns a whole Long, so Math.Round leaves it unchanged. The
        ' stored values match those of the selected-record handler.
        ObjDATAROW("TDS") = Math.Round(RoundComplete(lngTotalTDS), 0)
        ObjDATAROW("Surcharge") = Math.Round(RoundComplete(lngTotalSurcharge), 0)
        ObjDATAROW("EduCess") = Math.Round(RoundComplete(lngTotalEduCess), 0)
        ObjDATAROW("Interest") = Math.Round(dblTotalInt, 0)
        ObjDATAROW("Fees") = 0
        ObjDATAROW("Other") = 0
        ' Total of the rounded-up TDS, surcharge and cess plus interest rounded to the nearest
        ' (midpoint to even), also stored in Utilization.
        ObjDATAROW("TotalTaxDeposited") = Math.Round(RoundComplete(lngTotalTDS) + RoundComplete(lngTotalSurcharge) + RoundComplete(lngTotalEduCess) + Math.Round(dblTotalInt, 0), 0)
        ObjDATAROW("ModeOfDeposite") = ""
        ObjDATAROW("BSRCode") = ""
        ObjDATAROW("ChallanNo") = ""
        ObjDATAROW("DateOfDeposit") = strChallanDate
        ObjDATAROW("ChallanDate") = strChallanDate
        ObjDATAROW("MinorHead") = ""
        ObjDATAROW("Interest2") = Math.Round(dblTotalInt, 0)
        ObjDATAROW("Other2") = 0
        ObjDATAROW("ChequeNo") = 0
        ObjDATAROW("MajorHead") = strMajorHead
        ObjDATAROW("Utilization") = RoundComplete(lngTotalTDS) + RoundComplete(lngTotalSurcharge) + RoundComplete(lngTotalEduCess) + Math.Round(dblTotalInt, 0)
        ObjDATAROW("PendingBalance") = 0 : ObjDATAROW("LastTotalTaxDeposited") = 0
        ObjDATAROW("ChallanMatchStatus") = "" : ObjDATAROW("LastBSRCode") = "" : ObjDATAROW("LastChallanNo") = "" : ObjDATAROW("LastDateOfDeposit") = ""
        ' The insert goes through the same select text. AcceptChanges afterwards stops a second
        ' UpdateDataSet on this table from inserting the row again.
        DestinationDt.Rows.Add(ObjDATAROW)
        Connect.UpdateDataSet(strSql, DestinationDt)
        DestinationDt.AcceptChanges()
        DataGateway.CheckDatabaseConnection()
        ' The new challan's ID is again read back as the maximum ChallanID for the same assessee,
        ' FY, quarter and return type, with 0 when none exists.
        If GalreRen_TDS.blnIsMySql = False Then
            strSql = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "'"
            Dim Readr As SqlClient.SqlDataReader
            Readr = Connect.GetReader(strSql)
            If Readr.Read = True Then
                lngChallanID = Readr.Item("CID")
            Else
                lngChallanID = 0
            End If
            Readr.Close()
        Else
            strSql = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "'"
            Dim Readr As MySql.Data.MySqlClient.MySqlDataReader
            Readr = Connect.GetReaderMysql(strSql)
            If Readr.Read = True Then
                lngChallanID = Readr.Item("CID")
            Else
                lngChallanID = 0
            End If
            Readr.Close()
        End If
        ' Without a positive ID or any collected row ID, the transactions keep their current tag.
        If lngChallanID > 0 Then
            If strAllIDs <> "" Then
                If GalreRen_TDS.blnIsMySql = False Then
                    strSql = "Update [TDSForm144_NonResidentTDSTransaction_" & GalreRen_TDS.strTaxYear & "] Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strAllIDs & ")"
                Else
                    strSql = "Update `TDSForm144_NonResidentTDSTransaction_" & GalreRen_TDS.strTaxYear & "` Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strAllIDs & ")"
                End If
                ' One statement for both engines; only the quoting of the year-suffixed table name
                ' differs.
                Connect.RunSql(strSql)
            End If
        End If
        ' Reloads challans and transactions so the grid shows the new tags in column 19.
        LoadChallanDetails()
        Call LoadAllTransaction(False)

    End Sub

End Class
