' Two menu handlers on this form build one new challan row from transactions in the grid and then
' tag those transactions with the new challan's ID. Each handler reads the FarPoint sheet, using
' either the rows its row filter keeps or every non-empty row. It skips rows whose column 19 is
' above zero, adds up columns 11 to 13, and adds an interest figure worked out per row by
' CalculateTDSInterestForProfessional. It writes the rounded totals into TDS_ComputationChallan,
' reads back the largest ChallanID for the same assessee, year, quarter and return type, and
' points the gathered transaction IDs at it. RoundComplete rounds each tax component up, and
' SqlText escapes text for the database that blnIsMySql selects. The insert must come before the
' ID lookup, and the lookup must come before the tagging update.
Imports System.Data.SqlClient
Imports System.Reflection.Emit
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient 'Add the reference using menu project->add reference->browse->Program Files->MySql->MySql Connector Net 6.2.2\Assemblies\v2.0->MySql.Data
Imports TPITTDSTools
Imports System.Net.Mail
Imports System.Linq
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Interactions
Imports OpenQA.Selenium.Chrome
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds one challan from the selected grid rows that have no challan yet. Nothing happens
    ''' unless a block or at least one cell is selected. When no filter row array comes back, the
    ''' loops walk the indices from zero up to NonEmptyRowCount - 1; otherwise they walk only the
    ''' returned indices.
    ''' </summary>
    Private Sub PrepareChallanForSelectedRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareChallanForSelectedRecordToolStripMenuItem.Click

        ' Any runtime error jumps to L1, which shows Err.Description and resumes at L0 to leave
        ' the handler. Work already sent to the database before the error stays as it is.
        On Error GoTo L1
        Dim blnIsFilter As Boolean

        ' Quarter and return type go into the challan row and into every query that filters
        ' challans, so both must be chosen before anything is read or written.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", vbInformation)
            Exit Sub
        End If

        ' With "All" or no section chosen, the user can still go on. The section and the
        ' company/non-company type are then taken from the first row the loop reaches.
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            'Provide Message
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbCrLf & "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)", vbQuestion + vbYesNo) = vbNo Then
                Exit Sub
            End If
        End If

        Dim TDSSection As String = ""

        ' GetIntersectedFilteredInRows gives the sheet row indices that the filter keeps. The
        ' handler treats Nothing as meaning every non-empty row is a candidate.
        Dim f As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim rows() As Integer = f.GetIntersectedFilteredInRows()

        If sprTransDetails_Sheet1.IsBlockSelected Or sprTransDetails_Sheet1.SelectionCount > 0 Then

            Dim Amount As Double
            Dim sCondition As String = ""
            Dim SurChargeAmount As Double = 0
            Dim EduCessAmount As Double = 0
            Dim InterestAmount As Double = 0
            Dim lngChallanID As Long
            Dim TCSInterestAmount As Double = 0

            Dim dblTotalTCSAmt As Double = 0

            Dim strSql As String
            Dim strTransactionID As String = ""

            Dim dt As New DataTable
            Dim dr As DataRow

            Dim TDSSectionType As String = ""

            Dim strDep As String
            Dim mRs As SqlDataReader
            Dim MyBuilder As SqlCommandBuilder
            Dim blnIsCompany As Boolean = False

            ' This pre-scan only decides whether to show the warning below. It stops at the first
            ' selected row whose column 19 value is above zero, and Val turns an empty cell into
            ' 0.
            If rows Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then
                        If Val(sprTransDetails_Sheet1.Cells(i, 19).Value) > 0 Then
                            blnIsFilter = True 'There is some of Transaction For which we are preparing the challan but challan for selected record allready prepared
                            Exit For
                        End If
                    End If
                Next
            Else
                For i As Integer = 0 To rows.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(rows(i)) Then
                        If Val(sprTransDetails_Sheet1.Cells(rows(i), 19).Value) > 0 Then
                            blnIsFilter = True 'There is some of Transaction For which we are preparing the challan but challan for selected record allready prepared
                            Exit For
                        End If
                    End If
                Next
            End If

            dt = New DataTable
            blnIsCompany = False

            ' blnIsCompany is true only for the Central Government and State Government deductor
            ' types, and it is passed straight into the interest calculation for every row.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                blnIsCompany = True
            Else
                blnIsCompany = False
            End If

            ' Answering No cancels. Answering Yes does not change which rows are used, because the
            ' summing loop skips rows with a challan anyway.
            If blnIsFilter = True Then
                If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & "You might have select the record for which challan is already prepared.", vbYesNo + vbInformation) = vbNo Then Exit Sub
            End If

            'Get The Challan Date
            strDep = InputBox("Enter the Date in which you want to prepare Challan", "GalreRen e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
            ' Pressing Cancel in the InputBox returns an empty string, which stops the challan.
            ' Any other text that is not a date falls back to today's date.
            If strDep = "" Then Exit Sub
            ' IsDate reads the text using the current culture. Text it cannot read is silently
            ' replaced by today's date in dd/MM/yyyy form, so the challan is never dated from
            ' unreadable input.
            If Not IsDate(strDep) Then
                strDep = Date.Today.ToString("dd/MM/yyyy")
            End If

            ' Loads the existing challans of this assessee, year, quarter and return type. The
            ' loaded table supplies the column schema for the new row, and the same query text is
            ' passed to UpdateDataSet later.
            sCondition = "Select * From TDS_ComputationChallan Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & SqlText(lblFY.Text) & "' " & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType ='" & SqlText(cboReturnType.Text) & "'"
            dt = Connect.GetTable(sCondition)
            dr = dt.NewRow()

            TDSSection = ""

            ' A single pass sets the section, builds the ID list and adds up the amounts. The rows
            ' Nothing branch and the filtered branch do the same work over different index
            ' sources.
            If rows Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then
                        ' The section and major head come from the first selected row even if that
                        ' row already has a challan. The all-record handler instead takes them
                        ' from the first row without a challan.
                        If TDSSection = "" Then
                            TDSSection = sprTransDetails_Sheet1.Cells(i, 6).Text
                            If sprTransDetails_Sheet1.Cells(i, 20).Text = "1" Then
                                TDSSectionType = "020-Company"
                            Else
                                TDSSectionType = "021-NonCompany"
                            End If
                        End If

                        If Val(sprTransDetails_Sheet1.Cells(i, 19).Value) > 0 Then
                            ' Rows that already have a challan keep their existing tag.
                        ElseIf strTransactionID = "" Then
                            ' IDs pass through Val, so the list holds plain numbers joined by ",
                            ' ", such as "12, 15, 20". It later goes straight into an IN clause.
                            strTransactionID = CStr(Val(sprTransDetails_Sheet1.Cells(i, 0).Text))
                        Else
                            strTransactionID = strTransactionID & ", " & Val(sprTransDetails_Sheet1.Cells(i, 0).Text)
                        End If

                        ' Only rows with column 19 at zero add to the totals. This matches the
                        ' rows placed into strTransactionID just above, so the amounts and the
                        ' tagged IDs cover the same transactions.
                        If Val(sprTransDetails_Sheet1.Cells(i, 19).Value) = 0 Then

                            'Old Amount Prepairation
                            TCSInterestAmount = 0

                            Amount = Amount + Val(sprTransDetails_Sheet1.Cells(i, 11).Value)
                            SurChargeAmount = SurChargeAmount + Val(sprTransDetails_Sheet1.Cells(i, 12).Value)
                            EduCessAmount = EduCessAmount + Val(sprTransDetails_Sheet1.Cells(i, 13).Value)

                            ' Column 14 is passed in both the fourth and ninth argument positions,
                            ' and whatever TCSInterestAmount holds after the call is what is added
                            ' to InterestAmount.
                            TCSInterestAmount = Val(sprTransDetails_Sheet1.Cells(i, 14).Value)
                            Dim dtTrDateTmp As String = sprTransDetails_Sheet1.Cells(i, 5).Text

                            Dim strAddr As String = ""
                            strAddr = sprTransDetails_Sheet1.Cells(i, 4).Text

                            ' dblTotalTCSAmt is declared once outside the loop here, so any value
                            ' it holds after one row's call is carried into the next call. The
                            ' all-record handler resets it to zero for each row.
                            CalculateTDSInterestForProfessional(0, 0, 0, TCSInterestAmount, "", "", strAddr, lblFY.Text, TCSInterestAmount, strDep, dtTrDateTmp, dblTotalTCSAmt, cboState.Text, True, blnIsCompany, True)
                            InterestAmount = InterestAmount + TCSInterestAmount
                        End If
                    End If
                Next
            Else
                For i As Integer = 0 To rows.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(rows(i)) Then
                        If TDSSection = "" Then
                            TDSSection = sprTransDetails_Sheet1.Cells(rows(i), 6).Text
                            If sprTransDetails_Sheet1.Cells(rows(i), 20).Text = "1" Then
                                TDSSectionType = "020-Company"
                            Else
                                TDSSectionType = "021-NonCompany"
                            End If
                        End If

                        If Val(sprTransDetails_Sheet1.Cells(rows(i), 19).Value) > 0 Then
                            ' Rows that already have a challan keep their existing tag.
                        ElseIf strTransactionID = "" Then
                            strTransactionID = CStr(Val(sprTransDetails_Sheet1.Cells(rows(i), 0).Text))
                        Else
                            strTransactionID = strTransactionID & ", " & Val(sprTransDetails_Sheet1.Cells(rows(i), 0).Text)
                        End If

                        If Val(sprTransDetails_Sheet1.Cells(rows(i), 19).Value) = 0 Then

                            'Old Amount Prepairation
                            TCSInterestAmount = 0

                            Amount = Amount + Val(sprTransDetails_Sheet1.Cells(rows(i), 11).Value)
                            SurChargeAmount = SurChargeAmount + Val(sprTransDetails_Sheet1.Cells(rows(i), 12).Value)
                            EduCessAmount = EduCessAmount + Val(sprTransDetails_Sheet1.Cells(rows(i), 13).Value)

                            TCSInterestAmount = Val(sprTransDetails_Sheet1.Cells(rows(i), 14).Value)
                            Dim dtTrDateTmp As String = sprTransDetails_Sheet1.Cells(rows(i), 5).Text

                            Dim strAddr As String = ""
                            strAddr = sprTransDetails_Sheet1.Cells(rows(i), 4).Text

                            CalculateTDSInterestForProfessional(0, 0, 0, TCSInterestAmount, "", "", strAddr, lblFY.Text, TCSInterestAmount, strDep, dtTrDateTmp, dblTotalTCSAmt, cboState.Text, True, blnIsCompany, True)
                            InterestAmount = InterestAmount + TCSInterestAmount
                        End If
                    End If
                Next
            End If

            ' Only the column 11 total is tested. Surcharge, cess or interest can still be
            ' non-zero when the user is asked about a nil challan.
            If Amount = 0 Then
                If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", vbYesNo + vbQuestion) = vbNo Then Exit Sub
            End If

            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr("UpdationMode") = ""
            dr("FY") = lblFY.Text
            dr("Quarter") = cboQuarter.Text
            dr("FormType") = "143"
            dr("ReturnType") = cboReturnType.Text
            dr("TDSSection") = TDSSection
            ' RoundComplete already returns a whole Long, so Math.Round leaves it unchanged. For
            ' example, a column 11 total of 100.4 is stored as 101 and a total of 100.0 stays 100.
            dr("TDS") = Math.Round(RoundComplete(Amount), 0)
            dr("Surcharge") = Math.Round(RoundComplete(SurChargeAmount), 0)
            dr("EduCess") = Math.Round(RoundComplete(EduCessAmount), 0)
            ' Interest is not rounded up: Math.Round uses banker's rounding by default, so 12.6
            ' becomes 13 and 12.5 becomes 12.
            dr("Interest") = Math.Round(InterestAmount, 0) 'InterestAmount
            dr("Fees") = 0
            dr("Other") = 0
            ' The total is the three components each rounded up, plus the rounded interest. For
            ' example, 100.4, 10.1, 3.2 and interest 12.6 give 101 + 11 + 4 + 13 = 129.
            ' Utilization below repeats the same figure.
            dr("TotalTaxDeposited") = Math.Round(CDec(RoundComplete(Amount) + RoundComplete(SurChargeAmount) + RoundComplete(EduCessAmount)) + CDec(Math.Round(InterestAmount, 0)), 0)
            dr("ModeOfDeposite") = ""
            dr("BSRCode") = ""
            dr("ChallanNo") = ""
            ' The date text typed by the user (or today's date) is stored as is in both date
            ' fields. The same text was also given to each interest calculation as the deposit
            ' date.
            dr("DateOfDeposit") = strDep
            dr("ChallanDate") = strDep
            dr("MinorHead") = ""
            dr("Interest2") = Math.Round(InterestAmount, 0) 'InterestAmount

            dr("Other2") = 0
            dr("ChequeNo") = 0
            ' MajorHead holds the "020-Company" or "021-NonCompany" label chosen from column 20 of
            ' the row that set the section.
            dr("MajorHead") = TDSSectionType
            dr("Utilization") = Math.Round(CDec(RoundComplete(Amount) + RoundComplete(SurChargeAmount) + RoundComplete(EduCessAmount)) + CDec(Math.Round(InterestAmount, 0)), 0)
            dr("PendingBalance") = 0
            dr("LastTotalTaxDeposited") = 0
            dr("ChallanMatchStatus") = ""
            dr("LastBSRCode") = ""
            dr("LastChallanNo") = ""
            dr("LastDateOfDeposit") = ""


            ' The row is added to the loaded table and handed to Connect.UpdateDataSet together
            ' with the query that loaded it. AcceptChanges then marks the table's rows as
            ' unchanged.
            dt.Rows.Add(dr)

            MyBuilder = New SqlCommandBuilder
            Connect.UpdateDataSet(sCondition, dt)
            dt.AcceptChanges()


            DataGateway.CheckDatabaseConnection()

            ' Isnull and Ifnull are the SQL Server and MySQL spellings of the same null fallback.
            ' The new challan's ID is taken to be the largest ChallanID in this assessee, year,
            ' quarter and return type group, so the insert above must finish first.
            If blnIsMySql = False Then
                sCondition = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & SqlText(lblFY.Text) & "'" & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "'"

                mRs = Connect.GetReader(sCondition)
                If mRs.Read = True Then
                    ' A group with no challans yields 0 through the null fallback, and a result of
                    ' 0 skips the tagging update below.
                    lngChallanID = (mRs.Item("CID"))
                Else
                    lngChallanID = 0
                End If
                mRs.Close()
            Else

                sCondition = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & SqlText(lblFY.Text) & "'" & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "'"

                Dim mRsMysql As MySqlDataReader
                mRsMysql = Connect.GetReaderMysql(sCondition)
                If mRsMysql.Read = True Then
                    lngChallanID = (mRsMysql.Item("CID"))
                Else
                    lngChallanID = 0
                End If
                mRsMysql.Close()
            End If

            ' Tagging needs both a positive challan ID and at least one collected ID. When every
            ' chosen row already had a challan, the list is empty and the new challan is left with
            ' nothing tagged to it.
            If lngChallanID > 0 Then
                If Not strTransactionID = "" Then
                    If blnIsMySql = False Then
                        ' strTaxYear picks the per-year transaction table. Square brackets quote
                        ' the table name for SQL Server and backticks quote it for MySQL.
                        sCondition = "Update [TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "] Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransactionID & ")"
                        Connect.RunSql(sCondition)
                    Else
                        sCondition = "Update `TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "` Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransactionID & ")"
                        Connect.RunSql(sCondition)
                    End If
                End If
            End If
            ' These are called after the tagging update, so they read the new challan row and the
            ' changed ChallanStatus values.
            LoadChallanDetails()
            Call LoadAllTransaction(False)
        End If
L0:
        Exit Sub
L1:
        ' The text names the handler so the message shows which menu action failed. After the
        ' message, Resume L0 leaves the handler.
        MsgBox("Error at frm143_NonSalaryTCS : PrepareChallanForSelectedRecordToolStripMenuItem " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Rounds up to the next whole number whenever there is a fractional part, for negative values
    ''' too. For example, 10.2 gives 11, 10.0 gives 10, and -2.5 gives -2 because Int(-2.5) is -3
    ''' and the remainder 0.5 is above zero.
    ''' </summary>
    Public Function RoundComplete(ByVal dblAmt As Double) As Long
        RoundComplete = IIf(dblAmt - Int(dblAmt) > 0, Int(dblAmt) + 1, Int(dblAmt))
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil. In MySQL mode backslashes are doubled first, so a\b becomes a\\b.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        If blnIsMySql Then strValue = Replace(strValue, "\", "\\")
        Return Replace(strValue, "'", "''")
    End Function


    ''' <summary>
    ''' Same steps as the selected-record handler, but over every non-empty row, or every row the
    ''' filter keeps, without needing a selection.
    ''' </summary>
    Private Sub PrepareChallanForAllRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareChallanForAllRecordToolStripMenuItem.Click

        ' Uses the same L1/L0 error path as the selected-record handler: an error shows a message
        ' box and then leaves the handler.
        On Error GoTo L1
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", vbInformation)
            Exit Sub
        End If
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            'Provide Message
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbCrLf & "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)", vbQuestion + vbYesNo) = vbNo Then
                Exit Sub
            End If
        End If
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim blnIsCompany As Boolean = False

        If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
            blnIsCompany = True
        Else
            blnIsCompany = False
        End If

        Dim Amount As Double = 0
        Dim SurChargeAmount As Double = 0
        Dim EduCessAmount As Double = 0
        Dim InterestAmount As Double = 0

        Dim f As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim rows() As Integer = f.GetIntersectedFilteredInRows()

        Dim blnIsFilter As Boolean 'If user is preparing challan for those record whose challan is allready created

        ' This pre-scan checks every candidate row, whether or not it is selected, and stops at
        ' the first row whose column 19 value is above zero. It only controls the warning that
        ' follows.
        If rows Is Nothing Then
            For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(i, 19).Value) > 0 Then
                    blnIsFilter = True 'There is some of Transaction For which we are preparing the challan but challan for selected record allready prepared
                    Exit For
                End If
            Next
        Else
            For j As Integer = 0 To rows.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(rows(j), 19).Value) > 0 Then
                    blnIsFilter = True 'There is some of Transaction For which we are preparing the challan but challan for selected record allready prepared
                    Exit For
                End If
            Next
        End If


        Dim TDSSection As String = ""
        Dim TDSSectionType As String = ""
        Dim strTransactionID As String = ""

        If blnIsFilter = True Then
            If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & "You might have select the record for which challan is already prepared.", vbYesNo + vbInformation) = vbNo Then Exit Sub
        End If

        'Get The Challan Date
        Dim strDep As String = InputBox("Enter the Date in which you want to prepare Challan", "GalreRen e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
        If strDep = "" Then Exit Sub
        ' The date is accepted and replaced in the same way as in the selected-record handler.
        If Not IsDate(strDep) Then
            strDep = Date.Today.ToString("dd/MM/yyyy")
        End If


        Dim strSql As String
        strSql = "Select * From TDS_ComputationChallan Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & SqlText(lblFY.Text) & "' " & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType ='" & SqlText(cboReturnType.Text) & "'"
        dt = Connect.GetTable(strSql)
        dr = dt.NewRow()

        Dim MyBuilder As SqlCommandBuilder

        Dim lngChallanID As Long
        Dim TCSInterestAmount As Double

        ' Section, company type, ID list and totals are all gathered from rows with column 19 at
        ' zero. Rows that already have a challan add nothing here.
        If rows Is Nothing Then
            TDSSection = ""

            For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(i, 19).Value) = 0 Then
                    'Old Amount Prepairation
                    TCSInterestAmount = 0

                    If TDSSection = "" Then
                        ' The section text is trimmed here but not in the selected-record handler,
                        ' so surrounding spaces in column 6 are kept only in that handler.
                        TDSSection = Trim(sprTransDetails_Sheet1.Cells(i, 6).Text)
                        If sprTransDetails_Sheet1.Cells(i, 20).Text = "1" Then
                            TDSSectionType = "020-Company"
                        Else
                            TDSSectionType = "021-NonCompany"
                        End If

                    End If
                    If strTransactionID = "" Then
                        strTransactionID = CStr(Val(sprTransDetails_Sheet1.Cells(i, 0).Text))
                    Else
                        strTransactionID = strTransactionID & ", " & Val(sprTransDetails_Sheet1.Cells(i, 0).Text)
                    End If

                    Amount = Amount + Val(sprTransDetails_Sheet1.Cells(i, 11).Value)
                    SurChargeAmount = SurChargeAmount + Val(sprTransDetails_Sheet1.Cells(i, 12).Value)
                    EduCessAmount = EduCessAmount + Val(sprTransDetails_Sheet1.Cells(i, 13).Value)

                    TCSInterestAmount = Val(sprTransDetails_Sheet1.Cells(i, 14).Value)
                    Dim strDeductedDate As String = sprTransDetails_Sheet1.Cells(i, 5).Text
                    ' Unlike the selected-record handler, each row starts its interest call with
                    ' dblTotalTCSAmt at zero.
                    Dim dblTotalTCSAmt As Double = 0

                    Dim strAddr As String = ""
                    strAddr = sprTransDetails_Sheet1.Cells(i, 4).Text

                    CalculateTDSInterestForProfessional(0, 0, 0, TCSInterestAmount, "", "", strAddr, lblFY.Text, TCSInterestAmount, strDep, strDeductedDate, dblTotalTCSAmt, cboState.Text, True, blnIsCompany, True)
                    InterestAmount = InterestAmount + TCSInterestAmount
                End If
            Next
        Else
            TDSSection = ""

            For i As Integer = 0 To rows.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(rows(i), 19).Value) = 0 Then
                    'Old Amount Prepairation
                    TCSInterestAmount = 0

                    If TDSSection = "" Then
                        TDSSection = Trim(sprTransDetails_Sheet1.Cells(rows(i), 6).Text)
                        If sprTransDetails_Sheet1.Cells(rows(i), 20).Text = "1" Then
                            TDSSectionType = "020-Company"
                        Else
                            TDSSectionType = "021-NonCompany"
                        End If

                    End If
                    If strTransactionID = "" Then
                        strTransactionID = CStr(Val(sprTransDetails_Sheet1.Cells(rows(i), 0).Text))
                    Else
                        strTransactionID = strTransactionID & ", " & Val(sprTransDetails_Sheet1.Cells(rows(i), 0).Text)
                    End If
                    Amount = Amount + Val(sprTransDetails_Sheet1.Cells(rows(i), 11).Value)
                    SurChargeAmount = SurChargeAmount + Val(sprTransDetails_Sheet1.Cells(rows(i), 12).Value)
                    EduCessAmount = EduCessAmount + Val(sprTransDetails_Sheet1.Cells(rows(i), 13).Value)

                    TCSInterestAmount = Val(sprTransDetails_Sheet1.Cells(rows(i), 14).Value)
                    Dim strDeductedDate As String = sprTransDetails_Sheet1.Cells(rows(i), 5).Text
                    Dim dblTotalTCSAmt As Double = 0

                    Dim strAddr As String = ""
                    strAddr = sprTransDetails_Sheet1.Cells(rows(i), 4).Text

                    CalculateTDSInterestForProfessional(0, 0, 0, TCSInterestAmount, "", "", strAddr, lblFY.Text, TCSInterestAmount, strDep, strDeductedDate, dblTotalTCSAmt, cboState.Text, True, blnIsCompany, True)
                    InterestAmount = InterestAmount + TCSInterestAmount
                End If
            Next
        End If

        ' The same nil-challan prompt as before. It tests only the column 11 sum, so other
        ' components may still be non-zero.
        If Amount = 0 Then
            If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", vbYesNo + vbQuestion) = vbNo Then Exit Sub
        End If

        dr("AssesseeNo") = Val(lblAssesseeNo.Text)
        dr("UpdationMode") = ""
        dr("FY") = lblFY.Text
        dr("Quarter") = cboQuarter.Text
        dr("FormType") = "143"
        dr("ReturnType") = cboReturnType.Text
        dr("TDSSection") = TDSSection
        dr("TDS") = Math.Round(RoundComplete(Amount), 0)
        dr("Surcharge") = Math.Round(RoundComplete(SurChargeAmount), 0)
        dr("EduCess") = Math.Round(RoundComplete(EduCessAmount), 0)
        dr("Interest") = Math.Round(InterestAmount, 0) 'InterestAmount
        dr("Fees") = 0
        dr("Other") = 0
        ' Uses the same rounding as the selected-record handler: each component is rounded up,
        ' interest is rounded with Math.Round, and Utilization below gets the same total.
        dr("TotalTaxDeposited") = Math.Round(CDec(RoundComplete(Amount) + RoundComplete(SurChargeAmount) + RoundComplete(EduCessAmount)) + CDec(Math.Round(InterestAmount, 0)), 0)
        dr("ModeOfDeposite") = ""
        dr("BSRCode") = ""
        dr("ChallanNo") = ""
        dr("DateOfDeposit") = strDep
        dr("ChallanDate") = strDep
        dr("MinorHead") = ""
        dr("Interest2") = Math.Round(InterestAmount, 0) 'InterestAmount
        dr("Other2") = 0
        dr("ChequeNo") = 0
        dr("MajorHead") = TDSSectionType
        dr("Utilization") = Math.Round(CDec(RoundComplete(Amount) + RoundComplete(SurChargeAmount) + RoundComplete(EduCessAmount)) + CDec(Math.Round(InterestAmount, 0)), 0)
        dr("PendingBalance") = 0
        dr("LastTotalTaxDeposited") = 0
        dr("ChallanMatchStatus") = ""
        dr("LastBSRCode") = ""
        dr("LastChallanNo") = ""
        dr("LastDateOfDeposit") = ""

        dt.Rows.Add(dr)

        ' The insert goes through the query that loaded the table. The largest-ID lookup below
        ' depends on this row already being saved.
        Connect.UpdateDataSet(strSql, dt)
        dt.AcceptChanges()

        DataGateway.CheckDatabaseConnection()

        ' Reads the largest ChallanID for the same group with the null fallback for the active
        ' database. When nothing is found, lngChallanID stays 0 and tagging is skipped.
        If blnIsMySql = False Then
            strSql = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & SqlText(lblFY.Text) & "'" & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "'"

            Dim mRs As SqlDataReader
            mRs = Connect.GetReader(strSql)
            If mRs.Read = True Then
                lngChallanID = (mRs.Item("CID"))
            Else
                lngChallanID = 0
            End If
            mRs.Close()
        Else
            strSql = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & SqlText(lblFY.Text) & "'" & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "'"

            Dim mRsMysql As MySqlDataReader
            mRsMysql = Connect.GetReaderMysql(strSql)
            If mRsMysql.Read = True Then
                lngChallanID = (mRsMysql.Item("CID"))
            Else
                lngChallanID = 0
            End If
            mRsMysql.Close()
        End If

        ' The gathered IDs are set to the new challan and marked 'PreparedOrPaid' in one update,
        ' with the table name quoted for the active database.
        If lngChallanID > 0 Then
            If Not strTransactionID = "" Then
                If blnIsMySql = False Then
                    strSql = "Update [TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "] Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransactionID & ")"
                Else
                    strSql = "Update `TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "` Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & strTransactionID & ")"
                End If
                Connect.RunSql(strSql)
            End If
        End If

        ' Reloading comes after the tagging update so that the refreshed views show the newly
        ' tagged transactions.
        LoadChallanDetails()
        Call LoadAllTransaction(False)
L0:
        Exit Sub
L1:
        ' Any runtime error in this handler also shows a message box, then leaves through L0.
        MsgBox("Error at frm143_NonSalaryTCS : PrepareChallanForSelectedRecordToolStripMenuItem " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
