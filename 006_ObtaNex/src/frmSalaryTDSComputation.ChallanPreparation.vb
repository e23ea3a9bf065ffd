' Builds challan rows for Form 24Q salary TDS from the transaction grid, and switches the form
' between the layout for original returns and the one for other returns. Both challan menu
' handlers follow the same path. They find untagged grid rows (column 18 zero), sum those rows'
' TDS, surcharge and education cess, and add interest from CalculateTDSInterestForProfessional for
' each row. They then insert one TDS_ComputationChallan row and read back the largest ChallanID
' for the same assessee, FY, quarter and return type. That id is written into TagedChallanID of
' the summed transactions in the table named after the FY. The handlers share the grid, the
' assessee, FY, quarter, return type and state controls, and blnIsMySql, which picks SQL Server or
' MySQL syntax; LoadChallanDetails and LoadAllTransaction(False) reload the view afterwards.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on each return type change. "Original" hides column 1 of the transaction sheet, column
    ''' 2 of the challan sheet and the receipt number, consolidate hash and updation mode fields,
    ''' and shows the previous period acknowledgement field. Any other text reverses every one of
    ''' these settings.
    ''' </summary>
    Private Sub cboReturnType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReturnType.SelectedIndexChanged
        On Error GoTo L1

        ' While blnFormLoad is True the handler does nothing, so neither the visibility switch nor
        ' the three reloads run.
        If blnFormLoad Then Exit Sub
        If cboReturnType.Text = "Original" Then
            sprTransDetails_Sheet1.Columns(1).Visible = False
            sprChallan_Sheet1.Columns(2).Visible = False

            lblOriginalReceiptNo.Visible = False
            txtOrgReceiptNo.Visible = False
            lblPreviousReceiptNo.Visible = False
            txtPreviousReceiptNo.Visible = False
            txtConsolidateHash.Visible = False
            lblConsolidateHash.Visible = False
            lbllUpdationMode.Visible = False
            cboUpdationMode.Visible = False

            lblPreviousPeriodAck.Visible = True
            txtPreviousAckNo.Visible = True
        Else

            sprChallan_Sheet1.Columns(2).Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            lblOriginalReceiptNo.Visible = True
            txtOrgReceiptNo.Visible = True
            lblPreviousReceiptNo.Visible = True
            txtPreviousReceiptNo.Visible = True
            txtConsolidateHash.Visible = True
            lblConsolidateHash.Visible = True
            lbllUpdationMode.Visible = True
            cboUpdationMode.Visible = True

            lblPreviousPeriodAck.Visible = False
            txtPreviousAckNo.Visible = False
        End If
        ' The reloads run after the visibility switch and in this order: deductor information,
        ' then challans, then all transactions with False, the same argument both challan handlers
        ' pass.
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)
L0:
        Exit Sub
