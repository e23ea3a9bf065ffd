' Readers of the 24Q salary year: the employee's year entered in the 24Q return (the fourth quarter
' and its annual salary computation) shows in Part B of the older Form 16 TRACES screen and in the
' Form 12BA statements filled from 24Q, each also filled from the annual salary computation itself;
' the computation brings the quarters' tax deducted for an employee picked from its list, and deletes
' a selected row.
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

    <Fact>
    Public Sub AnnualComputation_ShowsTheQuartersTDSAndDeletesASelectedRow()
        Dim no = NewAssessee()
        Dim fy = SaveSalaryYear(59800)
        ' The employee added to the master from the 24Q form's panel, then picked in the computation's list.
        Dim q4 = OpenForm("frmSalaryTDSComputation")
        Ui.Run(Sub()
                   Click(q4, "picMaster_Click")
                   Field(Of Control)(q4, "txtName").Text = "EMPLOYEE ONE"
                   Field(Of Control)(q4, "txtDeducteePAN").Text = "AAAPE1234E"
                   Click(q4, "btnSaveDeductee_Click")
               End Sub)
        Dim annual = OpenForm("frmAnnualSalaryComputationFY1819")
        Ui.Messages.Clear()
        Dim tds = Ui.Run(Function()
                             Field(Of CheckBox)(annual, "chkDeducteeListWithHiddenDeductee").Checked = True
                             Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(annual, "sprEntry")
                             Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(annual, "sprEntry_Sheet1")
                             spread.Focus()
                             sheet.SetActiveCell(0, 1)
                             spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {Nothing})
                             Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                             combo.SelectedIndex = combo.Items.IndexOf("EMPLOYEE ONE")
                             Return Val(sheet.Cells(5, 5).Value)
                         End Function)
        Assert.True(tds = 59800, tds & " | " & String.Join(" | ", Ui.Messages))
        ' The saved row, listed (F6) and clicked, deleted from the list's menu.
        Ui.Run(Sub()
                   Click(annual, "btnF6_Click")
                   Dim list = Field(Of FarPoint.Win.Spread.FpSpread)(annual, "sprTransDetails")
                   Dim rect = CType(list.GetType().GetMethod("CellRect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, New Object() {0, 2}), Drawing.Rectangle)
                   GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, New Object() {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 3, rect.Y + 3, 0)})
                   Click(annual, "DeleteTransactionToolStripMenuItem_Click")
               End Sub)
        Assert.Equal(0L, CLng(Sql("Select Count(*) From `TDS_AnnualSalaryTDSTransaction_" & fy.Replace("-", "_") & "` Where AssesseeNo=" & no)))
    End Sub

    ' The fourth quarter's 24Q screen, set to 2017-2018, opens the older annual computation (F12);
    ' both are closed again.
    Private Sub OpenTheOlderComputationFor2017()
        Ui.Run(Sub() Click(List(), "lbl24Q4_Click"))
        Dim q4 = OpenForm("frmSalaryTDSComputation")
        Ui.Run(Sub()
                   Field(Of Control)(q4, "lblFY").Text = "2017-2018"
                   Click(q4, "btnF12_Click")
               End Sub)
        Dim annual = OpenForm("frmAnnualSalaryComputation")
        Ui.Run(Sub()
                   annual.Close()
                   q4.Close()
               End Sub)
    End Sub

    ' A year before 2018-2019 opens the older computation (F12), which makes the year's table on MySQL.
    <Fact>
    Public Sub AnnualComputationBefore2018_MakesTheYearsTable()
        NewAssessee()
        Sql("Drop Table If Exists TDS_AnnualSalaryTDSTransaction_2017_2018")
        OpenTheOlderComputationFor2017()
        Assert.Equal(1L, CLng(Sql("Select Count(*) From information_schema.columns Where table_name='TDS_AnnualSalaryTDSTransaction_2017_2018' And column_name='WhetherHRAClaim'")))
    End Sub

    ' A 2017-2018 table kept from before the HRA and superannuation columns gets them when the older computation opens on MySQL.
    <Fact>
    Public Sub AnnualComputationBefore2018_AddsTheNewColumnsToAnOlderYearsTable()
        Dim added = {"WhetherHRAClaim", "PANOfLandlord1", "NameOfLandlord1", "PANOfLandlord2", "NameOfLandlord2", "WhetherInterestPaidToLender",
            "PANOfLender1", "NameOfLender1", "PANOfLender2", "NameOfLender2", "WhetherContributionsPaidByTrusteesSuperannuationFund",
            "NameOfSuperannuationFund", "DateFromWhichContributed", "DateToWhichContributed", "AmountOfContributionRepaid",
            "AverageRateOfDeductionOfTax", "AmountOfTaxDeductedOnSuperannuationFund", "GrossTotalIncomeIncludingContribution"}
        NewAssessee()
        Sql("Drop Table If Exists TDS_AnnualSalaryTDSTransaction_2017_2018")
        Sql("Create Table TDS_AnnualSalaryTDSTransaction_2017_2018 (ID bigint NOT NULL AUTO_INCREMENT, AssesseeNo bigint NULL, ReturnType nvarchar(10) NULL, EmployeeName nvarchar(150) NULL, PAN nvarchar(20) NULL, PRIMARY KEY (ID))")
        OpenTheOlderComputationFor2017()
        Assert.Equal(CLng(added.Length), CLng(Sql("Select Count(*) From information_schema.columns Where table_name='TDS_AnnualSalaryTDSTransaction_2017_2018' And column_name In ('" & String.Join("','", added) & "')")))
    End Sub

    ' Delete All in one deductor's computation leaves another deductor's year alone.
    <Fact>
    Public Sub AnnualComputation_DeleteAllKeepsOtherDeductorsRows()
        Dim other = NewAssessee()
        Dim fy = SaveSalaryYear(59800)
        Dim no = NewAssessee()
        SaveSalaryYear(61000)
        Dim annual = OpenForm("frmAnnualSalaryComputationFY1819")
        Ui.Run(Sub()
                   Click(annual, "btnF6_Click")
                   Dim list = Field(Of FarPoint.Win.Spread.FpSpread)(annual, "sprTransDetails")
                   Dim rect = CType(list.GetType().GetMethod("CellRect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, New Object() {0, 2}), Drawing.Rectangle)
                   GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, New Object() {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 3, rect.Y + 3, 0)})
                   Click(annual, "DeleteAllTransactionToolStripMenuItem_Click")
               End Sub)
        Dim table = "`TDS_AnnualSalaryTDSTransaction_" & fy.Replace("-", "_") & "`"
        Assert.Equal(0L, CLng(Sql("Select Count(*) From " & table & " Where AssesseeNo=" & no)))
        Assert.Equal(1L, CLng(Sql("Select Count(*) From " & table & " Where AssesseeNo=" & other)))
    End Sub
End Class
