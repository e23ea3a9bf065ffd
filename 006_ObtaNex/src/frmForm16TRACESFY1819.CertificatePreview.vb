' Builds a Crystal Reports certificate from database rows for the assessee shown on the form, and
' either shows it in a preview window or exports one PDF per certificate in a batch. The preview
' button and the bulk export loop follow the same steps. Each loads the same .rpt file into the
' shared Report.ReportToView, then calls Populate16Traces, then sets the paper options.
' Populate16Traces must run after the load, because it runs six queries, binds the results to the
' main report and five named subreports, switches sections on or off from check boxes, and writes
' form values into named text objects of that loaded document. blnIsMySql picks the SQL dialect
' for every query. chkSelectedRecord narrows every query to the certificate in txtCertificateNo.
' The bulk path turns chkSelectedRecord on, steps through cboCertificateList, writes the PDFs into
' subfolders of txtPath, and finally hands the folders to MergeAndSignCertificate.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO

Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only a change in the fourth box recomputes the grand total, so edits to boxes 1 to 3 show up
    ''' in it the next time box 4 changes.
    ''' </summary>
    Private Sub txtTotalTaxDeposited4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalTaxDeposited4.TextChanged
        ' Val reads the leading number of each box and gives 0 for empty or non-numeric text. For
        ' example, "1200.25", "300.5", "" and "abc" give 1500.75, which is rounded to two decimals
        ' and written back as text.
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)
    End Sub

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        ' Any error jumps to ErrHandler1, which shows the message and resumes at ErrHandler to
        ' leave the sub, so the preview is not shown. Errors raised inside Populate16Traces are
        ' absorbed by its own On Error Resume Next and never arrive here.
        On Error GoTo ErrHandler1

        ' Preview is refused only when all three hold: blnETDSStandard is False, the licence is
        ' LIC_VERSION, and the product is ETDS_STANDARD. Every other combination falls through to
        ' building the report.
        If TaxPro_TDS.blnETDSStandard = False Then
            If TaxPro_TDS.LicenseType = License_Type.LIC_VERSION Then
                Select Case TaxPro_TDS.LicenseProduct
                    Case License_Product.ETDS_STANDARD
                        MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print" & " " & "Certificate generated in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                        Exit Sub
                End Select
            End If
        End If
        '***************************************************************************************************************************
        ' Final part which load and populate the report
        '***************************************************************************************************************************
        If blnMarginChange = True Then
            ' Left and top margins are stored under the key "TRACES16NewFY1819" through Val of the
            ' text boxes, so empty text stores 0. Clearing the flag means they are written once
            ' per change, not on every preview.
            Report.AddUpdateMargin("TRACES16NewFY1819", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ' The old document is disposed before a new one is made. The preview window gets
        ' whichever document is built here.
        If Report.ReportToView IsNot Nothing Then Report.ReportToView.Dispose()
        Report.ReportToView = Nothing

        Report.ReportToView = New ReportDocument

        ' The report file is looked for in a Reports folder under the application's start-up
        ' folder. Loading has to happen before Populate16Traces, which looks up sections and
        ' subreports by name in this document.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\TRACESForm16FY201819.rpt", OpenReportMethod.OpenReportByDefault)

        ' Populate16Traces skips any failing statement, so a missing section, subreport or text
        ' object name still lets the preview open with those parts unset.
        Call Populate16Traces()

        ' Portrait A4 is set on the document after the data is bound, and before the viewer
        ' receives it.
        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        ' The viewer is given the same object that Report.ReportToView holds, not a copy.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
' The normal path also falls into this label, and Exit Sub keeps it from running the error block
' below.
ErrHandler:
        Exit Sub
ErrHandler1:
        MsgBox("Error at frmForm16TRACESFY1819 : btnPreview_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and continues at ErrHandler, which exits.
        Resume ErrHandler
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal, and turns Nothing into an empty
    ''' string. MySQL also gets its backslashes doubled, so O'Neil\X becomes O''Neil\\X there and
    ''' O''Neil\X on the other database.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        If blnIsMySql = True Then
            strValue = Replace(strValue, "\", "\\")
        End If
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Fills the already loaded Report.ReportToView with data and text, so the caller must create
    ''' and load the document first. With On Error Resume Next each failing statement is skipped and
    ''' the next one runs, and no error reaches the caller.
    ''' </summary>
    Private Sub Populate16Traces()
        On Error Resume Next
        ' The tables are created up front, so if a GetTable call fails under Resume Next the
        ' variable still holds an empty table and SetDataSource binds no rows.
        Dim ds As New DataTable
        Dim dsPayment As New DataTable
        Dim dsAnnexure As New DataTable
        Dim dsAnnexureII As New DataTable
        Dim dsSection10 As New DataTable
        Dim dsChapVIA As New DataTable

        Dim strCertificateInfo As String
        Dim strPartBInfo As String
        Dim strSelectQuery As String

        '***************************************************************************************************************************
        ' Preparing Query for reading the data
        '***************************************************************************************************************************
        If blnIsMySql = False Then
            ' Every query in this method filters the same way. AssesseeNo is the numeric Val of
            ' the label, AY is the first four characters of txtAY ("2019-20" gives "2019"), and
            ' FormType is the form-level strFormType. The two branches differ only in how the
            ' table alias is quoted.
            strCertificateInfo = "Select * from [TDS_TRACES_Certificate_Info_16] [TRACES Certificate Info] Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        Else
            strCertificateInfo = "Select * from TDS_TRACES_Certificate_Info_16 as `TRACES Certificate Info` Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        End If

        ' When checked, the query is limited to the certificate number typed in txtCertificateNo.
        ' Otherwise every certificate of the assessee for that year and form type is read.
        If chkSelectedRecord.Checked Then
            strCertificateInfo = strCertificateInfo & " And CertificateNo='" & SqlText(txtCertificateNo.Text) & "'"
        End If
        '***************************************************************************************************************************
        ' Preparing Query for reading the PartB data
        '***************************************************************************************************************************
        If blnIsMySql = False Then
            ' Part B rows use the same assessee, year, form type and optional certificate filter,
            ' so the join below only pairs rows from the same selection.
            strPartBInfo = "Select * From [TDS_TRACES_Form_16New_PartB] [TRACES Form 16 PartB] Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        Else
            strPartBInfo = "Select * From TDS_TRACES_Form_16New_PartB as `TRACES Form 16 PartB` Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        End If
        If chkSelectedRecord.Checked Then
            strPartBInfo = strPartBInfo & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If

        ' The certificate columns are listed one by one with explicit aliases, so the report
        ' fields bound to them keep the same names whichever database is in use.
        strSelectQuery = "Select A.TotalTDSDeposited, A.AmtToWord, A.TotalTDSDeducted," & _
                         "A.AssesseeNo as  AssesseeNo ," & _
                         "A.AY as AY," & _
                         "A.FormType as FormType," & _
                         "A.CertificateNo as CertificateNo," & _
                         "A.DeducteeName as DeducteeName," & _
                         "A.DeducteePAN as DeducteePAN," & _
                         "A.Address1 as Address1," & _
                         "A.Address2 as Address2," & _
                         "A.Address3 as Address3," & _
                         "A.Address4 as Address4," & _
                         "A.Address5 as Address5, "

        If blnIsMySql = False Then
            ' On SQL Server the Part B columns are listed by name, and the ones starting with a
            ' digit are bracketed. The left join keeps certificates that have no Part B row, with
            ' their B columns null. It matches on AssesseeNo and CertificateNo only, because year
            ' and form type are already fixed inside both subqueries. Rows come out sorted by
            ' deductee name.
            strSelectQuery = strSelectQuery & " B.SalaryA," & _
                         "B.SalaryB," & _
                         "B.SalaryC," & _
                         "B.TotalGrossSalary," & _
                         "B.PreviousEmployerTaxableSal," & _
                         "B.TravelConcession10Of5," & _
                         "B.Gratuity10of10," & _
                         "B.CommutedPension10of10A," & _
                         "B.LeaveEncashment10Of10AA," & _
                         "B.HRA10of13A," & _
                         "B.OtherSection10Exempt," & _
                         "B.Deduction10," & _
                         "B.CurrEmployerSalaryAfterUnderSec10Ded," & _
                         "B.StandardDeduction," & _
                         "B.EntertainmentAllowance," & _
                         "B.ProfTax," & _
                         "B.Total16Deduction," & _
                         "B.IncomeChargeableToSalary," & _
                         "B.TotalHPIncome," & _
                         "B.TotalOtherIncome," & _
                         "B.TotalOtherSourceIncome," & _
                         "B.GrossTotalIncome," & _
                         "B.[80CGross]," & _
                         "B.[80CDeductible]," & _
                         "B.[80CCCGross]," & _
                         "B.[80CCCDeductible]," & _
                         "B.[80CCD1Gross]," & _
                         "B.[80CCD1Deductible]," & _
                         "B.[80CCEGross]," & _
                         "B.[80CCEDeductible]," & _
                         "B.[80CCD1BGross]," & _
                         "B.[80CCD1BDeductible]," & _
                         "B.[80CCD2Gross]," & _
                         "B.[80CCD2Deductible]," & _
                         "B.[80DGross]," & _
                         "B.[80DDeductible]," & _
                         "B.[80EGross]," & _
                         "B.[80EDeductible]," & _
                         "B.[80GGross]," & _
                         "B.[80GQualifying]," & _
                         "B.[80GDeductible]," & _
                         "B.[80TTAGross]," & _
                         "B.[80TTAQualifying]," & _
                         "B.[80TTADeductible]," & _
                         "B.[OtherChapVIAGross]," & _
                         "B.AggregateChapVIADeduction," & _
                         "B.TotalTaxableIncome," & _
                         "B.TaxOnTotalIncome," & _
                         "B.Rebate87A," & _
                         "B.Surcharge," & _
                         "B.EduCess," & _
                         "B.TaxPayable," & _
                         "B.Relief89," & _
                         "B.BalanceTaxPayable," & _
                         "B.TDSCurrEmployer," & _
                         "B.TDSPrevEmployer," & _
                         "B.TotalTDS," & _
                         "B.BalanceRefund," & _
                         "B.FormPlace," & _
                         "B.FormDate, B.OtherChapVIAQualifying, B.OtherChapVIADeductible " & _
                         " From (" & strCertificateInfo & ") as A Left Join (" & strPartBInfo & ") as B On A.AssesseeNo=B.AssesseeNo and A.CertificateNo=B.CertificateNo Order by A.DeducteeName"
        Else
            ' On MySQL all Part B columns are taken with B.*, so the column set here is wider than
            ' in the SQL Server list above.
            strSelectQuery = strSelectQuery & " B.*  From (" & strCertificateInfo & ") as A Left Join (" & strPartBInfo & ") as B On A.AssesseeNo=B.AssesseeNo and A.CertificateNo=B.CertificateNo Order by A.DeducteeName"
        End If

        '*************************************************************************************************************************
        ' Reading data for the report one by one
        '*************************************************************************************************************************
        ds = GetTable(strSelectQuery)

        '*************************************************************************************************************************
        ' Reading the PaymentSummary table
        '*************************************************************************************************************************
        If blnIsMySql = False Then
            ' Payment summary rows for the same selection feed the PaymentSummary subreport.
            strSelectQuery = "Select * From [TDS_TRACES_Form16_Payment_Summary] TracesForm16PaymentSummary Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        Else
            strSelectQuery = "Select * From TDS_TRACES_Form16_Payment_Summary as TracesForm16PaymentSummary Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        End If
        If chkSelectedRecord.Checked Then
            strSelectQuery = strSelectQuery & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If
        dsPayment = GetTable(strSelectQuery)

        '*************************************************************************************************************************
        ' Reading the 10(10BC) table
        '*************************************************************************************************************************
        If blnIsMySql = False Then
            ' Section 10 detail rows for the same selection feed the Section10Deduction subreport.
            strSelectQuery = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details TracesForm16Section10 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        Else
            strSelectQuery = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details as TracesForm16Section10 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        End If
        If chkSelectedRecord.Checked Then
            strSelectQuery = strSelectQuery & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If
        dsSection10 = GetTable(strSelectQuery)

        '*************************************************************************************************************************
        ' Reading the 6A table
        '*************************************************************************************************************************
        If blnIsMySql = False Then
            strSelectQuery = "Select * From [TDS_TRACES_Form16New_ChapVIA_Details] TracesForm16ChapVIA Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        Else
            strSelectQuery = "Select * From TDS_TRACES_Form16New_ChapVIA_Details as TracesForm16ChapVIA Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        End If
        If chkSelectedRecord.Checked Then
            strSelectQuery = strSelectQuery & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If
        ' ORDER BY is appended after the optional certificate filter, since it must come last in
        ' the statement. It makes the ChapVIA subreport list rows by SectionID.
        strSelectQuery = strSelectQuery & " Order By SectionID"
        dsChapVIA = GetTable(strSelectQuery)

        '*************************************************************************************************************************
        ' Reading the AnnexureI BIN
        '*************************************************************************************************************************
        If blnIsMySql = False Then
            strSelectQuery = "Select * From [TDS_TRACES_AnnexureI_BIN_Details_16] TracesForm16AnnexureI Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        Else
            strSelectQuery = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 as TracesForm16AnnexureI Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        End If
        If chkSelectedRecord.Checked Then
            strSelectQuery = strSelectQuery & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If
        If blnIsMySql = False Then
            ' Rows without a deposit date are dropped. Sorting converts the day/month/year text to
            ' a date, style 103 on SQL Server and str_to_date on MySQL. So 15/06/2018 sorts before
            ' 10/03/2019, although a plain text sort would put it after.
            strSelectQuery = strSelectQuery & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSelectQuery = strSelectQuery & " And TaxDepositedDate IS Not NULL Order By  CertificateNo,str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If

        dsAnnexure = GetTable(strSelectQuery)

        '*************************************************************************************************************************
        ' Reading the AnnexureII
        '*************************************************************************************************************************
        If blnIsMySql = False Then
            ' Annexure II rows use the same filter, null-date exclusion and date ordering as
            ' Annexure I.
            strSelectQuery = "Select * From [TDS_TRACES_AnnexureII_TDS_Details_16] TracesForm16AnnexureII Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        Else
            strSelectQuery = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 as TracesForm16AnnexureII Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='" & strFormType & "' "
        End If
        If chkSelectedRecord.Checked Then
            strSelectQuery = strSelectQuery & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If
        If blnIsMySql = False Then
            strSelectQuery = strSelectQuery & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSelectQuery = strSelectQuery & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If

        dsAnnexureII = GetTable(strSelectQuery)

        If chkNotes.Checked = True Then
            Report.ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = False
        Else
            Report.ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
        End If

        ' This check box is inverted compared with the notes one: checked means the legend section
        ' is hidden.
        If chkDoNotUseLegends.Checked = True Then
            Report.ReportToView.ReportDefinition.Sections("DetailSection5").SectionFormat.EnableSuppress = True
        Else
            Report.ReportToView.ReportDefinition.Sections("DetailSection5").SectionFormat.EnableSuppress = False
        End If

        If chkDoNotPrintAnnexureA.Checked = True Then
            Report.ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = True
        Else
            Report.ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = False
        End If

        ' Either Part B check box hides the same seven sections, so the output keeps only the
        ' parts not named here.
        If chkExportPartBOnly.Checked = True Or chkPreviewPartBOnly.Checked = True Then
            Report.ReportToView.ReportDefinition.Sections("GroupHeaderSection3").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("secPaymentSummary").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("secAnnexureII").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("secVerification1").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
            Report.ReportToView.ReportDefinition.Sections("DetailSection5").SectionFormat.EnableSuppress = True
        End If

        ' The main result goes to the main report, and each detail table goes to the subreport
        ' with the matching name. A name missing from the .rpt is skipped silently under Resume
        ' Next.
        Report.ReportToView.SetDataSource(ds)
        Report.ReportToView.OpenSubreport("PaymentSummary").SetDataSource(dsPayment)
        Report.ReportToView.OpenSubreport("Annexure").SetDataSource(dsAnnexure)
        Report.ReportToView.OpenSubreport("AnnexureII").SetDataSource(dsAnnexureII)
        Report.ReportToView.OpenSubreport("Section10Deduction").SetDataSource(dsSection10)
        Report.ReportToView.OpenSubreport("ChapVIA").SetDataSource(dsChapVIA)

        ' SetCrText writes values into named text objects. Some form values go to several objects:
        ' the TAN goes to txtTAN and txtDeductorTAN, and the employer name is joined to its
        ' address with a line break.
        Report.SetCrText(Report.ReportToView, "txtAY2", txtAY.Text)
        Report.SetCrText(Report.ReportToView, "txtTAN", txtTAN.Text)
        Report.SetCrText(Report.ReportToView, "txtEmployerAddress", txtEmployerName.Text & vbNewLine & txtEmployerAddress.Text)
        Report.SetCrText(Report.ReportToView, "txtAY", txtAY.Text)
        Report.SetCrText(Report.ReportToView, "txtCITAddress", txtCITAddress.Text)
        Report.SetCrText(Report.ReportToView, "txtCITCity", txtCITCity.Text)
        Report.SetCrText(Report.ReportToView, "txtCityPin", txtCITPin.Text)
        ' Period dates are written only when the masked text parses as a date, so an incomplete
        ' mask leaves these objects as they are. With an English culture, 01/04/2018 becomes
        ' 01-Apr-2018.
        If IsDate(mskPeriodFrom.Text) = True Then Report.SetCrText(Report.ReportToView, "txtPeriodFrom", CDate(mskPeriodFrom.Text).ToString("dd-MMM-yyyy"))
        If IsDate(mskPeriodTo.Text) = True Then Report.SetCrText(Report.ReportToView, "txtPeriodTo", CDate(mskPeriodTo.Text).ToString("dd-MMM-yyyy"))
        Report.SetCrText(Report.ReportToView, "txtDeductorPAN", txtEmployerPAN.Text)
        Report.SetCrText(Report.ReportToView, "txtDeductorTAN", txtTAN.Text)

        If IsDate(mskLastUpdated.Text) = True Then Report.SetCrText(Report.ReportToView, "txtLastUpdatedOn", CDate(mskLastUpdated.Text).ToString("dd-MMM-yyyy"))

        ' The responsible person, parent name, capacity and place are repeated into two sets of
        ' objects, 1/2 here and 3/4 below, so both verification blocks show the same values.
        Report.SetCrText(Report.ReportToView, "txtAuthorizePerson1", txtPersonResponsibleName.Text)
        Report.SetCrText(Report.ReportToView, "txtAuthorizePerson2", txtPersonResponsibleName.Text)
        Report.SetCrText(Report.ReportToView, "txtFatherName1", txtSonOrDaughterOf.Text)
        Report.SetCrText(Report.ReportToView, "txtDesignation1", txtCapacity.Text)
        Report.SetCrText(Report.ReportToView, "txtDesignation2", txtCapacity.Text)
        Report.SetCrText(Report.ReportToView, "txtPlace1", txtPlace.Text)
        ' Both verification date objects come from the single mskDate field, under the same parse
        ' check.
        If IsDate(mskDate.Text) = True Then Report.SetCrText(Report.ReportToView, "txtVerificationDate1", CDate(mskDate.Text).ToString("dd-MMM-yyyy"))
        If IsDate(mskDate.Text) = True Then Report.SetCrText(Report.ReportToView, "txtVerificationDate2", CDate(mskDate.Text).ToString("dd-MMM-yyyy"))


        Report.SetCrText(Report.ReportToView, "txtAuthorizePerson3", txtPersonResponsibleName.Text)
        Report.SetCrText(Report.ReportToView, "txtAuthorizePerson4", txtPersonResponsibleName.Text)
        Report.SetCrText(Report.ReportToView, "txtFather2", txtSonOrDaughterOf.Text)
        Report.SetCrText(Report.ReportToView, "txtDesignation3", txtCapacity.Text)
        Report.SetCrText(Report.ReportToView, "txtDesignation4", txtCapacity.Text)
        Report.SetCrText(Report.ReportToView, "txtPlace2", txtPlace.Text)
    End Sub

    ''' <summary>
    ''' Exports one PDF per entry in cboCertificateList, starting at the chosen certificate, into
    ''' txtPath\PartB, then merges and signs them. Every exit path puts the cursor back to default.
    ''' </summary>
    Private Sub cmdBulkExport_Click(sender As System.Object, e As System.EventArgs) Handles cmdBulkExport.Click
        On Error GoTo ErrHandler1
        Dim strCertificateName As String
        Dim intCount As Long
        Dim strFolderPath As String
        Dim strPartBPath As String
        Dim strMergeForm16Path As String
        Dim strSignForm16Path As String
        Dim strSourcePath As String
        Dim strStatus As String
        Dim intCertStartCount As Long

        Me.Cursor = Cursors.WaitCursor

        ' Demo licences, active or expired, are refused first. A full licence is then refused for
        ' the ETDS_STANDARD product. Unlike preview, blnETDSStandard is not checked.
        If LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE Then
            MsgBox("Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If TaxPro_TDS.LicenseType = License_Type.LIC_VERSION Then
            Select Case TaxPro_TDS.LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Bulk Export Facility available with ETDS Professional and ETDS Corporate Version only", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If

        strFolderPath = ""
        strPartBPath = ""
        strMergeForm16Path = ""
        strSourcePath = ""

        ' The status header is kept in strStatus, so each "Exporting" message replaces the
        ' previous one instead of piling up.
        txtStatus.Text = "Export Status :" & System.Environment.NewLine
        strStatus = txtStatus.Text

        ' txtPath must be non-empty and must exist. The empty check comes first, so an empty path
        ' gets its own message.
        If txtPath.Text = "" Then
            MsgBox("First provide TRACES Part-A Path (containing without signature pdf files)")
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf Directory.Exists(txtPath.Text) = False Then
            MsgBox("Path does not exists. Please give correct Path", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Turning chkSelectedRecord on makes each Populate16Traces call read only the certificate
        ' in txtCertificateNo. It stays checked after the export.
        chkSelectedRecord.Checked = True

        intCertStartCount = 0
        ' The start index is used only when chkStartCertificate is checked and an entry past the
        ' first is selected. With 10 entries and index 3 selected, indices 3 to 9 are exported,
        ' which is 7 certificates.
        If chkStartCertificate.Checked = True And cboCertificateList.SelectedIndex > 0 Then
            intCertStartCount = cboCertificateList.SelectedIndex
        End If

        For intCount = intCertStartCount To cboCertificateList.Items.Count - 1
            ' Selecting the entry comes before populating, so the report is built from
            ' txtCertificateNo and the other form fields as they stand after this selection.
            cboCertificateList.SelectedIndex = intCount
            '***************************************************************************************************************************
            ' Final part which load and populate the report
            '***************************************************************************************************************************
            If blnMarginChange = True Then
                ' A margin change is stored at most once, on the first pass after the change.
                Report.AddUpdateMargin("TRACES16NewFY1819", Val(txtLeft.Text), Val(txtTop.Text))
                blnMarginChange = False
            End If

            If Report.ReportToView IsNot Nothing Then Report.ReportToView.Dispose()
            Report.ReportToView = Nothing

            Report.ReportToView = New ReportDocument

            ' A fresh document is loaded for every certificate and disposed at the end of the
            ' pass, so no data carries over between certificates.
            Report.ReportToView.Load(Application.StartupPath & "\Reports\TRACESForm16FY201819.rpt", OpenReportMethod.OpenReportByDefault)

            Call Populate16Traces()

            Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
            Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

            ' The file name is certificate number, employee name and PAN joined by " - ". The
            ' characters ( * / ' ) become spaces before ReplaceSpecialCharacter runs, so "C1 - A/B
            ' (X) - P" becomes "C1 - A B  X  - P".
            strCertificateName = txtCertificateNo.Text & " - " & txtEmployeeName.Text & " - " & txtEmployeePAN.Text
            strCertificateName = Replace(strCertificateName, "(", " ")
            strCertificateName = Replace(strCertificateName, "*", " ")
            strCertificateName = Replace(strCertificateName, "/", " ")
            strCertificateName = Replace(strCertificateName, "'", " ")
            strCertificateName = Replace(strCertificateName, ")", " ")
            strCertificateName = ReplaceSpecialCharacter(strCertificateName)
            txtStatus.Text = strStatus & "Exporting Certificate " & strCertificateName & "..."
            ' DoEvents lets the status box repaint during the long loop. It also lets other queued
            ' UI events run between certificates.
            Application.DoEvents()

            ' The paths are rebuilt on each pass from txtPath. The PartB, MergeForm16 and
            ' SignedForm16 subfolders are created if missing, and txt12BAPath is carried along as
            ' the source path for the merge step.
            strFolderPath = txtPath.Text
            strSourcePath = txt12BAPath.Text
            strPartBPath = txtPath.Text & "\PartB"
            strMergeForm16Path = txtPath.Text & "\MergeForm16"
            strSignForm16Path = txtPath.Text & "\SignedForm16"

            If Directory.Exists(strPartBPath) = False Then
                ' Try to create the directory.
                Directory.CreateDirectory(strPartBPath)
            End If

            If Directory.Exists(strMergeForm16Path) = False Then
                ' Try to create the directory.
                Directory.CreateDirectory(strMergeForm16Path)
            End If

            If Directory.Exists(strSignForm16Path) = False Then
                ' Try to create the directory.
                Directory.CreateDirectory(strSignForm16Path)
            End If

            ' With chkBulkExport checked, BulkExportWordtoPdf writes the file under the
            ' certificate name into PartB. Otherwise Crystal Reports exports the PDF straight to
            ' PartB\<name>.pdf.
            If chkBulkExport.Checked Then
                Call BulkExportWordtoPdf(strCertificateName, txtPath.Text & "\PartB")
            Else
                Report.ReportToView.ExportToDisk(ExportFormatType.PortableDocFormat, strPartBPath & "\" & strCertificateName & ".pdf")
            End If
            ' Disposing on every pass leaves Report.ReportToView as Nothing once the loop ends
            ' normally.
            Report.ReportToView.Dispose()
            Report.ReportToView = Nothing
        Next

        ' Any error jumps out of the loop to ErrHandler1, so this count message and the merge run
        ' only when every pass finished. The count assumes every entry from the start index was
        ' exported.
        txtStatus.Text = strStatus & System.Environment.NewLine & (cboCertificateList.Items.Count - intCertStartCount).ToString & " Certificates Exported Successfully at " & strPartBPath & System.Environment.NewLine

        ' The merge and sign step receives the paths set during the last pass. If the loop never
        ' runs, the first four paths stay empty strings and strSignForm16Path stays Nothing.
        Call MergeAndSignCertificate(strFolderPath, strPartBPath, strSourcePath, strMergeForm16Path, strSignForm16Path)

' The normal path and the error path both end here, so the cursor is reset either way.
ErrHandler:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler1:
        MsgBox("Error at frmForm16TRACESFY1819 : btnBulkExport " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' The error path disposes the partly built document, so Report.ReportToView does not keep
        ' it after a failed export.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Dispose()
            Report.ReportToView = Nothing
        End If
        ' Resume clears the error and goes to ErrHandler to reset the cursor and exit.
        Resume ErrHandler
    End Sub
End Class
