' Builds the TRACES Form 16 certificate report and exports it as PDF, one file per certificate.
' Populate16Traces runs eight queries, written for either SQL Server or MySQL depending on
' blnIsMySql. It feeds the results into the shared Report.ReportToView and its named subreports,
' sets which sections show, and fills text fields from the form's controls. cmdBulkExport_Click
' loops over cboCertificateList, and for each entry it reloads a fresh report, calls
' Populate16Traces, exports into a PartB folder, and disposes the report. It then hands the folder
' paths to MergeAndSignCertificate. Populate16Traces must run after the report is loaded, because
' every setting it makes targets the loaded definition.
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the currently loaded Report.ReportToView. When chkSelectedRecord is ticked, every
    ''' query is narrowed to the certificate in txtCertificateNo; otherwise all Form 16 certificates
    ''' of the assessee and year are included.
    ''' </summary>
    Private Sub Populate16Traces()
        ' Any statement that fails here is skipped and the procedure carries on, so an error never
        ' reaches the caller's handler. A failed query or a missing section name leaves that part
        ' of the report as it was in the template.
        On Error Resume Next
        Dim rsCertificateInfo1 As New DataTable
        Dim rsPaymentSummary1 As New DataTable
        Dim rsChallanInfo As New DataTable
        Dim rsChallanInfo1 As New DataTable
        Dim rsSection10deduction1 As New DataTable
        Dim rsOtherIncome1 As New DataTable
        Dim rsInvestments As New DataTable
        Dim rsChapVIA As New DataTable

        Dim SqlStr As String, CertificateNoSrtring1 As String, PartBCertificateNoSrtring1 As String
        ' Only the first four characters of the assessment year are matched, e.g. "2020-21"
        ' becomes "2020". Strings.Left returns the whole text when it is shorter than four
        ' characters.
        Dim strAY As String = SqlLiteral(Strings.Left(txtAY.Text, 4))
        ' The certificate number is quoted inside string literals below, so it goes through
        ' SqlLiteral first.
        Dim strCertificateNo As String = SqlLiteral(txtCertificateNo.Text)
        ' The two branches differ only in identifier quoting: SQL Server uses brackets and a bare
        ' alias, MySQL uses "as" with a backtick alias.
        If (blnIsMySql = False) Then
            CertificateNoSrtring1 = "Select * from [TDS_TRACES_Certificate_Info_16] [TRACES Certificate Info] Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        Else
            CertificateNoSrtring1 = "Select * from TDS_TRACES_Certificate_Info_16 as `TRACES Certificate Info` Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        End If
        ' The same optional CertificateNo filter is appended to each of the eight queries, so the
        ' main report and every subreport cover the same certificate set.
        If chkSelectedRecord.Checked Then
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And CertificateNo='" & strCertificateNo & "'"
        End If

        If (blnIsMySql = False) Then
            PartBCertificateNoSrtring1 = "Select * From [TDS_TRACES_Form_16_PartB] [TRACES Form 16 PartB] Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        Else
            PartBCertificateNoSrtring1 = "Select * From TDS_TRACES_Form_16_PartB as `TRACES Form 16 PartB` Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        End If
        If chkSelectedRecord.Checked Then
            PartBCertificateNoSrtring1 = PartBCertificateNoSrtring1 & " And CertificateNo ='" & strCertificateNo & "'"
        End If

        ' The main data set is certificate info (A) left-joined to Part B (B) on both AssesseeNo
        ' and CertificateNo. A certificate with no Part B row still appears, with null B columns.
        ' Rows are ordered by deductee name.
        SqlStr = "Select A.TotalTDSDeposited, A.AmtToWord, A.TotalTDSDeducted,A.AssesseeNo as  AssesseeNo ,A.AY as AY,A.FormType as FormType,A.CertificateNo as CertificateNo,A.DeducteeName as DeducteeName,A.DeducteePAN as DeducteePAN,A.Address1 as Address1,A.Address2 as Address2,A.Address3 as Address3,A.Address4 as Address4,A.Address5 as Address5, "
        ' The select list text is the same in both branches. Only the embedded subqueries built
        ' above carry dialect-specific syntax.
        If blnIsMySql = False Then
            SqlStr = SqlStr & " B.SalaryA as SalaryA,B.SalaryB as SalaryB,B.SalaryC as SalaryC,B.TotalGrossSalary as TotalGrossSalary,B.Deduction10 as Deduction10,B.SalaryAfterDeduction10 as SalaryAfterDeduction10,B.PreviousEmployerTaxableSal as PreviousEmployerTaxableSal,B.TotalSal as TotalSal, B.EntertainmentAllowance as EntertainmentAllowance,B.ProfTax as ProfTax,B.Total16Deduction as Total16Deduction,B.IncomeChargeableToSalary as IncomeChargeableToSalary,B.TotalOtherIncome as TotalOtherIncome,B.GrossTotalIncome as GrossTotalIncome ,B.Gross80CCE as Gross80CCE,B.Deductible80CCE as Deductible80CCE,B.OtherChapVIA as OtherChapVIA,  B.AggregateChapVIADeduction as AggregateChapVIADeduction,B.TotalIncome as TotalIncome,B.TaxOnTotalIncome as TaxOnTotalIncome,B.Rebate87A as Rebate87A, B.TaxAfterRebate as TaxAfterRebate,B.Surcharge as Surcharge,   B.EduCess as EduCess,B.TaxPayable as TaxPayable,B.Relief89 as Relief89,B.BalanceTaxPayable as BalanceTaxPayable,B.TDSCurrEmployer as TDSCurrEmployer, B.TDSPrevEmployer as TDSPrevEmployer ,B.TotalTDS as TotalTDS ,B.BalanceRefund as BalanceRefund, B.FormPlace as FormPlace,B.FormDate as FormDate,B.Ded16ia From (" & CertificateNoSrtring1 & ") as A Left Join (" & PartBCertificateNoSrtring1 & ") as B On A.AssesseeNo=B.AssesseeNo and A.CertificateNo=B.CertificateNo Order by A.DeducteeName"
        Else
            SqlStr = SqlStr & " B.SalaryA as SalaryA,B.SalaryB as SalaryB,B.SalaryC as SalaryC,B.TotalGrossSalary as TotalGrossSalary,B.Deduction10 as Deduction10,B.SalaryAfterDeduction10 as SalaryAfterDeduction10,B.PreviousEmployerTaxableSal as PreviousEmployerTaxableSal,B.TotalSal as TotalSal, B.EntertainmentAllowance as EntertainmentAllowance,B.ProfTax as ProfTax,B.Total16Deduction as Total16Deduction,B.IncomeChargeableToSalary as IncomeChargeableToSalary,B.TotalOtherIncome as TotalOtherIncome,B.GrossTotalIncome as GrossTotalIncome ,B.Gross80CCE as Gross80CCE,B.Deductible80CCE as Deductible80CCE,B.OtherChapVIA as OtherChapVIA,  B.AggregateChapVIADeduction as AggregateChapVIADeduction,B.TotalIncome as TotalIncome,B.TaxOnTotalIncome as TaxOnTotalIncome,B.Rebate87A as Rebate87A, B.TaxAfterRebate as TaxAfterRebate,B.Surcharge as Surcharge,   B.EduCess as EduCess,B.TaxPayable as TaxPayable,B.Relief89 as Relief89,B.BalanceTaxPayable as BalanceTaxPayable,B.TDSCurrEmployer as TDSCurrEmployer, B.TDSPrevEmployer as TDSPrevEmployer ,B.TotalTDS as TotalTDS ,B.BalanceRefund as BalanceRefund, B.FormPlace as FormPlace,B.FormDate as FormDate,B.Ded16ia From (" & CertificateNoSrtring1 & ") as A Left Join (" & PartBCertificateNoSrtring1 & ") as B On A.AssesseeNo=B.AssesseeNo and A.CertificateNo=B.CertificateNo Order by A.DeducteeName"
        End If
        ' This table becomes the main report's data source further down.
        rsCertificateInfo1 = GetTable(SqlStr)

        ' CertificateNoSrtring1 is reused from here on as the text of each subreport query, and is
        ' overwritten before every GetTable call.
        If (blnIsMySql = False) Then
            CertificateNoSrtring1 = "Select * From [TDS_TRACES_Form16_Payment_Summary] TracesForm16PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        Else
            CertificateNoSrtring1 = "Select * From TDS_TRACES_Form16_Payment_Summary as `TracesForm16PaymentSummary` Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        End If
        If chkSelectedRecord.Checked Then
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And CertificateNo ='" & strCertificateNo & "'"
        End If
        rsPaymentSummary1 = GetTable(CertificateNoSrtring1)

        If (blnIsMySql = False) Then
            CertificateNoSrtring1 = "Select * From [TDS_TRACES_Form16_Deduction10_Details] TracesForm16Section10 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        Else
            CertificateNoSrtring1 = "Select * From TDS_TRACES_Form16_Deduction10_Details as `TracesForm16Section10` Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        End If
        If chkSelectedRecord.Checked Then
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And CertificateNo ='" & strCertificateNo & "'"
        End If
        rsSection10deduction1 = GetTable(CertificateNoSrtring1)

        If (blnIsMySql = False) Then
            CertificateNoSrtring1 = "Select * From [TDS_TRACES_Form16_Other_Income_Details] TracesForm16OtherIncome Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        Else
            CertificateNoSrtring1 = "Select * From TDS_TRACES_Form16_Other_Income_Details as TracesForm16OtherIncome Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        End If
        If chkSelectedRecord.Checked Then
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And CertificateNo ='" & strCertificateNo & "'"
        End If
        rsOtherIncome1 = GetTable(CertificateNoSrtring1)

        If (blnIsMySql = False) Then
            CertificateNoSrtring1 = "Select * From [TDS_TRACES_Form16_Investment_Details] TracesForm16Investment Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        Else
            CertificateNoSrtring1 = "Select * From TDS_TRACES_Form16_Investment_Details as TracesForm16Investment Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        End If
        If chkSelectedRecord.Checked Then
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And CertificateNo ='" & strCertificateNo & "'"
        End If
        ' Investment and Chapter VI-A rows are listed in SectionID order.
        CertificateNoSrtring1 = CertificateNoSrtring1 & " Order By SectionID"
        rsInvestments = GetTable(CertificateNoSrtring1)

        If (blnIsMySql = False) Then
            CertificateNoSrtring1 = "Select * From [TDS_TRACES_Form16_ChapVIA_Details] TracesForm16ChapVIA Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        Else
            CertificateNoSrtring1 = "Select * From TDS_TRACES_Form16_ChapVIA_Details as TracesForm16ChapVIA Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        End If
        If chkSelectedRecord.Checked Then
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And CertificateNo ='" & strCertificateNo & "'"
        End If
        CertificateNoSrtring1 = CertificateNoSrtring1 & " Order By SectionID"
        rsChapVIA = GetTable(CertificateNoSrtring1)

        If (blnIsMySql = False) Then
            CertificateNoSrtring1 = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 TracesForm16AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        Else
            CertificateNoSrtring1 = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 as TracesForm16AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        End If
        If chkSelectedRecord.Checked Then
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And CertificateNo ='" & strCertificateNo & "'"
        End If
        If (blnIsMySql = False) Then
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If
        rsChallanInfo = GetTable(CertificateNoSrtring1)

        If (blnIsMySql = False) Then
            CertificateNoSrtring1 = "Select * From [TDS_TRACES_AnnexureII_TDS_Details_16] TracesForm16AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        Else
            CertificateNoSrtring1 = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 as TracesForm16AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And  FormType='16' "
        End If
        If chkSelectedRecord.Checked Then
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And CertificateNo ='" & strCertificateNo & "'"
        End If
        If (blnIsMySql = False) Then
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            CertificateNoSrtring1 = CertificateNoSrtring1 & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If
        rsChallanInfo1 = GetTable(CertificateNoSrtring1)

        ' Each checkbox maps to a named section of the report template. The names must match
        ' sections defined in TRACESForm16.rpt.
        If chkNotes.Checked Then
            Report.ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = False
        Else
            Report.ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
        End If

        If chkDoNotUseLegends.Checked Then
            Report.ReportToView.ReportDefinition.Sections("DetailSection5").SectionFormat.EnableSuppress = True
        Else
            Report.ReportToView.ReportDefinition.Sections("DetailSection5").SectionFormat.EnableSuppress = False
        End If

        If chkDoNotPrintAnnexureA.Checked Then
            Report.ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = True
        Else
            Report.ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = False
        End If

        ' The Part-B-only options run after the individual toggles above, so they override them.
        ' These seven sections stay suppressed even when chkNotes is ticked or annexures are
        ' allowed. Placing this block earlier would let those toggles show the sections again.
        If chkExportPartBOnly.Checked = True Or chkPreviewPartBOnly.Checked = True Then
            Report.ReportToView.ReportDefinition.Sections("GroupHeaderSection3").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("secPaymentSummary").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("secAnnexureII").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("secVerification1").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("DetailSection5").SectionFormat.EnableSuppress = True
        End If

        ' The subreport names must match the subreports embedded in the template. Each one
        ' receives only its own table.
        Report.ReportToView.SetDataSource(rsCertificateInfo1)
        Report.ReportToView.OpenSubreport("PaymentSummary").SetDataSource(rsPaymentSummary1)
        Report.ReportToView.OpenSubreport("Annexure").SetDataSource(rsChallanInfo)
        Report.ReportToView.OpenSubreport("AnnexureII").SetDataSource(rsChallanInfo1)

        Report.ReportToView.OpenSubreport("Section10Deduction").SetDataSource(rsSection10deduction1)
        Report.ReportToView.OpenSubreport("OtherIncome").SetDataSource(rsOtherIncome1)
        Report.ReportToView.OpenSubreport("Investment80CCE").SetDataSource(rsInvestments)
        Report.ReportToView.OpenSubreport("ChapVIA").SetDataSource(rsChapVIA)

        ' These fields take values straight from the form's text boxes. The employer field joins
        ' name and address on separate lines.
        SetCrText(Report.ReportToView, "txtAY2", txtAY.Text)
        SetCrText(Report.ReportToView, "txtTAN", txtTAN.Text)
        SetCrText(Report.ReportToView, "txtEmployerAddress", txtEmployerName.Text & vbNewLine & txtEmployerAddress.Text)
        SetCrText(Report.ReportToView, "txtAY", txtAY.Text)
        SetCrText(Report.ReportToView, "txtCITAddress", txtCITAddress.Text)
        SetCrText(Report.ReportToView, "txtCITCity", txtCITCity.Text)
        SetCrText(Report.ReportToView, "txtCityPin", txtCITPin.Text)
        ' Dates are written only when the masked text parses as a date, formatted like
        ' "01-Apr-2019". Otherwise the field keeps its template text.
        If IsDate(mskPeriodFrom.Text) = True Then
            SetCrText(Report.ReportToView, "txtPeriodFrom", CDate(mskPeriodFrom.Text).ToString("dd-MMM-yyyy"))
        End If
        If IsDate(mskPeriodTo.Text) = True Then
            SetCrText(Report.ReportToView, "txtPeriodTo", CDate(mskPeriodTo.Text).ToString("dd-MMM-yyyy"))
        End If
        SetCrText(Report.ReportToView, "txtDeductorPAN", txtEmployerPAN.Text)
        SetCrText(Report.ReportToView, "txtDeductorTAN", txtTAN.Text)
        If IsDate(mskLastUpdated.Text) = True Then
            SetCrText(Report.ReportToView, "txtLastUpdatedOn", CDate(mskLastUpdated.Text).ToString("dd-MMM-yyyy"))
        End If

        ' The verification block is filled twice: suffixes 1 and 2 here and 3 and 4 below. Each
        ' pair gets the same person, parentage, capacity, place and date.
        SetCrText(Report.ReportToView, "txtAuthorizePerson1", txtPersonResponsibleName.Text)
        SetCrText(Report.ReportToView, "txtAuthorizePerson2", txtPersonResponsibleName.Text)
        SetCrText(Report.ReportToView, "txtFatherName1", txtSonOrDaughterOf.Text)
        SetCrText(Report.ReportToView, "txtDesignation1", txtCapacity.Text)
        SetCrText(Report.ReportToView, "txtDesignation2", txtCapacity.Text)
        SetCrText(Report.ReportToView, "txtPlace1", txtPlace.Text)
        If IsDate(mskDate.Text) = True Then
            SetCrText(Report.ReportToView, "txtVerificationDate1", CDate(mskDate.Text).ToString("dd-MMM-yyyy"))
        End If
        If IsDate(mskDate.Text) = True Then
            SetCrText(Report.ReportToView, "txtVerificationDate2", CDate(mskDate.Text).ToString("dd-MMM-yyyy"))
        End If

        ' Second set of verification fields, filled with the same values as the first.
        SetCrText(Report.ReportToView, "txtAuthorizePerson3", txtPersonResponsibleName.Text)
        SetCrText(Report.ReportToView, "txtAuthorizePerson4", txtPersonResponsibleName.Text)
        SetCrText(Report.ReportToView, "txtFather2", txtSonOrDaughterOf.Text)
        SetCrText(Report.ReportToView, "txtDesignation3", txtCapacity.Text)
        SetCrText(Report.ReportToView, "txtDesignation4", txtCapacity.Text)
        SetCrText(Report.ReportToView, "txtPlace2", txtPlace.Text)
        ' The year prefix is compared as text, which orders four-digit years correctly. "2020-21"
        ' gives "2020" >= "2019", so the 4% health and education cess label is used, while
        ' "2018-19" gets the 3% education cess label.
        If txtAY.Text.Substring(0, 4) >= "2019" Then
            SetCrText(Report.ReportToView, "TextEduCess", "Health & Education cess @ 4% (on 14 & 15)")
        Else
            SetCrText(Report.ReportToView, "TextEduCess", "Education cess @ 3% (on 14 & 15)")
        End If

    End Sub

    ''' <summary>
    ''' Escapes a value for placement inside a single-quoted SQL literal. Nothing becomes an empty
    ''' string.
    ''' </summary>
    Private Function SqlLiteral(ByVal value As String) As String
        If value Is Nothing Then Return ""
        ' MySQL treats backslash as an escape character inside string literals, so backslashes are
        ' doubled only for MySQL, e.g. a\b becomes a\\b.
        If blnIsMySql Then value = value.Replace("\", "\\")
        ' Each single quote is doubled, e.g. O'Neil becomes O''Neil.
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Exports one Part B PDF per certificate in cboCertificateList, then passes the folders to
    ''' MergeAndSignCertificate. Runtime errors jump to L1. Errors raised inside Populate16Traces
    ''' are absorbed there and do not stop the export.
    ''' </summary>
    Private Sub cmdBulkExport_Click(sender As Object, e As EventArgs) Handles cmdBulkExport.Click
        Dim strSignedForm16Path As String
        On Error GoTo L1
        Dim strFileName As String
        Dim i As Long
        Cursor = Cursors.WaitCursor
        ' Demo licences stop here. A full licence continues only for products other than
        ' ETDS_STANDARD. Any other licence type falls through and continues.
        If LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE Then
            MsgBox("Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        ElseIf LicenseType = License_Type.LIC_VERSION Then
            ' The empty first case lets non-standard products through; only ETDS_STANDARD reaches
            ' the message and exit.
            Select Case LicenseProduct
                Case Is <> License_Product.ETDS_STANDARD
                Case Else
                    MsgBox("Bulk Export Facility available with ETDS Professional and ETDS Corporate Version only", MsgBoxStyle.Information)
                    Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If

        Dim strTracesPartAPath As String = ""
        Dim strMainPath As String = ""
        Dim strMergeForm16Path As String = ""
        Dim str12BAPath As String = ""

        txtStatus.Text = "Export Status :" & Environment.NewLine
        Dim tempStatus As String = txtStatus.Text
        ' txtPath is the Part-A folder. The PartB, MergeForm16 and SignedForm16 output folders are
        ' all created under it.
        If txtPath.Text = "" Then
            MsgBox("First provide TRACES Part-A Path (containing without signature pdf files)")
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' A missing folder skips the whole export, but control still passes through L0 so the
        ' cursor is restored.
        If Directory.Exists(txtPath.Text) = False Then
            MsgBox("Path does not exists. Please give correct Path", vbCritical)
        Else
            ' Forcing this on makes Populate16Traces filter every query by the current
            ' certificate, so each PDF holds a single certificate.
            chkSelectedRecord.Checked = True
            Dim intStartCertificateNo As Long = 0
            ' With chkStartCertificate ticked, the export resumes from the selected entry.
            ' Math.Max turns an index of -1 (nothing selected) into 0.
            If chkStartCertificate.Checked Then intStartCertificateNo = Me.cboCertificateList.SelectedIndex
            ' The loop reads txtCertificateNo, txtEmployeeName and txtEmployeePAN after each
            ' selection change, so those boxes must reflect the selected entry by the time they
            ' are read.
            For i = Math.Max(intStartCertificateNo, 0) To Me.cboCertificateList.Items.Count - 1
                Me.cboCertificateList.SelectedIndex = i
                ' The margin is stored through AddUpdateMargin at most once per change, because
                ' the flag is cleared right after.
                If blnMarginChange = True Then
                    Report.AddUpdateMargin("TRACES16", Val(txtLeft.Text), Val(txtTop.Text))
                    blnMarginChange = False
                End If
                ' Each certificate gets a newly loaded ReportDocument, so section suppression and
                ' data sources from the previous certificate do not carry over.
                If Report.ReportToView IsNot Nothing Then Report.ReportToView.Dispose()
                Report.ReportToView = Nothing
                Report.ReportToView = New ReportDocument
                Report.ReportToView.Load(Application.StartupPath & "\Reports\TRACESForm16.rpt", OpenReportMethod.OpenReportByDefault)
                ' Must follow Load, since Populate16Traces writes into the loaded report
                ' definition.
                Call Populate16Traces()
                ' Paper settings are applied after population and before export, fixing every PDF
                ' to portrait A4.
                Report.ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
                Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
                Dim pgMargins As PageMargins
                ' The margin boxes are scaled by 56.7, e.g. a value of 10 becomes 567.
                pgMargins.leftMargin = Val(txtLeft.Text) * 56.7
                pgMargins.topMargin = Val(txtTop.Text) * 56.7

                Report.ReportToView.PrintOptions.ApplyPageMargins(pgMargins)
                ' The file name is "certificate - employee - PAN". Brackets, asterisks, slashes
                ' and apostrophes become spaces, e.g. "C/12 - A (B) - P" becomes "C 12 - A  B  -
                ' P", before ReplaceSpecialCharacter runs.
                strFileName = (txtCertificateNo.Text & " - " & txtEmployeeName.Text & " - " & txtEmployeePAN.Text)
                strFileName = Replace(strFileName, "(", " ")
                strFileName = Replace(strFileName, "*", " ")
                strFileName = Replace(strFileName, "/", " ")
                strFileName = Replace(strFileName, "'", " ")
                strFileName = Replace(strFileName, ")", " ")
                strFileName = ReplaceSpecialCharacter(strFileName)
                txtStatus.Text = tempStatus & "Exporting Certificate " & strFileName & "..."
                ' Lets the status box repaint while the loop is still running.
                Application.DoEvents()
                strTracesPartAPath = txtPath.Text
                str12BAPath = txt12BAPath.Text

                ' The three output folders are rebuilt from txtPath on each pass and created when
                ' absent. strMainPath keeps the last value for the summary below.
                strMainPath = txtPath.Text & "\PartB"
                strMergeForm16Path = txtPath.Text & "\MergeForm16"
                strSignedForm16Path = txtPath.Text & "\SignedForm16"
                If Directory.Exists(strMainPath) = False Then
                    Directory.CreateDirectory(strMainPath)
                End If

                If Directory.Exists(strMergeForm16Path) = False Then
                    Directory.CreateDirectory(strMergeForm16Path)
                End If

                If Directory.Exists(strSignedForm16Path) = False Then
                    Directory.CreateDirectory(strSignedForm16Path)
                End If

                ' An existing PDF with the same name in PartB is written over. The report is
                ' disposed right after export, so the next pass starts clean.
                Report.ReportToView.ExportToDisk(ExportFormatType.PortableDocFormat, strMainPath & "\" & strFileName & ".pdf")
                Report.ReportToView.Dispose()
                Report.ReportToView = Nothing
            Next
            ' The count is the number of entries from the start index to the end, e.g. 50 entries
            ' starting at index 10 reports 40. An error in any pass jumps to L1 before this line,
            ' so this message and the merge step are skipped.
            txtStatus.Text = tempStatus & Environment.NewLine & (cboCertificateList.Items.Count - Math.Max(intStartCertificateNo, 0)).ToString & " Certificates Exported Successfully at " & strMainPath & Environment.NewLine
            ' Receives the Part-A folder, the PartB output folder, the folder from txt12BAPath,
            ' and the two created folders.
            MergeAndSignCertificate(strTracesPartAPath, strMainPath, str12BAPath, strMergeForm16Path, strSignedForm16Path)
        End If

L0:
        Cursor = Cursors.Default
        Exit Sub
' Shows the error text and disposes any half-built report, so the next export or preview starts
' without a stale ReportDocument.
L1:
        MsgBox("Error at frmForm16Traces : btnBulkExport " & vbNewLine & Err.Description, vbInformation)
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Dispose()
            Report.ReportToView = Nothing
        End If
        ' Returns to L0 so the wait cursor is also reset on the error path.
        Resume L0
    End Sub


End Class
