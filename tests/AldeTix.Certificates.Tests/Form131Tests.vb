' Form 131 (16A, non-salary TDS certificate): generated from the saved Form 140 return, previewed
' through the report, exported to PDF, and listed in the register, which exports.
Public Class Form131Tests
    Const Table As String = "TDSForm140_NonSalaryTDSTransaction_2026_2027"

    <Fact>
    Public Sub Certificate_GeneratedPreviewedExportedAndRegistered()
        Dim no = Steps.Selected()
        Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        ' The row Form 140 saves for a deductee (its columns and values, as frm140's save writes them).
        Sql("Insert Into " & Table & " (AssesseeNo, Quarter, ReturnType, DeducteeName, PAN, PaymentDate, AmountPaid, TotalTDS, ReturnSecCode, TDSSection) Values (" &
            no & ", 'Q1', 'Original', 'SUPPLIER ONE', 'AAAPS1234S', '15/05/2026', '50000', '1000', '94C', 'Contractor-94C')")
        Ui.Messages.Clear()
        Dim f As Form = Nothing
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16ASoftwareToolStripMenuItem").PerformClick()
                   f = Deductor.Child("frmForm131_16A")
                   Assert.True(Ctl(Of RadioButton)(f, "radCorporate").Checked)
                   Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                   Ctl(Of TextBox)(f, "txtReceiptNumber").Text = "QQRRSSTT"
                   Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
               End Sub)
        Dim list = Ui.Run(Function() Ctl(Of ComboBox)(f, "cboCertificateList").Text)
        Assert.True(list = "SUPPLIER ONE", list & " | " & String.Join(" | ", Ui.Messages))
        Assert.Equal("1000", CStr(Sql("Select TotalTaxDeducted From TDS_Form16A Where AssesseeNo=" & no & " And DeducteePAN='AAAPS1234S'")))

        Ui.Run(Sub() Ctl(Of Button)(f, "btnPreview").PerformClick())
        Dim pdf = Steps.ExportPreview("form131")
        Dim text = PdfText(pdf)
        Assert.True(text.Contains("SUPPLIERONE"), text)
        Assert.True(text.Contains("AAAPS1234S"), text)

        ' The register lists the quarter's certificates when the quarter is chosen again.
        Dim register = Ui.Run(Function()
                                  Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 1
                                  Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                                  Return SheetText(Field(Of FarPoint.Win.Spread.SheetView)(f, "sprRegister_Sheet1"))
                              End Function)
        Assert.Contains("SUPPLIER ONE", register)
        Steps.SaveAs = Path.Combine(OutDir, "register131.xls")
        Ui.Run(Sub() ClickOnPage(Ctl(Of Button)(f, "btnExportRegister")))
        Assert.True(File.Exists(Steps.SaveAs) AndAlso File.ReadAllText(Steps.SaveAs).Contains("SUPPLIER ONE"), String.Join(" | ", Ui.Messages))
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Report Successfully exported"))
        Deductor.CloseChildren()
    End Sub
End Class
