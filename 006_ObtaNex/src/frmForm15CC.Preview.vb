' btnPreview had no handler: written like the other forms' previews. The report
' (Reports\Form15CC.rpt) gets the form's fields as text fields named after the controls, and the
' challan grid as its schedule; frmPreview shows it.
Partial Public Class frmForm15CC

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        On Error GoTo ErrPart
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form15CC.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        For Each c As Control In New Control() {cboReturnType, cboQuarter, lblFY, txtEmployerName, txtPAN, txtflat, txtPremise, txtRoad, txtArea, txtCity, cboState, txtpin, cboCountry, txtDeclarationName, txtFatherinfo, txtDesignation, txtVerifiedName, txtVerificationPAN, txtPlace, txtDate}
            SetCrText(ReportToView, c.Name, c.Text)
        Next
        For i As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            For j As Integer = 0 To sprChallan_Sheet1.ColumnCount - 1
                SetCrText(ReportToView, "txtRow" & (i + 1) & "Col" & (j + 1), sprChallan_Sheet1.Cells(i, j).Text)
            Next
        Next
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
        frmPreview.BringToFront()
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm15CC : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
End Class
