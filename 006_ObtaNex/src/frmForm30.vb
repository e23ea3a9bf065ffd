' Collects the details for a Form 30 printout, fills a Crystal report with them and sends it to
' preview or print. On load, the fields are prefilled from the open assessee form, and the saved
' page margins are read for "Form30". Preview and Print both follow the same path. They check the
' license, save the margins if they were edited, load the report into the shared ReportToView,
' fill its text fields and set A4 paper and margins. Only then do they open the preview or print
' window. blnMarginChange links the margin text boxes to the saving step.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmForm30

    ''' <summary>
    ''' True once either margin box has been edited after load; it decides whether Preview or Print
    ''' writes the margins back.
    ''' </summary>
    Private blnMarginChange As Boolean

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        On Error GoTo PreviewErr

        ' Preview is refused only when all three hold: blnETDSStandard is False, the license type
        ' is the licensed version, and the product is the standard one. Any other mix goes on.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Val gives 0 for text that does not start with a number, so a blank margin box is saved
        ' as 0.
        If blnMarginChange Then
            AddUpdateMargin("Form30", Val(txtLeft.Text), Val(txtTop.Text))
        End If


        ' The report must be loaded before Populate30 runs, because Populate30 writes into
        ' ReportToView, the same object the preview viewer is given.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form30.rpt", OpenReportMethod.OpenReportByDefault)

        Call Populate30()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Dim PageMargins1 As PageMargins

        ' Crystal page margins are in twips, and each entry is scaled by 56.7, so an entry of 10
        ' becomes 567.
        PageMargins1.leftMargin = Val(txtLeft.Text) * 56.7
        PageMargins1.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PageMargins1)

        ' Any error above jumps to PreviewErr, so the preview opens only if every step succeeded.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()


PreviewExit:
        Exit Sub


