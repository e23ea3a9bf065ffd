' Closes the form, or passes the sprReport grid to shared print and Excel-export helpers.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Public Class frmTDSDeductedReport

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    Private Sub btnPreviewSalary_Click(sender As System.Object, e As System.EventArgs) Handles btnPreviewSalary.Click

        ' The title is read from the employer and financial-year labels at click time, so it
        ' follows their current text.
        PrintSpreadSheet(sprReport, "TDS Deducted Report : Employer Name :-" & lblEmployerName.Text & " - F.Y. " & lblFY.Text, "TaxPro e-TDS")


    End Sub

    Private Sub btnExportSal_Click(sender As System.Object, e As System.EventArgs) Handles btnExportSal.Click
        ExportSpreadsheetToExcel(sprReport)

    End Sub


End Class
