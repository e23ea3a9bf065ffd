' 27Q (frmNonSalaryNonResidence) and 27EQ (frmNonSalaryTCS), opened from the client list's Q1
' labels: a row typed into the entry grid is saved to the year's table and comes back in the list.
Public Class NonResidentAndTcsTests
    ''' <summary>Opens the return by its label, fills the entry grid, saves (F5), reloads (F6); returns the form and whether the name is listed.</summary>
    Private Function SaveAndReload(label As String, form As String, name As String, cells As Dictionary(Of Integer(), Object)) As String
        ' Clicking the label on the client list is what opens the return; the form is then looked
        ' up by its name so its grids can be reached.
        Ui.Run(Sub() Click(List(), label))
        Dim f = OpenForm(form)
        ' The year label reads like "2025-2026". Its first four characters give the start year, so
        ' 20/06 of that year falls in the first quarter (April to June) that the Q1 labels open.
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        ' Typing, saving, reloading and searching all run in one call on the UI thread, and only
        ' the Boolean comes back to the test thread.
        Dim listed = Ui.Run(Function()
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                ' Row 2, column 1 takes the party's name, and rows 0 and 1 of
                                ' column 1 take the two dates. The caller's cells are written
                                ' after these, so a key such as {0, 1} would overwrite a date.
                                sheet.Cells(2, 1).Value = name
                                sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                                sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                                ' Each key is a two-element array, {row, column}. For example, {5,
                                ' 1} with 80000 puts the amount in row 5, column 1.
                                For Each c In cells
                                    sheet.Cells(c.Key(0), c.Key(1)).Value = c.Value
                                Next
                                ' F5 saves the entry and F6 reloads the transaction list. They
                                ' must run in this order, or the list would be searched before the
                                ' new row is in it.
                                Click(f, "btnF5_Click")
                                Click(f, "btnF6_Click")
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                                ' Every cell of every list row is compared, because the column
                                ' holding the name is not fixed here. One exact match is enough.
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) Enumerable.Range(0, list.ColumnCount).Any(Function(c) list.Cells(r, c).Text = name))
                            End Function)
        ' If the row is missing, the failure message carries every message box text raised
        ' meanwhile, joined with " | ", so a refused save shows its reason.
        Assert.True(listed, "not listed; messages: " & String.Join(" | ", Ui.Messages))
        ' A save and reload that worked raise no message at all.
        Assert.Empty(Ui.Messages)
        ' The year text is returned, not the form. Callers build the year's table name from it,
        ' such as TDS_NonResidentTDSTransaction_2025-2026, in backticks because of the hyphen.
        Return fy
    End Function

    <Fact>
    Public Sub Form27Q_RoyaltyToANonResidentIsSavedUnderSection195()
        ' The assessee number returned here filters every query, so rows left by other tests are
        ' never counted.
        Dim no = NewAssessee()
        ' Messages are cleared so SaveAndReload's empty check sees only this test's dialogs.
        Ui.Messages.Clear()
        Dim fy = SaveAndReload("lbl27Q1_Click", "frmNonSalaryNonResidence", "OVERSEAS LICENSOR",
                               New Dictionary(Of Integer(), Object) From {{{3, 1}, "Royalty"}, {{3, 5}, "AAACL5678L"}, {{5, 1}, 80000}})
        ' The section is never typed. The form derives 195 from the Royalty nature, and the saved
        ' row must carry it.
        Assert.Equal("195", CStr(Sql("Select TDSSection From `TDS_NonResidentTDSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='OVERSEAS LICENSOR'")))
    End Sub

    <Fact>
    Public Sub Form27EQ_CollectionIsSavedWithTheSaleValue()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        ' On 27EQ the PAN moves to row 4, column 5. Row 4, column 1 takes 120000, row 5, column 1
        ' takes 100000, and row 3, column 3 takes the collected 1000.
        Dim fy = SaveAndReload("lbl27EQ1_Click", "frmNonSalaryTCS", "SCRAP BUYER",
                               New Dictionary(Of Integer(), Object) From {{{3, 1}, "Scrap"}, {{4, 5}, "AAACS4321S"}, {{4, 1}, 120000}, {{5, 1}, 100000}, {{3, 3}, 1000}})
        ' TotalValue must hold 120000, the row 4 amount, not the 100000 typed in row 5.
        Assert.Equal("120000", CStr(Sql("Select TotalValue From `TDS_NonSalaryTCSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='SCRAP BUYER'")))
    End Sub

    ''' <summary>Clicks a row of the transaction list, as a user picks it.</summary>
    Private Sub ClickListRow(f As Form, row As Integer)
        ' Column 2 of the given row is clicked, the same column the list tests search for the
        ' name.
        Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprTransDetails")
        ' The spread's non-public CellRect is reached by reflection to find where that cell is
        ' drawn.
        Dim rect = CType(spread.GetType().GetMethod("CellRect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {row, 2}), Drawing.Rectangle)
        ' OnMouseDown is protected on Control, so it is invoked by reflection. It is raised 3
        ' pixels inside the cell's top-left corner, so the spread handles a left click as if a
        ' user made it.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 3, rect.Y + 3, 0)})
    End Sub

    <Fact>
    Public Sub Form27EQ_EntryClearedAfterViewingARow_DoesNotKeepThePermanentEstablishment()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Dim fy = SaveAndReload("lbl27EQ1_Click", "frmNonSalaryTCS", "FOREIGN BUYER",
                               New Dictionary(Of Integer(), Object) From {{{3, 1}, "Scrap"}, {{4, 5}, "AAACF4321F"}, {{4, 1}, 120000}, {{5, 1}, 100000}, {{3, 3}, 1000}, {{6, 5}, "Y"}})
        ' The form that SaveAndReload left open is fetched again to work on the saved row.
        Dim f = OpenForm("frmNonSalaryTCS")
        ' The saved row is viewed, the entry cleared (F7) and a new collection typed and saved.
        Ui.Run(Sub()
                   ' Viewing row 0 loads the saved FOREIGN BUYER entry, "Y" flag included, into
                   ' the entry grid before F7 clears it.
                   ClickListRow(f, 0)
                   Click(f, "btnF7_Click")
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   ' The new entry types every cell except row 6, column 5. Anything there after
                   ' the clear could only have survived from the viewed row.
                   sheet.Cells(2, 1).Value = "LOCAL BUYER"
                   sheet.Cells(3, 1).Value = "Scrap"
                   sheet.Cells(4, 5).Value = "AAACL4321L"
                   sheet.Cells(4, 1).Value = 60000
                   sheet.Cells(5, 1).Value = 50000
                   sheet.Cells(3, 3).Value = 500
                   Click(f, "btnF5_Click")
               End Sub)
        ' The viewed row must keep its own "Y" after the second save.
        Assert.Equal("Y", CStr(Sql("Select IsPermanentEstIndia From `TDS_NonSalaryTCSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='FOREIGN BUYER'")))
        ' Exactly one LOCAL BUYER row shows the second F5 added a new row rather than writing over
        ' the viewed one.
        Assert.Equal(1L, CLng(Sql("Select Count(*) From `TDS_NonSalaryTCSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='LOCAL BUYER'")))
        ' Convert.ToString turns a database null into "", so either null or an empty flag passes.
        Assert.Equal("", Convert.ToString(Sql("Select IsPermanentEstIndia From `TDS_NonSalaryTCSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='LOCAL BUYER'")))
        Assert.Empty(Ui.Messages)
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub Form27EQ_ChallanForASelectionWithAPaidRow_LeavesItWithItsChallan()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Dim fy = SaveAndReload("lbl27EQ1_Click", "frmNonSalaryTCS", "SCRAP BUYER",
                               New Dictionary(Of Integer(), Object) From {{{3, 1}, "Scrap"}, {{4, 5}, "AAACS4321S"}, {{4, 1}, 120000}, {{5, 1}, 100000}, {{3, 3}, 1000}})
        Dim f = OpenForm("frmNonSalaryTCS")
        ' The table name is built once with its backticks for the queries below.
        Dim table = "`TDS_NonSalaryTCSTransaction_" & fy & "`"
        ' A challan is first prepared for all records, which tags the single saved row.
        LeavingInputBoxes(Sub() Click(f, "PrepareChallanForAllRecordToolStripMenuItem_Click"))
        ' With one row for this assessee the query has one answer. Any value above 0 is the
        ' challan the row was tagged to.
        Dim paid = CLng(Sql("Select TagedChallanID From " & table & " Where AssesseeNo=" & no))
        Assert.True(paid > 0, "no challan; messages: " & String.Join(" | ", Ui.Messages))
        ' The paid row is clicked in the transaction list and a challan prepared for the selection
        ' (the warnings answered Yes: a nil challan).
        LeavingInputBoxes(Sub()
                              ' Clicking row 0 selects the already tagged row, and only that row,
                              ' before preparing a challan for the selection.
                              ClickListRow(f, 0)
                              Click(f, "PrepareChallanForSelectedRecordToolStripMenuItem_Click")
                          End Sub)
        ' Two challans now exist, the first one and the nil challan just prepared.
        Assert.Equal(2L, CLng(Sql("Select Count(*) From TDS_ComputationChallan Where AssesseeNo=" & no)))
        ' The paid row still points at its first challan, not the nil one.
        Assert.Equal(paid, CLng(Sql("Select TagedChallanID From " & table & " Where AssesseeNo=" & no)))
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub Form27EQ_Revised_PANFromMasterWithNoRowToAdd_DoesNotClaimAnUpdate()
        NewAssessee()
        Ui.Run(Sub() Click(List(), "lbl27EQ1_Click"))
        Dim f = OpenForm("frmNonSalaryTCS")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Ui.Messages.Clear()
        ' A revised row entered as an update, not an addition: the update from the master takes
        ' only added rows, so nothing is updated.
        Dim listed = Ui.Run(Function()
                                ' Revised and Update are chosen before typing, so the saved row is
                                ' recorded as an update rather than an addition.
                                Field(Of ComboBox)(f, "cboReturnType").Text = "Revised"
                                Field(Of ComboBox)(f, "cboUpdationMode").Text = "Update"
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                sheet.Cells(2, 1).Value = "SCRAP BUYER"
                                sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                                sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                                sheet.Cells(3, 1).Value = "Scrap"
                                sheet.Cells(4, 5).Value = "AAACS4321S"
                                sheet.Cells(4, 1).Value = 120000
                                sheet.Cells(5, 1).Value = 100000
                                sheet.Cells(3, 3).Value = 1000
                                ' The row is typed with a PAN from the start. No deductee master
                                ' entry is made for SCRAP BUYER before the update below.
                                Click(f, "btnF5_Click")
                                Click(f, "btnF6_Click")
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                                ' Column 1 of the transaction list shows the row's updation mode.
                                ' Finding "Update" proves the row was saved that way.
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) list.Cells(r, 1).Text = "Update")
                            End Function)
        Assert.True(listed, "not listed; messages: " & String.Join(" | ", Ui.Messages))
        Ui.Messages.Clear()
        ' Messages are cleared first, so only the update's own dialogs are compared.
        Ui.Run(Sub() Click(f, "UpdatePANForToolStripMenuItem_Click"))
        ' Only the confirming question appears. Unlike the 26Q case, no success line follows,
        ' since no added row was there to update.
        Assert.Equal({"Do you want to Update PAN and Status as per the Name from Deductee Master for all record for selected criterion."}, Ui.Messages)
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub Form27Q_OffshoreFundIncomeToAnIndividual_RateIncludesTheCess()
        NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl27Q1_Click"))
        Dim f = OpenForm("frmNonSalaryNonResidence")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Dim rate = Ui.Run(Function()
                              Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                              sheet.Cells(2, 1).Value = "OFFSHORE UNIT HOLDER"
                              sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                              sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                              ' The PAN goes in row 3, column 5 on 27Q, and the nature is left for
                              ' the grid's list below.
                              sheet.Cells(3, 5).Value = "AAAPU1234U"
                              sheet.Cells(5, 1).Value = 80000
                              ' The nature of payment is picked in the grid's list, as a user does.
                              Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprEntry")
                              ' The spread needs focus and an active cell before its non-public
                              ' StartEditing, called by reflection with no argument, opens the
                              ' cell's editor.
                              spread.Focus()
                              sheet.SetActiveCell(3, 1)
                              spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {Nothing})
                              ' The open editor is the spread's only ComboBox child. Single throws
                              ' if there is none or more than one, so an editor that failed to
                              ' open fails the test here.
                              Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                              ' Setting SelectedIndex fires the same selection change a user's
                              ' pick does. A text not in the list gives -1 and selects nothing.
                              combo.SelectedIndex = combo.Items.IndexOf("Income from units (including long-term capital gains on transfer of such units) to an offshore fund")
                              ' The rate is read from row 7, column 1 after the pick has run the
                              ' form's computation.
                              Return Val(sheet.Cells(7, 1).Value)
                          End Function)
        ' From 23/07/2024 the base is 12.5, and the 4% cess the row reports is folded in: 12.5 x 1.04.
        Assert.True(fy >= "2025-2026", "year " & fy)
        Assert.Equal(13.0, rate)
        Assert.Empty(Ui.Messages)
        Ui.Run(Sub() f.Close())
    End Sub

    ''' <summary>Picks an item in the entry grid's list at the cell, as a user does (the list opened, the item chosen).</summary>
    Private Shared Sub Pick(f As Form, row As Integer, column As Integer, item As String)
        ' Pick repeats the editor steps of the offshore fund test, so a cell's list pick runs the
        ' form's own selection handling.
        Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprEntry")
        spread.Focus()
        Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1").SetActiveCell(row, column)
        spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {Nothing})
        ' Single fails the test if the editor did not open as exactly one ComboBox.
        Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
        ' The item must match the list text exactly, trailing spaces and spelling included, or
        ' IndexOf gives -1.
        combo.SelectedIndex = combo.Items.IndexOf(item)
    End Sub

    <Fact>
    Public Sub Form27EQ_RoundedSplitOfANonResident_CessMakesUpTheWholeRupeeCollection()
        NewAssessee()
        Ui.Messages.Clear()
        ' The rounding switch is global, so its old value is kept and put back in Finally, even
        ' when an assertion fails.
        Dim kept = GlobalValue("blnRoundTDS")
        SetGlobal("blnRoundTDS", True)
        Try
            Ui.Run(Sub() Click(List(), "lbl27EQ1_Click"))
            Dim f = OpenForm("frmNonSalaryTCS")
            Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
            Dim split = Ui.Run(Function()
                                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                   sheet.Cells(2, 1).Value = "OVERSEAS BUYER"
                                   sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                                   sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                                   sheet.Cells(4, 5).Value = "AAAPB1234B"
                                   ' On 27EQ, row 3, column 5 takes the party's status and row 4,
                                   ' column 5 takes the PAN.
                                   sheet.Cells(3, 5).Value = "Non-Resident"
                                   sheet.Cells(5, 1).Value = 1250
                                   Pick(f, 3, 1, "Alcoholic licquor for human consumption")
                                   ' The four values read are the rate (row 6, column 1), the
                                   ' total (row 0, column 5), the base (row 3, column 3) and the
                                   ' cess (row 5, column 3).
                                   Return {Val(sheet.Cells(6, 1).Value), Val(sheet.Cells(0, 5).Value), Val(sheet.Cells(3, 3).Value), Val(sheet.Cells(5, 3).Value)}
                               End Function)
            ' 1250 at 1.04% (1 with the 4% cess) is 13 whole rupees: the base 12.5 rounds to 12, its
            ' cess 0.48 to 0, and the cess makes up the rupee short.
            Assert.Equal({1.04, 13.0, 12.0, 1.0}, split)
            Assert.Empty(Ui.Messages)
            Ui.Run(Sub() f.Close())
        Finally
            SetGlobal("blnRoundTDS", kept)
        End Try
    End Sub

    ''' <summary>Opens 27Q, types the amount and picks the sportsman nature in the grid's list; returns the split (base, surcharge, cess) and the total.</summary>
    Private Function RoundedSplit(amount As Integer) As Double()
        ' Each call opens 27Q afresh and closes it at the end, so the two calls in the test below
        ' do not see each other's entry.
        Ui.Run(Sub() Click(List(), "lbl27Q1_Click"))
        Dim f = OpenForm("frmNonSalaryNonResidence")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Dim split = Ui.Run(Function()
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                               sheet.Cells(2, 1).Value = "TOURING PLAYER"
                               sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                               sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                               sheet.Cells(3, 5).Value = "AAAPT1234T"
                               sheet.Cells(5, 1).Value = amount
                               ' Picking the nature last makes the split come from the amount
                               ' already typed in row 5.
                               Pick(f, 3, 1, "Payment to a non-resident foreign citizen sportsman/entertainer or non-resident sports association")
                               ' Rows 3 to 6 of column 3 are read in order, so the array is base,
                               ' surcharge, cess, then total.
                               Return {3, 4, 5, 6}.Select(Function(r) Val(sheet.Cells(r, 3).Value)).ToArray()
                           End Function)
        Ui.Run(Sub() f.Close())
        Return split
    End Function

    <Fact>
    Public Sub Form27Q_RoundedSplit_PartsAddUpToTheTotal()
        NewAssessee()
        Ui.Messages.Clear()
        Dim kept = GlobalValue("blnRoundTDS")
        SetGlobal("blnRoundTDS", True)
        Try
            ' 63 at 20.8% (cess only) is 13: base 12.5 goes to 12, cess 0.48 to 0, and the rupee
            ' short is added to the cess.
            Assert.Equal({12.0, 0.0, 1.0, 13.0}, RoundedSplit(63))
            ' 6000123 at 22.88% (10% surcharge and cess) is 1372828: base 1200024, surcharge 120002
            ' as shown, cess 52801 and the rupee short added to it.
            Assert.Equal({1200024.0, 120002.0, 52802.0, 1372828.0}, RoundedSplit(6000123))
        Finally
            ' The switch is restored before the message check, so a failing check cannot leave
            ' rounding on for later tests.
            SetGlobal("blnRoundTDS", kept)
        End Try
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub Form27EQ_OverseasTourPackageInTheReducedRateWindow_KeepsItsRateWhenThePartyIsPicked()
        NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl27EQ1_Click"))
        Dim f = OpenForm("frmNonSalaryTCS")
        Dim rates = Ui.Run(Function()
                               ' The party added through the form's Add New Deductee panel.
                               Click(f, "AddNewDeducteeToolStripMenuItem_Click")
                               Field(Of Control)(f, "txtName").Text = "TOUR BUYER"
                               Field(Of Control)(f, "txtDeducteePAN").Text = "AAAPT1234T"
                               Click(f, "btnSaveDeductee_Click")
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                               ' 20/06/2020 falls inside the reduced-rate window of 14/05/2020 to
                               ' 31/03/2021 that this test checks.
                               sheet.Cells(0, 1).Value = "20/06/2020"
                               sheet.Cells(1, 1).Value = "20/06/2020"
                               sheet.Cells(5, 1).Value = 200000
                               ' The list item ends with a space, and it is kept because IndexOf
                               ' needs the exact text.
                               Pick(f, 3, 1, "Collection at source for purchase of overseas tour program package. ")
                               ' The rate is read once after the nature is picked and again after
                               ' the party is picked. Both reads must show the full 5%.
                               Dim byCode = Val(sheet.Cells(6, 1).Value)
                               Pick(f, 2, 1, "TOUR BUYER")
                               Return {byCode, Val(sheet.Cells(6, 1).Value)}
                           End Function)
        ' The overseas tour package (6CO) is left out of the 75% rate of 14/05/2020 to 31/03/2021,
        ' whichever cell is picked last.
        Assert.Equal({5.0, 5.0}, rates)
        Assert.Empty(Ui.Messages)
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub Form27Q_RowSavedAfterACashWithdrawalRowDoesNotTakeItsAmounts()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl27Q1_Click"))
        Dim f = OpenForm("frmNonSalaryNonResidence")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Ui.Run(Sub()
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   ' Both rows are typed and saved one after the other in the same open entry
                   ' grid, without a clear in between.
                   For Each name In {"CASH DRAWER", "OVERSEAS LICENSOR"}
                       sheet.Cells(2, 1).Value = name
                       sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                       sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                       sheet.Cells(3, 1).Value = "Royalty"
                       sheet.Cells(3, 5).Value = "AAACL5678L"
                       sheet.Cells(5, 1).Value = 80000
                       If name = "CASH DRAWER" Then
                           ' The cash withdrawn over 20 lakh and over 1 crore (section 194N).
                           sheet.Cells(1, 11).Value = 3000000
                           sheet.Cells(2, 11).Value = 12000000
                       End If
                       Click(f, "btnF5_Click")
                   Next
               End Sub)
        ' Both 194N columns are joined as "first/second", so one string compares both amounts.
        Dim amounts = Function(name As String) CStr(Sql("Select Concat(AmtSec194NF20L, '/', AmtSec194NF1Crore) From `TDS_NonResidentTDSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='" & name & "'"))
        Assert.Equal("3000000/12000000", amounts("CASH DRAWER"))
        ' "0/0" for the second row shows the first row's cash amounts were not carried into it.
        Assert.Equal("0/0", amounts("OVERSEAS LICENSOR"))
        Assert.Empty(Ui.Messages)
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub Form27Q_ChallanForSelectedRecordsLeavesARowAlreadyChargedOnItsChallan()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        ' Save27QQuarter saves a 27Q quarter for this assessee, and OVERSEAS LICENSOR's challan is
        ' read from it before anything changes.
        Save27QQuarter(8000)
        Dim f = OpenForm("frmNonSalaryNonResidence")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Dim challanOf = Function(name As String) CStr(Sql("Select TagedChallanID From `TDS_NonResidentTDSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='" & name & "'"))
        Dim first = challanOf("OVERSEAS LICENSOR")
        LeavingInputBoxes(Sub()
                              Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                              sheet.Cells(2, 1).Value = "OVERSEAS CONSULTANT"
                              sheet.Cells(0, 1).Value = "25/06/" & fy.Substring(0, 4)
                              sheet.Cells(1, 1).Value = "25/06/" & fy.Substring(0, 4)
                              sheet.Cells(3, 1).Value = "Fees for technical services where the agreement is made on or after April 1, 1976"
                              sheet.Cells(3, 5).Value = "AAACC2468C"
                              sheet.Cells(5, 1).Value = 50000
                              sheet.Cells(3, 3).Value = 5000
                              Click(f, "btnF5_Click")
                              Click(f, "btnF6_Click")
                              ' Both rows picked in the list (Ctrl+click), the first one already on its challan.
                              Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                              ' NonEmptyRowCount limits the loop to the listed rows. Each one is
                              ' added to the selection through the sheet's non-public
                              ' AddSelection, called by reflection.
                              For r = 0 To list.NonEmptyRowCount - 1
                                  list.GetType().GetMethod("AddSelection", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, New Object() {r, -1, 1, -1})
                              Next
                              Click(f, "PrepareChallanForSelectedRecordToolStripMenuItem_Click")
                          End Sub)
        ' The first row must already have a challan, or the check that it keeps its challan would
        ' prove nothing.
        Assert.NotEqual("0", first)
        Assert.Equal(first, challanOf("OVERSEAS LICENSOR"))
        ' The new row gets a challan of its own, distinct from the first row's and not 0.
        Assert.NotEqual(first, challanOf("OVERSEAS CONSULTANT"))
        Assert.NotEqual("0", challanOf("OVERSEAS CONSULTANT"))
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub Form27Q_RowOfABranchNamedWithAnApostropheIsListed()
        NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl27Q1_Click"))
        Dim f = OpenForm("frmNonSalaryNonResidence")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Dim listed = Ui.Run(Function()
                                ' The branch is typed into the branch box.
                                Field(Of ComboBox)(f, "cboBranch").Text = "ST. JOHN'S ROAD"
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                sheet.Cells(2, 1).Value = "OVERSEAS LICENSOR"
                                sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                                sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                                sheet.Cells(3, 1).Value = "Royalty"
                                sheet.Cells(3, 5).Value = "AAACL5678L"
                                sheet.Cells(5, 1).Value = 80000
                                Click(f, "btnF5_Click")
                                Click(f, "btnF6_Click")
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                                ' Column 2 of the transaction list holds the name.
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) list.Cells(r, 2).Text = "OVERSEAS LICENSOR")
                            End Function)
        Assert.True(listed, "not listed; messages: " & String.Join(" | ", Ui.Messages))
        Assert.Empty(Ui.Messages)
        Ui.Run(Sub() f.Close())
    End Sub

    ' A 27Q payee whose PAN was typed wrongly takes the PAN kept for the name in the deductee
    ' master (MySQL too).
    <Fact>
    Public Sub Form27Q_PANAndStatusUpdatedFromDeducteeMaster()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl27Q1_Click"))
        Dim f = OpenForm("frmNonSalaryNonResidence")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Ui.Run(Sub()
                   ' The deductee master panel is opened first, and the name is saved there with
                   ' the right PAN and status 0.
                   Click(f, "picMaster_Click")
                   Field(Of Control)(f, "txtName").Text = "OVERSEAS AGENT"
                   Field(Of Control)(f, "txtDeducteePAN").Text = "AAACO5678O"
                   Field(Of ComboBox)(f, "cboDeducteeStatus").SelectedIndex = 0
                   Click(f, "btnSaveDeductee_Click")
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   sheet.Cells(2, 1).Value = "OVERSEAS AGENT"
                   sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                   sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                   sheet.Cells(3, 1).Value = "Royalty"
                   ' The row is then typed with a different PAN for the same name, so the update
                   ' has a PAN to replace.
                   sheet.Cells(3, 5).Value = "AAACO1111O"
                   sheet.Cells(5, 1).Value = 80000
                   Click(f, "btnF5_Click")
                   Click(f, "btnF6_Click")
                   Click(f, "UpdatePANForToolStripMenuItem_Click")
               End Sub)
        ' The saved row must now carry the master's PAN instead of the one typed in the grid.
        Assert.Equal("AAACO5678O", CStr(Sql("Select PAN From `TDS_NonResidentTDSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='OVERSEAS AGENT'")))
        Ui.Run(Sub() f.Close())
    End Sub
End Class
