' Form 16 from TRACES (main menu): Part A read from the TRACES text file (as unzipped from the
' download), then Part B filled for the employee from the 24Q return's annual salary computation.
Public Class Form16TracesTests
    <Fact>
    Public Sub Form16Traces_PartAImportedAndPartBFilledFrom24Q()
        Dim no = NewAssessee()
        ' The employee's salary for the year, entered in the 24Q return, and the TRACES file.
        Dim text = TracesFile(no, SaveSalaryYear(59800), "TRACESCERT1")
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16TRACESFY1819ToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm16TRACESFY1819")
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, text, "Open") OrElse before(d)
        Try
            Ui.Run(Sub() Click(f, "btnImportFile_Click"))
        Finally
            Ui.DialogHandler = before
            File.Delete(text)
        End Try
        Assert.Equal({"Certificated Imported Successfully from the file"}, Ui.Messages)
        Assert.Equal("EMPLOYEE ONE", CStr(Sql("Select DeducteeName From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And CertificateNo='TRACESCERT1'")))
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim list = Field(Of ComboBox)(f, "cboCertificateList")
                   list.SelectedIndex = 0
                   Click(f, "btnFillPartBSelected_Click")
               End Sub)
        Assert.Equal({"Part B Filled Successfully for selected employee (provided PAN is Valid)"}, Ui.Messages)
        Assert.Equal("900000", CStr(Sql("Select SalaryA From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & no & " And CertificateNo='TRACESCERT1'")))
        ' less the standard deduction the computation worked out
        Assert.Equal("850000", CStr(Sql("Select IncomeChargeableToSalary From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & no & " And CertificateNo='TRACESCERT1'")))
        ' Filled again, from the annual salary computation (F12) itself.
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of CheckBox)(f, "chkFillFromComputation").Checked = True
                   Click(f, "btnFillPartBSelected_Click")
               End Sub)
        Assert.Equal({"Part B Filled Successfully for selected employee (provided PAN is Valid)"}, Ui.Messages)
        Assert.Equal("900000|50000", CStr(Sql("Select Concat(SalaryA, '|', StandardDeduction) From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & no & " And CertificateNo='TRACESCERT1'")))
    End Sub

    ' A header whose period dates are given as yyyy-MM-dd is saved with that period.
    <Fact>
    Public Sub Form16Traces_HeaderWithDashedPeriodDatesIsSaved()
        Dim no = NewAssessee()
        Dim fy = Ui.Run(Function() Field(Of ComboBox)(List(), "cboFY").Text)
        Dim text = TracesFile(no, fy, "TRACESPERIOD1")
        Dim lines = File.ReadAllLines(text)
        lines(0) = lines(0).Replace("^^^15/06/", "^" & fy.Substring(0, 4) & "-04-01^" & fy.Substring(5, 4) & "-03-31^15/06/")
        File.WriteAllLines(text, lines)
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16TRACESFY1819ToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm16TRACESFY1819")
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, text, "Open") OrElse before(d)
        Try
            Ui.Run(Sub() Click(f, "btnImportFile_Click"))
        Finally
            Ui.DialogHandler = before
            File.Delete(text)
            Ui.Run(Sub() f.Close())
        End Try
        Assert.Equal("01-Apr-" & fy.Substring(0, 4), CStr(Sql("Select PeriodFrom From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & no)))
    End Sub
End Class
