' Form 16 from the software's data (main menu): certificates generated from a 24Q return saved through
' 006's forms (the fourth quarter's salary row and challan from the client list, its annual salary
' computation F12/F5), Part B from the computation, the tax and challan from the quarter, and previewed
' through the report stand-in.
Public Class Form16Tests
    ' A manual certificate's employee address, saved, reopened from the saved list and saved again
    ' untouched, stays as typed, one line to a column; the employer address stays
    ' as typed in DeductorAddress1, with no comma added.
    <Fact>
    Public Sub Form16_EmployeeAddressUnchangedByReopenAndSave()
        Dim no = NewAssessee()
        Dim open = Function()
                       Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick())
                       Dim f = OpenForm("frmForm16")
                       Ui.Run(Sub() Field(Of RadioButton)(f, "radManual").Checked = True)
                       Return f
                   End Function
        Dim f1 = open()
        Ui.Run(Sub()
                   Click(f1, "btnNew_Click")
                   Field(Of Control)(f1, "txtEmployeeName").Text = "ADDRESS EMPLOYEE"
                   Field(Of Control)(f1, "txtEmployeePAN").Text = "AAAPA1234A"
                   Field(Of Control)(f1, "txtEmployeeAddress").Text = "12 MG ROAD" & vbCrLf & "PUNE"
                   Field(Of Control)(f1, "txtEmployerAddress").Text = "5 FC ROAD" & vbCrLf & "PIN-411026"
                   Click(f1, "btnSave_Click")
                   f1.Close()
               End Sub)
        Dim f2 = open()
        Ui.Run(Sub()
                   Field(Of ComboBox)(f2, "cboCertificateList").SelectedIndex = 0
                   Click(f2, "btnSave_Click")
                   f2.Close()
               End Sub)
        Assert.Equal("12 MG ROAD|PUNE|", CStr(Sql("Select Concat(Address1, '|', Coalesce(Address2, ''), '|', Coalesce(Address3, '')) From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And FormType='16-Manual'")))
        Assert.Equal("5 FC ROAD" & vbCrLf & "PIN-411026", CStr(Sql("Select DeductorAddress1 From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & no & " And FormType='16-Manual'")))
    End Sub

    <Fact>
    Public Sub Form16_GeneratedFromThe24QSalaryAnnexureAndPreviewed()
        Dim no = NewAssessee()
        SaveSalaryYear(2500)
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick())
        Dim f = OpenForm("frmForm16")
        Ui.Run(Sub()
                   Field(Of RadioButton)(f, "rad24Q").Checked = True
                   Click(f, "btnGenerateCertificate_Click")
               End Sub)
        Assert.True(Ui.Messages.Contains("Certificate Generate Successfully"), String.Join(" | ", Ui.Messages))
        Assert.Equal("EMPLOYEE ONE", CStr(Sql("Select DeducteeName From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And FormType='16-24Q'")))
        Assert.Equal("900000", CStr(Sql("Select TotalGrossSalary From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & no & " And FormType='16-24Q'")))
        Assert.Equal("2500", CStr(Sql("Select TotalTDSDeposited From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And FormType='16-24Q'")))
        Assert.Equal("0510001", CStr(Sql("Select BankBranchBSRCode From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & no & " And FormType='16-24Q'")))
        Ui.Messages.Clear()
        Dim shown = Ui.Run(Function()
                               Click(f, "btnPreview_Click")
                               Return Field(Of Object)(DefaultForm("frmPreview"), "CrystalReportViewer1").ReportSource IsNot Nothing
                           End Function)
        Assert.True(shown)
        Assert.Empty(Ui.Messages)
        ' Exported to PDF from the preview (its Export button), the file named in the save dialog.
        Dim pdf = Path.Combine(Path.GetTempPath(), "h6form16-" & no & ".pdf")
        File.Delete(pdf)
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, pdf, "Save") OrElse before(d)
        Try
            Ui.Run(Sub() Field(Of Object)(DefaultForm("frmPreview"), "CrystalReportViewer1").ExportReport())
        Finally
            Ui.DialogHandler = before
        End Try
        Assert.True(File.Exists(pdf), "no PDF")
        Assert.StartsWith("%PDF", File.ReadAllText(pdf))
        File.Delete(pdf)
    End Sub

    ' A manual certificate saved with two Annexure II deposits (none in Annexure I): the register
    ' of manual certificates counts its two Annexure II rows.
    <Fact>
    Public Sub Form16_Register_CountsTheAnnexureIIRows()
        NewAssessee()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick())
        Dim f = OpenForm("frmForm16")
        Dim counted = Ui.Run(Function()
                                 Field(Of RadioButton)(f, "radManual").Checked = True
                                 Click(f, "btnNew_Click")
                                 Field(Of Control)(f, "txtEmployeeName").Text = "REGISTER EMPLOYEE"
                                 Field(Of Control)(f, "txtEmployeePAN").Text = "AAAPR1234R"
                                 Dim annexure = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprAnnexureII_Sheet1")
                                 For i = 0 To 1
                                     annexure.Cells(i, 0).Value = 1000 * (i + 1)
                                     annexure.Cells(i, 1).Text = "0510001"
                                     annexure.Cells(i, 2).Text = "07/0" & (i + 7) & "/2024"
                                     annexure.Cells(i, 3).Text = "0001" & i
                                 Next
                                 Click(f, "btnSave_Click")
                                 Dim certificate = Field(Of Control)(f, "txtCertificateNo").Text
                                 Field(Of RadioButton)(f, "rad24Q").Checked = True
                                 Field(Of RadioButton)(f, "radManual").Checked = True
                                 Dim register = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprRegister_Sheet1")
                                 Dim row = Enumerable.Range(0, register.RowCount).First(Function(r) register.Cells(r, 0).Text = certificate)
                                 Return register.Cells(row, 12).Text
                             End Function)
        Assert.Equal("2", counted)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        Ui.Run(Sub() f.Close())
    End Sub
End Class
