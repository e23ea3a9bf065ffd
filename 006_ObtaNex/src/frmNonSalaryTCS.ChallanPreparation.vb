' Builds one new challan row in TDS_ComputationChallan from rows of the transaction sheet, then
' tags those transactions with the challan's ID. It can use either the selected rows or every row.
' Both menu handlers follow the same path: check the quarter and return-type combos, and collect
' candidate rows (the filtered-in row list when the sheet's row filter gives one, otherwise rows
' up to NonEmptyRowCount). They skip rows whose column 19 is nonzero, total columns 11 to 13, add
' interest row by row, and insert the row through Connect.UpdateDataSet. The largest ChallanID for
' the same assessee, FY, quarter and return type is then read back and written into TagedChallanID
' of the collected transaction IDs, and both grids reload. RoundComplete rounds amounts up, and
' SqlText escapes text for whichever database blnIsMySql picks.
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only rows with at least one selected cell take part; when nothing is selected, the With
    ''' block does nothing and the handler ends without a message. Any runtime error jumps to
    ''' LineError, which shows the message and leaves through LineExit.
    ''' </summary>
    Private Sub PrepareChallanForSelectedRecordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrepareChallanForSelectedRecordToolStripMenuItem.Click
        On Error GoTo LineError

        ' Quarter and return type are part of the key for both the challan query and the later
        ' Max(ChallanID) lookup, so both must be chosen before anything is read.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' With no single section picked, the user is warned that the challan's section is taken
        ' from one row only; answering No stops before anything is read or written.
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbCrLf & "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If

        Dim strSection As String = ""

        ' GetIntersectedFilteredInRows gives the row indexes left visible by the filter; when it
        ' returns Nothing, the loops below treat the sheet as unfiltered and walk rows 0 to
        ' NonEmptyRowCount - 1. A failure in these casts lands in LineError.
        Dim rowFilter As FarPoint.Win.Spread.HideRowFilter = DirectCast(sprTransDetails_Sheet1.RowFilter, FarPoint.Win.Spread.HideRowFilter)
        Dim filtered() As Integer = CType(rowFilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        With sprTransDetails_Sheet1
            ' Each row is then tested with IsAnyCellInRowSelected, so a row counts once however
            ' many of its cells are selected.
            If .IsBlockSelected = True Or .SelectionCount > 0 Then
                Dim dblTDS, dblSuchargeA, dblCessA, dblInterestA As Double

                Dim dr As SqlDataReader
                Dim drmysql As MySqlDataReader
                Dim dtReturnData As DataTable
                Dim drReturn As DataRow
                Dim sSQL, strFromDate As String
                Dim strTransID As String = ""
                Dim cmdbDeductor As SqlClient.SqlCommandBuilder
                Dim strMajorHead As String = ""
                Dim dblAmount As Double
                dblTDS = 0
                dblSuchargeA = 0
                dblCessA = 0
                dblInterestA = 0

                Dim bln As Boolean

                ' This first pass only decides whether to warn: bln becomes True at the first
                ' selected candidate row with a positive column 19, that is, a row the challan
                ' will pass over.
                If filtered Is Nothing = True Then
                    For i As Integer = 0 To .NonEmptyRowCount - 1
                        If (.IsAnyCellInRowSelected(i)) Then
                            If Val(.Cells(i, 19).Value) > 0 Then
                                bln = True
                                Exit For
                            End If
                        End If
                    Next
                Else
                    For i = 0 To filtered.Length - 1
                        If (.IsAnyCellInRowSelected(filtered(i))) Then
                            If Val(.Cells(filtered(i), 19).Value) > 0 Then
                                bln = True
                                Exit For
                            End If
                        End If
                    Next
                End If

                '' DeductorType 
                dtReturnData = New DataTable
                Dim blnCompanyDeductor As Boolean = False
                ' Only the exact texts "Central Government" and "State Government" set this flag
                ' to True; it is handed unchanged to every interest calculation below.
                If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                    blnCompanyDeductor = True
                Else
                    blnCompanyDeductor = False
                End If

                ' Answering No leaves before the date prompt; Yes continues, and the rows with
                ' nonzero column 19 are skipped in the totals.
                If bln = True Then
                    If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & "You might have select the record for which challan is already prepared.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = vbNo Then GoTo LineExit
                End If

                Dim strChallanPrepareDate As String

                ' InputBox returns an empty string on Cancel, which stops the challan. Any other
                ' text that is not a date falls back to today's date.
                strChallanPrepareDate = InputBox("Enter the Date in which you want to prepare Challan", "GalreRen e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
                If strChallanPrepareDate = "" Then GoTo LineExit

                ' IsDate follows the current culture, so text that parses is kept exactly as
                ' typed. It is stored as is in DateOfDeposit and ChallanDate and also passed as
                ' the end date of each interest calculation.
                If IsDate(strChallanPrepareDate) = False Then
                    strChallanPrepareDate = Date.Today.ToString("dd/MM/yyyy")
                End If

                ' Loads the existing challans for this assessee, FY, quarter and return type; the
                ' new row is created from this table's schema and written back by UpdateDataSet
                ' with the same query. Text parts go through SqlText and the assessee number
                ' through Val, so a non-numeric label becomes 0.
                sSQL = "Select * From TDS_ComputationChallan Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & SqlText(lblFY.Text) & "' " & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType ='" & SqlText(cboReturnType.Text) & "'"
                dtReturnData = Connect.GetTable(sSQL)
                drReturn = dtReturnData.NewRow
                strSection = ""
                ' This second pass builds the challan. For example, two qualifying rows with
                ' column 11 values of 500 and 250.5 give dblTDS 750.5, and if their column 0 IDs
                ' are 101 and 102, strTransID becomes "101, 102".
                If filtered Is Nothing = True Then
                    For inti As Integer = 0 To .NonEmptyRowCount - 1
                        If (.IsAnyCellInRowSelected(inti)) Then
                            ' Section and major head come from the first selected row in grid
                            ' order whose column 19 is zero, so a row that already has a challan
                            ' is passed over. Column 20 equal to "1" selects
                            ' 020-Company, and any other text selects 021-NonCompany.
                            If strSection = "" AndAlso Val(.Cells(inti, 19).Value) = 0 Then
                                strSection = .Cells(inti, 6).Text '' Section
                                If .Cells(inti, 20).Text = "1" Then
                                    strMajorHead = "020-Company"
                                Else
                                    strMajorHead = "021-NonCompany"
                                End If
                            End If

                            If Val(.Cells(inti, 19).Value) = 0 Then
                                ' IDs are collected only for the rows totalled here, and those are
                                ' tagged with the new challan. Val turns a non-numeric ID cell
                                ' into 0.
                                If strTransID = "" Then
                                    strTransID = Val(.Cells(inti, 0).Text).ToString()
                                Else
                                    strTransID = strTransID & ", " & Val(.Cells(inti, 0).Text).ToString()
                                End If
                                dblAmount = 0

                                ' Columns 11, 12 and 13 are summed as TDS, surcharge and cess; Val
                                ' yields 0 for blank or non-numeric cells, so such rows add
                                ' nothing to the totals but their IDs are still tagged.
                                dblTDS = dblTDS + Val(.Cells(inti, 11).Value)
                                dblSuchargeA = dblSuchargeA + Val(.Cells(inti, 12).Value)
                                dblCessA = dblCessA + Val(.Cells(inti, 13).Value)
                                dblAmount = Val(.Cells(inti, 14).Value)
                                strFromDate = .Cells(inti, 5).Text

                                Dim strSectionNo As String = ""
                                Dim strTDSPaymentDate As String = ""
                                Dim dblAddTDS As Double = 0
                                Dim dblAddInterest As Double = 0
                                strSectionNo = .Cells(inti, 4).Text
                                ' Interest is worked out for each row from its column 4 section
                                ' number, its column 14 amount and its column 5 from-date, up to
                                ' the challan date. The result is read from dblAddInterest after
                                ' the call and accumulated unrounded, so rounding happens once on
                                ' the total.
                                GalreRen_TDS.CalculateTDSInterestForProfessional(0, 0, 0, dblAddInterest, "", "", strSectionNo, lblFY.Text, dblAmount, strChallanPrepareDate, strFromDate, dblAddTDS, cboState.Text, True, blnCompanyDeductor, True, "")

                                dblInterestA = dblInterestA + dblAddInterest

                            End If
                        End If
                    Next
                Else
                    ' Same steps as the unfiltered loop, but row indexes go through filtered(), so
                    ' rows hidden by the filter are never totalled even when selected.
                    For inti As Integer = 0 To filtered.Length - 1
                        If (.IsAnyCellInRowSelected(filtered(inti))) Then
                            If strSection = "" AndAlso Val(.Cells(filtered(inti), 19).Value) = 0 Then
                                strSection = .Cells(filtered(inti), 6).Text '' Section
                                If .Cells(filtered(inti), 20).Text = "1" Then
                                    strMajorHead = "020-Company"
                                Else
                                    strMajorHead = "021-NonCompany"
                                End If
                            End If

                            If Val(.Cells(filtered(inti), 19).Value) = 0 Then
                                If strTransID = "" Then
                                    strTransID = Val(.Cells(filtered(inti), 0).Text).ToString()
                                Else
                                    strTransID = strTransID & ", " & Val(.Cells(filtered(inti), 0).Text).ToString()
                                End If
                                dblAmount = 0

                                dblTDS = dblTDS + Val(.Cells(filtered(inti), 11).Value)
                                dblSuchargeA = dblSuchargeA + Val(.Cells(filtered(inti), 12).Value)
                                dblCessA = dblCessA + Val(.Cells(filtered(inti), 13).Value)
                                dblAmount = Val(.Cells(filtered(inti), 14).Value)
                                strFromDate = .Cells(filtered(inti), 5).Text

                                Dim strSectionNo As String = ""
                                Dim strTDSPaymentDate As String = ""
                                Dim dblAddTDS As Double = 0
                                Dim dblAddInterest As Double = 0
                                strSectionNo = .Cells(filtered(inti), 4).Text
                                GalreRen_TDS.CalculateTDSInterestForProfessional(0, 0, 0, dblAddInterest, "", "", strSectionNo, lblFY.Text, dblAmount, strChallanPrepareDate, strFromDate, dblAddTDS, cboState.Text, True, blnCompanyDeductor, True, "")

                                dblInterestA = dblInterestA + dblAddInterest
                            End If
                        End If
                    Next
                End If
                ' A zero TDS total, which includes the case where every selected row already had a
                ' challan, asks before writing a nil challan; No exits without touching the
                ' database.
                If dblTDS = 0 Then
                    If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", vbQuestion + vbYesNo) = vbNo Then Exit Sub
                End If
                drReturn("AssesseeNo") = Val(lblAssesseeNo.Text)
                drReturn("UpdationMode") = ""
                drReturn("FY") = lblFY.Text
                drReturn("Quarter") = cboQuarter.Text
                drReturn("FormType") = "27EQ"
                drReturn("ReturnType") = cboReturnType.Text
                drReturn("TDSSection") = strSection
                ' RoundComplete rounds up, so 750.5 becomes 751; the Long is converted to Decimal
                ' and Math.Round(…, 0) leaves it unchanged.
                drReturn("TDS") = Math.Round(CDec(RoundComplete(dblTDS)), 0)
                drReturn("Surcharge") = Math.Round(CDec(RoundComplete(dblSuchargeA)), 0)
                drReturn("EduCess") = Math.Round(CDec(RoundComplete(dblCessA)), 0)
                ' Interest uses Math.Round on a Double, which rounds halves to even: 12.5 becomes
                ' 12 and 13.5 becomes 14, unlike the round-up used for TDS, surcharge and cess.
                drReturn("Interest") = Math.Round(dblInterestA, 0)
                drReturn("Fees") = 0
                drReturn("Other") = 0
                ' The total is the sum of the separately rounded parts. TDS 750.5, surcharge 0,
                ' cess 30.02 and interest 12.5 give 751 + 0 + 31 + 12 = 794. Utilization below
                ' uses the same formula, so the two columns always hold the same value.
                drReturn("TotalTaxDeposited") = Math.Round(RoundComplete(dblTDS) + RoundComplete(dblSuchargeA) + RoundComplete(dblCessA) + Math.Round(dblInterestA, 0), 0)
                drReturn("ModeOfDeposite") = ""
                drReturn("BSRCode") = ""
                drReturn("ChallanNo") = ""
                ' Deposit and challan date both hold the entered date string, while mode of
                ' deposit, BSR code and challan number are left empty.
                drReturn("DateOfDeposit") = strChallanPrepareDate
                drReturn("ChallanDate") = strChallanPrepareDate
                drReturn("MinorHead") = ""

                drReturn("Interest2") = Math.Round(dblInterestA, 0)
                drReturn("Other2") = 0
                drReturn("ChequeNo") = 0
                drReturn("MajorHead") = strMajorHead
                drReturn("Utilization") = Math.Round(RoundComplete(dblTDS) + RoundComplete(dblSuchargeA) + RoundComplete(dblCessA) + Math.Round(dblInterestA, 0), 0)
                drReturn("PendingBalance") = 0
                drReturn("LastTotalTaxDeposited") = 0

                drReturn("ChallanMatchStatus") = ""
                drReturn("LastBSRCode") = ""
                drReturn("LastChallanNo") = ""
                drReturn("LastDateOfDeposit") = ""

                ' The new row is added to the loaded table before UpdateDataSet writes the table
                ' back with the original select; AcceptChanges afterwards marks its rows
                ' unchanged.
                dtReturnData.Rows.Add(drReturn)
                cmdbDeductor = New SqlClient.SqlCommandBuilder
                Connect.UpdateDataSet(sSQL, dtReturnData)
                dtReturnData.AcceptChanges()


                Dim lngOldChallanID As Long = 0

                ' The code reads the new challan's ID back as the largest ChallanID under the same
                ' four keys. This only works after the insert above, and Isnull here (Ifnull for
                ' MySQL) turns an empty result into 0.
                DataGateway.CheckDatabaseConnection()
                If blnIsMySql = False Then
                    sSQL = "Select Isnull(Max(ChallanID),0) as CID " & _
                           " From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & _
                           " And FY ='" & SqlText(lblFY.Text) & "'" & _
                           " And Quarter ='" & SqlText(cboQuarter.Text) & "'" & _
                           " And ReturnType = '" & SqlText(cboReturnType.Text) & "'"
                    dr = Connect.GetReader(sSQL)
                    If dr.Read = True Then
                        lngOldChallanID = dr.Item("CID")
                    Else
                        lngOldChallanID = 0
                    End If
                    dr.Close()
                Else
                    sSQL = "Select Ifnull(Max(ChallanID),0) as CID " & _
                     " From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & _
                     " And FY ='" & SqlText(lblFY.Text) & "'" & _
                     " And Quarter ='" & SqlText(cboQuarter.Text) & "'" & _
                     " And ReturnType = '" & SqlText(cboReturnType.Text) & "'"
                    drmysql = Connect.GetReaderMysql(sSQL)
                    If drmysql.Read = True Then
                        lngOldChallanID = drmysql.Item("CID")
                    Else
                        lngOldChallanID = 0
                    End If
                    drmysql.Close()
                End If

                ' Tagging runs only when a challan ID was found and at least one transaction was
                ' totalled; a nil challan with no collected IDs stays untagged. The table name is
                ' built from the FY label, bracketed for SQL Server and back-quoted for MySQL, and
                ' strTransID supplies the IN list.
                If lngOldChallanID > 0 Then
                    If strTransID <> "" Then
                        If blnIsMySql = False Then
                            sSQL = "Update [TDS_NonSalaryTCSTransaction_" & lblFY.Text & "] Set TagedChallanID=" & lngOldChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransID & ")"
                            Connect.RunSql(sSQL)
                        Else
                            sSQL = "Update `TDS_NonSalaryTCSTransaction_" & lblFY.Text & "` Set TagedChallanID=" & lngOldChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransID & ")"
                            Connect.RunSql(sSQL)
                        End If
                    End If
                End If
                ' Both grids are reloaded only after the insert and the tagging, so they are read
                ' again from the updated tables.
                LoadChallanDetails()

                LoadAllTransaction(False)
            End If
        End With
' Normal end, also reached by the No and Cancel branches and by Resume from the error handler.
LineExit:
        Exit Sub

LineError:
        MsgBox("Error at frmNonSalaryTCS : PrepareChallanForSelectedRecordToolStripMenuItem " & vbCrLf & Err.Description, vbInformation)
        Resume LineExit
    End Sub

    ''' <summary>
    ''' Rounds any fractional value up to the next whole number. 1234.01 gives 1235, 1234 stays
    ''' 1234, and -2.3 gives -2 because Int floors it to -3 before 1 is added. A value outside the
    ''' range of Long raises an overflow on return.
    ''' </summary>
    Public Function RoundComplete(ByVal dblAmt As Double) As Long
        RoundComplete = IIf((dblAmt - Int(dblAmt)) > 0, Int(dblAmt) + 1, Int(dblAmt))
    End Function

    ''' <summary>
    ''' Escapes a value for use inside single quotes in the SQL built here. Nothing becomes an empty
    ''' string, MySQL values go through MySqlHelper.EscapeString, and SQL Server values have each
    ''' quote doubled, so it's becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        If blnIsMySql Then Return MySqlHelper.EscapeString(value)
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Needs no selection. Every row, or every filtered-in row when a filter is active, whose
    ''' column 19 is zero goes into one challan. Quarter and return type are taken from the combos
    ''' and must both be chosen.
    ''' </summary>
    Private Sub PrepareChallanForAllRecordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrepareChallanForAllRecordToolStripMenuItem.Click
        On Error GoTo LineError

        ' Same guard as the selected-record handler; here it protects a challan built from every
        ' candidate row, selected or not.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' As in the selected-record handler, a No answer here ends before any query runs.
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbCrLf & "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If


        ' The accumulators are locals reset to zero on each click, so nothing carries over from an
        ' earlier challan.
        Dim dblTDS, dblSuchargeA, dblCessA, dblInterestA As Double

        Dim dr As SqlDataReader
        Dim drmysql As MySqlDataReader
        Dim dtReturnData As DataTable
        Dim drReturn As DataRow
        Dim sSQL, strFromDate As String
        Dim strTransID As String = ""
        Dim strMajorHead As String = ""
        Dim dblAmount As Double
        dblTDS = 0
        dblSuchargeA = 0
        dblCessA = 0
        dblInterestA = 0

        '' DeductorType 
        dtReturnData = New DataTable
        ' Same deductor rule as the selected-record handler; only the two government texts give
        ' True.
        Dim blnCompanyDeductor As Boolean = False
        If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
            blnCompanyDeductor = True
        Else
            blnCompanyDeductor = False
        End If

        Dim bln As Boolean

        ' The row filter is handled as in the selected-record handler: Nothing means every row up
        ' to NonEmptyRowCount, otherwise only the filtered-in indexes are considered.
        Dim rowFilter As FarPoint.Win.Spread.HideRowFilter = DirectCast(Me.sprTransDetails_Sheet1.RowFilter, FarPoint.Win.Spread.HideRowFilter)
        Dim filtered() As Integer = CType(rowFilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()

        ' The warning depends on any candidate row, selected or not, having a positive column 19;
        ' the first such row ends the scan.
        If filtered Is Nothing = True Then
            For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(i, 19).Value) > 0 Then
                    bln = True
                    Exit For
                End If
            Next
        Else
            For i As Integer = 0 To filtered.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(filtered(i), 19).Value) > 0 Then
                    bln = True
                    Exit For
                End If
            Next
        End If

        Dim strTDSAllSection As String = ""


        If bln = True Then
            If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & "You might have select the record for which challan is already prepared.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = vbNo Then GoTo LineExit
        End If


        Dim strChallanPrepareDate As String

        ' Cancel returns an empty string and stops here; text that does not parse falls back to
        ' today's date in dd/MM/yyyy.
        strChallanPrepareDate = InputBox("Enter the Date in which you want to prepare Challan", "GalreRen e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
        If strChallanPrepareDate = "" Then GoTo LineExit

        If IsDate(strChallanPrepareDate) = False Then
            strChallanPrepareDate = Date.Today.ToString("dd/MM/yyyy")
        End If

        ' The same challan query as in the selected-record handler; its table supplies the schema
        ' for the new row, and the same query is used again for the write.
        sSQL = "Select * From TDS_ComputationChallan Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & SqlText(lblFY.Text) & "' " & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType ='" & SqlText(cboReturnType.Text) & "'"
        dtReturnData = Connect.GetTable(sSQL)
        drReturn = dtReturnData.NewRow

        strTDSAllSection = ""

        ' Every row with a zero column 19 joins the challan, and the first such row in sheet order
        ' fixes the section and major head. Unlike the selected-record handler, the section text
        ' is trimmed here; column 20 equal to "1" still picks 020-Company.
        If filtered Is Nothing = True Then
            For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(i, 19).Value) = 0 Then

                    dblAmount = 0


                    If strTDSAllSection = "" Then
                        strTDSAllSection = Trim(sprTransDetails_Sheet1.Cells(i, 6).Text) '' Section
                        If sprTransDetails_Sheet1.Cells(i, 20).Text = "1" Then
                            strMajorHead = "020-Company"
                        Else
                            strMajorHead = "021-NonCompany"
                        End If
                    End If

                    ' IDs are gathered only from qualifying rows, so rows that already have a
                    ' challan keep their tag when the update runs.
                    If strTransID = "" Then
                        strTransID = Val(sprTransDetails_Sheet1.Cells(i, 0).Text).ToString()
                    Else
                        strTransID = strTransID & ", " & Val(sprTransDetails_Sheet1.Cells(i, 0).Text).ToString()
                    End If

                    ' The totals follow the selected-record handler: columns 11 to 13 are summed,
                    ' while column 14 and column 5 feed only that row's interest.
                    dblTDS = dblTDS + Val(sprTransDetails_Sheet1.Cells(i, 11).Value)
                    dblSuchargeA = dblSuchargeA + Val(sprTransDetails_Sheet1.Cells(i, 12).Value)
                    dblCessA = dblCessA + Val(sprTransDetails_Sheet1.Cells(i, 13).Value)
                    dblAmount = Val(sprTransDetails_Sheet1.Cells(i, 14).Value)
                    strFromDate = sprTransDetails_Sheet1.Cells(i, 5).Text

                    Dim strSectionNo As String = ""
                    Dim strTDSPaymentDate As String = ""
                    Dim dblAddTDS As Double = 0
                    Dim dblAddInterest As Double = 0
                    strSectionNo = sprTransDetails_Sheet1.Cells(i, 4).Text
                    ' Interest is computed for each row with the same arguments as in the
                    ' selected-record handler and summed unrounded in dblInterestA.
                    GalreRen_TDS.CalculateTDSInterestForProfessional(0, 0, 0, dblAddInterest, "", "", strSectionNo, lblFY.Text, dblAmount, strChallanPrepareDate, strFromDate, dblAddTDS, cboState.Text, True, blnCompanyDeductor, True, "")

                    dblInterestA = dblInterestA + dblAddInterest

                End If
            Next
        Else
            ' On the filtered path, rows hidden by the filter never reach the challan, whatever
            ' their column 19 holds.
            For i As Integer = 0 To filtered.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(filtered(i), 19).Value) = 0 Then

                    dblAmount = 0

                    If strTDSAllSection = "" Then
                        strTDSAllSection = Trim(sprTransDetails_Sheet1.Cells(filtered(i), 6).Text) '' Section
                        If sprTransDetails_Sheet1.Cells(filtered(i), 20).Text = "1" Then
                            strMajorHead = "020-Company"
                        Else
                            strMajorHead = "021-NonCompany"
                        End If
                    End If

                    If strTransID = "" Then
                        strTransID = Val(sprTransDetails_Sheet1.Cells(filtered(i), 0).Text).ToString()
                    Else
                        strTransID = strTransID & ", " & Val(sprTransDetails_Sheet1.Cells(filtered(i), 0).Text).ToString()
                    End If

                    dblTDS = dblTDS + Val(sprTransDetails_Sheet1.Cells(filtered(i), 11).Value)
                    dblSuchargeA = dblSuchargeA + Val(sprTransDetails_Sheet1.Cells(filtered(i), 12).Value)
                    dblCessA = dblCessA + Val(sprTransDetails_Sheet1.Cells(filtered(i), 13).Value)
                    dblAmount = Val(sprTransDetails_Sheet1.Cells(filtered(i), 14).Value)
                    strFromDate = sprTransDetails_Sheet1.Cells(filtered(i), 5).Text

                    Dim strSectionNo As String = ""
                    Dim strTDSPaymentDate As String = ""
                    Dim dblAddTDS As Double = 0
                    Dim dblAddInterest As Double = 0
                    strSectionNo = sprTransDetails_Sheet1.Cells(filtered(i), 4).Text
                    GalreRen_TDS.CalculateTDSInterestForProfessional(0, 0, 0, dblAddInterest, "", "", strSectionNo, lblFY.Text, dblAmount, strChallanPrepareDate, strFromDate, dblAddTDS, cboState.Text, True, blnCompanyDeductor, True, "")

                    dblInterestA = dblInterestA + dblAddInterest

                End If
            Next
        End If


        ' With no qualifying rows, dblTDS stays 0 and this nil-challan prompt appears; No exits
        ' before any write.
        If dblTDS = 0 Then
            If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", vbQuestion + vbYesNo) = vbNo Then Exit Sub
        End If
        drReturn("AssesseeNo") = Val(lblAssesseeNo.Text)
        drReturn("UpdationMode") = ""
        drReturn("FY") = lblFY.Text
        drReturn("Quarter") = cboQuarter.Text
        drReturn("FormType") = "27EQ"

        drReturn("ReturnType") = cboReturnType.Text
        ' The stored section comes from the first qualifying row only, even if later rows carry a
        ' different section.
        drReturn("TDSSection") = strTDSAllSection
        drReturn("TDS") = Math.Round(CDec(RoundComplete(dblTDS)), 0)
        drReturn("Surcharge") = Math.Round(CDec(RoundComplete(dblSuchargeA)), 0)
        drReturn("EduCess") = Math.Round(CDec(RoundComplete(dblCessA)), 0)
        drReturn("Interest") = Math.Round(dblInterestA, 0)
        drReturn("Fees") = 0
        drReturn("Other") = 0
        ' The same per-part rounding as the selected-record handler; Utilization below repeats the
        ' formula.
        drReturn("TotalTaxDeposited") = Math.Round(RoundComplete(dblTDS) + RoundComplete(dblSuchargeA) + RoundComplete(dblCessA) + Math.Round(dblInterestA, 0), 0)
        drReturn("ModeOfDeposite") = ""
        drReturn("BSRCode") = ""
        drReturn("ChallanNo") = ""
        drReturn("DateOfDeposit") = strChallanPrepareDate
        drReturn("ChallanDate") = strChallanPrepareDate
        drReturn("MinorHead") = ""

        drReturn("Interest2") = Math.Round(dblInterestA, 0)
        drReturn("Other2") = 0
        drReturn("ChequeNo") = 0
        drReturn("MajorHead") = strMajorHead
        drReturn("Utilization") = Math.Round(RoundComplete(dblTDS) + RoundComplete(dblSuchargeA) + RoundComplete(dblCessA) + Math.Round(dblInterestA, 0), 0)
        drReturn("PendingBalance") = 0
        drReturn("LastTotalTaxDeposited") = 0

        drReturn("ChallanMatchStatus") = ""
        drReturn("LastBSRCode") = ""
        drReturn("LastChallanNo") = ""
        drReturn("LastDateOfDeposit") = ""

        dtReturnData.Rows.Add(drReturn)
        ' The new row is written back through the same select used to load the table.
        Connect.UpdateDataSet(sSQL, dtReturnData)
        dtReturnData.AcceptChanges()

        Dim lngOldChallanID As Long = 0

        ' As before, the new challan is found as the highest ChallanID under the same assessee,
        ' FY, quarter and return type, with Isnull or Ifnull giving 0 when none exist.
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            sSQL = "Select Isnull(Max(ChallanID),0) as CID " & _
                   " From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & _
                   " And FY ='" & SqlText(lblFY.Text) & "'" & _
                   " And Quarter ='" & SqlText(cboQuarter.Text) & "'" & _
                   " And ReturnType = '" & SqlText(cboReturnType.Text) & "'"
            dr = Connect.GetReader(sSQL)
            If dr.Read = True Then
                lngOldChallanID = dr.Item("CID")
            Else
                lngOldChallanID = 0
            End If
            dr.Close()
        Else
            sSQL = "Select Ifnull(Max(ChallanID),0) as CID " & _
             " From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & _
             " And FY ='" & SqlText(lblFY.Text) & "'" & _
             " And Quarter ='" & SqlText(cboQuarter.Text) & "'" & _
             " And ReturnType = '" & SqlText(cboReturnType.Text) & "'"
            drmysql = Connect.GetReaderMysql(sSQL)
            If drmysql.Read = True Then
                lngOldChallanID = drmysql.Item("CID")
            Else
                lngOldChallanID = 0
            End If
            drmysql.Close()
        End If


        ' Every collected ID gets this ChallanID and ChallanStatus 'PreparedOrPaid' in one
        ' statement, so a large sheet gives a correspondingly long IN list.
        If lngOldChallanID > 0 Then
            If strTransID <> "" Then
                If blnIsMySql = False Then
                    sSQL = "Update [TDS_NonSalaryTCSTransaction_" & lblFY.Text & "] Set TagedChallanID=" & lngOldChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransID & ")"
                    Connect.RunSql(sSQL)
                Else
                    sSQL = "Update `TDS_NonSalaryTCSTransaction_" & lblFY.Text & "` Set TagedChallanID=" & lngOldChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransID & ")"
                    Connect.RunSql(sSQL)
                End If
            End If
        End If
        ' The grids are reloaded after both writes, so rows tagged here are read again from the
        ' updated tables.
        LoadChallanDetails()
        LoadAllTransaction(False)

LineExit:
        Exit Sub
' Shows the error text and resumes at LineExit; any write that already ran before the error stays
' in the database.
LineError:
        MsgBox("Error at frmNonSalaryTCS : PrepareChallanForSelectedRecordToolStripMenuItem " & vbCrLf & Err.Description, vbInformation)
        Resume LineExit
    End Sub

End Class
