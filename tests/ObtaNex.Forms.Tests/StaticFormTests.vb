' Job 3: the static income-tax forms, each from its menu item: saved and previewed through the
' report stand-in without an error message.
Public Class StaticFormTests
    <Theory>
    <InlineData("Form10AToolStripMenuItem7_Click", "frmForm10A")>
    <InlineData("Form10BToolStripMenuItem_Click", "frmForm10B")>
    <InlineData("Form10CCCToolStripMenuItem_Click", "frmForm10CCC")>
    <InlineData("Form10GToolStripMenuItem_Click", "frmForm10G")>
    <InlineData("Form10IToolStripMenuItem_Click", "frmForm10I")>
    <InlineData("Form11AToolStripMenuItem_Click", "frmForm11AFirmRegisteration")>
    <InlineData("Form11ToolStripMenuItem_Click", "FormNo11FirmRegisteration")>
    <InlineData("Form27CToolStripMenuItem_Click", "frmForm27C")>
    <InlineData("FormNo28AToolStripMenuItem_Click", "frmForm28A")>
    <InlineData("Form29BToolStripMenuItem_Click", "frmForm29B")>
    <InlineData("Form30ToolStripMenuItem_Click", "frmForm30")>
    <InlineData("Form34AToolStripMenuItem_Click", "frmForm34A")>
    <InlineData("Form35ToolStripMenuItem_Click", "frmForm35")>
    <InlineData("Form36ToolStripMenuItem_Click", "frmForm36")>
    <InlineData("Form36NewToolStripMenuItem7_Click", "frmForm36NEW")>
    <InlineData("Form60ToolStripMenuItem7_Click", "frmForm60")>
    <InlineData("Form64AToolStripMenuItem_Click", "frmForm64A")>
    <InlineData("Form64BToolStripMenu_Click", "frmForm64B")>
    <InlineData("AINApplicationToolStripMenuItem7_Click", "frmFormAIN")>
    Public Sub Form_IsSavedAndPreviewed(menu As String, form As String)
        Dim f = OpenByMenu(menu, form)
        Ui.Run(Sub()
                   If f.GetType().GetMethod("btnSave_Click", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing Then Click(f, "btnSave_Click")
                   Click(f, "btnPreview_Click")
               End Sub)
        Assert.NotNull(OpenForm("frmPreview"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmPreview")
        CloseForm(form)
    End Sub
End Class
