' The about box and the TDS rate chart (main menu) show their data.
Imports FarPoint.Win.Spread

Public Class ToolsTests
    <Fact>
    Public Sub AboutBoxShowsTheLicenceAndPathAndTheRateChartFindsASection()
        Deductor.Selected()
        Dim shown As String() = Nothing
        ' The handler already in place is kept so that dialogs other than the about box still
        ' reach it, and so that it can be restored afterwards.
        Dim inner = Ui.DialogHandler
        Ui.DialogHandler = Function(f As Form)
                               If f.Name <> "frmAboutBox" Then Return inner(f)
                               ' Both label texts are copied before Close, because the assertion
                               ' runs after the menu click returns and the form is gone by then.
                               shown = {Ctl(Of Label)(f, "lblProgramPath").Text, Ctl(Of Label)(f, "lblLicenseType").Text}
                               f.Close()
                               Return True
                           End Function
        Try
            Menu("AboutTaxProETDSToolStripMenuItem")
        Finally
            ' Restored in Finally so that a failing menu click does not leave this handler in
            ' place for later tests.
            Ui.DialogHandler = inner
        End Try
        ' The licence text is not fixed here: it is read from the main window's status label. The
        ' about box must show that same string, in the order of the array built in the handler.
        Assert.Equal({Application.StartupPath, Ui.Run(Function() Field(Of ToolStripStatusLabel)(DefaultForm("MDIParent1"), "lblLicenseStatus").Text)}, shown)

        ' Rate chart: resident TDS rates searched by section.
        Try
            Menu("TDSRateChartToolStripMenuItem")
            Dim visible = Ui.Run(Function()
                                     Dim f = DefaultForm("ITForm2025")
                                     Ctl(Of RadioButton)(f, "rdoTDSResident").Checked = True
                                     Ctl(Of TextBox)(f, "txtSearch").Text = "194C"
                                     Dim sheet = Field(Of SheetView)(f, "sprTDSRateResident_Sheet1")
                                     ' Rows 0 and 1 are skipped. With NonEmptyRowCount 10,
                                     ' Range(2, 8) covers rows 2 through 9.
                                     Dim rows = Enumerable.Range(2, sheet.NonEmptyRowCount - 2)
                                     Return {rows.Count(), rows.Count(Function(r) sheet.Rows(r).Visible), rows.Count(Function(r) sheet.Rows(r).Visible AndAlso sheet.Cells(r, 1).Text = "194C")}
                                 End Function)
            ' All rates listed, of which only those naming 194C stay shown: the two 194C rows among them.
            Assert.True(visible(1) < visible(0), String.Join(",", visible))
            Assert.Equal(2, visible(2))
        Finally
            ' Runs even when an assertion fails, so the rate chart form is not left open.
            Deductor.CloseChildren()
        End Try
    End Sub
End Class
