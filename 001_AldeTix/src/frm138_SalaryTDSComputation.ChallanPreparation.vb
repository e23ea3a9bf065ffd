' Builds one TDS challan record from the salary transaction rows in the sprTransDetails grid, then
' stamps that challan's ID onto the rows it covers. Both menu handlers follow the same path: they
' walk the rows in view (the filter's visible rows, or every non-empty row when no filter applies)
' and keep only rows whose column 18 value is 0. For those rows they add up TDS, surcharge and
' cess from columns 11 to 13, and they add up interest from
' TaxPro_TDS.CalculateTDSInterestForProfessional. They then insert one TDS_ComputationChallan row
' through Connect.UpdateDataSet and read back the highest ChallanID for the same assessee, FY,
' quarter and return type. That ID is written to TagedChallanID of the collected transaction IDs,
' and the grids are reloaded. One handler uses only selected rows and the other uses every row in
' view; RoundComplete rounds the summed amounts up to whole units.
Imports FarPoint.Excel
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Windows.Forms
Imports System.Data.SqlClient

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares a challan from the selected grid rows only. Quarter and return type must be chosen
    ''' first because both the challan lookup query and the new row are keyed on them.
    ''' </summary>
    Private Sub PrepareChallanForSelectedRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareChallanForSelectedRecordToolStripMenuItem.Click
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Runs before any selection check, so it happens even when the handler later exits without
        ' creating a challan.
        ClearTransaction()

        Dim strMajorHead As String = ""

        strMajorHead = ""
        Dim r As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim intFilteredRows As Integer()
        ' When this returns Nothing, the loops below walk rows 0 to NonEmptyRowCount-1. Otherwise
        ' they walk only the returned row indices, so rows hidden by the filter are never counted
        ' even if selected.
        intFilteredRows = (CType(r, DefaultRowFilter)).GetIntersectedFilteredInRows

        ' Without a block or cell selection, the handler does nothing more and shows no message.
        If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
            Dim i, j As Integer
            Dim strMajorHead1 As String = ""
            Dim blnFirstRecordEntered As Boolean = True
            Dim strTDSSection As String
            Dim TotalTDS, TotalTDSSurcharge, TotalTDSCess, TotalTDSInterest As Double
            TotalTDS = 0
            TotalTDSSurcharge = 0
            TotalTDSCess = 0
            TotalTDSInterest = 0
            Dim strDepositDate, strSql, strSelIDs As String
            strSelIDs = ""
            Dim strTable As DataTable
            Dim dRow As DataRow
            Dim intCID As Long
            Dim dblTransTotal As Double

            Dim blnSelectedRowsHaveTransaction As Boolean = False

            ' This pre-scan only decides whether to show the warning below. It stops at the first
            ' selected row with a column 18 value above 0 and excludes nothing itself.
            If intFilteredRows Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) = True Then
                        If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) > 0 Then
                            blnSelectedRowsHaveTransaction = True
                            Exit For
                        End If
                    End If
                Next
            Else
                For i = 0 To intFilteredRows.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intFilteredRows(i)) = True Then
                        If Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 18).Value) > 0 Then
                            blnSelectedRowsHaveTransaction = True
                            Exit For
                        End If
                    End If
                Next
            End If

            strTable = New DataTable

            ' Answering Yes does not drop any rows here; rows with a nonzero column 18 are skipped
            ' later in the summing loop.
            If blnSelectedRowsHaveTransaction = True Then
                If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbNewLine & "You might have select the record for which challan is already prepared.", vbInformation + vbYesNo) = vbNo Then
                    Exit Sub
                End If
            End If

            ' Cancel or an empty answer returns "" and ends the handler. Text that IsDate rejects
            ' under the current culture silently becomes today's date. The resulting string is
            ' stored as both DateOfDeposit and ChallanDate and is passed to every interest
            ' calculation.
            strDepositDate = InputBox("Enter the Date in which you want to prepare Challan", "TaxPro e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
            If strDepositDate = "" Then Exit Sub
            If IsDate(strDepositDate) = False Then
                strDepositDate = Date.Today.ToString("dd/MM/yyyy")
            End If

            ' Loads the existing challans for the same assessee, FY, quarter and return type. The
            ' table supplies the schema for NewRow, and the same query is handed to UpdateDataSet
            ' to push the insert.
            strSql = "Select * From TDS_ComputationChallan Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "'" & "And ReturnType ='" & cboReturnType.Text & "'"

            strTable = Connect.GetTable(strSql)
            ' The row is only added to the table near the end, so any Exit Sub before then
            ' discards it without writing anything.
            dRow = strTable.NewRow

            strMajorHead = ""
            If intFilteredRows Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) = True Then
                        ' The section comes from column 8 of the first selected row, even if that
                        ' row already has a challan. Later rows never change it, so a selection
                        ' that mixes sections is filed under the first one.
                        If strMajorHead = "" Then
                            strMajorHead = sprTransDetails_Sheet1.Cells(i, 8).Text
                            strMajorHead1 = "021-NonCompany"
                        End If
                        ' Only rows whose column 18 is 0 contribute amounts, interest and IDs.
                        If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) = 0 Then
                            ' IDs from column 0 are joined with ", " for the SQL IN list below,
                            ' for example rows with IDs 15 and 22 give "15, 22". They are inserted
                            ' unquoted, so column 0 must hold numbers.
                            If strSelIDs = "" Then
                                strSelIDs = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strSelIDs = strSelIDs & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                            ' Reset for each row, so after the next additions dblTransTotal holds
                            ' only this row's column 14 amount, which is the base for its
                            ' interest.
                            dblTransTotal = 0
                            TotalTDS = TotalTDS + Val(sprTransDetails_Sheet1.Cells(i, 11).Value)
                            TotalTDSSurcharge = TotalTDSSurcharge + Val(sprTransDetails_Sheet1.Cells(i, 12).Value)
                            TotalTDSCess = TotalTDSCess + Val(sprTransDetails_Sheet1.Cells(i, 13).Value)
                            dblTransTotal = dblTransTotal + Val(sprTransDetails_Sheet1.Cells(i, 14).Value)
                            strTDSSection = sprTransDetails_Sheet1.Cells(i, 7).Text

                            ''Changes for Interest Calculation on Deducted/Deposited
                            Dim strPan As String = ""
                            strPan = sprTransDetails_Sheet1.Cells(i, 6).Text
                            Dim intInterestDays As Integer = 0
                            Dim intInterestMonths As Integer = 0
                            Dim dblInterestAmount As Double = 0
                            Dim dblActualInterestAmount As Double = 0
                            Dim strInterestCalculatedUpto As String = ""
                            Dim strInterestType As String = ""
                            Dim dblInterestOnAmount As Double = dblTransTotal
                            Dim dblInterest As Double = 0
                            ' Interest is computed per row from that row's PAN, section and amount
                            ' together with the FY, state and entered deposit date. Whatever
                            ' dblInterest holds after the call is added unrounded; rounding
                            ' happens once when the challan row is filled.
                            TaxPro_TDS.CalculateTDSInterestForProfessional(intInterestDays, intInterestMonths, dblInterestAmount, dblActualInterestAmount, strInterestCalculatedUpto, "", strPan, lblFY.Text, dblInterestOnAmount, strDepositDate, strTDSSection, dblInterest, cboState.Text, False, False, True, "")
                            TotalTDSInterest = TotalTDSInterest + dblInterest
                        End If
                    End If
                Next
            Else
                ' Same scan as above, but over the filtered-in row indices, so each cell read goes
                ' through intFilteredRows(i).
                For i = 0 To intFilteredRows.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intFilteredRows(i)) = True Then
                        If strMajorHead = "" Then
                            strMajorHead = sprTransDetails_Sheet1.Cells(intFilteredRows(i), 8).Text
                            strMajorHead1 = "021-NonCompany"
                        End If
                        If Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 18).Value) = 0 Then
                            If strSelIDs = "" Then
                                strSelIDs = sprTransDetails_Sheet1.Cells(intFilteredRows(i), 0).Text
                            Else
                                strSelIDs = strSelIDs & ", " & sprTransDetails_Sheet1.Cells(intFilteredRows(i), 0).Text
                            End If
                            dblTransTotal = 0
                            TotalTDS = TotalTDS + Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 11).Value)
                            TotalTDSSurcharge = TotalTDSSurcharge + Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 12).Value)
                            TotalTDSCess = TotalTDSCess + Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 13).Value)
                            ' Assigned directly instead of added to zero; the value is the same
                            ' per-row column 14 amount as in the unfiltered branch.
                            dblTransTotal = Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 14).Value)
                            strTDSSection = sprTransDetails_Sheet1.Cells(intFilteredRows(i), 7).Text
                            ''Changes for Interest Calculation on Deducted/Deposited
                            Dim strPan As String = ""
                            strPan = sprTransDetails_Sheet1.Cells(intFilteredRows(i), 6).Text
                            Dim intInterestDays As Integer = 0
                            Dim intInterestMonths As Integer = 0
                            Dim dblInterestAmount As Double = 0
                            Dim dblActualInterestAmount As Double = 0
                            Dim strInterestCalculatedUpto As String = ""
                            Dim strInterestType As String = ""
                            Dim dblInterestOnAmount As Double = dblTransTotal
                            Dim dblInterest As Double = 0
                            TaxPro_TDS.CalculateTDSInterestForProfessional(intInterestDays, intInterestMonths, dblInterestAmount, dblActualInterestAmount, strInterestCalculatedUpto, "", strPan, lblFY.Text, dblInterestOnAmount, strDepositDate, strTDSSection, dblInterest, cboState.Text, False, False, True, "")
                            TotalTDSInterest = TotalTDSInterest + dblInterest
                        End If
                    End If
                Next
            End If

            ' After the loops, dblTransTotal holds the column 14 amount of the last row summed, or
            ' 0 when no selected row had column 18 at 0. Answering Yes continues with whatever
            ' totals were collected, possibly with an empty ID list.
            If dblTransTotal = 0 Then
                If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", vbQuestion + vbYesNo) = vbNo Then
                    Exit Sub
                End If
            End If

            dRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            ' Only the "Revised" return type marks the row with UpdationMode "Add"; every other
            ' type leaves it empty.
            If cboReturnType.Text = "Revised" Then
                dRow.Item("UpdationMode") = "Add"
            Else
                dRow.Item("UpdationMode") = ""
            End If
            dRow.Item("FY") = lblFY.Text
            dRow.Item("Quarter") = cboQuarter.Text
            dRow.Item("FormType") = "138"
            dRow.Item("ReturnType") = cboReturnType.Text
            ' "4IA" and "4IB" are both stored as "94I". Any other column 8 text is stored as it
            ' is, and because the whole cell text is compared here it must match exactly.
            If strMajorHead = "4IA" Or strMajorHead = "4IB" Then
                dRow.Item("TDSSection") = "94I"
            Else
                dRow.Item("TDSSection") = strMajorHead
            End If
            ' Amounts are first rounded up by RoundComplete, for example 1234.20 becomes 1235.
            ' Math.Round on the whole number that results does not change its value.
            dRow.Item("TDS") = Math.Round(RoundComplete(TotalTDS), 0)
            dRow.Item("Surcharge") = Math.Round(RoundComplete(TotalTDSSurcharge), 0)
            dRow.Item("EduCess") = Math.Round(RoundComplete(TotalTDSCess), 0)
            ' Interest is rounded to nearest with midpoints going to the even number, so 12.6
            ' becomes 13, 12.5 becomes 12 and 13.5 becomes 14.
            dRow.Item("Interest") = Math.Round(TotalTDSInterest, 0)
            dRow.Item("Fees") = 0
            dRow.Item("Other") = 0
            ' The total is built from the already-rounded parts. For example, TDS 1234.20 gives
            ' 1235, surcharge 0 gives 0, cess 49.37 gives 50 and interest 12.6 gives 13, so the
            ' total is 1298.
            dRow.Item("TotalTaxDeposited") = Math.Round(RoundComplete(TotalTDS) + RoundComplete(TotalTDSSurcharge) + RoundComplete(TotalTDSCess) + Math.Round(TotalTDSInterest, 0), 0)
            ' Payment details such as mode, BSR code and challan number are stored blank, and this
            ' handler never fills them.
            dRow.Item("ModeOfDeposite") = ""
            dRow.Item("BSRCode") = ""
            dRow.Item("ChallanNo") = ""
            dRow.Item("DateOfDeposit") = strDepositDate
            dRow.Item("ChallanDate") = strDepositDate
            dRow.Item("MinorHead") = ""
            ' Interest2 gets the same rounded interest as Interest.
            dRow.Item("Interest2") = Math.Round(TotalTDSInterest, 0)
            dRow.Item("Other2") = 0
            dRow.Item("ChequeNo") = 0
            dRow.Item("MajorHead") = strMajorHead1
            ' Uses the same formula as TotalTaxDeposited, so the two columns always hold equal
            ' values for a challan made here.
            dRow.Item("Utilization") = Math.Round(RoundComplete(TotalTDS) + RoundComplete(TotalTDSSurcharge) + RoundComplete(TotalTDSCess) + Math.Round(TotalTDSInterest, 0), 0)
            dRow.Item("PendingBalance") = 0
            dRow.Item("LastTotalTaxDeposited") = 0
            dRow.Item("ChallanMatchStatus") = ""
            dRow.Item("LastBSRCode") = ""
            dRow.Item("LastChallanNo") = ""
            dRow.Item("LastDateOfDeposit") = ""
            ' The row joins the table only now that every field is set, and UpdateDataSet writes
            ' it using the same select statement it was loaded with.
            strTable.Rows.Add(dRow)
            Connect.UpdateDataSet(strSql, strTable)

            ' Marks the inserted row as unchanged, so a later update through this table would not
            ' insert it a second time.
            strTable.AcceptChanges()

            DataGateway.CheckDatabaseConnection()

            ' The two branches differ only in SQL dialect: Isnull with a SqlDataReader versus
            ' Ifnull with a MySqlDataReader here, and bracket versus backtick quoting of the table
            ' name below.
            If TaxPro_TDS.blnIsMySql = False Then
                ' The new challan's ID is taken to be the largest ChallanID for this assessee, FY,
                ' quarter and return type. The null-replacement makes it 0 when no challan
                ' matches.
                strSql = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                Dim MyReader1 As SqlDataReader
                MyReader1 = Connect.GetReader(strSql)
                If MyReader1.Read = True Then
                    intCID = MyReader1("CID")
                Else
                    intCID = 0
                End If
                MyReader1.Close()
            Else
                strSql = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                Dim MyReader1 As MySqlDataReader
                MyReader1 = Connect.GetReaderMysql(strSql)
                If MyReader1.Read = True Then
                    intCID = MyReader1("CID")
                Else
                    intCID = 0
                End If
                MyReader1.Close()
            End If

            ' Tagging needs both a found challan and at least one collected ID. A nil challan
            ' created when no selected row had column 18 at 0 is inserted but tags nothing.
            If intCID > 0 Then
                If strSelIDs <> "" Then
                    If TaxPro_TDS.blnIsMySql = False Then
                        ' The transaction table name is built from TaxPro_TDS.strTaxYear, so the
                        ' update goes to the table for the current tax year.
                        strSql = "Update [TDSForm138_SalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "] Set TagedChallanID=" & intCID & " Where ID IN(" & strSelIDs & ")"
                        Connect.RunSql(strSql)
                    Else
                        strSql = "Update `TDSForm138_SalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "` Set TagedChallanID=" & intCID & " Where ID IN(" & strSelIDs & ")"
                        Connect.RunSql(strSql)
                    End If
                End If
            End If

            ' Reloading both grids lets the newly tagged rows show their challan in column 18.
            ' Without it, a second run would treat them as untagged again.
            LoadChallanDetails()
            LoadAllTransaction(False)

        End If
    End Sub

    ''' <summary>
    ''' Rounds up to the next whole number whenever there is any fractional part, however small. For
    ''' example, 1234.01 gives 1235, 1234.0 stays 1234, and -2.3 gives -2 because Int floors -2.3 to
    ''' -3 first. The IIf result is an Object that is converted to Long on return.
    ''' </summary>
    Function RoundComplete(ByVal dblAmt As Double) As Long
        Return IIf((dblAmt - Int(dblAmt)) > 0, (Int(dblAmt) + 1), (Int(dblAmt)))
    End Function

    ''' <summary>
    ''' Prepares one challan from every row in view that has column 18 at 0, whether or not it is
    ''' selected. Unlike the selected-rows handler, it does not first check that a quarter and
    ''' return type are chosen.
    ''' </summary>
    Private Sub PrepareChallanForAllRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareChallanForAllRecordToolStripMenuItem.Click
        ClearTransaction()

        Dim TotalTDS, TotalTDSSurcharge, TotalTDSCess, TotalTDSInterest As Double
        Dim blnSelectedRowsHaveTransaction As Boolean = False
        Dim intCID As Long
        Dim strMajorHead, strTDSSection, strTDSRateChartDepnCode, strSql, strSelIDs As String
        Dim dblTransTotal As Double
        Dim strDepositDate As String
        Dim dRow As DataRow
        Dim strTable As DataTable
        Dim i, j As Integer
        strTable = New DataTable

        TotalTDS = 0
        TotalTDSSurcharge = 0
        TotalTDSCess = 0
        TotalTDSInterest = 0

        Dim r As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim intFilteredRows As Integer()
        intFilteredRows = (CType(r, DefaultRowFilter)).GetIntersectedFilteredInRows

        ' This pre-scan only decides whether to show the warning. The unfiltered loop starts at
        ' row 1, and the filtered loop checks every visible row.
        If intFilteredRows Is Nothing Then
            For i = 1 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) > 0 Then
                    blnSelectedRowsHaveTransaction = True
                    Exit For
                End If
            Next
        Else
            For i = 0 To intFilteredRows.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 18).Value) > 0 Then
                    blnSelectedRowsHaveTransaction = True
                    Exit For
                End If
            Next
        End If

        strMajorHead = ""
        strTDSRateChartDepnCode = ""
        strSelIDs = ""
        If blnSelectedRowsHaveTransaction = True Then
            If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbNewLine & "You might have select the record for which challan is already prepared.", vbInformation + vbYesNo) = vbNo Then
                Exit Sub
            End If
        End If

        ' Same deposit-date handling as the selected-rows handler: Cancel exits, and text that
        ' IsDate rejects becomes today's date.
        strDepositDate = InputBox("Enter the Date in which you want to prepare Challan", "TaxPro e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
        If strDepositDate = "" Then Exit Sub
        If IsDate(strDepositDate) = False Then
            strDepositDate = Date.Today.ToString("dd/MM/yyyy")
        End If

        strSql = "Select * From TDS_ComputationChallan Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "'" & "And ReturnType ='" & cboReturnType.Text & "'"


        strTable = Connect.GetTable(strSql)
        ' Created now but added to the table only after all fields are set, so exiting at the
        ' nil-challan prompt writes nothing.
        dRow = strTable.NewRow

        strMajorHead = ""
        If intFilteredRows Is Nothing Then
            For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) = 0 Then
                    dblTransTotal = 0
                    If strMajorHead = "" Then
                        ' Keeps the first three characters of the trimmed column 8 text of the
                        ' first untagged row, for example "  12345" gives "123"; shorter text is
                        ' kept whole.
                        strMajorHead = Strings.Left(Trim(sprTransDetails_Sheet1.Cells(i, 8).Text), 3)
                        strTDSRateChartDepnCode = "021-NonCompany"
                    End If
                    If strSelIDs = "" Then
                        strSelIDs = sprTransDetails_Sheet1.Cells(i, 0).Text
                    Else
                        strSelIDs = strSelIDs & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                    End If
                    TotalTDS = TotalTDS + Val(sprTransDetails_Sheet1.Cells(i, 11).Value)
                    TotalTDSSurcharge = TotalTDSSurcharge + Val(sprTransDetails_Sheet1.Cells(i, 12).Value)
                    TotalTDSCess = TotalTDSCess + Val(sprTransDetails_Sheet1.Cells(i, 13).Value)
                    ' Holds only this row's column 14 amount, which is passed as the interest base
                    ' for this row.
                    dblTransTotal = Val(sprTransDetails_Sheet1.Cells(i, 14).Value)
                    strTDSSection = sprTransDetails_Sheet1.Cells(i, 7).Text
                    ''Changes for Interest Calculation on Deducted/Deposited
                    Dim strPan As String = ""
                    strPan = sprTransDetails_Sheet1.Cells(i, 6).Text
                    Dim intInterestDays As Integer = 0
                    Dim intInterestMonths As Integer = 0
                    Dim dblInterestAmount As Double = 0
                    Dim dblActualInterestAmount As Double = 0
                    Dim strInterestCalculatedUpto As String = ""
                    Dim strInterestType As String = ""
                    Dim dblInterestOnAmount As Double = dblTransTotal
                    Dim dblInterest As Double = 0
                    ' Interest is computed and added per row, exactly as in the selected-rows
                    ' handler.
                    TaxPro_TDS.CalculateTDSInterestForProfessional(intInterestDays, intInterestMonths, dblInterestAmount, dblActualInterestAmount, strInterestCalculatedUpto, "", strPan, lblFY.Text, dblInterestOnAmount, strDepositDate, strTDSSection, dblInterest, cboState.Text, False, False, True, "")
                    TotalTDSInterest = TotalTDSInterest + dblInterest
                End If
            Next
        Else

            For i = 0 To intFilteredRows.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 18).Value) = 0 Then
                    dblTransTotal = 0
                    If strMajorHead = "" Then
                        ' Same three-character rule, applied to the first untagged row among the
                        ' filtered-in rows.
                        strMajorHead = Strings.Left(Trim(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 8).Text), 3)
                        strTDSRateChartDepnCode = "021-NonCompany"
                    End If
                    If strSelIDs = "" Then
                        strSelIDs = sprTransDetails_Sheet1.Cells(intFilteredRows(i), 0).Text
                    Else
                        strSelIDs = strSelIDs & ", " & sprTransDetails_Sheet1.Cells(intFilteredRows(i), 0).Text
                    End If
                    TotalTDS = TotalTDS + Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 11).Value)
                    TotalTDSSurcharge = TotalTDSSurcharge + Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 12).Value)
                    TotalTDSCess = TotalTDSCess + Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 13).Value)
                    dblTransTotal = Val(sprTransDetails_Sheet1.Cells(intFilteredRows(i), 14).Value)
                    strTDSSection = sprTransDetails_Sheet1.Cells(intFilteredRows(i), 7).Text
                    ''Changes for Interest Calculation on Deducted/Deposited
                    Dim strPan As String = ""
                    strPan = sprTransDetails_Sheet1.Cells(intFilteredRows(i), 6).Text

                    Dim intInterestDays As Integer = 0
                    Dim intInterestMonths As Integer = 0
                    Dim dblInterestAmount As Double = 0
                    Dim dblActualInterestAmount As Double = 0
                    Dim strInterestCalculatedUpto As String = ""
                    Dim strInterestType As String = ""
                    Dim dblInterestOnAmount As Double = dblTransTotal
                    Dim dblInterest As Double = 0
                    TaxPro_TDS.CalculateTDSInterestForProfessional(intInterestDays, intInterestMonths, dblInterestAmount, dblActualInterestAmount, strInterestCalculatedUpto, "", strPan, lblFY.Text, dblInterestOnAmount, strDepositDate, strTDSSection, dblInterest, cboState.Text, False, False, True, "")
                    TotalTDSInterest = TotalTDSInterest + dblInterest
                End If
            Next
        End If

        ' Here the nil-challan question depends on the summed column 11 TDS rather than on a
        ' column 14 amount.
        If TotalTDS = 0 Then
            If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", vbQuestion + vbYesNo) = vbNo Then
                Exit Sub
            End If
        End If

        dRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        If cboReturnType.Text = "Revised" Then
            dRow.Item("UpdationMode") = "Add"
        Else
            dRow.Item("UpdationMode") = ""
        End If
        dRow.Item("FY") = lblFY.Text
        dRow.Item("Quarter") = cboQuarter.Text
        dRow.Item("ReturnType") = cboReturnType.Text
        dRow.Item("FormType") = "138"
        ' The three-character prefix is stored as it is; this handler has no mapping of "4IA" or
        ' "4IB" to "94I".
        dRow.Item("TDSSection") = strMajorHead
        dRow.Item("TDS") = Math.Round(RoundComplete(TotalTDS), 0)
        dRow.Item("Surcharge") = Math.Round(RoundComplete(TotalTDSSurcharge), 0)
        dRow.Item("EduCess") = Math.Round(RoundComplete(TotalTDSCess), 0)
        dRow.Item("Interest") = Math.Round(TotalTDSInterest, 0)
        dRow.Item("Fees") = 0
        dRow.Item("Other") = 0
        ' Rounded up by RoundComplete part by part like the selected-rows handler, with interest
        ' rounded to nearest, so TotalTaxDeposited and Utilization again hold equal values.
        dRow.Item("TotalTaxDeposited") = Math.Round(RoundComplete(TotalTDS) + RoundComplete(TotalTDSSurcharge) + RoundComplete(TotalTDSCess) + Math.Round(TotalTDSInterest, 0), 0)
        dRow.Item("ModeOfDeposite") = ""
        dRow.Item("BSRCode") = ""
        dRow.Item("ChallanNo") = ""
        dRow.Item("DateOfDeposit") = strDepositDate
        dRow.Item("ChallanDate") = strDepositDate
        dRow.Item("MinorHead") = ""
        dRow.Item("Interest2") = Math.Round(TotalTDSInterest, 0)
        dRow.Item("Other2") = 0
        dRow.Item("ChequeNo") = 0
        dRow.Item("MajorHead") = strTDSRateChartDepnCode
        dRow.Item("Utilization") = Math.Round(RoundComplete(TotalTDS) + RoundComplete(TotalTDSSurcharge) + RoundComplete(TotalTDSCess) + Math.Round(TotalTDSInterest, 0), 0)
        dRow.Item("PendingBalance") = 0
        dRow.Item("LastTotalTaxDeposited") = 0
        dRow.Item("ChallanMatchStatus") = ""
        dRow.Item("LastBSRCode") = ""
        dRow.Item("LastChallanNo") = ""
        dRow.Item("LastDateOfDeposit") = ""
        strTable.Rows.Add(dRow)

        ' Inserts the new challan through the same select used to load the table, then
        ' AcceptChanges keeps it from being inserted again.
        Connect.UpdateDataSet(strSql, strTable)

        strTable.AcceptChanges()

        DataGateway.CheckDatabaseConnection()

        If TaxPro_TDS.blnIsMySql = False Then
            ' Reads back the highest ChallanID for the same key as the new challan's ID, or 0 if
            ' none is found.
            strSql = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
            Dim MyReader1 As SqlDataReader
            MyReader1 = Connect.GetReader(strSql)
            If MyReader1.Read = True Then
                intCID = MyReader1("CID")
            Else
                intCID = 0
            End If
            MyReader1.Close()
        Else
            strSql = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
            Dim MyReader1 As MySqlDataReader
            MyReader1 = Connect.GetReaderMysql(strSql)
            If MyReader1.Read = True Then
                intCID = MyReader1("CID")
            Else
                intCID = 0
            End If
            MyReader1.Close()
        End If

        ' Stamps every collected transaction ID with the new challan, but only when an ID was
        ' found and at least one untagged row was summed.
        If intCID > 0 Then
            If strSelIDs <> "" Then
                If TaxPro_TDS.blnIsMySql = False Then
                    strSql = "Update [TDSForm138_SalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "] Set TagedChallanID=" & intCID & " Where ID IN(" & strSelIDs & ")"
                    Connect.RunSql(strSql)
                Else
                    strSql = "Update `TDSForm138_SalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "` Set TagedChallanID=" & intCID & " Where ID IN(" & strSelIDs & ")"
                    Connect.RunSql(strSql)
                End If
            End If
        End If


        ' Reloads the challan list and all transactions so the newly tagged rows no longer count
        ' as untagged.
        LoadChallanDetails()
        LoadAllTransaction(False)


    End Sub

End Class
