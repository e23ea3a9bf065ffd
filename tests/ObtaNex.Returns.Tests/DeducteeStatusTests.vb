' The 194Q/206AB/206AAc deductee status list (001's form, linked into 006), opened by the client
' list's link and filled from a 26Q quarter saved through 006's own form.
Public Class DeducteeStatusTests
    <Fact>
    Public Sub FillFromReturnTakesThePANOfThe26QQuarterSaved()
        NewAssessee()
        Save26QQuarter()
        Ui.Messages.Clear()
        Dim f As Form = Nothing
        Try
            Dim rows = Ui.Run(Function()
                                  Invoke(List(), "lnk194Q_LinkClicked", List(), Nothing)
                                  f = DefaultForm("frmDeducteeStatus194Q_206AB_206AAc")
                                  Field(Of ComboBox)(f, "cboFormNo").SelectedItem = "26Q"
                                  Field(Of Button)(f, "btnFill").PerformClick()
                                  Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprDeducteeMaster_Sheet1")
                                  Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join("|", Enumerable.Range(0, sheet.ColumnCount).Select(Function(c) sheet.Cells(r, c).Text))).ToList()
                              End Function)
            Assert.True(rows.Any(Function(r) r.Contains("AAAPS1234S")), String.Join(" | ", Ui.Messages))
        Finally
            If f IsNot Nothing Then Ui.Run(Sub() f.Close())
        End Try
    End Sub
End Class
