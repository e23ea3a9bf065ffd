' Readers of the 24Q salary year: the employee's year entered in the 24Q return (the fourth quarter
' and its annual salary computation) shows in Part B of the older Form 16 TRACES screen and in the
' Form 12BA statements filled from 24Q, each also filled from the annual salary computation itself.
Public Class SalaryYearTests
    <Fact>
    Public Sub Form16TracesOld_PartBFilledFrom24Q()
        Dim no = NewAssessee()
        Dim text = TracesFile(no, SaveSalaryYear(59800), "TRACESOLD1")
        ' The older screen (main menu Form 16 TRACES): the TRACES file imported, Part B filled.
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16TRACESToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm16TRACES")
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, text, "Open") OrElse before(d)
        Try
            Ui.Run(Sub() Click(f, "btnImportFile_Click"))
        Finally
            Ui.DialogHandler = before
            File.Delete(text)
        End Try
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ComboBox)(f, "cboCertificateList").SelectedIndex = 0
                   Click(f, "btnFillPartBSelected_Click")
               End Sub)
        Assert.Equal({"Part B Filled Successfully for selected employee (provided PAN is Valid)"}, Ui.Messages)
        Assert.Equal("900000", CStr(Sql("Select SalaryA From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & no & " And CertificateNo='TRACESOLD1'")))
        ' Filled again, from the annual salary computation (F12) itself.
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of CheckBox)(f, "chkFillFromComputation").Checked = True
                   Click(f, "btnFillPartBSelected_Click")
                   f.Close()
               End Sub)
        Assert.Equal({"Part B Filled Successfully for selected employee (provided PAN is Valid)"}, Ui.Messages)
        Assert.Equal("900000|50000", CStr(Sql("Select Concat(SalaryA, '|', Ded16ia) From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & no & " And CertificateNo='TRACESOLD1'")))
    End Sub

    <Fact>
    Public Sub Form12BA_FilledFrom24Q()
        Dim no = NewAssessee()
        SaveSalaryYear(59800)
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form12BAToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm123_12BABulk")
        Ui.Run(Sub() Click(f, "btnFillForm_Click"))
        Assert.Equal({"This will delete the Table and its related details before filling. DO you want to continue?", "Data Imported Successfully from 24Q"}, Ui.Messages)
        Assert.Equal("900000", CStr(Sql("Select IncomeSalary From TDS_Form123_12BABulkMaster Where AssesseeNo=" & no & " And PAN='AAAPE1234E'")))
        ' Filled again, from the annual salary computation (F12) itself.
        Ui.Run(Sub()
                   Click(f, "btnFillFromComputation_Click")
                   f.Close()
               End Sub)
        Assert.Equal("900000", CStr(Sql("Select IncomeSalary From TDS_Form123_12BABulkMaster Where AssesseeNo=" & no & " And PAN='AAAPE1234E'")))
    End Sub
End Class
