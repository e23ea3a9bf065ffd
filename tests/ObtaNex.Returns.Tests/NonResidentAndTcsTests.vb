' 27Q (frmNonSalaryNonResidence) and 27EQ (frmNonSalaryTCS), opened from the client list's Q1
' labels: a row typed into the entry grid is saved to the year's table and comes back in the list.
Public Class NonResidentAndTcsTests
    ''' <summary>Opens the return by its label, fills the entry grid, saves (F5), reloads (F6); returns the form and whether the name is listed.</summary>
    Private Function SaveAndReload(label As String, form As String, name As String, cells As Dictionary(Of Integer(), Object)) As String
        Ui.Run(Sub() Click(List(), label))
        Dim f = OpenForm(form)
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Dim listed = Ui.Run(Function()
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                sheet.Cells(2, 1).Value = name
                                sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                                sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                                For Each c In cells
                                    sheet.Cells(c.Key(0), c.Key(1)).Value = c.Value
                                Next
                                Click(f, "btnF5_Click")
                                Click(f, "btnF6_Click")
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) Enumerable.Range(0, list.ColumnCount).Any(Function(c) list.Cells(r, c).Text = name))
                            End Function)
        Assert.True(listed, "not listed; messages: " & String.Join(" | ", Ui.Messages))
        Assert.Empty(Ui.Messages)
        Return fy
    End Function

    <Fact>
    Public Sub Form27Q_RoyaltyToANonResidentIsSavedUnderSection195()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Dim fy = SaveAndReload("lbl27Q1_Click", "frmNonSalaryNonResidence", "OVERSEAS LICENSOR",
                               New Dictionary(Of Integer(), Object) From {{{3, 1}, "Royalty"}, {{3, 5}, "AAACL5678L"}, {{5, 1}, 80000}})
        Assert.Equal("195", CStr(Sql("Select TDSSection From `TDS_NonResidentTDSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='OVERSEAS LICENSOR'")))
    End Sub

    <Fact>
    Public Sub Form27EQ_CollectionIsSavedWithTheSaleValue()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Dim fy = SaveAndReload("lbl27EQ1_Click", "frmNonSalaryTCS", "SCRAP BUYER",
                               New Dictionary(Of Integer(), Object) From {{{3, 1}, "Scrap"}, {{4, 5}, "AAACS4321S"}, {{4, 1}, 120000}, {{5, 1}, 100000}, {{3, 3}, 1000}})
        Assert.Equal("120000", CStr(Sql("Select TotalValue From `TDS_NonSalaryTCSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='SCRAP BUYER'")))
    End Sub
End Class
