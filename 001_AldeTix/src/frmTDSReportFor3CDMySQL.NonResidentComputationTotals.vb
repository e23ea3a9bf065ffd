' Adds non-resident deduction totals for one TDS section and nature of payment into running totals
' kept on the form for the 3CD TDS report. GetNonResidentComputationTotalAmtDetail runs seven
' aggregate queries against the table named by strNonResidentComputationTable. Each query is
' limited to the assessee in lblAssesseeNo, to original-return rows not marked 'Delete', and to
' the given section and nature of payment. Each result is added with += to its own dbl field, so
' the caller must reset those fields before a run and can call the method once per section and
' nature pair to build grand totals. Failures are shown in a message box and then raised again.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.Common
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports System.IO.Compression
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf


Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    Private Sub GetNonResidentComputationTotalAmtDetail(ByVal strSection As String, ByVal strNatureOfPayment As String)
        Dim rsTmp As MySqlDataReader
        On Error GoTo PROC_ERR
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable

        If lst27QSec.Contains(strSection.Trim) Then
            If CheckTableExist(strNonResidentComputationTable) Then

                ' Column 4 total covers all live amounts paid, whatever the deduction reason.
                ' IfNull around Sum turns an empty match into 0 rather than NULL, and an aggregate
                ' without GROUP BY yields exactly one row, so Read succeeds even when no rows
                ' match.
                Dim strSQL As String = "Select IfNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From `" + strNonResidentComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection" + " And NatureOfPayment=@NatureOfPayment" + ""
                CheckDatabaseConnection()
                cmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                cmd.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
                rsTmp = cmd.ExecuteReader()
                If rsTmp.Read Then
                    ' Val converts the reader value to a Double through its string form. Adding
                    ' rather than assigning lets totals accumulate across calls for several
                    ' section and nature pairs.
                    dblTotalAmtPaymentOrReceipt += Val(rsTmp("TotalAmtPaymentOrReceipt"))
                End If
                ' The reader must be closed before the next ExecuteReader, because a
                ' MySqlConnection allows only one open reader at a time.
                rsTmp.Close()
                cmd = Nothing

                ' Column 5 amounts come from rows with positive TDS whose reason code does not
                ' start with B, T, Y, S, Z or R. A row with a NULL ReasonForDeduction gets NULL
                ' from Left, so neither NOT IN nor = 'A' is true, and the row is left out of every
                ' reason-filtered total.
                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From `" + strNonResidentComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection" + " And NatureOfPayment=@NatureOfPayment" + "" + " And Left(ReasonForDeduction,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTDS,0) > 0"
                CheckDatabaseConnection()
                cmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                cmd.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
                rsTmp = cmd.ExecuteReader()
                If rsTmp.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(rsTmp("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                rsTmp.Close()
                cmd = Nothing

                ' This filter swaps B for A in the exclusion list, so 'A' rows count toward column
                ' 5 but not here, and 'B' rows count here but not in column 5. For example, rows
                ' (A, paid 1000, TDS 100) and (B, paid 2000, TDS 200) give column 4 = 3000, column
                ' 5 = 1000 and column 6 = 2000.
                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From `" + strNonResidentComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection" + " And NatureOfPayment=@NatureOfPayment" + "" + " And Left(ReasonForDeduction,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTDS,0) > 0"
                CheckDatabaseConnection()
                cmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                cmd.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
                rsTmp = cmd.ExecuteReader()
                If rsTmp.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(rsTmp("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                rsTmp.Close()
                cmd = Nothing

                ' Sums TotalTDS over the same rows as the column 6 query; in the example above
                ' this adds 200.
                strSQL = "Select IfNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOutOf6 From `" + strNonResidentComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection" + " And NatureOfPayment=@NatureOfPayment" + "" + " And Left(ReasonForDeduction,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTDS,0) > 0"
                CheckDatabaseConnection()
                cmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                cmd.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
                rsTmp = cmd.ExecuteReader()
                If rsTmp.Read Then
                    dblAmtOfTaxDeductedOutOf6 += Val(rsTmp("AmtOfTaxDeductedOutOf6"))
                End If
                rsTmp.Close()
                cmd = Nothing

                ' Columns 8 and 9 take only reason 'A' rows with positive TDS; in the example
                ' above they add 1000 and 100.
                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From `" + strNonResidentComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection" + " And NatureOfPayment=@NatureOfPayment" + "" + " And Left(ReasonForDeduction,1) = 'A' And IfNull(TotalTDS,0) > 0"
                CheckDatabaseConnection()
                cmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                cmd.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
                rsTmp = cmd.ExecuteReader()
                If rsTmp.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(rsTmp("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                rsTmp.Close()
                cmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOn8 From `" + strNonResidentComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') " + " And TDSSection = @TDSSection" + " And NatureOfPayment=@NatureOfPayment" + "" + " And Left(ReasonForDeduction,1) = 'A' And IfNull(TotalTDS,0) > 0"
                CheckDatabaseConnection()
                cmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                cmd.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
                rsTmp = cmd.ExecuteReader()
                If rsTmp.Read Then
                    dblAmtOfTaxDeductedOn8 += Val(rsTmp("AmtOfTaxDeductedOn8"))
                End If
                rsTmp.Close()
                cmd = Nothing

                ' Has no reason filter and keeps only rows with TagedChallanID = 0. It therefore
                ' covers the untagged rows behind both the column 7 and column 9 totals, plus
                ' untagged positive-TDS rows with T, Y, S, Z, R or NULL reasons.
                strSQL = "Select IfNull(Sum(TotalTDS),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From `" + strNonResidentComputationTable + "`" + " Where AssesseeNo = @AssesseeNo" + " And ReturnType='Original'" + " And IfNull(UpdationMode,'') Not IN ('Delete') And TagedChallanID = 0" + " And TDSSection = @TDSSection" + " And NatureOfPayment=@NatureOfPayment" + "" + " And IfNull(TotalTDS,0) > 0"
                CheckDatabaseConnection()
                cmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", strSection)
                cmd.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
                rsTmp = cmd.ExecuteReader()
                If rsTmp.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(rsTmp("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                rsTmp.Close()
                cmd = Nothing
            End If
        End If

PROC_EXIT:
        ' rsTmp stays Nothing when the section or table check fails, so this guard skips the close
        ' in that case.
        If rsTmp IsNot Nothing Then
            cmd = Nothing
            rsTmp.Close()
        End If
        cmd = Nothing
        Exit Sub
PROC_ERR:
        ' The error is shown to the user and then raised again, so the caller can tell that the
        ' totals are incomplete.
        Dim errNumber As Integer = Err.Number
        ' Number and description are saved first, so the values raised later are the original
        ' ones, not anything changed by the message box or the reader close.
        Dim errDescription As String = Err.Description
        MsgBox("Error at frmTDSReportFor3CD : GetNonResidentComputationTotalAmtDetail " & vbCrLf & errDescription, vbOKOnly + vbInformation)
        If rsTmp IsNot Nothing Then rsTmp.Close()
        cmd = Nothing
        ' Re-raising with a new source string sends the original error number on to the caller's
        ' own handler.
        Err.Raise(errNumber, "frmTDSReportFor3CD.GetNonResidentComputationTotalAmtDetail", errDescription)
    End Sub

End Class
