' Form 121 (15G/15H declarations received), which the main menu opens: a declaration typed into
' the basic-details grid is saved for the quarter and comes back when the grid loads again.
Public Class Form121Tests
    <Fact>
    Public Sub Declaration_IsSavedAndReloaded()
        Dim no = Steps.Selected()
        Try
            Sql("Delete From TDS_Form15GSupBasicDetail Where AssesseeNo=" & no)
        Catch
        End Try
        Ui.Messages.Clear()
        Dim reloaded = Ui.Run(Function()
                                  Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ToolStripMenuItem8").PerformClick()
                                  Dim f = Deductor.Child("frmForm15GSupplement")
                                  Dim grid = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprBasicDetails")
                                  Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprBasicDetails_Sheet1")
                                  sheet.Cells(0, 4).Text = "DEPOSITOR ONE"
                                  sheet.Cells(0, 5).Text = "AAAPD1234D"
                                  sheet.Cells(0, 26).Value = 150000
                                  sheet.Cells(0, 31).Value = 9000
                                  ' The grid raises Change when the typed entry ends.
                                  f.GetType().GetMethod("sprBasicDetails_Change", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {grid, New FarPoint.Win.Spread.ChangeEventArgs(0, 4)})
                                  Ctl(Of Button)(f, "btnSave").PerformClick()
                                  Return SheetText(sheet)
                              End Function)
        Assert.Contains("Data Saved Successfully", Ui.Messages)
        Assert.Equal("AAAPD1234D", CStr(Sql("Select PAN From TDS_Form15GSupBasicDetail Where AssesseeNo=" & no & " And AssesseeName='DEPOSITOR ONE' And FY='2026-2027'")))
        Assert.Contains("DEPOSITOR ONE", reloaded)
        Deductor.CloseChildren()
    End Sub
End Class
