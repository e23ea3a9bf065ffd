' Rebuilds the saved interest-paid summary for the assessee and financial year shown on the form,
' then shows it in the report sheet. The method reads the quarterly challan tables of 24Q, 26Q,
' 27Q and 27EQ whose Original or Revised tick is set in the status sheet, and the 26QB table when
' its box is checked. It gathers each challan with interest into one DataTable and skips a challan
' whose number, bank code and date were already gathered. Only after every source is read does it
' delete the saved rows, insert the gathered ones through a command builder and reload them for
' display. One connection, command and reader are reused throughout, so each reader is closed
' before the next query runs, and any error jumps to a handler that reports it and closes an open
' reader.
Imports System.Drawing.Color
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports MySql.Data.MySqlClient
Imports Syncfusion.XlsIO
Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its inputs are lblAssesseeNo, lblFY, the ticks in
    ''' sprStatus_Sheet1, chkInclude26QB and the TAN text box on frmAssesseeIndex. Its outputs are
    ''' the rows saved in TDS_TDSInterestPaidSummary_3CD and the rows bound to
    ''' sprInterestPaidReport_Sheet1. The str…ReturnType variables it sets are not local, so they
    ''' still hold the last choice after the method ends.
    ''' </summary>
    Private Sub GenerateInterestPaidReportFromReturnForm()
        ' Any runtime error from here on jumps to err_Renamed, which reports it and resumes at
        ' CleanUp. A failure part-way through therefore skips every later step, including the
        ' delete and the insert.
        On Error GoTo err_Renamed
        ' This command and the adapter below are replaced before their first use, so these first
        ' instances only give the variables a starting value.
        Dim cmd = New MySqlCommand
        Dim objDAChallan = New MySqlDataAdapter
        ' Collects the new summary rows from every source. It is also the lookup that each of the
        ' sixteen quarter blocks searches for duplicates before adding a row.
        Dim objDTChallan = New DataTable
        Dim strQuery As String
        ' Starts as Nothing so that CleanUp can tell whether any reader was ever opened.
        Dim rsTemp As MySqlDataReader = Nothing

        ' These scratch values are overwritten for each row read, in every block, so nothing
        ' carries over from one row or block to the next.
        Dim strBSRcode As String
        Dim strChallanNo As String
        Dim dtDateOfPayment As Date
        Dim strDateOfPayment As String
        Dim dblInterest As Double
        ' Called before each database step in this method except the 26QB query.
        DataGateway.CheckDatabaseConnection()

        ' Selects every column of the same table that is later deleted and refilled, so the
        ' adapter's columns match the target of the generated INSERT.
        strQuery = "Select * From TDS_TDSInterestPaidSummary_3CD Where AssesseeNo =@AssesseeNo And FY =@FY"
        ' This adapter is kept until Update runs. MySqlCommandBuilder reads its SelectCommand to
        ' build the INSERT, so replacing the adapter before that point would lose the insert path.
        objDAChallan = New MySqlDataAdapter(strQuery, cnTPTDSMySql)
        ' Both values are bound as parameters. The label is sent here as text, but AssesseeNo is
        ' later stored as Val of the same text.
        objDAChallan.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        objDAChallan.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        ' The old rows are still saved at this point, so they are cleared from the table after the
        ' fill. The fill is still needed: it gives the table its schema, which lets
        ' MySqlCommandBuilder build the INSERT used by Update at the end. Every quarter block checks
        ' for duplicates against this table, so it must be filled before the first block runs.
        objDAChallan.Fill(objDTChallan)
        ' Clear removes the filled rows outright instead of marking them Deleted, so Update sends
        ' no DELETE for them. The explicit Delete statement further down removes the saved rows
        ' instead.
        objDTChallan.Clear()

        ''24Q===============================================================
        str24Q1ReturnType = ""
        ' Status-sheet row 1 is the Revised tick and row 0 the Original tick for 24Q. Column 2
        ' feeds the Q1 variables. Revised is tested first, so if both ticks are set the Revised
        ' rows are read, and if neither is set the type stays empty and the block is skipped.
        If sprStatus_Sheet1.Cells(1, 2).Value = True Then str24Q1ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(0, 2).Value = True Then str24Q1ReturnType = "Original"
        ' VB's And does not short-circuit, so CheckTableExist is called even when no tick is set.
        ' The block runs only when a return type was chosen and the 24Q year table exists. All
        ' four 24Q blocks check that same year table, not the quarter's own challan table.
        If str24Q1ReturnType <> "" And CheckTableExist(strYearTable24Q) = True Then
            ' The table name is concatenated from a variable, and only the assessee and return
            ' type are parameters. The filter keeps rows whose UpdationMode is NULL or anything
            ' other than Delete, with interest above zero and a non-empty challan number and
            ' deposit date.
            strQuery = "Select Interest,ChallanNo,BSRCode,DateOfDeposit From " & strChallanTable24Q1 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfDeposit <> ''"
            ' Called again before each quarter's query so that each block starts from the
            ' connection check, whatever the earlier blocks did.
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
            ' A MySQL connection allows only one open reader at a time. Each block therefore
            ' closes this reader at the end of its loop before the next block executes its
            ' command.
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                ' DBNull.ToString gives an empty string, so a NULL deposit date fails the next
                ' test and the row is skipped instead of reaching CDate.
                strDateOfPayment = rsTemp("DateOfDeposit").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    ' The cutoff is built from the first four characters of lblFY. For a label
                    ' starting with 2023 it is CDate("01/04/2023"), which is 1 April only where
                    ' the culture reads the day first. Rows dated before the cutoff are dropped.
                    ' There is no upper bound, so later dates pass.
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BSRCode").ToString
                        ' Val reads the leading number in the text and returns 0 when there is
                        ' none, so malformed interest text becomes 0 instead of raising an error.
                        dblInterest = Val(rsTemp("Interest").ToString)
                        ' Compares the three key columns as text against everything gathered so
                        ' far, across all forms and quarters, so the first source read wins. For
                        ' example, challan 123 with code 456 dated 15/07/2023 that appears in both
                        ' 24Q Q2 and 26Q Q2 yields one row, carrying the 24Q interest.
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            ' NewRow only creates a detached row with the table's schema. The row
                            ' joins the table, and becomes an INSERT for Update, only at Rows.Add.
                            Dim objDRChallan = objDTChallan.NewRow
                            ' Stored as a number through Val, while the queries bind the same
                            ' label as text.
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            ' The TAN comes from a text box on frmAssesseeIndex, not from this
                            ' form, so whatever that form holds at call time is saved.
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            ' Payable and paid both take the challan's interest figure.
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            ' Stored as the raw text read from the database, not the parsed date.
                            ' This keeps it equal to the string used in the duplicate filter for
                            ' later blocks.
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        ' Reset before the test, so an untouched pair of ticks leaves the type empty rather than
        ' keeping the value from an earlier call.
        str24Q2ReturnType = ""
        ' Column 3 holds the second 24Q quarter's ticks, with the same rule that Revised in row 1
        ' outranks Original in row 0.
        If sprStatus_Sheet1.Cells(1, 3).Value = True Then str24Q2ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(0, 3).Value = True Then str24Q2ReturnType = "Original"
        ' The same 24Q year-table check as the first quarter guards this quarter's challan table.
        If str24Q2ReturnType <> "" And CheckTableExist(strYearTable24Q) = True Then
            ' Reads strChallanTable24Q2 with the 24Q column names ChallanNo, BSRCode and
            ' DateOfDeposit.
            strQuery = "Select Interest,ChallanNo,BSRCode,DateOfDeposit From " & strChallanTable24Q2 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfDeposit <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
            ' The previous block closed its reader, so this ExecuteReader can run on the shared
            ' connection.
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfDeposit").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    ' Uses the same FY cutoff as every quarter block; a challan dated before 1
                    ' April of the label's year is ignored even if it sits in this quarter's
                    ' table.
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BSRCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        ' A challan with the same number, code and date already taken from Q1 is
                        ' skipped here, so its Q2 interest is not added.
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        ' Third 24Q quarter, read from column 4 of the status sheet.
        str24Q3ReturnType = ""
        If sprStatus_Sheet1.Cells(1, 4).Value = True Then str24Q3ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(0, 4).Value = True Then str24Q3ReturnType = "Original"
        ' Runs only when a type was chosen for this quarter and the 24Q year table exists.
        If str24Q3ReturnType <> "" And CheckTableExist(strYearTable24Q) = True Then
            strQuery = "Select Interest,ChallanNo,BSRCode,DateOfDeposit From " & strChallanTable24Q3 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfDeposit <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfDeposit").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BSRCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        ' Duplicates against Q1, Q2 or this quarter itself are dropped, since rows
                        ' from this same reader are added to the table as the loop goes.
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        ' Fourth 24Q quarter, read from column 5.
        str24Q4ReturnType = ""
        If sprStatus_Sheet1.Cells(1, 5).Value = True Then str24Q4ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(0, 5).Value = True Then str24Q4ReturnType = "Original"
        ' The last 24Q block follows the same gate. None of the four 24Q blocks depends on another
        ' having run.
        If str24Q4ReturnType <> "" And CheckTableExist(strYearTable24Q) = True Then
            strQuery = "Select Interest,ChallanNo,BSRCode,DateOfDeposit From " & strChallanTable24Q4 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfDeposit <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfDeposit").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BSRCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        ' As in the other quarters, the first occurrence of a key keeps its
                        ' interest and later ones add nothing.
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If
        ''26Q===============================================================
        str26Q1ReturnType = ""
        ' Status-sheet rows 3 and 2 hold the Revised and Original ticks for 26Q, again with
        ' Revised tested first and column 2 feeding Q1.
        If sprStatus_Sheet1.Cells(3, 2).Value = True Then str26Q1ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(2, 2).Value = True Then str26Q1ReturnType = "Original"
        ' The 26Q blocks check strYearTable26Q before reading their quarter tables.
        If str26Q1ReturnType <> "" And CheckTableExist(strYearTable26Q) = True Then
            ' The 26Q tables name their key columns ChallanDDOSNo, BankBranchCodeReceiptNo and
            ' DateOfChallan. Below they are copied into the same ChallanSrNo, BSRCode and
            ' DateOfPayment fields, so a challan already taken from 24Q with matching text is
            ' caught as a duplicate.
            strQuery = "Select Interest,ChallanDDOSNo,BankBranchCodeReceiptNo,DateOfChallan From " & strChallanTable26Q1 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanDDOSNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                ' The date comes from DateOfChallan here, not DateOfDeposit as in 24Q, and is
                ' parsed and range-checked the same way.
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanDDOSNo").ToString
                        ' The receipt code fills the BSRCode slot, so duplicate matching relies on
                        ' it holding the same text that other forms store as a bank code.
                        strBSRcode = rsTemp("BankBranchCodeReceiptNo").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        str26Q2ReturnType = ""
        ' Second 26Q quarter, read from column 3 of rows 3 and 2.
        If sprStatus_Sheet1.Cells(3, 3).Value = True Then str26Q2ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(2, 3).Value = True Then str26Q2ReturnType = "Original"
        If str26Q2ReturnType <> "" And CheckTableExist(strYearTable26Q) = True Then
            ' Reads strChallanTable26Q2 with the 26Q column names.
            strQuery = "Select Interest,ChallanDDOSNo,BankBranchCodeReceiptNo,DateOfChallan From " & strChallanTable26Q2 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanDDOSNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanDDOSNo").ToString
                        strBSRcode = rsTemp("BankBranchCodeReceiptNo").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        ' Checks the key against rows from all 24Q quarters and the earlier 26Q
                        ' quarters.
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        str26Q3ReturnType = ""
        ' Third 26Q quarter, read from column 4.
        If sprStatus_Sheet1.Cells(3, 4).Value = True Then str26Q3ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(2, 4).Value = True Then str26Q3ReturnType = "Original"
        If str26Q3ReturnType <> "" And CheckTableExist(strYearTable26Q) = True Then
            ' Reads strChallanTable26Q3; same filter on interest, challan number and date as the
            ' other 26Q quarters.
            strQuery = "Select Interest,ChallanDDOSNo,BankBranchCodeReceiptNo,DateOfChallan From " & strChallanTable26Q3 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanDDOSNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanDDOSNo").ToString
                        strBSRcode = rsTemp("BankBranchCodeReceiptNo").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        str26Q4ReturnType = ""
        ' Fourth 26Q quarter, read from column 5.
        If sprStatus_Sheet1.Cells(3, 5).Value = True Then str26Q4ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(2, 5).Value = True Then str26Q4ReturnType = "Original"
        If str26Q4ReturnType <> "" And CheckTableExist(strYearTable26Q) = True Then
            ' Reads strChallanTable26Q4; like the others, a row with NULL UpdationMode is kept
            ' because IfNull turns it into an empty string.
            strQuery = "Select Interest,ChallanDDOSNo,BankBranchCodeReceiptNo,DateOfChallan From " & strChallanTable26Q4 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanDDOSNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanDDOSNo").ToString
                        strBSRcode = rsTemp("BankBranchCodeReceiptNo").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If
        ''27Q===============================================================
        str27Q1ReturnType = ""
        ' Status-sheet rows 5 and 4 hold the Revised and Original ticks for 27Q, with Revised
        ' tested first.
        If sprStatus_Sheet1.Cells(5, 2).Value = True Then str27Q1ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(4, 2).Value = True Then str27Q1ReturnType = "Original"
        ' The 27Q blocks are gated on strYearTable27Q.
        If str27Q1ReturnType <> "" And CheckTableExist(strYearTable27Q) = True Then
            ' The 27Q tables use ChallanNo, BankBranchCode and DateOfChallan, which are mapped
            ' into the same three key fields as the other forms.
            strQuery = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27Q1 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        ' The bank branch code fills the BSRCode slot of the key and of the saved
                        ' row.
                        strBSRcode = rsTemp("BankBranchCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        str27Q2ReturnType = ""
        ' Second 27Q quarter, read from column 3.
        If sprStatus_Sheet1.Cells(5, 3).Value = True Then str27Q2ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(4, 3).Value = True Then str27Q2ReturnType = "Original"
        If str27Q2ReturnType <> "" And CheckTableExist(strYearTable27Q) = True Then
            ' Reads strChallanTable27Q2 with the 27Q column names.
            strQuery = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27Q2 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BankBranchCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        str27Q3ReturnType = ""
        ' Third 27Q quarter, read from column 4.
        If sprStatus_Sheet1.Cells(5, 4).Value = True Then str27Q3ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(4, 4).Value = True Then str27Q3ReturnType = "Original"
        If str27Q3ReturnType <> "" And CheckTableExist(strYearTable27Q) = True Then
            ' Reads strChallanTable27Q3.
            strQuery = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27Q3 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BankBranchCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        str27Q4ReturnType = ""
        ' Fourth 27Q quarter, read from column 5.
        If sprStatus_Sheet1.Cells(5, 5).Value = True Then str27Q4ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(4, 5).Value = True Then str27Q4ReturnType = "Original"
        If str27Q4ReturnType <> "" And CheckTableExist(strYearTable27Q) = True Then
            ' Reads strChallanTable27Q4.
            strQuery = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27Q4 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BankBranchCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If
        ''27EQ===============================================================
        str27EQ1ReturnType = ""
        ' Status-sheet rows 7 and 6 hold the Revised and Original ticks for 27EQ, the last pair of
        ' rows read by this method.
        If sprStatus_Sheet1.Cells(7, 2).Value = True Then str27EQ1ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(6, 2).Value = True Then str27EQ1ReturnType = "Original"
        ' The 27EQ blocks are gated on strYearTable27EQ.
        If str27EQ1ReturnType <> "" And CheckTableExist(strYearTable27EQ) = True Then
            ' The 27EQ tables share the 27Q column names, ChallanNo, BankBranchCode and
            ' DateOfChallan.
            strQuery = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27EQ1 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27EQ1ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BankBranchCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        ' By this point the table may hold rows from up to twelve earlier quarter
                        ' blocks, and all of them take part in this duplicate test.
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        str27EQ2ReturnType = ""
        ' Second 27EQ quarter, read from column 3.
        If sprStatus_Sheet1.Cells(7, 3).Value = True Then str27EQ2ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(6, 3).Value = True Then str27EQ2ReturnType = "Original"
        If str27EQ2ReturnType <> "" And CheckTableExist(strYearTable27EQ) = True Then
            ' Reads strChallanTable27EQ2.
            strQuery = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27EQ2 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27EQ2ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BankBranchCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        str27EQ3ReturnType = ""
        ' Third 27EQ quarter, read from column 4.
        If sprStatus_Sheet1.Cells(7, 4).Value = True Then str27EQ3ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(6, 4).Value = True Then str27EQ3ReturnType = "Original"
        If str27EQ3ReturnType <> "" And CheckTableExist(strYearTable27EQ) = True Then
            ' Reads strChallanTable27EQ3.
            strQuery = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27EQ3 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27EQ3ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BankBranchCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        str27EQ4ReturnType = ""
        ' Fourth 27EQ quarter, read from column 5.
        If sprStatus_Sheet1.Cells(7, 5).Value = True Then str27EQ4ReturnType = "Revised" _
            Else If sprStatus_Sheet1.Cells(6, 5).Value = True Then str27EQ4ReturnType = "Original"
        If str27EQ4ReturnType <> "" And CheckTableExist(strYearTable27EQ) = True Then
            ' Reads strChallanTable27EQ4. This is the last quarter block before the optional 26QB
            ' step.
            strQuery = "Select Interest,ChallanNo,BankBranchCode,DateOfChallan From " & strChallanTable27EQ4 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And Interest > 0 And ChallanNo <> '' And DateOfChallan <> ''"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27EQ4ReturnType)
            rsTemp = cmd.ExecuteReader()
            Do While rsTemp.Read()
                strDateOfPayment = rsTemp("DateOfChallan").ToString
                If Not String.IsNullOrEmpty(strDateOfPayment) Then
                    '------ Check for FY
                    dtDateOfPayment = CDate(strDateOfPayment)
                    If Not (dtDateOfPayment < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))) Then
                        strChallanNo = rsTemp("ChallanNo").ToString
                        strBSRcode = rsTemp("BankBranchCode").ToString
                        dblInterest = Val(rsTemp("Interest").ToString)
                        ' The final duplicate test against all rows gathered from the four forms.
                        If objDTChallan.Select("ChallanSrNo ='" & strChallanNo _
                                               & "' And BSRCode='" & strBSRcode _
                                               & "' And DateOfPayment ='" & strDateOfPayment & "'").Length = 0 Then
                            Dim objDRChallan = objDTChallan.NewRow
                            objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                            objDRChallan("FY") = lblFY.Text
                            objDRChallan("AmountOfInterestPayable") = dblInterest
                            objDRChallan("AmountOfInterestPaid") = dblInterest         'temporary
                            objDRChallan("DateOfPayment") = strDateOfPayment
                            objDRChallan("ChallanSrNo") = strChallanNo
                            objDRChallan("BSRCode") = strBSRcode
                            objDTChallan.Rows.Add(objDRChallan)
                        End If
                    End If
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If
        ''26QB===============================================================
        If chkInclude26QB.Checked = True Then
            'also update the 26QB Interest
            strQuery = "Select IfNull(Interest,0) as InterestPaid,DepositDate From `Form 26QB`" _
                          & " Where AssesseeNo=@AssesseeNo And FY=@FY" _
                          & " And AckNo <> '' And Interest > 0"
            ' Unlike the quarter blocks, this query runs with no CheckDatabaseConnection call
            ' before it, no date cutoff and no duplicate test. It selects by the table's own FY
            ' column and needs a non-empty AckNo.
            cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            ' The last quarter block closed its reader, so this reader can open on the shared
            ' connection.
            rsTemp = cmd.ExecuteReader
            Do While rsTemp.Read
                ' IfNull turns a NULL interest into 0, so this test drops such rows too, in
                ' addition to the SQL's Interest > 0 filter.
                If Val(rsTemp("InterestPaid").ToString()) > 0 Then
                    Dim objDRChallan = objDTChallan.NewRow
                    objDRChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                    objDRChallan("TAN") = frmAssesseeIndex.txtTAN.Text
                    objDRChallan("FY") = lblFY.Text
                    ' Payable and paid both take the 26QB interest, read through Val from the
                    ' aliased InterestPaid column.
                    objDRChallan("AmountOfInterestPayable") = Val(rsTemp("InterestPaid").ToString)
                    objDRChallan("AmountOfInterestPaid") = Val(rsTemp("InterestPaid").ToString)
                    ' DepositDate is stored as the text the reader returns, without the CDate
                    ' parse used for the quarter tables.
                    objDRChallan("DateOfPayment") = rsTemp("DepositDate").ToString
                    ' 26QB rows carry no challan number or bank code. With no duplicate test, two
                    ' 26QB payments on the same date both become rows.
                    objDRChallan("ChallanSrNo") = String.Empty
                    objDRChallan("BSRCode") = String.Empty
                    objDTChallan.Rows.Add(objDRChallan)
                End If
            Loop : rsTemp.Close() : cmd = Nothing
        End If

        '---- Delete old Interest entry
        ' The old rows are deleted only after every new row has been gathered, so an error in an
        ' earlier step leaves the saved summary as it was.
        strQuery = "Delete From TDS_TDSInterestPaidSummary_3CD Where AssesseeNo =@AssesseeNo And FY =@FY"
        ' Re-checks the connection before the only statement that removes saved data.
        DataGateway.CheckDatabaseConnection()
        cmd = New MySqlCommand(strQuery, cnTPTDSMySql)
        cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        cmd.Parameters.AddWithValue("@FY", lblFY.Text)
        ' Removes every saved row for this assessee and FY, including rows that are about to be
        ' inserted again with the same values.
        cmd.ExecuteNonQuery()
        cmd = Nothing

        ' The builder attaches itself to the adapter and derives the INSERT from the Select *
        ' query. The variable is needed only to create it.
        Dim objcbChallan = New MySqlCommandBuilder(objDAChallan)
        ' Every row in the table is in the Added state, so Update sends one INSERT per row. With
        ' no rows gathered it sends nothing, and the summary stays empty after the delete.
        objDAChallan.Update(objDTChallan)

        ' Reads back only the four columns shown in the report, in the order the grid displays
        ' them.
        strQuery = "Select TAN,AmountOfInterestPayable,AmountOfInterestPaid,DateOfPayment From TDS_TDSInterestPaidSummary_3CD Where AssesseeNo = @AssesseeNo And FY =@FY"
        objDAChallan = New MySqlDataAdapter(strQuery, cnTPTDSMySql)
        objDAChallan.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        objDAChallan.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        ' The old table is emptied and then dropped for a fresh one, so the grid is bound to a
        ' table with just these four columns, not the full schema from the first fill.
        objDTChallan.Clear()
        objDTChallan = New DataTable
        objDAChallan.Fill(objDTChallan)
        ' Setting RowCount to 0 empties the sheet before the new data source is bound.
        sprInterestPaidReport_Sheet1.RowCount = 0
        ' The grid takes its rows and columns from this table.
        sprInterestPaidReport_Sheet1.DataSource = objDTChallan
        ' The adapter and table are disposed right after binding, and neither is used again in
        ' this method.
        objDAChallan.Dispose() : objDTChallan.Dispose()

' Reached both after a normal run and through Resume from the error handler.
CleanUp:
        ' rsTemp holds the last reader opened. After a normal run it is already closed and Close
        ' is called on it again. After an error inside a loop, this releases the connection for
        ' later queries.
        If rsTemp IsNot Nothing Then
            cmd = Nothing
            rsTemp.Close()
        End If
        cmd = Nothing
        Exit Sub
' Reached from any runtime error in the method, with Err describing it.
err_Renamed:
        ' The message names the form and method and appends Err.Description on a new line, shown
        ' as an information box.
        MsgBox("Error at frmTDSReportFor3CD : GenerateInterestPaidReportFromReturnForm " + vbCrLf + Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error and continues at CleanUp, so the method returns normally to its
        ' caller instead of raising.
        Resume CleanUp
    End Sub

End Class
