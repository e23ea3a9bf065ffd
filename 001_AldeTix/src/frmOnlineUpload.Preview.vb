' Written from its callers, the two letter links (no file of this form holds them): the
' authorisation letter and the DSC updation request cum authorisation, filled with the deductor
' and its responsible person, shown in the report preview.
Partial Public Class frmOnlineUpload

    Private Sub PreviewAuthorisationWord()
        PreviewLetter("Authorisation")
    End Sub

    Private Sub PreviewDSCWord()
        PreviewLetter("DSCUpdationRequestCumAuthorisation")
    End Sub

    Private Sub PreviewLetter(ByVal strReport As String)
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Report.ReportToView.Load(Application.StartupPath & "\Reports\" & strReport & ".rpt")
        SetCrText(Report.ReportToView, "txtDeductorName", strAssesseeName)
        SetCrText(Report.ReportToView, "txtTAN", frmAssesseeIndex.txtTAN.Text)
        SetCrText(Report.ReportToView, "txtPAN", frmAssesseeIndex.txtPAN.Text)
        SetCrText(Report.ReportToView, "txtPRName", frmAssesseeIndex.txtPRNAme.Text)
        SetCrText(Report.ReportToView, "txtPRDesignation", frmAssesseeIndex.txtPRDesignation.Text)
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
        frmPreview.BringToFront()
    End Sub
End Class
