' Builds the tax audit TDS/TCS summary for the assessee and financial year shown on the form, then
' shows it in the spread sheet. It loads the summary rows and resets the form-level accumulator
' fields for each row. It then calls the Form 24Q, 26Q, 27Q and 27EQ lookups with that row's
' section code and writes the accumulated totals back into the row. Optionally it adds a Form 26QB
' row, saves everything through a command builder, then reloads a narrower column set for display.
Imports MySql.Data.MySqlClient

Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    Private Sub GenerateTDSReportFromReturnForm()
        On Error GoTo Err_Handler

        ' Called before the summary table is read below, so any rows it adds there are part of
        ' this pass.
        Call InsertDistinctSectionFromEachForm()

        Dim mysql, Sql_Upd As String
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dataset As New DataTable
        Dim dtrow As DataRow
        Dim SerialNo As Integer

        Call DataGateway.CheckDatabaseConnection()

        ' The command builder at the Update step derives its Insert and Update commands from this
        ' full-row select, so it must stay a single-table select.
        Sql_Upd = "Select * From TDS_TDSTCSSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        da = New MySql.Data.MySqlClient.MySqlDataAdapter(Sql_Upd, TaxPro_TDS.cnTPTDSMySql)
        da.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        da.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        da.Fill(dataset)
        For SerialNo = 0 To dataset.Rows.Count - 1
            ' These accumulators are form-level fields shared with the four lookup calls below;
            ' resetting them per row keeps one section's totals from carrying into the next row.
            dblTotalAmtPaymentOrReceipt = 0
            dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = 0
            dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = 0
            dblAmtOfTaxDeductedOutOf6 = 0
            dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = 0
            dblAmtOfTaxDeductedOn8 = 0
            dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = 0
            dtrow = dataset.Rows(SerialNo)
            dtrow("TAN") = frmAssesseeIndex.txtTAN.Text
            Dim SectionCodeFromReturn As String = dtrow("SectionCode")
            Dim NatureOfPayment As String = dtrow("NatureOfPayment")
            ' Each lookup receives the section code as stored, before the remap below changes it.
            Call GetForm24QTotalAmtDetail(SectionCodeFromReturn)
            Call GetForm26QTotalAmtDetail(SectionCodeFromReturn, NatureOfPayment)

            Call GetForm27QTotalAmtDetail(SectionCodeFromReturn, NatureOfPayment)
            Call GetForm27EQTotalAmtDetail(SectionCodeFromReturn, NatureOfPayment)

            ' The remap runs after the lookups, so a row stored as 6CB is queried as 6CB and saved
            ' as 206C; codes not listed here keep their value.
            Select Case SectionCodeFromReturn.Trim
                Case "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "6CA", "6CB", "6CC", "6CD", "6CE", "6CF",
                         "6CG", "6CH", "6CI", "6CJ", "6CK", "6CL", "6CM", "6CN"
                    dtrow("SectionCode") = "206C"
                Case "92A", "92B", "92C"
                    dtrow("SectionCode") = "192"


            End Select


            ' Math.Round defaults to banker's rounding, so 1234.5 becomes 1234 while 1235.5
            ' becomes 1236.
            dtrow("TotalAmtPaymentOrReceipt") = Math.Round(dblTotalAmtPaymentOrReceipt)
            dtrow("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4") = Math.Round(dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4)
            dtrow("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5") = Math.Round(dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5)
            dtrow("AmtOfTaxDeductedOutOf6") = Math.Round(dblAmtOfTaxDeductedOutOf6)
            dtrow("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7") = Math.Round(dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7)
            dtrow("AmtOfTaxDeductedOn8") = Math.Round(dblAmtOfTaxDeductedOn8)
            dtrow("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8") = Math.Round(dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8)


        Next
        If chkInclude26QB.Checked Then
            ' Only filed 26QB records with a non-empty AckNo are summed; IfNull turns an empty
            ' match into 0, so the aggregate always returns one row.
            mysql = "Select IfNull(Sum(TotalAmtPaid),0) as AmtPaymentOrReceipt,IfNull(Sum(TDS),0) as AmtOfTaxDeducted From `Form 26QB` Where AssesseeNo=@AssesseeNo And FY=@FY And AckNo <> '' "
            cmd = New MySqlCommand(mysql, TaxPro_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            Dim dtrd As MySqlDataReader
            dtrd = cmd.ExecuteReader
            If dtrd.Read Then
                ' A row is added only when the paid total is positive; the paid total fills all
                ' three amount columns and the shortfall columns are zero.
                If Val(dtrd("AmtPaymentOrReceipt").ToString) > 0 Then
                    dtrow = dataset.NewRow
                    dtrow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dtrow("TAN") = frmAssesseeIndex.txtTAN.Text
                    dtrow("FY") = lblFY.Text
                    dtrow("SectionCode") = "194IA"
                    dtrow("NatureOfPayment") = "TDS on sale of property."
                    dtrow("TotalAmtPaymentOrReceipt") = Val(dtrd("AmtPaymentOrReceipt").ToString)
                    dtrow("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4") = Val(dtrd("AmtPaymentOrReceipt").ToString)
                    dtrow("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5") = Val(dtrd("AmtPaymentOrReceipt").ToString)
                    dtrow("AmtOfTaxDeductedOutOf6") = Val(dtrd("AmtOfTaxDeducted").ToString)
                    dtrow("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7") = 0
                    dtrow("AmtOfTaxDeductedOn8") = 0
                    dtrow("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8") = 0

                    dataset.Rows.Add(dtrow)
                End If
            End If
            dtrd.Close()
            cmd = Nothing
        End If

        ' The builder lets this one Update call save both the edited rows and any new 26QB row.
        Dim SQLcb As New MySqlCommandBuilder(da)
        da.Update(dataset)

        ' ID is selected last so that hiding the final sheet column hides it.
        Sql_Upd = "Select TAN,SectionCode,NatureOfPayment,TotalAmtPaymentOrReceipt,TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4,TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5,AmtOfTaxDeductedOutOf6,TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7,AmtOfTaxDeductedOn8,AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8,ID From TDS_TDSTCSSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        da = New MySqlDataAdapter(Sql_Upd, TaxPro_TDS.cnTPTDSMySql)
        da.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        da.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        dataset.Clear()
        dataset = New DataTable
        da.Fill(dataset)

        sprTDSReport_Sheet1.DataSource = dataset

        '--To hide last column
        sprTDSReport_Sheet1.Columns(sprTDSReport_Sheet1.ColumnCount - 1).Visible = False

        ' In this column order, index 2 is NatureOfPayment.
        sprTDSReport_Sheet1.Columns(2).Width = sprTDSReport_Sheet1.Columns(2).GetPreferredWidth
        da.Dispose()
        dataset.Dispose()

Exit_Err:
    Exit Sub
Err_Handler:
    ' Any error jumps here, shows the message and leaves; rows already written by da.Update stay
    ' saved.
    MsgBox("Error at frmTDSReportFor3CD : GenerateTDSReportFromReturnForm " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    Resume Exit_Err

End Sub
End Class
