' Readers of a 26Q quarter saved through its form: the e-TDS report's transaction list (main menu,
' Reports, "TDS Transation All") and Form 16A on the Corporate edition's route (main menu), which
' both read the year table the form saves, with the challan its rows are tagged to; Form 16A's
' non-resident Corporate route likewise from a 27Q quarter.
Public Class ReturnReaderTests
    <Fact>
    Public Sub TdsTransactionAll_ListsTheSavedRowsWithTheirChallan()
        NewAssessee()
        Save26QQuarter()
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ReportsToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmETDSReport")
        Dim report = Ui.Run(Function()
                                ' 26Q, Original, Q1 in the status grid.
                                Field(Of FarPoint.Win.Spread.SheetView)(f, "sprStatus_Sheet1").Cells(2, 2).Value = True
                                Click(f, "btnTransWise_Click")
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprSectionWiseReport_Sheet1")
                                Return Enumerable.Range(0, 3).Select(Function(r) String.Join(",", {0, 2, 4, 5, 8, 10}.Select(Function(c) sheet.Cells(r, c).Text))).ToArray()
                            End Function)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        Assert.Contains("AAAPS1234S,194C,50000,6000,00017,0510001", report)
        Assert.Contains("AAAPS1234S,194C,30000,1500,00017,0510001", report)
        Assert.Equal(",Total,80000,7500,,", report(2))
    End Sub

    <Fact>
    Public Sub Form16A_CorporateRouteGeneratesFromThe26QReturn()
        Dim no = NewAssessee()
        Save26QQuarter()
        GenerateOnCorporateEdition(Sub(f) Assert.True(Field(Of RadioButton)(f, "radCorporate").Checked))
        Dim where = " Where AssesseeNo=" & no & " And CertificateID=(Select CertificateID From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='NonSalaryComputation')"
        Assert.True("7500" = CStr(Sql("Select TotalTaxDeducted From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='NonSalaryComputation'")), String.Join(" | ", Ui.Messages))
        Assert.Equal("80000", CStr(Sql("Select Sum(AmountPaid) From TDS_Form16A_PaymentSummary" & where)))
        Assert.Equal("0510001", CStr(Sql("Select BankBranchCode From TDS_Form16A_AnnexureII" & where)))
    End Sub

    <Fact>
    Public Sub Form16A_CorporateNonResidentRouteGeneratesFromThe27QReturn()
        Dim no = NewAssessee()
        Save27QQuarter(8000)
        GenerateOnCorporateEdition(Sub(f) Field(Of RadioButton)(f, "radCorporateNonResidance").PerformClick())
        Dim where = " From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='NonResidenceComputation'"
        Assert.True("8000" = CStr(Sql("Select TotalTaxDeducted" & where)), String.Join(" | ", Ui.Messages))
        Assert.Equal("0510001", CStr(Sql("Select BankBranchCode From TDS_Form16A_AnnexureII Where AssesseeNo=" & no & " And CertificateID=(Select CertificateID" & where & ")")))
    End Sub

    ' Form 16A from the main menu in the Corporate edition (the settings' ProductType CORPORATE),
    ' which opens it on its Corporate route: the route chosen by the given step, Q1, a receipt
    ' number, Generate.
    Private Shared Sub GenerateOnCorporateEdition(route As Action(Of Form))
        Dim editions = {"blnETDSStandard", "blnETDSProfessional", "blnETDSCorporate"}
        Dim kept = editions.Select(Function(e) GlobalValue(e)).ToArray()
        For i = 0 To 2 : SetGlobal(editions(i), i = 2) : Next
        Try
            Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16ASoftwareToolStripMenuItem").PerformClick())
            Dim f = OpenForm("frmForm131_16A")
            Ui.Messages.Clear()
            LeavingInputBoxes(Sub()
                                  route(f)
                                  Field(Of ComboBox)(f, "cboQuarter").Text = "Q1"
                                  Field(Of Control)(f, "txtReceiptNumber").Text = "123456789012345"
                                  Click(f, "btnGenerateCertificate_Click")
                              End Sub)
        Finally
            For i = 0 To 2 : SetGlobal(editions(i), kept(i)) : Next
        End Try
    End Sub
End Class
