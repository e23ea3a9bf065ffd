' Form 130 (16, salary certificate): generated from the saved annual salary computation and the
' Form 138 salary return, previewed through the report, exported to PDF, and listed in the
' register, which exports.
Public Class Form130Tests
    Const Annual As String = "TDS_AnnualSalaryTDSTransactionNew_2026_2027"
    Const Quarterly As String = "TDSForm138_SalaryTDSTransaction_2026_2027"

    <Fact>
    Public Sub Certificate_GeneratedPreviewedExportedAndRegistered()
        Dim no = Steps.Selected()
        Sql("Delete From " & Annual & " Where AssesseeNo=" & no)
        Sql("Delete From " & Quarterly & " Where AssesseeNo=" & no)
        ' The employee's rows as the salary computation (frm138) saves them: the year's computation
        ' and a quarter's salary payment with its tax.
        Sql("Insert Into " & Annual & " (AssesseeNo, ReturnType, EmployeeName, PAN, PeriodFrom, PeriodTo) Values (" &
            no & ", 'Original', 'EMPLOYEE ONE', 'AAAPE1234E', '01/04/2026', '31/03/2027')")
        Sql("Insert Into " & Quarterly & " (AssesseeNo, Quarter, ReturnType, EmployeeName, PAN, AmountPaid, TotalTDS) Values (" &
            no & ", 'Q1', 'Original', 'EMPLOYEE ONE', 'AAAPE1234E', '300000', '7000')")
        Ui.Messages.Clear()
        Dim f As Form = Nothing
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                   f = Deductor.Child("frmForm130_16")
                   Assert.True(Ctl(Of RadioButton)(f, "radComputation").Checked)
                   Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
               End Sub)
        Assert.True(Ui.Messages.SequenceEqual({"This will delete all existing generated certificate for the selected criterion and generate the certificate freshly. Do you want to continue?", "Certificate Generate Successfully"}), String.Join(" | ", Ui.Messages))
        Assert.Equal("7000", CStr(Sql("Select TotalTDSDeducted From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And DeducteePAN='AAAPE1234E'")))

        ' The certificate picked from the list, previewed and exported.
        Ui.Run(Sub()
                   Dim list = Ctl(Of ComboBox)(f, "cboCertificateList")
                   Assert.Equal("EMPLOYEE ONE - AAAPE1234E", list.GetItemText(list.Items(0)))
                   list.SelectedIndex = 0
                   Ctl(Of Button)(f, "btnPreview").PerformClick()
               End Sub)
        Dim text = PdfText(Steps.ExportPreview("form130"))
        Assert.True(text.Contains("EMPLOYEEONE"), text)
        Assert.True(text.Contains("AAAPE1234E"), text)

        ' The register lists the year's certificates when the form opens again.
        Dim register = Ui.Run(Function()
                                  f.Close()
                                  Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                                  f = Deductor.Child("frmForm130_16")
                                  Return SheetText(Field(Of FarPoint.Win.Spread.SheetView)(f, "sprRegister_Sheet1"))
                              End Function)
        Assert.True(register.Contains("EMPLOYEE ONE"), register)
        Steps.SaveAs = Path.Combine(OutDir, "register130.xls")
        Ui.Run(Sub() ClickOnPage(Ctl(Of Button)(f, "btnExportRegister")))
        Assert.True(File.Exists(Steps.SaveAs) AndAlso File.ReadAllText(Steps.SaveAs).Contains("EMPLOYEE ONE"), String.Join(" | ", Ui.Messages))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub CertificateFrom24Q_TakesTheAnnexureAndTheQuarterSavedThroughForm138()
        Dim no = Steps.Selected()
        Sql("Delete From " & Annual & " Where AssesseeNo=" & no)
        Sql("Delete From " & Quarterly & " Where AssesseeNo=" & no)
        ' The employee's Q1 salary row saved through Form 138, and the year's computation saved
        ' through its Q4 salary annexure.
        Ui.Run(Sub()
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24Q1"))
                   Dim q1 = Deductor.Child("frm138_SalaryTDSComputation")
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(q1, "sprEntry_Sheet1")
                   sheet.Cells(2, 1).Value = "EMPLOYEE ONE"
                   sheet.Cells(2, 5).Value = "AAAPE1234E"
                   sheet.Cells(0, 1).Value = "30/04/2026"
                   sheet.Cells(1, 1).Value = "30/04/2026"
                   sheet.Cells(5, 1).Value = 300000
                   sheet.Cells(1, 3).Value = 7000
                   sheet.Cells(2, 3).Value = 7000
                   sheet.Cells(5, 3).Value = 7000
                   sheet.Cells(6, 3).Value = "Yes"
                   Ctl(Of Button)(q1, "btnF5").PerformClick()
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24Q4"))
                   Ctl(Of Button)(Deductor.Child("frm138_SalaryTDSComputation"), "btnSalaryAnnexure").PerformClick()
                   Dim annexure = Deductor.Child("frmAnnualSalaryComputationFY1819New")
                   sheet = Field(Of FarPoint.Win.Spread.SheetView)(annexure, "sprEntry_Sheet1")
                   sheet.Cells(0, 1).Value = "EMPLOYEE ONE"
                   sheet.Cells(1, 1).Value = "G-Other"
                   sheet.Cells(2, 1).Value = "AAAPE1234E"
                   sheet.Cells(4, 1).Value = "01/04/2026"
                   sheet.Cells(5, 1).Value = "31/03/2027"
                   sheet.Cells(6, 1).Value = 1500000
                   Ctl(Of Button)(annexure, "btnF5").PerformClick()
               End Sub)
        Deductor.CloseChildren()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                   Dim f = Deductor.Child("frmForm130_16")
                   Ctl(Of RadioButton)(f, "rad24Q").Checked = True
                   Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
               End Sub)
        Assert.True(Ui.Messages.SequenceEqual({"This will delete all existing generated certificate for the selected criterion and generate the certificate freshly. Do you want to continue?", "Certificate Generate Successfully"}), String.Join(" | ", Ui.Messages))
        Assert.Equal("7000", CStr(Sql("Select TotalTDSDeducted From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And FormType='16New-24Q' And DeducteePAN='AAAPE1234E'")))
        Deductor.CloseChildren()
    End Sub

    ' A year whose Q4 salary annexure table is not there gets the form's refusal, and no word
    ' of success.
    <Fact>
    Public Sub CertificateFrom24Q_WithoutTheAnnexure_IsRefused()
        Steps.Selected()
        Ui.Messages.Clear()
        Sql("Rename Table " & Annual & " To " & Annual & "_kept")
        Try
            Ui.Run(Sub()
                       Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                       Dim f = Deductor.Child("frmForm130_16")
                       Ctl(Of RadioButton)(f, "rad24Q").Checked = True
                       Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
                   End Sub)
            Assert.Equal({"This will delete all existing generated certificate for the selected criterion and generate the certificate freshly. Do you want to continue?",
                          "Form 24Q - Quarter-4- Salary Annexure not present for the selected AY. Certificate can not be generated"}, Ui.Messages)
        Finally
            Sql("Rename Table " & Annual & "_kept To " & Annual)
            Deductor.CloseChildren()
        End Try
    End Sub
End Class
