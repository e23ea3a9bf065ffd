' Form 140 (26Q) non-salary TDS return: a deductee row typed into the entry grid is saved to the
' year's transaction table and comes back in the transaction list.
Public Class Form140Tests
    <Fact>
    Public Sub DeducteeRow_IsSavedAndReloaded()
        ' Selected starts the program and selects the test's own deductor. Its number limits every
        ' delete and select below to that deductor's rows.
        Dim no = Deductor.Selected()
        Try
            ' Any error from this delete is swallowed, so the test still goes on to the form's own
            ' save.
            Sql("Delete From " & Form140Table & " Where AssesseeNo=" & no)
        Catch
        End Try
        Ui.Messages.Clear()
        Dim listed = Ui.Run(Function()
                                Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl26Q1"))
                                Dim f = DefaultForm("MDIParent1").ActiveMdiChild
                                ' The entry grid is laid out as a form, with each field at a fixed
                                ' row and column. If that layout changes, these coordinates must
                                ' follow it.
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                sheet.Cells(2, 1).Value = "SUPPLIER ONE"
                                sheet.Cells(4, 5).Value = "AAAPS1234S"
                                sheet.Cells(1, 1).Value = "15/05/2026"
                                sheet.Cells(0, 1).Value = "15/05/2026"
                                sheet.Cells(3, 1).Value = "Contractor-94C"
                                sheet.Cells(4, 1).Value = 50000
                                ' A tax of 1000 on 50000 is 2% of the amount, the same rate the
                                ' Returns module uses for its 94C rows.
                                sheet.Cells(3, 3).Value = 1000
                                sheet.Cells(6, 3).Value = "Y"
                                Ctl(Of Button)(f, "btnF5").PerformClick()
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                                ' The reloaded row is found by scanning every cell of the
                                ' transaction list for the name. The check does not depend on
                                ' which column shows it.
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) Enumerable.Range(0, list.ColumnCount).Any(Function(c) list.Cells(r, c).Text = "SUPPLIER ONE"))
                            End Function)
        Assert.Equal("50000", CStr(Sql("Select AmountPaid From " & Form140Table & " Where AssesseeNo=" & no & " And DeducteeName='SUPPLIER ONE'")))
        ' The quarter must be Q1 because the form was opened from the Q1 label.
        Assert.Equal("Q1", CStr(Sql("Select Quarter From " & Form140Table & " Where AssesseeNo=" & no)))
        ' The messages are joined into the failure text, so a save the form refused shows its
        ' reason here.
        Assert.True(listed, String.Join(" | ", Ui.Messages))

        ' The return file (F9) is held back in the unlicensed demo, with the form's message.
        Ui.Messages.Clear()
        ' ActiveMdiChild is still the Form 140 window from above, because nothing has closed it
        ' since.
        Ui.Run(Sub() Ctl(Of Button)(DefaultForm("MDIParent1").ActiveMdiChild, "btnF9").PerformClick())
        Assert.Equal({"Your License Version Expired. Contact Northwind Softworks Co."}, Ui.Messages)
        Deductor.CloseChildren()
    End Sub

    ' A deductee without PAN picked first sets reason C (higher rate); a deductee whose PAN is not
    ' yet verified but passes the check (Validate PAN ticked) picked next no longer keeps it.
    <Fact>
    Public Sub DeducteeWithPANVerifiedAfterOneWithout_DropsReasonC()
        Dim no = Deductor.Selected()
        ' Only these two names are deleted, so other rows in the deductor's 26Q master are left
        ' alone. Both rows are inserted unverified (PANVerified '0').
        Sql("Delete From TDS_DeducteeDetails Where AssesseeNo=" & no & " And FormNo='26Q' And DeducteeName In ('NOPAN SUPPLIER','CHECKED SUPPLIER')")
        Sql("Insert Into TDS_DeducteeDetails (AssesseeNo, FormNo, DeducteeName, PAN, Status, ResStatus, Branch, PANVerified) Values (" & no & ", '26Q', 'NOPAN SUPPLIER', 'PANNOTAVBL', 'Individual', 'Resident', 'HEAD OFFICE', '0')")
        Sql("Insert Into TDS_DeducteeDetails (AssesseeNo, FormNo, DeducteeName, PAN, Status, ResStatus, Branch, PANVerified) Values (" & no & ", '26Q', 'CHECKED SUPPLIER', 'AAAPC4321C', 'Individual', 'Resident', 'HEAD OFFICE', '0')")
        Ui.Messages.Clear()
        Dim reasons = Ui.Run(Function()
                                 Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl26Q1"))
                                 Dim f = DefaultForm("MDIParent1").ActiveMdiChild
                                 ' Validate PAN is ticked before any pick, so the form checks the
                                 ' second deductee's PAN when it is chosen.
                                 Ctl(Of CheckBox)(f, "chkValidatePAN").Checked = True
                                 Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprEntry")
                                 Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                 ' pick drives the deductee cell (2, 1) through the grid's own
                                 ' editor, so the form's change handling runs. It returns the
                                 ' first letter of (1, 3) and the text of (3, 7), joined by a bar.
                                 Dim pick = Function(name As String)
                                                spread.Focus()
                                                sheet.SetActiveCell(2, 1)
                                                ' StartEditing is not public, hence the reflection.
                                                ' Passing Nothing opens the editor without typed
                                                ' text, and its combo is then the single ComboBox
                                                ' among the spread's controls.
                                                spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {Nothing})
                                                Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                                                combo.SelectedIndex = combo.Items.IndexOf(name)
                                                ' The null-conditional invoke skips ending the edit
                                                ' if no StopEditing taking one Boolean exists.
                                                spread.GetType().GetMethod("StopEditing", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(Boolean)}, Nothing)?.Invoke(spread, New Object() {True})
                                                Return Strings.Left(sheet.Cells(1, 3).Text, 1) & "|" & sheet.Cells(3, 7).Text
                                            End Function
                                 ' Both picks run in order on the same row, so the second replaces
                                 ' what the first set.
                                 Return {pick("NOPAN SUPPLIER"), pick("CHECKED SUPPLIER")}
                             End Function)
        ' After the first pick the expected result is "C|N". After the second the reason cell is
        ' blank and the flag reads Y.
        Assert.Equal({"C|N", "|Y"}, reasons)
        Deductor.CloseChildren()
    End Sub
End Class
