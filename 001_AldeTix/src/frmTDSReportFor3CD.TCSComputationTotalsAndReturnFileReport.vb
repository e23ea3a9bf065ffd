' Builds two parts of a TDS report for one assessee and financial year, using the form's shared
' connection cnTPTDS and the assessee number and FY shown in the form's labels. One routine runs
' seven aggregate queries against the TCS computation table for a single section and nature of
' payment. It adds each result into a form-level running total; it never resets those totals, so a
' caller looping over sections must zero them first. The other routine deletes and rebuilds the
' return-file summary rows from the filed return details, saves them, then binds the saved rows to
' the spread sheet. Both trap errors with On Error, show a message box and exit instead of
' raising.
Imports System.Data.SqlClient
Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every query here shares one base filter: Original returns only, rows not marked Delete, and
    ''' the given section and nature of payment. A Nothing nature of payment is sent as an empty
    ''' string, so it matches only rows whose NatureOfPayment is empty, not rows where it is NULL.
    ''' </summary>
    Private Sub GetTCSComputationTotalAmtDetail(ByVal strSection As String, ByVal strNatureOfPayment As String)
        Dim cmdAmount As New SqlCommand
        Dim drAmount As SqlDataReader
        Dim daAmount As New SqlDataAdapter
        Dim dtAmount As New DataTable
        Dim strSQL As String
        On Error GoTo Err_Renamed
        ' The totals change only for sections whose last character after trimming is in
        ' lst27EQSec; for any other section the routine adds nothing. A Nothing section fails on
        ' Trim and goes to the error handler.
        If lst27EQSec.Contains(Strings.Right(strSection.Trim, 1)) Then
            ' The table name is joined into the SQL inside brackets because a SQL parameter cannot
            ' name a table; only the values are parameterised.
            If CheckTableExist(strTCSComputationTable) = True Then
                strSQL = "Select IsNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From [" + strTCSComputationTable + "]" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And Isnull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment"
                Call CheckDatabaseConnection()
                cmdAmount = New SqlCommand(strSQL, cnTPTDS)
                cmdAmount.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdAmount.Parameters.AddWithValue("@TDSSection", strSection)
                cmdAmount.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drAmount = cmdAmount.ExecuteReader
                ' Sum wrapped in IsNull always returns exactly one row, so Read succeeds even when
                ' nothing matches and the total simply gains 0.
                If drAmount.Read = True Then
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(drAmount.Item("TotalAmtPaymentOrReceipt"))
                End If
                drAmount.Close()
                cmdAmount = Nothing
                'TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4
                strSQL = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From [" + strTCSComputationTable + "]" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And Isnull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" + " And Left(ReasonForDeduction,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTDS,0) > 0"
                Call CheckDatabaseConnection()
                cmdAmount = New SqlCommand(strSQL, cnTPTDS)
                cmdAmount.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdAmount.Parameters.AddWithValue("@TDSSection", strSection)
                cmdAmount.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drAmount = cmdAmount.ExecuteReader
                If drAmount.Read = True Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(drAmount.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                drAmount.Close()
                cmdAmount = Nothing
                'TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5
                strSQL = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From [" + strTCSComputationTable + "]" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And Isnull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" + " And Left(ReasonForDeduction,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTDS,0) > 0"
                Call CheckDatabaseConnection()
                cmdAmount = New SqlCommand(strSQL, cnTPTDS)
                cmdAmount.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdAmount.Parameters.AddWithValue("@TDSSection", strSection)
                cmdAmount.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drAmount = cmdAmount.ExecuteReader
                If drAmount.Read = True Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(drAmount.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                drAmount.Close()
                cmdAmount = Nothing
                'dblAmtOfTaxDeductedOutOf6
                strSQL = "Select IsNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOutOf6 From [" + strTCSComputationTable + "]" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And Isnull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" + " And Left(ReasonForDeduction,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTDS,0) > 0"
                Call CheckDatabaseConnection()
                cmdAmount = New SqlCommand(strSQL, cnTPTDS)
                cmdAmount.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdAmount.Parameters.AddWithValue("@TDSSection", strSection)
                cmdAmount.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drAmount = cmdAmount.ExecuteReader
                If drAmount.Read = True Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(drAmount.Item("AmtOfTaxDeductedOutOf6"))
                End If
                drAmount.Close()
                cmdAmount = Nothing
                'TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7
                strSQL = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From [" + strTCSComputationTable + "]" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And Isnull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" + " And Left(ReasonForDeduction,1) = 'A' And Isnull(TotalTDS,0) > 0"
                Call CheckDatabaseConnection()
                cmdAmount = New SqlCommand(strSQL, cnTPTDS)
                cmdAmount.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdAmount.Parameters.AddWithValue("@TDSSection", strSection)
                cmdAmount.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drAmount = cmdAmount.ExecuteReader
                If drAmount.Read = True Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(drAmount.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                drAmount.Close()
                cmdAmount = Nothing
                'dblAmtOfTaxDeductedOn8
                strSQL = "Select IsNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOn8 From [" + strTCSComputationTable + "]" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And Isnull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" + " And Left(ReasonForDeduction,1) = 'A' And Isnull(TotalTDS,0) > 0"
                Call CheckDatabaseConnection()
                cmdAmount = New SqlCommand(strSQL, cnTPTDS)
                cmdAmount.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdAmount.Parameters.AddWithValue("@TDSSection", strSection)
                cmdAmount.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drAmount = cmdAmount.ExecuteReader
                If drAmount.Read = True Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(drAmount.Item("AmtOfTaxDeductedOn8"))
                End If
                drAmount.Close()
                cmdAmount = Nothing
                'dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8
                strSQL = "Select IsNull(Sum(TotalTDS),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From [" + strTCSComputationTable + "]" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And Isnull(UpdationMode,'') Not IN ('Delete') And TagedChallanID = 0" + " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" + " And Isnull(TotalTDS,0) > 0"
                Call CheckDatabaseConnection()
                cmdAmount = New SqlCommand(strSQL, cnTPTDS)
                cmdAmount.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdAmount.Parameters.AddWithValue("@TDSSection", strSection)
                cmdAmount.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drAmount = cmdAmount.ExecuteReader
                If drAmount.Read = True Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(drAmount.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                drAmount.Close()
                cmdAmount = Nothing
            End If
        End If
' Both normal completion and the error handler's Resume arrive here, so reader and command cleanup
' runs either way.
Exit_Renamed:
        If Not drAmount Is Nothing Then
            cmdAmount = Nothing
            drAmount.Close()
        End If
        cmdAmount = Nothing
        Exit Sub
' Queries that finished before an error have already added to their totals, so after an error the
' totals can be partly updated.
Err_Renamed:
        MsgBox("Error at frmTDSReportFor3CD : GetTCSComputationTotalAmtDetail " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed
    End Sub

    ''' <summary>
    ''' One summary row is written per filed return. The old rows for this assessee and FY are
    ''' deleted first, so running the report again replaces the summary rather than duplicating it.
    ''' </summary>
    Private Sub GenerateTDSReturnFileReport()
        Dim cmdFile As New SqlCommand
        Dim strSQL As String
        Dim drFile As SqlDataReader
        Dim dtFile As New DataTable
        Dim daFile As SqlDataAdapter
        Dim cmbFile As SqlCommandBuilder
        Dim k As Integer
        Dim daFileRT As New SqlDataAdapter
        Dim dtFileRT As New DataTable
        Dim drFileRT As DataRow
        On Error GoTo Err_Renamed
        Call CheckDatabaseConnection()
        ' The delete is committed straight away and no transaction covers the later steps, so a
        ' failure after this point leaves the summary for this assessee and FY empty.
        strSQL = "Delete From [TDS_TDSReturnFileSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        Call CheckDatabaseConnection()
        cmdFile = New SqlCommand(strSQL, cnTPTDS)
        cmdFile.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        cmdFile.Parameters.AddWithValue("@FY", lblFY.Text)
        cmdFile.ExecuteNonQuery()
        cmdFile = Nothing

        Dim drReturnDetail As DataRow
        Dim daReturnDetail As New SqlDataAdapter
        Dim dtReturnDetail As New DataTable

        ' Only the five listed forms with a Regular or Original Return Filed status are taken.
        ' They are ordered by form and then by quarter text, so the quarter order is alphabetical.
        strSQL = "Select TDSForm,Quarter, ReturnDate From [TDS_ReturnDetails] Where AssesseeNo = @AssesseeNo And FY = @FY And TDSForm In ('Form 26Q','Form 24Q','Form 27Q','Form 27EQ','Form 24G') And ReturnStatus IN('Regular','Original Return Filed') Order by TDSForm,Quarter"
        daReturnDetail = New SqlDataAdapter(strSQL, cnTPTDS)
        daReturnDetail.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        daReturnDetail.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        daReturnDetail.Fill(dtReturnDetail)

        ' After the delete this normally loads no rows. It supplies the table schema for NewRow
        ' and gives the command builder a select statement from which to derive its INSERT.
        strSQL = "Select * From [TDS_TDSReturnFileSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        daFileRT = New SqlDataAdapter(strSQL, cnTPTDS)
        daFileRT.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        daFileRT.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        daFileRT.Fill(dtFileRT)
        For k = 0 To dtReturnDetail.Rows.Count - 1
            drReturnDetail = dtReturnDetail.Rows(k)

            drFileRT = dtFileRT.NewRow
            ' AssesseeNo is stored as the numeric Val of the label text, while the filters pass
            ' the label text itself. TAN, deductor type and state are read from frmAssesseeIndex's
            ' controls.
            drFileRT.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            drFileRT.Item("TAN") = frmAssesseeIndex.txtTAN.Text
            drFileRT.Item("FY") = lblFY.Text
            ' For example, "Form 27EQ" becomes "27EQ"; each of the five forms the query allows
            ' then matches one of the two cases below.
            drFileRT.Item("TypeOfForm") = drReturnDetail.Item("TDSForm").ToString.Replace("Form", "").Trim
            Select Case drFileRT.Item("TypeOfForm")
                Case "24Q", "26Q", "27Q", "27EQ"
                    drFileRT.Item("DueDate") = GetReturnDueDate(lblFY.Text, drReturnDetail.Item("Quarter"), EncodeDeductorType(frmAssesseeIndex.cboDeductorType.Text), StateNameToCode(frmAssesseeIndex.cboState.Text), drFileRT.Item("TypeOfForm"))
                Case "24G"
                    ' For 24G, the Mar quarter is due on 30 April of the year in the last four
                    ' characters of the FY text. Jan and Feb are due on 15th of the next month of
                    ' that same year. Any other month (Apr to Dec) is due on 15th of the next month
                    ' of the year in the first four characters. All are built as dd/MM/yyyy strings.
                    If drReturnDetail.Item("Quarter") = "Mar" Then
                        drFileRT.Item("DueDate") = "30/04/" & Strings.Right(lblFY.Text, 4)
                    ElseIf drReturnDetail.Item("Quarter") = "Jan" Or drReturnDetail.Item("Quarter") = "Feb" Then
                        drFileRT.Item("DueDate") = "15/" & If(drReturnDetail.Item("Quarter") = "Jan", "02", "03") & "/" & Strings.Right(lblFY.Text, 4)
                    Else
                        ' DateSerial rolls month 13 into the next year, so a Dec entry gives 15/01
                        ' of the first year plus one. ParseExact accepts only a three-letter
                        ' English month abbreviation; any other quarter text throws and goes to
                        ' the error handler.
                        drFileRT.Item("DueDate") = DateSerial(CInt(Val(Strings.Left(lblFY.Text, 4))), DateTime.ParseExact(drReturnDetail.Item("Quarter").ToString.Trim, "MMM", System.Globalization.CultureInfo.InvariantCulture).Month + 1, 15).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    End If
            End Select
            ' The furnish date is copied from the return's ReturnDate. Every row is marked as
            ' containing all information and is given empty transaction details.
            drFileRT.Item("DateOfFurnish") = drReturnDetail.Item("ReturnDate")
            drFileRT.Item("WhetherContainAllInfo") = "Yes"
            drFileRT.Item("TransDetails") = ""
            dtFileRT.Rows.Add(drFileRT)
        Next
        ' The command builder generates the INSERT from daFileRT's Select *, and Update sends the
        ' rows added in the loop.
        cmbFile = New SqlCommandBuilder(daFileRT)
        cmbFile.DataAdapter.Update(dtFileRT)

        ' The table is re-read with only the display columns, and this fresh table is bound to the
        ' sheet in place of the rows built above.
        strSQL = "Select TAN,TypeOfForm,DueDate,DateOfFurnish,WhetherContainAllInfo,TransDetails From [TDS_TDSReturnFileSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        daFile = New SqlDataAdapter(strSQL, cnTPTDS)
        daFile.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        daFile.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        dtFile.Clear()
        dtFile = New DataTable
        daFile.Fill(dtFile)
        sprReturnFileReport_Sheet1.RowCount = 0
        sprReturnFileReport_Sheet1.DataSource = dtFile

Exit_Renamed:
        Exit Sub
' Errors are reported in a message box and the routine exits. The delete at the top stays in
' effect even when a later step fails.
Err_Renamed:
        MsgBox("Error at frmTDSReportFor3CD : GenerateTDSReturnFileReport " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed
    End Sub
End Class
