' Builds one tax-deposit challan row from transaction rows in the spread grid and links those
' transactions to it, either for the selected rows or for every row the grid filter lets through.
' Each menu handler checks the quarter and return-type combos, warns about mixed sections and rows
' that already carry a challan, asks for a deposit date, then sums TDS, surcharge and cess from
' grid columns and adds interest per row from CalculateTDSInterestForProfessional. The totals are
' rounded, saved as a new TDS_ComputationChallan row, and the highest ChallanID for the same
' assessee, FY, quarter and return type is read back and stamped onto the summed transactions. SQL
' Server or MySQL syntax is chosen by blnIsMySql, and the challan and transaction views are
' reloaded last.
Imports System.Runtime.CompilerServices

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    Private Sub PrepareChallanForSelectedRecordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrepareChallanForSelectedRecordToolStripMenuItem.Click
        Dim strMajorHead As String
        Dim dblTotTDS As Double
        Dim dblTotSur As Double
        Dim dblTotEdu As Double
        Dim dblTotInt As Double
        Dim strSecCode As String
        Dim strSql As String
        Dim drChallan As DataRow
        Dim dtChallan As New DataTable
        ' Quarter and return type both go into the new challan row and into every WHERE clause
        ' below, so neither may be empty; with Or, both sides are always evaluated.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' "All" or no section is accepted after confirmation; the section and major head then come
        ' from the first row summed, and rows of another section are still added to the same
        ' challan.
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbNewLine & "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)" _
                      , MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        End If
        strSecCode = ""
        ' GetIntersectedFilteredInRows gives the grid row indices that pass the filter; when it
        ' returns Nothing, every loop below scans rows 0 to NonEmptyRowCount - 1 instead, so each
        ' pair of branches must be kept in step when one is changed.
        Dim MyRowFilter As FarPoint.Win.Spread.HideRowFilter
        MyRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim arrFilterOut As Integer()
        ' The cast assumes the sheet's row filter is a DefaultRowFilter.
        arrFilterOut = CType(MyRowFilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        ' Without a block or cell selection the whole body is skipped, and the handler ends with
        ' no message and no write.
        If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
            strMajorHead = ""
            Dim blnAnotherMajor As Boolean = True
            Dim strDedCode As String
            Dim strDedCateg As String
            Dim dblIntRate As Double
            dblTotTDS = 0
            dblTotSur = 0
            dblTotEdu = 0
            dblTotInt = 0
            Dim strTransIDList As String = ""
            Dim blnIsChallanSelected As Boolean
            ' Pre-scan only: a selected row whose column 19 is above zero is treated as already
            ' having a challan; the first such row stops the scan and just triggers the warning
            ' below.
            If arrFilterOut Is Nothing Then
                For introw = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(introw) = True Then
                        If Val(sprTransDetails_Sheet1.Cells(introw, 19).Value) > 0 Then
                            blnIsChallanSelected = True
                            Exit For
                        End If
                    End If
                Next
            Else
                For introw = 0 To arrFilterOut.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(arrFilterOut(introw)) = True Then
                        If Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 19).Value) > 0 Then
                            blnIsChallanSelected = True
                            Exit For
                        End If
                    End If
                Next
            End If
            dtChallan = New DataTable
            If blnIsChallanSelected = True Then
                ' Answering Yes continues, and such rows are left out because the summing pass
                ' takes only rows whose column 19 is 0.
                If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbNewLine & "You might have select the record for which challan is already prepared.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
            Dim strDepositDate As String
            ' Cancel or an empty answer returns "", which aborts; any other text that IsDate
            ' rejects, such as "abc", is replaced by today's date in dd/MM/yyyy form without
            ' telling the user.
            strDepositDate = InputBox("Enter the Date in which you want to prepare Challan", "TaxPro e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
            If strDepositDate = "" Then Exit Sub
            If IsDate(strDepositDate) = False Then strDepositDate = Date.Today.ToString("dd/MM/yyyy")
            ' Loads the existing challans of this assessee, FY, quarter and return type so the
            ' table has the column schema for NewRow, and so UpdateDataSet can write back through
            ' the same SELECT.
            strSql = "Select * From TDS_ComputationChallan " & _
                                    " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "'  And Quarter ='" & cboQuarter.Text & _
                                    "' And ReturnType ='" & cboReturnType.Text & "'"
            dtChallan = Connect.GetTable(strSql)
            drChallan = dtChallan.NewRow
            strSecCode = ""
            ' Summing pass over selected rows with column 19 equal to 0; the first such row fixes
            ' the section (first three characters of trimmed column 38) and the major head (column
            ' 20 equal to "1" gives the company head, any other text the non-company head).
            If arrFilterOut Is Nothing Then
                For introw = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(introw) = True AndAlso Val(sprTransDetails_Sheet1.Cells(introw, 19).Value) = 0 Then
                        If strSecCode = "" Then
                            strSecCode = Strings.Left(Trim(sprTransDetails_Sheet1.Cells(introw, 38).Text), 3)
                            If sprTransDetails_Sheet1.Cells(introw, 20).Text = "1" Then
                                strMajorHead = "020-Company"
                            Else
                                strMajorHead = "021-NonCompany"
                            End If
                        End If
                        ' Column 0 texts are joined with ", " into the list later placed inside
                        ' IN(...), e.g. IDs 5 and 9 give "5, 9".
                        If strTransIDList = "" Then
                            strTransIDList = sprTransDetails_Sheet1.Cells(introw, 0).Text
                        Else
                            strTransIDList = strTransIDList & ", " & sprTransDetails_Sheet1.Cells(introw, 0).Text
                        End If
                        If Val(sprTransDetails_Sheet1.Cells(introw, 19).Value) = 0 Then
                            dblIntRate = 0
                            ' Columns 11, 12 and 13 are added unrounded and rounding is applied
                            ' once to the totals; Val returns 0 for blank or non-numeric cells, so
                            ' such cells add nothing.
                            dblTotTDS = dblTotTDS + Val(sprTransDetails_Sheet1.Cells(introw, 11).Value)
                            dblTotSur = dblTotSur + Val(sprTransDetails_Sheet1.Cells(introw, 12).Value)
                            dblTotEdu = dblTotEdu + Val(sprTransDetails_Sheet1.Cells(introw, 13).Value)
                            dblIntRate = Val(sprTransDetails_Sheet1.Cells(introw, 14).Value)
                            strDedCode = sprTransDetails_Sheet1.Cells(introw, 5).Text
                            strDedCateg = sprTransDetails_Sheet1.Cells(introw, 4).Text
                            Dim intIntMonth As Integer = 0
                            Dim intIntDays As Integer = 0
                            Dim dblIntAmt As Double = 0
                            Dim dblActInterAmt As Double = 0
                            Dim strIntCompDate As String = ""
                            Dim strIntYrMntDays As String = ""
                            ' Interest is worked out per row against the chosen deposit date,
                            ' using the column 14 rate, columns 4 and 5, the FY and the state;
                            ' only dblReturnIntAmt is read back and added to dblTotInt, and all
                            ' these locals start fresh for each row.
                            Dim dblIntRatePer As Double = dblIntRate
                            Dim dblReturnIntAmt As Double = 0
                            CalculateTDSInterestForProfessional(intIntMonth, intIntDays, dblIntAmt, dblActInterAmt, strIntCompDate, "", strDedCateg, lblFY.Text, dblIntRatePer, strDepositDate, strDedCode, dblReturnIntAmt, cboState.Text, False, False, True, "")
                            dblTotInt = dblTotInt + dblReturnIntAmt
                        End If
                    End If
                Next
            Else
                ' Same summing pass as above, restricted to the filtered-in row indices.
                For introw = 0 To arrFilterOut.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(arrFilterOut(introw)) = True AndAlso Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 19).Value) = 0 Then
                        If strSecCode = "" Then
                            strSecCode = Strings.Left(Trim(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 38).Text), 3)
                            If sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 20).Text = "1" Then
                                strMajorHead = "020-Company"
                            Else
                                strMajorHead = "021-NonCompany"
                            End If
                        End If
                        If strTransIDList = "" Then
                            strTransIDList = sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 0).Text
                        Else
                            strTransIDList = strTransIDList & ", " & sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 0).Text
                        End If
                        If Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 19).Value) = 0 Then
                            dblIntRate = 0
                            dblTotTDS = dblTotTDS + Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 11).Value)
                            dblTotSur = dblTotSur + Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 12).Value)
                            dblTotEdu = dblTotEdu + Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 13).Value)
                            dblIntRate = Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 14).Value)
                            strDedCode = sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 5).Text
                            strDedCateg = sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 4).Text
                            Dim intIntMonth As Integer = 0
                            Dim intIntDays As Integer = 0
                            Dim dblIntAmt As Double = 0
                            Dim dblActInterAmt As Double = 0
                            Dim strIntCompDate As String = ""
                            Dim strIntYrMntDays As String = ""
                            Dim dblIntRatePer As Double = dblIntRate
                            Dim dblReturnIntAmt As Double = 0
                            CalculateTDSInterestForProfessional(intIntMonth, intIntDays, dblIntAmt, dblActInterAmt, strIntCompDate, "", strDedCateg, lblFY.Text, dblIntRatePer, strDepositDate, strDedCode, dblReturnIntAmt, cboState.Text, False, False, True, "")
                            dblTotInt = dblTotInt + dblReturnIntAmt
                        End If
                    End If
                Next
            End If
            ' A zero TDS total, which also happens when no row qualified, asks whether to save a
            ' nil challan; on Yes the section and major head stay empty, and no transaction is
            ' tagged because the ID list is empty.
            If dblTotTDS = 0 Then
                If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            End If

            drChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
            drChallan("UpdationMode") = ""
            drChallan("FY") = lblFY.Text
            drChallan("Quarter") = cboQuarter.Text
            drChallan("FormType") = "27Q"
            drChallan("ReturnType") = cboReturnType.Text
            drChallan("TDSSection") = Strings.Left(strSecCode, 3)
            ' RoundComplete rounds each component up to a whole number, e.g. TDS 1000.2 is stored
            ' as 1001 and cess 40.01 as 41.
            drChallan("TDS") = RoundComplete(dblTotTDS)
            drChallan("Surcharge") = RoundComplete(dblTotSur)
            drChallan("EduCess") = RoundComplete(dblTotEdu)
            ' Interest uses Math.Round, which rounds halves to the even neighbour, so 14.5 is
            ' stored as 14 while 15.5 becomes 16.
            drChallan("Interest") = System.Math.Round(dblTotInt, 0)
            drChallan("Fees") = 0
            drChallan("Other") = 0
            ' Total and Utilization add the already rounded parts, so they match the stored
            ' fields; with the figures above, 1001 + 0 + 41 + 14 = 1056.
            drChallan("TotalTaxDeposited") = RoundComplete(dblTotTDS) + RoundComplete(dblTotSur) + RoundComplete(dblTotEdu) + System.Math.Round(dblTotInt, 0)
            drChallan("ModeOfDeposite") = ""
            drChallan("BSRCode") = ""
            drChallan("ChallanNo") = ""
            ' The deposit date is stored as the dd/MM/yyyy text from the prompt, both as deposit
            ' date and challan date.
            drChallan("DateOfDeposit") = strDepositDate
            drChallan("ChallanDate") = strDepositDate
            drChallan("MinorHead") = ""
            drChallan("Interest2") = System.Math.Round(dblTotInt, 0)
            drChallan("Other2") = 0
            drChallan("ChequeNo") = 0
            drChallan("MajorHead") = strMajorHead
            drChallan("Utilization") = RoundComplete(dblTotTDS) + RoundComplete(dblTotSur) + RoundComplete(dblTotEdu) + System.Math.Round(dblTotInt, 0)
            drChallan("PendingBalance") = 0
            drChallan("LastTotalTaxDeposited") = 0
            drChallan("ChallanMatchStatus") = ""
            drChallan("LastBSRCode") = ""
            drChallan("LastChallanNo") = ""
            drChallan("LastDateOfDeposit") = ""
            ' The row is added to the loaded table and UpdateDataSet writes it back through the
            ' same SELECT; AcceptChanges then marks the table as unchanged.
            dtChallan.Rows.Add(drChallan)
            Connect.UpdateDataSet(strSql, dtChallan)
            dtChallan.AcceptChanges()
            Dim strSqlDtl As String
            DataGateway.CheckDatabaseConnection()
            ' The new challan's ID is not taken from the saved row; it is read as the highest
            ' ChallanID in the same assessee, FY, quarter and return-type group, so this relies on
            ' the insert having produced the largest ID there.
            Dim lngMaxChallanID As Long
            ' SQL Server uses Isnull with an SqlDataReader and MySQL uses Ifnull with a
            ' MySqlDataReader; either way an empty group yields 0, and the reader is closed before
            ' the next command runs.
            If Not blnIsMySql Then
                strSqlDtl = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                Dim dtrReader As SqlClient.SqlDataReader
                dtrReader = Connect.GetReader(strSqlDtl)
                If dtrReader.Read = True Then
                    lngMaxChallanID = dtrReader("CID")
                Else
                    lngMaxChallanID = 0
                End If
                dtrReader.Close()
            Else
                strSqlDtl = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                Dim dtrReader As MySql.Data.MySqlClient.MySqlDataReader
                dtrReader = Connect.GetReaderMysql(strSqlDtl)
                If dtrReader.Read = True Then
                    lngMaxChallanID = dtrReader("CID")
                Else
                    lngMaxChallanID = 0
                End If
                dtrReader.Close()
            End If
            ' Tagging runs only when an ID was found and at least one transaction was summed; it
            ' sets TagedChallanID and ChallanStatus on every listed ID in the per-FY transaction
            ' table, quoted with brackets for SQL Server and backticks for MySQL.
            If lngMaxChallanID > 0 Then
                If strTransIDList <> "" Then
                    If Not blnIsMySql Then
                        strSqlDtl = "Update [TDS_NonResidentTDSTransaction_" & lblFY.Text & "] Set TagedChallanID=" & lngMaxChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransIDList & ")"
                        Connect.RunSql(strSqlDtl)
                    Else
                        strSqlDtl = "Update `TDS_NonResidentTDSTransaction_" & lblFY.Text & "` Set TagedChallanID=" & lngMaxChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransIDList & ")"
                        Connect.RunSql(strSqlDtl)
                    End If
                End If
            End If
            ' Both reloads run after the writes, also when no transaction was tagged.
            LoadChallanDetails()
            LoadAllTransaction(False)
        End If
    End Sub


    ''' <summary>
    ''' Rounds up whenever any fraction remains: 12.3 has Int 12 and fraction 0.3, giving 13, while
    ''' 12.0 stays 12; because Int floors, negatives also move up, e.g. -2.5 has Int -3 and fraction
    ''' 0.5, giving -2. The Object from IIf is converted to Long on return.
    ''' </summary>
    Function RoundComplete(dblAmt As Double) As Long
        RoundComplete = IIf(dblAmt - Int(dblAmt) > 0, Int(dblAmt) + 1, Int(dblAmt))
    End Function

    ''' <summary>
    ''' Same flow as the selected-record handler, but no selection is needed and each row (or each
    ''' filtered-in row) whose column 19 is 0 goes into the challan.
    ''' </summary>
    Private Sub PrepareChallanForAllRecordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrepareChallanForAllRecordToolStripMenuItem.Click
        Dim strMajorHead As String
        Dim dblTotTDS As Double
        Dim dblTotSur As Double
        Dim dblTotEdu As Double
        Dim dblTotInt As Double
        Dim strSecCode As String
        Dim strSql As String
        Dim drChallan As DataRow
        Dim strTransID As String
        Dim strDedType As String
        Dim strDedCode As String
        Dim dtChallan As New DataTable
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbNewLine & "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)" _
                          , MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        End If
        Dim MyRowFilter As FarPoint.Win.Spread.HideRowFilter
        MyRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim arrFilterOut As Integer()
        arrFilterOut = CType(MyRowFilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        dblTotTDS = 0
        dblTotSur = 0
        dblTotEdu = 0
        dblTotInt = 0
        Dim dblIntRate As Double
        Dim blnIsChallanSelected As Boolean
        ' Pre-scan over all rows, or all filtered-in rows, for any with column 19 above zero; it
        ' only decides whether the warning below is shown.
        If arrFilterOut Is Nothing Then
            For introw = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(introw, 19).Value) > 0 Then
                    blnIsChallanSelected = True
                    Exit For
                End If
            Next
        Else
            For introw = 0 To arrFilterOut.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 19).Value) > 0 Then
                    blnIsChallanSelected = True
                    Exit For
                End If
            Next
        End If
        strSecCode = ""
        strMajorHead = ""
        strTransID = ""
        If blnIsChallanSelected = True Then
            If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbNewLine & "You might have select the record for which challan is already prepared.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        Dim strDepositDate As String
        strDepositDate = InputBox("Enter the Date in which you want to prepare Challan", "TaxPro e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
        ' Cancel aborts; text that is not a date falls back to today's date, as in the other
        ' handler.
        If strDepositDate = "" Then Exit Sub
        If IsDate(strDepositDate) = False Then strDepositDate = Date.Today.ToString("dd/MM/yyyy")
        strSql = "Select * From TDS_ComputationChallan " & _
                                " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "'  And Quarter ='" & cboQuarter.Text & _
                                "' And ReturnType ='" & cboReturnType.Text & "'"
        dtChallan = Connect.GetTable(strSql)
        drChallan = dtChallan.NewRow
        strSecCode = ""
        ' Summing pass over every row with column 19 equal to 0; the first such row fixes the
        ' section from column 38 and the major head from column 20.
        If arrFilterOut Is Nothing Then
            For introw = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(introw, 19).Value) = 0 Then
                    dblIntRate = 0
                    If strSecCode = "" Then
                        strSecCode = Strings.Left(Trim(sprTransDetails_Sheet1.Cells(introw, 38).Text), 3)
                        If sprTransDetails_Sheet1.Cells(introw, 20).Text = "1" Then
                            strMajorHead = "020-Company"
                        Else
                            strMajorHead = "021-NonCompany"
                        End If
                    End If
                    ' The ID list is built from column 0 exactly as in the other handler and is
                    ' used in the IN clause below.
                    If strTransID = "" Then
                        strTransID = sprTransDetails_Sheet1.Cells(introw, 0).Text
                    Else
                        strTransID = strTransID & ", " & sprTransDetails_Sheet1.Cells(introw, 0).Text
                    End If
                    dblTotTDS = dblTotTDS + Val(sprTransDetails_Sheet1.Cells(introw, 11).Value)
                    dblTotSur = dblTotSur + Val(sprTransDetails_Sheet1.Cells(introw, 12).Value)
                    dblTotEdu = dblTotEdu + Val(sprTransDetails_Sheet1.Cells(introw, 13).Value)
                    dblIntRate = Val(sprTransDetails_Sheet1.Cells(introw, 14).Value)
                    ' Here strDedType reads column 5 and strDedCode column 4, but they sit in
                    ' swapped argument positions in the call, so in both handlers the call gets
                    ' column 4 seventh and column 5 eleventh.
                    strDedType = sprTransDetails_Sheet1.Cells(introw, 5).Text
                    strDedCode = sprTransDetails_Sheet1.Cells(introw, 4).Text

                    Dim intIntMonth As Integer = 0
                    Dim intIntDays As Integer = 0
                    Dim dblIntAmt As Double = 0
                    Dim dblActInterAmt As Double = 0
                    Dim strIntCompDate As String = ""
                    Dim strIntYrMntDays As String = ""
                    Dim dblIntRatePer As Double = dblIntRate
                    Dim dblReturnIntAmt As Double = 0
                    CalculateTDSInterestForProfessional(intIntMonth, intIntDays, dblIntAmt, dblActInterAmt, strIntCompDate, "", strDedCode, lblFY.Text, dblIntRatePer, strDepositDate, strDedType, dblReturnIntAmt, cboState.Text, False, False, True, "")
                    dblTotInt = dblTotInt + dblReturnIntAmt

                End If
            Next
        Else
            ' Same pass over only the filtered-in row indices.
            For introw = 0 To arrFilterOut.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 19).Value) = 0 Then
                    dblIntRate = 0
                    If strSecCode = "" Then
                        strSecCode = Strings.Left(Trim(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 38).Text), 3)
                        If sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 20).Text = "1" Then
                            strMajorHead = "020-Company"
                        Else
                            strMajorHead = "021-NonCompany"
                        End If
                    End If
                    If strTransID = "" Then
                        strTransID = sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 0).Text
                    Else
                        strTransID = strTransID & ", " & sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 0).Text
                    End If
                    dblTotTDS = dblTotTDS + Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 11).Value)
                    dblTotSur = dblTotSur + Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 12).Value)
                    dblTotEdu = dblTotEdu + Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 13).Value)
                    dblIntRate = Val(sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 14).Value)
                    strDedType = sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 5).Text
                    strDedCode = sprTransDetails_Sheet1.Cells(arrFilterOut(introw), 4).Text
                    Dim intIntMonth As Integer = 0
                    Dim intIntDays As Integer = 0
                    Dim dblIntAmt As Double = 0
                    Dim dblActInterAmt As Double = 0
                    Dim strIntCompDate As String = ""
                    Dim strIntYrMntDays As String = ""
                    Dim dblIntRatePer As Double = dblIntRate
                    Dim dblReturnIntAmt As Double = 0
                    CalculateTDSInterestForProfessional(intIntMonth, intIntDays, dblIntAmt, dblActInterAmt, strIntCompDate, "", strDedCode, lblFY.Text, dblIntRatePer, strDepositDate, strDedType, dblReturnIntAmt, cboState.Text, False, False, True, "")
                    dblTotInt = dblTotInt + dblReturnIntAmt
                End If
            Next
        End If
        ' A zero total asks about a nil challan, with the same empty section, major head and ID
        ' list outcome as in the other handler.
        If dblTotTDS = 0 Then
            If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        End If
        drChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
        drChallan("UpdationMode") = ""
        drChallan("FY") = lblFY.Text
        drChallan("Quarter") = cboQuarter.Text
        drChallan("FormType") = "27Q"
        drChallan("ReturnType") = cboReturnType.Text
        drChallan("TDSSection") = Strings.Left(strSecCode, 3)
        ' Math.Round around RoundComplete's Long leaves the whole number unchanged, so these
        ' stored values match those of the selected-record handler.
        drChallan("TDS") = Math.Round(RoundComplete(dblTotTDS), 0)
        drChallan("Surcharge") = Math.Round(RoundComplete(dblTotSur), 0)
        drChallan("EduCess") = Math.Round(RoundComplete(dblTotEdu), 0)
        drChallan("Interest") = Math.Round(dblTotInt, 0)
        drChallan("Fees") = 0
        drChallan("Other") = 0
        drChallan("TotalTaxDeposited") = Math.Round(RoundComplete(dblTotTDS) + RoundComplete(dblTotSur) + RoundComplete(dblTotEdu) + Math.Round(dblTotInt, 0), 0)
        drChallan("ModeOfDeposite") = ""
        drChallan("BSRCode") = ""
        drChallan("ChallanNo") = ""
        drChallan("DateOfDeposit") = strDepositDate
        drChallan("ChallanDate") = strDepositDate
        drChallan("MinorHead") = ""
        drChallan("Interest2") = Math.Round(dblTotInt, 0)
        drChallan("Other2") = 0
        drChallan("ChequeNo") = 0
        drChallan("MajorHead") = strMajorHead
        ' Utilization again adds the rounded parts, so it equals TotalTaxDeposited for the same
        ' totals.
        drChallan("Utilization") = RoundComplete(dblTotTDS) + RoundComplete(dblTotSur) + RoundComplete(dblTotEdu) + Math.Round(dblTotInt, 0)
        drChallan("PendingBalance") = 0
        drChallan("LastTotalTaxDeposited") = 0
        drChallan("ChallanMatchStatus") = ""
        drChallan("LastBSRCode") = ""
        drChallan("LastChallanNo") = ""
        drChallan("LastDateOfDeposit") = ""
        ' The row is written back through the same SELECT and the table is then marked as
        ' unchanged.
        dtChallan.Rows.Add(drChallan)
        Connect.UpdateDataSet(strSql, dtChallan)
        dtChallan.AcceptChanges()
        Dim strSqlDtl As String
        DataGateway.CheckDatabaseConnection()

        Dim lngMaxChallanID As Long
        ' The new challan's ID is read back as the group's highest ChallanID, with Isnull or
        ' Ifnull giving 0 for an empty group.
        If Not blnIsMySql Then
            strSqlDtl = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
            Dim dtrReader As SqlClient.SqlDataReader
            dtrReader = Connect.GetReader(strSqlDtl)
            If dtrReader.Read = True Then
                lngMaxChallanID = dtrReader("CID")
            Else
                lngMaxChallanID = 0
            End If
            dtrReader.Close()
        Else
            strSqlDtl = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
            Dim dtrReader As MySql.Data.MySqlClient.MySqlDataReader
            dtrReader = Connect.GetReaderMysql(strSqlDtl)
            If dtrReader.Read = True Then
                lngMaxChallanID = dtrReader("CID")
            Else
                lngMaxChallanID = 0
            End If
            dtrReader.Close()
        End If
        ' Tagging needs both a found ID and a non-empty ID list; here the statement is chosen per
        ' database and RunSql is called once after the choice.
        If lngMaxChallanID > 0 Then
            If strTransID <> "" Then
                If Not blnIsMySql Then
                    strSqlDtl = "Update [TDS_NonResidentTDSTransaction_" & lblFY.Text & "] Set TagedChallanID=" & lngMaxChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransID & ")"
                Else
                    strSqlDtl = "Update `TDS_NonResidentTDSTransaction_" & lblFY.Text & "` Set TagedChallanID=" & lngMaxChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransID & ")"
                End If
                Connect.RunSql(strSqlDtl)
            End If
        End If
        ' Reloads run after the writes, whether or not any transaction was tagged.
        LoadChallanDetails()
        LoadAllTransaction(False)
    End Sub
End Class
