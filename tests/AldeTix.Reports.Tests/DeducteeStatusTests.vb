' The 194Q/206AB/206AAc deductee status list, opened by the client list's link and filled from
' the return, after a Form 140 quarter saved through the return form.
Imports FarPoint.Win.Spread

Public Class DeducteeStatusTests
    Private Shared Function Texts(sheet As SheetView, row As Integer) As List(Of String)
        Return Enumerable.Range(0, sheet.ColumnCount).Select(Function(c) sheet.Cells(row, c).Text).ToList()
    End Function

    <Fact>
    Public Sub FillFromReturnTakesThePANOfTheForm140QuarterSaved()
        Dim no = Deductor.Selected()
        Returns.Clear(no)
        ' PANs already in the list are not taken again.
        Sql("Delete From TDS_DeducteeDetails206AB Where AssesseeNo=" & no)
        Returns.Form140(50000)
        Deductor.CloseChildren()
        Ui.Messages.Clear()
        Try
            Dim rows = Ui.Run(Function()
                                  Dim link = Ctl(Of LinkLabel)(DefaultForm("frmAssesseeIndex"), "lnk194Q")
                                  GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                                  Dim f = DefaultForm("frmDeducteeStatus194Q_206AB_206AAc")
                                  Ctl(Of ComboBox)(f, "cboFormNo").SelectedItem = "26Q"
                                  Ctl(Of Button)(f, "btnFill").PerformClick()
                                  Dim sheet = Field(Of SheetView)(f, "sprDeducteeMaster_Sheet1")
                                  Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join("|", Texts(sheet, r))).ToList()
                              End Function)
            Assert.True(rows.Any(Function(r) r.Contains("AAAPS1234S")), String.Join(" | ", Ui.Messages))
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub
End Class
