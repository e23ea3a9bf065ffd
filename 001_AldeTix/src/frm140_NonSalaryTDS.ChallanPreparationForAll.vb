' Builds a single challan for the current assessee, year, quarter and return type from every
' in-scope grid row that has no challan tagged yet. It sums those rows' TDS, surcharge and cess,
' and adds interest computed row by row against a deposit date the user enters. The result is
' inserted into TDS_ComputationChallan, and the highest ChallanID for that scope is read back.
' Each included transaction is then tagged with that ID, and the challan and transaction views are
' reloaded. SQL Server and MySQL paths differ only in the null function, identifier quoting and
' reader type.
Imports TaxProUpdate26
Imports System.Data
Imports System.Data.OleDb
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Excel

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Quarter and return type must be chosen first because they scope both the challan row that is
    ''' saved and the later ChallanID lookup.
    ''' </summary>
    Private Sub PrepareChallanForAllRecordToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrepareChallanForAllRecordToolStripMenuItem.Click

        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' ClearTransaction runs before the section prompt and the later prompts, so it has already
        ' run even if the user cancels afterwards.
        Call ClearTransaction()

        ' With no single section chosen, mixed rows are still summed into one challan. The section
        ' and major head are taken from the first untagged row scanned, which is why the user is
        ' asked to confirm.
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbNewLine & "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim strSQL As String
        Dim blnIsAtleastOneBookEntryDone As Boolean
        Dim dtChallanDetails As New DataTable
        Dim strTransIDListForChallan As String
        Dim strMajorHeadForChallan As String
        Dim strSectionCode As String

        Dim sdrChallan As DataRow
        Dim strDateOfDeposit As String
        Dim dblTDSAmt As Double = 0
        Dim dblSurAmt As Double = 0
        Dim dblEduAmt As Double = 0
        Dim dblIntAmt As Double = 0

        Dim iNonEmptyRowCount As Integer

        Dim lngChallanID As Long
        Dim shortfall As Double

        Dim strNatureOfPayment As String = ""
        Dim strPANOri As String

        dblTDSAmt = 0
        dblSurAmt = 0
        dblEduAmt = 0
        dblIntAmt = 0

        ' objRowList is Nothing when no filter narrows the sheet. Every loop below differs only in
        ' whether its row index comes from this list or runs from 0 to NonEmptyRowCount - 1.
        Dim objRowFilter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim objRowList() As Integer = CType(objRowFilter, DefaultRowFilter).GetIntersectedFilteredInRows
        blnIsAtleastOneBookEntryDone = False

        ' This first pass only detects whether any in-scope row already has a nonzero challan ID
        ' in column 18, so the user can be warned that such rows will be skipped. It stops at the
        ' first hit.
        If objRowList Is Nothing Then
            For iNonEmptyRowCount = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 18).Value) > 0 Then
                    blnIsAtleastOneBookEntryDone = True
                    Exit For
                End If
            Next iNonEmptyRowCount
        Else
            For iNonEmptyRowCount = 0 To objRowList.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 18).Value) > 0 Then
                    blnIsAtleastOneBookEntryDone = True
                    Exit For
                End If
            Next iNonEmptyRowCount
        End If


        strSectionCode = ""
        strMajorHeadForChallan = ""
        strTransIDListForChallan = ""

        If blnIsAtleastOneBookEntryDone = True Then

            If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbNewLine & "You might have select the record for which challan is already prepared.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Cancel stops the challan. Any other unparseable entry silently becomes today's date in
        ' dd/MM/yyyy form.
        strDateOfDeposit = InputBox("Enter the Date in which you want to prepare Challan", "TaxPro e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
        If strDateOfDeposit = "" Then Exit Sub

        If IsDate(strDateOfDeposit) = False Then
            strDateOfDeposit = Date.Today.ToString("dd/MM/yyyy")
        End If


        ' Existing challans for the scope are loaded so that NewRow gets the table's schema and
        ' UpdateDataSet can save with the same select. Single quotes are doubled in text values,
        ' and a non-numeric assessee number becomes 0 through Val.
        strSQL = "Select * From TDS_ComputationChallan Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & Replace(lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "'And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "'"
        dtChallanDetails = GetTable(strSQL)

        ' The row is created here but filled and added only after the totals are known, so a
        ' cancel at the nil-challan prompt saves nothing.
        sdrChallan = dtChallanDetails.NewRow
        strSectionCode = ""

        If objRowList Is Nothing Then
            For iNonEmptyRowCount = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                ' Only rows whose column 18 value is 0 are included; Val also turns a blank cell
                ' into 0, so blank rows count as untagged.
                If Val(sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 18).Value) = 0 Then

                    shortfall = 0
                    ' Section (column 33) and major head are fixed from the first included row
                    ' only. A column 19 text of "1" gives 020-Company and anything else gives
                    ' 021-NonCompany; later rows never change either value.
                    If strSectionCode = "" Then
                        strSectionCode = Trim(sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 33).Text)
                        If sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 19).Text = "1" Then
                            strMajorHeadForChallan = "020-Company"
                        Else
                            strMajorHeadForChallan = "021-NonCompany"
                        End If
                    End If

                    ' Column 0 IDs are joined into a comma-separated list for the later IN clause.
                    ' For example, IDs 12 and 15 give "12, 15", and a non-numeric ID becomes 0.
                    If strTransIDListForChallan = "" Then
                        strTransIDListForChallan = CStr(Val(sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 0).Text))
                    Else
                        strTransIDListForChallan = strTransIDListForChallan & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 0).Text))
                    End If

                    ' Components accumulate as unrounded doubles; rounding happens once, on the
                    ' totals, when the challan row is filled.
                    dblTDSAmt = dblTDSAmt + Val(sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 10).Value)
                    dblSurAmt = dblSurAmt + Val(sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 11).Value)
                    dblEduAmt = dblEduAmt + Val(sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 12).Value)
                    ' shortfall is taken per row and not accumulated; it only serves as the base
                    ' amount for this row's interest calculation.
                    shortfall = Val(sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 13).Value)

                    strNatureOfPayment = sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 5).Text
                    strPANOri = ""
                    strPANOri = sprTransDetails_Sheet1.Cells(iNonEmptyRowCount, 4).Text
                    Dim iPaymentYear As Integer = 0
                    Dim iPaymentMonth As Integer = 0
                    Dim dblDays As Double = 0
                    Dim dblPaymentNoOfMonths As Double = 0
                    Dim strPaymentMonthName As String = ""
                    Dim strAYRL As String = ""
                    Dim dblBasicAmount As Double = shortfall


                    Dim dblNewInterestTDS As Double = 0
                    ' Interest uses this row's PAN, nature of payment and shortfall against the
                    ' entered deposit date. Whatever dblNewInterestTDS holds after the call is
                    ' added to the total; because it starts at 0, a row adds nothing if the call
                    ' leaves it unchanged.
                    Call CalculateTDSInterestForProfessional(iPaymentYear, iPaymentMonth, dblDays, dblPaymentNoOfMonths, strPaymentMonthName, "", strPANOri, lblFY.Text, dblBasicAmount, strDateOfDeposit, strNatureOfPayment, dblNewInterestTDS, Me.cboState.Text, False, False, True, "")
                    dblIntAmt = dblIntAmt + dblNewInterestTDS

                End If

            Next
        Else
            ' Same accumulation as the unfiltered loop, but row positions come from the filtered
            ' row list.
            For iNonEmptyRowCount = 0 To objRowList.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 18).Value) = 0 Then

                    shortfall = 0
                    If strSectionCode = "" Then
                        strSectionCode = Trim(sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 33).Text)
                        If sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 19).Text = "1" Then
                            strMajorHeadForChallan = "020-Company"
                        Else
                            strMajorHeadForChallan = "021-NonCompany"
                        End If
                    End If

                    If strTransIDListForChallan = "" Then
                        strTransIDListForChallan = CStr(Val(sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 0).Text))
                    Else
                        strTransIDListForChallan = strTransIDListForChallan & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 0).Text))
                    End If

                    dblTDSAmt = dblTDSAmt + Val(sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 10).Value)
                    dblSurAmt = dblSurAmt + Val(sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 11).Value)
                    dblEduAmt = dblEduAmt + Val(sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 12).Value)
                    shortfall = Val(sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 13).Value)

                    strNatureOfPayment = sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 5).Text
                    strPANOri = ""
                    strPANOri = sprTransDetails_Sheet1.Cells(objRowList(iNonEmptyRowCount), 4).Text
                    Dim iPaymentYear As Integer = 0
                    Dim iPaymentMonth As Integer = 0
                    Dim dblDays As Double = 0
                    Dim dblPaymentNoOfMonths As Double = 0
                    Dim strPaymentMonthName As String = ""
                    Dim strAYRL As String = ""
                    Dim dblBasicAmount As Double = shortfall


                    Dim dblNewInterestTDS As Double = 0
                    Call CalculateTDSInterestForProfessional(iPaymentYear, iPaymentMonth, dblDays, dblPaymentNoOfMonths, strPaymentMonthName, "", strPANOri, lblFY.Text, dblBasicAmount, strDateOfDeposit, strNatureOfPayment, dblNewInterestTDS, Me.cboState.Text, False, False, True, "")
                    dblIntAmt = dblIntAmt + dblNewInterestTDS

                End If

            Next
        End If

        ' Only the TDS total is tested here. A challan whose TDS sums to 0 asks for confirmation
        ' even if surcharge, cess or interest are nonzero.
        If dblTDSAmt = 0 Then
            If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", vbQuestion + vbYesNo) = vbNo Then
                Exit Sub
            End If
        End If

        sdrChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
        sdrChallan("UpdationMode") = ""
        sdrChallan("FY") = lblFY.Text
        sdrChallan("Quarter") = cboQuarter.Text
        sdrChallan("FormType") = "140"
        sdrChallan("ReturnType") = cboReturnType.Text
        ' TDS, surcharge and cess pass through RoundComplete and then Math.Round to whole units.
        ' Interest gets only Math.Round, whose default midpoint rule rounds to even, so 2.5
        ' becomes 2 and 3.5 becomes 4.
        sdrChallan("TDS") = Math.Round(RoundComplete(dblTDSAmt), 0)
        sdrChallan("Surcharge") = Math.Round(RoundComplete(dblSurAmt), 0)
        sdrChallan("EduCess") = Math.Round(RoundComplete(dblEduAmt), 0)
        sdrChallan("Interest") = Math.Round((dblIntAmt), 0)
        sdrChallan("Fees") = 0
        sdrChallan("Other") = 0
        ' The total is the sum of the already rounded components, so it matches the individual
        ' fields. For example, rounded parts 1000, 0, 40 and 12 store 1052.
        sdrChallan("TotalTaxDeposited") = Math.Round(RoundComplete(dblTDSAmt) + RoundComplete(dblSurAmt) + RoundComplete(dblEduAmt) + Math.Round(dblIntAmt), 0)
        sdrChallan("ModeOfDeposite") = ""
        sdrChallan("BSRCode") = ""
        sdrChallan("ChallanNo") = ""
        ' The deposit and challan dates both keep the string as the user typed it; only an
        ' unparseable entry is replaced with today's date.
        sdrChallan("DateOfDeposit") = strDateOfDeposit
        sdrChallan("ChallanDate") = strDateOfDeposit
        sdrChallan("MinorHead") = ""
        sdrChallan("Interest2") = Math.Round((dblIntAmt), 0)
        sdrChallan("Other2") = 0
        sdrChallan("ChequeNo") = 0
        sdrChallan("MajorHead") = strMajorHeadForChallan
        ' Utilization equals the total and PendingBalance is 0, so the new challan is recorded as
        ' fully used by its tagged transactions.
        sdrChallan("Utilization") = Math.Round(RoundComplete(dblTDSAmt) + RoundComplete(dblSurAmt) + RoundComplete(dblEduAmt) + Math.Round(dblIntAmt), 0)
        sdrChallan("PendingBalance") = 0
        sdrChallan("LastTotalTaxDeposited") = 0
        sdrChallan("ChallanMatchStatus") = ""
        sdrChallan("LastBSRCode") = ""
        sdrChallan("LastChallanNo") = ""
        sdrChallan("LastDateOfDeposit") = ""

        ' The single new row is saved through UpdateDataSet using the same select that loaded the
        ' table, then accepted so the table no longer holds pending changes.
        dtChallanDetails.Rows.Add(sdrChallan)

        Call UpdateDataSet(strSQL, dtChallanDetails)
        dtChallanDetails.AcceptChanges()

        ' The insert does not return the new ID, so the challan with the largest ChallanID in this
        ' scope is taken as the one just saved. Isnull and Ifnull return 0 when the scope has no
        ' challans at all.
        If TaxPro_TDS.blnIsMySql = False Then
            strSQL = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "'"
        Else
            strSQL = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "'"
        End If

        ' Each backend uses its own reader type, and the reader is closed in both paths before the
        ' update statement runs.
        DataGateway.CheckDatabaseConnection()
        If TaxPro_TDS.blnIsMySql = False Then
            Dim sdrChallanID1 As SqlClient.SqlDataReader = GetReader(strSQL)
            If sdrChallanID1.Read Then
                lngChallanID = CLng(sdrChallanID1.Item("CID"))
            Else
                lngChallanID = 0
            End If
            sdrChallanID1.Close()
        Else
            Dim sdrChallanID1 As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(strSQL)
            If sdrChallanID1.Read Then
                lngChallanID = CLng(sdrChallanID1.Item("CID"))
            Else
                lngChallanID = 0
            End If
            sdrChallanID1.Close()
        End If

        ' Tagging happens only with a positive ID and a non-empty ID list; a nil challan with no
        ' rows is saved but tags nothing. The transaction table name carries the tax year, quoted
        ' with brackets or backticks depending on the backend.
        If lngChallanID > 0 Then
            If strTransIDListForChallan <> "" Then
                If TaxPro_TDS.blnIsMySql = False Then
                    strSQL = "Update [TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "] Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransIDListForChallan & ")"
                    RunSql(strSQL)
                Else
                    strSQL = "Update `TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "` Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransIDListForChallan & ")"
                    RunSql(strSQL)
                End If
            End If
        End If

        ' Both views are reloaded so the new challan appears and the tagged rows show their
        ' challan ID in column 18.
        LoadChallanDetails()
        LoadAllTransaction(False)

    End Sub


End Class
