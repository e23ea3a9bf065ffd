' Builds tax-audit TDS/TCS figures for the assessee and FY shown on the form's labels, reading and
' writing through the MySQL connection cnTPTDSMySql. One routine runs seven aggregate queries over
' the TCS computation table for one section and nature of payment. It adds each result into a
' form-level running total, so a caller summing several sections must zero those totals first. The
' other routine rebuilds the TDS_TDSReturnFileSummary_3CD rows from the filed returns in
' TDS_ReturnDetails, saves them, and binds the saved rows to the report sheet. Both routines call
' CheckDatabaseConnection before their first command and report any error in a message box, which
' skips their remaining steps.
Imports MySql.Data.MySqlClient
Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds seven sums into the form's dbl totals and never resets them. Only rows of the current
    ''' assessee that are Original returns, are not marked Delete, and match strSection and
    ''' strNatureOfPayment are counted. Example: the rows (AmountPaid 1000, TotalTDS 10, reason 'A',
    ''' challan linked) and (500, 5, reason '', TagedChallanID 0) add 1500, 1500, 500, 5, 1000, 10
    ''' and 5 to the totals, in query order.
    ''' </summary>
    Private Sub GetTCSComputationTotalAmtDetail(ByVal strSection As String, ByVal strNatureOfPayment As String)
        On Error GoTo Err_Rtn
        Dim MyComm As New MySql.Data.MySqlClient.MySqlCommand
        Dim MyAdapter As New MySqlDataAdapter
        Dim MyReader As MySqlDataReader
        Dim MyDataTable As New DataTable
        Dim strSelQuery As String

        ' Only sections whose last non-blank character is in lst27EQSec are summed; any other
        ' section leaves every total unchanged.
        If lst27EQSec.Contains(Microsoft.VisualBasic.Right(strSection.Trim, 1)) = False Then Exit Sub

        ' A missing computation table is treated as having no data rather than as an error, and
        ' the totals stay as they were.
        If GalreRen_TDS.CheckTableExist(strTCSComputationTable) = False Then Exit Sub
        ' IfNull around Sum makes each query return one row holding 0 even when nothing matches,
        ' so Read succeeds and the total gains 0.
        strSelQuery = "Select IfNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt" & " From `" & strTCSComputationTable & "`" & _
        " Where AssesseeNo = @AssesseeNo" & " And ReturnType='Original'" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment"
        CheckDatabaseConnection()
        MyComm = New MySql.Data.MySqlClient.MySqlCommand(strSelQuery, cnTPTDSMySql)
        MyComm.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyComm.Parameters.AddWithValue("@TDSSection", strSection)
        MyComm.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
        MyReader = MyComm.ExecuteReader
        If MyReader.Read Then dblTotalAmtPaymentOrReceipt += Val(MyReader("TotalAmtPaymentOrReceipt"))
        MyReader.Close()
        MyComm = Nothing

        ' Rows with reason codes B, T, Y, S, Z or R and rows with no tax are left out, so code A
        ' rows count here but not in the next two sums. A NULL ReasonForDeduction also drops out,
        ' because Left of NULL is NULL and NOT IN on NULL is not true.
        strSelQuery = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4" & " From `" & strTCSComputationTable & "`" & _
        " Where AssesseeNo = @AssesseeNo" & " And ReturnType='Original'" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" & " And Left(ReasonForDeduction,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTDS,0) > 0"
        CheckDatabaseConnection()
        MyComm = New MySql.Data.MySqlClient.MySqlCommand(strSelQuery, cnTPTDSMySql)
        MyComm.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyComm.Parameters.AddWithValue("@TDSSection", strSection)
        MyComm.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
        MyReader = MyComm.ExecuteReader
        If MyReader.Read Then dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(MyReader("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
        MyReader.Close()
        MyComm = Nothing

        ' Uses the same filter as the tax sum that follows, but with A excluded instead of B, so
        ' this amount and that tax come from the same rows.
        strSelQuery = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5" & " From `" & strTCSComputationTable & "`" & _
        " Where AssesseeNo = @AssesseeNo" & " And ReturnType='Original'" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" & " And Left(ReasonForDeduction,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTDS,0) > 0"
        CheckDatabaseConnection()
        MyComm = New MySql.Data.MySqlClient.MySqlCommand(strSelQuery, cnTPTDSMySql)
        MyComm.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyComm.Parameters.AddWithValue("@TDSSection", strSection)
        MyComm.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
        MyReader = MyComm.ExecuteReader
        If MyReader.Read Then dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(MyReader("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
        MyReader.Close()
        MyComm = Nothing

        strSelQuery = "Select IfNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOutOf6" & " From `" & strTCSComputationTable & "`" & _
        " Where AssesseeNo = @AssesseeNo" & " And ReturnType='Original'" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" & " And Left(ReasonForDeduction,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTDS,0) > 0"
        CheckDatabaseConnection()
        MyComm = New MySql.Data.MySqlClient.MySqlCommand(strSelQuery, cnTPTDSMySql)
        MyComm.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyComm.Parameters.AddWithValue("@TDSSection", strSection)
        MyComm.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
        MyReader = MyComm.ExecuteReader
        If MyReader.Read Then dblAmtOfTaxDeductedOutOf6 += Val(MyReader("AmtOfTaxDeductedOutOf6"))
        MyReader.Close()
        MyComm = Nothing

        ' Takes only taxed rows with code A, the counterpart of the A exclusion above; the tax on
        ' these same rows is summed next.
        strSelQuery = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7" & " From `" & strTCSComputationTable & "`" & _
        " Where AssesseeNo = @AssesseeNo" & " And ReturnType='Original'" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" & " And Left(ReasonForDeduction,1) = 'A' And IfNull(TotalTDS,0) > 0"
        CheckDatabaseConnection()
        MyComm = New MySql.Data.MySqlClient.MySqlCommand(strSelQuery, cnTPTDSMySql)
        MyComm.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyComm.Parameters.AddWithValue("@TDSSection", strSection)
        MyComm.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
        MyReader = MyComm.ExecuteReader
        If MyReader.Read Then dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(MyReader("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
        MyReader.Close()
        MyComm = Nothing

        strSelQuery = "Select IfNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOn8" & " From `" & strTCSComputationTable & "`" & _
        " Where AssesseeNo = @AssesseeNo" & " And ReturnType='Original'" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" & " And Left(ReasonForDeduction,1) = 'A' And IfNull(TotalTDS,0) > 0"
        CheckDatabaseConnection()
        MyComm = New MySql.Data.MySqlClient.MySqlCommand(strSelQuery, cnTPTDSMySql)
        MyComm.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyComm.Parameters.AddWithValue("@TDSSection", strSection)
        MyComm.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
        MyReader = MyComm.ExecuteReader
        If MyReader.Read Then dblAmtOfTaxDeductedOn8 += Val(MyReader("AmtOfTaxDeductedOn8"))
        MyReader.Close()
        MyComm = Nothing

        ' Ignores the reason code and counts tax on every taxed row whose TagedChallanID is 0, so
        ' rows of any code can appear here as well as in the sums above.
        strSelQuery = "Select IfNull(Sum(TotalTDS),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8" & " From `" & strTCSComputationTable & "`" & _
        " Where AssesseeNo = @AssesseeNo" & " And ReturnType='Original'" & " And IfNull(UpdationMode,'') Not IN ('Delete') And TagedChallanID = 0" & " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" & " And IfNull(TotalTDS,0) > 0"
        CheckDatabaseConnection()
        MyComm = New MySql.Data.MySqlClient.MySqlCommand(strSelQuery, cnTPTDSMySql)
        MyComm.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyComm.Parameters.AddWithValue("@TDSSection", strSection)
        MyComm.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
        MyReader = MyComm.ExecuteReader
        If MyReader.Read Then dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(MyReader("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
        MyReader.Close()
        MyComm = Nothing

' The normal path falls through here after the last query. After an error, Resume lands here once
' the message is shown, so the open reader is closed, the remaining queries are skipped, and
' totals already added stay in place.
Err_Handler:
        If MyReader IsNot Nothing Then
            MyComm = Nothing
            MyReader.Close()
        End If
        MyComm = Nothing
        Exit Sub
Err_Rtn:
        MsgBox("Error at frmTDSReportFor3CD : GetTCSComputationTotalAmtDetail " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handler
    End Sub
    ''' <summary>
    ''' Replaces the summary rows for the assessee and FY with one row per filed return, then
    ''' reloads the displayed columns into the report sheet.
    ''' </summary>
    Private Sub GenerateTDSReturnFileReport()
        On Error GoTo Err_Rtn
        Dim MyComm As New MySql.Data.MySqlClient.MySqlCommand
        Dim MyAdapter As New MySqlDataAdapter
        Dim MyDataTable As New DataTable
        Dim strSelQuery As String
        '--Delete Exist Computation Records in TDS_TDSReturnFileSummary_3CD table
        CheckDatabaseConnection()
        ' Deleting first makes the run repeatable. The delete is committed on its own, so if a
        ' later step fails the FY has no summary rows until the report is generated again.
        strSelQuery = "Delete From TDS_TDSReturnFileSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        CheckDatabaseConnection()
        MyComm = New MySql.Data.MySqlClient.MySqlCommand(strSelQuery, cnTPTDSMySql)
        MyComm.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyComm.Parameters.AddWithValue("@FY", lblFY.Text)
        MyComm.ExecuteNonQuery()
        MyComm = Nothing

        Dim MyAdapterReturnDetails As New MySqlDataAdapter
        Dim MyDataTableReturnDetails As New DataTable
        ' Only the five listed forms with status Regular or Original Return Filed qualify. Rows
        ' come back ordered by the stored text of TDSForm and Quarter, and that order is the
        ' insert order below.
        strSelQuery = "Select TDSForm,Quarter, ReturnDate From TDS_ReturnDetails Where AssesseeNo = @AssesseeNo And FY = @FY" & _
            " And TDSForm In ('Form 26Q','Form 24Q','Form 27Q','Form 27EQ','Form 24G') And ReturnStatus IN('Regular','Original Return Filed' )Order by TDSForm,Quarter"
        MyAdapterReturnDetails = New MySqlDataAdapter(strSelQuery, cnTPTDSMySql)
        MyAdapterReturnDetails.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyAdapterReturnDetails.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        MyAdapterReturnDetails.Fill(MyDataTableReturnDetails)

        ' This is loaded after the delete, so the table is normally empty; it supplies the column
        ' schema and is the source the command builder reads to make the INSERT.
        strSelQuery = "Select * From TDS_TDSReturnFileSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        Dim MyAdapterTDS_TDSReturnFileSummary As New MySqlDataAdapter(strSelQuery, cnTPTDSMySql)
        MyAdapterTDS_TDSReturnFileSummary.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyAdapterTDS_TDSReturnFileSummary.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        Dim MyDataTableTDS_TDSReturnFileSummary As New DataTable
        MyAdapterTDS_TDSReturnFileSummary.Fill(MyDataTableTDS_TDSReturnFileSummary)

        For intI = 0 To MyDataTableReturnDetails.Rows.Count - 1
            Dim MyDataTableRowReturnDetails As DataRow
            MyDataTableRowReturnDetails = MyDataTableReturnDetails.Rows(intI)

            Dim MyDataTableTDS_TDSReturnFileSummaryNewRow As DataRow
            MyDataTableTDS_TDSReturnFileSummaryNewRow = MyDataTableTDS_TDSReturnFileSummary.NewRow

            ' AssesseeNo is stored as a number through Val, while the queries pass the label text.
            ' TAN, deductor type and state come from frmAssesseeIndex, so that form must hold the
            ' same assessee.
            MyDataTableTDS_TDSReturnFileSummaryNewRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            MyDataTableTDS_TDSReturnFileSummaryNewRow("TAN") = frmAssesseeIndex.txtTAN.Text
            MyDataTableTDS_TDSReturnFileSummaryNewRow("FY") = lblFY.Text
            ' A value such as 'Form 27EQ' becomes '27EQ', the short code that the Select Case
            ' below matches.
            MyDataTableTDS_TDSReturnFileSummaryNewRow("TypeOfForm") = MyDataTableRowReturnDetails("TDSForm").ToString.Replace("Form", "").Trim

            Select Case MyDataTableTDS_TDSReturnFileSummaryNewRow("TypeOfForm")
                Case "24Q", "26Q", "27Q", "27EQ"
                    MyDataTableTDS_TDSReturnFileSummaryNewRow("DueDate") = GetReturnDueDate(lblFY.Text, MyDataTableRowReturnDetails("Quarter"), EncodeDeductorType(frmAssesseeIndex.cboDeductorType.Text), StateNameToCode(frmAssesseeIndex.cboState.Text), MyDataTableTDS_TDSReturnFileSummaryNewRow("TypeOfForm"))
                Case "24G"
                    ' For 24G, Mar gives 30/04 of the FY's last four characters. Other months give
                    ' the 15th of the next month, in the FY's last four characters for Dec, Jan or
                    ' Feb and in its first four characters otherwise.
                    If MyDataTableRowReturnDetails("Quarter") = "Mar" Then
                        MyDataTableTDS_TDSReturnFileSummaryNewRow("DueDate") = "30/04" & "/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    ElseIf MyDataTableRowReturnDetails("Quarter") = "Jan" Or MyDataTableRowReturnDetails("Quarter") = "Feb" Then
                        MyDataTableTDS_TDSReturnFileSummaryNewRow("DueDate") = "15/" & IIf(MyDataTableRowReturnDetails("Quarter") = "Jan", "02", "03") & "/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    Else
                        ' Mod 12 wraps December: Dec gives 12 Mod 12 + 1 = 1 and Apr gives 4 Mod
                        ' 12 + 1 = 5. ParseExact with MMM in the invariant culture accepts only
                        ' English three-letter month names such as Apr; any other value raises an
                        ' error that ends the run.
                        Dim intNextMonth As Integer = DateTime.ParseExact(MyDataTableRowReturnDetails("Quarter").ToString.Trim, "MMM", Globalization.CultureInfo.InvariantCulture).Month Mod 12 + 1
                        MyDataTableTDS_TDSReturnFileSummaryNewRow("DueDate") = "15/" & intNextMonth.ToString("00") & "/" & IIf(intNextMonth = 1, Microsoft.VisualBasic.Right(lblFY.Text, 4), Microsoft.VisualBasic.Left(lblFY.Text, 4))
                    End If
            End Select
            MyDataTableTDS_TDSReturnFileSummaryNewRow("DateOfFurnish") = MyDataTableRowReturnDetails("ReturnDate")
            ' Every row is marked as containing all information, with empty transaction details;
            ' nothing here checks the return's content.
            MyDataTableTDS_TDSReturnFileSummaryNewRow("WhetherContainAllInfo") = "Yes"
            MyDataTableTDS_TDSReturnFileSummaryNewRow("TransDetails") = ""
            MyDataTableTDS_TDSReturnFileSummary.Rows.Add(MyDataTableTDS_TDSReturnFileSummaryNewRow)
        Next

        ' The builder supplies the INSERT for the rows added above, and Update writes all of them
        ' in one call.
        Dim MyCommTableUpdate As New MySqlCommandBuilder(MyAdapterTDS_TDSReturnFileSummary)
        MyAdapterTDS_TDSReturnFileSummary.Update(MyDataTableTDS_TDSReturnFileSummary)

        ' Reads back only the columns shown in the report after the insert, so the sheet shows
        ' what was stored rather than the rows built in memory.
        strSelQuery = "Select TAN,TypeOfForm,DueDate,DateOfFurnish,WhetherContainAllInfo,TransDetails From TDS_TDSReturnFileSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        MyAdapterTDS_TDSReturnFileSummary = New MySqlDataAdapter(strSelQuery, cnTPTDSMySql)
        MyAdapterTDS_TDSReturnFileSummary.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MyAdapterTDS_TDSReturnFileSummary.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        MyDataTableTDS_TDSReturnFileSummary.Clear()
        MyDataTableTDS_TDSReturnFileSummary = New DataTable
        MyAdapterTDS_TDSReturnFileSummary.Fill(MyDataTableTDS_TDSReturnFileSummary)
        sprReturnFileReport_Sheet1.RowCount = 0
        sprReturnFileReport_Sheet1.DataSource = MyDataTableTDS_TDSReturnFileSummary
' Both success and Resume after an error end here.
Err_Handler:

        Exit Sub
Err_Rtn:
        MsgBox("Error at frmTDSReportFor3CD : GenerateTDSReturnFileReport " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handler
    End Sub
End Class
