' Builds one 26Q challan record from the non-salary TDS rows in the transaction grid and links
' those rows to it. It can use either the selected rows or every row the grid's filter lets
' through. Each handler checks that a quarter and return type are chosen and asks for the deposit
' date. It then walks the rows whose DeducteeNatureID is 0, summing TDS, surcharge and cess and
' adding each row's interest from CalculateTDSInterestForProfessional. The totals are rounded up
' with RoundComplete and written as a new TDS_ComputationChallan row, and the highest ChallanID
' for the same assessee, FY, quarter and return type is read back into TagedChallanID of the
' contributing rows. Both handlers branch on blnIsMySql for the null function and identifier
' quoting, and finish by reloading the challan and transaction views.
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports GalreRenUpdate


Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares a challan only from rows that have at least one selected cell and DeducteeNatureID
    ''' 0. If nothing is selected, the body is skipped after ClearTransaction and no message is
    ''' shown. Any runtime error jumps to ErrHandler, and database writes made before the error stay
    ''' written.
    ''' </summary>
    Private Sub PrepareChallanForSelectedRecordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrepareChallanForSelectedRecordToolStripMenuItem.Click
        On Error GoTo ErrHandler
        Dim i As Integer
        Dim dblTDS As Double
        Dim strMajorHead As String = ""
        Dim strTDSSection As String
        Dim dblSurcharge As Double
        Dim dblEduCess As Double
        Dim dblInterest As Double
        Dim ChallanID As Int64

        Dim rowfilter As FarPoint.Win.Spread.HideRowFilter

        ' Both combos must have a selection because their text is part of the challan key
        ' (Quarter, ReturnType) used for the insert and for the ID lookup.
        If (cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1) Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' ClearTransaction runs before any prompt or selection check, so it has already run even
        ' when the user cancels later.
        ClearTransaction()

        ' With no single section chosen the user may still go on; the challan then takes its
        ' section and major head from the first qualifying row, not from this combo.
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbCrLf &
                      "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        rowfilter = sprTransDetails_Sheet1.RowFilter

        ' When this returns Nothing, the loops below walk rows 0 to NonEmptyRowCount - 1.
        ' Otherwise they visit only the row indexes in this array, so a selected row that the
        ' filter leaves out never counts.
        Dim filteredIn() As Integer = CType(rowfilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        ' Either test being true is enough to go on; which rows count is still decided row by row
        ' with IsAnyCellInRowSelected.
        If sprTransDetails_Sheet1.IsBlockSelected Or sprTransDetails_Sheet1.SelectionCount > 0 Then

            dblTDS = 0
            dblSurcharge = 0
            dblEduCess = 0
            dblInterest = 0

            Dim dtChallan As DataTable
            Dim dblTaxRate As Double
            Dim strChallanDate As String
            Dim strTransactionDate As String
            Dim IsPreparedNilChallan As Boolean

            Dim strSelectedTransactionIDs As String = ""
            Dim drNewChallanInserted As DataRow
            Dim strSQL As String

            ' This first pass only looks for a selected row with DeducteeNatureID above zero; the
            ' first hit sets the flag and stops the scan, and no totals are taken here.
            If filteredIn Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then
                        If Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.DeducteeNatureID).Value) > 0 Then
                            IsPreparedNilChallan = True
                            Exit For
                        End If
                    End If
                Next
            Else
                For count As Integer = 0 To filteredIn.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(filteredIn(count)) Then
                        If Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.DeducteeNatureID).Value) > 0 Then
                            IsPreparedNilChallan = True
                            Exit For
                        End If
                    End If
                Next
            End If

            dtChallan = New DataTable
            ' The flag only triggers a warning. Answering Yes goes on, and those rows are still
            ' left out by the DeducteeNatureID = 0 tests further down.
            If IsPreparedNilChallan = True Then
                If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & _
                          "You might have select the record for which challan is already prepared.", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Cancelling the box returns an empty string, which stops the handler. Any other
            ' text that is not a date falls back to today.
            strTransactionDate = InputBox("Enter the Date in which you want to prepare Challan", "GalreRen e-TDS Corporate", System.DateTime.Today.ToString("dd/MM/yyyy"))
            If strTransactionDate = "" Then Exit Sub
            If IsDate(strTransactionDate) = False Then
                strTransactionDate = System.DateTime.Today.ToString("dd/MM/yyyy")
            End If

            ' Loads the existing challans for this assessee, FY, quarter and return type. The
            ' table supplies the columns for NewRow and is passed back to Connect.UpdateDataSet
            ' with the same SELECT text. Quotes in the text values are doubled, and the assessee
            ' number goes through Val, so non-numeric text becomes 0.
            strSQL = "Select * From TDS_ComputationChallan Where AssesseeNo =" & Val(Me.lblAssesseeNo.Text) & " And FY = '" & Replace(Me.lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(Me.cboQuarter.Text, "'", "''") & "'And ReturnType ='" & Replace(Me.cboReturnType.Text, "'", "''") & "'"
            dtChallan = Connect.GetTable(strSQL)
            drNewChallanInserted = dtChallan.NewRow()

            ' An empty section means no qualifying row has been seen yet; the first row with
            ' DeducteeNatureID 0 sets it and the major head together.
            strTDSSection = ""

            ' Both branches do the same work and differ only in where the row index comes from (i
            ' directly or filteredIn(count)), so a change to one branch must be copied to the
            ' other.
            If filteredIn Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then

                        ' Section and major head come only from the first selected row with
                        ' DeducteeNatureID 0. Later rows are not compared, which is why the
                        ' prompt above asks for one section and one deductee type.
                        If strTDSSection = "" AndAlso Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.DeducteeNatureID).Value) = 0 Then
                            ' Only the first three characters of the section code are kept, here
                            ' and in the filtered branch. The mapping further down compares
                            ' against three-character codes.
                            strTDSSection = Strings.Left(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.TDSSectionCode).Text, 3)
                            ' CompanyDeductee text of exactly "1" gives the company head; any
                            ' other text, including empty, gives 021-NonCompany.
                            If sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.CompanyDeductee).Text = "1" Then
                                strMajorHead = "020-Company"
                            Else
                                strMajorHead = "021-NonCompany"
                            End If

                        End If

                        ' Only selected rows with DeducteeNatureID 0 go into the ID list, so rows
                        ' already linked to a challan keep their existing tag.
                        If Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.DeducteeNatureID).Value) = 0 Then
                            If strSelectedTransactionIDs = "" Then
                                ' SrNo goes through Val and back to text, so the list holds only
                                ' numbers: "12" stays "12", and an empty or non-numeric cell adds
                                ' 0. Entries are joined with ", " for the SQL IN clause, e.g. "12,
                                ' 15, 19".
                                strSelectedTransactionIDs = CStr(Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.SrNo).Text))
                            Else
                                strSelectedTransactionIDs = strSelectedTransactionIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.SrNo).Text))
                            End If
                        End If

                        ' Amounts are summed unrounded; rounding happens once on the totals. Val
                        ' gives 0 for a blank cell, so blank amounts add nothing.
                        If Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.DeducteeNatureID).Value) = 0 Then 'Prepare Entry
                            dblTaxRate = 0
                            dblTDS = dblTDS + Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.TDS).Value)
                            dblSurcharge = dblSurcharge + Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.Surcharge).Value)
                            dblEduCess = dblEduCess + Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.EduCess).Value)
                            ' The tax rate is read per row and passed only to that row's interest
                            ' call; it is not stored on the challan.
                            dblTaxRate = Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.TaxRate).Value)

                            ' strChallanDate holds the row's own transaction date, while
                            ' strTransactionDate is the deposit date entered above; both go to the
                            ' interest routine in that order.
                            strChallanDate = sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.TransactionDate).Text
                            Dim IsPANAvailable As String = ""
                            IsPANAvailable = sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.PANAvailable).Text

                            Dim dblCalculateInterest As Double = 0
                            Dim lFirstMonthInterest As Integer = 0
                            Dim lRemainingMonthsInterest As Integer = 0
                            Dim dblPostAmount As Double = 0
                            Dim dblInterestOnPostAMount As Double = 0
                            Dim strChequeNumber As String = ""

                            ' This row's interest is read from dblCalculateInterest after the call
                            ' and added to the running total. The other locals passed in are fresh
                            ' for each row and are not read afterwards.
                            GalreRen_TDS.CalculateTDSInterestForProfessional(lFirstMonthInterest, lRemainingMonthsInterest, dblPostAmount, dblInterestOnPostAMount, strChequeNumber, "", IsPANAvailable, Me.lblFY.Text, dblTaxRate, strTransactionDate, strChallanDate, dblCalculateInterest, Me.cboState.Text, False, False, True, "")
                            dblInterest = dblInterest + dblCalculateInterest
                        End If

                    End If
                Next
            Else
                ' Mirror of the unfiltered loop above, indexed through filteredIn; section, ID
                ' list and totals follow the same rules.
                For count As Integer = 0 To filteredIn.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(filteredIn(count)) Then

                        If strTDSSection = "" AndAlso Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.DeducteeNatureID).Value) = 0 Then
                            strTDSSection = Strings.Left(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.TDSSectionCode).Text, 3)
                            If sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.CompanyDeductee).Text = "1" Then
                                strMajorHead = "020-Company"
                            Else
                                strMajorHead = "021-NonCompany"
                            End If

                        End If

                        If Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.DeducteeNatureID).Value) = 0 Then
                            If strSelectedTransactionIDs = "" Then
                                strSelectedTransactionIDs = CStr(Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.SrNo).Text))
                            Else
                                strSelectedTransactionIDs = strSelectedTransactionIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.SrNo).Text))
                            End If
                        End If
                        If Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.DeducteeNatureID).Value) = 0 Then 'Prepare Entry
                            dblTaxRate = 0
                            dblTDS = dblTDS + Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.TDS).Value)
                            dblSurcharge = dblSurcharge + Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.Surcharge).Value)
                            dblEduCess = dblEduCess + Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.EduCess).Value)
                            dblTaxRate = Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.TaxRate).Value)

                            strChallanDate = sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.TransactionDate).Text
                            Dim dblCalculateInterest As Double = 0
                            Dim lFirstMonthInterest As Integer = 0
                            Dim lRemainingMonthsInterest As Integer = 0
                            Dim dblPostAmount As Double = 0
                            Dim dblInterestOnPostAMount As Double = 0
                            Dim strChequeNumber As String = ""
                            Dim IsPANAvailable As String = ""
                            IsPANAvailable = sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.PANAvailable).Text
                            GalreRen_TDS.CalculateTDSInterestForProfessional(lFirstMonthInterest, lRemainingMonthsInterest, dblPostAmount, dblInterestOnPostAMount, strChequeNumber, "", IsPANAvailable, Me.lblFY.Text, dblTaxRate, strTransactionDate, strChallanDate, dblCalculateInterest, Me.cboState.Text, False, False, True, "")
                            dblInterest = dblInterest + dblCalculateInterest
                        End If

                    End If
                Next
            End If
            ' A zero TDS sum also occurs when no selected row has DeducteeNatureID 0. Answering
            ' Yes then inserts a challan with zero amounts and an empty section and major head,
            ' and no transaction is tagged because the ID list is empty.
            If dblTDS = 0 Then
                If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' AssesseeNo, FY, Quarter and ReturnType here match the WHERE of the Max(ChallanID)
            ' lookup below, which is how the new row is found again after the insert.
            drNewChallanInserted("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
            drNewChallanInserted("UpdationMode") = ""
            drNewChallanInserted("FY") = Me.lblFY.Text
            drNewChallanInserted("Quarter") = Me.cboQuarter.Text
            ' FormType is fixed to 26Q for every challan made here.
            drNewChallanInserted("FormType") = "26Q"
            drNewChallanInserted("ReturnType") = Me.cboReturnType.Text
            ' Codes 4IA and 4IB are stored as 94I and BA1 and BA2 as 4BA; any other
            ' three-character code, or an empty one, is stored as it is.
            If strTDSSection = "4IA" Or strTDSSection = "4IB" Then
                drNewChallanInserted("TDSSection") = "94I"
            ElseIf strTDSSection = "BA1" Or strTDSSection = "BA2" Then
                drNewChallanInserted("TDSSection") = "4BA"
            Else
                drNewChallanInserted("TDSSection") = strTDSSection
            End If
            ' RoundComplete rounds each total up to a whole number; Math.Round on the resulting
            ' Long changes nothing. Example: TDS 1000.40 gives 1001 and cess 30.01 gives 31.
            drNewChallanInserted("TDS") = Math.Round(RoundComplete(dblTDS), 0)
            drNewChallanInserted("Surcharge") = Math.Round(RoundComplete(dblSurcharge), 0)
            drNewChallanInserted("EduCess") = Math.Round(RoundComplete(dblEduCess), 0)
            ' Interest is not rounded up: Math.Round rounds half to even by default, so 14.6 gives
            ' 15 and 14.5 gives 14.
            drNewChallanInserted("Interest") = Math.Round((dblInterest), 0)
            drNewChallanInserted("Fees") = 0
            drNewChallanInserted("Other") = 0
            ' The total is the sum of the rounded parts, not the rounded sum. With TDS 1000.40,
            ' surcharge 0, cess 30.01 and interest 14.6 it is 1001 + 0 + 31 + 15 = 1047. Fees and
            ' Other are 0, so they add nothing.
            drNewChallanInserted("TotalTaxDeposited") = Math.Round(RoundComplete(dblTDS) + RoundComplete(dblSurcharge) + RoundComplete(dblEduCess) + Math.Round((dblInterest), 0), 0)

            ' Bank and challan identifiers stay blank; this handler fills only amounts, dates and
            ' heads.
            drNewChallanInserted("ModeOfDeposite") = ""
            drNewChallanInserted("BSRCode") = ""
            drNewChallanInserted("ChallanNo") = ""
            ' The entered date is stored as text in both date columns. When the entry was not a
            ' valid date, it holds today's date in dd/MM/yyyy form.
            drNewChallanInserted("DateOfDeposit") = strTransactionDate
            drNewChallanInserted("ChallanDate") = strTransactionDate
            drNewChallanInserted("MinorHead") = ""
            ' Interest2 repeats the rounded interest, and Utilization below repeats the total, so
            ' the whole amount counts as used and PendingBalance is 0.
            drNewChallanInserted("Interest2") = Math.Round(dblInterest, 0)
            drNewChallanInserted("Other2") = 0
            drNewChallanInserted("ChequeNo") = 0
            drNewChallanInserted("MajorHead") = strMajorHead
            drNewChallanInserted("Utilization") = Math.Round(RoundComplete(dblTDS) + RoundComplete(dblSurcharge) + RoundComplete(dblEduCess) + Math.Round((dblInterest), 0), 0)
            drNewChallanInserted("PendingBalance") = 0

            ' The Last* fields start at zero or empty on a new challan.
            drNewChallanInserted("LastTotalTaxDeposited") = 0
            drNewChallanInserted("ChallanMatchStatus") = ""
            drNewChallanInserted("LastBSRCode") = ""
            drNewChallanInserted("LastChallanNo") = ""
            drNewChallanInserted("LastDateOfDeposit") = ""
            ' Adding the row and then calling UpdateDataSet writes it to the database.
            ' AcceptChanges afterwards marks the local row unchanged so the table holds no pending
            ' edits.
            dtChallan.Rows.Add(drNewChallanInserted)
            Connect.UpdateDataSet(strSQL, dtChallan)
            dtChallan.AcceptChanges()

            DataGateway.CheckDatabaseConnection()
            ' The new challan's ID is taken as the largest ChallanID for the same key, so this
            ' lookup must come after the insert. Isnull on SQL Server and Ifnull on MySQL both
            ' give 0 when the key has no rows.
            If GalreRen_TDS.blnIsMySql = False Then
                strSQL = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " And FY ='" & Replace(Me.lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(Me.cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(Me.cboReturnType.Text, "'", "''") & "'"
                Dim MaxReader As SqlDataReader

                MaxReader = Connect.GetReader(strSQL)
                ' A missing row and a NULL both end as ChallanID 0, which skips the tagging step.
                If MaxReader.Read Then
                    ChallanID = CLng(MaxReader("CID"))
                Else
                    ChallanID = 0
                End If
                MaxReader.Close()
            Else
                strSQL = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " And FY ='" & Replace(Me.lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(Me.cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(Me.cboReturnType.Text, "'", "''") & "'"
                Dim MaxReader As MySqlDataReader

                MaxReader = Connect.GetReaderMysql(strSQL)
                If MaxReader.Read Then
                    ChallanID = CLng(MaxReader("CID"))
                Else
                    ChallanID = 0
                End If
                MaxReader.Close()

            End If

            ' Tagging needs both a positive ID and at least one collected transaction ID.
            If ChallanID > 0 Then
                If (strSelectedTransactionIDs = "") = False Then
                    If GalreRen_TDS.blnIsMySql = False Then
                        ' The transaction table's name ends with the FY label; SQL Server quotes
                        ' it with brackets and MySQL with backticks. Each listed row gets the new
                        ' ID in TagedChallanID and the status PreparedOrPaid.
                        strSQL = "Update [TDS_NonSalaryTDSTransaction_" & lblFY.Text & "] Set TagedChallanID=" & ChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strSelectedTransactionIDs & ")"
                    Else
                        strSQL = "Update `TDS_NonSalaryTDSTransaction_" & lblFY.Text & "` Set TagedChallanID=" & ChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strSelectedTransactionIDs & ")"
                    End If
                    Connect.RunSql(strSQL)
                End If
            End If
            ' Both views are reloaded after the writes so that the new challan and the newly
            ' tagged rows are shown.
            LoadChallanDetails()
            LoadAllTransaction(False)
        End If
ExitHandler:
        Exit Sub
' Any error in the handler lands here; the message shows Err.Description, and Resume ExitHandler
' clears the error and leaves.
ErrHandler:
        MsgBox("Error at frmNonSalaryTDS : PrepareChallanForSelectedRecordToolStripMenuItem " & vbCrLf & _
                    Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler

    End Sub

    ''' <summary>
    ''' Rounds any fractional amount up by checking what is left after Int: 10.2 gives 11 and 10.0
    ''' gives 10. Int floors, so -2.5 gives -3 + 1 = -2, which still rounds upward. CLng fails with
    ''' an overflow for values outside the Long range.
    ''' </summary>
    Public Function RoundComplete(ByVal dblAmt As Double) As Long

        RoundComplete = CLng(IIf((dblAmt - Int(dblAmt)) > 0, Int(dblAmt) + 1, Int(dblAmt)))

    End Function

    ''' <summary>
    ''' Works like the selected-record handler but ignores the selection: every row with
    ''' DeducteeNatureID 0, among all non-empty rows or only the filter's rows, goes into the
    ''' challan. Here the section is the full trimmed code from the first such row, stored without
    ''' the 94I or 4BA mapping.
    ''' </summary>
    Private Sub PrepareChallanForAllRecordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrepareChallanForAllRecordToolStripMenuItem.Click
        On Error GoTo ErrHandler
        Dim i As Integer
        Dim dblTDS As Double
        Dim strMajorHead As String
        Dim strTDSSection As String
        Dim dblSurcharge As Double
        Dim dblEduCess As Double
        Dim dblInterest As Double
        Dim ChallanID As Int64

        Dim rowfilter As FarPoint.Win.Spread.HideRowFilter

        Dim dtChallan As DataTable

        ' Quarter and return type are part of the challan key, so nothing happens until both are
        ' chosen.
        If (cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1) Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' As in the other handler, this runs before any prompt and has already run if the user
        ' cancels later.
        ClearTransaction()

        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbCrLf &
                      "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim sqlStr As String
        dtChallan = New DataTable
        dblTDS = 0
        dblSurcharge = 0
        dblEduCess = 0
        dblInterest = 0

        Dim dblTaxRate As Double
        Dim strChallanDate As String
        Dim strTransactionDate As String

        Dim strSelectedTransactionIDs As String
        Dim drNewChallanInserted As DataRow

        rowfilter = sprTransDetails_Sheet1.RowFilter

        Dim filteredIn() As Integer = CType(rowfilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()

        Dim IsPreparedNilChallan As Boolean

        ' This scan has no selection test; one row with DeducteeNatureID above zero anywhere in
        ' scope raises the warning below.
        If filteredIn Is Nothing Then
            For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.DeducteeNatureID).Value) > 0 Then
                    IsPreparedNilChallan = True
                    Exit For
                End If
            Next
        Else
            For count As Integer = 0 To filteredIn.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.DeducteeNatureID).Value) > 0 Then
                    IsPreparedNilChallan = True
                    Exit For
                End If
            Next
        End If

        ' These start empty so that the first qualifying row sets the section and major head, and
        ' the ID list begins without a leading separator.
        strTDSSection = ""
        strMajorHead = ""
        strSelectedTransactionIDs = ""
        If IsPreparedNilChallan = True Then
            If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & _
                      "You might have select the record for which challan is already prepared.", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Cancel stops the handler. An invalid entry falls back to today's date in dd/MM/yyyy form.
        strTransactionDate = InputBox("Enter the Date in which you want to prepare Challan", "GalreRen e-TDS Corporate", System.DateTime.Today.ToString("dd/MM/yyyy"))
        If strTransactionDate = "" Then Exit Sub
        If IsDate(strTransactionDate) = False Then
            strTransactionDate = System.DateTime.Today.ToString("dd/MM/yyyy")
        End If

        ' Same key query as in the selected-record handler; its table gives the new row's columns
        ' and is passed back to UpdateDataSet.
        sqlStr = "Select * From TDS_ComputationChallan Where AssesseeNo =" & Val(Me.lblAssesseeNo.Text) & " And FY = '" & Replace(Me.lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(Me.cboQuarter.Text, "'", "''") & "'And ReturnType ='" & Replace(Me.cboReturnType.Text, "'", "''") & "'"
        dtChallan = Connect.GetTable(sqlStr)
        drNewChallanInserted = dtChallan.NewRow()

        strTDSSection = ""

        If filteredIn Is Nothing Then
            For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                ' Rows with DeducteeNatureID above zero are skipped entirely and add neither
                ' amounts nor IDs.
                If Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.DeducteeNatureID).Value) = 0 Then 'Prepare Entry
                    dblTaxRate = 0

                    If strTDSSection = "" Then
                        ' Trim keeps the whole code; no cut to three characters is made in this
                        ' handler.
                        strTDSSection = Trim(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.TDSSectionCode).Text)
                        If sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.CompanyDeductee).Text = "1" Then
                            strMajorHead = "020-Company"
                        Else
                            strMajorHead = "021-NonCompany"
                        End If
                    End If

                    ' IDs are joined with ", " for the IN clause; an empty or non-numeric SrNo
                    ' adds 0.
                    If strSelectedTransactionIDs = "" Then
                        strSelectedTransactionIDs = CStr(Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.SrNo).Text))
                    Else
                        strSelectedTransactionIDs = strSelectedTransactionIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.SrNo).Text))
                    End If

                    dblTDS = dblTDS + Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.TDS).Value)
                    dblSurcharge = dblSurcharge + Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.Surcharge).Value)
                    dblEduCess = dblEduCess + Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.EduCess).Value)
                    dblTaxRate = Val(sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.TaxRate).Value)

                    strChallanDate = sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.TransactionDate).Text

                    Dim dblCalculateInterest As Double = 0
                    Dim lFirstMonthInterest As Integer = 0
                    Dim lRemainingMonthsInterest As Integer = 0
                    Dim dblPostAmount As Double = 0
                    Dim dblInterestOnPostAMount As Double = 0
                    Dim strChequeNumber As String = ""
                    Dim IsPANAvailable As String = ""
                    IsPANAvailable = sprTransDetails_Sheet1.Cells(i, sprTDSNew.enumcolTDS.PANAvailable).Text

                    ' Each row's interest depends on its own tax rate, PAN flag and date, compared
                    ' with the entered deposit date. The result in dblCalculateInterest is added
                    ' to the total.
                    GalreRen_TDS.CalculateTDSInterestForProfessional(lFirstMonthInterest, lRemainingMonthsInterest, dblPostAmount, dblInterestOnPostAMount, strChequeNumber, "", IsPANAvailable, Me.lblFY.Text, dblTaxRate, strTransactionDate, strChallanDate, dblCalculateInterest, Me.cboState.Text, False, False, True, "")
                    dblInterest = dblInterest + dblCalculateInterest

                End If
            Next
        Else
            ' Mirror of the unfiltered loop above, indexed through filteredIn.
            For count As Integer = 0 To filteredIn.Length - 1

                If Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.DeducteeNatureID).Value) = 0 Then 'Prepare Entry
                    dblTaxRate = 0

                    If strTDSSection = "" Then
                        strTDSSection = Trim(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.TDSSectionCode).Text)
                        If sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.CompanyDeductee).Text = "1" Then
                            strMajorHead = "020-Company"
                        Else
                            strMajorHead = "021-NonCompany"
                        End If
                    End If


                    If strSelectedTransactionIDs = "" Then
                        strSelectedTransactionIDs = CStr(Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.SrNo).Text))
                    Else
                        strSelectedTransactionIDs = strSelectedTransactionIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.SrNo).Text))
                    End If


                    dblTDS = dblTDS + Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.TDS).Value)
                    dblSurcharge = dblSurcharge + Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.Surcharge).Value)
                    dblEduCess = dblEduCess + Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.EduCess).Value)
                    dblTaxRate = Val(sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.TaxRate).Value)

                    strChallanDate = sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.TransactionDate).Text

                    Dim dblCalculateInterest As Double = 0
                    Dim lFirstMonthInterest As Integer = 0
                    Dim lRemainingMonthsInterest As Integer = 0
                    Dim dblPostAmount As Double = 0
                    Dim dblInterestOnPostAMount As Double = 0
                    Dim strChequeNumber As String = ""
                    Dim IsPANAvailable As String = ""
                    IsPANAvailable = sprTransDetails_Sheet1.Cells(filteredIn(count), sprTDSNew.enumcolTDS.PANAvailable).Text

                    GalreRen_TDS.CalculateTDSInterestForProfessional(lFirstMonthInterest, lRemainingMonthsInterest, dblPostAmount, dblInterestOnPostAMount, strChequeNumber, "", IsPANAvailable, Me.lblFY.Text, dblTaxRate, strTransactionDate, strChallanDate, dblCalculateInterest, Me.cboState.Text, False, False, True, "")

                    dblInterest = dblInterest + dblCalculateInterest

                End If
            Next
        End If
        ' With no qualifying rows the sum is 0, and answering Yes inserts a zero challan with
        ' empty section and major head and tags nothing.
        If dblTDS = 0 Then
            If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        drNewChallanInserted("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
        drNewChallanInserted("UpdationMode") = ""
        drNewChallanInserted("FY") = Me.lblFY.Text
        drNewChallanInserted("Quarter") = Me.cboQuarter.Text
        drNewChallanInserted("FormType") = "26Q"
        drNewChallanInserted("ReturnType") = Me.cboReturnType.Text
        ' Stored as read, so whatever code the first qualifying row holds reaches the challan
        ' unchanged.
        drNewChallanInserted("TDSSection") = strTDSSection
        ' Totals are rounded up with RoundComplete, while interest uses Math.Round, exactly as in
        ' the selected-record handler.
        drNewChallanInserted("TDS") = Math.Round(RoundComplete(dblTDS), 0)
        drNewChallanInserted("Surcharge") = Math.Round(RoundComplete(dblSurcharge), 0)
        drNewChallanInserted("EduCess") = Math.Round(RoundComplete(dblEduCess), 0)
        drNewChallanInserted("Interest") = Math.Round((dblInterest), 0)

        drNewChallanInserted("Fees") = 0
        drNewChallanInserted("Other") = 0
        ' The sum of the individually rounded parts, so it can exceed the rounded sum of the raw
        ' amounts by up to 3.
        drNewChallanInserted("TotalTaxDeposited") = Math.Round(RoundComplete(dblTDS) + RoundComplete(dblSurcharge) + RoundComplete(dblEduCess) + Math.Round((dblInterest), 0), 0)

        drNewChallanInserted("ModeOfDeposite") = ""
        drNewChallanInserted("BSRCode") = ""
        drNewChallanInserted("ChallanNo") = ""
        drNewChallanInserted("DateOfDeposit") = strTransactionDate
        drNewChallanInserted("ChallanDate") = strTransactionDate
        drNewChallanInserted("MinorHead") = ""
        drNewChallanInserted("Interest2") = Math.Round(dblInterest, 0)
        drNewChallanInserted("Other2") = 0
        drNewChallanInserted("ChequeNo") = 0
        drNewChallanInserted("MajorHead") = strMajorHead
        drNewChallanInserted("Utilization") = Math.Round(RoundComplete(dblTDS) + RoundComplete(dblSurcharge) + RoundComplete(dblEduCess) + Math.Round((dblInterest), 0), 0)
        drNewChallanInserted("PendingBalance") = 0

        drNewChallanInserted("LastTotalTaxDeposited") = 0

        drNewChallanInserted("ChallanMatchStatus") = ""
        drNewChallanInserted("LastBSRCode") = ""
        drNewChallanInserted("LastChallanNo") = ""
        drNewChallanInserted("LastDateOfDeposit") = ""

        dtChallan.Rows.Add(drNewChallanInserted)

        ' Writes the new row, then AcceptChanges clears its pending state in the local table.
        Connect.UpdateDataSet(sqlStr, dtChallan)
        dtChallan.AcceptChanges()

        ' The ID query is built for the server type here and run after CheckDatabaseConnection;
        ' both forms give 0 when no challan matches the key.
        If GalreRen_TDS.blnIsMySql = False Then
            sqlStr = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " And FY ='" & Replace(Me.lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(Me.cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(Me.cboReturnType.Text, "'", "''") & "'"
        Else
            sqlStr = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " And FY ='" & Replace(Me.lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(Me.cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(Me.cboReturnType.Text, "'", "''") & "'"
        End If
        DataGateway.CheckDatabaseConnection()
        If GalreRen_TDS.blnIsMySql = False Then
            Dim MaxReader As SqlDataReader

            MaxReader = Connect.GetReader(sqlStr)
            If MaxReader.Read Then
                ChallanID = CLng(MaxReader("CID"))
            Else
                ChallanID = 0
            End If
            MaxReader.Close()
        Else
            Dim MaxReader As MySqlDataReader

            MaxReader = Connect.GetReaderMysql(sqlStr)
            If MaxReader.Read Then
                ChallanID = CLng(MaxReader("CID"))
            Else
                ChallanID = 0
            End If
            MaxReader.Close()

        End If

        ' A positive ID and a non-empty ID list are both needed before any transaction is tagged
        ' with PreparedOrPaid.
        If ChallanID > 0 Then
            If (strSelectedTransactionIDs = "") = False Then
                If GalreRen_TDS.blnIsMySql = False Then
                    sqlStr = "Update [TDS_NonSalaryTDSTransaction_" & Me.lblFY.Text & "] Set TagedChallanID=" & ChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strSelectedTransactionIDs & ")"
                    Connect.RunSql(sqlStr)
                Else
                    sqlStr = "Update `TDS_NonSalaryTDSTransaction_" & Me.lblFY.Text & "` Set TagedChallanID=" & ChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strSelectedTransactionIDs & ")"
                    Connect.RunSql(sqlStr)
                End If
            End If
        End If

        ' Reloads both views so that the new challan and the tagged rows are shown.
        LoadChallanDetails()
        LoadAllTransaction(False)

ExitHandler:
        Exit Sub
' Any error in this handler lands here, shows Err.Description, and Resume ExitHandler leaves;
' writes done before the error stay in place.
ErrHandler:
        MsgBox("Error at frmNonSalaryTDS : PrepareChallanForSelectedRecordToolStripMenuItem " & vbCrLf & _
                    Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler

    End Sub

End Class
