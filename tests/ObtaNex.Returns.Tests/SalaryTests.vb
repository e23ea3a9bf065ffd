' 24Q salary TDS (frmSalaryTDSComputation, from the client list's Q4 label): an employee's salary
' row is saved to the year's table and listed again on reload; its annual salary computation (F12)
' carries a salary through the standard deduction to the taxable income and the tax, and is saved
' (F5) to the year's annual table and listed again (F6).
Public Class SalaryTests
    <Fact>
    Public Sub Form24Q_SalaryRowSavedAndAnnualComputationWorkedOut()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl24Q4_Click"))
        Dim q4 = OpenForm("frmSalaryTDSComputation")
        Dim fy = Ui.Run(Function() Field(Of Control)(q4, "lblFY").Text)
        Dim day = "15/01/" & fy.Substring(5, 4)
        Dim listed = Ui.Run(Function()
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprEntry_Sheet1")
                                sheet.Cells(2, 1).Value = "EMPLOYEE ONE"
                                sheet.Cells(2, 5).Value = "AAAPE1234E"
                                sheet.Cells(0, 1).Value = day
                                sheet.Cells(1, 1).Value = day
                                sheet.Cells(4, 1).Value = "192A"
                                sheet.Cells(5, 1).Value = 50000
                                sheet.Cells(2, 3).Value = 2500
                                Click(q4, "btnF5_Click")
                                Click(q4, "btnF6_Click")
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprTransDetails_Sheet1")
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) Enumerable.Range(0, list.ColumnCount).Any(Function(c) list.Cells(r, c).Text = "EMPLOYEE ONE"))
                            End Function)
        Assert.Equal("50000", CStr(Sql("Select AmountPaid From `TDS_SalaryTDSTransaction_" & fy & "` Where AssesseeNo=" & no & " And Quarter='Q4'")))
        Assert.True(listed, String.Join(" | ", Ui.Messages))
        Assert.Empty(Ui.Messages)

        Ui.Run(Sub() Click(q4, "btnF12_Click"))
        Dim f = OpenForm("frmAnnualSalaryComputationFY1819")
        Dim grid = Ui.Run(Function()
                              Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                              sheet.Cells(0, 1).Value = "EMPLOYEE ONE"
                              sheet.Cells(1, 1).Value = "Others"
                              sheet.Cells(2, 1).Value = "AAAPE1234E"
                              sheet.Cells(4, 1).Value = "01/04/" & fy.Substring(0, 4)
                              sheet.Cells(5, 1).Value = "31/03/" & fy.Substring(5, 4)
                              sheet.Cells(6, 1).Value = 600000
                              Return {CStr(sheet.Cells(10, 1).Value), CStr(sheet.Cells(1, 3).Value), CStr(sheet.Cells(8, 3).Value), CStr(sheet.Cells(9, 3).Value)}
                          End Function)
        ' The standard deduction is capped at 50000 from 2019-2020 on.
        Assert.Equal({"600000", "50000", "550000"}, grid.Take(3))
        Assert.True(Val(grid(3)) > 0, "no tax worked out")

        ' F5 saves the computation to the year's annual table, F6 lists it again.
        Dim reloaded = Ui.Run(Function()
                                  Click(f, "btnF5_Click")
                                  Click(f, "btnF6_Click")
                                  Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                                  Return Enumerable.Range(0, list.RowCount).Any(Function(r) list.Cells(r, 2).Text = "EMPLOYEE ONE")
                              End Function)
        Assert.Empty(Ui.Messages)
        Assert.Equal("550000", CStr(Sql("Select TotalTaxableIncome From `TDS_AnnualSalaryTDSTransaction_" & fy.Replace("-", "_") & "` Where AssesseeNo=" & no)))
        Assert.True(reloaded)
    End Sub

    ' The deductor panel's OK stores what was typed in the year's deductor row of the quarter.
    <Fact>
    Public Sub Form24Q_DeductorDetailsSavedWithOk()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl24Q4_Click"))
        Dim q4 = OpenForm("frmSalaryTDSComputation")
        Ui.Run(Sub()
                   Field(Of Control)(q4, "txtPRName").Text = "R SIGNER"
                   Click(q4, "btnOkDeductor_Click")
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Equal("R SIGNER", CStr(Sql("Select PRName From TDS_Computation_DeductorInfo Where AssesseeNo=" & no & " And Form='24Q' And Quarter='Q4'")))
    End Sub

    ' A branch typed into the branch box with an apostrophe: the 24Q row saved under it is listed
    ' again (F6) in its quarter.
    <Fact>
    Public Sub Form24Q_RowOfABranchNamedWithAnApostropheIsListed()
        NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl24Q4_Click"))
        Dim q4 = OpenForm("frmSalaryTDSComputation")
        Dim fy = Ui.Run(Function() Field(Of Control)(q4, "lblFY").Text)
        Dim listed = Ui.Run(Function()
                                Field(Of ComboBox)(q4, "cboBranch").Text = "ST. JOHN'S ROAD"
                                EnterSalaryRow(Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprEntry_Sheet1"), fy)
                                Click(q4, "btnF5_Click")
                                Click(q4, "btnF6_Click")
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprTransDetails_Sheet1")
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) list.Cells(r, 2).Text = "EMPLOYEE ONE")
                            End Function)
        Assert.True(listed, "not listed; messages: " & String.Join(" | ", Ui.Messages))
        Assert.Empty(Ui.Messages)
        Ui.Run(Sub() q4.Close())
    End Sub

    ' A saved 24Q row with an empty (NULL) certificate number, as an imported row may have, is
    ' clicked in the list; the list (F6) is read again afterwards.
    <Fact>
    Public Sub Form24Q_ListReadAgainAfterARowWithANullColumnIsClicked()
        Dim no = NewAssessee()
        Ui.Run(Sub() Click(List(), "lbl24Q4_Click"))
        Dim q4 = OpenForm("frmSalaryTDSComputation")
        Dim fy = Ui.Run(Function() Field(Of Control)(q4, "lblFY").Text)
        Ui.Run(Sub()
                   EnterSalaryRow(Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprEntry_Sheet1"), fy)
                   Click(q4, "btnF5_Click")
               End Sub)
        Sql("Update `TDS_SalaryTDSTransaction_" & fy & "` Set CertNo=NULL Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Dim listed = Ui.Run(Function()
                                Click(q4, "btnF6_Click")
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprTransDetails_Sheet1")
                                list.SetActiveCell(0, 2)
                                Invoke(q4, "sprTransDetails_SelectionChanged", q4, Nothing)
                                Click(q4, "btnF6_Click")
                                Return Enumerable.Range(0, list.RowCount).Any(Function(r) list.Cells(r, 2).Text = "EMPLOYEE ONE")
                            End Function)
        Assert.True(listed, "not listed; messages: " & String.Join(" | ", Ui.Messages))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.Contains("DataReader"))
        Ui.Run(Sub() q4.Close())
    End Sub

    ' An Original 24Q return with a challan prepared for its row (the grid's right-click menu, on
    ' the date offered) and a second challan typed in, not yet tagged: with all quarters chosen,
    ' both challans are listed.
    <Fact>
    Public Sub Form24Q_AllQuartersListsAnUntaggedChallanBesideATaggedOne()
        NewAssessee()
        Ui.Run(Sub() Click(List(), "lbl24Q4_Click"))
        Dim q4 = OpenForm("frmSalaryTDSComputation")
        Dim fy = Ui.Run(Function() Field(Of Control)(q4, "lblFY").Text)
        LeavingInputBoxes(Sub()
                              EnterSalaryRow(Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprEntry_Sheet1"), fy)
                              Click(q4, "btnF5_Click")
                              Click(q4, "btnF6_Click")
                              Click(q4, "PrepareChallanForAllRecordToolStripMenuItem_Click")
                          End Sub)
        Ui.Messages.Clear()
        Dim challans = Ui.Run(Function()
                                  Dim ch = Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprChallan_Sheet1")
                                  ch.Cells(0, 12).Value = "0510001"
                                  ch.Cells(0, 13).Value = "00017"
                                  ch.Cells(0, 14).Value = "07/02/" & fy.Substring(5, 4)
                                  ch.Cells(1, 4).Value = 1000
                                  ch.Cells(1, 10).Value = 1000
                                  ch.Cells(1, 12).Value = "0510002"
                                  ch.Cells(1, 13).Value = "00018"
                                  ch.Cells(1, 14).Value = "10/02/" & fy.Substring(5, 4)
                                  Click(q4, "btnF4_Click")
                                  Field(Of ComboBox)(q4, "cboQuarter").SelectedIndex = 0
                                  Return Enumerable.Range(0, ch.RowCount).Select(Function(r) ch.Cells(r, 13).Text).Where(Function(t) t <> "").OrderBy(Function(t) t).ToArray()
                              End Function)
        Assert.Equal({"00017", "00018"}, challans)
    End Sub

    ' A Q4 salary row typed into the entry grid (EMPLOYEE ONE unless named) and saved with F5.
    Private Shared Sub EnterSalaryRow(sheet As FarPoint.Win.Spread.SheetView, fy As String, Optional name As String = "EMPLOYEE ONE", Optional pan As String = "AAAPE1234E")
        sheet.Cells(2, 1).Value = name
        sheet.Cells(2, 5).Value = pan
        sheet.Cells(0, 1).Value = "15/01/" & fy.Substring(5, 4)
        sheet.Cells(1, 1).Value = "15/01/" & fy.Substring(5, 4)
        sheet.Cells(4, 1).Value = "192A"
        sheet.Cells(5, 1).Value = 50000
        sheet.Cells(2, 3).Value = 2500
    End Sub

    ' Q4 with EMPLOYEE ONE on the challan prepared for all records; EMPLOYEE TWO is added, both rows
    ' are picked in the list and a challan is prepared for the selection: EMPLOYEE ONE keeps its
    ' challan and EMPLOYEE TWO goes on the new one.
    <Fact>
    Public Sub Form24Q_ChallanForSelectedRecordsLeavesARowAlreadyChargedOnItsChallan()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Dim q4 = SaveQuarter("lbl24Q4_Click", "frmSalaryTDSComputation", 2500, Sub(sheet, fy) EnterSalaryRow(sheet, fy))
        Dim year = Ui.Run(Function() Field(Of Control)(q4, "lblFY").Text)
        Dim challanOf = Function(name As String) CStr(Sql("Select TagedChallanID From `TDS_SalaryTDSTransaction_" & year & "` Where AssesseeNo=" & no & " And EmployeeName='" & name & "'"))
        Dim first = challanOf("EMPLOYEE ONE")
        LeavingInputBoxes(Sub()
                              EnterSalaryRow(Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprEntry_Sheet1"), year, "EMPLOYEE TWO", "AAAPE5678F")
                              Click(q4, "btnF5_Click")
                              Click(q4, "btnF6_Click")
                              Dim list = Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprTransDetails_Sheet1")
                              For r = 0 To list.NonEmptyRowCount - 1
                                  list.GetType().GetMethod("AddSelection", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, New Object() {r, -1, 1, -1})
                              Next
                              Click(q4, "PrepareChallanForSelectedRecordToolStripMenuItem_Click")
                          End Sub)
        Assert.NotEqual("0", first)
        Assert.Equal(first, challanOf("EMPLOYEE ONE"))
        Assert.NotEqual(first, challanOf("EMPLOYEE TWO"))
        Assert.NotEqual("0", challanOf("EMPLOYEE TWO"))
        Ui.Run(Sub() q4.Close())
    End Sub

    ' A saved Q4 row, and Prepare Challan For All Record with Cancel pressed in the date box: no
    ' challan is saved and the row is left untagged.
    <Fact>
    Public Sub Form24Q_ChallanDateCancelled_PreparesNoChallan()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl24Q4_Click"))
        Dim q4 = OpenForm("frmSalaryTDSComputation")
        Dim year = Ui.Run(Function() Field(Of Control)(q4, "lblFY").Text)
        Ui.Run(Sub()
                   EnterSalaryRow(Field(Of FarPoint.Win.Spread.SheetView)(q4, "sprEntry_Sheet1"), year)
                   Click(q4, "btnF5_Click")
                   Click(q4, "btnF6_Click")
               End Sub)
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form)
                               Dim cancel = d.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = DialogResult.Cancel)
                               If cancel Is Nothing OrElse Not d.Controls.OfType(Of TextBox)().Any() Then Return before IsNot Nothing AndAlso before(d)
                               cancel.PerformClick()
                               Return True
                           End Function
        Try
            Ui.Run(Sub() Click(q4, "PrepareChallanForAllRecordToolStripMenuItem_Click"))
        Finally
            Ui.DialogHandler = before
        End Try
        Assert.Equal(0L, CLng(Sql("Select Count(*) From TDS_ComputationChallan Where AssesseeNo=" & no)))
        Assert.Equal("0", CStr(Sql("Select IFNULL(TagedChallanID, 0) From `TDS_SalaryTDSTransaction_" & year & "` Where AssesseeNo=" & no)))
        Ui.Run(Sub() q4.Close())
    End Sub
End Class
