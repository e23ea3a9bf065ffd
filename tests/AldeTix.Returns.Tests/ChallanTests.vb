' Challan 280 (income tax payment) and the challan register, from the Challan menu.
Public Class ChallanTests
    <Fact>
    Public Sub Challan280_NewSavePreviewDelete()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_Challan Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ChallansToolStripMenuItem").PerformClick()
                   Dim f = DefaultForm("frmChallan280")
                   Ctl(Of Button)(f, "btnNew").PerformClick()
                   Dim ay = Ctl(Of ComboBox)(f, "cboAY")
                   ay.SelectedIndex = 0
                   Ctl(Of TextBox)(f, "txtIncomeTax").Text = "10000"
                   Ctl(Of TextBox)(f, "txtInterest").Text = "150"
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        Assert.Equal("10000", CStr(Sql("Select IncomeTax From TDS_Challan Where AssesseeNo=" & no & " And ChallanNo='280'")))
        ' The total is the sum of the amounts typed (income tax, cess from the year, interest).
        Dim total = CDbl(Sql("Select Total From TDS_Challan Where AssesseeNo=" & no))
        Dim cess = CDbl(Sql("Select EducationCess From TDS_Challan Where AssesseeNo=" & no))
        Assert.Equal(10150 + cess, total)

        ' Preview fills the challan report through the report stand-in and shows it.
        Dim shown = Ui.Run(Function()
                               Ctl(Of Button)(DefaultForm("frmChallan280"), "btnPreview").PerformClick()
                               Return DefaultForm("frmPreview").Visible
                           End Function)
        Assert.True(shown, String.Join(" | ", Ui.Messages))

        ' Delete removes the saved challan and says so.
        Ui.Run(Sub() Ctl(Of Button)(DefaultForm("frmChallan280"), "btnDelete").PerformClick())
        Assert.Contains("Challan Deleted", Ui.Messages)
        Assert.Equal(0L, CLng(Sql("Select Count(*) From TDS_Challan Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub
End Class
