' Form 61A: the AIR return (up to FY 2015-16) from the SFT menu, as far as this machine allows:
' its transactions are imported from a tab-delimited file, saved and validated; generating the AIR
' file stops at the licence check, which the unlicensed demo does not pass: no file is written.
Public Class Form61ATests
    <Fact>
    Public Sub AirFile_IsRefusedInTheUnlicensedDemo()
        TheAssessee()
        Dim f = OpenByMenu("AIRReturnToolStripMenuItem_Click", "frmForm61A")
        ' The temp name carries the current tick count so repeated runs do not share a file; the
        ' test later needs this path to be absent.
        Dim air = Path.Combine(Path.GetTempPath(), "test-61A-" & DateTime.Now.Ticks & ".txt")
        ' The current dialog handler is kept here because AnswerFileDialog replaces it, and it is
        ' put back once the press is done.
        Dim handler = Ui.DialogHandler
        AnswerFileDialog(air)
        Ui.Run(Sub() Press(f, "btnGenerateEAIR"))
        ' Ui.Pump gives the form time to raise its message before Ui.Messages is read.
        Ui.Pump(300)
        ' Restoring the handler stops later dialogs from being answered with this path.
        Ui.DialogHandler = handler
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Your Demo Period is expired"))
        ' The licence check ends generation before the chosen path is written, so the file must
        ' not exist.
        Assert.False(File.Exists(air))
        CloseForm("frmForm61A")
    End Sub

    <Fact>
    Public Sub ImportExcel_FillsTheTransactionsFromTheTabDelimitedFile()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("AIRReturnToolStripMenuItem_Click", "frmForm61A")
        Dim file = Path.Combine(Path.GetTempPath(), "test-61A-" & DateTime.Now.Ticks & ".txt")
        ' Builds one import line of 30 tab-separated columns: 20 values, then 10 empty ones. The
        ' party name is at index 4 and the amount at index 18, which are the grid columns the test
        ' reads back.
        Dim line = Function(name As String, amount As String) String.Join(vbTab, {"1", "", "", "15/05/2015", name, "AAAPT1234T", "", "", "1", "", "", "", "", "PUNE", "MAHARASHTRA", "PUNE", "411001", "C", amount, "001"}.Concat(Enumerable.Repeat("", 10)))
        ' The three header lines are not imported, so the first party lands in grid row 0.
        IO.File.WriteAllLines(file, {"header", "header", "header", line("PARTY ONE", "1200000"), line("PARTY TWO", "1500000")})
        AnswerFileDialog(file)
        Dim listed = Ui.Run(Function()
                                Press(f, "btnImportExcel")
                                ' The grid is read in the same Ui.Run as the import press.
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTranDetail_Sheet1")
                                Return {sheet.Cells(0, 4).Text, sheet.Cells(1, 4).Text}
                            End Function)
        IO.File.Delete(file)
        ' The table name comes from the form's year label with dashes turned into underscores. For
        ' example, 2014-2015 gives AIR_Form_61A_Trans_Detail_2014_2015.
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        ' A message that starts with the form's name or with "Error at" means an error surfaced
        ' during the import.
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("frmForm61A") OrElse m.StartsWith("Error at"))
        Assert.Equal({"PARTY ONE", "PARTY TWO"}, listed)
        ' The stored amounts must add up to 1200000 + 1500000 = 2700000 for this assessee.
        Assert.Equal(2700000.0, CDbl(Sql("Select Sum(TransAmount) From AIR_Form_61A_Trans_Detail_" & fy.Replace("-", "_") & " Where AssesseeNo=" & no)))
        CloseForm("frmForm61A")
    End Sub

    <Fact>
    Public Sub ValidateData_ListsTheSavedTransactionWithAnAmountButNoJointParty()
        ' TheAssessee is not called here, so the form opens for whichever assessee is current.
        Dim f = OpenByMenu("AIRReturnToolStripMenuItem_Click", "frmForm61A")
        Dim errors = Ui.Run(Function()
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTranDetail_Sheet1")
                                sheet.Cells(0, 4).Text = "PARTY ONE"
                                ' Column 0 holds the joint party count. This row has 0 with an
                                ' amount of 50000, which is the case validation must flag.
                                sheet.Cells(0, 0).Value = 0
                                sheet.Cells(0, 18).Value = 50000
                                sheet.Cells(1, 4).Text = "PARTY TWO"
                                ' With a count of 1, this row must not be flagged even though it
                                ' has an amount.
                                sheet.Cells(1, 0).Value = 1
                                sheet.Cells(1, 18).Value = 20000
                                Press(f, "btnSave")
                                Press(f, "btnValidateData")
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprError_Sheet1")
                                ' Each error is taken from column 0 of the error grid, one entry
                                ' per row.
                                Return Enumerable.Range(0, list.RowCount).Select(Function(r) list.Cells(r, 0).Text).ToList()
                            End Function)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error at"))
        ' Error row numbers are 1-based, so grid row 0 is reported as "Row No. :1".
        Assert.Contains("Transaction Details Row No. :1 Joint Transaction Party Count must be >= 1 if Transaction Amount > 0", errors)
        Assert.DoesNotContain("Transaction Details Row No. :2 Joint Transaction Party Count must be >= 1 if Transaction Amount > 0", errors)
        CloseForm("frmForm61A")
    End Sub

    <Fact>
    Public Sub ImportExcel_TakesAFileEndingInABlankLine_AndARevisedFile()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("AIRReturnToolStripMenuItem_Click", "frmForm61A")
        Dim file = Path.Combine(Path.GetTempPath(), "test-61A-" & DateTime.Now.Ticks & ".txt")
        ' Field 1 is the record's mode: empty for an Original line and "U" for the current copy in
        ' a Revised line.
        Dim fields = Function(mode As String, name As String, amount As String) {"1", mode, "", "15/05/2015", name, "AAAPT1234T", "", "", "1", "", "", "", "", "PUNE", "MAHARASHTRA", "PUNE", "411001", "C", amount, "001"}.Concat(Enumerable.Repeat("", 10))
        ' An Original file whose last line is blank, as a spreadsheet saving it often leaves.
        IO.File.WriteAllLines(file, {"header", "header", "header", String.Join(vbTab, fields("", "PARTY ONE", "1200000")), String.Join(vbTab, fields("", "PARTY TWO", "1500000")), ""})
        AnswerFileDialog(file)
        Ui.Run(Sub() Press(f, "btnImportExcel"))
        Dim table = "AIR_Form_61A_Trans_Detail_" & Ui.Run(Function() Field(Of Control)(f, "lblFY").Text).Replace("-", "_")
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("frmForm61A") OrElse m.StartsWith("Error at"))
        ' Only the Original rows are summed, so revised rows added later do not change this total.
        Assert.Equal(2700000.0, CDbl(Sql("Select Sum(TransAmount) From " & table & " Where AssesseeNo=" & no & " And ReturnType='Original'")))
        ' A Revised file: each line carries the earlier copy of the record after the current one.
        IO.File.WriteAllLines(file, {"header", "header", "header", String.Join(vbTab, fields("U", "PARTY ONE", "1300000").Concat(fields("", "PARTY ONE", "1200000")))})
        ' Index 1 selects the Revised return type, which the query on the Revised rows relies on.
        Ui.Run(Sub() Field(Of ComboBox)(f, "cboReturnType").SelectedIndex = 1)
        AnswerFileDialog(file)
        Ui.Run(Sub() Press(f, "btnImportExcel"))
        IO.File.Delete(file)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("frmForm61A") OrElse m.StartsWith("Error at"))
        ' The current copy holds 1300000 and the earlier copy 1200000. LastTransAmount must take
        ' the earlier one, so the sum is 1200000.
        Assert.Equal(1200000.0, CDbl(Sql("Select Sum(LastTransAmount) From " & table & " Where AssesseeNo=" & no & " And ReturnType='Revised'")))
        ' The revised rows are deleted again through the form, as the other tests sum this assessee's rows.
        Ui.Run(Sub() Press(f, "btnDeleteAll"))
        CloseForm("frmForm61A")
    End Sub

    <Fact>
    Public Sub ImportTextFile_MapsTheOfficeStateCodeOfTelangana()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("AIRReturnToolStripMenuItem_Click", "frmForm61A")
        Dim file = Path.Combine(Path.GetTempPath(), "test-61A-" & DateTime.Now.Ticks & ".fvu")
        ' Builds a record of 35 caret-separated fields, leaving empty every index not given in the
        ' dictionary.
        Dim record = Function(values As Dictionary(Of Integer, String)) String.Join("^", Enumerable.Range(0, 35).Select(Function(i) If(values.ContainsKey(i), values(i), "")))
        ' Index 20 carries 201415 as the year, which is why the query reads the 2014_2015 table.
        Dim bh = record(New Dictionary(Of Integer, String) From {{0, "2"}, {1, "BH"}, {2, "1"}, {3, "O"}, {7, "FVU FILER"}, {8, "PNEZ12345Q"}, {9, "AAAPT1234T"}, {17, "19"}, {19, "C"}, {20, "201415"}, {27, "1"}, {28, "C"}, {32, "31032015"}})
        ' Index 19 is the party's state and index 32 the office state code; both receive the given
        ' codes.
        Dim td = Function(line As String, state As String, office As String) record(New Dictionary(Of Integer, String) From {{0, line}, {1, "TD"}, {3, line}, {4, "1"}, {7, "15052014"}, {8, "PARTY " & line}, {19, state}, {22, "100000"}, {23, "001"}, {24, "BRANCH"}, {32, office}})
        ' The file holds a file header, a batch header and one transaction line whose state and
        ' office codes are both 36.
        IO.File.WriteAllLines(file, {"1^FH^AIR^1^F^1^^^^^^", bh, td("3", "36", "36")})
        AnswerFileDialog(file)
        Ui.Run(Sub() Press(f, "btnImportTextFile"))
        IO.File.Delete(file)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("frmForm61A") OrElse m.StartsWith("Error at"))
        ' Group_Concat ordered by SrNo joins the column's values with "|". With the one imported
        ' row, the result is that row's value alone.
        Dim states = Function(column As String) Sql("Select Group_Concat(" & column & " Order By SrNo Separator '|') From AIR_Form_61A_Trans_Detail_2014_2015 Where AssesseeNo=" & no & " And ReturnType='Original'")
        ' The office code 36 must be stored as the state name TELANGANA.
        Assert.Equal("TELANGANA", CStr(states("OffState")))
        CloseForm("frmForm61A")
    End Sub
End Class
