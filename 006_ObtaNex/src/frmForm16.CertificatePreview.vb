' Keeps running totals on the Form 16 entry screen and builds a Crystal Reports preview of the
' certificates. The TextChanged handlers and the spreadsheet cell handler recompute total boxes
' from sibling inputs whenever one changes. btnPreview_Click saves changed margins, loads a fresh
' report document into the shared ReportToView and then calls Populate16Traces. Populate16Traces
' runs one query per data set, filtered by assessee, assessment year, form type and optionally one
' certificate. It binds the results to the main report and its subreports, sets section visibility
' and fills named report objects before the preview form shows it. Populate16Traces must run after
' ReportToView is loaded, because it edits that document's sections directly.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-sums Annexure II whenever a cell in its sheet changes, so the total box follows edits
    ''' without calling CalculateAnnexureTotal. Unlike that method, this sum is not rounded.
    ''' </summary>
    Private Sub sprAnnexureII_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAnnexureII_Sheet1.CellChanged

        ' An index of -1 means the event is not about a single cell, so there is nothing to add
        ' up.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub

        ' Only column 0 holds the amount; edits to any other column leave the total as it was.
        If e.Column = 0 Then
            txtTotalDepositedII.Text = ""
            Dim ctr As Integer
            ' Reads rows 0 to NonEmptyRowCount - 1, so rows after the last non-empty row are never
            ' read. Blank cells give Val 0. For example, cells 100, "50.5" and blank give a total
            ' of 150.5.
            For ctr = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
                ' The running total is kept in the text box itself: it is parsed with Val, added
                ' to and written back each pass. Because Val("") is 0, clearing the box first
                ' gives a start value of zero.
                txtTotalDepositedII.Text = Val(txtTotalDepositedII.Text) + Val(sprAnnexureII_Sheet1.Cells(ctr, 0).Value)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds both annexure totals from column 0 of their sheets and then rounds each to two
    ''' decimals. The rounding runs only after the whole sum is built, so no partial sum is rounded.
    ''' </summary>
    Private Sub CalculateAnnexureTotal()
        Dim ctr As Integer

        'Annexure I
        txtTotalDepositedI.Text = ""
        ' Same accumulation as the cell handler: each row's Val is added to the value parsed from
        ' the box's current text.
        For ctr = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
            txtTotalDepositedI.Text = Val(txtTotalDepositedI.Text) + Val(sprAnnexureI_Sheet1.Cells(ctr, 0).Value)
        Next

        'Annexure II
        txtTotalDepositedII.Text = ""
        ' Annexure II uses the same loop on its own sheet and its own NonEmptyRowCount.
        For ctr = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
            txtTotalDepositedII.Text = Val(txtTotalDepositedII.Text) + Val(sprAnnexureII_Sheet1.Cells(ctr, 0).Value)
        Next

        ' Example: 100.456 + 20 leaves "120.456" in the box, and this line turns it into 120.46.
        txtTotalDepositedI.Text = Math.Round(Val(txtTotalDepositedI.Text), 2)
        txtTotalDepositedII.Text = Math.Round(Val(txtTotalDepositedII.Text), 2)

    End Sub

    Private Sub cmdBrowse_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse.Click
        ' Only a folder picked with OK is copied into txtPath; Cancel keeps the path.
        On Error Resume Next

        Dim objfolder As New FolderBrowserDialog
        ' The dialog result is checked so that only a confirmed choice overwrites the path box.
        If objfolder.ShowDialog() = DialogResult.OK Then
            txtPath.Text = objfolder.SelectedPath
        End If

    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        ' Hides the bulk export panel again; its contents stay as they are, so reopening it shows
        ' the earlier values.
        frBulkExport.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the bulk export panel above the other controls at a fixed size of 556 by 108 pixels.
    ''' The panel may be shrunk or hidden at design time, so the size is set each time it opens.
    ''' </summary>
    Private Sub btnExportCertificate_Click(sender As System.Object, e As System.EventArgs) Handles btnExportCertificate.Click
        frBulkExport.Visible = True
        frBulkExport.BringToFront()
        frBulkExport.Width = 556
        frBulkExport.Height = 108
    End Sub

    ''' <summary>
    ''' The four amount boxes share one formula, so editing any of boxes 1 to 4 rewrites box 5. Val
    ''' reads only the leading number, so "" gives 0 and "12abc" gives 12. Example: 1000, 250.5,
    ''' blank and 0 give 1250.5.
    ''' </summary>
    Private Sub txtAmtPaid1_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid1.TextChanged
        ' The rounded Double is turned into text when assigned, so trailing zeros are dropped:
        ' 1250.50 shows as 1250.5.
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtAmtPaid2_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid2.TextChanged
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtAmtPaid3_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid3.TextChanged
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtAmtPaid4_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid4.TextChanged
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    ''' <summary>
    ''' Tax-deducted boxes 1 to 4 feed one total box; each of the four handlers repeats the same
    ''' sum, so the edit order does not matter.
    ''' </summary>
    Private Sub txtTotalTaxDeducted1_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted1.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)

    End Sub

    ''' <summary>
    ''' Tax-deposited boxes 1 to 4 feed their own total in the same way as the deducted total.
    ''' </summary>
    Private Sub txtTotalTaxDeposited1_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited1.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)

    End Sub

    ''' <summary>
    ''' Same formula as the handler for box 1, so the deducted total is correct whichever box
    ''' changes.
    ''' </summary>
    Private Sub txtTotalTaxDeducted2_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted2.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)

    End Sub

    Private Sub txtTotalTaxDeducted3_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted3.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)

    End Sub

    Private Sub txtTotalTaxDeducted4_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted4.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)

    End Sub

    ''' <summary>
    ''' Same formula as the handler for deposited box 1.
    ''' </summary>
    Private Sub txtTotalTaxDeposited2_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited2.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)

    End Sub

    Private Sub txtTotalTaxDeposited3_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited3.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)

    End Sub

    Private Sub txtTotalTaxDeposited4_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited4.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)

    End Sub

    ''' <summary>
    ''' Builds and shows the certificate preview. It runs the license check, saves any changed
    ''' margins, reloads the report, fills it through Populate16Traces, then applies the paper size
    ''' and margins before passing it to the preview viewer.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        ' Any error in this handler jumps to L1, shows the error text, and then resumes at L0 to
        ' leave the method.
        On Error GoTo L1

        ' The block applies only when blnETDSStandard is False and the license is a licensed
        ' version. Within that case, only the ETDS_STANDARD product is stopped; every other
        ' product goes on to the preview.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
                Case Else

            End Select

        End If

        ' Margins are saved only after they have been changed. Resetting the flag means later
        ' previews with the same values do not write them again.
        If blnMarginChange = True Then
            Call AddUpdateMargin("Form16", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        ' Disposing the earlier document and loading a new one from the file means each preview
        ' starts from the file's own layout. Populate16Traces only ever turns some suppress and
        ' new-page flags on, so a reused document would keep the choices made for an earlier
        ' preview.
        If ReportToView IsNot Nothing Then ReportToView.Dispose()
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ' The layout file is found under a Reports folder next to the application's startup path.
        ReportToView.Load(Application.StartupPath & "\Reports\Form16.rpt", OpenReportMethod.OpenReportByDefault)
        ' Must come after Load, because Populate16Traces edits sections and subreports of the
        ' document just loaded.
        Call Populate16Traces()
        ' PageMargins is a structure, so its right and bottom margins stay at 0 because only left
        ' and top are set.
        Dim p As PageMargins
        ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' Crystal margins are in twips, and 56.7 twips make one millimetre (1440 per inch divided
        ' by 25.4), so the boxes are read as millimetres. Example: 10 gives 567 twips.
        p.leftMargin = Val(txtLeft.Text) * 56.7
        p.topMargin = Val(txtTop.Text) * 56.7

        ReportToView.PrintOptions.ApplyPageMargins(p)

        ' The form's default instance of frmPreview is reused, so each preview replaces the report
        ' source of the same viewer.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm16 : btnPreview_Click " & vbCrLf & Err.Description, vbInformation)
        Resume L0

    End Sub

    ''' <summary>
    ''' Loads every data set for Form 16, binds them to the report in ReportToView, and sets section
    ''' options and text from the form's controls. Queries are filtered by assessee, assessment year
    ''' and form type. When the selected-record box is checked, they are also limited to one
    ''' certificate number.
    ''' </summary>
    Private Sub Populate16Traces()
        ' A failing query, an unknown section name or an unknown subreport name does not stop the
        ' method; the next statement runs and the report is built with whatever did succeed.
        On Error Resume Next
        Dim rsTraces_Certificate As New DataTable
        Dim rsTraces_Annexure1 As New DataTable
        Dim rsTraces_Annexure2 As New DataTable
        Dim rsTraces_Form1665Part1 As New DataTable
        Dim rsSection10 As New DataTable
        Dim rsOtherIncome As New DataTable
        Dim rsTracesInvestment As New DataTable
        Dim rsTracesChapVIA As New DataTable

        Dim strSQL, strSQL1, strSQL2 As String
        Dim strForm16Type As String = ""
        ' Only the first four characters of the year field are used, with quotes doubled for the
        ' SQL literal. Example: "2020-21" gives "2020".
        Dim strAY As String = Microsoft.VisualBasic.Left(txtAY.Text, 4).Replace("'", "''")

        ' The checked radio button picks the stored form type. If none is checked, the string
        ' stays empty and the queries look for FormType=''.
        If radManual.Checked = True Then
            strForm16Type = "16-Manual"
        ElseIf rad24Q.Checked = True Then
            strForm16Type = "16-24Q"
        ElseIf radComputation.Checked = True Then
            strForm16Type = "16-Corporate"
        End If

        'Pick Up Certificate Details
        If blnIsMySql = False Then
            ' SQL Server and MySQL quote aliases that contain spaces differently, so the
            ' certificate query is built in two dialects: brackets for SQL Server, backticks with
            ' AS for MySQL.
            strSQL1 = "Select * from [TDS_TRACES_Certificate_Info_16] [TRACES Certificate Info]" &
                        " Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        Else
            strSQL1 = "Select * from TDS_TRACES_Certificate_Info_16 as `TRACES Certificate Info` Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        End If

        ' Without this filter, every certificate for the assessee, year and form type goes into
        ' one report.
        If chkSelectedRecord.Checked = True Then
            strSQL1 = strSQL1 & " And CertificateNo='" & txtCertificateNo.Text.Replace("'", "''") & "'"
        End If

        If blnIsMySql = False Then
            strSQL2 = "Select * from [TDS_TRACES_Form_16_PartB] [TRACES Form 16 PartB]" &
                        " Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        Else
            strSQL2 = "Select * from TDS_TRACES_Form_16_PartB as `TRACES Form 16 PartB` Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        End If

        If chkSelectedRecord.Checked = True Then
            strSQL2 = strSQL2 & " And CertificateNo ='" & txtCertificateNo.Text.Replace("'", "''") & "'"
        End If

        ' Certificate header columns come from alias A and Part B computation columns from alias
        ' B. Each is renamed to itself so the report's field names stay fixed.
        strSQL = "Select A.TotalTDSDeposited, A.PeriodFrom,A.PeriodTo, A.AmtToWord, A.TotalTDSDeducted,A.AssesseeNo as  AssesseeNo ,A.AY as AY,A.FormType as FormType,A.CertificateNo as CertificateNo,A.DeducteeName as DeducteeName,A.DeducteePAN as DeducteePAN,A.Address1 as Address1,A.Address2 as Address2,A.Address3 as Address3,A.Address4 as Address4,A.Address5 as Address5, "
        strSQL = strSQL & " B.SalaryA as SalaryA,B.SalaryB as SalaryB,B.SalaryC as SalaryC,B.TotalGrossSalary as TotalGrossSalary,B.Deduction10 as Deduction10,B.SalaryAfterDeduction10 as SalaryAfterDeduction10,B.PreviousEmployerTaxableSal as PreviousEmployerTaxableSal,B.TotalSal as TotalSal, B.EntertainmentAllowance as EntertainmentAllowance,B.ProfTax as ProfTax,B.Total16Deduction as Total16Deduction,B.IncomeChargeableToSalary as IncomeChargeableToSalary,B.TotalOtherIncome as TotalOtherIncome,B.GrossTotalIncome as GrossTotalIncome ,B.Gross80CCE as Gross80CCE,B.Deductible80CCE as Deductible80CCE,B.OtherChapVIA as OtherChapVIA, " & _
                    " B.AggregateChapVIADeduction as AggregateChapVIADeduction,B.TotalIncome as TotalIncome,B.TaxOnTotalIncome as TaxOnTotalIncome,B.Rebate87A as Rebate87A, B.TaxAfterRebate as TaxAfterRebate,B.Surcharge as Surcharge, " & _
                    "  B.EduCess as EduCess,B.TaxPayable as TaxPayable,B.Relief89 as Relief89,B.BalanceTaxPayable as BalanceTaxPayable,B.TDSCurrEmployer as TDSCurrEmployer, B.TDSPrevEmployer as TDSPrevEmployer ,B.TotalTDS as TotalTDS ,B.BalanceRefund as BalanceRefund, B.FormPlace as FormPlace,B.FormDate as FormDate,B.Ded16ia"
        ' A left join keeps certificates that have no Part B row; their B columns are null. Rows
        ' are matched on both assessee and certificate number.
        strSQL = strSQL & " From (" & strSQL1 & ") as A Left Join (" & strSQL2 & ") as B On A.AssesseeNo=B.AssesseeNo and A.CertificateNo=B.CertificateNo"
        ' Sorting by deductee name sets the order in which certificates appear in the main report.
        strSQL = strSQL & " Order by A.DeducteeName"

        rsTraces_Certificate = GetTable(strSQL)

        ' Payment summary rows go into rsTraces_Annexure1, which is later bound to the
        ' PaymentSummary subreport.
        If blnIsMySql = False Then
            strSQL = "Select * From TDS_TRACES_Form16_Payment_Summary TracesForm16PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        Else
            strSQL = "Select * From TDS_TRACES_Form16_Payment_Summary as TracesForm16PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        End If

        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & txtCertificateNo.Text.Replace("'", "''") & "'"
        End If

        rsTraces_Annexure1 = GetTable(strSQL)

        If blnIsMySql = False Then
            strSQL = "Select * From TDS_TRACES_Form16_Deduction10_Details TracesForm16Section10 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        Else
            strSQL = "Select * From TDS_TRACES_Form16_Deduction10_Details as TracesForm16Section10 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        End If

        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & txtCertificateNo.Text.Replace("'", "''") & "'"
        End If

        ' Section 10 deduction rows are bound later to the Section10Deduction subreport.
        rsSection10 = GetTable(strSQL)

        If blnIsMySql = False Then
            strSQL = "Select * From TDS_TRACES_Form16_Other_Income_Details TracesForm16OtherIncome Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        Else
            strSQL = "Select * From TDS_TRACES_Form16_Other_Income_Details as TracesForm16OtherIncome Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        End If

        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & txtCertificateNo.Text.Replace("'", "''") & "'"
        End If

        rsOtherIncome = GetTable(strSQL)

        If blnIsMySql = False Then
            strSQL = "Select * From TDS_TRACES_Form16_Investment_Details TracesForm16Investment Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "'  And FormType='" & strForm16Type & "'"
        Else
            strSQL = "Select * From TDS_TRACES_Form16_Investment_Details as TracesForm16Investment Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "'  And FormType='" & strForm16Type & "'"
        End If

        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & txtCertificateNo.Text.Replace("'", "''") & "'"
        End If

        ' Sorting by SectionID keeps investment lines in a fixed section order within the
        ' subreport.
        strSQL = strSQL & " Order By SectionID"

        rsTracesInvestment = GetTable(strSQL)

        If blnIsMySql = False Then
            strSQL = "Select * From TDS_TRACES_Form16_ChapVIA_Details TracesForm16ChapVIA Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        Else
            strSQL = "Select * From TDS_TRACES_Form16_ChapVIA_Details as TracesForm16ChapVIA Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        End If

        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & txtCertificateNo.Text.Replace("'", "''") & "'"
        End If

        ' Chapter VIA rows are sorted by SectionID in the same way.
        strSQL = strSQL & " Order By SectionID"

        rsTracesChapVIA = GetTable(strSQL)

        'Pick Up Annexure 1 Details
        strSQL = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 TracesForm16AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        ' This query uses a plain alias that both databases accept, so only the ORDER BY below
        ' differs by dialect.
        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & txtCertificateNo.Text.Replace("'", "''") & "'"
        End If
        ' The deposit date is sorted after conversion from dd/mm/yyyy, using SQL Server style 103
        ' or MySQL's str_to_date. This gives date order within each certificate: a raw text sort
        ' would put 01/02 before 05/01 even when the year says otherwise. Rows with no deposit
        ' date are left out.
        If blnIsMySql = False Then
            strSQL = strSQL & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSQL = strSQL & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If
        ' Annexure I BIN rows go into rsTraces_Annexure2, which is bound to the subreport named
        ' Annexure.
        rsTraces_Annexure2 = GetTable(strSQL)

        'Pick Up Annexure 2 Details
        strSQL = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 TracesForm16AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType='" & strForm16Type & "'"
        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & txtCertificateNo.Text.Replace("'", "''") & "'"
        End If
        If blnIsMySql = False Then
            strSQL = strSQL & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSQL = strSQL & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If
        ' Annexure II rows go into rsTraces_Form1665Part1, which is bound to the subreport named
        ' AnnexureII.
        rsTraces_Form1665Part1 = GetTable(strSQL)

        'Markup
        If chkNotes.Checked = True Then
            ' Both branches set the flag explicitly, so the notes section follows the checkbox
            ' exactly.
            ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = False
        Else
            ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
        End If

        ' When the Annexure A box is checked, the secAnnexureI section is hidden.
        If chkDoNotPrintAnnexureA.Checked = True Then
            ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = True
        Else
            ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = False
        End If

        'Text Export
        If chkExportPartBOnly.Checked = True Then
            ' The Part-B-only options for export and preview each hide the same seven sections, so
            ' checking either one is enough. Unchecking them never turns suppression off here;
            ' that relies on the fresh document loaded before this method runs.
            ReportToView.ReportDefinition.Sections("GroupHeaderSection3").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secPaymentSummary").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secAnnexureII").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secVerification1").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("DetailSection5").SectionFormat.EnableSuppress = True
        End If

        If chkPreviewPartBOnly.Checked = True Then
            ReportToView.ReportDefinition.Sections("GroupHeaderSection3").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secPaymentSummary").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secAnnexureII").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secVerification1").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("DetailSection5").SectionFormat.EnableSuppress = True
        End If

        If chkAlwaysStartPartBinNewPage.Checked = True Then
            ' This only turns the page break on; an unchecked box leaves whatever the layout file
            ' defines.
            ReportToView.ReportDefinition.Sections("secPartB").SectionFormat.EnableNewPageBefore = True
        End If

        ' The main report gets the joined certificate table, and each subreport below is opened by
        ' the name it has in the layout file.
        ReportToView.SetDataSource(rsTraces_Certificate)

        ReportToView.OpenSubreport("PaymentSummary").SetDataSource(rsTraces_Annexure1)
        ReportToView.OpenSubreport("Annexure").SetDataSource(rsTraces_Annexure2)
        ReportToView.OpenSubreport("AnnexureII").SetDataSource(rsTraces_Form1665Part1)
        ReportToView.OpenSubreport("Section10Deduction").SetDataSource(rsSection10)
        ReportToView.OpenSubreport("OtherIncome").SetDataSource(rsOtherIncome)
        ReportToView.OpenSubreport("Investment80CCE").SetDataSource(rsTracesInvestment)
        ReportToView.OpenSubreport("ChapVIA").SetDataSource(rsTracesChapVIA)

        'Markup Data
        Call SetCrText(ReportToView, "txtAY2", txtAY.Text)
        ' Each call passes the report, the name of an object in the layout and the form value for
        ' it; the address object combines the employer name and address on two lines.
        Call SetCrText(ReportToView, "txtTAN", txtTAN.Text)
        Call SetCrText(ReportToView, "txtEmployerAddress", txtEmployerName.Text & vbCrLf & txtEmployerAddress.Text)
        Call SetCrText(ReportToView, "txtAY", txtAY.Text)
        Call SetCrText(ReportToView, "txtCITAddress", txtCITAddress.Text)
        Call SetCrText(ReportToView, "txtCITCity", txtCITCity.Text)
        Call SetCrText(ReportToView, "txtCityPin", txtCITPin.Text)

        ' This is a string comparison of the year prefix. "2019" and later years pick the 4%
        ' health and education cess label, while "2018" sorts lower and picks the 3% label.
        If txtAY.Text.Substring(0, 4) >= "2019" Then
            Call SetCrText(ReportToView, "TextEduCess", "Health & Education cess @ 4% (on 14 & 15)")
        Else
            Call SetCrText(ReportToView, "TextEduCess", "Education cess @ 3% (on 14 & 15)")
        End If

        ' Period dates are written only when the text parses as a date, in a day, short month name
        ' and four-digit year format. Otherwise the object keeps its text from the layout.
        If IsDate(mskPeriodFrom.Text) Then Call SetCrText(ReportToView, "txtPeriodFrom", CDate(mskPeriodFrom.Text).ToString("dd-MMM-yyyy"))
        If IsDate(mskPeriodTo.Text) Then Call SetCrText(ReportToView, "txtPeriodTo", CDate(mskPeriodTo.Text).ToString("dd-MMM-yyyy"))
        Call SetCrText(ReportToView, "txtDeductorPAN", txtEmployerPAN.Text)
        Call SetCrText(ReportToView, "txtDeductorTAN", txtTAN.Text)

        ' The responsible person, designation and place fill two verification blocks, so each
        ' value is written to more than one object.
        Call SetCrText(ReportToView, "txtAuthorizePerson1", txtPersonResponsibleName.Text)
        Call SetCrText(ReportToView, "txtAuthorizePerson2", txtPersonResponsibleName.Text)
        Call SetCrText(ReportToView, "txtFatherName1", txtSonOrDaughterOf.Text)
        Call SetCrText(ReportToView, "txtDesignation1", txtCapacity.Text)
        Call SetCrText(ReportToView, "txtDesignation2", txtCapacity.Text)
        Call SetCrText(ReportToView, "txtPlace1", txtPlace.Text)
        ' Both verification date objects use the same parsed date and are skipped when the date
        ' box does not hold a valid date.
        If IsDate(mskDate.Text) Then Call SetCrText(ReportToView, "txtVerificationDate1", CDate(mskDate.Text).ToString("dd-MMM-yyyy"))
        If IsDate(mskDate.Text) Then Call SetCrText(ReportToView, "txtVerificationDate2", CDate(mskDate.Text).ToString("dd-MMM-yyyy"))

        ' The second set of verification objects gets the same person, parent name, designation
        ' and place as the first.
        Call SetCrText(ReportToView, "txtAuthorizePerson3", txtPersonResponsibleName.Text)
        Call SetCrText(ReportToView, "txtAuthorizePerson4", txtPersonResponsibleName.Text)
        Call SetCrText(ReportToView, "txtFather2", txtSonOrDaughterOf.Text)
        Call SetCrText(ReportToView, "txtDesignation3", txtCapacity.Text)
        Call SetCrText(ReportToView, "txtDesignation4", txtCapacity.Text)
        Call SetCrText(ReportToView, "txtPlace2", txtPlace.Text)

    End Sub

End Class
