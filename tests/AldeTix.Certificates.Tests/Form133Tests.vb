' Form 133 (27D, TCS certificate): generated from the saved Form 143 (TCS) return, previewed
' through the report, exported to PDF, and listed in the register, which exports.
Public Class Form133Tests
    Const Table As String = "TDSForm143_NonSalaryTCSTransaction_2026_2027"

    <Fact>
    Public Sub Certificate_GeneratedPreviewedExportedAndRegistered()
        Dim no = Steps.Selected()
        Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        ' The row Form 143 saves for a deductee (its columns and values, as frm143's save writes them).
        Sql("Insert Into " & Table & " (AssesseeNo, Quarter, ReturnType, DeducteeName, PAN, PaymentDate, AmountPaid, TotalTDS, ReturnSecCode, TDSSection) Values (" &
            no & ", 'Q1', 'Original', 'BUYER ONE', 'AAAPB1234B', '15/05/2026', '50000', '1000', '6CE', '206C')")
        Ui.Messages.Clear()
        Dim f As Form = Nothing
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form27DToolStripMenuItem").PerformClick()
                   f = Deductor.Child("frmForm133_27D")
                   Assert.True(Ctl(Of RadioButton)(f, "radCorporate").Checked)
                   Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                   Ctl(Of TextBox)(f, "txtReceiptNumber").Text = "QQRRSSTT"
                   Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
               End Sub)
        Dim list = Ui.Run(Function() Ctl(Of ComboBox)(f, "cboCertificateList").Text)
        Assert.True(list = "BUYER ONE", list & " | " & String.Join(" | ", Ui.Messages))
        Assert.Equal("1000", CStr(Sql("Select TotalTaxDeducted From TDS_Form27D Where AssesseeNo=" & no & " And DeducteePAN='AAAPB1234B'")))

        Ui.Run(Sub() Ctl(Of Button)(f, "btnPreview").PerformClick())
        Dim pdf = Steps.ExportPreview("form133")
        Dim text = PdfText(pdf)
        Assert.True(text.Contains("BUYERONE"), text)
        Assert.True(text.Contains("AAAPB1234B"), text)

        ' The register lists the quarter's certificates when the quarter is chosen again.
        Dim register = Ui.Run(Function()
                                  Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 1
                                  Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                                  Return SheetText(Field(Of FarPoint.Win.Spread.SheetView)(f, "sprRegister_Sheet1"))
                              End Function)
        Assert.Contains("BUYER ONE", register)
        Steps.SaveAs = Path.Combine(OutDir, "register133.xls")
        Ui.Run(Sub() ClickOnPage(Ctl(Of Button)(f, "btnExportRegister")))
        Assert.True(File.Exists(Steps.SaveAs) AndAlso File.ReadAllText(Steps.SaveAs).Contains("BUYER ONE"), String.Join(" | ", Ui.Messages))
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Report Successfully exported"))
        Deductor.CloseChildren()
    End Sub
End Class