PreviewErr:
        MsgBox("Error at frmForm30 : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PreviewExit
    End Sub

    Private Sub Populate30()
        ' Resume Next lets the other fields still be filled if one SetCrText call fails, for
        ' example when the report lacks that field name.
        On Error Resume Next

        ' Each control's text is passed under the field name the report uses, so renaming a report
        ' field needs the matching change here.
        Report.SetCrText(ReportToView, "txtName", txtName.Text)
        Report.SetCrText(ReportToView, "txtAddress", txtAddress.Text)
        Report.SetCrText(ReportToView, "txtAY", mskAY.Text)
        Report.SetCrText(ReportToView, "txtYearEnding", txtYearEnding.Text)
        Report.SetCrText(ReportToView, "txtTotalIncome", txtTotalIncome.Text)
        Report.SetCrText(ReportToView, "txtTotalTax", txtTotalTax.Text)
        Report.SetCrText(ReportToView, "txtTaxPaid", txtTaxPaid.Text)
        Report.SetCrText(ReportToView, "txtRefund", txtRefund.Text)
        Report.SetCrText(ReportToView, "txtResidentialStatus", cboResidentialStatus.Text)
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.GotFocus
        txtAddress.SelectAll()
    End Sub

    Private Sub txtYearEnding_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYearEnding.GotFocus
        txtYearEnding.SelectAll()
    End Sub

    Private Sub txtTaxPaid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxPaid.GotFocus
        txtTaxPaid.SelectAll()
    End Sub

    Private Sub txtTotalIncome_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalIncome.GotFocus
        txtTotalIncome.SelectAll()
    End Sub

    Private Sub txtTotalTax_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalTax.GotFocus
        txtTotalTax.SelectAll()
    End Sub


    Private Sub mskAY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskAY.GotFocus
        mskAY.SelectAll()
    End Sub

    Private Sub txtRefund_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRefund.GotFocus
        txtRefund.SelectAll()
    End Sub

    Private Sub frmForm30_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MarginLeft As Short, MarginTop As Short
        On Error GoTo Form30LoadErr

        ' The name, address, year and residential status are copied from frmAssesseeIndex, so that
        ' form must already be loaded and filled.
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        txtName.Text = strAssesseeName
        ' Builds the address from the flat, premises, road, area, city, district and PIN parts,
        ' skipping empty ones and joining with ", ". Flat "12", empty premises, road "MG Road" and
        ' PIN "560001" give "12, MG Road, Pin: 560001".
        If frmAssesseeIndex.txtFlat.Text <> "" Then txtAddress.Text = frmAssesseeIndex.txtFlat.Text
        If txtAddress.Text = "" And frmAssesseeIndex.txtPremises.Text <> "" Then
            txtAddress.Text = frmAssesseeIndex.txtPremises.Text
        ElseIf frmAssesseeIndex.txtPremises.Text <> "" Then
            txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtPremises.Text
        End If

        If txtAddress.Text = "" And frmAssesseeIndex.txtRoad.Text <> "" Then
            txtAddress.Text = frmAssesseeIndex.txtRoad.Text
        ElseIf frmAssesseeIndex.txtRoad.Text <> "" Then
            txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtRoad.Text
        End If

        If txtAddress.Text = "" And frmAssesseeIndex.txtArea.Text <> "" Then
            txtAddress.Text = frmAssesseeIndex.txtArea.Text
        ElseIf frmAssesseeIndex.txtArea.Text <> "" Then
            txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtArea.Text
        End If
        If txtAddress.Text = "" And frmAssesseeIndex.txtCity.Text <> "" Then
            txtAddress.Text = frmAssesseeIndex.txtCity.Text
        ElseIf frmAssesseeIndex.txtCity.Text <> "" Then
            txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtCity.Text
        End If

        If txtAddress.Text = "" And frmAssesseeIndex.txtDistrict.Text <> "" Then
            txtAddress.Text = frmAssesseeIndex.txtDistrict.Text
        ElseIf frmAssesseeIndex.txtDistrict.Text <> "" Then
            txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtDistrict.Text
        End If

        ' A PIN mask of six underscores counts as empty. A PIN with no other address parts is
        ' stored without the "Pin: " prefix.
        If txtAddress.Text = "" And frmAssesseeIndex.mskPIN.Text <> "______" Then
            txtAddress.Text = frmAssesseeIndex.mskPIN.Text
        ElseIf frmAssesseeIndex.mskPIN.Text <> "______" Then
            txtAddress.Text = txtAddress.Text & ", Pin: " & frmAssesseeIndex.mskPIN.Text
        End If

        ' Both the year-ending text and the assessment year take the last four characters of the
        ' financial-year text, so that text must end in a four-digit year.
        txtYearEnding.Text = "31st March, " & Strings.Right(frmAssesseeIndex.cboFY.Text, 4)
        mskAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4)

        cboResidentialStatus.SelectedIndex = frmAssesseeIndex.cboResStatus.SelectedIndex
        Call GetMargin("Form30", MarginLeft, MarginTop)

        ' Setting these boxes raises TextChanged, which sets blnMarginChange, so the flag is
        ' cleared on the next line; otherwise the loaded margins would be saved again on the first
        ' preview.
        txtLeft.Text = MarginLeft
        txtTop.Text = MarginTop
        blnMarginChange = False

        Me.Text = Me.Text & "- " & strAssesseeName


Form30LoadExit:
        Exit Sub
Form30LoadErr:
        MsgBox("Error at frmForm30 : frmForm30_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Form30LoadExit

    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        On Error GoTo PrintErr

        ' Same license rule as in btnPreview_Click; both must be changed together.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange Then
            AddUpdateMargin("Form30", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ' Builds the report exactly as btnPreview_Click does, then leaves it in ReportToView when
        ' frmPrint opens, instead of giving it to the viewer.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form30.rpt", OpenReportMethod.OpenReportByDefault)

        Call Populate30()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim PageMargins1 As PageMargins

        PageMargins1.leftMargin = Val(txtLeft.Text) * 56.7
        PageMargins1.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PageMargins1)


        frmPrint.Show()

PrintExit:
        Exit Sub
PrintErr:
        MsgBox("Error at frmForm30 : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PrintExit
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        ' The hover and leave handlers swap between btnImage's Image and its BackgroundImage to
        ' highlight the button under the mouse.
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        ' Any edit, even retyping the same value, marks the margins for saving at the next Preview
        ' or Print.
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
