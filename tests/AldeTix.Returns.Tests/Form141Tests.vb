' Form 141 (26QB challan-cum-statement), opened from the main window's Challan menu.
Public Class Form141Tests
    ''' <summary>
    ''' Open clicks the main window's 26QB menu item and returns the default frmForm141 instance. It
    ''' touches controls, so callers run it inside Ui.Run.
    ''' </summary>
    Private Shared Function Open() As Form
        Dim main = DefaultForm("MDIParent1")
        Field(Of ToolStripMenuItem)(main, "ChallancumReturn26QBToolStripMenuItem").PerformClick()
        Return DefaultForm("frmForm141")
    End Function

    <Fact>
    Public Sub LateFee_IsTwoHundredADayCappedAtTheTax()
        Deductor.Selected()
        Ui.Messages.Clear()
        Dim result = Ui.Run(Function()
                                Dim f = Open()
                                ' Due date and filing date lie ten days apart.
                                Ctl(Of MaskedTextBox)(f, "msk26QBduedate").Text = "30/06/2026"
                                Ctl(Of MaskedTextBox)(f, "mskActualdate").Text = "10/07/2026"
                                ' Ten days at 200 a day gives a late fee of 2000. The fee charged,
                                ' txtFee, is then capped at the 1500 of tax.
                                Ctl(Of TextBox)(f, "txtTDS").Text = "1500"
                                Click(Ctl(Of Button)(f, "btnCalculatelatefees"))
                                Return {Ctl(Of TextBox)(f, "txtDelayDays").Text, Ctl(Of TextBox)(f, "txtlatefees").Text, Ctl(Of TextBox)(f, "txtFee").Text}
                            End Function)
        ' The values are in this order: delay days, late fee, then the fee capped at the tax.
        Assert.Equal({"10", "2000", "1500"}, result)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub MissingDates_GetTheFormsMessages()
        Deductor.Selected()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim f = Open()
                   ' Emptying the due date makes the late-fee button refuse. Emptying the deposit
                   ' date then makes the interest button refuse, and the two messages must arrive
                   ' in that order.
                   Ctl(Of MaskedTextBox)(f, "msk26QBduedate").Text = ""
                   Click(Ctl(Of Button)(f, "btnCalculatelatefees"))
                   Ctl(Of MaskedTextBox)(f, "txtDepositDate").Text = ""
                   Click(Ctl(Of Button)(f, "btnCalculateInterest"))
               End Sub)
        ' An emptied date box reads "  /  /", which the form takes for an invalid date.
        Assert.Equal({"Please enter the due date/actual date of filing", "Invalid Date of Deposit"}, Ui.Messages)
    End Sub
    <Fact>
    Public Sub DemandPayment_IsHeldBackInTheDemo()
        Deductor.Selected()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(Ctl(Of Button)(Open(), "btnDemandPayment")))
        Assert.Single(Ui.Messages)
        ' StartsWith is used because the message goes on past this sentence.
        Assert.StartsWith("Demo Version Expired.Challan will be completly filled with master data for e-Payment.", Ui.Messages(0))
    End Sub
    <Fact>
    Public Sub Save_StoresAStatementForEachMonth()
        Dim no = Deductor.Selected()
        Try
            ' Any error from this delete is swallowed, so the count below sees only this test's
            ' two saves.
            Sql("Delete From `Form 26QB` Where AssesseeNo=" & no)
        Catch
        End Try
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim f = Open()
                   ' The same PANs and tax are saved under month index 0 and then index 1. The
                   ' second save reuses the fields left filled by the first.
                   Ctl(Of ComboBox)(f, "cboMonth").SelectedIndex = 0
                   Ctl(Of MaskedTextBox)(f, "txtTransfereePAN").Text = "AAAPB1111B"
                   Ctl(Of MaskedTextBox)(f, "txtTransferorPAN").Text = "AAAPS2222S"
                   Ctl(Of TextBox)(f, "txtTDS").Text = "50000"
                   Click(Ctl(Of Button)(f, "btnSave"))
                   Ctl(Of ComboBox)(f, "cboMonth").SelectedIndex = 1
                   Click(Ctl(Of Button)(f, "btnSave"))
               End Sub)
        Assert.Equal({"Data Saved Successfully", "Data Saved Successfully"}, Ui.Messages)
        ' A count of two shows that the second month added its own row rather than overwriting the
        ' first.
        Assert.Equal(2L, CLng(Sql("Select Count(*) From `Form 26QB` Where AssesseeNo=" & no & " And TransfereePAN='AAAPB1111B' And TransferorPAN='AAAPS2222S'")))
    End Sub

    <Fact>
    Public Sub Print_FillsTheChallanReportInLandscape()
        Deductor.Selected()
        Ui.Messages.Clear()
        Dim printed = Ui.Run(Function()
                                 Dim f = Open()
                                 Ctl(Of MaskedTextBox)(f, "txtTransfereePAN").Text = "AAAPB1111B"
                                 Click(Ctl(Of Button)(f, "btnPrint"))
                                 ' ReportToView holds the report the print filled. Its txtPAN
                                 ' object, its paper orientation and the visible frmPrint viewer
                                 ' are what the print is judged by.
                                 Dim doc = AldeTix.Report.ReportToView
                                 Return {CType(doc.ReportDefinition.ReportObjects("txtPAN"), CrystalDecisions.CrystalReports.Engine.TextObject).Text,
                                         doc.PrintOptions.PaperOrientation.ToString(), CStr(DefaultForm("frmPrint").Visible)}
                             End Function)
        Assert.Equal({"AAAPB1111B", "Landscape", "True"}, printed)
        Assert.Empty(Ui.Messages)
    End Sub
End Class
