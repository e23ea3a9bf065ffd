' Rules and refusals the return jobs rest on, each with the form's own message.
Public Class RuleTests
    <Fact>
    Public Sub Form26Q_DeductionDateOutsideTheQuarter_IsNotSaved()
        ' The date 01/07 of the start year is the first day after the first quarter, so F5 must
        ' refuse the row with the form's quarter message.
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl26Q1_Click"))
        Dim f = OpenForm("frmNonSalaryTDS")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Ui.Run(Sub()
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   sheet.Cells(2, 1).Value = "LATE SUPPLIER"
                   sheet.Cells(3, 1).Value = "Payment of contractors and sub contractors u/s -194C"
                   sheet.Cells(4, 1).Value = 50000
                   sheet.Cells(1, 1).Value = "01/07/" & fy.Substring(0, 4)
                   Click(f, "btnF5_Click")
               End Sub)
        Assert.Equal({"Date of Deduction must be within the Quarter "}, Ui.Messages)
        ' The year table's name ends with the lblFY text, such as 2018-2019, and the backticks
        ' quote it because of the hyphen; no row may be saved for this assessee.
        Assert.Equal(0L, CLng(Sql("Select Count(*) From `TDS_NonSalaryTDSTransaction_" & fy & "` Where AssesseeNo=" & no)))
    End Sub

    <Fact>
    Public Sub AnnualSalaryComputation_OpensOnlyFromTheFourthQuarter()
        NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl24Q1_Click"))
        Dim q1 = OpenForm("frmSalaryTDSComputation")
        ' From the first quarter, F12 only shows the refusal; the same button on the fourth
        ' quarter opens the annual computation.
        Ui.Run(Sub() Click(q1, "btnF12_Click"))
        Assert.Equal({"Annual Salary Details is only applicable in Quarter-4. Please select Quarter-4"}, Ui.Messages)
    End Sub

    <Fact>
    Public Sub AnnualSalaryComputation_StandardDeductionIs40000Before2019()
        NewAssessee()
        Ui.Run(Sub() Click(List(), "lbl24Q4_Click"))
        Dim q4 = OpenForm("frmSalaryTDSComputation")
        Ui.Run(Sub() Click(q4, "btnF12_Click"))
        Dim f = OpenForm("frmAnnualSalaryComputationFY1819")
        Dim cap = Ui.Run(Function()
                             Dim fy = Field(Of Control)(f, "lblFY")
                             Dim kept = fy.Text
                             ' The year label is set to 2018-2019 only while the salary cell is
                             ' written and the result cells are read, and then it is put back. The
                             ' calculation runs as the cell changes, before lblFY is restored.
                             fy.Text = "2018-2019"
                             Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                             sheet.Cells(6, 1).Value = 700000
                             ' Cell (1,3) holds the standard deduction and cell (8,3) the salary
                             ' after it, so 700000 − 40000 gives 660000.
                             Dim result = {CStr(sheet.Cells(1, 3).Value), CStr(sheet.Cells(8, 3).Value)}
                             fy.Text = kept
                             Return result
                         End Function)
        Assert.Equal({"40000", "660000"}, cap)
    End Sub

    <Fact>
    Public Sub Form27D_WithoutTheReceiptNumber_IsNotGenerated()
        Dim no = NewAssessee()
        Ui.Run(Sub() Click(List(), "lbl27EQ1_Click"))
        Dim tcs = OpenForm("frmNonSalaryTCS")
        Ui.Messages.Clear()
        ' F11 on the 27EQ form opens Form 27D. Generating with no receipt number given must show
        ' the mandatory-receipt message and write no TDS_Form27D row for the assessee.
        Ui.Run(Sub() Click(tcs, "btnF11_Click"))
        Dim f = OpenForm("frmForm27D")
        Ui.Run(Sub() Click(f, "btnGenerateCertificate_Click"))
        Assert.Equal({"Receipt Number of original return not given. Mandatory to Quote the Receipt number in TDS Certificate." & vbCrLf & "Please give the Receipt Number before generating the certificate "}, Ui.Messages)
        Assert.Equal(0L, CLng(Sql("Select Count(*) From TDS_Form27D Where AssesseeNo=" & no)))
    End Sub

    <Fact>
    Public Sub ChallanReport_QuarterNotSaved_SaysSoAndFindsNoData()
        NewAssessee()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ConsumedAndBalanceChallanReportToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmChallanReport")
        ' The messages are cleared after the report opens, so only those raised by viewing the
        ' data are compared.
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   ' No 27Q Q3 return for 2010-2011 is saved here, so the form reports the missing
                   ' table and then no data, in that order.
                   Field(Of ComboBox)(f, "cboTY").Text = "2010-2011"
                   Field(Of ComboBox)(f, "cboReturnType").Text = "Original"
                   Field(Of ComboBox)(f, "cboQuater").Text = "Q3"
                   Field(Of ComboBox)(f, "cboForm").Text = "27Q"
                   Click(f, "btnViewData_Click")
               End Sub)
        Assert.Equal({"Form 27Q Table not found for selected quater.", "Data not found"}, Ui.Messages)
    End Sub
End Class
