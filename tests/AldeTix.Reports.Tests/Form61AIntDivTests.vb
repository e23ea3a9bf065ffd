' The Form 61A interest and dividend statement (SFT 015/016), from the main menu: its dividend grid,
' the rows menu and the tab-delimited import.
Public Class Form61AIntDivTests
    Private Const Table As String = "AIR_Form61A_PartE_DividendDetails_2026_2027"

    ''' <summary>Opens the statement on the dividend grid (SFT 015), which makes its year table.</summary>
    Private Shared Function Dividends() As Form
        Menu("mnuSFTInt_Div")
        Dim f = OpenForm("frmForm61AIntDiv")
        Ui.Run(Sub() Ctl(Of ComboBox)(f, "cboSFTCode").SelectedIndex = 0)
        Return f
    End Function

    <Fact>
    Public Sub AddRows_CancelledLeavesTheGridAsItIs()
        Deductor.Selected()
        Dim before = Ui.DialogHandler
        ' The input box is closed unanswered.
        Ui.DialogHandler = Function(d As Form)
                               If Not d.Controls.OfType(Of TextBox)().Any() Then Return before(d)
                               d.Close()
                               Return True
                           End Function
        Try
            Dim f = Dividends()
            Dim rows = Ui.Run(Function()
                                  Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprSFT015_Sheet1")
                                  Dim count = sheet.RowCount
                                  Field(Of ToolStripMenuItem)(f, "mnuAddRow").PerformClick()
                                  Return {count, sheet.RowCount}
                              End Function)
            Assert.Equal(rows(0), rows(1))
        Finally
            Ui.DialogHandler = before
            Deductor.CloseChildren()
        End Try
    End Sub

    <Fact>
    Public Sub ImportReplacingTheRows_KeepsThemWhenALineOfTheFileFails()
        Dim no = Deductor.Selected()
        Dim good = Path.Combine(Path.GetTempPath(), "hg-61a-" & no & "-good.txt")
        Dim text = Path.Combine(Path.GetTempPath(), "hg-61a-" & no & ".txt")
        File.WriteAllLines(good, {"RSN" & vbTab & "Name", String.Join(vbTab, {"1", "SAVED HOLDER", "AAAPH1234H", "", "", "", "", "", "500"})})
        ' A header and one line short of the nine fields.
        File.WriteAllLines(text, {"RSN" & vbTab & "Name", "2" & vbTab & "NEW HOLDER"})
        Dim picked = good
        Dim before = Ui.DialogHandler
        Try
            Dim f = Dividends()
            ' The file is picked in the open dialog; the questions (import? replace?) get Yes.
            Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, picked, "Open") OrElse before(d)
            ' The saved row is imported first, replacing any earlier ones; then the failing file.
            Ui.Run(Sub() Ctl(Of Button)(f, "btnImportTabDelimitedFile").PerformClick())
            picked = text
            Ui.Messages.Clear()
            Ui.Run(Sub() Ctl(Of Button)(f, "btnImportTabDelimitedFile").PerformClick())
        Finally
            Ui.DialogHandler = before
            Deductor.CloseChildren()
        End Try
        Assert.True(Ui.Messages.Last().StartsWith("Form12BABulk - ImportForm12BATabDelimitedFile"), String.Join(" | ", Ui.Messages))
        Assert.Equal("SAVED HOLDER", CStr(Sql("Select PersonName From " & Table & " Where AssesseeNo=" & no)))
    End Sub
End Class
