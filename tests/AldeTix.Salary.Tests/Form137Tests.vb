' Form 137 (24G) monthly statement: the accounts officer's details and a DDO row are saved for the
' month and come back when the month's statement is opened again; the statement file is held
' back in the unlicensed demo.
Public Class Form137Tests
    <Fact>
    Public Sub MonthlyStatement_IsSavedAndReloaded()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_Form137_24G Where AssesseeNo=" & no)
        Sql("Delete From TDS_Form137_24GDetails Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24GApr"))
                   Dim f = Child("frmForm137_24G")
                   Ctl(Of TextBox)(f, "txtAIN").Text = "1234567"
                   Ctl(Of TextBox)(f, "txtAccountantName").Text = "PAY ACCOUNTS OFFICE"
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprDDODetails_Sheet1")
                   sheet.Cells(0, 4).Value = "PNED12345D"
                   sheet.Cells(0, 5).Value = "DRAWING OFFICER ONE"
                   sheet.Cells(0, 14).Value = 15000
                   sheet.Cells(0, 15).Value = 15000
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        Assert.Contains("Data Saved Successfully", Ui.Messages)
        Assert.Equal("1234567", CStr(Sql("Select AIN From TDS_Form137_24G Where AssesseeNo=" & no & " And MonthName='Apr'")))
        Assert.Equal("DRAWING OFFICER ONE", CStr(Sql("Select NameOfDDO From TDS_Form137_24GDetails Where AssesseeNo=" & no & " And MonthName='Apr'")))
        Deductor.CloseChildren()

        Dim shown = Ui.Run(Function()
                               Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24GApr"))
                               Dim f = Child("frmForm137_24G")
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprDDODetails_Sheet1")
                               Return {Ctl(Of TextBox)(f, "txtAccountantName").Text, sheet.Cells(0, 5).Text, sheet.Cells(0, 14).Text}
                           End Function)
        Assert.Equal({"PAY ACCOUNTS OFFICE", "DRAWING OFFICER ONE", "15000"}, shown)

        ' The statement file is held back in the unlicensed demo, with the form's message.
        Ui.Messages.Clear()
        Ui.Run(Sub() Ctl(Of Button)(Child("frmForm137_24G"), "btnCreateFile").PerformClick())
        Assert.Equal(1, Ui.Messages.Count)
        Assert.StartsWith("Your License Version Expired.", Ui.Messages(0))
        Deductor.CloseChildren()
    End Sub
End Class
