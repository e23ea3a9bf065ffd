' The client list's quarter labels open the returns (their older names frmForm24Q/26Q/27Q/27EQ are
' the computation forms) for the selected assessee, Q1 original, loaded.
Public Class OpenReturnTests
    <Theory>
    <InlineData("lbl26Q1_Click", "frmNonSalaryTDS")>
    <InlineData("lbl24Q1_Click", "frmSalaryTDSComputation")>
    <InlineData("lbl27Q1_Click", "frmNonSalaryNonResidence")>
    <InlineData("lbl27EQ1_Click", "frmNonSalaryTCS")>
    Public Sub QuarterLabel_OpensTheReturnForTheAssessee(label As String, form As String)
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), label))
        Ui.Pump(500)
        Dim f = OpenForm(form)
        Assert.True(f IsNot Nothing, "not open; messages: " & String.Join(" | ", Ui.Messages))
        Ui.Run(Sub()
                   Assert.Equal(no, Field(Of Control)(f, "lblAssesseeNo").Text)
                   Assert.Equal("Q1", Field(Of Control)(f, "cboQuarter").Text)
                   Assert.True(f.Visible)
               End Sub)
        Assert.Empty(Ui.Messages)
        Ui.Run(Sub() f.Close())
    End Sub
End Class
