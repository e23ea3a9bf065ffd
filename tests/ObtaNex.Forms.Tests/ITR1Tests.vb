' Job 6 (ITR-1): the return from its menu item (AY 2016-17) for an individual assessee: filled and
' previewed as a PDF written on the blank form.
Public Class ITR1Tests
    <Fact>
    Public Sub Return_IsPreviewedAsPdf()
        TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem9_Click", "frmITR1")
        Dim pdf = Path.Combine(Application.StartupPath, "Temp", SystemInformation.ComputerName, "ITR1_2016-F.pdf")
        File.Delete(pdf)
        Ui.Run(Sub()
                   SetText(f, "txtFirstName", "Ramesh")
                   SetText(f, "txtLastName", "Filer")
                   SetText(f, "txtPAN", "ABCPF1234K")
                   Click(f, "btnPreview_Click")
               End Sub)
        Assert.True(File.Exists(pdf), "no PDF; messages: " & String.Join(" | ", Ui.Messages))
        Using doc = UglyToad.PdfPig.PdfDocument.Open(pdf)
            Assert.Contains("RAMESH", doc.GetPage(1).Text)
        End Using
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmITR1")
    End Sub
End Class
