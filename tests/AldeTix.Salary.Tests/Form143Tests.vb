' Form 143 (27EQ) TCS return: a collectee row and a challan typed into the grids are saved, the
' row is listed again; the return file (F9) is held back in the unlicensed demo.
Public Class Form143Tests
    ''' <summary>
    ''' Every test in this class clears and queries this year-suffixed table, always scoped by the
    ''' AssesseeNo of the selected deductor.
    ''' </summary>
    Private Const Table As String = "TDSForm143_NonSalaryTCSTransaction_2026_2027"

    <Fact>
    Public Sub CollecteeRow_IsSavedAndReloaded()
        ' Deductor.Selected gives the assessee number that scopes every delete and select below,
        ' so the test only touches this deductor's rows.
        Dim no = Deductor.Selected()
        ' Any error from this delete is swallowed, so the test goes on even when it fails; the
        ' challan delete below is not wrapped.
        Try
            Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        Catch
        End Try
        ' With this deductor's challans removed, the challan entered below is the only one the
        ' ChallanID lookup can find.
        Sql("Delete From TDS_ComputationChallan Where AssesseeNo=" & no)
        ' Cleared so that, if the listing check fails, its assertion text shows only the messages
        ' raised by this test.
        Ui.Messages.Clear()
        ' SalaryReturns.Form143 enters and saves a row for an amount of 100000 and returns the
        ' form; the asserts below expect it under BUYER ONE with section 1068.
        Dim f = SalaryReturns.Form143(100000)
        ' Every cell of the transaction list is searched, so the check holds whichever column the
        ' name is shown in.
        Dim listed = Ui.Run(Function()
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) Enumerable.Range(0, list.ColumnCount).Any(Function(c) list.Cells(r, c).Text = "BUYER ONE"))
                            End Function)
        ' The challan is entered on the form found again by its child name, with section 1068 and
        ' 2000, the tax the rate tests below work out for 100000.
        Dim challanID = Ui.Run(Function() Challans.Enter(Child("frm143_NonSalaryTCS"), "1068", 2000, "07/07/2026"))
        ' The lookup pins form type 143 and quarter Q1, so a challan stored under another form or
        ' quarter fails it.
        Assert.Equal(challanID, CStr(Sql("Select ChallanID From TDS_ComputationChallan Where AssesseeNo=" & no & " And FormType='143' And Quarter='Q1' And ChallanNo='12345'")))
        Assert.Equal("100000", CStr(Sql("Select AmountPaid From " & Table & " Where AssesseeNo=" & no & " And DeducteeName='BUYER ONE'")))
        ' Only one row is left for this deductor, so the section query needs no name filter.
        Assert.Equal("1068", CStr(Sql("Select TDSSection From " & Table & " Where AssesseeNo=" & no)))
        ' On failure the captured messages are joined into the assertion text to show why the row
        ' was not listed.
        Assert.True(listed, String.Join(" | ", Ui.Messages))

        ' Cleared again so the count below sees only what F9 raises.
        Ui.Messages.Clear()
        Ui.Run(Sub() Ctl(Of Button)(Child("frm143_NonSalaryTCS"), "btnF9").PerformClick())
        ' Exactly one message, the licence notice, means F9 stops there and makes no return file.
        Assert.Equal(1, Ui.Messages.Count)
        Assert.StartsWith("Your License Version Expired.", Ui.Messages(0))
        Deductor.CloseChildren()
    End Sub

    ' A row saved under a branch typed with an apostrophe is listed again under that branch.
    <Fact>
    Public Sub RowOfABranchNamedWithAnApostrophe_IsListed()
        Dim no = Deductor.Selected()
        Try
            Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        Catch
        End Try
        ' No challan delete is needed here, since this test only lists the saved row.
        Ui.Messages.Clear()
        Dim listed = Ui.Run(Function()
                                ' Clicking lbl27EQ1 on frmAssesseeIndex opens frm143_NonSalaryTCS,
                                ' which the next line fetches through Deductor.Child.
                                Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl27EQ1"))
                                Dim f = Deductor.Child("frm143_NonSalaryTCS")
                                ' The branch name holds an apostrophe, so both the save and the
                                ' reload by branch must carry the quote through.
                                Ctl(Of ComboBox)(f, "cboBranch").Text = "ST. JOHN'S ROAD"
                                ' Cells are set by fixed position; the other tests here use the
                                ' same places for the PAN (4,5), amount (5,1), section (5,7), rate
                                ' (6,1) and tax (3,3).
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                sheet.Cells(2, 1).Value = "BUYER ONE"
                                sheet.Cells(4, 5).Value = "AAAPB1234B"
                                ' Both date cells get the same date, inside quarter 1.
                                sheet.Cells(0, 1).Value = "10/06/2026"
                                sheet.Cells(1, 1).Value = "10/06/2026"
                                sheet.Cells(3, 1).Value = "1068"
                                sheet.Cells(5, 7).Value = "1068"
                                sheet.Cells(4, 1).Value = "Y"
                                ' No edit event is raised here, so the tax of 2000 (2% of 100000)
                                ' is typed by hand into (3,3) and (0,5) rather than worked out by
                                ' the form.
                                sheet.Cells(5, 1).Value = 100000
                                sheet.Cells(3, 3).Value = 2000
                                sheet.Cells(0, 5).Value = 2000
                                ' F5 saves the row, and the transaction list is read back after
                                ' it.
                                Ctl(Of Button)(f, "btnF5").PerformClick()
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                                ' Only column 2 is checked for the name, unlike the first test,
                                ' which scans every column.
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) list.Cells(r, 2).Text = "BUYER ONE")
                            End Function)
        Assert.True(listed, String.Join(" | ", Ui.Messages))
        ' An empty message list means the save raised no validation prompt.
        Assert.Empty(Ui.Messages)
        Deductor.CloseChildren()
    End Sub

    ' A challan prepared for all records is a Form 143 challan: the form's challan list and the
    ' challan report show it, and Load All Quarter Challan loads it and not a Form 140 challan.
    <Fact>
    Public Sub ChallanForAllRecords_IsListedAndLoadedForAllQuarters()
        Dim no = Deductor.Selected()
        Try
            Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        Catch
        End Try
        ' All challans are removed, so Max(ChallanID) below can only be the challan prepared for
        ' Form 143.
        Sql("Delete From TDS_ComputationChallan Where AssesseeNo=" & no)
        Ui.Run(Sub()
                   ' lbl26Q1 opens frm140_NonSalaryTDS, where a 94C challan is entered first, so
                   ' the all-quarters load has a Form 140 challan it must leave out.
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl26Q1"))
                   Challans.Enter(Child("frm140_NonSalaryTDS"), "94C", 3000, "07/06/2026")
               End Sub)
        Dim f = SalaryReturns.Form143(100000)
        ' The challan for all records is prepared after the Form 140 one; the Max query below
        ' takes it to be the newest.
        Returns.PrepareChallan(f)
        Dim id = CStr(Sql("Select Max(ChallanID) From TDS_ComputationChallan Where AssesseeNo=" & no))
        Dim shown = Ui.Run(Function()
                               Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1")
                               ' The first listed id is kept before the quarter changes, because
                               ' the load refills this same sheet.
                               Dim listed = list.Cells(0, 1).Text
                               ' Quarter All, followed by the load menu item, refills the challan
                               ' list from every quarter of the form.
                               Ctl(Of ComboBox)(f, "cboQuarter").Text = "All"
                               Field(Of ToolStripMenuItem)(f, "LoadAllQuaterChallanToolStripMenuItem").PerformClick()
                               ' Row 1 is read to show that the list holds no second challan after
                               ' the load; the report is asked for Q1 of form 143.
                               Return {listed, list.Cells(0, 1).Text, list.Cells(1, 1).Text, Challans.Report("Q1", "143").Cells(0, 1).Text}
                           End Function)
        ' The Form 143 id is expected before and after the load and in the report, and the empty
        ' second row shows the Form 140 challan was not loaded.
        Assert.Equal({id, id, "", id}, shown)
        Deductor.CloseChildren()
    End Sub

    ' Choosing the nature of payment in the grid's list takes its section code and rate and
    ' works out the tax collected on the amount.
    <Fact>
    Public Sub NatureOfPayment_GivesSectionRateAndTax()
        ' The result is not needed; the call only selects the deductor before the form opens.
        Deductor.Selected()
        Ui.Messages.Clear()
        Dim cells = Ui.Run(Function()
                               Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl27EQ1"))
                               Dim f = Child("frm143_NonSalaryTCS")
                               ' The FpSpread control is needed to start editing; its sheet holds
                               ' the values.
                               Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprEntry")
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                               ' The PAN and the amount go in before the section is chosen, so
                               ' choosing it can work out the tax at once.
                               sheet.Cells(4, 5).Value = "AAAPB1234B"
                               sheet.Cells(5, 1).Value = 100000
                               spread.Focus()
                               ' Editing the nature-of-payment cell (3,1) through the non-public
                               ' StartEditing puts its combo editor among the spread's child
                               ' controls.
                               sheet.SetActiveCell(3, 1)
                               spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {Nothing})
                               ' Single fails the test unless exactly one ComboBox editor is open.
                               Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                               Dim items = combo.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToList()
                               ' Selecting the item that starts with 1068 fills the section (5,7),
                               ' the rate (6,1) and the tax (3,3).
                               combo.SelectedIndex = items.FindIndex(Function(i) i.StartsWith("1068"))
                               Return {sheet.Cells(5, 7).Text, CStr(Val(sheet.Cells(6, 1).Value)), CStr(Val(sheet.Cells(3, 3).Value))}
                           End Function)
        ' A rate of 2 on 100000 gives a tax of 2000.
        Assert.Equal({"1068", "2", "2000"}, cells)
        Assert.Empty(Ui.Messages)
        Deductor.CloseChildren()
    End Sub

    ' A collectee without a PAN (PANNOTAVBL) is collected at the 5 percent higher rate, not at
    ' the section's own rate.
    <Fact>
    Public Sub NatureOfPayment_WithoutPAN_GivesHigherRate()
        Deductor.Selected()
        Ui.Messages.Clear()
        Dim cells = Ui.Run(Function()
                               Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl27EQ1"))
                               Dim f = Child("frm143_NonSalaryTCS")
                               Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprEntry")
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                               ' PANNOTAVBL stands in place of a PAN, and this alone changes the
                               ' rate chosen.
                               sheet.Cells(4, 5).Value = "PANNOTAVBL"
                               sheet.Cells(5, 1).Value = 100000
                               spread.Focus()
                               sheet.SetActiveCell(3, 1)
                               spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {Nothing})
                               Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                               Dim items = combo.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToList()
                               combo.SelectedIndex = items.FindIndex(Function(i) i.StartsWith("1068"))
                               Return {sheet.Cells(5, 7).Text, CStr(Val(sheet.Cells(6, 1).Value)), CStr(Val(sheet.Cells(3, 3).Value))}
                           End Function)
        ' The rate is 5 rather than 2, so the tax is 100000 × 5% = 5000.
        Assert.Equal({"1068", "5", "5000"}, cells)
        Assert.Empty(Ui.Messages)
        Deductor.CloseChildren()
    End Sub

    ' Typing the amount into the entry grid, and typing it again, gives the tax collected to the
    ' paisa (the rounding option is off) and the amount after TCS as the amount plus that tax.
    <Fact>
    Public Sub AmountTypedTwice_GivesTaxInPaiseAndAmountAfterTCS()
        Deductor.Selected()
        Ui.Messages.Clear()
        Dim cells = Ui.Run(Function()
                               Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl27EQ1"))
                               Dim f = Child("frm143_NonSalaryTCS")
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                               ' sprEntry_EditChange is non-public, so it is invoked by reflection
                               ' with a null sender, as the grid would raise it after an edit of
                               ' (5,1).
                               Dim edit = f.GetType().GetMethod("sprEntry_EditChange", BindingFlags.NonPublic Or BindingFlags.Instance)
                               sheet.Cells(4, 5).Value = "AAAPB1234B"
                               ' The section is set directly, and the rate is left for the form to
                               ' take from it.
                               sheet.Cells(5, 7).Value = "1068"
                               ' A second amount is typed to show that working out again replaces
                               ' the earlier tax.
                               For Each amount In {100000, 100025}
                                   sheet.Cells(5, 1).Value = amount
                                   edit.Invoke(f, {Nothing, New FarPoint.Win.Spread.EditorNotifyEventArgs(5, 1)})
                               Next
                               ' The tax is read from both (3,3) and (0,5), and the amount after
                               ' TCS from (1,5).
                               Return {CStr(Val(sheet.Cells(3, 3).Value)), CStr(Val(sheet.Cells(0, 5).Value)), CStr(Val(sheet.Cells(1, 5).Value))}
                           End Function)
        ' 100025 × 2% = 2000.5, kept to the paisa, and 100025 + 2000.5 = 102025.5; the first
        ' pass's 2000 is replaced, not added to, since adding would give 4000.5.
        Assert.Equal({"2000.5", "2000.5", "102025.5"}, cells)
        Assert.Empty(Ui.Messages)
        Deductor.CloseChildren()
    End Sub

    ' Reason C (collection at the higher rate) chosen for a collectee with a PAN takes the higher
    ' rate when the amount is typed.
    <Fact>
    Public Sub ReasonC_TakesHigherRateWhenAmountIsTyped()
        Deductor.Selected()
        Ui.Messages.Clear()
        Dim cells = Ui.Run(Function()
                               Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl27EQ1"))
                               Dim f = Child("frm143_NonSalaryTCS")
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                               sheet.Cells(4, 5).Value = "AAAPB1234B"
                               sheet.Cells(5, 7).Value = "1068"
                               ' The reason goes into (1,3) before the amount, so the edit event
                               ' below already sees it.
                               sheet.Cells(1, 3).Value = "C-if collection is at higher rate under section 397(2) on account of non-furnishing of PAN."
                               sheet.Cells(5, 1).Value = 100000
                               f.GetType().GetMethod("sprEntry_EditChange", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, New FarPoint.Win.Spread.EditorNotifyEventArgs(5, 1)})
                               Return {CStr(Val(sheet.Cells(6, 1).Value)), CStr(Val(sheet.Cells(3, 3).Value))}
                           End Function)
        ' The higher rate of 5 applies although a PAN is given: 100000 × 5% = 5000.
        Assert.Equal({"5", "5000"}, cells)
        Assert.Empty(Ui.Messages)
        Deductor.CloseChildren()
    End Sub
End Class
