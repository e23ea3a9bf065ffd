' Written from its callers (001 and 006 call frmPrint.Show() once Report.ReportToView is built;
' no part holds the form): the print preview of that report, in the report viewer.
Public Class frmPrint

    Private Sub frmPrint_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If CrystalReportViewer1.ReportSource IsNot Report.ReportToView Then
            CrystalReportViewer1.ReportSource = Report.ReportToView
        End If
    End Sub

End Class
