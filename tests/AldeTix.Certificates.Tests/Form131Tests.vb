' Form 131 (16A, non-salary TDS certificate) and Form 133 (27D, TCS certificate): each generated
' from its saved return (Form 140, Form 143), previewed through the report, exported to PDF, and
' listed in the register, which exports. The two forms share these steps.
Public Class Form131Tests
    <Fact>
    Public Sub Form131_GeneratedPreviewedExportedAndRegistered()
        QuarterCertificate("TDSForm140_NonSalaryTDSTransaction_2026_2027", "Form16ASoftwareToolStripMenuItem", "frmForm131_16A", "TDS_Form16A",
                           "SUPPLIER ONE", "AAAPS1234S", "94C", "Contractor-94C")
    End Sub

    <Fact>
    Public Sub Form133_GeneratedPreviewedExportedAndRegistered()
        QuarterCertificate("TDSForm143_NonSalaryTCSTransaction_2026_2027", "Form27DToolStripMenuItem", "frmForm133_27D", "TDS_Form27D",
                           "BUYER ONE", "AAAPB1234B", "6CE", "206C")
    End Sub

    Private Shared Sub QuarterCertificate(table As String, menuItem As String, formName As String, certificates As String,
                                          name As String, pan As String, secCode As String, section As String)
        Dim no = Steps.Selected()
        Sql("Delete From " & table & " Where AssesseeNo=" & no)
        ' The row the return form saves for a deductee (its columns and values, as its save writes them).
        Sql("Insert Into " & table & " (AssesseeNo, Quarter, ReturnType, DeducteeName, PAN, PaymentDate, AmountPaid, TotalTDS, ReturnSecCode, TDSSection) Values (" &
            no & ", 'Q1', 'Original', '" & name & "', '" & pan & "', '15/05/2026', '50000', '1000', '" & secCode & "', '" & section & "')")
        Ui.Messages.Clear()
        Dim f As Form = Nothing
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), menuItem).PerformClick()
                   f = Deductor.Child(formName)
                   Assert.True(Ctl(Of RadioButton)(f, "radCorporate").Checked)
                   Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                   Ctl(Of TextBox)(f, "txtReceiptNumber").Text = "QQRRSSTT"
                   Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
               End Sub)
        Dim list = Ui.Run(Function() Ctl(Of ComboBox)(f, "cboCertificateList").Text)
        Assert.True(list = name, list & " | " & String.Join(" | ", Ui.Messages))
        Assert.Equal("1000", CStr(Sql("Select TotalTaxDeducted From " & certificates & " Where AssesseeNo=" & no & " And DeducteePAN='" & pan & "'")))

        Ui.Run(Sub() Ctl(Of Button)(f, "btnPreview").PerformClick())
        Dim text = PdfText(Steps.ExportPreview(formName))
        Assert.True(text.Contains(name.Replace(" ", "")), text)
        Assert.True(text.Contains(pan), text)

        ' The register lists the quarter's certificates when the quarter is chosen again.
        Dim register = Ui.Run(Function()
                                  Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 1
                                  Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                                  Return SheetText(Field(Of FarPoint.Win.Spread.SheetView)(f, "sprRegister_Sheet1"))
                              End Function)
        Assert.Contains(name, register)
        Steps.SaveAs = Path.Combine(OutDir, "register" & formName & ".xls")
        Ui.Run(Sub() ClickOnPage(Ctl(Of Button)(f, "btnExportRegister")))
        Assert.True(File.Exists(Steps.SaveAs) AndAlso File.ReadAllText(Steps.SaveAs).Contains(name), String.Join(" | ", Ui.Messages))
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Report Successfully exported"))
        Deductor.CloseChildren()
    End Sub
End Class
