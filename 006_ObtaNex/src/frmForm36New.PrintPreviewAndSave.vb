' Turns the appeal details typed into this form into a Crystal Reports document for preview or
' printing, and stores the same details as one database row per assessee number and financial
' year. Preview and Print follow one path: a license check, saving changed margins, loading the
' report file into ReportToView, filling its text objects through Populate36, then applying A4
' paper and the margins before another form is shown. Populate36 writes into ReportToView, so it
' must run after Load and before the print options are set. The margin boxes share the
' blnMarginCHange flag with both handlers, and the hover handlers take their images from
' frmAssesseeIndex.btnImage.
Partial Public Class frmForm36New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the image held in frmAssesseeIndex.btnImage.Image while the pointer is over the
    ''' button, and the MouseLeave handler puts back that control's BackgroundImage; Print and Close
    ''' use the same pair.
    ''' </summary>
    Private Sub btnPreview_MouseHover(sender As Object, e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Selecting all text on both Enter and GotFocus lets a new margin value replace the old one
    ''' without clearing the box first; txtTop does the same.
    ''' </summary>
    Private Sub txtLeft_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub

    Private Sub txtLeft_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub

    ''' <summary>
    ''' Any change to the text, including one made by code, marks the margins as changed, so the
    ''' next Preview or Print saves them through AddUpdateMargin.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginCHange = True
    End Sub

    Private Sub txtTop_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginCHange = True
    End Sub

    ''' <summary>
    ''' Builds the report the same way as btnPreview_Click but ends by showing frmPrint instead of a
    ''' viewer. Any runtime error, such as a missing report file, jumps to L1, shows its description
    ''' and leaves through L0.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        On Error GoTo L1

        ' Both conditions are evaluated, because And does not short-circuit. The handler stops
        ' with a message only when blnETDSStandard is False, the license type is LIC_VERSION and
        ' the product is ETDS_STANDARD; every other product goes on to print.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        Dim PageMargins As New CrystalDecisions.Shared.PageMargins

        ' Margins are stored under the key Form36New before the report is built. Val turns
        ' non-numeric text into 0 and reads text such as 12mm as 12.
        If blnMarginCHange = True Then
            AddUpdateMargin("Form36New", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The path is relative to the executable's folder; if the file is absent, Load raises an
        ' error that is caught at L1.
        ReportToView.Load(Application.StartupPath & "\Reports\Form36New.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        ' Must follow Load, since it writes into the document that was just loaded.
        Populate36()

        ReportToView.PrintOptions.PaperSize = CrystalDecisions.[Shared].PaperSize.PaperA4
        ' Crystal Reports page margins are given in twips. The entered value is multiplied by
        ' 56.7, so a Left entry of 10 becomes 567 and an empty box becomes 0.
        PageMargins.leftMargin = Val(txtLeft.Text) * 56.7
        PageMargins.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PageMargins)

        ' Shown only after the report has been loaded, filled and given its paper size and
        ' margins.
        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm36New: btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Copies each control's text into the report text object of the same name. Because of On Error
    ''' Resume Next, a failing SetCrText call, for example for an object the report lacks, is
    ''' skipped and the remaining fields are still set. The signatory name feeds three report
    ''' objects and the designation feeds two. cboDelayInFiling and txtAuthRepresentativeDesignation
    ''' are saved by SaveForm36 but are not passed here.
    ''' </summary>
    Private Sub Populate36()

        On Error Resume Next

        SetCrText(ReportToView, "txtTribunal", txtTribunal.Text)
        SetCrText(ReportToView, "txtAppealNo", txtAppealNo.Text)
        SetCrText(ReportToView, "txtAppealDate", txtAppealDate.Text)
        SetCrText(ReportToView, "txtAppellant", txtAppellant.Text)
        SetCrText(ReportToView, "txtRespondent", txtRespondent.Text)
        SetCrText(ReportToView, "txtAppellantName", txtAppellantName.Text)
        SetCrText(ReportToView, "txtAppellantDesignation", txtAppellantDesignation.Text)
        SetCrText(ReportToView, "txtAppellantPAN", txtAppellantPAN.Text)
        SetCrText(ReportToView, "txtAppellantTAN", txtAppellantTAN.Text)
        SetCrText(ReportToView, "txtAppellantAddress", txtAppellantAddress.Text)
        SetCrText(ReportToView, "cboAppellantState", cboAppellantState.Text)
        SetCrText(ReportToView, "txtAppellantPincode", txtAppellantPincode.Text)
        SetCrText(ReportToView, "txtAppellantPhoneMobile", txtAppellantPhoneMobile.Text)
        SetCrText(ReportToView, "txtAppellantEmail", txtAppellantEmail.Text)
        SetCrText(ReportToView, "txtRespondentName", txtRespondentName.Text)
        SetCrText(ReportToView, "txtRespondentDesignation", txtRespondentDesignation.Text)
        SetCrText(ReportToView, "txtRespondentPAN", txtRespondentPAN.Text)
        SetCrText(ReportToView, "txtRespondentTAN", txtRespondentTAN.Text)
        SetCrText(ReportToView, "txtRespondentAddress", txtRespondentAddress.Text)
        SetCrText(ReportToView, "cboRespondentState", cboRespondentState.Text)
        SetCrText(ReportToView, "txtRespondentPincode", txtRespondentPincode.Text)
        SetCrText(ReportToView, "txtRespondentPhoneMobile", txtRespondentPhoneMobile.Text)
        SetCrText(ReportToView, "txtRespondentEmail", txtRespondentEmail.Text)
        SetCrText(ReportToView, "txtAYInConnectionWithAppeal", txtAYInConnectionWithAppeal.Text)
        SetCrText(ReportToView, "txtAppealTotalIncomeDeclared", txtAppealTotalIncomeDeclared.Text)
        SetCrText(ReportToView, "txtAppealSectionOrderPassed", txtAppealSectionOrderPassed.Text)
        SetCrText(ReportToView, "mskAppealDateOfOrder", mskAppealDateOfOrder.Text)
        SetCrText(ReportToView, "mskAppealDateOfService", mskAppealDateOfService.Text)
        SetCrText(ReportToView, "txtAppealITAuthPassingOrder", txtAppealITAuthPassingOrder.Text)
        SetCrText(ReportToView, "txtAppealStateDistrictOfAO", txtAppealStateDistrictOfAO.Text)
        SetCrText(ReportToView, "txtSectionOrgOrderPassed", txtSectionOrgOrderPassed.Text)
        SetCrText(ReportToView, "txtAmtDisputTotalIncomeComputedByAO", txtAmtDisputTotalIncomeComputedByAO.Text)
        SetCrText(ReportToView, "txtAmtDisputTotalAmtAddOrDisallow", txtAmtDisputTotalAmtAddOrDisallow.Text)
        SetCrText(ReportToView, "txtAmtDisputAmtDisputedInAppeal", txtAmtDisputAmtDisputedInAppeal.Text)
        SetCrText(ReportToView, "txtAmtDisputTotalAmtOfPenaltyImposed", txtAmtDisputTotalAmtOfPenaltyImposed.Text)
        SetCrText(ReportToView, "txtAmtDisputAmtOfPenaltyDisputed", txtAmtDisputAmtOfPenaltyDisputed.Text)
        SetCrText(ReportToView, "txtAmtDisputOtherAmtDisputed", txtAmtDisputOtherAmtDisputed.Text)
        SetCrText(ReportToView, "txtGroundsOfAppeal1", txtGroundsOfAppeal1.Text)
        SetCrText(ReportToView, "txtTaxEffect1", txtTaxEffect1.Text)
        SetCrText(ReportToView, "txtGroundsOfAppeal2", txtGroundsOfAppeal2.Text)
        SetCrText(ReportToView, "txtTaxEffect2", txtTaxEffect2.Text)
        SetCrText(ReportToView, "txtGroundsOfAppeal3", txtGroundsOfAppeal3.Text)
        SetCrText(ReportToView, "txtTaxEffect3", txtTaxEffect3.Text)
        SetCrText(ReportToView, "txtTotalTaxEffect", txtTotalTaxEffect.Text)
        SetCrText(ReportToView, "txtBSRCode1", txtBSRCode1.Text)
        SetCrText(ReportToView, "mskDateOfPayment1", mskDateOfPayment1.Text)
        SetCrText(ReportToView, "txtChallanNo1", txtChallanNo1.Text)
        SetCrText(ReportToView, "txtChallanAmt1", txtChallanAmt1.Text)
        SetCrText(ReportToView, "txtBSRCode2", txtBSRCode2.Text)
        SetCrText(ReportToView, "mskDateOfPayment2", mskDateOfPayment2.Text)
        SetCrText(ReportToView, "txtChallanNo2", txtChallanNo2.Text)
        SetCrText(ReportToView, "txtChallanAmt2", txtChallanAmt2.Text)
        SetCrText(ReportToView, "txtSignatoryName", txtSignatoryName.Text)
        SetCrText(ReportToView, "txtSignatoryName2", txtSignatoryName.Text)
        SetCrText(ReportToView, "txtSignatoryDesignation", txtSignatoryDesignation.Text)
        SetCrText(ReportToView, "txtSignatoryDesignation2", txtSignatoryDesignation.Text)
        SetCrText(ReportToView, "txtNameOfAuthRepresentative", txtNameOfAuthRepresentative.Text)
        SetCrText(ReportToView, "txtPlace", txtPlace.Text)
        SetCrText(ReportToView, "mskVerificationDate", mskVerificationDate.Text)
        SetCrText(ReportToView, "txtVarName", txtSignatoryName.Text)

    End Sub

    ''' <summary>
    ''' Same steps as btnPrint_Click, except that an existing ReportToView is closed and disposed
    ''' first and the new document is bound to the viewer on frmPreview.
    ''' </summary>
    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1

        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        Dim PageMargins As New CrystalDecisions.Shared.PageMargins

        If blnMarginCHange = True Then
            AddUpdateMargin("Form36New", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ' Closing and disposing releases the earlier report before the field points to a new
        ' document. On the first preview the field is Nothing and this step is skipped.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form36New.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        Populate36()

        ReportToView.PrintOptions.PaperSize = CrystalDecisions.[Shared].PaperSize.PaperA4
        PageMargins.leftMargin = Val(txtLeft.Text) * 56.7
        PageMargins.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PageMargins)

        ' ReportSource is set before Show so the viewer opens with the newly filled report and its
        ' margins.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm36New : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveForm36()
    End Sub

    ''' <summary>
    ''' Upserts a single row in TDS_Form36New keyed by assessee number and financial year. The row
    ''' is fetched, filled from the controls, added if new, and written back through UpdateDataSet.
    ''' </summary>
    Private Sub SaveForm36()
        On Error GoTo L1

        Dim strQry As String
        Dim dtTable As New DataTable
        Dim drRow As DataRow

        Call CheckDatabaseConnection()

        ' Val makes the assessee number numeric, so non-numeric text gives 0. Doubling single
        ' quotes turns an FY value like ab'c into ab''c, so the quote cannot end the SQL string
        ' literal early.
        strQry = "Select * From TDS_Form36New Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(lblFY.Text, "'", "''") & "'"
        dtTable = GetTable(strQry)
        ' No match gives a new detached row; otherwise the first matching row is edited in place.
        ' If several rows share the key, only the first one is changed.
        If dtTable.Rows.Count = 0 Then
            drRow = dtTable.NewRow
        Else
            drRow = dtTable.Rows(0)
        End If

        ' Only AssesseeNo goes through Val; every other column gets the control text as typed. FY
        ' is stored unescaped because it is assigned to the row and not placed in SQL.
        drRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        drRow("FY") = lblFY.Text
        drRow("Tribunal") = txtTribunal.Text
        drRow("AppealNo") = txtAppealNo.Text
        drRow("AppealDateYear") = txtAppealDate.Text
        drRow("Appealant") = txtAppellant.Text
        drRow("Respondant") = txtRespondent.Text
        drRow("AppellantName") = txtAppellantName.Text
        drRow("AppellantDesignation") = txtAppellantDesignation.Text
        drRow("AppellantPAN") = txtAppellantPAN.Text
        drRow("AppellantTAN") = txtAppellantTAN.Text
        drRow("AppellantAddress") = txtAppellantAddress.Text
        drRow("AppellantState") = cboAppellantState.Text
        drRow("AppellantPincode") = txtAppellantPincode.Text
        drRow("AppellantPhoneMobile") = txtAppellantPhoneMobile.Text
        drRow("AppellantEmail") = txtAppellantEmail.Text
        drRow("RespondentName") = txtRespondentName.Text
        drRow("RespondentDesignation") = txtRespondentDesignation.Text
        drRow("RespondentPAN") = txtRespondentPAN.Text
        drRow("RespondentTAN") = txtRespondentTAN.Text
        drRow("RespondentAddress") = txtRespondentAddress.Text
        drRow("RespondentState") = cboRespondentState.Text
        drRow("RespondentPincode") = txtRespondentPincode.Text
        drRow("RespondentPhoneMobile") = txtRespondentPhoneMobile.Text
        drRow("RespondentEmail") = txtRespondentEmail.Text
        drRow("AYInConnectionWithAppeal") = txtAYInConnectionWithAppeal.Text
        drRow("AppealTotalIncomeDeclared") = txtAppealTotalIncomeDeclared.Text
        drRow("AppealSectionOrderPassed") = txtAppealSectionOrderPassed.Text
        drRow("AppealDateOfOrder") = mskAppealDateOfOrder.Text
        drRow("AppealDateOfService") = mskAppealDateOfService.Text
        drRow("AppealITAuthPassingOrder") = txtAppealITAuthPassingOrder.Text
        drRow("AppealStateDistrictOfAO") = txtAppealStateDistrictOfAO.Text
        drRow("SectionOrgOrderPassed") = txtSectionOrgOrderPassed.Text
        drRow("AmtDisputTotalIncomeComputedByAO") = txtAmtDisputTotalIncomeComputedByAO.Text
        drRow("AmtDisputTotalAmtAddOrDisallow") = txtAmtDisputTotalAmtAddOrDisallow.Text
        drRow("AmtDisputAmtDisputedInAppeal") = txtAmtDisputAmtDisputedInAppeal.Text
        drRow("AmtDisputTotalAmtOfPenaltyImposed") = txtAmtDisputTotalAmtOfPenaltyImposed.Text
        drRow("AmtDisputAmtOfPenaltyDisputed") = txtAmtDisputAmtOfPenaltyDisputed.Text
        drRow("AmtDisputOtherAmtDisputed") = txtAmtDisputOtherAmtDisputed.Text
        drRow("GroundsOfAppeal1") = txtGroundsOfAppeal1.Text
        drRow("TaxEffect1") = txtTaxEffect1.Text
        drRow("GroundsOfAppeal2") = txtGroundsOfAppeal2.Text
        drRow("TaxEffect2") = txtTaxEffect2.Text
        drRow("GroundsOfAppeal3") = txtGroundsOfAppeal3.Text
        drRow("TaxEffect3") = txtTaxEffect3.Text
        drRow("TotalTaxEffect") = txtTotalTaxEffect.Text
        drRow("DelayInFiling") = cboDelayInFiling.Text
        drRow("BSRCode1") = txtBSRCode1.Text
        drRow("DateOfPayment1") = mskDateOfPayment1.Text
        drRow("ChallanNo1") = txtChallanNo1.Text
        drRow("ChallanAmt1") = txtChallanAmt1.Text
        drRow("BSRCode2") = txtBSRCode2.Text
        drRow("DateOfPayment2") = mskDateOfPayment2.Text
        drRow("ChallanNo2") = txtChallanNo2.Text
        drRow("ChallanAmt2") = txtChallanAmt2.Text
        drRow("SignatoryName") = txtSignatoryName.Text
        drRow("SignatoryDesignation") = txtSignatoryDesignation.Text
        drRow("NameOfAuthRepresentative") = txtNameOfAuthRepresentative.Text
        drRow("AuthRepresentativeDesignation") = txtAuthRepresentativeDesignation.Text
        drRow("Place") = txtPlace.Text
        drRow("VerificationDate") = mskVerificationDate.Text

        ' NewRow does not attach the row, so the count is still 0 for a new record. The row is
        ' therefore added only once, after all its columns are set.
        If dtTable.Rows.Count = 0 Then
            dtTable.Rows.Add(drRow)
        End If

        ' UpdateDataSet receives the same query that fetched the row. A failure in a column
        ' assignment jumps to L1; UpdateDataSet reports its own failure and returns False. Either
        ' way the success message appears only when the row was written.
        If UpdateDataSet(strQry, dtTable) Then MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm36New : SaveForm36New " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
