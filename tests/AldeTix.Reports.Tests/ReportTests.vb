' Reports from saved data, opened from their menu items.
Imports FarPoint.Win.Spread

Public Class ReportTests
    <Fact>
    Public Sub ShortDeductionRegisterRowIsSavedForTheDeductorYearAndForm()
        Dim no = Deductor.SelectIt()
        Sql("Delete From TDS_ShortDeductionRegister Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Deductor.Menu("ShortDeductionRegisterToolStripMenuItem")
        Dim f = OpenForm("frmShortDeductionRegister")
        Dim formType = Ui.Run(Function()
                                  Dim sheet = Field(Of SheetView)(f, "sprRegister_Sheet1")
                                  sheet.Cells(0, 6).Text = "ANIL SHARMA"
                                  sheet.Cells(0, 7).Text = "ABCPS1234K"
                                  sheet.Cells(0, 9).Value = 250000
                                  sheet.Cells(0, 10).Value = 2
                                  Ctl(Of Button)(f, "btnSave").PerformClick()
                                  Return Ctl(Of ComboBox)(f, "cboFormType").Text
                              End Function)
        Assert.True(1L = CLng(Sql("Select Count(*) From TDS_ShortDeductionRegister Where AssesseeNo=" & no)), String.Join(" | ", Ui.Messages))
        Assert.Equal(250000.0, CDbl(Sql("Select ForAmount From TDS_ShortDeductionRegister Where PAN='ABCPS1234K' And AssesseeNo=" & no)))
        Assert.Equal(formType, CStr(Sql("Select FormType From TDS_ShortDeductionRegister Where AssesseeNo=" & no)))

    End Sub
End Class
