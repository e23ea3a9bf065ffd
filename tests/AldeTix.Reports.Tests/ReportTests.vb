' Reports from saved data, opened from their menu items: the deductor selected in the client list,
' its return as the return-file list saves it (TDS_ReturnDetails) and Form 140 deductee rows
' tagged to their challan, entered through the return form.
Imports FarPoint.Win.Spread

Public Class ReportTests
    Private Const FY As String = "2026-2027"

    ''' <summary>The 26Q return for Q1 as the returns-filed list saves it (clsReturnFile).</summary>
    Private Shared Sub SaveReturnRow(no As Long)
        ' Deletes and then inserts, so the deductor has exactly one return row; the 3CD test
        ' counts on a single row.
        Sql("Delete From TDS_ReturnDetails Where AssesseeNo=" & no)
        Sql("Insert Into TDS_ReturnDetails (AssesseeNo,FY,TDSForm,Quarter,ReceiptNo,ReturnStatus,ReturnDate,CorrectionType) Values (" & no & ",'" & FY & "','Form 26Q','Q1','012345678901234','Regular','31/07/2026','')")
    End Sub

    Private Shared Function Texts(sheet As SheetView, row As Integer) As List(Of String)
        ' Reads the Text of every column in one row, 0 to ColumnCount - 1, for positional
        ' assertions.
        Return Enumerable.Range(0, sheet.ColumnCount).Select(Function(c) sheet.Cells(row, c).Text).ToList()
    End Function

    <Fact>
    Public Sub TDSReportListsTheSavedReturnUnderItsDeductor()
        Dim no = Deductor.Selected()
        SaveReturnRow(no)
        Ui.Messages.Clear()
        Try
            Menu("ReportsToolStripMenuItem")
            Dim row = Ui.Run(Function()
                                 Dim f = DefaultForm("frmETDSReport")
                                 Ctl(Of RadioButton)(f, "radReturnFileReport").Checked = True
                                 Dim sheet = Field(Of SheetView)(f, "sprReturn_Sheet1")
                                 ' First throws if no row has the deductor's TAN in column 1,
                                 ' which fails the test there.
                                 Dim r = Enumerable.Range(0, sheet.RowCount).First(Function(i) sheet.Cells(i, 1).Text = Deductor.Tan)
                                 Return Texts(sheet, r)
                             End Function)
            Assert.Equal("RETURNS TESTER", row(0))
            ' Columns 9, 10 and 11 must hold the quarter, the status and the return date of the
            ' saved row.
            Assert.Equal({"Q1", "Regular", "31/07/2026"}, row.Skip(9).Take(3))
            Assert.Empty(Ui.Messages)
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    <Fact>
    Public Sub TDSSummariesShowTheReturnSavedThroughForm140()
        Dim no = Deductor.Selected()
        Returns.Clear(no)
        ' Two rows of one deductee saved through the return; the client list then ticks the
        ' quarter, which the report's status grid takes.
        Returns.Form140(50000, 25000)
        Deductor.CloseChildren()
        Dim tick = Ui.Run(Function()
                              Dim list = DefaultForm("frmAssesseeIndex")
                              Click(Ctl(Of ListView)(list, "lstList"))
                              Ctl(Of ComboBox)(list, "cboFY").Text = FY
                              ' Clicking the list and setting the year refreshes the quarter
                              ' labels; lbl26Q1 must then show the saved quarter's mark.
                              Return Ctl(Of Label)(list, "lbl26Q1").Text
                          End Function)
        Assert.Equal("ü", tick)
        Ui.Messages.Clear()
        Try
            Menu("ReportsToolStripMenuItem")
            Dim rows = Ui.Run(Function()
                                  Dim f = DefaultForm("frmETDSReport")
                                  Ctl(Of RadioButton)(f, "radTDSSummaryReport").Checked = True
                                  Ctl(Of Button)(f, "btnGenerateTDSSummaryReport").PerformClick()
                                  Dim summary = Field(Of SheetView)(f, "sprReport_Sheet1")
                                  ' The summary sheet is kept before the section-wise report is
                                  ' generated, so both grids are read after both runs.
                                  Ctl(Of Button)(f, "btnGenerateSectionWiseSummaryReport").PerformClick()
                                  Dim sections = Field(Of SheetView)(f, "sprSectionWiseReport_Sheet1")
                                  Return {Texts(summary, 0), Texts(summary, 1), Texts(sections, 0)}
                              End Function)
            Assert.True("AAAPS1234S" = rows(0)(0), String.Join(" | ", Ui.Messages) & " | " & String.Join("|", rows(0)))
            Assert.Equal({"SUPPLIER ONE", "140", "Q1", "Original", "94C"}, rows(0).Skip(1).Take(5))
            ' Val turns formatted cell text into a number, so 75000.00 is compared as "75000"; row
            ' 1 is the total line.
            Assert.Equal({"Total", "75000", "1500"}, {rows(1)(2), CStr(Val(rows(1)(7))), CStr(Val(rows(1)(8)))})
            Assert.True(String.Join("|", rows(2)).Contains("94C"), String.Join("|", rows(2)))
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    <Fact>
    Public Sub TDSReportFor3CDListsTheFurnishedReturnWithItsDueDate()
        Dim no = Deductor.Selected()
        SaveReturnRow(no)
        Ui.Messages.Clear()
        Try
            Menu("TDSReportFor3CDToolStripMenuItem7")
            Dim rows = Ui.Run(Function()
                                  Dim f = DefaultForm("frmTDSReportFor3CDMySQL")
                                  ' Index 1 selects the return-file report, which fills
                                  ' sprReturnFileReport.
                                  Ctl(Of ComboBox)(f, "cboReportType").SelectedIndex = 1
                                  Ctl(Of Button)(f, "btnGenerateTDSSummaryReport").PerformClick()
                                  Dim sheet = Field(Of SheetView)(f, "sprReturnFileReport_Sheet1")
                                  Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) Texts(sheet, r)).ToList()
                              End Function)
            Assert.True(1 = rows.Count, String.Join(" | ", Ui.Messages))
            Assert.Equal(Deductor.Tan, rows(0)(0))
            Assert.Equal("26Q", rows(0)(1))
            Assert.Equal("31/07/2026", rows(0)(3))
            ' Generating the report also writes a summary row for the deductor and year, so
            ' exactly one row is expected in that table.
            Assert.Equal(1L, CLng(Sql("Select Count(*) From TDS_TDSReturnFileSummary_3CD Where AssesseeNo=" & no & " And FY='" & FY & "'")))
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    <Fact>
    Public Sub TDSReportFor3CDIncludesThe26QBStatementSavedThroughForm141()
        Dim no = Deductor.Selected()
        ' The table name contains a space, so MySQL needs it quoted with backticks.
        Sql("Delete From `Form 26QB` Where AssesseeNo=" & no)
        Sql("Delete From TDS_TDSTCSSummary_3CD Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Try
            Ui.Run(Sub()
                       Dim main = DefaultForm("MDIParent1")
                       ' The menu handler is public on the main form, so it is invoked by
                       ' reflection with the form as sender.
                       main.GetType().GetMethod("ChallancumReturn26QBToolStripMenuItem_Click").Invoke(main, New Object() {main, EventArgs.Empty})
                       Dim f = DefaultForm("frmForm141")
                       Ctl(Of ComboBox)(f, "cboMonth").SelectedIndex = 0
                       Ctl(Of MaskedTextBox)(f, "txtTransfereePAN").Text = "AAAPB1111B"
                       Ctl(Of MaskedTextBox)(f, "txtTransferorPAN").Text = "AAAPS2222S"
                       ' 5000000 paid and 50000 deducted are the two numbers the 194IA line must
                       ' carry in columns 3 and 6.
                       Ctl(Of TextBox)(f, "txtTotalAmtPaid").Text = "5000000"
                       Ctl(Of TextBox)(f, "txtTDS").Text = "50000"
                       Ctl(Of TextBox)(f, "txtAckNo").Text = "AB1234567"
                       Click(Ctl(Of Button)(f, "btnSave"))
                       f.Close()
                   End Sub)
            Menu("TDSReportFor3CDToolStripMenuItem7")
            Dim rows = Ui.Run(Function()
                                  Dim f = DefaultForm("frmTDSReportFor3CDMySQL")
                                  Ctl(Of ComboBox)(f, "cboReportType").SelectedIndex = 0
                                  Ctl(Of ComboBox)(f, "cboGenerateFrom").SelectedIndex = 0
                                  ' Including 26QB statements is expected to be checked by
                                  ' default; the report here depends on it.
                                  Assert.True(Ctl(Of CheckBox)(f, "chkInclude26QB").Checked)
                                  Ctl(Of Button)(f, "btnGenerateTDSSummaryReport").PerformClick()
                                  Dim sheet = Field(Of SheetView)(f, "sprTDSReport_Sheet1")
                                  Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) Texts(sheet, r)).ToList()
                              End Function)
            ' The statement's payment and tax make the 194IA row.
            Dim row = rows.FirstOrDefault(Function(r) r(1) = "194IA")
            Assert.True(row IsNot Nothing, String.Join(" | ", Ui.Messages))
            Assert.Equal({"5000000", "50000"}, {CStr(Val(row(3))), CStr(Val(row(6)))})
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    ''' <summary>Either source, the return form (0) or the computation (1), adds the 26QB interest.</summary>
    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub TDSReportFor3CDInterestPaidListsEach26QBStatementWithInterest(source As Integer)
        Dim no = Deductor.Selected()
        Sql("Delete From `Form 26QB` Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Try
            ' Two statements of one month saved through Form 141, one per seller, each with
            ' interest paid.
            Ui.Run(Sub()
                       Dim main = DefaultForm("MDIParent1")
                       main.GetType().GetMethod("ChallancumReturn26QBToolStripMenuItem_Click").Invoke(main, New Object() {main, EventArgs.Empty})
                       Dim f = DefaultForm("frmForm141")
                       Ctl(Of ComboBox)(f, "cboMonth").SelectedIndex = 0
                       Ctl(Of MaskedTextBox)(f, "txtTransfereePAN").Text = "AAAPB1111B"
                       ' Each pair is a seller's PAN and the interest on that statement: 100 and
                       ' 250. The buyer and the month stay set across both saves.
                       For Each statement In {({"AAAPS2222S", "100"}), ({"AAAPS3333S", "250"})}
                           Ctl(Of MaskedTextBox)(f, "txtTransferorPAN").Text = statement(0)
                           Ctl(Of TextBox)(f, "txtTotalAmtPaid").Text = "5000000"
                           Ctl(Of TextBox)(f, "txtTDS").Text = "50000"
                           Ctl(Of TextBox)(f, "txtInterest").Text = statement(1)
                           Ctl(Of TextBox)(f, "txtAckNo").Text = "AB1234567"
                           Click(Ctl(Of Button)(f, "btnSave"))
                       Next
                       f.Close()
                   End Sub)
            Menu("TDSReportFor3CDToolStripMenuItem7")
            Dim paid = Ui.Run(Function()
                                  Dim f = DefaultForm("frmTDSReportFor3CDMySQL")
                                  ' Index 2 selects the interest-paid report, read from
                                  ' sprInterestPaidReport.
                                  Ctl(Of ComboBox)(f, "cboReportType").SelectedIndex = 2
                                  Ctl(Of ComboBox)(f, "cboGenerateFrom").SelectedIndex = source
                                  Assert.True(Ctl(Of CheckBox)(f, "chkInclude26QB").Checked)
                                  Ctl(Of Button)(f, "btnGenerateTDSSummaryReport").PerformClick()
                                  Dim sheet = Field(Of SheetView)(f, "sprInterestPaidReport_Sheet1")
                                  ' Column 2's Value goes through Val, so an amount such as 250.00
                                  ' is compared as "250".
                                  Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) CStr(Val(sheet.Cells(r, 2).Value))).ToList()
                              End Function)
            ' Each statement's interest is its own row of interest paid.
            Assert.True(paid.Contains("100") And paid.Contains("250"), String.Join(" | ", Ui.Messages) & " | " & String.Join(",", paid))
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    ''' <summary>Either source, the return form (0) or the computation (1), reads Form 140's year table.</summary>
    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub TDSReportFor3CDShowsTheForm140ReturnUnderItsSection(source As Integer)
        Dim no = Deductor.Selected()
        ' Two 94C rows of Q1 saved through Form 140 and tagged to their challan, the quarter ticked.
        TaggedChallan(no)
        TickQuarters()
        Ui.Messages.Clear()
        Try
            Menu("TDSReportFor3CDToolStripMenuItem7")
            Dim rows = Ui.Run(Function()
                                  Dim f = DefaultForm("frmTDSReportFor3CDMySQL")
                                  Ctl(Of ComboBox)(f, "cboReportType").SelectedIndex = 0
                                  Ctl(Of ComboBox)(f, "cboGenerateFrom").SelectedIndex = source
                                  Ctl(Of Button)(f, "btnGenerateTDSSummaryReport").PerformClick()
                                  Dim sheet = Field(Of SheetView)(f, "sprTDSReport_Sheet1")
                                  Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) Texts(sheet, r)).ToList()
                              End Function)
            ' The 94C rows make the 194C line: paid, tax deducted, none of it left undeposited.
            Dim row = rows.FirstOrDefault(Function(r) r(1) = "194C")
            Assert.True(row IsNot Nothing, String.Join(" | ", Ui.Messages) & " | " & String.Join(" | ", rows.Select(Function(r) String.Join(",", r))))
            ' Columns 3, 6 and 9: 75000 paid (50000 + 25000), 1500 deducted, and 0 left
            ' undeposited, because the 1500 challan covers the whole tax.
            Assert.Equal({"75000", "1500", "0"}, {CStr(Val(row(3))), CStr(Val(row(6))), CStr(Val(row(9)))})
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    ''' <summary>A 94B row and a 94BB row of Q1 saved through Form 140: the 194B line sums only its own row.</summary>
    <Fact>
    Public Sub TDSReportFor3CDKeepsThe194BBRowOutOfThe194BLine()
        Dim no = Deductor.Selected()
        Returns.Clear(no)
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   ' Clicking the Q1 label of 26Q opens Form 140 as a child of the deductor.
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl26Q1"))
                   Dim f = Deductor.Child("frm140_NonSalaryTDS")
                   Dim sheet = Field(Of SheetView)(f, "sprEntry_Sheet1")
                   For Each entry In {("Lottery-94B", 40000), ("Horse race-94BB", 10000)}
                       sheet.Cells(2, 1).Value = "SUPPLIER ONE"
                       sheet.Cells(4, 5).Value = "AAAPS1234S"
                       sheet.Cells(0, 1).Value = "15/05/2026"
                       sheet.Cells(1, 1).Value = "15/05/2026"
                       sheet.Cells(3, 1).Value = entry.Item1
                       sheet.Cells(4, 1).Value = entry.Item2
                       ' Integer division by 50 is 2 percent: 40000 \ 50 = 800 and 10000 \ 50 =
                       ' 200, placed in both tax cells.
                       sheet.Cells(3, 3).Value = entry.Item2 \ 50
                       sheet.Cells(0, 5).Value = entry.Item2 \ 50
                       sheet.Cells(6, 3).Value = "Y"
                       ' btnF5 saves the entry; the next pass overwrites the same cells for the
                       ' second row.
                       Ctl(Of Button)(f, "btnF5").PerformClick()
                   Next
               End Sub)
        Deductor.CloseChildren()
        TickQuarters()
        Try
            Menu("TDSReportFor3CDToolStripMenuItem7")
            Dim rows = Ui.Run(Function()
                                  Dim f = DefaultForm("frmTDSReportFor3CDMySQL")
                                  Ctl(Of ComboBox)(f, "cboReportType").SelectedIndex = 0
                                  Ctl(Of ComboBox)(f, "cboGenerateFrom").SelectedIndex = 0
                                  Ctl(Of Button)(f, "btnGenerateTDSSummaryReport").PerformClick()
                                  Dim sheet = Field(Of SheetView)(f, "sprTDSReport_Sheet1")
                                  ' Each row becomes "section,amount", with the amount through
                                  ' Val, so rows can be compared as plain strings.
                                  Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) sheet.Cells(r, 1).Text & "," & CStr(Val(sheet.Cells(r, 3).Value))).ToList()
                              End Function)
            ' If the 194B line took in the 194BB row it would show 50000; it must show 40000, with
            ' 194BB at 10000 on its own line.
            Assert.True(rows.Contains("194B,40000") And rows.Contains("194BB,10000"), String.Join(" | ", Ui.Messages) & " | " & String.Join(" | ", rows))
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    ' The client list ticks the quarters saved, which the reports' status grids take.
    Private Shared Sub TickQuarters()
        Ui.Run(Sub()
                   Dim list = DefaultForm("frmAssesseeIndex")
                   ' Clicking the list and setting the year is what refreshes the quarter ticks
                   ' the reports read.
                   Click(Ctl(Of ListView)(list, "lstList"))
                   Ctl(Of ComboBox)(list, "cboFY").Text = FY
               End Sub)
    End Sub

    ''' <summary>Two Form 140 deductee rows saved through the return and a challan prepared for them, its deposit typed into the challan grid and saved.</summary>
    Private Shared Sub TaggedChallan(no As Long)
        Returns.Clear(no)
        Dim f = Returns.Form140(50000, 25000)
        Returns.PrepareChallan(f)
        ' Enters a 94C challan of 1500 dated 07/06/2026, which matches the 1000 + 500 of tax on
        ' the two rows.
        Ui.Run(Sub() Challans.Enter(f, "94C", 1500, "07/06/2026"))
        ' Closes the return so the report forms open on saved data.
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub TransactionWiseReportListsEachSavedRowWithItsChallan()
        Dim no = Deductor.Selected()
        TaggedChallan(no)
        TickQuarters()
        Ui.Messages.Clear()
        Try
            Menu("ReportsToolStripMenuItem")
            Dim rows = Ui.Run(Function()
                                  Dim f = DefaultForm("frmETDSReport")
                                  Ctl(Of RadioButton)(f, "radTDSSummaryReport").Checked = True
                                  Ctl(Of Button)(f, "btnTransWise").PerformClick()
                                  Dim sheet = Field(Of SheetView)(f, "sprSectionWiseReport_Sheet1")
                                  ' Reads three rows: the two payment rows and then the total row.
                                  Return Enumerable.Range(0, 3).Select(Function(r) Texts(sheet, r)).ToList()
                              End Function)
            Assert.True("AAAPS1234S" = rows(0)(0), String.Join(" | ", Ui.Messages) & " | " & String.Join("|", rows(0)))
            ' Each row: deductee, section, payment, tax and rate, then its challan's number, date and BSR code.
            Assert.Equal({"SUPPLIER ONE", "94C", "15/05/2026"}, rows(0).Skip(1).Take(3))
            ' Columns 8, 9 and 10 give the challan number, deposit date and BSR code. Only the
            ' date is typed in this file; the number and code come from the challan preparation.
            Assert.Equal({"12345", "07/06/2026", "0510308"}, rows(0).Skip(8).Take(3))
            ' The two payment rows can come in either order, so each is reduced to "payment tax"
            ' and the pairs are sorted as text: "25000 500" before "50000 1000".
            Assert.Equal({"25000 500", "50000 1000"}, rows.Take(2).Select(Function(r) Val(r(4)) & " " & Val(r(5))).OrderBy(Function(t) t))
            ' The total row puts "Total" in column 2 and the sums 75000 and 1500 in columns 4 and
            ' 5.
            Assert.Equal({"Total", "75000", "1500"}, {rows(2)(2), CStr(Val(rows(2)(4))), CStr(Val(rows(2)(5)))})
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    <Fact>
    Public Sub CorporateReportSumsTheChallansTaggedInTheReturn()
        Dim no = Deductor.Selected()
        TaggedChallan(no)
        Ui.Messages.Clear()
        Try
            Menu("CorporateReportToolStripMenuItem7")
            Dim rows = Ui.Run(Function()
                                  Dim f = DefaultForm("frmETDCorporateReport")
                                  Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                                  Ctl(Of ComboBox)(f, "cboReportOption").SelectedIndex = 1
                                  ' Setting the report type last, after the quarter and option, is
                                  ' what fills the grid; no button is clicked.
                                  Ctl(Of ComboBox)(f, "cboReportType").SelectedIndex = 0
                                  Dim sheet = Field(Of SheetView)(f, "sprReport_Sheet1")
                                  Return {Texts(sheet, 0), Texts(sheet, 1)}
                              End Function)
            Assert.True("94C" = rows(0)(0), String.Join(" | ", Ui.Messages))
            ' After the section in column 0 come the deposit date, the challan number, a 0 and the
            ' BSR code.
            Assert.Equal({"07/06/2026", "12345", "0", "0510308"}, rows(0).Skip(1).Take(4))
            Assert.Equal("Total", rows(1)(0))
            ' Column 11 of the total row holds the sum of the tagged challans, the single 1500.
            Assert.Equal(1500.0, CDbl(rows(1)(11)))
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    <Fact>
    Public Sub CorporateReportDetailsTheChallanAndTheDeducteesPayments()
        Dim no = Deductor.Selected()
        TaggedChallan(no)
        Ui.Messages.Clear()
        Try
            Menu("CorporateReportToolStripMenuItem7")
            Dim shown = Ui.Run(Function()
                                   Dim f = DefaultForm("frmETDCorporateReport")
                                   Dim sheet = Field(Of SheetView)(f, "sprReport_Sheet1")
                                   ' A function, not a list, so each call reads the grid again
                                   ' after a combo change has refilled it.
                                   Dim all = Function() Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join(",", Texts(sheet, r))).ToList()
                                   Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                                   Ctl(Of ComboBox)(f, "cboReportOption").SelectedIndex = 1
                                   Ctl(Of ComboBox)(f, "cboReportType").SelectedIndex = 1
                                   Dim details = all()
                                   Ctl(Of ComboBox)(f, "cboReportType").SelectedIndex = 2
                                   Ctl(Of ComboBox)(f, "cboDeducteeName").SelectedIndex = 1
                                   Return {details, all()}
                               End Function)
            Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
            ' Challan details: the challan under its section, then the payments made from it.
            Assert.Contains(shown(0), Function(r) r.StartsWith("Date of Deposit : 07/06/2026"))
            ' Two payment rows, one for each Form 140 row, both for SUPPLIER ONE on 15/05/2026.
            Assert.Equal(2, shown(0).Where(Function(r) r.StartsWith("SUPPLIER ONE,AAAPS1234S,15/05/2026")).Count())
            ' Deductee detail: the deductee, its section, its two payments.
            Assert.Contains("Deductee Name - SUPPLIER ONE [AAAPS1234S]", shown(1).Select(Function(r) r.Split(","c)(0)))
            Assert.Equal(2, shown(1).Where(Function(r) r.StartsWith("15/05/2026,")).Count())
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    <Fact>
    Public Sub ShortDeductionRegisterRowIsSavedForTheDeductorYearAndForm()
        Dim no = Deductor.Selected()
        ' The form creates the register when it first opens: an earlier run's rows are cleared.
        If CLng(Sql("Select Count(*) From information_schema.tables Where table_schema=Database() And table_name='TDS_ShortDeductionRegister'")) > 0 Then
            Sql("Delete From TDS_ShortDeductionRegister Where AssesseeNo=" & no)
        End If
        Ui.Messages.Clear()
        Try
            Menu("ShortDeductionRegisterToolStripMenuItem")
            Dim f = OpenForm("frmShortDeductionRegister")
            Dim formType = Ui.Run(Function()
                                      Dim sheet = Field(Of SheetView)(f, "sprRegister_Sheet1")
                                      ' Columns 6 and 7 take the name and PAN; column 9 holds the
                                      ' amount read back as ForAmount.
                                      sheet.Cells(0, 6).Text = "ANIL SHARMA"
                                      sheet.Cells(0, 7).Text = "ABCPS1234K"
                                      sheet.Cells(0, 9).Value = 250000
                                      sheet.Cells(0, 10).Value = 2
                                      Ctl(Of Button)(f, "btnSave").PerformClick()
                                      ' The form type the combo shows is returned, so it can be
                                      ' compared with the FormType the row was saved with.
                                      Return Ctl(Of ComboBox)(f, "cboFormType").Text
                                  End Function)
            Assert.True(1L = CLng(Sql("Select Count(*) From TDS_ShortDeductionRegister Where AssesseeNo=" & no)), String.Join(" | ", Ui.Messages))
            Assert.Equal(250000.0, CDbl(Sql("Select ForAmount From TDS_ShortDeductionRegister Where PAN='ABCPS1234K' And AssesseeNo=" & no)))
            Assert.Equal(formType, CStr(Sql("Select FormType From TDS_ShortDeductionRegister Where AssesseeNo=" & no)))
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub
End Class