L1:
        ' Errors from any step, including the reloads, are shown with their description, and the
        ' handler leaves through L0.
        MsgBox("Error at frmSalaryTDSComputation : cboReturnType_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Prepares one challan from the selected grid rows only. Nothing is prepared unless a quarter
    ''' and a return type are chosen and the grid has a block or cell selection. With no selection
    ''' the handler falls through to L0 without a message.
    ''' </summary>
    Private Sub PrepareChallanForSelectedRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareChallanForSelectedRecordToolStripMenuItem.Click
        On Error GoTo L1
        Dim MajorHead As String
        Dim DataCon As SqlDataReader
        Dim DataConmysql As MySqlDataReader
        Dim lngChNo As Long
        Dim DSet As New DataTable
        Dim IsSelectedTransPayed As Boolean = False
        ' Or evaluates both sides. Either combo at -1 means nothing is chosen, so the user is told
        ' and no state changes.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' ClearTransaction runs once the combos are checked but before the selection test and the
        ' prompts, so it takes effect even when the handler exits early later on.
        ClearTransaction()
        Dim TDSSection As String
        TDSSection = ""

        ' GetIntersectedFilteredInRows gives the rows that pass the active filters. When it
        ' returns Nothing, the loops below walk rows 0 to NonEmptyRowCount - 1; otherwise they
        ' walk only the returned row indexes.
        Dim HRF As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim intRow() As Integer = CType(HRF, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        ' All the challan work below sits inside this selection test.
        If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then

            MajorHead = ""
            Dim TDS As Double = 0
            Dim Surcharge As Double = 0
            Dim EduCess As Double = 0

            Dim MDCode As String
            Dim IsPayDate As Boolean = True
            Dim TotalIntt As Double
            ' This first pass only detects whether any selected row already has a nonzero column
            ' 18, which the message below treats as an existing challan. It stops at the first
            ' hit.
            If intRow Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then
                        If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) > 0 Then
                            IsSelectedTransPayed = True
                            Exit For
                        End If
                    End If
                Next
            Else
                For i = 0 To intRow.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intRow(i)) Then
                        If Val(sprTransDetails_Sheet1.Cells(intRow(i), 18).Value) > 0 Then
                            IsSelectedTransPayed = True
                            Exit For
                        End If
                    End If
                Next
            End If

            DSet = New DataTable

            ' Answering No cancels before anything is written. Answering Yes continues, and the
            ' second pass still skips those rows.
            If IsSelectedTransPayed = True Then
                If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & "You might have select the record for which challan is already prepared.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            Dim PayDate As String
            ' The prompt defaults to today in dd/MM/yyyy. An empty reply, which is also what
            ' Cancel returns, aborts. Any text that IsDate rejects is replaced by today rather
            ' than refused.
            PayDate = InputBox("Enter the Date in which you want to prepare Challan", "TaxPro e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
            If PayDate = "" Then Exit Sub
            If IsDate(PayDate) = False Then
                PayDate = Date.Today.ToString("dd/MM/yyyy")
            End If
            Dim SQl As String
            ' Loads the existing challans for this assessee, FY, quarter and return type. The
            ' table supplies the column layout for NewRow and is later passed back with the same
            ' query so the added row can be saved.
            SQl = "Select * From TDS_ComputationChallan Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "'And ReturnType ='" & cboReturnType.Text & "'"
            DSet = Connect.GetTable(SQl)
            Dim MyRow As DataRow
            ' MyRow is created now but filled only after both passes, and it joins the table only
            ' at Rows.Add.
            MyRow = DSet.NewRow
            TDSSection = ""
            Dim ChallanTransID1 As String = ""
            Dim TotalIntt1 As Double = 0

            ' The second pass builds the challan. The section and major head come from the first
            ' selected row even if that row is already tagged. Amounts, ids and interest are taken
            ' only from selected rows whose column 18 is zero.
            If intRow Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then
                        If TDSSection = "" Then
                            TDSSection = sprTransDetails_Sheet1.Cells(i, 8).Text
                            MajorHead = "021-NonCompany"
                        End If
                        ' ChallanTransID1 collects column 0 of each counted row as a comma list.
                        ' For example, rows with ids 15, 16 and 20 give "15, 16, 20", which later
                        ' forms the IN list of the tagging update.
                        If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) = 0 Then
                            If ChallanTransID1 = "" Then
                                ChallanTransID1 = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                ChallanTransID1 = ChallanTransID1 & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                            TotalIntt = 0
                            ' Columns 11, 12 and 13 accumulate into TDS, surcharge and education
                            ' cess. Val turns empty or non-numeric cells into 0.
                            TDS = TDS + Val(sprTransDetails_Sheet1.Cells(i, 11).Value)

                            Surcharge = Surcharge + Val(sprTransDetails_Sheet1.Cells(i, 12).Value)
                            EduCess = EduCess + Val(sprTransDetails_Sheet1.Cells(i, 13).Value)
                            ' Column 14 goes in as dblDecPayAmt, with column 6 as ActualPayType,
                            ' column 7 as MDCode, the FY, the pay date entered above and the
                            ' state. Whatever TotalInterest holds after the call is added to
                            ' TotalIntt1.
                            TotalIntt = Val(sprTransDetails_Sheet1.Cells(i, 14).Value)

                            MDCode = sprTransDetails_Sheet1.Cells(i, 7).Text
                            Dim ActualPayType As String = ""
                            ActualPayType = sprTransDetails_Sheet1.Cells(i, 6).Text

                            Dim Myint1 As Integer = 0
                            Dim Myint2 As Integer = 0
                            Dim Mydb1 As Double = 0
                            Dim Mydb2 As Double = 0
                            Dim MyStr1 As String = ""
                            Dim MyStr2 As String = ""
                            Dim dblDecPayAmt As Double = TotalIntt
                            Dim TotalInterest As Double = 0

                            CalculateTDSInterestForProfessional(Myint1, Myint2, Mydb1, Mydb2, MyStr1, "", ActualPayType, lblFY.Text, dblDecPayAmt, PayDate, MDCode, TotalInterest, cboState.Text, False, False, True, "")
                            TotalIntt1 = TotalIntt1 + TotalInterest
                        End If
                    End If
                Next
            Else
                ' Same work as the loop above, but the indexes come from intRow, so only rows the
                ' filter keeps are considered.
                For i = 0 To intRow.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intRow(i)) Then
                        If TDSSection = "" Then
                            TDSSection = sprTransDetails_Sheet1.Cells(intRow(i), 8).Text
                            MajorHead = "021-NonCompany"
                        End If
                        If Val(sprTransDetails_Sheet1.Cells(intRow(i), 18).Value) = 0 Then
                            If ChallanTransID1 = "" Then
                                ChallanTransID1 = sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                            Else
                                ChallanTransID1 = ChallanTransID1 & ", " & sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                            End If
                            TotalIntt = 0
                            TDS = TDS + Val(sprTransDetails_Sheet1.Cells(intRow(i), 11).Value)

                            Surcharge = Surcharge + Val(sprTransDetails_Sheet1.Cells(intRow(i), 12).Value)
                            EduCess = EduCess + Val(sprTransDetails_Sheet1.Cells(intRow(i), 13).Value)
                            TotalIntt = Val(sprTransDetails_Sheet1.Cells(intRow(i), 14).Value)

                            MDCode = sprTransDetails_Sheet1.Cells(intRow(i), 7).Text
                            Dim ActualPayType As String = ""
                            ActualPayType = sprTransDetails_Sheet1.Cells(intRow(i), 6).Text

                            Dim Myint1 As Integer = 0
                            Dim Myint2 As Integer = 0
                            Dim Mydb1 As Double = 0
                            Dim Mydb2 As Double = 0
                            Dim MyStr1 As String = ""
                            Dim MyStr2 As String = ""
                            Dim dblDecPayAmt As Double = TotalIntt
                            Dim TotalInterest As Double = 0
                            CalculateTDSInterestForProfessional(Myint1, Myint2, Mydb1, Mydb2, MyStr1, "", ActualPayType, lblFY.Text, dblDecPayAmt, PayDate, MDCode, TotalInterest, cboState.Text, False, False, True, "")
                            TotalIntt1 = TotalIntt1 + TotalInterest
                        End If

                    End If

                Next
            End If

            ' A zero TDS sum can come from selecting no untagged rows as well as from zero
            ' amounts. Yes goes on to insert a challan with zero tax, and if no rows were counted,
            ' nothing gets tagged.
            If TDS = 0 Then
                If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
            MyRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            ' Revised returns mark the new challan with UpdationMode "Add"; any other return type
            ' leaves it empty.
            If cboReturnType.Text = "Revised" Then

                MyRow("UpdationMode") = "Add"

            Else
                MyRow("UpdationMode") = ""

            End If
            MyRow("FY") = lblFY.Text
            MyRow("Quarter") = cboQuarter.Text
            ' FormType is fixed at 24Q for every challan prepared here.
            MyRow("FormType") = "24Q"

            MyRow("ReturnType") = cboReturnType.Text
            ' Sections 4IA and 4IB are both stored as 94I. Any other section text is stored
            ' exactly as read from column 8.
            If TDSSection = "4IA" Or TDSSection = "4IB" Then
                MyRow("TDSSection") = "94I"
            Else
                MyRow("TDSSection") = TDSSection

            End If

            ' Each tax part is rounded up to a whole number by RoundComplete, while interest uses
            ' Math.Round, which rounds halves to even. For TDS 1000.40, surcharge 0, cess 30.01
            ' and interest 12.5, the row holds 1001, 0, 31 and 12, and TotalTaxDeposited is 1044.
            MyRow("TDS") = Math.Round(CDec(RoundComplete(TDS)), 0)
            MyRow("Surcharge") = Math.Round(CDec(RoundComplete(Surcharge)), 0)
            MyRow("EduCess") = Math.Round(CDec(RoundComplete(EduCess)), 0)
            MyRow("Interest") = Math.Round(TotalIntt1, 0)
            MyRow("Fees") = 0
            MyRow("Other") = 0
            MyRow("TotalTaxDeposited") = Math.Round(RoundComplete(TDS) + RoundComplete(Surcharge) + RoundComplete(EduCess) + Math.Round(TotalIntt1, 0), 0)
            ' Bank code, challan number, deposit mode and minor head stay blank, and the Last
            ' fields are cleared. Deposit date and challan date both take the pay date entered
            ' above.
            MyRow("ModeOfDeposite") = ""
            MyRow("BSRCode") = ""
            MyRow("ChallanNo") = ""
            MyRow("DateOfDeposit") = PayDate
            MyRow("ChallanDate") = PayDate
            MyRow("MinorHead") = ""
            MyRow("Interest2") = Math.Round(TotalIntt1, 0)
            MyRow("Other2") = 0
            MyRow("ChequeNo") = 0
            MyRow("MajorHead") = MajorHead
            ' Utilization is set to the same total as TotalTaxDeposited, with PendingBalance at 0.
            MyRow("Utilization") = Math.Round(RoundComplete(TDS) + RoundComplete(Surcharge) + RoundComplete(EduCess) + Math.Round(TotalIntt1, 0), 0)
            MyRow("PendingBalance") = 0
            MyRow("LastTotalTaxDeposited") = 0
            MyRow("ChallanMatchStatus") = ""
            MyRow("LastBSRCode") = ""
            MyRow("LastChallanNo") = ""
            MyRow("LastDateOfDeposit") = ""

            ' The row is added to the table fetched above and saved through Connect.UpdateDataSet
            ' with that same query. AcceptChanges then marks the table's rows as unchanged.
            DSet.Rows.Add(MyRow)
            Connect.UpdateDataSet(SQl, DSet)
            DSet.AcceptChanges()
            ' CheckDatabaseConnection runs before the follow-up read. The largest ChallanID for
            ' the same assessee, FY, quarter and return type is taken as the id of the row just
            ' saved. Isnull on SQL Server and Ifnull on MySQL turn an empty result into 0.
            DataGateway.CheckDatabaseConnection()
            If blnIsMySql = False Then
                SQl = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                DataCon = Connect.GetReader(SQl)
                If DataCon.Read = True Then
                    lngChNo = DataCon("CID")
                Else
                    lngChNo = 0
                End If
                DataCon.Close()
            Else
                SQl = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"

                DataConmysql = Connect.GetReaderMysql(SQl)
                If DataConmysql.Read = True Then
                    lngChNo = DataConmysql("CID")
                Else
                    lngChNo = 0
                End If
                DataConmysql.Close()
            End If

            ' Tagging happens only with a positive id and at least one counted row. The table name
            ' is built from the FY label and quoted with brackets for SQL Server or backticks for
            ' MySQL. Every id in ChallanTransID1 gets TagedChallanID set to the new challan id.
            If lngChNo > 0 Then
                If ChallanTransID1 <> "" Then
                    If blnIsMySql = False Then
                        SQl = "Update [TDS_SalaryTDSTransaction_" & lblFY.Text & "] Set TagedChallanID=" & lngChNo & " Where ID IN(" & ChallanTransID1 & ")"
                        Connect.RunSql(SQl)
                    Else
                        SQl = "Update `TDS_SalaryTDSTransaction_" & lblFY.Text & "` Set TagedChallanID=" & lngChNo & " Where ID IN(" & ChallanTransID1 & ")"
                        Connect.RunSql(SQl)
                    End If
                End If
            End If

            ' Reloads challans and transactions so the new challan and the tagged rows show on the
            ' form.
            LoadChallanDetails()
            LoadAllTransaction(False)

        End If
L0:
        Exit Sub
' Any runtime error above lands here, shows its description and leaves through L0. Nothing in this
' handler reverses database writes already made.
L1:
        MsgBox("Error at frmSalaryTDSComputation : PrepareChallanForSelectedRecordToolStripMenuItem " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Rounds up to the next whole number whenever there is any fraction: 1234.01 gives 1235, while
    ''' 1234.00 stays 1234. Int floors, so negative values also move up, e.g. -2.3 gives -2. The
    ''' result is returned as a Long.
    ''' </summary>
    Function RoundComplete(ByVal dblAmt As Double) As Long
        RoundComplete = VB.IIf(dblAmt - VB.Int(dblAmt) > 0, VB.Int(dblAmt) + 1, VB.Int(dblAmt))
    End Function
    ''' <summary>
    ''' Prepares one challan from every untagged grid row, ignoring the selection. Unlike the
    ''' selected-record handler, it does not check that a quarter and a return type are chosen. It
    ''' keeps only the first three characters of the trimmed section text, without mapping 4IA or
    ''' 4IB. It takes the section and major head only from untagged rows.
    ''' </summary>
    Private Sub PrepareChallanForAllRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareChallanForAllRecordToolStripMenuItem.Click
        On Error GoTo L1

        ' ClearTransaction runs first, before any prompt, so it takes effect even if the user
        ' cancels later.
        ClearTransaction()
        Dim DSet As New DataTable
        Dim TotalIntt1 As Double = 0
        Dim MajorHead As String
        Dim DataCon As SqlDataReader
        Dim DataConMySql As MySqlDataReader
        Dim lngChNo As Long

        Dim MyRow As DataRow
        Dim TransApyed As Boolean

        Dim strSQL As String
        Dim TDSSection As String
        Dim PayDate As String
        Dim ChallanTransID1 As String
        Dim TDS As Double = 0
        Dim Surcharge As Double = 0
        Dim EduCess As Double = 0
        Dim MDCode As String
        Dim HRF As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim intRow() As Integer = CType(HRF, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        Dim TotalIntt As Double
        ' TransApyed starts False and becomes True at the first row whose column 18 is nonzero,
        ' among all non-empty rows or only the filtered-in rows. It only decides whether to warn.
        If intRow Is Nothing Then
            For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) > 0 Then
                    TransApyed = True
                    Exit For
                End If
            Next
        Else
            For i = 0 To intRow.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(intRow(i), 18).Value) > 0 Then
                    TransApyed = True
                    Exit For
                End If
            Next
        End If

        TDSSection = ""
        MajorHead = ""
        ChallanTransID1 = ""

        If TransApyed = True Then
            If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & "You might have select the record for which challan is already prepared.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' The pay date follows the same rules as in the selected-record handler: an empty reply
        ' aborts, and unparseable text becomes today.
        PayDate = InputBox("Enter the Date in which you want to prepare Challan", "TaxPro e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
        If PayDate = "" Then Exit Sub
        If IsDate(PayDate) = False Then
            PayDate = Date.Today.ToString("dd/MM/yyyy")
        End If
        strSQL = "Select * From TDS_ComputationChallan Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "'And ReturnType ='" & cboReturnType.Text & "'"
        DSet = Connect.GetTable(strSQL)
        MyRow = DSet.NewRow
        TDSSection = ""
        ' Only rows with column 18 equal to zero count. The first such row fixes the section as
        ' the first three characters of its trimmed column 8 text and sets the major head literal.
        ' Each counted row adds its id, its three tax parts and its computed interest, just as in
        ' the selected-record handler.
        If intRow Is Nothing Then
            For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) = 0 Then
                    TotalIntt = 0
                    If TDSSection = "" Then
                        TDSSection = VB.Left(Trim(sprTransDetails_Sheet1.Cells(i, 8).Text), 3)


                        MajorHead = "021-NonCompany"

                    End If
                    If ChallanTransID1 = "" Then
                        ChallanTransID1 = sprTransDetails_Sheet1.Cells(i, 0).Text
                    Else
                        ChallanTransID1 = ChallanTransID1 & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                    End If
                    TDS = TDS + Val(sprTransDetails_Sheet1.Cells(i, 11).Value)
                    Surcharge = Surcharge + Val(sprTransDetails_Sheet1.Cells(i, 12).Value)
                    EduCess = EduCess + Val(sprTransDetails_Sheet1.Cells(i, 13).Value)

                    TotalIntt = Val(sprTransDetails_Sheet1.Cells(i, 14).Value)
                    MDCode = sprTransDetails_Sheet1.Cells(i, 7).Text
                    Dim ActualPayType As String = ""
                    ActualPayType = sprTransDetails_Sheet1.Cells(i, 6).Text
                    Dim Myint1 As Integer = 0
                    Dim Myint2 As Integer = 0
                    Dim Mydb1 As Double = 0
                    Dim Mydb2 As Double = 0
                    Dim MyStr1 As String = ""
                    Dim MyStr2 As String = ""
                    Dim dblDecPayAmt As Double = TotalIntt
                    Dim TotalInterest As Double = 0
                    CalculateTDSInterestForProfessional(Myint1, Myint2, Mydb1, Mydb2, MyStr1, "", ActualPayType, lblFY.Text, dblDecPayAmt, PayDate, MDCode, TotalInterest, cboState.Text, False, False, True, "")
                    TotalIntt1 = TotalIntt1 + TotalInterest
                End If
            Next
        Else
            ' In the filtered case, the same work runs over the row indexes in intRow.
            For i = 0 To intRow.Length - 1
                If Val(sprTransDetails_Sheet1.Cells(intRow(i), 18).Value) = 0 Then
                    TotalIntt = 0
                    If TDSSection = "" Then
                        TDSSection = VB.Left(Trim(sprTransDetails_Sheet1.Cells(intRow(i), 8).Text), 3)


                        MajorHead = "021-NonCompany"

                    End If
                    If ChallanTransID1 = "" Then
                        ChallanTransID1 = sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                    Else
                        ChallanTransID1 = ChallanTransID1 & ", " & sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                    End If
                    TDS = TDS + Val(sprTransDetails_Sheet1.Cells(intRow(i), 11).Value)
                    Surcharge = Surcharge + Val(sprTransDetails_Sheet1.Cells(intRow(i), 12).Value)
                    EduCess = EduCess + Val(sprTransDetails_Sheet1.Cells(intRow(i), 13).Value)
                    TotalIntt = Val(sprTransDetails_Sheet1.Cells(intRow(i), 14).Value)


                    MDCode = sprTransDetails_Sheet1.Cells(intRow(i), 7).Text

                    Dim ActualPayType As String = ""
                    ActualPayType = sprTransDetails_Sheet1.Cells(intRow(i), 6).Text
                    Dim Myint1 As Integer = 0
                    Dim Myint2 As Integer = 0
                    Dim Mydb1 As Double = 0
                    Dim Mydb2 As Double = 0
                    Dim MyStr1 As String = ""
                    Dim MyStr2 As String = ""
                    Dim dblDecPayAmt As Double = TotalIntt
                    Dim TotalInterest As Double = 0
                    CalculateTDSInterestForProfessional(Myint1, Myint2, Mydb1, Mydb2, MyStr1, "", ActualPayType, lblFY.Text, dblDecPayAmt, PayDate, MDCode, TotalInterest, cboState.Text, False, False, True, "")
                    TotalIntt1 = TotalIntt1 + TotalInterest
                End If

            Next
        End If

        ' With no untagged rows, TDS stays 0 and TDSSection and MajorHead stay empty; answering
        ' Yes still saves a nil challan.
        If TDS = 0 Then
            If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        MyRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        If cboReturnType.Text = "Revised" Then

            MyRow("UpdationMode") = "Add"

        Else
            MyRow("UpdationMode") = ""

        End If
        MyRow("FY") = lblFY.Text
        MyRow("Quarter") = cboQuarter.Text
        MyRow("ReturnType") = cboReturnType.Text
        MyRow("FormType") = "24Q"
        ' TDSSection is stored as built above, with no 4IA or 4IB mapping here.
        MyRow("TDSSection") = TDSSection


        ' Amounts and totals use the same rounding as the selected-record handler: tax parts are
        ' rounded up, and interest is rounded half to even.
        MyRow("TDS") = Math.Round(CDec(RoundComplete(TDS)), 0)
        MyRow("Surcharge") = Math.Round(CDec(RoundComplete(Surcharge)), 0)
        MyRow("EduCess") = Math.Round(CDec(RoundComplete(EduCess)), 0)
        MyRow("Interest") = Math.Round(TotalIntt1, 0)
        MyRow("Fees") = 0
        MyRow("Other") = 0
        MyRow("TotalTaxDeposited") = Math.Round(RoundComplete(TDS) + RoundComplete(Surcharge) + RoundComplete(EduCess) + Math.Round(TotalIntt1, 0), 0)
        MyRow("ModeOfDeposite") = ""
        MyRow("BSRCode") = ""
        MyRow("ChallanNo") = ""
        MyRow("DateOfDeposit") = PayDate
        MyRow("ChallanDate") = PayDate
        MyRow("MinorHead") = ""
        MyRow("Interest2") = Math.Round(TotalIntt1, 0)
        MyRow("Other2") = 0
        MyRow("ChequeNo") = 0
        MyRow("MajorHead") = MajorHead
        MyRow("Utilization") = Math.Round(RoundComplete(TDS) + RoundComplete(Surcharge) + RoundComplete(EduCess) + Math.Round(TotalIntt1, 0), 0)
        MyRow("PendingBalance") = 0
        MyRow("LastTotalTaxDeposited") = 0
        MyRow("ChallanMatchStatus") = ""
        MyRow("LastBSRCode") = ""
        MyRow("LastChallanNo") = ""
        MyRow("LastDateOfDeposit") = ""
        ' Saving the row, reading back the largest ChallanID and tagging the counted rows follow
        ' the same steps and conditions as the selected-record handler.
        DSet.Rows.Add(MyRow)
        Connect.UpdateDataSet(strSQL, DSet)
        DSet.AcceptChanges()

        DataGateway.CheckDatabaseConnection()

        If blnIsMySql = False Then
            strSQL = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
            DataCon = Connect.GetReader(strSQL)
            If DataCon.Read = True Then
                lngChNo = DataCon("CID")
            Else
                lngChNo = 0
            End If
            DataCon.Close()
        Else
            strSQL = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"

            DataConMySql = Connect.GetReaderMysql(strSQL)
            If DataConMySql.Read = True Then
                lngChNo = DataConMySql("CID")
            Else
                lngChNo = 0
            End If
            DataConMySql.Close()

        End If


        ' No update runs when the read gave 0 or when no rows were counted.
        If lngChNo > 0 Then

            If ChallanTransID1 <> "" Then
                If blnIsMySql = False Then
                    strSQL = "Update [TDS_SalaryTDSTransaction_" & lblFY.Text & "] Set TagedChallanID=" & lngChNo & " Where ID IN(" & ChallanTransID1 & ")"
                    Connect.RunSql(strSQL)
                Else
                    strSQL = "Update `TDS_SalaryTDSTransaction_" & lblFY.Text & "` Set TagedChallanID=" & lngChNo & " Where ID IN(" & ChallanTransID1 & ")"
                    Connect.RunSql(strSQL)
                End If
            End If
        End If
        LoadChallanDetails()
        LoadAllTransaction(False)
L0:
        Exit Sub
' Errors show their description and exit through L0, leaving earlier database writes in place.
L1:
        MsgBox("Error at frmSalaryTDSComputation : PrepareChallanForSelectedRecordToolStripMenuItem " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
