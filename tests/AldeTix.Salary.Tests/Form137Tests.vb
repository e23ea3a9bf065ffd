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

    <Fact>
    Public Sub NatureOfDeduction_IsPickedFromTheTextsTheStatementChecks()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_Form137_24GDetails Where AssesseeNo=" & no)
        Dim result = Ui.Run(Function()
                                Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24GApr"))
                                Dim f = Child("frmForm137_24G")
                                Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprDDODetails")
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprDDODetails_Sheet1")
                                spread.Focus()
                                sheet.SetActiveCell(0, 0)
                                spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {Nothing})
                                Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                                Dim offered = combo.Items.Cast(Of String)().ToArray()
                                combo.SelectedIndex = 0
                                spread.GetType().GetMethod("StopEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {True})
                                sheet.Cells(0, 4).Value = "PNED12345D"
                                sheet.Cells(0, 5).Value = "DRAWING OFFICER ONE"
                                sheet.Cells(0, 14).Value = 15000
                                sheet.Cells(0, 15).Value = 15000
                                Ctl(Of Button)(f, "btnSave").PerformClick()
                                Dim errors = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprValidation_Sheet1")
                                Return Tuple.Create(offered, Enumerable.Range(0, errors.RowCount).Select(Function(r) errors.Cells(r, 0).Text).ToList())
                            End Function)
        Assert.Equal({"Form 138 (Salary - 24Q)", "Form 140 (Non-Salary - 26Q)", "Form 144 (Non-Resident - 27Q)", "Form 143 (TCS - 27EQ)"}, result.Item1)
        ' The row's nature is saved as picked, and the statement's check finds it.
        Assert.Equal("Form 138 (Salary - 24Q)", CStr(Sql("Select NatureOfDeduction From TDS_Form137_24GDetails Where AssesseeNo=" & no & " And MonthName='Apr'")))
        Assert.DoesNotContain(result.Item2, Function(m) m.Contains("Nature of Deduction"))
        Deductor.CloseChildren()
    End Sub
End Class
