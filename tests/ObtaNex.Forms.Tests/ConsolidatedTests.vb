' Consolidated statements: the quarterly 15G and 15H statements from the Other TDS Form
' menu: declarants imported from a tab-delimited file (the template's layout: a "Record Type"
' heading, a second heading line, then one declarant a line) and the statement written out.
Public Class ConsolidatedTests
    <Theory>
    <InlineData("ToolStripMenuItem8_Click", "frmForm15GSupplement", "TDS_Form15GSupBasicDetail")>
    <InlineData("Form15HConsolidatedToolStripMenuItem9_Click", "frmForm15HSupplement", "TDS_Form15HSupBasicDetail")>
    Public Sub Statement_IsImportedAndWritten(menu As String, form As String, table As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Dim pan = "ABCPG" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "H"
        Dim txt = Path.Combine(Path.GetTempPath(), "test-" & form & ".txt")
        Dim csv = Path.Combine(Path.GetTempPath(), "test-" & form & "-" & DateTime.Now.Ticks & ".csv")
        File.WriteAllLines(txt, {"Record Type" & vbTab & "Sr. No." & vbTab & "Name" & vbTab & "PAN", "(1)" & vbTab & "(2)" & vbTab & "(3)" & vbTab & "(4)",
                                 "DD" & vbTab & "1" & vbTab & "Declarant One" & vbTab & pan})
        Ui.Run(Sub()
                   Field(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                   Field(Of ComboBox)(f, "cboReturnType").SelectedIndex = 0
               End Sub)
        AnswerFileDialog(txt)
        Ui.Run(Sub() Press(f, "btnImportTabDelimitedBasicDetails"))
        Ui.Pump(300)
        Assert.NotNull(Sql("Select AssesseeNo from " & table & " where AssesseeNo=" & no & " and PAN='" & pan & "'"))
        AnswerFileDialog(csv)
        Ui.Run(Sub() Press(f, "btnGenerateXML"))
        Ui.Pump(300)
        Assert.True(File.Exists(csv), "nothing written; messages: " & String.Join(" | ", Ui.Messages))
        Assert.Contains(pan, File.ReadAllText(csv))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        File.Delete(txt) : File.Delete(csv)
        CloseForm(form)
    End Sub
End Class
