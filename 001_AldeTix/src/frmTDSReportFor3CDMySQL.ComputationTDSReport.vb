' Rebuilds the 3CD TDS/TCS summary for the assessee and year shown on the form and displays it in
' the sheet. Each stored summary row gets the current TAN and fresh totals from the four
' per-section lookups. Its section code is then remapped to the reported section. Optionally, one
' row for Form 26QB property-sale TDS is appended. The table is then saved through a command
' builder and re-read in display column order for binding.
Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-row totals, declared without a type (so Object), zeroed before each summary row's
    ''' lookups and rounded into that row afterwards.
    ''' </summary>
    Dim dblTotalAmtPaymentOrReceipt, dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4,
        dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5,
        dblAmtOfTaxDeductedOutOf6,
        dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7, dblAmtOfTaxDeductedOn8,
        dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8

    ''' <summary>
    ''' The ordering matters: InsertDistinctSectionComputation runs first, then the summary rows are
    ''' loaded, updated in memory and saved in one Update call, and only then re-queried for
    ''' display.
    ''' </summary>
    Private Sub GenerateTDSReportFromComputation()
        On Error GoTo ErrorHandler
        InsertDistinctSectionComputation()
        Dim strSelectQry, strSelectQry26QB As String, dtrTDS As MySql.Data.MySqlClient.MySqlDataReader
        Dim myCmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim daTDS As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim dtTDS As New DataTable
        Dim drNewRow As DataRow

        ' Checks the shared cnTPTDSMySql connection before both the adapter fill and the 26QB
        ' reader use it.
        Call CheckDatabaseConnection()
        strSelectQry = "Select * From TDS_TDSTCSSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        daTDS = New MySql.Data.MySqlClient.MySqlDataAdapter(strSelectQry, cnTPTDSMySql)
        daTDS.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        daTDS.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        daTDS.Fill(dtTDS)
        For intRowCount As Integer = 0 To dtTDS.Rows.Count - 1

            ' Without this reset, a section with no matching data would inherit the previous row's
            ' totals.
            dblTotalAmtPaymentOrReceipt = 0
            dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = 0
            dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = 0
            dblAmtOfTaxDeductedOutOf6 = 0
            dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = 0
            dblAmtOfTaxDeductedOn8 = 0
            dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = 0

            drNewRow = dtTDS.Rows(intRowCount)

            drNewRow.Item("TAN") = frmAssesseeIndex.txtTAN.Text
            ' The stored code is read before remapping, so the four lookups see the code as
            ' stored, such as "6CA", not "206C".
            Dim strSectionCode As String = CStr(drNewRow.Item("SectionCode"))
            Dim strNatureOfPayment As String = CStr(drNewRow.Item("NatureOfPayment"))
            GetSalaryComputationTotalAmtDetail(strSectionCode)
            GetNonSalaryComputationTotalAmtDetail(strSectionCode, strNatureOfPayment)
            GetNonResidentComputationTotalAmtDetail(strSectionCode, strNatureOfPayment)
            GetTCSComputationTotalAmtDetail(strSectionCode, strNatureOfPayment)

            ' Trim lets padded codes match. For example, "6CA" or "K" become "206C", and "92B"
            ' becomes "192".
            Select Case strSectionCode.Trim

                Case "A", "B", "C", "D", "E", "F", "G", "H", "I",
                        "J", "K", "L", "M", "N",
                        "6CA", "6CB", "6CC", "6CD", "6CE", "6CF", "6CG", "6CH", "6CI", "6CJ", "6CK", "6CL", "6CM", "6CN"
                    drNewRow.Item("SectionCode") = "206C"

                Case "92A", "92B", "92C"
                    drNewRow.Item("SectionCode") = "192"

                ' Form 140's return codes ("94C") are listed under their section (194C).
                Case Else
                    ' A trimmed code is prefixed with "1" only when lst26QSec holds the prefixed
                    ' form; any other code is left as stored.
                    If lst26QSec.Contains("1" & strSectionCode.Trim) Then drNewRow.Item("SectionCode") = "1" & strSectionCode.Trim

            End Select

            ' Math.Round rounds to a whole number with midpoints going to the even neighbour, so
            ' 1234.5 becomes 1234 and 1235.5 becomes 1236.
            drNewRow.Item("TotalAmtPaymentOrReceipt") = Math.Round(dblTotalAmtPaymentOrReceipt)
            drNewRow.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4") = Math.Round(dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4)
            drNewRow.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5") = Math.Round(dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5)
            drNewRow.Item("AmtOfTaxDeductedOutOf6") = Math.Round(dblAmtOfTaxDeductedOutOf6)
            drNewRow.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7") = Math.Round(dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7)
            drNewRow.Item("AmtOfTaxDeductedOn8") = Math.Round(dblAmtOfTaxDeductedOn8)
            drNewRow.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8") = Math.Round(dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8)

        Next
        If chkInclude26QB.Checked Then
            ' Only rows with a non-empty AckNo are summed, and IfNull turns an empty result into
            ' 0, so no 26QB row is added when nothing qualifies.
            strSelectQry26QB = "Select IfNull(Sum(TotalAmtPaid),0) as AmtPaymentOrReceipt," &
                              "IfNull(Sum(TDS),0) as AmtOfTaxDeducted From `Form 26QB` Where AssesseeNo=@AssesseeNo And FY=@FY And AckNo <> '' "
            myCmd = New MySql.Data.MySqlClient.MySqlCommand(strSelectQry26QB, cnTPTDSMySql)
            myCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            myCmd.Parameters.AddWithValue("@FY", lblFY.Text)
            dtrTDS = myCmd.ExecuteReader
            If dtrTDS.Read Then
                If Val(dtrTDS.Item("AmtPaymentOrReceipt").ToString) > 0 Then
                    drNewRow = dtTDS.NewRow
                    drNewRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drNewRow.Item("TAN") = frmAssesseeIndex.txtTAN.Text
                    drNewRow.Item("FY") = lblFY.Text
                    drNewRow.Item("SectionCode") = "194IA"

                    drNewRow.Item("NatureOfPayment") = "TDS on sale of property."
                    drNewRow.Item("TotalAmtPaymentOrReceipt") = Val(dtrTDS.Item("AmtPaymentOrReceipt").ToString)

                    ' The whole paid amount counts as both liable and deducted at the specified
                    ' rate; the lower-rate and not-deposited columns are fixed at 0.
                    drNewRow.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4") = Val(dtrTDS.Item("AmtPaymentOrReceipt").ToString)
                    drNewRow.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5") = Val(dtrTDS.Item("AmtPaymentOrReceipt").ToString)
                    drNewRow.Item("AmtOfTaxDeductedOutOf6") = Val(dtrTDS.Item("AmtOfTaxDeducted").ToString)

                    drNewRow.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7") = 0
                    drNewRow.Item("AmtOfTaxDeductedOn8") = 0
                    drNewRow.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8") = 0

                    ' Being a new row, it is inserted by the later Update, while the loop's edited
                    ' rows are updated in place.
                    dtTDS.Rows.Add(drNewRow)
                End If
            End If
            ' The reader must be closed before the adapter's Update runs, because a
            ' MySqlConnection permits only one open reader.
            dtrTDS.Close()
            myCmd = Nothing
        End If
        ' The builder derives insert and update commands from the Select * query, which depends on
        ' the table exposing a key column.
        Dim custCmdBldr As New MySql.Data.MySqlClient.MySqlCommandBuilder(daTDS)
        custCmdBldr.DataAdapter.Update(dtTDS)

        ' ID comes last so that the code can hide it by taking the final column index.
        strSelectQry = "Select TAN,SectionCode,NatureOfPayment,TotalAmtPaymentOrReceipt," &
                     "TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4," &
                     "TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5," &
                     "AmtOfTaxDeductedOutOf6," &
                     "TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7," &
                     "AmtOfTaxDeductedOn8," &
                     "AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8," &
                     "ID From TDS_TDSTCSSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        daTDS = New MySql.Data.MySqlClient.MySqlDataAdapter(strSelectQry, cnTPTDSMySql)
        daTDS.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        daTDS.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        dtTDS.Clear()
        ' A fresh table is used so that the old table's columns do not mix with the narrower
        ' column set of the second query.
        dtTDS = New DataTable
        daTDS.Fill(dtTDS)
        sprTDSReport_Sheet1.RowCount = 0
        sprTDSReport_Sheet1.DataSource = dtTDS

        sprTDSReport_Sheet1.Columns(sprTDSReport_Sheet1.ColumnCount - 1).Visible = False
        ' Column 2 is NatureOfPayment, after TAN and SectionCode; it is widened to fit its longest
        ' text.
        sprTDSReport_Sheet1.Columns(2).Width = sprTDSReport_Sheet1.Columns(2).GetPreferredWidth

        daTDS.Dispose()
        dtTDS.Dispose()
ExitHere:
        Exit Sub
' Rows already saved by Update stay saved if a later step fails; the message names the form and
' method, then the procedure exits.
ErrorHandler:
        MsgBox("Error at frmTDSReportFor3CD : GenerateTDSReportFromComputation " & vbCrLf & Err.Description, vbOKOnly + vbInformation)
        Resume ExitHere
    End Sub

End Class
