' Consolidated statements: the quarterly 15G and 15H statements from the Other TDS Form
' menu: declarants imported from a tab-delimited file (the template's layout: a "Record Type"
' heading, a second heading line, then one declarant a line) and the statement written out.
Public Class ConsolidatedTests
    ''' <summary>
    ''' The same import-and-write path runs for the 15G and the 15H statement, each with its own
    ''' table.
    ''' </summary>
    <Theory>
    <InlineData("ToolStripMenuItem8_Click", "frmForm15GSupplement", "TDS_Form15GSupBasicDetail")>
    <InlineData("Form15HConsolidatedToolStripMenuItem9_Click", "frmForm15HSupplement", "TDS_Form15HSupBasicDetail")>
    Public Sub Statement_IsImportedAndWritten(menu As String, form As String, table As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        ' The tick-based digits give each run its own PAN in the usual five letters, four digits
        ' and one letter. Rows from earlier runs in the same database then do not satisfy the
        ' query.
        Dim pan = "ABCPG" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "H"
        Dim txt = Path.Combine(Path.GetTempPath(), "test-" & form & ".txt")
        ' The output name includes ticks, so File.Exists cannot be satisfied by a file left by an
        ' earlier run.
        Dim csv = Path.Combine(Path.GetTempPath(), "test-" & form & "-" & DateTime.Now.Ticks & ".csv")
        File.WriteAllLines(txt, {"Record Type" & vbTab & "Sr. No." & vbTab & "Name" & vbTab & "PAN", "(1)" & vbTab & "(2)" & vbTab & "(3)" & vbTab & "(4)",
                                 "DD" & vbTab & "1" & vbTab & "Declarant One" & vbTab & pan})
        Ui.Run(Sub()
                   ' The quarter and return type are chosen before importing, so the imported rows
                   ' are saved under them.
                   Field(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                   Field(Of ComboBox)(f, "cboReturnType").SelectedIndex = 0
               End Sub)
        ' The answer must be queued before the button is pressed, because the import opens its
        ' file dialog from the click.
        AnswerFileDialog(txt)
        Ui.Run(Sub() Press(f, "btnImportTabDelimitedBasicDetails"))
        ' Pumping for 300 ms lets work posted to the UI thread by the click finish before the
        ' database is checked.
        Ui.Pump(300)
        Assert.NotNull(Sql("Select AssesseeNo from " & table & " where AssesseeNo=" & no & " and PAN='" & pan & "'"))
        AnswerFileDialog(csv)
        Ui.Run(Sub() Press(f, "btnGenerateXML"))
        Ui.Pump(300)
        Assert.True(File.Exists(csv), "nothing written; messages: " & String.Join(" | ", Ui.Messages))
        ' The written statement must contain the imported declarant's PAN.
        Assert.Contains(pan, File.ReadAllText(csv))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        File.Delete(txt) : File.Delete(csv)
        CloseForm(form)
    End Sub

    <Fact>
    Public Sub Form15GImport_LineWithOnlyTheSerial_KeepsEveryDeclarant()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem8_Click", "frmForm15GSupplement")
        Dim pan = "ABCPJ" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "J"
        Dim txt = Path.Combine(Path.GetTempPath(), "test-15g-short-line.txt")
        File.WriteAllLines(txt, {"Record Type" & vbTab & "Sr. No." & vbTab & "Name" & vbTab & "PAN", "(1)" & vbTab & "(2)" & vbTab & "(3)" & vbTab & "(4)",
                                 "DD" & vbTab & "1" & vbTab & "Declarant One" & vbTab & pan, "DD" & vbTab & "2"})
        ' Index 1 is the quarter the queries below expect as Q2.
        Ui.Run(Sub() Field(Of ComboBox)(f, "cboQuarter").SelectedIndex = 1)
        AnswerFileDialog(txt)
        Ui.Run(Sub() Press(f, "btnImportTabDelimitedBasicDetails"))
        Ui.Pump(300)
        ' Messages with this prefix come from the import's error handling.
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("frmForm15GSupplement - Import"))
        ' The count is exact, so a short line holding only a record type and serial still becomes
        ' a declarant. No rows from earlier runs may remain beside the two in this quarter.
        Assert.Equal(2L, CLng(Sql("Select Count(*) from TDS_Form15GSupBasicDetail where AssesseeNo=" & no & " and Quarter='Q2' and ReturnType='Original'")))
        Assert.NotNull(Sql("Select SNO from TDS_Form15GSupBasicDetail where AssesseeNo=" & no & " and Quarter='Q2' and PAN='" & pan & "'"))
        File.Delete(txt)
        CloseForm("frmForm15GSupplement")
    End Sub

    <Fact>
    Public Sub Form15GFilledFromSavedDeclaration_KeepsItsSerialNumber()
        TheAssessee()
        Dim f = OpenByMenu("Form15GToolStripMenuItem_Click", "FrmForm15G")
        Dim pan = "ABCPN" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "N"
        Dim uin = Ui.Run(Function()
                             Dim fy = Field(Of Control)(f, "lblFY").Text
                             Dim tan = Field(Of Control)(DefaultForm("frmAssesseeIndex"), "txtTAN").Text
                             ' The UIN is G, the nine-digit serial 000000007, the first four
                             ' characters of the FY label, the two at index 7, then the TAN. For a
                             ' label 2024-2025 the middle is 202425.
                             Dim typed = "G000000007" & fy.Substring(0, 4) & fy.Substring(7, 2) & tan
                             Click(f, "btnNew_Click")
                             SetText(f, "txtPAN", pan)
                             SetText(f, "txtUINo", typed)
                             ' The receipt date falls on 15 May of the FY's first year, inside the
                             ' year the statement covers.
                             SetText(f, "txtDateOfDeclarationReceived", "15/05/" & fy.Substring(0, 4))
                             Click(f, "btnSave_Click")
                             Return typed
                         End Function)
        CloseForm("FrmForm15G")
        f = OpenByMenu("ToolStripMenuItem8_Click", "frmForm15GSupplement")
        Dim seen = Ui.Run(Function()
                              Field(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                              Press(f, "btnFillFrom15G")
                              ' Column 5 holds the PAN, column 2 the serial and column 3 the UIN.
                              Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprBasicDetails_Sheet1")
                              For r = 0 To sheet.RowCount - 1
                                  If sheet.Cells(r, 5).Text = pan Then Return (sheet.Cells(r, 2).Text, sheet.Cells(r, 3).Text)
                              Next
                              ' A PAN that is not found yields "not filled", so the assertion
                              ' shows the fill missed the declaration.
                              Return ("not filled", "")
                          End Function)
        ' The serial comes back as 7, the number in the UIN, without its leading zeros.
        Assert.Equal("7", seen.Item1)
        Assert.Equal(uin, seen.Item2)
        CloseForm("frmForm15GSupplement")
    End Sub

    <Fact>
    Public Sub Form15HStatement_FillFrom15H_LeavesNoEarlierIncomeAmount()
        TheAssessee()
        Dim f = OpenByMenu("Form15HConsolidatedToolStripMenuItem9_Click", "frmForm15HSupplement")
        ' A quarter that holds no declaration received today, so nothing is brought in.
        Dim quarter = If(DateTime.Today.Month >= 4 AndAlso DateTime.Today.Month <= 6, 1, 0)
        ' The row is preloaded with a nature and an amount. An empty concatenation shows the fill
        ' cleared both cells even when it brought nothing in.
        Dim left = Ui.Run(Function()
                              Field(Of ComboBox)(f, "cboQuarter").SelectedIndex = quarter
                              Dim income = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprIncomeDetails_Sheet1")
                              income.Cells(0, 5).Text = "Interest"
                              income.Cells(0, 6).Value = 5000
                              Press(f, "btnFillFrom15H")
                              Return income.Cells(0, 6).Text & income.Cells(0, 5).Text
                          End Function)
        Assert.Equal("", left)
        CloseForm("frmForm15HSupplement")
    End Sub

    ' A 15H declarant imported into the statement and previewed from the grid's menu: the
    ' certificate shows the declarant's own town and email, and with no previous year given the
    ' assessment year that follows the statement's FY.
    <Fact>
    Public Sub Form15HStatement_Preview_ShowsTownEmailAndAssessmentYear()
        TheAssessee()
        Dim f = OpenByMenu("Form15HConsolidatedToolStripMenuItem9_Click", "frmForm15HSupplement")
        Dim pan = "ABCPT" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "T"
        Dim txt = Path.Combine(Path.GetTempPath(), "test-15h-preview.txt")
        ' In the record, the tenth value is expected as the premises, the twelfth as the town and
        ' the sixteenth as the email.
        Dim cells = {"DD", "1", "Declarant Town", pan, "01/01/1950", "", "", "12", "MG ROAD", "SUNRISE APTS", "CAMP", "PUNE", "", "MAHARASHTRA", "411001", "one@mail.in", "020", "24681357", "9876543210"}
        ' The two heading lines need only two columns; the declarant record is on the third line.
        File.WriteAllLines(txt, {"Record Type" & vbTab & "Sr. No.", "(1)" & vbTab & "(2)", String.Join(vbTab, cells)})
        Ui.Run(Sub()
                   Field(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                   Field(Of ComboBox)(f, "cboReturnType").SelectedIndex = 0
               End Sub)
        AnswerFileDialog(txt)
        Ui.Run(Sub() Press(f, "btnImportTabDelimitedBasicDetails"))
        Ui.Pump(300)
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Ui.Run(Sub() Click(f, "Preview15HForSelectedRecordSingleToolStripMenuItem_Click"))
        Assert.Equal("SUNRISE APTS", ReportText("txt15HCPremises"))
        Assert.Equal("PUNE", ReportText("txt15HCTown"))
        Assert.Equal("one@mail.in", ReportText("txt15HCEmail"))
        ' Characters 5–8 of the label are the FY's second year: 2024-2025 gives 2025, so the
        ' expected assessment year is 2025-2026.
        Dim y = CInt(fy.Substring(5, 4))
        Assert.Equal(y & "-" & (y + 1), ReportText("txt15HAssessementYear"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        File.Delete(txt)
        CloseForm("frmPreview")
        CloseForm("frmForm15HSupplement")
    End Sub

    ' A 15H declarant imported with a pincode but no email: the statement's validation asks for
    ' the email in that declarant's row.
    <Fact>
    Public Sub Form15HStatement_DeclarantWithoutEmail_IsReportedByValidation()
        TheAssessee()
        Dim f = OpenByMenu("Form15HConsolidatedToolStripMenuItem9_Click", "frmForm15HSupplement")
        Dim pan = "ABCPY" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "Y"
        Dim txt = Path.Combine(Path.GetTempPath(), "test-15h-no-email.txt")
        ' Same record as the preview test, with the email left blank.
        Dim cells = {"DD", "1", "No Email", pan, "01/01/1950", "", "", "12", "MG ROAD", "SUNRISE APTS", "CAMP", "PUNE", "", "MAHARASHTRA", "411001", "", "020", "24681357", "9876543210"}
        File.WriteAllLines(txt, {"Record Type" & vbTab & "Sr. No.", "(1)" & vbTab & "(2)", String.Join(vbTab, cells)})
        Ui.Run(Sub()
                   Field(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                   Field(Of ComboBox)(f, "cboReturnType").SelectedIndex = 0
               End Sub)
        AnswerFileDialog(txt)
        Ui.Run(Sub() Press(f, "btnImportTabDelimitedBasicDetails"))
        Ui.Pump(300)
        Dim seen = Ui.Run(Function()
                              Dim basic = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprBasicDetails_Sheet1")
                              ' First throws if the import did not bring the declarant in.
                              Dim row = Enumerable.Range(0, basic.RowCount).First(Function(r) basic.Cells(r, 5).Text = pan)
                              Press(f, "btnValidateData")
                              Dim errors = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprValidation_Sheet1")
                              ' The grid index starts at 0 but the validation text numbers rows
                              ' from 1, hence row + 1.
                              Return (row + 1, Enumerable.Range(0, errors.RowCount).Select(Function(r) errors.Cells(r, 0).Text).ToList())
                          End Function)
        Assert.Contains("Please provide Email Address of Assessee in Row No " & seen.Item1 & " of Basic Details", seen.Item2)
        File.Delete(txt)
        CloseForm("frmForm15HSupplement")
    End Sub

    ' The income lines of the 15H statement imported from their tab-delimited file are numbered
    ' from 1, the serial number the statement's XML carries.
    <Fact>
    Public Sub Form15HStatement_ImportedIncome_IsNumberedFromOne()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form15HConsolidatedToolStripMenuItem9_Click", "frmForm15HSupplement")
        ' The identification number is unique to this run, so the query finds only these income
        ' lines.
        Dim id = "SB-" & (DateTime.Now.Ticks Mod 100000).ToString("00000")
        Dim txt = Path.Combine(Path.GetTempPath(), "test-15h-income.txt")
        ' The heading line is followed by two income lines that both carry serial 1. The minimum
        ' SrNo saved for this identification must be 1.
        File.WriteAllLines(txt, {"Sr. No." & vbTab & "Identification No." & vbTab & "Section" & vbTab & "Nature" & vbTab & "Amount",
                                 "1" & vbTab & id & vbTab & "194A" & vbTab & "Interest" & vbTab & "12000",
                                 "1" & vbTab & id & vbTab & "194A" & vbTab & "Interest" & vbTab & "3000"})
        Ui.Run(Sub()
                   Field(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                   Field(Of ComboBox)(f, "cboReturnType").SelectedIndex = 0
               End Sub)
        AnswerFileDialog(txt)
        Ui.Run(Sub() Press(f, "btnImportTabDelimitedIncomeDetails"))
        Ui.Pump(300)
        Assert.Equal(1L, CLng(Sql("Select Min(SrNo) from TDS_Form15HSupIncomeDetail where AssesseeNo=" & no & " and IdenficationNum='" & id & "'")))
        ' Import failures may be reported with a message starting with the form's name as well as
        ' with "Error".
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error") OrElse m.StartsWith("frmForm15H"))
        File.Delete(txt)
        CloseForm("frmForm15HSupplement")
    End Sub
End Class
