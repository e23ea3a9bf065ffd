' Challans 280 (income tax payment) and 281 (TDS/TCS payment), the challan register and the
' consumed and balance challan report, from the Challan menu.
Public Class ChallanTests
    <Fact>
    Public Sub Challan280_NewSavePreviewDelete()
        Dim no = Deductor.Selected()
        ' Clearing this deductor's challans first means the single-value selects and the count
        ' below see only the challan saved here.
        Sql("Delete From TDS_Challan Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ChallansToolStripMenuItem").PerformClick()
                   Dim f = DefaultForm("frmChallan280")
                   Ctl(Of Button)(f, "btnNew").PerformClick()
                   Dim ay = Ctl(Of ComboBox)(f, "cboAY")
                   ' The first assessment year is used. The cess checked below is read back rather
                   ' than computed because it follows from this choice.
                   ay.SelectedIndex = 0
                   Ctl(Of TextBox)(f, "txtIncomeTax").Text = "10000"
                   Ctl(Of TextBox)(f, "txtInterest").Text = "150"
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        ' The row is found by deductor and challan number 280.
        Assert.Equal("10000", CStr(Sql("Select IncomeTax From TDS_Challan Where AssesseeNo=" & no & " And ChallanNo='280'")))
        ' The total is the sum of the amounts typed (income tax, cess from the year, interest).
        Dim total = CDbl(Sql("Select Total From TDS_Challan Where AssesseeNo=" & no))
        ' Expected total is 10000 + 150 + the stored cess. With a cess of 300, for example, the
        ' total must be 10450.
        Dim cess = CDbl(Sql("Select EducationCess From TDS_Challan Where AssesseeNo=" & no))
        Assert.Equal(10150 + cess, total)

        ' Preview fills the challan report through the report stand-in and shows it.
        Dim shown = Ui.Run(Function()
                               Ctl(Of Button)(DefaultForm("frmChallan280"), "btnPreview").PerformClick()
                               Return DefaultForm("frmPreview").Visible
                           End Function)
        ' The collected messages become the failure text, so any message box the preview raised is
        ' visible when the form is not shown.
        Assert.True(shown, String.Join(" | ", Ui.Messages))

        ' Delete removes the saved challan and says so.
        Ui.Run(Sub() Ctl(Of Button)(DefaultForm("frmChallan280"), "btnDelete").PerformClick())
        ' Contains rather than Equal, because Messages was last cleared before the save and the
        ' preview, and their messages are still in the list.
        Assert.Contains("Challan Deleted", Ui.Messages)
        ' A zero count shows the delete removed the only row, since none existed before the save.
        Assert.Equal(0L, CLng(Sql("Select Count(*) From TDS_Challan Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub Challan280_OnAMonthFirstMachineSavesTheDayFirstDateTyped()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_Challan Where AssesseeNo=" & no)
        ' Children are closed before the culture changes, so the challan form below is opened
        ' while the month-first culture is in force.
        Deductor.CloseChildren()
        Ui.Run(Sub()
                   ' A machine whose regional date order is month first; the box still reads day first.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
                   Try
                       Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ChallansToolStripMenuItem").PerformClick()
                       Dim f = DefaultForm("frmChallan280")
                       Ctl(Of Button)(f, "btnNew").PerformClick()
                       Ctl(Of ComboBox)(f, "cboAY").SelectedIndex = 0
                       Ctl(Of TextBox)(f, "txtIncomeTax").Text = "10000"
                       ' Under en-US a month-first read of 25/06 cannot succeed, as there is no
                       ' month 25. Finding 25/06/2026 saved therefore shows the form read the box
                       ' day first.
                       Ctl(Of MaskedTextBox)(f, "mskChallanDate").Text = "25/06/2026"
                       Ctl(Of Button)(f, "btnSave").PerformClick()
                   Finally
                       ' Reset to en-IN in Finally, so later tests on this thread read dates day
                       ' first even if the save throws.
                       Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-IN")
                   End Try
               End Sub)
        ' Date_Format gives the stored date back as day/month/year. IfNull makes a missing date
        ' compare as empty text.
        Assert.Equal("25/06/2026", CStr(Sql("Select IfNull(Date_Format(ChallanDate, '%d/%m/%Y'), '') From TDS_Challan Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub BankMaster_ABlankRowLeftBetweenBanksIsNotSaved()
        Deductor.Selected()
        ' Highest bank ID before the test, or 0 for an empty table. Only rows above it are counted
        ' and removed below.
        Dim last = CLng(Sql("Select IfNull(Max(ID), 0) From TDS_ChallanBankMaster"))
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ChallansToolStripMenuItem").PerformClick()
                   Ctl(Of Button)(DefaultForm("frmChallan280"), "btnBankMaster").PerformClick()
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(DefaultForm("frmBankMaster"), "sprBank_Sheet1")
                   ' The row after the saved banks is left blank; the bank is typed in the next one.
                   Dim row = sheet.NonEmptyRowCount + 1
                   sheet.Cells(row, 1).Text = "TEST BANK PUNE"
                   sheet.Cells(row, 2).Text = "0510308"
                   Ctl(Of Button)(DefaultForm("frmBankMaster"), "btnSave").PerformClick()
                   ' The bank master is closed inside the same Ui.Run, right after its save.
                   DefaultForm("frmBankMaster").Close()
               End Sub)
        ' The count is taken and the test banks are deleted before any assertion, so a failing
        ' assertion leaves no test bank behind.
        Dim added = CLng(Sql("Select Count(*) From TDS_ChallanBankMaster Where ID>" & last))
        Sql("Delete From TDS_ChallanBankMaster Where ID>" & last)
        ' Exactly one message, so the blank row in between raised no complaint of its own.
        Assert.Equal({"Saved Successfully"}, Ui.Messages)
        ' Only the typed bank is stored. The blank row before it adds no row.
        Assert.Equal(1L, added)
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub Challan281_NewSavePrintDelete()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_Challan Where AssesseeNo=" & no)
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Challan281ToolStripMenuItem1").PerformClick())
        ' Cleared after the form opens, so only messages from filling and saving are counted.
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim f = DefaultForm("frmChallan281")
                   Ctl(Of Button)(f, "btnNew").PerformClick()
                   ' The quarter is picked from the list.
                   Dim quarter = Ctl(Of ComboBox)(f, "cboQuarter")
                   ' If Q1 were not in the list, IndexOf would give -1, which clears the
                   ' selection.
                   quarter.SelectedIndex = quarter.Items.IndexOf("Q1")
                   Ctl(Of RadioButton)(f, "radCompany").Checked = True
                   Dim nature = Ctl(Of ComboBox)(f, "cboNatureOfPayment")
                   ' Picks the first nature whose text starts with 1023. None would give -1 and
                   ' leave no nature selected.
                   nature.SelectedIndex = nature.Items.Cast(Of String)().ToList().FindIndex(Function(i) i.StartsWith("1023"))
                   Ctl(Of TextBox)(f, "txtIncomeTax").Text = "5000"
                   Ctl(Of TextBox)(f, "txtInterest").Text = "75"
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        ' An empty list means the save went through without any message box.
        Assert.Empty(Ui.Messages)
        ' Saved as a 281 challan on account of company deductees, its total the sum of the amounts.
        Assert.Equal("0020", CStr(Sql("Select MajorHead From TDS_Challan Where AssesseeNo=" & no & " And ChallanNo='281' And Quarter='Q1'")))
        Assert.Equal("1023", CStr(Sql("Select NatureOfPayment From TDS_Challan Where AssesseeNo=" & no)))
        ' 5000 income tax + 75 interest = 5075. No cess or surcharge was typed.
        Assert.Equal(5075.0, CDbl(Sql("Select Total From TDS_Challan Where AssesseeNo=" & no)))

        ' Print fills the challan report through the report stand-in and opens the print window.
        Dim printed = Ui.Run(Function()
                                 Ctl(Of Button)(DefaultForm("frmChallan281"), "btnPrint").PerformClick()
                                 ' The report objects are read from the report the print click
                                 ' loaded into ReportToView.
                                 Dim objects = AldeTix.Report.ReportToView.ReportDefinition.ReportObjects
                                 Return {CType(objects("txtTAN"), CrystalDecisions.CrystalReports.Engine.TextObject).Text,
                                         CType(objects("txtPayerOnAccount"), CrystalDecisions.CrystalReports.Engine.TextObject).Text,
                                         CStr(DefaultForm("frmPrint").Visible)}
                             End Function)
        ' The TAN must match the selected deductor, and the payer text must follow the company
        ' radio button. CStr turns the print window's Visible into "True".
        Assert.Equal({Deductor.Tan, "Company Deductees", "True"}, printed)

        ' Delete removes the challan shown and says so.
        Ui.Run(Sub() Ctl(Of Button)(DefaultForm("frmChallan281"), "btnDelete").PerformClick())
        ' Equal on the whole list: since the clear before the save, delete is the only step that
        ' raised a message.
        Assert.Equal({"Challan Deleted"}, Ui.Messages)
        Assert.Equal(0L, CLng(Sql("Select Count(*) From TDS_Challan Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub

    ' A cess typed by hand for a nature other than 92A/92B/92C stays when the surcharge is entered.
    <Fact>
    Public Sub Challan281_SurchargeKeepsTheCessTypedForItsNature()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_Challan Where AssesseeNo=" & no)
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Challan281ToolStripMenuItem1").PerformClick())
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim f = DefaultForm("frmChallan281")
                   Ctl(Of Button)(f, "btnNew").PerformClick()
                   Dim quarter = Ctl(Of ComboBox)(f, "cboQuarter")
                   quarter.SelectedIndex = quarter.Items.IndexOf("Q1")
                   Ctl(Of RadioButton)(f, "radCompany").Checked = True
                   Dim nature = Ctl(Of ComboBox)(f, "cboNatureOfPayment")
                   nature.SelectedIndex = nature.Items.Cast(Of String)().ToList().FindIndex(Function(i) i.StartsWith("1023"))
                   Ctl(Of TextBox)(f, "txtIncomeTax").Text = "5000"
                   ' The cess is typed before the surcharge, so the surcharge entry is what could
                   ' overwrite it for nature 1023.
                   Ctl(Of TextBox)(f, "txtEduCess").Text = "100"
                   Ctl(Of TextBox)(f, "txtSurcharge").Text = "200"
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Equal(100.0, CDbl(Sql("Select EducationCess From TDS_Challan Where AssesseeNo=" & no)))
        ' 5000 + 100 cess + 200 surcharge = 5300.
        Assert.Equal(5300.0, CDbl(Sql("Select Total From TDS_Challan Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub Challan281_WithoutQuarterIsRefused()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_Challan Where AssesseeNo=" & no)
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Challan281ToolStripMenuItem1").PerformClick())
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim f = DefaultForm("frmChallan281")
                   Ctl(Of Button)(f, "btnNew").PerformClick()
                   ' The quarter text is blanked instead of choosing an item, so no quarter is set
                   ' when saving.
                   Ctl(Of ComboBox)(f, "cboQuarter").Text = ""
                   Ctl(Of TextBox)(f, "txtIncomeTax").Text = "5000"
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        Assert.Equal({"Please select Quarter"}, Ui.Messages)
        ' When refused, nothing is written for this deductor.
        Assert.Equal(0L, CLng(Sql("Select Count(*) From TDS_Challan Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub Register_ListsSavedChallansInWordsAndSavesTheirBankDetails()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_Challan Where AssesseeNo=" & no)
        ' Inserted straight into the table, not through a form, so the register lists a challan
        ' with known codes and total.
        Sql("Insert Into TDS_Challan (AssesseeNo, ChallanNo, AY, MajorHead, MinorHead, Total) Values (" & no & ", '280', '2026-2027', '0021', '300', 4200)")
        ' The earlier delete makes this the only row for the deductor, so its ID locates the grid
        ' row.
        Dim id = CLng(Sql("Select ChallanID From TDS_Challan Where AssesseeNo=" & no))
        Ui.Messages.Clear()
        Dim heads = Ui.Run(Function()
                               Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ChallanRegisterToolStripMenuItem").PerformClick()
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(DefaultForm("frmChallan"), "sprChallanDetails1_Sheet1")
                               ' Column 0 holds the challan ID. First throws if the challan is not
                               ' listed, which fails the test.
                               Dim row = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = CStr(id))
                               ' Column 19 takes the serial number that is later checked in
                               ' ChallanSrNo.
                               sheet.Cells(row, 19).Text = "00042"
                               Ctl(Of Button)(DefaultForm("frmChallan"), "btnSave").PerformClick()
                               ' Columns 3, 10 and 11 are read after the save, from the same grid
                               ' row.
                               Return {sheet.Cells(row, 3).Text, sheet.Cells(row, 10).Text, sheet.Cells(row, 11).Text}
                           End Function)
        ' The codes of a 280 challan read in words; the serial number typed in is saved.
        Assert.Equal({"RETURNS TESTER", "INCOME TAX (OTHER THAN COMPANIES)", "Self Assessment Tax"}, heads)
        ' A single message, from the register's save.
        Assert.Equal({"Data Saved Successfully"}, Ui.Messages)
        Assert.Equal("00042", CStr(Sql("Select ChallanSrNo From TDS_Challan Where ChallanID=" & id)))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub ConsumedAndBalanceReport_SetsWhatTheDeducteesUsedAgainstEachChallan()
        Dim no = Deductor.Selected()
        Returns.Clear(no)
        ' A Form 140 quarter saved through the return: two deductee rows (tax 1000 and 500) and a
        ' challan prepared for them, whose deposit is then raised to 10000 in its challan grid.
        Dim f = Returns.Form140(50000, 25000)
        Returns.PrepareChallan(f)
        Ui.Run(Sub() Challans.Enter(f, "94C", 10000, "07/06/2026"))
        Ui.Messages.Clear()
        Dim row = Ui.Run(Function()
                             ' Report for quarter Q1 of Form 140.
                             Dim sheet = Challans.Report("Q1", "140")
                             ' Expected: one row for the challan, used 1500 in column 12, and
                             ' balance 10000 − 1500 = 8500 in column 13.
                             Return {CStr(sheet.RowCount), sheet.Cells(0, 9).Text, CStr(Val(sheet.Cells(0, 12).Value)), CStr(Val(sheet.Cells(0, 13).Value)), sheet.Rows(0).BackColor.Name}
                         End Function)
        ' The rows tagged to the challan count as used; the balance row is marked green.
        Assert.Equal({"1", "12345", "1500", "8500", "LightGreen"}, row)
        Assert.Equal({"Data load successfully."}, Ui.Messages)
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub ConsumedAndBalanceReport_ReadsForm144AsItsReturnSavesIt()
        Dim no = Deductor.Selected()
        Sql("Delete From TDSForm144_NonResidentTDSTransaction_2026_2027 Where AssesseeNo=" & no)
        ' The Form 144 transactions and computation challans for this deductor are cleared
        ' directly, rather than through Returns.Clear as in the Form 140 test.
        Sql("Delete From TDS_ComputationChallan Where AssesseeNo=" & no)
        ' A Form 144 quarter saved through the return: a deductee row (tax 5000) and a challan
        ' prepared for it, whose deposit is then raised to 8000 in its challan grid.
        Dim f = Returns.Form144("lbl27Q1", "20/06/2026", 250000, 5000)
        Returns.PrepareChallan(f)
        Ui.Run(Sub() Challans.Enter(f, "195", 8000, "07/07/2026"))
        Ui.Messages.Clear()
        Dim row = Ui.Run(Function()
                             ' All quarters are asked for, so column 0 shows the quarter the row
                             ' was saved in.
                             Dim sheet = Challans.Report("All", "144")
                             Return {CStr(sheet.RowCount), sheet.Cells(0, 0).Text, sheet.Cells(0, 9).Text, CStr(Val(sheet.Cells(0, 12).Value)), CStr(Val(sheet.Cells(0, 13).Value))}
                         End Function)
        ' The row tagged to the challan counts as used, in the quarter it was saved in.
        Assert.True({"1", "Q1", "12345", "5000", "3000"}.SequenceEqual(row), String.Join(" | ", Ui.Messages) & " | " & String.Join("|", row))
        ' Loading the report raises exactly one message.
        Assert.Equal({"Data load successfully."}, Ui.Messages)
        Deductor.CloseChildren()
    End Sub
End Class
