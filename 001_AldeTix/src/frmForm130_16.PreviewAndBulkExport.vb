' Builds the Form 16 certificate report for the chosen deductor and year, either for on-screen
' preview or as one PDF per certificate, and can then digitally sign the exported PDFs.
' btnPreview_Click and each pass of BulkExport load a fresh ReportDocument into the shared
' ReportToView field and then call Populate16Traces. Populate16Traces queries the certificate,
' Part B, payment, section 10, Chapter VI-A and annexure tables, binds them to the main report and
' its subreports, and fills header text from the form's fields, so ReportToView must be loaded
' before it runs. BulkExport forces single-certificate filtering, walks the certificate list and
' exports each report. It then offers SignwithPFX, which signs every PDF in the output folder into
' a SignedForm16 subfolder.
Imports CrystalDecisions.CrystalReports.Engine
Imports Syncfusion.DocToPDFConverter

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click

        On Error GoTo ErrPart

        ' Preview is blocked only for a licensed copy whose product is the standard edition while
        ' blnETDSStandard is False. Demo licences and the other licensed products fall through to
        ' the preview.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            If LicenseProduct = License_Product.ETDS_STANDARD Then
                MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' Margins are saved under the "Form16NewFY1819" key only when the user has edited them.
        ' The flag is then cleared, so later previews do not write again until another edit.
        If blnMarginChange = True Then
            AddUpdateMargin("Form16NewFY1819", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ' ReportToView is a shared field that Populate16Traces and the viewer both read. The
        ' previous document is disposed before a new one is loaded, so each preview starts from
        ' the report's design-time state, including section suppression.
        If ReportToView IsNot Nothing Then ReportToView.Dispose()
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath + "\Reports\Form16FY201819.rpt")
        ' This must come after Load, because Populate16Traces sets sections, data sources and text
        ' objects on ReportToView.
        Populate16Traces()
        ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        Dim pgMargins As CrystalDecisions.Shared.PageMargins
        ' Margin text boxes are read as millimetres and converted to twips at about 56.7 per
        ' millimetre. For example, 10 gives 567. Val turns non-numeric text into 0, which gives a
        ' zero margin.
        pgMargins.leftMargin = Val(txtLeft.Text) * 56.7
        pgMargins.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(pgMargins)
        ' The viewer is shown modelessly and keeps a reference to ReportToView until the next
        ' preview replaces it.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
ExitPart:
        Exit Sub
