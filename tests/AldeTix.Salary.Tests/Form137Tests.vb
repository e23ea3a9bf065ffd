' Form 137 (24G) monthly statement: the accounts officer's details and a DDO row are saved for the
' month and come back when the month's statement is opened again; the statement file is held
' back in the unlicensed demo.
Public Class Form137Tests
    <Fact>
    Public Sub MonthlyStatement_IsSavedAndReloaded()
        Dim no = Deductor.Selected()
        ' Both the statement's header table and its DDO detail table are cleared, so the reload
        ' below can only show what this save wrote.
        Sql("Delete From TDS_Form137_24G Where AssesseeNo=" & no)
        Sql("Delete From TDS_Form137_24GDetails Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   ' The April label opens the statement for April, and both tables key the saved
                   ' rows by MonthName 'Apr'.
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24GApr"))
                   Dim f = Child("frmForm137_24G")
                   Ctl(Of TextBox)(f, "txtAIN").Text = "1234567"
                   Ctl(Of TextBox)(f, "txtAccountantName").Text = "PAY ACCOUNTS OFFICE"
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprDDODetails_Sheet1")
                   ' The DDO row holds a code in column 4, a name in column 5, and the same 15000
                   ' in columns 14 and 15.
                   sheet.Cells(0, 4).Value = "PNED12345D"
                   sheet.Cells(0, 5).Value = "DRAWING OFFICER ONE"
                   sheet.Cells(0, 14).Value = 15000
                   sheet.Cells(0, 15).Value = 15000
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        ' Contains only requires the success message to be among the messages, so other messages
        ' from the save do not fail the test.
        Assert.Contains("Data Saved Successfully", Ui.Messages)
        Assert.Equal("1234567", CStr(Sql("Select AIN From TDS_Form137_24G Where AssesseeNo=" & no & " And MonthName='Apr'")))
        Assert.Equal("DRAWING OFFICER ONE", CStr(Sql("Select NameOfDDO From TDS_Form137_24GDetails Where AssesseeNo=" & no & " And MonthName='Apr'")))
        ' The children are closed before the reopen, so the second open loads from the database
        ' rather than showing the same window.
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
        ' Child returns the statement window opened last that is not yet disposed, which is the
        ' reloaded one.
        Ui.Run(Sub() Ctl(Of Button)(Child("frmForm137_24G"), "btnCreateFile").PerformClick())
        ' Exactly one message is required, and it must open with the expiry text.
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
                                ' The nature cell (0, 0) is opened through the grid's editor, so
                                ' its list of choices can be read from the single ComboBox it
                                ' shows.
                                spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {Nothing})
                                Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                                ' The offered texts are copied before picking, so the assertion
                                ' sees the list as the editor presented it.
                                Dim offered = combo.Items.Cast(Of String)().ToArray()
                                ' Index 0 picks the first offered text, the Form 138 one, which is
                                ' then expected in the saved row.
                                combo.SelectedIndex = 0
                                spread.GetType().GetMethod("StopEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {True})
                                sheet.Cells(0, 4).Value = "PNED12345D"
                                sheet.Cells(0, 5).Value = "DRAWING OFFICER ONE"
                                sheet.Cells(0, 14).Value = 15000
                                sheet.Cells(0, 15).Value = 15000
                                Ctl(Of Button)(f, "btnSave").PerformClick()
                                ' After a save, the validation sheet lists the statement's check
                                ' results, one per row, with the text in column 0.
                                Dim errors = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprValidation_Sheet1")
                                Return Tuple.Create(offered, Enumerable.Range(0, errors.RowCount).Select(Function(r) errors.Cells(r, 0).Text).ToList())
                            End Function)
        ' All four offered texts are expected, in this order.
        Assert.Equal({"Form 138 (Salary - 24Q)", "Form 140 (Non-Salary - 26Q)", "Form 144 (Non-Resident - 27Q)", "Form 143 (TCS - 27EQ)"}, result.Item1)
        ' The row's nature is saved as picked, and the statement's check finds it.
        Assert.Equal("Form 138 (Salary - 24Q)", CStr(Sql("Select NatureOfDeduction From TDS_Form137_24GDetails Where AssesseeNo=" & no & " And MonthName='Apr'")))
        ' No validation row may mention Nature of Deduction, which shows the check accepts the
        ' text the list offered.
        Assert.DoesNotContain(result.Item2, Function(m) m.Contains("Nature of Deduction"))
        Deductor.CloseChildren()
    End Sub

    ' A State and a Central Government statement, category, state, ministry and sub-ministry picked
    ' from the lists, are saved and reloaded as picked; a Central one without ministry is refused.
    <Fact>
    Public Sub Category_IsPickedFromTheListsAndReloaded()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_Form137_24G Where AssesseeNo=" & no)
        ' reopen closes every child and opens April's statement again. Every read after it comes
        ' from a fresh load.
        Dim reopen = Function()
                         Deductor.CloseChildren()
                         Return Ui.Run(Function()
                                           Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24GApr"))
                                           Return Child("frmForm137_24G")
                                       End Function)
                     End Function
        ' pick selects a combo item by its text. A text missing from the list gives index -1,
        ' which leaves nothing selected.
        Dim pick = Sub(f As Form, name As String, item As String)
                       Dim c = Ctl(Of ComboBox)(f, name)
                       c.SelectedIndex = c.Items.IndexOf(item)
                   End Sub
        ' saved returns True when any validation row mentions Ministry after the save, meaning the
        ' statement was refused for it.
        Dim saved = Function(f As Form)
                        Ctl(Of Button)(f, "btnSave").PerformClick()
                        Dim errors = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprValidation_Sheet1")
                        Return Enumerable.Range(0, errors.RowCount).Any(Function(r) errors.Cells(r, 0).Text.Contains("Ministry"))
                    End Function
        ' shown reads the four combos' texts in a fixed order: category, state, ministry,
        ' sub-ministry.
        Dim shown = Function(f As Form) New String() {"cboCategory", "cboDeductorState", "cboMinistry", "cboSubMinistry"}.Select(Function(n) Ctl(Of ComboBox)(f, n).Text).ToArray()

        Dim g = reopen()
        Ui.Run(Sub()
                   pick(g, "cboCategory", "State Govt.")
                   pick(g, "cboDeductorState", "MAHARASHTRA")
                   saved(g)
               End Sub)
        g = reopen()
        ' The state statement reloads with its state and with ministry and sub-ministry left
        ' empty.
        Assert.Equal({"State Govt.", "MAHARASHTRA", "", ""}, Ui.Run(Function() shown(g)))
        ' Switched to Central with no ministry picked, the save must raise a Ministry check.
        Assert.True(Ui.Run(Function()
                               pick(g, "cboCategory", "Central Govt.")
                               Return saved(g)
                           End Function))
        ' Once a ministry and a sub-ministry are picked, the same save raises no Ministry check.
        Assert.False(Ui.Run(Function()
                                pick(g, "cboMinistry", "1-Civil")
                                pick(g, "cboSubMinistry", "Finance")
                                Return saved(g)
                            End Function))
        g = reopen()
        ' After the Central save, the reload shows the state box empty and the two ministry
        ' choices as picked.
        Assert.Equal({"Central Govt.", "", "1-Civil", "Finance"}, Ui.Run(Function() shown(g)))
        Deductor.CloseChildren()
    End Sub

    ' A revised statement's added row keeps the DDO registration number and city typed in it.
    <Fact>
    Public Sub RevisedRow_KeepsItsDDODetailsWhenSaved()
        Dim no = Deductor.Selected()
        ' Only this deductor's revised rows are removed, so the reload reads the one row added
        ' below.
        Sql("Delete From TDS_Form137_24GRevised Where AssesseeNo=" & no)
        ' revised switches the return type to index 1, which exposes the revised DDO sheet, and
        ' returns that sheet. It touches controls, so it runs inside Ui.Run.
        Dim revised = Function()
                          Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24GApr"))
                          Ctl(Of ComboBox)(Child("frmForm137_24G"), "cboReturnType").SelectedIndex = 1
                          Return Field(Of FarPoint.Win.Spread.SheetView)(Child("frmForm137_24G"), "sprDDODetailsRevised_Sheet1")
                      End Function
        Ui.Run(Sub()
                   Dim sheet = revised()
                   ' Column 1 is set through Text to Add, marking the row as one added in the
                   ' revision.
                   sheet.Cells(0, 1).Text = "Add"
                   sheet.Cells(0, 3).Value = "PNED12345D"
                   sheet.Cells(0, 4).Value = "DRAWING OFFICER ONE"
                   ' The registration number goes in column 6 and the city in column 16. Both must
                   ' come back after the save.
                   sheet.Cells(0, 6).Value = "REG0001"
                   sheet.Cells(0, 16).Value = "PUNE"
                   Ctl(Of Button)(Child("frmForm137_24G"), "btnSave").PerformClick()
               End Sub)
        ' Closing and reopening makes the revised sheet reload from the table instead of keeping
        ' the typed values.
        Deductor.CloseChildren()
        Dim shown = Ui.Run(Function()
                               Dim sheet = revised()
                               Return {sheet.Cells(0, 4).Text, sheet.Cells(0, 6).Text, sheet.Cells(0, 16).Text}
                           End Function)
        Assert.Equal({"DRAWING OFFICER ONE", "REG0001", "PUNE"}, shown)
        Deductor.CloseChildren()
    End Sub

    ' On a database without the revisions table, a revised row whose TAN fails the check keeps
    ' its "N" (TAN Verified) when saved, in the table the form creates.
    <Fact>
    Public Sub RevisedRow_OnAFreshTable_KeepsItsTANVerifiedFlag()
        Dim no = Deductor.Selected()
        ' Dropping the revisions table means the form must create it again as part of this save.
        Sql("Drop Table If Exists TDS_Form137_24GRevised")
        Ui.Run(Sub()
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24GApr"))
                   Dim f = Child("frmForm137_24G")
                   Ctl(Of ComboBox)(f, "cboReturnType").SelectedIndex = 1
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprDDODetailsRevised_Sheet1")
                   sheet.Cells(0, 1).Text = "Add"
                   ' This code is shorter than the ten-character codes used elsewhere in these
                   ' tests, and the check must fail it.
                   sheet.Cells(0, 3).Value = "PNED1234"
                   sheet.Cells(0, 4).Value = "DRAWING OFFICER ONE"
                   ' The third tab is shown before Verify PAN is clicked and the statement saved.
                   Ctl(Of TabControl)(f, "tab24G").SelectedIndex = 2
                   Ctl(Of Button)(f, "btnVerifyPAN").PerformClick()
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        ' The failed check must be stored as TANFlag N for April in the table the form created.
        Assert.Equal("N", CStr(Sql("Select TANFlag From TDS_Form137_24GRevised Where AssesseeNo=" & no & " And MonthName='Apr'")))
        Deductor.CloseChildren()
    End Sub
End Class
