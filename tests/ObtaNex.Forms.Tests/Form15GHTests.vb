' Job 1: Forms 15G and 15H, new and old, from the main window's menu: filled for the selected
' assessee, saved to their tables, and previewed through the report stand-in.
Public Class Form15GHTests
    <Theory>
    <InlineData("Form15GToolStripMenuItem_Click", "FrmForm15G", "txtPAN", "TDS_Form15GNew", "txtCPAN")>
    <InlineData("Form15GOldToolStripMenuItem_Click", "FrmForm15GOld", "txtPAN", "TDS_Form15G", "txtCPAN")>
    <InlineData("Form15HToolStripMenuItem_Click_1", "frmForm15H", "txt15HPAN", "TDS_Form15HNew", "txt15HPAN")>
    <InlineData("Form15HOldToolStripMenuItem_Click", "frmForm15HOld", "txt15HPAN", "TDS_Form15H", "txt15HPAN")>
    Public Sub Declaration_IsSavedAndPreviewed(menu As String, form As String, panBox As String, table As String, reportField As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Dim pan = "ABCPD" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "F"
        Ui.Run(Sub()
                   Click(f, "btnNew_Click")
                   SetText(f, panBox, pan)
                   Click(f, "btnSave_Click")
               End Sub)
        Assert.NotNull(Sql("Select AssesseeNo from " & table & " where AssesseeNo=" & no & " and PAN='" & pan & "'"))
        Ui.Run(Sub() Click(f, "btnPreview_Click"))
        Assert.Equal(pan, ReportText(reportField))
        Assert.NotNull(OpenForm("frmPreview"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmPreview")
        CloseForm(form)
    End Sub
End Class
