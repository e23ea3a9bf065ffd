' Form 138 (24Q) salary TDS return: a challan and a salary row typed into the grids are saved,
' the row comes back in the transaction list; the return file (F9) is held back in the
' unlicensed demo.
Public Class Form138Tests
    Private Const Table As String = "TDSForm138_SalaryTDSTransaction_2026_2027"

    ' Opens Form 138 for Q1 from the client list, with no challans, types a salary row and saves it (F5).
    Private Shared Function EnterRow(pan As String, deductionDate As String) As Long
        Dim no = Deductor.Selected()
        Try
            Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        Catch
        End Try
        Sql("Delete From TDS_ComputationChallan Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        SalaryReturns.Form138(pan, deductionDate, 80000, 5000)
        Return no
    End Function

    <Fact>
    Public Sub ChallanAndSalaryRow_AreSavedAndReloaded()
        Dim no = EnterRow("AAAPE1234E", "30/04/2026")
        Dim listed = Ui.Run(Function()
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(Child("frm138_SalaryTDSComputation"), "sprTransDetails_Sheet1")
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) Enumerable.Range(0, list.ColumnCount).Any(Function(c) list.Cells(r, c).Text = "EMPLOYEE ONE"))
                            End Function)
        Dim challanID = Ui.Run(Function() Challans.Enter(Child("frm138_SalaryTDSComputation"), "192", 5000, "07/05/2026"))
        Assert.Empty(Ui.Messages)
        Assert.Equal(challanID, CStr(Sql("Select ChallanID From TDS_ComputationChallan Where AssesseeNo=" & no & " And FormType='138' And Quarter='Q1' And ChallanNo='12345'")))
        Assert.Equal("80000", CStr(Sql("Select AmountPaid From " & Table & " Where AssesseeNo=" & no & " And EmployeeName='EMPLOYEE ONE'")))
        Assert.Equal("5000", CStr(Sql("Select TotalTaxDeducted From " & Table & " Where AssesseeNo=" & no)))
        Assert.True(listed)

        Ui.Run(Sub() Ctl(Of Button)(Child("frm138_SalaryTDSComputation"), "btnF9").PerformClick())
        Assert.Equal(1, Ui.Messages.Count)
        Assert.StartsWith("Your License Version Expired.", Ui.Messages(0))
        Deductor.CloseChildren()
    End Sub

    ' A PAN corrected in the deductee master reaches the employee's saved row when the PAN is
    ' updated from the master by name for all rows.
    <Fact>
    Public Sub PanUpdatedFromDeducteeMaster_ReachesSavedRow()
        Dim no = EnterRow("AAAPE1234E", "30/04/2026")
        Sql("Delete From TDS_DeducteeDetails Where AssesseeNo=" & no & " And FormNo='24Q'")
        Ui.Run(Sub()
                   Dim f = Child("frm138_SalaryTDSComputation")
                   Click(Ctl(Of PictureBox)(f, "picMaster"))
                   Ctl(Of TextBox)(f, "txtName").Text = "EMPLOYEE ONE"
                   Ctl(Of TextBox)(f, "txtDeducteePAN").Text = "AAAPE5678F"
                   Ctl(Of Button)(f, "btnSaveDeductee").PerformClick()
                   Field(Of ToolStripMenuItem)(f, "UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem").PerformClick()
               End Sub)
        Assert.Equal("AAAPE5678F", CStr(Sql("Select PAN From " & Table & " Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub

    ' A row saved under a branch typed with an apostrophe is listed again under that branch.
    <Fact>
    Public Sub RowOfBranchWithApostrophe_IsListed()
        Dim no = EnterRow("AAAPE1234E", "30/04/2026")
        Dim listed = Ui.Run(Function()
                                Dim f = Child("frm138_SalaryTDSComputation")
                                Ctl(Of ComboBox)(f, "cboBranch").Text = "ST. MARY'S ROAD"
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                sheet.Cells(2, 1).Value = "EMPLOYEE TWO"
                                sheet.Cells(2, 5).Value = "AAAPE5678F"
                                sheet.Cells(0, 1).Value = "30/04/2026"
                                sheet.Cells(1, 1).Value = "30/04/2026"
                                sheet.Cells(5, 1).Value = 60000
                                sheet.Cells(1, 3).Value = 3000
                                f.GetType().GetMethod("sprEntry_EditChange", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, New FarPoint.Win.Spread.EditorNotifyEventArgs(1, 3)})
                                sheet.Cells(6, 3).Value = "Yes"
                                Ctl(Of Button)(f, "btnF5").PerformClick()
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                                Return Enumerable.Range(0, list.RowCount).Select(Function(r) list.Cells(r, 2).Text).ToArray()
                            End Function)
        Assert.Empty(Ui.Messages)
        Assert.Equal("ST. MARY'S ROAD", CStr(Sql("Select Branch From " & Table & " Where AssesseeNo=" & no & " And EmployeeName='EMPLOYEE TWO'")))
        Assert.Equal({"EMPLOYEE TWO"}, listed)
        Deductor.CloseChildren()
    End Sub

    ' A challan prepared for all records is a Form 138 challan: the form's challan list and the
    ' challan report show it, the salary row's tax with its cess counted as used, nothing left.
    <Fact>
    Public Sub ChallanForAllRecords_IsListedAndReported()
        Dim no = EnterRow("AAAPE1234E", "30/04/2026")
        Dim f = Ui.Run(Function() Child("frm138_SalaryTDSComputation"))
        Returns.PrepareChallan(f)
        Dim id = CStr(Sql("Select Max(ChallanID) From TDS_ComputationChallan Where AssesseeNo=" & no))
        Dim shown = Ui.Run(Function()
                               Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1")
                               Dim report = Challans.Report("Q1", "138")
                               Return {list.Cells(0, 1).Text, CStr(report.RowCount), report.Cells(0, 1).Text, CStr(Val(report.Cells(0, 12).Value)), CStr(Val(report.Cells(0, 13).Value))}
                           End Function)
        Assert.Equal({id, "1", id, "5000"}, shown.Take(4))
        ' The challan rounds its tax and its cess up, each to the rupee.
        Assert.InRange(Val(shown(4)), -1, 1)
        Deductor.CloseChildren()
    End Sub

    ' A row without the employee's PAN, or deducted outside the quarter, gets the form's message
    ' and is not saved.
    <Theory>
    <InlineData("", "30/04/2026", "Please PAN of the Employee Not present. First make the entry of PAN in Deductee Master")>
    <InlineData("AAAPE1234E", "30/07/2026", "Date of Deduction must be within the Quarter ")>
    Public Sub InvalidRow_GetsTheFormsMessage(pan As String, deductionDate As String, message As String)
        Dim no = EnterRow(pan, deductionDate)
        Assert.Equal({message}, Ui.Messages)
        Assert.Equal(0L, CLng(Sql("Select Count(*) From " & Table & " Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub

    ' Loading all quarters' challans (quarter All, challan menu) lists each challan once, after
    ' the list's fixed All and NotPrepared entries, however often it is done.
    <Fact>
    Public Sub AllQuartersChallans_AreListedOnce()
        EnterRow("AAAPE1234E", "30/04/2026")
        Dim items = Ui.Run(Function()
                               Dim f = Child("frm138_SalaryTDSComputation")
                               Challans.Enter(f, "192", 5000, "07/05/2026")
                               Ctl(Of ComboBox)(f, "cboQuarter").Text = "All"
                               Field(Of ToolStripMenuItem)(f, "LoadAllQuaterChallanToolStripMenuItem").PerformClick()
                               Field(Of ToolStripMenuItem)(f, "LoadAllQuaterChallanToolStripMenuItem").PerformClick()
                               Return Ctl(Of ComboBox)(f, "cboChallanID").Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
                           End Function)
        Assert.Equal({"All", "NotPrepared", "1"}, items)
        Deductor.CloseChildren()
    End Sub

    ' The 3CD report built from the returns lists the salary section while quarter 1 is ticked in
    ' its status grid, and no longer once the quarter is unticked and the report made again.
    <Fact>
    Public Sub TDSReportFor3CD_LeavesOutTheQuarterUntickedInItsStatusGrid()
        EnterRow("AAAPE1234E", "30/04/2026")
        Deductor.CloseChildren()
        Dim sections = Ui.Run(Function()
                                  Dim list = DefaultForm("frmAssesseeIndex")
                                  Click(Ctl(Of ListView)(list, "lstList"))
                                  Ctl(Of ComboBox)(list, "cboFY").Text = "2026-2027"
                                  Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "TDSReportFor3CDToolStripMenuItem7").PerformClick()
                                  Dim f = DefaultForm("frmTDSReportFor3CDMySQL")
                                  Dim status = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprStatus_Sheet1")
                                  Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTDSReport_Sheet1")
                                  Dim generate = Function()
                                                     Ctl(Of ComboBox)(f, "cboReportType").SelectedIndex = 0
                                                     Ctl(Of ComboBox)(f, "cboGenerateFrom").SelectedIndex = 0
                                                     Ctl(Of Button)(f, "btnGenerateTDSSummaryReport").PerformClick()
                                                     Return String.Join(",", Enumerable.Range(0, sheet.RowCount).Select(Function(r) sheet.Cells(r, 1).Text))
                                                 End Function
                                  Dim ticked = generate()
                                  status.Cells(0, 2).Value = False
                                  status.Cells(1, 2).Value = False
                                  Return {ticked, generate()}
                              End Function)
        Assert.True(sections(0).Split(","c).Contains("192"), String.Join(" | ", Ui.Messages) & " | " & sections(0))
        Assert.DoesNotContain("192", sections(1).Split(","c))
        Deductor.CloseChildren()
    End Sub
End Class