ErrPart:
        ' Any failure while loading or filling the report ends up here. Resume ExitPart clears the
        ' error and leaves the handler.
        MsgBox("Error at frmForm130_16 : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    Private Sub Populate16Traces()
        ' With Resume Next, a failing query or a missing report section is skipped silently. The
        ' report is then bound to whatever tables were filled, possibly empty ones.
        On Error Resume Next
        Dim tblMain As New DataTable
        Dim tblPayment As New DataTable
        Dim tblAnnexure As New DataTable
        Dim tblAnnexureII As New DataTable
        Dim tblSection10 As New DataTable
        Dim tblChapVIA As New DataTable
        Dim strSQL As String
        Dim strCertificateInfoSQL As String
        Dim strPartBInfoSQL As String
        Dim strFormType As String = ""

        ' The radio buttons pick which FormType rows are read. If none is checked, strFormType
        ' stays empty and every query matches FormType=''.
        If radManual.Checked = True Then
            strFormType = "16New-Manual"
        ElseIf rad24Q.Checked = True Then
            strFormType = "16New-24Q"
        ElseIf radComputation.Checked = True Then
            strFormType = "16New-Corporate"
        End If

        If blnIsMySql = False Then
            ' Every query filters on the assessee number and the first four characters of the
            ' assessment-year text. For example, "2019-20" becomes '2019'. The SQL Server and
            ' MySQL branches differ only in how the alias is quoted.
            strCertificateInfoSQL = "Select * From [TDS_TRACES_Certificate_Info_16] [TRACES Certificate Info] Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        Else
            strCertificateInfoSQL = "Select * from TDS_TRACES_Certificate_Info_16 as  `TRACES Certificate Info`  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        End If

        ' With chkSelectedRecord checked, each query below is narrowed to the one certificate in
        ' txtCertificateNo. BulkExport relies on this to produce one certificate per file.
        If chkSelectedRecord.Checked = True Then
            strCertificateInfoSQL = strCertificateInfoSQL & " And CertificateNo='" & SqlText(txtCertificateNo.Text) & "'"
        End If

        If blnIsMySql = False Then
            strPartBInfoSQL = "Select * From [TDS_TRACES_Form_16New_PartB] [TRACES Form 16New PartB] Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        Else
            strPartBInfoSQL = "Select * From TDS_TRACES_Form_16New_PartB as `TRACES Form 16New PartB` Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        End If

        If chkSelectedRecord.Checked = True Then
            strPartBInfoSQL = strPartBInfoSQL & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If

        ' The certificate header rows (A) are left-joined to Part B rows (B) on assessee and
        ' certificate number. A certificate without Part B data still prints, with empty Part B
        ' fields. Rows are ordered by deductee name.
        strSQL = "Select A.TotalTDSDeposited, A.PeriodFrom,A.PeriodTo, A.AmtToWord, A.TotalTDSDeducted,A.AssesseeNo,A.AY,A.FormType,A.CertificateNo,A.DeducteeName,A.DeducteePAN,A.Address1,A.Address2,A.Address3,A.Address4,A.Address5,"
        If blnIsMySql = False Then
            ' The SQL Server branch lists the Part B columns one by one, bracketing names that
            ' begin with a digit such as [80CGross]. The MySQL branch takes B.* instead.
            strSQL = strSQL & " B.OptedNewRegime,B.SalaryA,B.SalaryB,B.SalaryC,B.TotalGrossSalary,B.PreviousEmployerTaxableSal,B.TravelConcession10Of5,B.Gratuity10of10,B.CommutedPension10of10A,B.LeaveEncashment10Of10AA,B.HRA10of13A,B.OtherSection10Exempt,B.Deduction10,B.CurrEmployerSalaryAfterUnderSec10Ded,B.StandardDeduction,B.EntertainmentAllowance,B.ProfTax,B.Total16Deduction,B.IncomeChargeableToSalary,B.TotalHPIncome,B.TotalOtherIncome,B.TotalOtherSourceIncome,B.GrossTotalIncome,B.[80CGross],B.[80CDeductible],B.[80CCCGross],B.[80CCCDeductible],B.[80CCD1Gross],B.[80CCD1Deductible],B.[80CCEGross],B.[80CCEDeductible],B.[80CCD1BGross],B.[80CCD1BDeductible],B.[80CCD2Gross],B.[80CCD2Deductible],B.[80DGross],B.[80DDeductible],B.[80EGross],B.[80EDeductible],B.[80GGross],B.[80GQualifying],B.[80GDeductible],B.[80TTAGross],B.[80TTAQualifying],B.[80TTADeductible],B.[OtherChapVIAGross],B.AggregateChapVIADeduction,B.TotalTaxableIncome,B.TaxOnTotalIncome,B.Rebate87A,B.Surcharge,B.EduCess,B.TaxPayable,B.Relief89,B.BalanceTaxPayable,B.TDSCurrEmployer,B.TDSPrevEmployer,B.TotalTDS,B.BalanceRefund,B.FormPlace,B.FormDate, B.OtherChapVIAQualifying, B.OtherChapVIADeductible "
            strSQL = strSQL & " From (" & strCertificateInfoSQL & ") as A Left Join (" & strPartBInfoSQL & ") as B On A.AssesseeNo=B.AssesseeNo and A.CertificateNo=B.CertificateNo Order by A.DeducteeName"
        Else
            strSQL = strSQL & "B.* From (" & strCertificateInfoSQL & ") as A Left Join (" & strPartBInfoSQL & ") as B On A.AssesseeNo=B.AssesseeNo and A.CertificateNo=B.CertificateNo Order by A.DeducteeName"
        End If

        ' tblMain feeds the main report. Each later table feeds one subreport and uses the same
        ' assessee, year, form-type and optional certificate filters, so all parts stay
        ' consistent.
        tblMain = GetTable(strSQL)

        'Payment Detail - Income Tax TDS Deposited
        If blnIsMySql = False Then
            strSQL = "Select * From [TDS_TRACES_Form16_Payment_Summary] TracesForm16PaymentSummary Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        Else
            strSQL = "Select * From TDS_TRACES_Form16_Payment_Summary as `TracesForm16PaymentSummary` Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        End If

        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If
        tblPayment = GetTable(strSQL)

        'Other Deduction details under section 10 of Income Tax Act
        If blnIsMySql = False Then
            strSQL = "Select * From [TDS_TRACES_Form16New_OtherDeduction10_Details] TracesForm16Section10 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        Else
            strSQL = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details as `TracesForm16Section10`  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        End If

        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If
        tblSection10 = GetTable(strSQL)

        'Chapter VI - A Deduction /Eligible Deduction
        If blnIsMySql = False Then
            strSQL = "Select * From [TDS_TRACES_Form16New_ChapVIA_Details] TracesForm16ChapVIA Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        Else
            strSQL = "Select * From TDS_TRACES_Form16New_ChapVIA_Details as TracesForm16ChapVIA  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        End If
        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If

        ' Chapter VI-A rows are ordered by SectionID, so deductions print in a fixed section
        ' order.
        strSQL = strSQL & " Order By SectionID"
        tblChapVIA = GetTable(strSQL)

        'Annexure
        If blnIsMySql = False Then
            strSQL = "Select * From [TDS_TRACES_AnnexureI_BIN_Details_16] TracesForm16AnnexureI Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        Else
            strSQL = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 as TracesForm16AnnexureI Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        End If
        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If
        'To Deposited date in case there are more than one Joining year of employee
        If blnIsMySql = False Then
            ' Rows with no deposit date are excluded. The rest are sorted per certificate by the
            ' text date read as day/month/year (SQL Server style 103). For example, '05/04/2019'
            ' sorts as 5 April.
            strSQL = strSQL & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSQL = strSQL & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, str_to_date(TaxDepositedDate,'%d/%m/%YYYY')"
        End If
        tblAnnexure = GetTable(strSQL)


        If blnIsMySql = False Then
            strSQL = "Select * From [TDS_TRACES_AnnexureII_TDS_Details_16] TracesForm16AnnexureII Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        Else
            strSQL = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 as TracesForm16AnnexureII Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "' And FormType='" & strFormType & "'"
        End If
        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateNo ='" & SqlText(txtCertificateNo.Text) & "'"
        End If
        'To Deposited date in case there are more than one Joining year of employee
        If blnIsMySql = False Then
            strSQL = strSQL & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSQL = strSQL & " And TaxDepositedDate IS Not NULL Order By  CertificateNo, str_to_date(TaxDepositedDate,'%d/%m/%YYYY')"
        End If
        tblAnnexureII = GetTable(strSQL)


        ' The notes section is shown only when chkNotes is ticked.
        If chkNotes.Checked = True Then
            ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = False
        Else
            ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
        End If

        If chkDoNotPrintAnnexureA.Checked = True Then
            ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = True
        Else
            ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = False
        End If


        ' Part-B-only mode hides every Part A and annexure section as well as the notes. Because
        ' it runs after the notes and annexure settings above, it overrides them.
        If chkExportPartBOnly.Checked = True Then
            ReportToView.ReportDefinition.Sections("GroupHeaderSection3").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secPaymentSummary").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secAnnexureII").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secVerification1").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
        End If

        ' Part-B-only preview applies the same suppression as Part-B-only export. Either box alone
        ' is enough.
        If chkPreviewPartBOnly.Checked = True Then
            ReportToView.ReportDefinition.Sections("GroupHeaderSection3").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secPaymentSummary").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secAnnexureI").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secAnnexureII").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secVerification1").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
        End If

        ' This is only ever switched on. It returns to the report's design default because every
        ' preview or export reloads the document.
        If chkAlwaysStartPartBinNewPage.Checked = True Then
            ReportToView.ReportDefinition.Sections("secPartB").SectionFormat.EnableNewPageBefore = True
        End If

        ' The main table and the five subreport tables are bound by subreport name. Each name must
        ' exist in Form16FY201819.rpt, or the bind is skipped under Resume Next.
        ReportToView.SetDataSource(tblMain)
        ReportToView.OpenSubreport("PaymentSummary").SetDataSource(tblPayment)
        ReportToView.OpenSubreport("Annexure").SetDataSource(tblAnnexure)
        ReportToView.OpenSubreport("AnnexureII").SetDataSource(tblAnnexureII)

        ReportToView.OpenSubreport("Section10Deduction").SetDataSource(tblSection10)

        ReportToView.OpenSubreport("ChapVIA").SetDataSource(tblChapVIA)


        ' The remaining header and verification values come from the form's text boxes, not from
        ' the database. Several report objects receive the same value, such as the responsible
        ' person's name, once for each place it appears.
        SetCrText(ReportToView, "txtAY2", txtAY.Text)
        SetCrText(ReportToView, "txtTAN", txtTAN.Text)
        SetCrText(ReportToView, "txtEmployerName", txtEmployerName.Text)
        SetCrText(ReportToView, "txtEmployerAddress", txtEmployerAddress.Text)
        SetCrText(ReportToView, "txtAY", txtAY.Text)
        SetCrText(ReportToView, "txtCITAddress", txtCITAddress.Text)
        SetCrText(ReportToView, "txtCITCity", txtCITCity.Text)
        SetCrText(ReportToView, "txtCityPin", txtCITPin.Text)

        ' Period dates are set only when the masked text parses as a date, formatted like
        ' 01-Apr-2019. Otherwise the report keeps its design-time text.
        If IsDate(mskPeriodFrom.Text) Then SetCrText(ReportToView, "txtPeriodFrom", CDate(mskPeriodFrom.Text).ToString("dd-MMM-yyyy"))
        If IsDate(mskPeriodTo.Text) Then SetCrText(ReportToView, "txtPeriodTo", CDate(mskPeriodTo.Text).ToString("dd-MMM-yyyy"))


        SetCrText(ReportToView, "txtDeductorPAN", txtEmployerPAN.Text)
        SetCrText(ReportToView, "txtDeductorTAN", txtTAN.Text)
        SetCrText(ReportToView, "txtAuthorizePerson1", txtPersonResponsibleName.Text)


        SetCrText(ReportToView, "txtAuthorizePerson2", txtPersonResponsibleName.Text)
        SetCrText(ReportToView, "txtFatherName1", txtSonOrDaughterOf.Text)
        SetCrText(ReportToView, "txtDesignation1", txtCapacity.Text)
        SetCrText(ReportToView, "txtDesignation2", txtCapacity.Text)
        SetCrText(ReportToView, "txtPlace1", txtPlace.Text)
        ' The verification date goes into both verification blocks, and only when it is a valid
        ' date.
        If IsDate(mskDate.Text) Then SetCrText(ReportToView, "txtVerificationDate1", CDate(mskDate.Text).ToString("dd-MMM-yyyy"))
        If IsDate(mskDate.Text) Then SetCrText(ReportToView, "txtVerificationDate2", CDate(mskDate.Text).ToString("dd-MMM-yyyy"))
        SetCrText(ReportToView, "txtAuthorizePerson3", txtPersonResponsibleName.Text)


        SetCrText(ReportToView, "txtAuthorizePerson4", txtPersonResponsibleName.Text)
        SetCrText(ReportToView, "txtFather2", txtSonOrDaughterOf.Text)
        SetCrText(ReportToView, "txtDesignation3", txtCapacity.Text)
        SetCrText(ReportToView, "txtDesignation4", txtCapacity.Text)
        SetCrText(ReportToView, "txtPlace2", txtPlace.Text)

    End Sub

    Private Sub cmdBulkExport_Click(sender As Object, e As EventArgs) Handles cmdBulkExport.Click
        BulkExport()
    End Sub

    ''' <summary>
    ''' The cursor is reset to default on each early exit, because the export loop can take a long
    ''' time.
    ''' </summary>
    Public Sub BulkExport()
        Dim strFileName As String

        Me.Cursor = Cursors.WaitCursor


        ' Bulk export is refused for demo licences, whether active or expired, and for the
        ' licensed standard product.
        If LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE Then
            MsgBox("Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If LicenseType = License_Type.LIC_VERSION Then
            If LicenseProduct = License_Product.ETDS_STANDARD Then
                MsgBox("Bulk Export Facility available with ETDS Professional and ETDS Corporate Version only", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' The output folder must already exist. It is not created here, unlike the SignedForm16
        ' folder in SignwithPFX.
        If System.IO.Directory.Exists(txtPath.Text) = False Then
            MsgBox("Path does not exists. Please give correct Path", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        ' Forces per-certificate filtering in Populate16Traces, so each exported file holds
        ' exactly one certificate. The checkbox stays ticked after the export.
        chkSelectedRecord.Checked = True

        Dim lngI As Long
        Dim lngStartIndex As Long
        lngStartIndex = 0
        ' With chkStartCertificate ticked, export starts from the certificate currently selected
        ' in the list instead of the first one.
        If chkStartCertificate.Checked = True Then lngStartIndex = cboCertificateList.SelectedIndex


        For lngI = lngStartIndex To cboCertificateList.Items.Count - 1
            ' Populate16Traces and the file name below read txtCertificateNo and the employee
            ' fields, so these must reflect the list entry selected here.
            cboCertificateList.SelectedIndex = lngI
            If blnMarginChange = True Then
                AddUpdateMargin("Form16NewFY1819", Val(txtLeft.Text), Val(txtTop.Text))
                blnMarginChange = False
            End If

            ' A new document is loaded for each certificate, so suppression and data from the
            ' previous pass do not carry over.
            If ReportToView IsNot Nothing Then ReportToView.Dispose()
            ReportToView = Nothing
            ReportToView = New ReportDocument
            ReportToView.Load(Application.StartupPath + "\Reports\Form16FY201819.rpt")
            Populate16Traces()
            ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
            ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

            ' The file name is "certificate - employee name - PAN" with characters that are unsafe
            ' in paths turned into spaces. For example, "A/12 - Rao (Jr) - PAN" becomes "A 12 -
            ' Rao  Jr  - PAN". ReplaceSpecialCharacter then applies its own cleanup.
            strFileName = txtCertificateNo.Text & " - " & txtEmployeeName.Text & " - " & txtEmployeePAN.Text
            strFileName = Replace(strFileName, "(", " ")
            strFileName = Replace(strFileName, "*", " ")
            strFileName = Replace(strFileName, "/", " ")
            strFileName = Replace(strFileName, "'", " ")
            strFileName = Replace(strFileName, ")", " ")
            strFileName = Replace(strFileName, ",", " ")
            strFileName = Replace(strFileName, """""", " ")
            strFileName = ReplaceSpecialCharacter(strFileName)
            ' When chkBulkExport is ticked, the PDF is produced through BulkExportWordtoPdf.
            ' Otherwise Crystal writes it directly to <path>\<name>.pdf, replacing any file with
            ' the same name.
            If chkBulkExport.Checked = True Then
                BulkExportWordtoPdf(strFileName, txtPath.Text)
            Else
                ReportToView.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, txtPath.Text + "\" + strFileName + ".pdf")
            End If
            ' Each report is disposed at the end of its pass to release the document before the
            ' next certificate is loaded.
            ReportToView.Dispose()
            ReportToView = Nothing
        Next lngI

        Dim Response As Integer
        ' Signing is offered only after the whole loop has finished. It works on the folder
        ' contents, not on a list of the files just written.
        Response = MsgBox("Certificate Exported Successfully at " & txtPath.Text & Environment.NewLine & "Do you want to Digitally Sign the Certificate PDF File? (make sure USB Token is plugged in)", vbInformation + vbYesNo)
        If Response = vbYes Then
            SignwithPFX()
        End If
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub SignwithPFX()
        On Error GoTo ErrPart
        Me.Cursor = Cursors.WaitCursor
        Dim objAdptr As New OleDb.OleDbDataAdapter
        Dim objTable As New DataSet
        Dim lngCertificateIndex As Integer
        Dim arrResult As Object

        lngCertificateIndex = 0


        ' The success count shown at the end is Processed, which this method only resets to zero.
        Processed = 0
        Dim strSignedFormPath As String
        Dim objCert As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing

        ' Signed copies go to a SignedForm16 subfolder under the export path, created on demand,
        ' so the unsigned originals are kept.
        strSignedFormPath = txtPath.Text & "\SignedForm16"

        If System.IO.Directory.Exists(strSignedFormPath) = False Then
            System.IO.Directory.CreateDirectory(strSignedFormPath)
        End If

        Dim store As System.Security.Cryptography.X509Certificates.X509Store = Nothing
        ' Certificates are read from the current user's personal store. A USB token's certificates
        ' show up there when the token is plugged in.
        store = New System.Security.Cryptography.X509Certificates.X509Store(System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
        store.Open(System.Security.Cryptography.X509Certificates.OpenFlags.OpenExistingOnly)
        Dim isExist As Boolean = True

        ' The store can be closed right after Find, because the returned collection is used on its
        ' own. Passing True for validOnly keeps only certificates that pass validation.
        Dim myCertificates As System.Security.Cryptography.X509Certificates.X509Certificate2Collection = store.Certificates.Find(System.Security.Cryptography.X509Certificates.X509FindType.FindByIssuerName, "", True)
        store.Close()

        ' Check for valid or invalid existing certificate
        If myCertificates.Count = 0 Then
            MessageBox.Show("You don't have any valid digital certificate installed. Digital Signing of Certificate Failed. Checked USB Token is pluged in or not.", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim selobj As System.Security.Cryptography.X509Certificates.X509Certificate2Collection

        ' objCert starts as Nothing, so the user is always asked to choose a certificate.
        ' Cancelling the picker returns an empty collection and ends the signing.
        If objCert Is Nothing Then
            selobj = System.Security.Cryptography.X509Certificates.X509Certificate2UI.SelectFromCollection(myCertificates, Nothing, Nothing, System.Security.Cryptography.X509Certificates.X509SelectionFlag.SingleSelection)
            If selobj.Count > 0 Then
                objCert = selobj(0)
            Else
                MessageBox.Show("Certificate not found")
                Exit Sub
            End If
        End If

        Dim lngCntr As Integer = 0
        Dim strTokens(50000) As String
        ' Only the top level of the export folder is scanned. Every file whose name ends in "pdf"
        ' (any case) is signed, including ones from earlier exports.
        For Each File As String In My.Computer.FileSystem.GetFiles(txtPath.Text)
            On Error GoTo ErrPart
            If UCase(Microsoft.VisualBasic.Right(File, 3)) = UCase("pdf") Then
                ' The bare file name is the last segment after splitting on "\". The signed copy
                ' keeps that same name inside SignedForm16.
                arrResult = Split(File, "\")
                strTokens(lngCntr) = arrResult(arrResult.length - 1)

                ' The same selected certificate is used for every file, and each file is signed on
                ' all pages.
                If CreateSignatureAllPages(File, strSignedFormPath + "\" + strTokens(lngCntr), "", "", "", "", True, "", objCert) = True Then

                End If
                lngCntr = lngCntr + 1
            End If

        Next File
        MsgBox(Processed.ToString & " file(s) signed successfully." + Environment.NewLine + "Signed Certificates available at " + strSignedFormPath)
        Me.Cursor = Cursors.Default
        Exit Sub

' Any error in the store access, the picker or signing lands here. The store is closed before the
' message, and signing stops at the file that failed.
ErrPart:
        If store IsNot Nothing Then store.Close()
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Exit Sub

    End Sub

End Class
