' Adds up, for one TDS section of the assessee whose number is shown in lblAssesseeNo, the amounts
' and tax from original-return rows that are not marked Delete. It reads either a salary table or
' a non-salary table, whose names come from form fields. Each of the two methods runs seven
' single-row SUM queries in turn and adds each result onto a form-level Double total, so calling
' them for several sections builds running totals; nothing here resets those totals. The seven
' totals split rows by the first letter of ReasonForDeduction, by whether tax is above zero, and
' by TagedChallanID. Either method shows any error in a message box and stops, and totals already
' added before the error stay in place.
Imports System.Data.SqlClient

Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds to the seven totals only when the trimmed section is in lst24QSec and the salary table
    ''' exists; otherwise it returns and no total changes. Worked example for one section: rows
    ''' (reason 'A', paid 1000, tax 10), (reason 'C', paid 2000, tax 200) and (reason 'B', paid 500,
    ''' tax 0) add 3500 to the paid total, 3000 to column 4, 2000 to column 5, 200 to column 6, 1000
    ''' to column 7 and 10 to column 8.
    ''' </summary>
    Private Sub GetSalaryComputationTotalAmtDetail(ByVal strSection As String)
        Dim drSalaryComputationTableDetail As SqlDataReader
        ' Any error in the body jumps to Err_Hand, which shows the message and resumes at
        ' Exit_Hand, so the queries after the failing one are skipped while the additions made
        ' before it stand.
        On Error GoTo Err_Hand
        Dim cmdSalaryComputationTableDetail As New SqlCommand
        Dim dtAdp As New SqlDataAdapter
        Dim dtTable As New DataTable
        If lst24QSec.Contains(strSection.Trim) Then
            If CheckTableExist(strSalaryComputationTable) = True Then

                Dim strSQl As String
                ' The table name is joined into the text inside square brackets because a table
                ' name cannot be passed as a SQL parameter; only AssesseeNo and TDSSection are
                ' bound. ISNULL around the SUM makes the query return one row holding 0 when no
                ' row matches, so Read succeeds and zero is added rather than the step being
                ' skipped. UpdationMode is wrapped in ISNULL so that rows with a NULL mode are
                ' kept and are not dropped by the NOT IN test.
                strSQl = "Select Isnull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From [" & "" & strSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete')" &
                        " And TDSSection = @TDSSection"

                DataGateway.CheckDatabaseConnection()
                cmdSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                drSalaryComputationTableDetail = cmdSalaryComputationTableDetail.ExecuteReader
                If drSalaryComputationTableDetail.Read Then
                    ' Val turns the summed value into a Double; because the query never yields
                    ' NULL, a section with no matching rows adds exactly 0.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(drSalaryComputationTableDetail!TotalAmtPaymentOrReceipt)
                End If

                ' The reader is closed before the next command runs on the same connection,
                ' cnTPTDS, because a SqlConnection without multiple active result sets allows only
                ' one open reader at a time.
                drSalaryComputationTableDetail.Close()
                cmdSalaryComputationTableDetail = Nothing

                ' Column 4 keeps rows whose reason letter is outside B, T, Y, S, Z and R and whose
                ' tax is above zero. A row with a NULL ReasonForDeduction gives NULL from Left,
                ' and NOT IN on NULL is not true, so such a row is left out here and from columns
                ' 5 through 8 while it still counts in the paid total.
                strSQl = "Select Isnull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From [" & "" & strSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete')" &
                        " And TDSSection = @TDSSection" &
                        " And Left(ReasonForDeduction,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                drSalaryComputationTableDetail = cmdSalaryComputationTableDetail.ExecuteReader
                If drSalaryComputationTableDetail.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(drSalaryComputationTableDetail!TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4)
                End If

                drSalaryComputationTableDetail.Close()
                cmdSalaryComputationTableDetail = Nothing

                ' Columns 5 and 6 use the column 4 exclusions plus 'A', so rows with reason 'A'
                ' are counted only in columns 7 and 8. For the same rows, column 4 therefore
                ' equals column 5 plus column 7; in the example, 3000 = 2000 + 1000.
                strSQl = "Select Isnull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From [" & "" & strSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                        " And TDSSection = @TDSSection" &
                        " And Left(ReasonForDeduction,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                drSalaryComputationTableDetail = cmdSalaryComputationTableDetail.ExecuteReader
                If drSalaryComputationTableDetail.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(drSalaryComputationTableDetail!TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5)
                End If

                drSalaryComputationTableDetail.Close()
                cmdSalaryComputationTableDetail = Nothing

                ' Uses the same filter as column 5 but sums TotalTaxDeducted instead of
                ' AmountPaid, so column 6 is the tax on exactly the column 5 rows; in the example,
                ' that is the 200 on the 'C' row.
                strSQl = "Select Isnull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From [" & "" & strSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete')" &
                        " And TDSSection = @TDSSection" &
                        " And Left(ReasonForDeduction,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                drSalaryComputationTableDetail = cmdSalaryComputationTableDetail.ExecuteReader
                If drSalaryComputationTableDetail.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(drSalaryComputationTableDetail!AmtOfTaxDeductedOutOf6)
                End If

                drSalaryComputationTableDetail.Close()
                cmdSalaryComputationTableDetail = Nothing

                ' Column 7 takes only rows with reason 'A' and tax above zero; in the example,
                ' that is only the 1000 row.
                strSQl = "Select Isnull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From [" & "" & strSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete')" &
                        " And TDSSection = @TDSSection" &
                        " And Left(ReasonForDeduction,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                drSalaryComputationTableDetail = cmdSalaryComputationTableDetail.ExecuteReader
                If drSalaryComputationTableDetail.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(drSalaryComputationTableDetail!TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7)
                End If

                drSalaryComputationTableDetail.Close()
                cmdSalaryComputationTableDetail = Nothing

                ' Column 8 sums the tax on exactly the column 7 rows, which is 10 in the example.
                strSQl = "Select Isnull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From [" & "" & strSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete')" &
                        " And TDSSection = @TDSSection" &
                        " And Left(ReasonForDeduction,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                drSalaryComputationTableDetail = cmdSalaryComputationTableDetail.ExecuteReader
                If drSalaryComputationTableDetail.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(drSalaryComputationTableDetail!AmtOfTaxDeductedOn8)
                End If

                drSalaryComputationTableDetail.Close()
                cmdSalaryComputationTableDetail = Nothing

                ' Ignores the reason letter and sums the tax on any row with tax above zero whose
                ' TagedChallanID is 0. A NULL TagedChallanID fails the "= 0" test, so such rows
                ' are left out. In the example, if the 'A' row is untagged and the 'C' row carries
                ' a challan ID, 10 is added.
                strSQl = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From [" & "" & strSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete') And TagedChallanID = 0" &
                        " And TDSSection = @TDSSection" &
                        " And Isnull(TotalTaxDeducted,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                drSalaryComputationTableDetail = cmdSalaryComputationTableDetail.ExecuteReader
                If drSalaryComputationTableDetail.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(drSalaryComputationTableDetail!AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8)
                End If

                drSalaryComputationTableDetail.Close()
                cmdSalaryComputationTableDetail = Nothing

            End If
        End If
' Reached after the normal path and, through Resume, after an error. The reader variable is still
' Nothing when the section check or the table check fails, or when an error comes before the first
' ExecuteReader, so the guard avoids calling Close on Nothing. On the normal path the reader is
' already closed, and calling Close again on a SqlDataReader does nothing.
Exit_Hand:
        If drSalaryComputationTableDetail IsNot Nothing Then
            cmdSalaryComputationTableDetail = Nothing
            drSalaryComputationTableDetail.Close()
        End If
        cmdSalaryComputationTableDetail = Nothing
' Keeps the normal path from falling through into the error handler.
Exit Sub
Err_Hand:
        ' The text names the form and the method so the user can tell which set of totals failed;
        ' Err.Description carries the underlying cause.
        MsgBox("Error at frmTDSReportFor3CD : GetSalaryComputationTotalAmtDetail " & vbNewLine & Err.Description, Microsoft.VisualBasic.MsgBoxStyle.Information)
        Resume Exit_Hand
    End Sub

    ''' <summary>
    ''' Builds the same seven totals as the salary method, but from the non-salary table, narrowed
    ''' further by NatureOfPayment, and with tax read from TotalTDS instead of TotalTaxDeducted. The
    ''' section passes if its trimmed value, or that value with "1" in front, is in lst26QSec. The
    ''' queries still bind strSection unchanged, so stored rows must hold the section in the same
    ''' form in which it was passed.
    ''' </summary>
    Private Sub GetNonSalaryComputationTotalAmtDetail(ByVal strSection As String, ByVal strNatureOfPayment As String)
        Dim drNonSalaryComputationTableDetail As SqlDataReader
        On Error GoTo Err_Hand
        Dim cmdNonSalaryComputationTableDetail As New SqlCommand
        Dim dtAdp As New SqlDataAdapter
        Dim dtTable As New DataTable
        ' The same trimmed-lookup rule as the salary method applies here, against lst26QSec.
        ' 001's Form 140 saves a section as its return code ("94C" for 194C).
        If lst26QSec.Contains(strSection.Trim) Or lst26QSec.Contains("1" & strSection.Trim) Then
            If CheckTableExist(strNonSalaryComputationTable) = True Then

                Dim strSQl As String
                ' As in the salary method, only the table name is joined into the text, and ISNULL
                ' around the SUM guarantees one row, so a nature of payment with no rows adds 0.
                strSQl = "Select IsNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From [" & "" & strNonSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                        " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment"

                DataGateway.CheckDatabaseConnection()
                cmdNonSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                ' A Nothing nature of payment is bound as an empty string, so only rows whose
                ' NatureOfPayment is exactly '' match. Rows with NULL there never satisfy the
                ' equality and are left out of all seven totals.
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drNonSalaryComputationTableDetail = cmdNonSalaryComputationTableDetail.ExecuteReader
                If drNonSalaryComputationTableDetail.Read Then
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(drNonSalaryComputationTableDetail!TotalAmtPaymentOrReceipt)
                End If

                ' Closed before the next command because cnTPTDS can hold only one open reader at
                ' a time.
                drNonSalaryComputationTableDetail.Close()
                cmdNonSalaryComputationTableDetail = Nothing

                ' Column 4 here tests TotalTDS above zero, the tax column of the non-salary table.
                ' A row with tax of zero or NULL counts only in the paid total.
                strSQl = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From [" & "" & strNonSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                        " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" &
                        " And Left(ReasonForDeduction,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdNonSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drNonSalaryComputationTableDetail = cmdNonSalaryComputationTableDetail.ExecuteReader
                If drNonSalaryComputationTableDetail.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(drNonSalaryComputationTableDetail!TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4)
                End If

                drNonSalaryComputationTableDetail.Close()
                cmdNonSalaryComputationTableDetail = Nothing

                ' This exclusion list is not the same as the one in the column 4 query above. Edit
                ' each list on its own and check the others.
                strSQl = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From [" & "" & strNonSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                        " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" &
                        " And Left(ReasonForDeduction,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdNonSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drNonSalaryComputationTableDetail = cmdNonSalaryComputationTableDetail.ExecuteReader
                If drNonSalaryComputationTableDetail.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(drNonSalaryComputationTableDetail!TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5)
                End If

                drNonSalaryComputationTableDetail.Close()
                cmdNonSalaryComputationTableDetail = Nothing

                ' Uses the same filter as column 5 but sums TotalTDS, so column 6 is the tax on
                ' exactly the column 5 rows.
                strSQl = "Select IsNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOutOf6 From [" & "" & strNonSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                        " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" &
                        " And Left(ReasonForDeduction,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdNonSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drNonSalaryComputationTableDetail = cmdNonSalaryComputationTableDetail.ExecuteReader
                If drNonSalaryComputationTableDetail.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(drNonSalaryComputationTableDetail!AmtOfTaxDeductedOutOf6)
                End If

                drNonSalaryComputationTableDetail.Close()
                cmdNonSalaryComputationTableDetail = Nothing

                ' Column 7 takes only rows with reason 'A' and TotalTDS above zero.
                strSQl = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From [" & "" & strNonSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                        " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" &
                        " And Left(ReasonForDeduction,1) = 'A' And Isnull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdNonSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drNonSalaryComputationTableDetail = cmdNonSalaryComputationTableDetail.ExecuteReader
                If drNonSalaryComputationTableDetail.Read Then
                    ' The value is turned into a string before Val, which parses it back into a
                    ' Double; the query always returns a number, so this adds 0 when nothing
                    ' matches.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(drNonSalaryComputationTableDetail!TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7.ToString)
                End If

                drNonSalaryComputationTableDetail.Close()
                cmdNonSalaryComputationTableDetail = Nothing

                ' Column 8 sums the TotalTDS of exactly the column 7 rows.
                strSQl = "Select IsNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOn8 From [" & "" & strNonSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                        " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" &
                        " And Left(ReasonForDeduction,1) = 'A' And Isnull(TotalTDS,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdNonSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drNonSalaryComputationTableDetail = cmdNonSalaryComputationTableDetail.ExecuteReader
                If drNonSalaryComputationTableDetail.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(drNonSalaryComputationTableDetail!AmtOfTaxDeductedOn8)
                End If

                drNonSalaryComputationTableDetail.Close()
                cmdNonSalaryComputationTableDetail = Nothing

                ' Ignores the reason letter and counts the tax on any row with TotalTDS above zero
                ' and TagedChallanID equal to 0. Rows with a NULL TagedChallanID are not counted.
                strSQl = "Select IsNull(Sum(TotalTDS),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From [" & "" & strNonSalaryComputationTable & "" & "]" &
                        " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                        " And Isnull(UpdationMode,'') Not IN ('Delete') And TagedChallanID = 0" &
                        " And TDSSection = @TDSSection And NatureOfPayment = @NatureOfPayment" &
                        " And Isnull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdNonSalaryComputationTableDetail = New SqlCommand(strSQl, cnTPTDS)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@TDSSection", strSection)
                cmdNonSalaryComputationTableDetail.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, ""))
                drNonSalaryComputationTableDetail = cmdNonSalaryComputationTableDetail.ExecuteReader
                If drNonSalaryComputationTableDetail.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(drNonSalaryComputationTableDetail!AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8)
                End If

                drNonSalaryComputationTableDetail.Close()
                cmdNonSalaryComputationTableDetail = Nothing
            End If
        End If
' Shared by the normal path and the error path. The guard skips Close when no reader was ever
' opened, and a second Close on an already closed reader does nothing.
Exit_Hand:
        If drNonSalaryComputationTableDetail IsNot Nothing Then
            cmdNonSalaryComputationTableDetail = Nothing
            drNonSalaryComputationTableDetail.Close()
        End If
        cmdNonSalaryComputationTableDetail = Nothing
' Keeps the normal path from falling into Err_Hand.
Exit Sub
Err_Hand:
        ' Shows the error and then resumes at Exit_Hand, so the reader is closed and totals
        ' already added before the error stay in the form fields.
        MsgBox("Error at frmTDSReportFor3CD : GetNonSalaryComputationTotalAmtDetail " & vbNewLine & Err.Description, Microsoft.VisualBasic.MsgBoxStyle.Information)
        Resume Exit_Hand
    End Sub

End Class
