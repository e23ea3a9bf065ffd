' Rules the certificate jobs rest on: a certificate quotes the return's receipt number, and the
' bulk PDF export stays with the licensed versions (the program runs here as the unlicensed demo).
Public Class RuleTests
    ''' <summary>
    ''' Opens a certificate form through its menu item; callers run it inside a UI run.
    ''' </summary>
    Private Shared Function Open(menuItem As String, form As String) As Form
        Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), menuItem).PerformClick()
        Return Deductor.Child(form)
    End Function

    <Fact>
    Public Sub Generate_WithoutReceiptNumber_IsRefused()
        Steps.Selected()
        ' The expected refusal, including its line break and trailing space, must match exactly.
        Dim refused = "Receipt Number of original return not given. Mandatory to Quote the Receipt number in TDS Certificate." & vbCrLf & "Please give the Receipt Number before generating the certificate "
        For Each f In {("Form16ASoftwareToolStripMenuItem", "frmForm131_16A"), ("Form27DToolStripMenuItem", "frmForm133_27D")}
            Ui.Messages.Clear()
            Ui.Run(Sub()
                       Dim form = Open(f.Item1, f.Item2)
                       ' The receipt number box is emptied, so the refusal does not depend on what
                       ' the form loads.
                       Ctl(Of TextBox)(form, "txtReceiptNumber").Text = ""
                       Ctl(Of Button)(form, "btnGenerateCertificate").PerformClick()
                   End Sub)
            ' The refusal must be the only message, so nothing was generated.
            Assert.Equal({refused}, Ui.Messages)
        Next
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub BulkExport_IsHeldBackInTheDemo()
        Steps.Selected()
        Dim held = "Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only"
        ' Each entry is a menu item, a form and that form's bulk button, whose name differs on
        ' Form 130 and Form 12BA.
        For Each f In {("Form16FY1819ToolStripMenuItem7", "frmForm130_16", "cmdBulkExport"),
                       ("Form16ASoftwareToolStripMenuItem", "frmForm131_16A", "btnBulkExport"),
                       ("Form27DToolStripMenuItem", "frmForm133_27D", "btnBulkExport"),
                       ("Form12BAToolStripMenuItem", "frmForm123_12BABulk", "btnExport12BA")}
            Ui.Messages.Clear()
            Ui.Run(Sub()
                       Dim form = Open(f.Item1, f.Item2)
                       ' The certificate forms show their export panel first.
                       Dim export = form.Controls.Find("btnExportCertificate", True).FirstOrDefault()
                       If export IsNot Nothing Then ClickOnPage(CType(export, Button))
                       ClickOnPage(Field(Of Button)(form, f.Item3))
                   End Sub)
            ' The hold-back notice must be the only message for each form.
            Assert.True(Ui.Messages.SequenceEqual({held}), f.Item2 & ": " & String.Join(" | ", Ui.Messages))
        Next
        Deductor.CloseChildren()
    End Sub
End Class
