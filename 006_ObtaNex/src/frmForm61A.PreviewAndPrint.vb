' Builds the Form 61A report for preview or printing and hands the grid of transaction details to
' shared print and Excel export helpers. Both report buttons follow the same order: license check,
' save of edited margins, a fresh load of the report file, filling its text fields through
' Populate61A, then paper and margin settings. The margin boxes and the two buttons share the
' blnMarginChange flag, and the result is left in ReportToView, which the preview viewer then
' takes as its source.
Imports FarPoint.Win.Spread

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        ' Any failure below jumps to L1, which reports it and resumes at L0 so the wait cursor is
        ' always put back.
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor

        ' Only when both conditions hold is the product checked, and only the ETDS_STANDARD
        ' product is stopped here; every other product falls through the empty Case Else.
        If Not blnETDSStandard And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Form in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    GoTo L0

                Case Else

            End Select
        End If

        Dim Margin As CrystalDecisions.Shared.PageMargins

        ' The flag is set by the margin boxes' TextChanged handlers, so margins are saved only
        ' after an edit and once per edit. CShort rounds to even: an entry of 12.5 is stored as
        ' 12, and a value beyond the Short range raises an error that ends the preview at L1.
        If blnMarginChange = True Then
            Call AddUpdateMargin("Form61A", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
            blnMarginChange = False
        End If

        ReportToView = Nothing
        ' A new document is made on each click, so no field values or print settings carry over
        ' from an earlier preview or print.
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument

        ReportToView.Load(Application.StartupPath & "\Reports\Form61A.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' Fields are filled after Load, because setting text on a report that has not been loaded
        ' has no fields to reach.
        Call Populate61A()

        ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4 'Paper Size A4

        ' Set new margins to new variables for assignment.
        Margin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        ' Val reads only the leading number, so "12.5mm" gives 12.5 and then CInt(708.75) = 709,
        ' while an empty or non-numeric box gives a margin of 0.
        Margin.topMargin = CInt(Val(txtTop.Text) * 56.7)

        ' Assign them to Crystal Report object.
        ReportToView.PrintOptions.ApplyPageMargins(Margin)

        ' The viewer form shows whatever document ReportToView holds at this moment.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmForm61A : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub Populate61A()
        ' Each field is set independently, so one failing call is skipped and the remaining fields
        ' are still filled.
        On Error Resume Next
        Call SetCrText(ReportToView, "txtName", txtName.Text.ToUpper)
        Call SetCrText(ReportToView, "txtPAN", txtPAN.Text.ToUpper)
        Call SetCrText(ReportToView, "txtTAN", txtTAN.Text.ToUpper)
        Call SetCrText(ReportToView, "txtFlat", txtFlat.Text.ToUpper)
        Call SetCrText(ReportToView, "txtReturnType", cboReturnType.Text.ToUpper)
        Call SetCrText(ReportToView, "txtFloor", txtFloor.Text.ToUpper)
        Call SetCrText(ReportToView, "txtBuilding", txtBuilding.Text.ToUpper)
        Call SetCrText(ReportToView, "txtBlock", txtSector.Text.ToUpper)
        Call SetCrText(ReportToView, "txtRoad", txtRoad.Text.ToUpper)
        Call SetCrText(ReportToView, "txtColony", txtColony.Text.ToUpper)
        Call SetCrText(ReportToView, "txtCity", txtCity.Text.ToUpper)
        ' District and state are shown as the looked-up code in brackets before the upper-cased
        ' name, in the form "[code] NAME".
        Call SetCrText(ReportToView, "txtDistrict", "[" & DistrictNameToCode(cboDistrict.Text, cboState.Text) & "] " & UCase(cboDistrict.Text))
        Call SetCrText(ReportToView, "txtState", "[" & StateNameToCode(cboState.Text) & "] " & UCase(cboState.Text))
        Call SetCrText(ReportToView, "txtPin", txtPin.Text.ToUpper)
        ' Only the first character of the status selection is printed; an empty selection prints
        ' nothing.
        Call SetCrText(ReportToView, "txtStatus", Strings.Left(cboStatus.Text, 1))
        Call SetCrText(ReportToView, "txtFY", mskFY.Text.ToUpper)
        Call SetCrText(ReportToView, "txtAddressCIB", txtAddressCIB.Text.ToUpper)
        Call SetCrText(ReportToView, "txtTotalTrans", txtTotalTransaction.Text.ToUpper)
        Call SetCrText(ReportToView, "txtValueTrans", txtTotalValueOfTrans.Text.ToUpper)
        Call SetCrText(ReportToView, "txtMedium", cboMedium.Text.ToUpper)
        Call SetCrText(ReportToView, "txtPRName", txtPRName.Text.ToUpper)
        Call SetCrText(ReportToView, "txtPRDesignation", txtDesignation.Text.ToUpper)
        Call SetCrText(ReportToView, "txtPRFatherName", txtPRFatherName.Text.ToUpper)
        Call SetCrText(ReportToView, "txtPlace", txtPlace.Text.ToUpper)
        Call SetCrText(ReportToView, "txtDate", txtDate.Text.ToUpper)
        ' The verification name repeats the responsible person's name rather than reading a
        ' separate box.
        Call SetCrText(ReportToView, "txtPRVerName", txtPRName.Text.ToUpper)
    End Sub
    Private Sub txtLeft_Enter(sender As Object, e As System.EventArgs) Handles txtLeft.Enter
        ' Selecting all on entry lets a typed value replace the old margin instead of being
        ' appended to it.
        txtLeft.SelectAll()
    End Sub
    Private Sub txtLeft_TextChanged(sender As Object, e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub
    Private Sub txtTop_Enter(sender As Object, e As System.EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub
    Private Sub txtTop_TextChanged(sender As Object, e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1

        ' Unlike the preview, this exits directly, which is safe here because the wait cursor has
        ' not yet been set.
        If Not blnETDSStandard And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Forms in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub

                Case Else

            End Select
        End If


        Dim Margin As CrystalDecisions.Shared.PageMargins

        If blnMarginChange = True Then
            Call AddUpdateMargin("Form61A", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
            blnMarginChange = False
        End If

        ' The cursor changes only after the license check and margin save, so an error in the save
        ' still reaches L1 and L0.
        Me.Cursor = Cursors.WaitCursor
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument

        ReportToView.Load(Application.StartupPath & "\Reports\Form61A.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
        ' Orientation is set before the fields here but after them in the preview; the two
        ' settings do not depend on each other.
        Call Populate61A()

        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4 'Paper Size A4

        ' Set new margins to new variables for assignment.
        Margin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        Margin.topMargin = CInt(Val(txtTop.Text) * 56.7)

        ' Assign them to Crystal Report object.
        ReportToView.PrintOptions.ApplyPageMargins(Margin)

        ' The print form is opened with ReportToView already loaded, filled and set to A4
        ' landscape with the entered margins.
        frmPrint.Show()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmForm61A : btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnPreviewPrintChallan_Click(sender As System.Object, e As System.EventArgs) Handles btnPreviewPrint.Click
        ' The title joins the name, the year label with dashes turned to underscores ("A-B"
        ' becomes "A_B") and the return type, separated by slashes.
        Call PrintSpreadSheet(sprTranDetail, txtName.Text & "/" & lblFY.Text.Replace("-", "_") & "/" & cboReturnType.Text & "-Form No. 61A Part-B (Transaction Details) ", "TaxPro e-TDS")
    End Sub

    Private Sub btnExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click
        ' The same transaction grid that is printed above is exported here.
        Call ExportSpreadsheetToExcel(sprTranDetail)
    End Sub

End Class
