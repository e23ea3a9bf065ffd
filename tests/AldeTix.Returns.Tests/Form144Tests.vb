' Form 144 (27Q) non-resident return: choosing a deductee in the entry grid's list fills the
' cells that depend on it from the deductee master.
Public Class Form144Tests
    <Fact>
    Public Sub ChoosingADeductee_FillsItsDetails()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_DeducteeDetails Where AssesseeNo=" & no & " And FormNo='27Q'")
        Sql("Insert Into TDS_DeducteeDetails (AssesseeNo, FormNo, DeducteeName, PAN, Status, ResStatus, Branch, PANVerified) Values (" & no & ", '27Q', 'OVERSEAS CO', 'AAACO1234C', 'Foreign Company', 'Non Resident', 'HEAD OFFICE', '1')")
        Ui.Messages.Clear()
        Dim cells = Ui.Run(Function()
                               Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl27Q1"))
                               Dim f = DefaultForm("MDIParent1").ActiveMdiChild
                               Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprEntry")
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                               spread.Focus()
                               sheet.SetActiveCell(2, 1)
                               spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {Nothing})
                               Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                               combo.SelectedIndex = combo.Items.IndexOf("OVERSEAS CO")
                               Return {sheet.Cells(3, 5).Text, sheet.Cells(5, 7).Text, sheet.Cells(6, 7).Text, sheet.Cells(7, 7).Text, sheet.Cells(3, 7).Text, sheet.Cells(1, 7).Text}
                           End Function)
        Assert.Equal({"AAACO1234C", "Foreign Company", "Non Resident", "HEAD OFFICE", "Y", "1"}, cells)
        Assert.Empty(Ui.Messages)
        Deductor.CloseChildren()
    End Sub
End Class
