' Adds up, for one TDS section and nature of payment, several totals from the non-salary
' computation table and adds them onto form-level running totals. The main method checks the
' section against lst26QSec and checks that the table exists. It then runs seven sum queries that
' share the same assessee, original-return, not-deleted, section and nature filters, binding their
' values through one shared helper. Each result is added to a field rather than assigned to it, so
' figures build up across calls until the fields are reset elsewhere. An error shows a message and
' ends the call, and any totals already added stay in place.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports System
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic

Imports Microsoft.Office.Interop
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.Math
Imports System.Data
Imports System.ComponentModel
Imports System.Diagnostics.Eventing.Reader
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Web.UI
Imports AxSHDocVw
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.Design
Imports Newtonsoft.Json
Imports GalreRenUpdate_WebService

Imports System.Data.SqlClient
Imports TPITTDSTools.TdsTaxDates

Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The assessee number is read from the label's text at call time, so the label must already
    ''' show the assessee whose rows are wanted. Every query gets a fresh command, which is why this
    ''' helper is called once for each of the seven commands.
    ''' </summary>
    Private Sub AddNonSalaryComputationParameters(ByVal cmdCommand As MySqlCommand, ByVal strSection As String, ByVal strNatureOfPayment As String)
        cmdCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        cmdCommand.Parameters.AddWithValue("@TDSSection", strSection)
        cmdCommand.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
    End Sub

    ''' <summary>
    ''' No total is cleared here. If the section is in lst26QSec neither as given nor with a leading
    ''' "1", or the table is missing, no query runs and all seven totals keep their earlier values.
    ''' </summary>
    Private Sub GetNonSalaryComputationTotalAmtDetail(ByVal strSection As String, ByVal strNatureOfPayment As String)
        ' Declared without New, so it stays Nothing until the first ExecuteReader; the cleanup
        ' after Exit_Sub relies on that to skip closing when no query ran.
        Dim drMyReaderMySql As MySqlDataReader
        ' Any failure from here on jumps to Err_Handler, which ends the call through Exit_Sub
        ' without undoing the totals already added.
        On Error GoTo Err_Handler
        Dim cmdMyCommandMySql As New MySqlCommand
        Dim daMyDataAdapterMySql As New MySqlDataAdapter
        Dim dtMyDataTableMySql As New DataTable

        ' Only the trimmed section is looked up, but the untrimmed value is bound as the query
        ' parameter. 001's Form 140 saves a section as its return code ("94C" for 194C).
        If lst26QSec.Contains(strSection.Trim) Or lst26QSec.Contains("1" & strSection.Trim) Then
            ' The table name is joined into the SQL text inside backticks because an identifier
            ' cannot be passed as a query parameter; only the three values are bound.
            If GalreRen_TDS.CheckTableExist(strNonSalaryComputationTable) Then

                ' Total paid counts every live original-return row for the section and nature,
                ' whatever its reason code or TDS. A Sum with no Group By always yields exactly
                ' one row, and IfNull turns an empty match into 0, so Read finds a row even when
                ' nothing matches.
                Dim stQuery As String = "Select IfNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt" & _
                                        " From `" + strNonSalaryComputationTable + "`" & _
                                        " Where AssesseeNo = @AssesseeNo" & _
                                        " And ReturnType='Original'" & _
                                        " And IfNull(UpdationMode,'') Not IN ('Delete') " & _
                                        " And TDSSection = @TDSSection" & _
                                        " And NatureOfPayment = @NatureOfPayment"

                DataGateway.CheckDatabaseConnection()
                cmdMyCommandMySql = New MySqlCommand(stQuery, cnTPTDSMySql)
                AddNonSalaryComputationParameters(cmdMyCommandMySql, strSection, strNatureOfPayment)
                ' The reader is closed before the next command runs, because a MySQL connection
                ' allows only one open reader at a time.
                drMyReaderMySql = cmdMyCommandMySql.ExecuteReader

                If drMyReaderMySql.Read Then
                    ' Val turns the summed value into a Double, which is then added onto the form
                    ' field instead of replacing it.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(drMyReaderMySql("TotalAmtPaymentOrReceipt"))
                End If
                drMyReaderMySql.Close()
                cmdMyCommandMySql = Nothing

                ' Out of 4 takes rows with TDS above zero whose reason code does not begin with B,
                ' T, Y, S, Z or R. Left of a NULL reason is NULL, and NOT IN on NULL is not true,
                ' so a row with no reason code is left out here and in every later reason-code
                ' filter. An empty reason code, by contrast, is kept.
                stQuery = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4" & _
                          " From `" + strNonSalaryComputationTable + "`" & _
                              " Where AssesseeNo = @AssesseeNo" & _
                              " And ReturnType='Original'" & _
                              " And IfNull(UpdationMode,'') Not IN ('Delete') " & _
                              " And TDSSection = @TDSSection" & _
                              " And NatureOfPayment = @NatureOfPayment" & _
                              " And Left(ReasonForDeduction,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdMyCommandMySql = New MySqlCommand(stQuery, cnTPTDSMySql)
                AddNonSalaryComputationParameters(cmdMyCommandMySql, strSection, strNatureOfPayment)
                drMyReaderMySql = cmdMyCommandMySql.ExecuteReader

                If drMyReaderMySql.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(drMyReaderMySql("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                drMyReaderMySql.Close()
                cmdMyCommandMySql = Nothing

                ' This matches the query above but also leaves out 'A' rows. With rows of 1000
                ' paid coded 'A' with TDS 10 and 2000 paid coded 'B' with TDS 40, the total paid
                ' is 3000, out of 4 is 1000, out of 5 is 0, out of 6 is 0, out of 7 is 1000 and
                ' on 8 is 10.
                stQuery = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5" & _
                                    " From `" + strNonSalaryComputationTable + "`" & _
                                    " Where AssesseeNo = @AssesseeNo" & _
                                    " And ReturnType='Original'" & _
                                    " And IfNull(UpdationMode,'') Not IN ('Delete') " & _
                                    " And TDSSection = @TDSSection" & _
                                    " And NatureOfPayment = @NatureOfPayment" & _
                                    " And Left(ReasonForDeduction,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdMyCommandMySql = New MySqlCommand(stQuery, cnTPTDSMySql)
                AddNonSalaryComputationParameters(cmdMyCommandMySql, strSection, strNatureOfPayment)
                drMyReaderMySql = cmdMyCommandMySql.ExecuteReader

                If drMyReaderMySql.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(drMyReaderMySql("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                drMyReaderMySql.Close()
                cmdMyCommandMySql = Nothing

                ' This uses the same row filter as out of 5 but sums TotalTDS, so out of 6 is the
                ' tax on exactly the amount counted in out of 5.
                stQuery = "Select IfNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOutOf6" & _
                                    " From `" + strNonSalaryComputationTable + "`" & _
                                    " Where AssesseeNo = @AssesseeNo" & _
                                    " And ReturnType='Original'" & _
                                    " And IfNull(UpdationMode,'') Not IN ('Delete') " & _
                                    " And TDSSection = @TDSSection" & _
                                    " And NatureOfPayment = @NatureOfPayment" & _
                                    " And Left(ReasonForDeduction,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdMyCommandMySql = New MySqlCommand(stQuery, cnTPTDSMySql)
                AddNonSalaryComputationParameters(cmdMyCommandMySql, strSection, strNatureOfPayment)
                drMyReaderMySql = cmdMyCommandMySql.ExecuteReader

                If drMyReaderMySql.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(drMyReaderMySql("AmtOfTaxDeductedOutOf6"))
                End If
                drMyReaderMySql.Close()
                cmdMyCommandMySql = Nothing

                ' Only rows whose reason code begins with 'A' are counted. Since out of 5 takes
                ' the out-of-4 rows minus the 'A' ones, out of 4 always equals out of 5 plus out
                ' of 7 for the same call.
                stQuery = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7" & _
                                        " From `" + strNonSalaryComputationTable + "`" & _
                                        " Where AssesseeNo = @AssesseeNo" & _
                                        " And ReturnType='Original'" & _
                                        " And IfNull(UpdationMode,'') Not IN ('Delete') " & _
                                        " And TDSSection = @TDSSection" & _
                                        " And NatureOfPayment = @NatureOfPayment" & _
                                        " And Left(ReasonForDeduction,1) = 'A' And IfNull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdMyCommandMySql = New MySqlCommand(stQuery, cnTPTDSMySql)
                AddNonSalaryComputationParameters(cmdMyCommandMySql, strSection, strNatureOfPayment)
                drMyReaderMySql = cmdMyCommandMySql.ExecuteReader

                If drMyReaderMySql.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(drMyReaderMySql("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7").ToString)
                End If
                drMyReaderMySql.Close()
                cmdMyCommandMySql = Nothing

                ' This sums the TDS on the same 'A' rows as out of 7, in the way that out of 6
                ' pairs with out of 5.
                stQuery = "Select IfNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOn8" & _
                                        " From `" + strNonSalaryComputationTable + "`" & _
                                        " Where AssesseeNo = @AssesseeNo" & _
                                        " And ReturnType='Original'" & _
                                        " And IfNull(UpdationMode,'') Not IN ('Delete') " & _
                                        " And TDSSection = @TDSSection" & _
                                        " And NatureOfPayment = @NatureOfPayment" & _
                                        " And Left(ReasonForDeduction,1) = 'A' And IfNull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdMyCommandMySql = New MySqlCommand(stQuery, cnTPTDSMySql)
                AddNonSalaryComputationParameters(cmdMyCommandMySql, strSection, strNatureOfPayment)
                drMyReaderMySql = cmdMyCommandMySql.ExecuteReader

                If drMyReaderMySql.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(drMyReaderMySql("AmtOfTaxDeductedOn8"))
                End If
                drMyReaderMySql.Close()
                cmdMyCommandMySql = Nothing

                ' Not-deposited applies no reason-code filter, so rows coded B, T, Y, S, Z or R
                ' count here even though they are kept out of 6 and 8, and this total can exceed 6
                ' plus 8. Only a TagedChallanID equal to 0 counts as untagged; a NULL does not
                ' match and is left out.
                stQuery = "Select IfNull(Sum(TotalTDS),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8" & _
                            " From `" + strNonSalaryComputationTable + "`" & _
                          " Where AssesseeNo = @AssesseeNo" & _
                          " And ReturnType='Original'" & _
                          " And IfNull(UpdationMode,'') Not IN ('Delete') And TagedChallanID = 0" & _
                          " And TDSSection = @TDSSection" & _
                          " And NatureOfPayment = @NatureOfPayment" & _
                          " And IfNull(TotalTDS,0) > 0"

                DataGateway.CheckDatabaseConnection()
                cmdMyCommandMySql = New MySqlCommand(stQuery, cnTPTDSMySql)
                AddNonSalaryComputationParameters(cmdMyCommandMySql, strSection, strNatureOfPayment)
                drMyReaderMySql = cmdMyCommandMySql.ExecuteReader

                If drMyReaderMySql.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(drMyReaderMySql("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                drMyReaderMySql.Close()
                cmdMyCommandMySql = Nothing
            End If
        End If
' Both a normal finish and Resume from the handler arrive here. On the error path this closes a
' reader that a failed read left open, so the connection is free for the next call.
Exit_Sub:
        If Not drMyReaderMySql Is Nothing Then
            cmdMyCommandMySql = Nothing
            drMyReaderMySql.Close()
        End If
        cmdMyCommandMySql = Nothing
        Exit Sub
Err_Handler:
        ' Resume clears the error state and runs the cleanup at Exit_Sub, so the caller gets no
        ' exception. Any totals added before the failure stay in the fields.
        MsgBox("Error at frmTDSReportFor3CD : GetNonSalaryComputationTotalAmtDetail " & vbCrLf + Err.Description, MsgBoxStyle.Information)
        Resume Exit_Sub
    End Sub

End Class
