' Rebuilds the per-assessee, per-year list of TDS/TCS sections and natures of payment in
' TDS_TDSTCSSummary_3CD, and adds salary-section amounts into running totals held on the form. The
' first method clears the summary rows for the assessee and FY and copies distinct sections from
' each computation table that exists. It then reads those rows back with DISTINCT, clears the rows
' again and reinserts them, putting fixed descriptions on sections 92A, 92B and 92C. The second
' method runs seven SUM queries against the salary computation table for one section and adds each
' result to a form-level Double. Every source query keeps only ReturnType 'Original' rows whose
' UpdationMode is not 'Delete'. Errors in either method show a message box and return instead of
' being thrown.
Imports MySql.Data.MySqlClient

Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Result is one summary row per distinct AssesseeNo, FY, SectionCode and NatureOfPayment,
    ''' built from whichever computation tables exist. Steps run as separate statements, so work
    ''' done before an error is kept.
    ''' </summary>
    Private Sub InsertDistinctSectionComputation()
        On Error GoTo Err_Handler
        Dim cmd As MySqlCommand = New MySqlCommand()
        Dim da As MySqlDataAdapter = New MySqlDataAdapter()
        Dim ds As DataTable = New DataTable()
        Dim mySQL, FieldName, strValue As String
        Dim FieldsValue As String

        DataGateway.CheckDatabaseConnection()
        ' Clears earlier results so that running the report again does not stack duplicate section
        ' rows on top of the old ones.
        mySQL = "Delete From TDS_TDSTCSSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        DataGateway.CheckDatabaseConnection()
        cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
        cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        cmd.Parameters.AddWithValue("@FY", lblFY.Text)
        cmd.ExecuteNonQuery()
        cmd = Nothing

        ' Each source table is optional; a table that does not exist is skipped. Salary rows get
        ' an empty NatureOfPayment, which the loop below replaces for 92A, 92B and 92C.
        If CheckTableExist(strSalaryComputationTable) = True Then
            ' FY is taken from the form label and not from the source table, which is filtered by
            ' AssesseeNo only. DISTINCT removes duplicates within this table alone.
            mySQL = "Insert INTO TDS_TDSTCSSummary_3CD  (AssesseeNo,FY,SectionCode,NatureOfPayment) Select Distinct AssesseeNo, @FY, TDSSection,''  From `" + strSalaryComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " Order By TDSSection"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If

        ' Non-salary, non-resident and TCS rows keep the NatureOfPayment stored in their own
        ' table.
        If CheckTableExist(strNonSalaryComputationTable) = True Then
            mySQL = "Insert INTO TDS_TDSTCSSummary_3CD  (AssesseeNo,FY,SectionCode,NatureOfPayment) Select Distinct AssesseeNo, @FY, TDSSection, NatureOfPayment  From `" + strNonSalaryComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " Order By TDSSection"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If

        If CheckTableExist(strNonResidentComputationTable) = True Then
            mySQL = "Insert INTO TDS_TDSTCSSummary_3CD  (AssesseeNo,FY,SectionCode,NatureOfPayment) Select Distinct AssesseeNo, @FY, TDSSection,NatureOfPayment  From `" + strNonResidentComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " Order By TDSSection"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If

        If CheckTableExist(strTCSComputationTable) = True Then
            mySQL = "Insert INTO TDS_TDSTCSSummary_3CD  (AssesseeNo,FY,SectionCode,NatureOfPayment) Select Distinct AssesseeNo, @FY, TDSSection,NatureOfPayment  From `" + strTCSComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " Order By TDSSection"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If
        ' A section that appears in two source tables with the same nature produces two staged
        ' rows. This DISTINCT read collapses them and drops blank section codes.
        Dim daTDS As MySqlDataAdapter
        Dim dtTDS As DataTable = New DataTable()
        mySQL = "Select Distinct AssesseeNo,FY,SectionCode,NatureOfPayment From TDS_TDSTCSSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY And IfNull(SectionCode,'') <> ''"
        daTDS = New MySqlDataAdapter(mySQL, cnTPTDSMySql)
        daTDS.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        daTDS.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        daTDS.Fill(dtTDS)
        ' The staging rows are deleted only after dtTDS holds them in memory, so the loop's
        ' inserts become the table's only content for this assessee and FY.
        mySQL = "Delete From TDS_TDSTCSSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
        cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        cmd.Parameters.AddWithValue("@FY", lblFY.Text)
        cmd.ExecuteNonQuery()
        cmd = Nothing
        DataGateway.CheckDatabaseConnection()
        For intRow As Integer = 0 To dtTDS.Rows.Count - 1
            Dim dr As DataRow = dtTDS.Rows(intRow)
            Dim Sec As String = dr.Item("SectionCode")
            Dim strNOP As String
            ' Example: a staged row for 92B with an empty nature is reinserted as "Payment of
            ' Employees other than Govt. Employees."; any other section keeps its stored nature
            ' unchanged.
            Select Case Sec
                Case "92A"
                    strNOP = "Payment to Govt. Employees other than Union Govt. Employees."
                Case "92B"
                    strNOP = "Payment of Employees other than Govt. Employees."
                Case "92C"
                    strNOP = "Payments made to Union Govt. employees."
                Case Else
                    strNOP = dr.Item("NatureOfPayment").ToString
            End Select

            mySQL = "Insert INTO TDS_TDSTCSSummary_3CD  (AssesseeNo,FY,SectionCode,NatureOfPayment) Values (@AssesseeNo, @FY, @SectionCode, @NatureOfPayment)"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", dr.Item("AssesseeNo").ToString)
            cmd.Parameters.AddWithValue("@FY", dr.Item("FY").ToString)
            cmd.Parameters.AddWithValue("@SectionCode", Sec)
            cmd.Parameters.AddWithValue("@NatureOfPayment", strNOP)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        Next

ExitHandler:

        Exit Sub

Err_Handler:
        ' The message reports the method name; execution then jumps to the exit label and leaves
        ' the sub.
        MsgBox("Error at frmTDSReportFor3CD : InsertDistinctSectionComputation " & vbCrLf & Err.Description, vbInformation)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Adds one section's salary figures to form-level totals and never resets them, so calls for
    ''' several sections accumulate. It does nothing if the section is not in lst24QSec or the
    ''' salary table is missing.
    ''' </summary>
    Private Sub GetSalaryComputationTotalAmtDetail(strSection As String)
        Dim drReader As MySqlDataReader
        On Error GoTo Err_Handler
        Dim cmd As MySqlCommand = New MySqlCommand()
        Dim da As MySqlDataAdapter = New MySqlDataAdapter()
        Dim ds As DataTable = New DataTable()
        Dim mySQL, FieldsValue, strValue As String

        ' The trimmed section is used only for this membership test; the value bound to
        ' @TDSSection below is strSection as passed.
        If lst24QSec.Contains(strSection.Trim) Then

            If CheckTableExist(strSalaryComputationTable) = True Then
                ' Gross amount paid for the section, whatever the reason code or tax. IfNull turns
                ' an empty sum into 0.
                mySQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From `" + strSalaryComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete')" + " And TDSSection = @TDSSection"
                DataGateway.CheckDatabaseConnection()
                cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                drReader = cmd.ExecuteReader
                If drReader.Read Then
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(drReader("TotalAmtPaymentOrReceipt"))
                End If
                drReader.Close()
                cmd = Nothing

                ' Keeps reason code 'A' but drops B, T, Y, S, Z and R, as well as rows with no
                ' tax. Because Left of a NULL reason is NULL and NOT IN on NULL is not true, rows
                ' with a NULL ReasonForDeduction are left out. An empty reason is kept.
                mySQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From `" + strSalaryComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete')" + " And TDSSection = @TDSSection" + " And Left(ReasonForDeduction,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                drReader = cmd.ExecuteReader
                If drReader.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(drReader("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                drReader.Close()
                cmd = Nothing


                ' Same filter as the query above but also drops 'A'. Example rows: A 1000 with tax
                ' 50, blank reason 2000 with tax 200, B 500 with tax 0. These give 3500 above,
                ' 3000 for the out-of-4 total, 2000 here and 1000 for the 'A' total.
                mySQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From `" + strSalaryComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection" + " And Left(ReasonForDeduction,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                drReader = cmd.ExecuteReader
                If drReader.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(drReader("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                drReader.Close()
                cmd = Nothing


                ' Tax counterpart of the previous query, with the same filter. In the example it
                ' yields 200.
                mySQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From `" + strSalaryComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete')" + " And TDSSection = @TDSSection" + " And Left(ReasonForDeduction,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                drReader = cmd.ExecuteReader
                If drReader.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(drReader("AmtOfTaxDeductedOutOf6"))
                End If
                drReader.Close()
                cmd = Nothing

                ' Only reason code 'A' rows that have tax. In the example the amount is 1000.
                mySQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From `" + strSalaryComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete')" + " And TDSSection = @TDSSection" + " And Left(ReasonForDeduction,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                drReader = cmd.ExecuteReader
                If drReader.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(drReader("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                drReader.Close()
                cmd = Nothing

                ' Tax on those same 'A' rows. In the example it yields 50.
                mySQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From `" + strSalaryComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete')" + " And TDSSection = @TDSSection" + " And Left(ReasonForDeduction,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                drReader = cmd.ExecuteReader
                If drReader.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(drReader("AmtOfTaxDeductedOn8"))
                End If
                drReader.Close()
                cmd = Nothing

                ' Tax on rows with TagedChallanID equal to 0, whatever the reason code. A NULL
                ' TagedChallanID does not equal 0, so such rows are not counted.
                mySQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From `" + strSalaryComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') And TagedChallanID = 0" + " And TDSSection = @TDSSection" + " And IfNull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmd = New MySqlCommand(mySQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                drReader = cmd.ExecuteReader
                If drReader.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(drReader("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                drReader.Close()
                cmd = Nothing
            End If
        End If
ExitHandler:
        ' On the normal path each reader is already closed. This branch matters when an error
        ' jumps here while a reader is open. drReader stays Nothing when no query ran.
        If drReader IsNot Nothing Then
            cmd = Nothing
            drReader.Close()
        End If
        cmd = Nothing
        Exit Sub
Err_Handler:
        MsgBox("Error at frmTDSReportFor3CD : GetSalaryComputationTotalAmtDetail " & vbCrLf & Err.Description, vbInformation)
        Resume ExitHandler
    End Sub

End Class
