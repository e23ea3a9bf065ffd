' Adds the non-resident computation totals for one TDS section and nature of payment to the form's
' running totals for the 3CD report. The method runs only when the trimmed section is in lst27QSec
' and the table named by strNonResidentComputationTable exists. It then runs seven parameterised
' aggregate queries, one after another, on the shared connection GalreRen_TDS.cnTPTDS. Each query
' is restricted to the assessee shown in lblAssesseeNo, to original returns and to rows not marked
' for deletion. Each result is added with += to a form-level Double field, so the caller must zero
' those fields before a run and can call this once per section and nature pair to build grand
' totals.
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Convert
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Web
Imports mshtml
Imports SHDocVw
Imports System.ServiceModel
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Newtonsoft.Json
Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    Private Sub GetNonResidentComputationTotalAmtDetail(strSection As String, strNatureOfPayment As String)
        Dim rdr As SqlDataReader
        ' From here any runtime error jumps to ErrorHandler, and there is no Resume, so the
        ' remaining queries are skipped.
        On Error GoTo ErrorHandler
        Dim cmd As New SqlClient.SqlCommand
        Dim SDA As New SqlClient.SqlDataAdapter
        Dim dbDataSet As New DataTable
        Dim StrSQL As String
        ' Membership is tested on the trimmed section. If the section is not listed or the table
        ' is missing, nothing is queried and every total keeps its previous value.
        If lst27QSec.Contains(strSection.Trim) Then
            If GalreRen_TDS.CheckTableExist(strNonResidentComputationTable) = True Then
                '***Get TotalAmtPaymentOrReceipt***'
                StrSQL = "Select IsNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From [" & strNonResidentComputationTable & "]" &
                         " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                         " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                         " And TDSSection = @TDSSection And NatureOfPayment=@NatureOfPayment"
                DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(StrSQL, GalreRen_TDS.cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", If(strSection, String.Empty))
                cmd.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, String.Empty))
                ' IsNull(Sum(...),0) makes the query return one row holding 0 when no rows match,
                ' so Read succeeds and the field simply gains nothing. Val turns the returned
                ' value into a Double.
                rdr = cmd.ExecuteReader
                If (rdr.Read()) Then
                    dblTotalAmtPaymentOrReceipt += Val(rdr("TotalAmtPaymentOrReceipt"))
                End If
                ' The reader is closed before the next ExecuteReader because the same connection
                ' is reused, and without multiple active result sets it allows only one open
                ' reader.
                rdr.Close()
                cmd = Nothing

                '***Get TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4***'
                StrSQL = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From [" & strNonResidentComputationTable & "]" &
                         " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                         " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                         " And TDSSection = @TDSSection And NatureOfPayment=@NatureOfPayment" &
                         " And Left(ReasonForDeduction,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTDS,0) > 0"
                ' Column 4 sums AmountPaid for rows where tax was actually deducted (TotalTDS > 0)
                ' and the reason code does not start with B, T, Y, S, Z or R. Rows coded A are
                ' therefore counted here and also in columns 7 and 8.
                DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(StrSQL, GalreRen_TDS.cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", If(strSection, String.Empty))
                cmd.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, String.Empty))
                rdr = cmd.ExecuteReader
                If (rdr.Read()) Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(rdr("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                rdr.Close()
                cmd = Nothing

                '***Get TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5***'
                StrSQL = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From [" & strNonResidentComputationTable & "]" &
                         " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                         " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                         " And TDSSection = @TDSSection And NatureOfPayment=@NatureOfPayment" &
                         " And Left(ReasonForDeduction,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTDS,0) > 0"
                ' Column 5 uses the column 4 filter except that A is excluded and B is allowed.
                ' Example: a row with AmountPaid 10000, TotalTDS 500 and reason A adds 10000 to
                ' columns 2, 4 and 7 and 500 to column 8, but nothing to columns 5 or 6. With
                ' reason B, the same row adds 10000 to columns 2 and 5 and 500 to column 6.
                DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(StrSQL, GalreRen_TDS.cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", If(strSection, String.Empty))
                cmd.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, String.Empty))
                rdr = cmd.ExecuteReader
                If (rdr.Read()) Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(rdr("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                rdr.Close()
                cmd = Nothing

                '***Get AmtOfTaxDeductedOutOf6***'
                StrSQL = "Select IsNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOutOf6 From [" & strNonResidentComputationTable & "]" &
                         " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                         " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                         " And TDSSection = @TDSSection And NatureOfPayment=@NatureOfPayment" &
                         " And Left(ReasonForDeduction,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTDS,0) > 0"
                ' Column 6 sums TotalTDS under exactly the column 5 filter, so it is the tax on
                ' the amounts counted in column 5.
                DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(StrSQL, GalreRen_TDS.cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", If(strSection, String.Empty))
                cmd.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, String.Empty))
                rdr = cmd.ExecuteReader
                If (rdr.Read()) Then
                    dblAmtOfTaxDeductedOutOf6 += Val(rdr("AmtOfTaxDeductedOutOf6"))
                End If
                rdr.Close()
                cmd = Nothing

                '***Get TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7***'
                StrSQL = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From [" & strNonResidentComputationTable & "]" &
                         " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                         " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                         " And TDSSection = @TDSSection And NatureOfPayment=@NatureOfPayment" &
                         " And Left(ReasonForDeduction,1) = 'A' And Isnull(TotalTDS,0) > 0"
                ' Columns 7 and 8 take only rows whose reason code begins with A and whose
                ' TotalTDS is above zero.
                DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(StrSQL, GalreRen_TDS.cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", If(strSection, String.Empty))
                cmd.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, String.Empty))
                rdr = cmd.ExecuteReader
                If (rdr.Read()) Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(rdr("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                rdr.Close()
                cmd = Nothing

                '***Get AmtOfTaxDeductedOn8***'
                StrSQL = "Select IsNull(Sum(TotalTDS),0) as AmtOfTaxDeductedOn8 From [" & strNonResidentComputationTable & "]" &
                         " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                         " And Isnull(UpdationMode,'') Not IN ('Delete') " &
                         " And TDSSection = @TDSSection And NatureOfPayment=@NatureOfPayment" &
                         " And Left(ReasonForDeduction,1) = 'A' And Isnull(TotalTDS,0) > 0"
                ' Same filter as column 7, but summing TotalTDS instead of AmountPaid.
                DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(StrSQL, GalreRen_TDS.cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", If(strSection, String.Empty))
                cmd.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, String.Empty))
                rdr = cmd.ExecuteReader
                If (rdr.Read()) Then
                    dblAmtOfTaxDeductedOn8 += Val(rdr("AmtOfTaxDeductedOn8"))
                End If
                rdr.Close()
                cmd = Nothing

                '***Get AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8***'
                StrSQL = "Select IsNull(Sum(TotalTDS),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From [" & strNonResidentComputationTable & "]" &
                         " Where AssesseeNo = @AssesseeNo And ReturnType='Original'" &
                         " And Isnull(UpdationMode,'') Not IN ('Delete') And TagedChallanID = 0" &
                         " And TDSSection = @TDSSection And NatureOfPayment=@NatureOfPayment" &
                         " And Isnull(TotalTDS,0) > 0"
                ' There is no reason-code filter here, so every row with tax deducted and
                ' TagedChallanID equal to 0 counts, including both column 6 and column 8 rows. A
                ' row whose TagedChallanID is NULL fails the = 0 test and is not counted.
                DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(StrSQL, GalreRen_TDS.cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@TDSSection", If(strSection, String.Empty))
                cmd.Parameters.AddWithValue("@NatureOfPayment", If(strNatureOfPayment, String.Empty))
                rdr = cmd.ExecuteReader
                If (rdr.Read()) Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(rdr("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                rdr.Close()
                cmd = Nothing
            End If
        End If
' On an error partway through, the totals already added by earlier queries stay added. The error
' handler closes any reader the error left open and raises the error to the caller.
CleanUp:
        ' On the normal path, the reader was either already closed after the last query or never
        ' assigned because the section or table check failed.
        If rdr IsNot Nothing Then
            cmd = Nothing
            rdr.Close()
        End If
        cmd = Nothing
        Exit Sub
ErrorHandler:
        ' The error is shown to the user and then raised again, so the caller can tell that the
        ' totals are incomplete.
        Dim errNumber As Integer = Err.Number
        Dim errDescription As String = Err.Description
        MsgBox("Error at frmTDSReportFor3CD : GetNonResidentComputationTotalAmtDetail " & vbCrLf & errDescription, vbInformation)
        If rdr IsNot Nothing Then rdr.Close()
        cmd = Nothing
        ' The original number and description are passed on, with this method named as the source.
        Err.Raise(errNumber, "frmTDSReportFor3CD.GetNonResidentComputationTotalAmtDetail", errDescription)
    End Sub

End Class
