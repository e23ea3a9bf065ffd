' Rebuilds the saved interest-paid summary for the assessee and year shown in lblAssesseeNo and
' lblFY, then reloads the grid that shows it. The steps run in a fixed order. The saved rows are
' deleted and the empty table is loaded to get its columns. Up to sixteen challan tables are read,
' four each for 24Q, 26Q, 27Q and 27EQ, as picked by ticks in sprStatus_Sheet1, and then
' optionally the 26QB table. The gathered rows are inserted through a command builder, and the
' grid is refilled from the saved table. Every command shares cnTPTDS, so each reader is closed
' before the next command runs.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.Common
Imports System.ComponentModel

Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the interest-paid summary for the assessee and year on this form. It reads deposits
    ''' with interest from the chosen quarterly returns and, when ticked, from property-purchase
    ''' deductions, then saves them and shows them in the report grid.
    ''' </summary>
    Private Sub GenerateInterestPaidReportFromReturnForm()
        ' Any runtime error is shown in a message box and then resumes at ExitProc. The caller is
        ' never told the rebuild failed.
        On Error GoTo ErrHand
        ' cmd1 is used only for the delete below. The command object created here is replaced
        ' before it is ever run.
        Dim cmd1 As New SqlCommand
        ' adp is assigned twice more below. First it holds the full summary Select, which the
        ' command builder turns into inserts. Then it holds the four-column Select that feeds the
        ' grid.
        Dim adp As New SqlDataAdapter
        ' dtCurrent is the single in-memory table for the whole run. It takes the summary's
        ' columns from the empty fill and gathers every new row from all sections. It is then
        ' replaced by the reloaded grid table.
        Dim dtCurrent As New DataTable
        Dim sqlstring As String
        ' One reader variable serves every section in turn. ExitProc tests it, so each section
        ' closes its reader after the loop, before the variable is reused.
        Dim dtrChallan As SqlDataReader
        Dim cmdChallan As SqlCommand
        ' The parsed date is used only for the start-of-year test. What is stored and compared
        ' later is the raw text in strPaymentDateString.
        Dim dtpPaymentDate As DateTime
        ' These hold the current row's values between reading and row creation, and each row
        ' overwrites them. dblInterest keeps the Val result, so interest text that Val cannot read
        ' becomes 0.
        Dim strChallanSrNo, strBSRCode, strReturnType, strPaymentDateString As String, dblInterest As Double
        ' dr is reused for every new row. Each NewRow call gives a fresh row that only joins
        ' dtCurrent at Rows.Add.
        Dim dr As DataRow
        '============ Generate Interest Summary

        DataGateway.CheckDatabaseConnection()
        ' The summary is rebuilt, not merged: every saved row for this assessee and year is
        ' removed before the challans are read again. Running it twice gives the same rows, not
        ' doubled ones.
        sqlstring = "Delete From [TDS_TDSInterestPaidSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        ' The connection is checked right before the delete command is built on cnTPTDS, just as
        ' it is before each challan reader below.
        DataGateway.CheckDatabaseConnection()
        ' The delete is sent at once and is not grouped with the inserts at the end. If an error
        ' ends the run before the update, the saved summary for this assessee and year stays empty
        ' until a later run completes.
        cmd1 = New SqlCommand(sqlstring, cnTPTDS)
        ' Every query in this method binds the assessee number as the label's text. Only the new
        ' summary rows store Val of it instead.
        cmd1.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        ' The same lblFY text is written into each new row's FY column. That is what lets the next
        ' run's delete and this method's reload find those rows.
        cmd1.Parameters.AddWithValue("@FY", lblFY.Text)
        cmd1.ExecuteNonQuery()
        cmd1 = Nothing

        ' After the delete this Select returns no rows. Fill still creates the table's columns, so
        ' NewRow has every field, and the adapter keeps the Select * command that the command
        ' builder needs later.
        sqlstring = "Select * From [TDS_TDSInterestPaidSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        ' The command builder later derives its INSERT from this adapter's Select * command. So
        ' the columns of the saved table decide which fields the inserts write.
        adp = New SqlDataAdapter(sqlstring, cnTPTDS)
        adp.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        adp.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        adp.Fill(dtCurrent)

        '1). 24Q Challan  
        str24Q1ReturnType = ""
        ' Sheet rows come in pairs per form: 0 and 1 for 24Q, 2 and 3 for 26Q, 4 and 5 for 27Q, 6
        ' and 7 for 27EQ. The even row means Original and the odd row means Revised. Columns 2 to
        ' 5 select the first to fourth challan table of that form. Revised is tested first, so
        ' when both boxes are ticked only the revised return is read.
        If sprStatus_Sheet1.Cells(1, 2).Value = True Then
            str24Q1ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 2).Value = True Then
            str24Q1ReturnType = "Original"
        End If
        ' A quarter is read only when a return type was chosen and its challan table exists.
        ' Querying a missing table would raise an error and abort every later section.
        If str24Q1ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable24Q) = True Then
            ' Rows marked Delete are left out. Isnull keeps rows whose UpdationMode is null. Rows
            ' without interest, challan number or date are filtered here, so the loop only sees
            ' usable deposits.
            sqlstring = "Select Interest,ChallanNo,BSRCode,DateOfDeposit From " & strChallanTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str24Q1ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfDeposit <> ''"

            DataGateway.CheckDatabaseConnection()
            ' The challan table name comes from a variable and is joined into the text without
            ' brackets. The return type is one of the two literals set above. Only the assessee
            ' number is passed as a parameter.
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            ' ExecuteReader opens a forward-only reader on cnTPTDS. It stays open until the Close
            ' after the loop, and the connection cannot run another command in the meantime.
            dtrChallan = cmdChallan.ExecuteReader
            ' Each pass handles one challan row. An empty result skips the loop and adds nothing
            ' for this table.
            Do While dtrChallan.Read
                ' A null column gives an empty string through ToString, and this check skips it
                ' before CDate can fail on it.
                strPaymentDateString = dtrChallan("DateOfDeposit").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    ' CDate parses with the current culture. A date text it cannot read raises an
                    ' error that jumps to ErrHand and ends the whole rebuild. Rows gathered so far
                    ' are then never saved.
                    dtpPaymentDate = CDate(strPaymentDateString)
                    ' The year starts on 1 April of the first four characters of lblFY. For
                    ' example, "2025-26" gives "01/04/2025", which CDate reads as 1 April 2025
                    ' only under a day-first date culture. Payments before that day are skipped.
                    ' Nothing caps dates after the year's end.
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        ' The challan number is kept as text. The query already leaves out null
                        ' and empty challan numbers, so a blank one does not reach this point.
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        ' The query does not filter the bank code. A null bank code becomes an
                        ' empty string, is stored that way, and takes part in the duplicate check
                        ' as an empty value.
                        strBSRCode = dtrChallan("BSRCode").ToString
                        ' Val gives 0 for text it cannot read. The query already asks for Interest
                        ' > 0, so this is normally a positive amount.
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        ' The duplicate check looks only at rows added in this run, because the
                        ' summary was emptied first. It matches challan number, bank code and the
                        ' date text together, so the same challan found in several quarter tables
                        ' is stored once, with the interest from whichever table was read first
                        ' (24Q, then 26Q, 27Q, 27EQ, quarter 1 to 4). The date is compared as
                        ' text, so one date written two ways counts as two payments.
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            ' The new row has the summary table's columns from the earlier fill.
                            ' Any column not assigned below stays DBNull in the row.
                            dr = dtCurrent.NewRow
                            ' The assessee number is stored as the number Val reads from the
                            ' label. A non-numeric label stores 0.
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            ' The TAN is read from the assessee index form's text box, not from
                            ' the challan row, and is the same for every row.
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            ' FY is stored as the label text itself, while the assessee number
                            ' above goes through Val first.
                            dr("FY") = lblFY.Text
                            ' Payable and paid are both set to the deposited interest, so each
                            ' summary row shows the interest as fully paid.
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            ' The duplicate filter for later rows reads this column. It must
                            ' therefore hold the same text that the filter compares against, not a
                            ' reformatted date.
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            ' Rows.Add marks the row as Added. Only Added rows become INSERTs when
                            ' the builder's update runs, and nothing reaches the database before
                            ' that.
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            ' Every section runs on the same cnTPTDS. A SqlConnection without MARS allows only one
            ' open reader, so this reader must be closed before the next section runs its command.
            dtrChallan.Close()
            ' Clearing the variable releases only the reference; the reader was already closed
            ' just above. The next section assigns a fresh command.
            cmdChallan = Nothing
        End If

        ' Cleared first, so a value left from an earlier run cannot start a read when neither box
        ' for this quarter is ticked.
        str24Q2ReturnType = ""
        ' This is the same pattern as the first table, but column 3 selects the second 24Q table.
        ' The variable is not declared in this method, so its value remains after the call.
        If sprStatus_Sheet1.Cells(1, 3).Value = True Then
            str24Q2ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 3).Value = True Then
            str24Q2ReturnType = "Original"
        End If
        ' As for the first table, existence is tested on strYearTable24Q while rows come from
        ' strChallanTable24Q2. All four 24Q sections depend on that one check.
        If str24Q2ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable24Q) = True Then
            sqlstring = "Select Interest,ChallanNo,BSRCode,DateOfDeposit From " & strChallanTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str24Q2ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfDeposit <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfDeposit").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    ' The cut-off date is rebuilt from lblFY for every row and is the same each
                    ' time. For example, with lblFY "2024-25" and a deposit text of "15/03/2024",
                    ' a day-first culture reads 15 March 2024. That is before 1 April 2024, so the
                    ' row is skipped.
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        strBSRCode = dtrChallan("BSRCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        ' Rows kept from the first 24Q table are already in dtCurrent here. A row
                        ' with challan "A1", bank code "B2" and date "05/07/2024" that was added
                        ' there is skipped here. The same challan with a different date text is
                        ' added as a second row.
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            ' The reader must be closed before the third section's command runs on the shared
            ' connection.
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        str24Q3ReturnType = ""
        ' Column 4 selects the third 24Q table, with Revised again taking precedence over
        ' Original.
        If sprStatus_Sheet1.Cells(1, 4).Value = True Then
            str24Q3ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 4).Value = True Then
            str24Q3ReturnType = "Original"
        End If
        If str24Q3ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable24Q) = True Then
            ' The text is the same as the earlier 24Q queries, with strChallanTable24Q3 as the
            ' source and this section's return type.
            sqlstring = "Select Interest,ChallanNo,BSRCode,DateOfDeposit From " & strChallanTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str24Q3ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfDeposit <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfDeposit").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        strBSRCode = dtrChallan("BSRCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If


        str24Q4ReturnType = ""
        ' Column 5 selects the fourth and last 24Q table.
        If sprStatus_Sheet1.Cells(1, 5).Value = True Then
            str24Q4ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 5).Value = True Then
            str24Q4ReturnType = "Original"
        End If
        If str24Q4ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable24Q) = True Then
            ' Once this section finishes, dtCurrent holds every row kept from all chosen 24Q
            ' tables. The 26Q sections that follow are checked against those rows.
            sqlstring = "Select Interest,ChallanNo,BSRCode,DateOfDeposit From " & strChallanTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str24Q4ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfDeposit <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfDeposit").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        strBSRCode = dtrChallan("BSRCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        '2). 26Q Challan
        str26Q1ReturnType = ""
        ' The 26Q tables use sheet rows 2 for Original and 3 for Revised, with the same
        ' column-per-table layout.
        If sprStatus_Sheet1.Cells(3, 2).Value = True Then
            str26Q1ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 2).Value = True Then
            str26Q1ReturnType = "Original"
        End If
        ' All four 26Q sections depend on strYearTable26Q existing. Each section reads its own
        ' strChallanTable26Q1 to 26Q4.
        If str26Q1ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable26Q) = True Then
            ' The 26Q tables name these fields ChallanDDOSNo, BankBranchCodeReceiptNo and
            ' DateOfChallan. They are stored as ChallanSrNo, BSRCode and DateOfPayment, so the
            ' duplicate check compares them with 24Q rows.
            sqlstring = "Select Interest,ChallanDDOSNo,BankBranchCodeReceiptNo,DateOfChallan From " & strChallanTable26Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str26Q1ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanDDOSNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                ' The date comes from DateOfChallan. It goes through the same null check, CDate
                ' parse and start-of-year test as the 24Q deposit dates.
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanDDOSNo").ToString
                        ' The bank code comes from BankBranchCodeReceiptNo. The query does not
                        ' filter it, so a null value is stored as an empty string.
                        strBSRCode = dtrChallan("BankBranchCodeReceiptNo").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        ' This check now also sees 24Q rows. A 26Q challan with the same number,
                        ' bank code and date text as a stored 24Q row is dropped, and the 24Q
                        ' interest is the one kept.
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        str26Q2ReturnType = ""
        ' Column 3 selects the second 26Q table, with Revised tested before Original.
        If sprStatus_Sheet1.Cells(3, 3).Value = True Then
            str26Q2ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 3).Value = True Then
            str26Q2ReturnType = "Original"
        End If
        If str26Q2ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable26Q) = True Then
            sqlstring = "Select Interest,ChallanDDOSNo,BankBranchCodeReceiptNo,DateOfChallan From " & strChallanTable26Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str26Q2ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanDDOSNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanDDOSNo").ToString
                        strBSRCode = dtrChallan("BankBranchCodeReceiptNo").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If


        str26Q3ReturnType = ""
        ' Column 4 selects the third 26Q table.
        If sprStatus_Sheet1.Cells(3, 4).Value = True Then
            str26Q3ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 4).Value = True Then
            str26Q3ReturnType = "Original"
        End If
        If str26Q3ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable26Q) = True Then
            sqlstring = "Select Interest,ChallanDDOSNo,BankBranchCodeReceiptNo,DateOfChallan From " & strChallanTable26Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str26Q3ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanDDOSNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanDDOSNo").ToString
                        strBSRCode = dtrChallan("BankBranchCodeReceiptNo").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        str26Q4ReturnType = ""
        ' Column 5 selects the fourth 26Q table.
        If sprStatus_Sheet1.Cells(3, 5).Value = True Then
            str26Q4ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 5).Value = True Then
            str26Q4ReturnType = "Original"
        End If
        If str26Q4ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable26Q) = True Then
            sqlstring = "Select Interest,ChallanDDOSNo,BankBranchCodeReceiptNo,DateOfChallan From " & strChallanTable26Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str26Q4ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanDDOSNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanDDOSNo").ToString
                        strBSRCode = dtrChallan("BankBranchCodeReceiptNo").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        '3.27Q Challan
        str27Q1ReturnType = ""
        ' The 27Q tables use sheet rows 4 for Original and 5 for Revised.
        If sprStatus_Sheet1.Cells(5, 2).Value = True Then
            str27Q1ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 2).Value = True Then
            str27Q1ReturnType = "Original"
        End If
        ' All four 27Q sections depend on strYearTable27Q, and each reads its own
        ' strChallanTable27Q table.
        If str27Q1ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27Q) = True Then
            ' The 27Q tables use ChallanNo, BankBranchCode and DateOfChallan. They map to the same
            ' summary columns as the other forms.
            sqlstring = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str27Q1ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        ' BankBranchCode is not filtered by the query. An empty or null value is
                        ' stored as an empty string, like the other forms' bank codes.
                        strBSRCode = dtrChallan("BankBranchCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        ' By now rows from both 24Q and 26Q are in dtCurrent. A 27Q challan
                        ' matching any of them on all three texts is not added.
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        str27Q2ReturnType = ""
        ' Column 3 selects the second 27Q table.
        If sprStatus_Sheet1.Cells(5, 3).Value = True Then
            str27Q2ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 3).Value = True Then
            str27Q2ReturnType = "Original"
        End If
        If str27Q2ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27Q) = True Then
            sqlstring = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str27Q2ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        strBSRCode = dtrChallan("BankBranchCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If


        str27Q3ReturnType = ""
        ' Column 4 selects the third 27Q table.
        If sprStatus_Sheet1.Cells(5, 4).Value = True Then
            str27Q3ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 4).Value = True Then
            str27Q3ReturnType = "Original"
        End If
        If str27Q3ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27Q) = True Then
            sqlstring = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str27Q3ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        strBSRCode = dtrChallan("BankBranchCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        str27Q4ReturnType = ""
        ' Column 5 selects the fourth 27Q table.
        If sprStatus_Sheet1.Cells(5, 5).Value = True Then
            str27Q4ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 5).Value = True Then
            str27Q4ReturnType = "Original"
        End If
        If str27Q4ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27Q) = True Then
            sqlstring = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str27Q4ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        strBSRCode = dtrChallan("BankBranchCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        '4.27EQ Challan
        str27EQ1ReturnType = ""
        ' The 27EQ tables use sheet rows 6 for Original and 7 for Revised. As the last form read,
        ' a 27EQ row is kept only when no earlier form stored the same challan number, bank code
        ' and date text.
        If sprStatus_Sheet1.Cells(7, 2).Value = True Then
            str27EQ1ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 2).Value = True Then
            str27EQ1ReturnType = "Original"
        End If
        ' All four 27EQ sections depend on strYearTable27EQ.
        If str27EQ1ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27EQ) = True Then
            ' The 27EQ tables share the 27Q column names and the same mapping.
            sqlstring = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27EQ1 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str27EQ1ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        strBSRCode = dtrChallan("BankBranchCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        str27EQ2ReturnType = ""
        ' Column 3 selects the second 27EQ table.
        If sprStatus_Sheet1.Cells(7, 3).Value = True Then
            str27EQ2ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 3).Value = True Then
            str27EQ2ReturnType = "Original"
        End If
        If str27EQ2ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27EQ) = True Then
            sqlstring = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27EQ2 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str27EQ2ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        strBSRCode = dtrChallan("BankBranchCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If


        str27EQ3ReturnType = ""
        ' Column 4 selects the third 27EQ table.
        If sprStatus_Sheet1.Cells(7, 4).Value = True Then
            str27EQ3ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 4).Value = True Then
            str27EQ3ReturnType = "Original"
        End If
        If str27EQ3ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27EQ) = True Then
            sqlstring = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27EQ3 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str27EQ3ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        strBSRCode = dtrChallan("BankBranchCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            dtrChallan.Close()
            cmdChallan = Nothing
        End If


        str27EQ4ReturnType = ""
        ' Column 5 selects the fourth and last 27EQ table.
        If sprStatus_Sheet1.Cells(7, 5).Value = True Then
            str27EQ4ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 5).Value = True Then
            str27EQ4ReturnType = "Original"
        End If
        If str27EQ4ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27EQ) = True Then
            sqlstring = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27EQ4 & " Where AssesseeNo = @AssesseeNo And ReturnType='" & str27EQ4ReturnType & "'" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"

            DataGateway.CheckDatabaseConnection()
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                strPaymentDateString = dtrChallan("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strPaymentDateString) Then
                    dtpPaymentDate = CDate(strPaymentDateString)
                    If dtpPaymentDate < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                    Else
                        strChallanSrNo = dtrChallan("ChallanNo").ToString
                        strBSRCode = dtrChallan("BankBranchCode").ToString
                        dblInterest = Val(dtrChallan("Interest").ToString)
                        If dtCurrent.Select("ChallanSrNo ='" & strChallanSrNo & "' And BSRCode='" & strBSRCode & "' And DateOfPayment ='" & strPaymentDateString & "'").Length = 0 Then
                            dr = dtCurrent.NewRow
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("TAN") = frmAssesseeIndex.txtTAN.Text
                            dr("FY") = lblFY.Text
                            dr("AmountOfInterestPayable") = dblInterest
                            dr("AmountOfInterestPaid") = dblInterest
                            dr("DateOfPayment") = strPaymentDateString
                            dr("ChallanSrNo") = strChallanSrNo
                            dr("BSRCode") = strBSRCode
                            dtCurrent.Rows.Add(dr)
                        End If
                    End If
                End If
            Loop
            ' Once this last challan reader is closed, dtCurrent holds every challan row that all
            ' chosen sections kept.
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        '5.26QB
        If chkInclude26QB.Checked = True Then
            ' Property-purchase deductions are selected by FY directly. No return type,
            ' start-of-year date or duplicate check applies to them.
            sqlstring = "Select Isnull(Interest,0) as InterestPaid,DepositDate From [Form 26QB] Where AssesseeNo = @AssesseeNo And FY = @FY And AckNo <> '' And Interest > 0"
            ' The 26QB command binds two parameters, the assessee number and FY, both taken from
            ' the labels.
            cmdChallan = New SqlCommand(sqlstring, cnTPTDS)
            cmdChallan.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmdChallan.Parameters.AddWithValue("@FY", lblFY.Text)
            ' The table name here is fixed and is not tested for existence. If the table is
            ' missing, the error goes to ErrHand and none of the gathered rows are saved.
            dtrChallan = cmdChallan.ExecuteReader
            Do While dtrChallan.Read
                ' The query already keeps only rows with Interest > 0, so this check passes for
                ' the rows it returns. The amount written comes from Val of the column's text.
                If Val(dtrChallan("InterestPaid").ToString) > 0 Then
                    dr = dtCurrent.NewRow
                    dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dr("TAN") = frmAssesseeIndex.txtTAN.Text
                    dr("FY") = lblFY.Text
                    ' Payable and paid take the same InterestPaid value, read and converted
                    ' separately for each column.
                    dr("AmountOfInterestPayable") = Val(dtrChallan("InterestPaid").ToString)
                    dr("AmountOfInterestPaid") = Val(dtrChallan("InterestPaid").ToString)
                    ' The deposit date is stored as the text the reader returns, in the same text
                    ' column as the challan dates.
                    dr("DateOfPayment") = dtrChallan("DepositDate").ToString
                    ' These rows carry no challan number or bank code, so both are stored as empty
                    ' strings.
                    dr("ChallanSrNo") = String.Empty
                    dr("BSRCode") = String.Empty
                    ' 26QB rows get no duplicate check. Two deductions with the same deposit date
                    ' and interest are both stored.
                    dtCurrent.Rows.Add(dr)
                End If
            Loop
            ' The reader must be closed before the update below, because that update sends its
            ' INSERTs on the same connection.
            dtrChallan.Close()
            cmdChallan = Nothing
        End If

        '6. Save Interest Paid in Summary Table and Refill 
        Dim cb As New SqlCommandBuilder(adp)
        ' cb.DataAdapter is adp, so the builder turns the Select * command into an INSERT and
        ' sends one for each row added above. This must run before adp is replaced further down,
        ' because the builder is tied to this adapter.
        cb.DataAdapter.Update(dtCurrent)

        ' Only the four columns the grid shows are reloaded, read back from the saved table rather
        ' than from the rows built above.
        sqlstring = "Select TAN,AmountOfInterestPayable,AmountOfInterestPaid,DateOfPayment From [TDS_TDSInterestPaidSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        ' This second adapter only reads the four grid columns. The command builder stays tied to
        ' the first adapter, which has already done its update.
        adp = New SqlDataAdapter(sqlstring, cnTPTDS)
        ' The parameters match the delete. The grid therefore shows the saved rows for this
        ' assessee and year, which after the delete are the ones this run inserted.
        adp.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        adp.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        ' The old table is emptied before the variable points at a new one. The new table receives
        ' only the four selected columns from Fill.
        dtCurrent.Clear()
        dtCurrent = New DataTable
        ' Fill reads the rows back from the database, so the values shown are the stored ones
        ' after any type conversion the table applies.
        adp.Fill(dtCurrent)

        ' The grid's rows are emptied before binding, so rows from an earlier report do not stay
        ' on screen.
        sprInterestPaidReport_Sheet1.RowCount = 0
        ' The grid is bound to the freshly filled four-column table rather than the table that was
        ' used for the inserts.
        sprInterestPaidReport_Sheet1.DataSource = dtCurrent

        adp.Dispose()
        ' DataTable.Dispose does not remove the rows, so the grid keeps showing the bound data
        ' after this.
        dtCurrent.Dispose()

ExitProc:
        ' Reached both at the normal end and after an error. A reader left open by a failing loop
        ' is closed here, so the shared connection can run the next command.
        If dtrChallan IsNot Nothing Then
            ' The command reference is dropped before the reader is closed; the reader still
            ' closes because it holds its own state.
            cmdChallan = Nothing
            ' After a normal run this reader was already closed at the end of its section, and
            ' closing it again has no effect.
            dtrChallan.Close()
        End If
        cmdChallan = Nothing
        ' Exit Sub stops both the normal path and the resumed error path from falling into ErrHand
        ' below.
        Exit Sub
ErrHand:
        ' Err.Description carries the text of the error that jumped here.
        MsgBox("Error at frmTDSReportFor3CD : GenerateInterestPaidReportFromReturnForm " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error and continues at the cleanup lines, so after the message the
        ' method returns normally.
        Resume ExitProc
    End Sub

End Class
