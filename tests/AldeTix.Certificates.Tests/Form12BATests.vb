' Form 12BA (perquisites statement, bulk): the employees of the annual salary computation saved
' through Form 138's Q4 salary annexure are filled in, saved, and previewed through the report,
' which exports to PDF.
Public Class Form12BATests
    ''' <summary>
    ''' The annual salary table for the financial year, which the Q4 annexure saves into and the
    ''' fill reads; both computation tests first delete the selected deductor's rows from it, so
    ''' employees from an earlier run do not reach the fill.
    ''' </summary>
    Const Annual As String = "TDS_AnnualSalaryTDSTransactionNew_2026_2027"

    <Fact>
    Public Sub Statement_FilledFromComputationAndPreviewed()
        Dim no = Steps.Selected()
        Sql("Delete From " & Annual & " Where AssesseeNo=" & no)
        ' The employee's year saved through Form 138's Q4 salary annexure, with designation,
        ' perquisites and the tax the employer deducted.
        Dim annexure = SalaryReturns.Annexure("EMPLOYEE TWO", "AAAPT1234T", 600000)
        Ui.Run(Sub()
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(annexure, "sprEntry_Sheet1")
                   sheet.Cells(3, 1).Value = "MANAGER"
                   sheet.Cells(7, 1).Value = 25000
                   ' Cell (4,5) holds the tax deducted; this 12000, not the 25000 of perquisites,
                   ' is what TDSSalary must hold after the fill.
                   sheet.Cells(4, 5).Value = 12000
                   Ctl(Of Button)(annexure, "btnF5").PerformClick()
               End Sub)
        Deductor.CloseChildren()
        ' Cleared here so that, when the fill fails, the messages joined into the assertion text
        ' come only from the Form 12BA steps.
        Ui.Messages.Clear()
        Dim master = Ui.Run(Function()
                                Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form12BAToolStripMenuItem").PerformClick()
                                Dim f = Deductor.Child("frmForm123_12BABulk")
                                Ctl(Of Button)(f, "btnFillFromComputation").PerformClick()
                                Return SheetText(Field(Of FarPoint.Win.Spread.SheetView)(f, "sprPerquisitesMaster_Sheet1"))
                            End Function)
        Assert.True(master.Contains("EMPLOYEE TWO"), master & " | " & String.Join(" | ", Ui.Messages))
        ' The tax entered in the annexure must arrive unchanged in the master table for this
        ' deductor and PAN.
        Assert.Equal("12000", CStr(Sql("Select TDSSalary From TDS_Form123_12BABulkMaster Where AssesseeNo=" & no & " And PAN='AAAPT1234T'")))

        Ui.Run(Sub() Ctl(Of Button)(Deductor.Child("frmForm123_12BABulk"), "btnPreview").PerformClick())
        Dim text = PdfText(Steps.ExportPreview("form12ba"))
        ' The name is searched with no space between its words, so text that keeps the space would
        ' not match.
        Assert.True(text.Contains("EMPLOYEETWO"), text)
        Assert.True(text.Contains("MANAGER"), text)

        ' A second employee typed under the column headings and saved, then the Details button
        ' pressed on that row and a perquisite entered.
        Dim shown = Ui.Run(Function()
                               Dim f = Deductor.Child("frmForm123_12BABulk")
                               Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprPerquisitesMaster")
                               Dim sheet = spread.ActiveSheet
                               ' Finds the first column whose label starts with h, so a short
                               ' prefix such as Perq or TDS picks the leftmost match; a heading
                               ' that no label starts with makes First throw.
                               Dim col = Function(h As String) Enumerable.Range(0, sheet.ColumnCount).First(Function(c) sheet.Columns(c).Label.StartsWith(h))
                               For Each x In {"Name=EMPLOYEE SIX", "PAN=AAAPS1234S", "Employee Designation=CLERK", "Income=300000", "TDS=5000"}
                                   ' Each pair is split at '=' into heading and value, and the
                                   ' value goes in as text into row 1, the grid's second row;
                                   ' Income=300000, for example, puts "300000" in the Income
                                   ' column.
                                   sheet.Cells(1, col(x.Split("="c)(0))).Value = x.Split("="c)(1)
                               Next
                               Ctl(Of Button)(f, "btnSave").PerformClick()
                               ' Scrolls so the Perq column is the first one shown, since the
                               ' mouse-down below is aimed at the cell's on-screen rectangle.
                               spread.SetViewportLeftColumn(0, 0, col("Perq"))
                               Dim rect = CType(spread.GetType().GetMethod("CellRect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {1, col("Perq")}), Drawing.Rectangle)
                               ' A left press three pixels inside the cell's top-left corner, sent
                               ' straight to OnMouseDown, stands for pressing the Details button
                               ' in that cell.
                               GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 3, rect.Y + 3, 0)})
                               Dim details = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprDetailsOfPerquisites_Sheet1")
                               details.Cells(19, 2).Value = 5000
                               ' Row 0 is read back as the Accomodation line; with 40000 here and
                               ' 5000 in row 19, the total expected in SrNo 21 is 40000 + 5000 =
                               ' 45000.
                               details.Cells(0, 2).Value = 40000
                               Ctl(Of Button)(f, "btnDetailsSave").PerformClick()
                               Return sheet.Cells(1, col("Employee Designation")).Text & "|" & sheet.Cells(1, col("TDS")).Text
                           End Function)
        Assert.Equal("CLERK|5000", shown)
        ' A scalar subquery, so it must find at most one master row for this deductor and PAN; a
        ' second AAAPS1234S row would make the queries below fail.
        Dim link = "(Select LinkId From TDS_Form123_12BABulkMaster Where AssesseeNo=" & no & " And PAN='AAAPS1234S')"
        Assert.Equal("CLERK|300000|5000", CStr(Sql("Select Concat(EmployeeDesignation, '|', IncomeSalary, '|', TDSSalary) From TDS_Form123_12BABulkMaster Where LinkId=" & link)))
        Assert.Equal("40000", CStr(Sql("Select Value From TDS_Form123_12BABulkDetails Where Prerequisite='Accomodation' And LinkID=" & link)))
        ' Other benefits (row 19) stay as typed; the total of the perquisites goes to row 20.
        Assert.Equal("5000|45000", CStr(Sql("Select Group_Concat(Value Order By SrNo Separator '|') From TDS_Form123_12BABulkDetails Where SrNo In (20, 21) And LinkID=" & link)))

        ' Delete All Rows, answered Yes, empties the statement.
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(Deductor.Child("frmForm123_12BABulk"), "DeleteAllRowsToolStripMenuItem").PerformClick())
        ' Both counts are added, so the check passes only when the deductor's master and details
        ' rows are all gone.
        Assert.Equal("0", CStr(Sql("Select (Select Count(*) From TDS_Form123_12BABulkMaster Where AssesseeNo=" & no & ") + (Select Count(*) From TDS_Form123_12BABulkDetails Where AssesseeNo=" & no & ")")))
        Deductor.CloseChildren()
    End Sub

    ' A payroll file imported through Import Tab Delimited File, whose last line is a note with
    ' no tab after the employees, brings in its employees.
    <Fact>
    Public Sub Statement_ImportedFromPayrollFileEndingInANote()
        Dim no = Steps.Selected()
        Steps.SaveAs = Path.Combine(OutDir, "payroll12ba.txt")
        ' Seven heading lines come first, so the employee is the eighth line and the note the
        ' ninth, which holds no tab at all.
        File.WriteAllLines(Steps.SaveAs, Enumerable.Repeat("Heading", 7).Concat({"EMPLOYEE SEVEN" & vbTab & "AAAPS7777S", "End of list"}))
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form12BAToolStripMenuItem").PerformClick()
                   Ctl(Of Button)(Deductor.Child("frmForm123_12BABulk"), "btnImportTabDelimitedFile").PerformClick()
               End Sub)
        Assert.Equal("EMPLOYEE SEVEN", CStr(Sql("Select EmployeeName From TDS_Form123_12BABulkMaster Where AssesseeNo=" & no & " And PAN='AAAPS7777S'")))
        Deductor.CloseChildren()
    End Sub

    ' Filled from Form 138(24Q) Q4: the employee's year as its salary annexure saved it.
    <Fact>
    Public Sub Statement_FilledFrom24Q()
        Dim no = Steps.Selected()
        Sql("Delete From " & Annual & " Where AssesseeNo=" & no)
        Dim annexure = SalaryReturns.Annexure("EMPLOYEE FOUR", "AAAPF1234F", 480000)
        Ui.Run(Sub()
                   Field(Of FarPoint.Win.Spread.SheetView)(annexure, "sprEntry_Sheet1").Cells(4, 5).Value = 9000
                   Ctl(Of Button)(annexure, "btnF5").PerformClick()
               End Sub)
        Deductor.CloseChildren()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form12BAToolStripMenuItem").PerformClick()
                   ' Unlike the fill from computation above, this button fills from the 24Q Q4
                   ' data and asks for confirmation first.
                   Ctl(Of Button)(Deductor.Child("frmForm123_12BABulk"), "btnFillForm").PerformClick()
               End Sub)
        ' The exact list is compared, so the prompt must come first, the success message second,
        ' and no other message may appear.
        Assert.Equal({"This will delete the Table and its related details before filling. DO you want to continue?", "Data Imported Successfully from 24Q"}, Ui.Messages)
        ' 480000 is the salary passed to the annexure and 9000 the tax typed in its cell (4,5).
        Assert.Equal("480000|9000", CStr(Sql("Select Concat(IncomeSalary, '|', TDSSalary) From TDS_Form123_12BABulkMaster Where AssesseeNo=" & no & " And PAN='AAAPF1234F'")))
        Deductor.CloseChildren()
    End Sub
End Class
