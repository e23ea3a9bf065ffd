' Challans from the main window's menu: a new challan saved for the selected assessee,
' printed through the report stand-in, and deleted again (282, 285, 286 and 287 share this path);
' the challan-cum-statements 26QC and 26QD (no list, one statement a month) are saved and printed.
Public Class ChallanTests
    <Theory>
    <InlineData("Challan282ToolStripMenuItem_Click", "frmChallan282", "282")>
    <InlineData("Challan285EqualizationLevyToolStrip_Click", "frmChallan285", "285")>
    <InlineData("Challan286ToolStripMenuItem7_Click", "frmChallan286", "286")>
    <InlineData("Challan287ToolStrip_Click", "frmChallan287", "287")>
    Public Sub Challan_IsSavedPrintedAndDeleted(menu As String, form As String, challanNo As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Dim total = (DateTime.Now.Ticks Mod 90000 + 10000).ToString()
        Ui.Run(Sub()
                   Click(f, "btnNew_Click")
                   SetText(f, "txtTotal", total)
                   Click(f, "btnSave_Click")
               End Sub)
        Dim id = CStr(Sql("Select ChallanID from TDS_Challan where AssesseeNo=" & no & " and ChallanNo='" & challanNo & "' and Total=" & total))
        Assert.False(String.IsNullOrEmpty(id), "not saved; messages: " & String.Join(" | ", Ui.Messages))
        Ui.Run(Sub() Click(f, "btnPrint_Click"))
        Assert.NotNull(OpenForm("frmPrint"))
        CloseForm("frmPrint")
        ' Choosing the challan in the list puts its ID in lblChallanID; Delete removes that one.
        Ui.Run(Sub()
                   SetText(f, "lblChallanID", id)
                   Click(f, "btnDelete_Click")
               End Sub)
        Assert.Null(Sql("Select ChallanID from TDS_Challan where ChallanID=" & id))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm(form)
    End Sub

    ' A new challan not yet saved has no ID: Delete removes nothing.
    <Theory>
    <InlineData("Challan282ToolStripMenuItem_Click", "frmChallan282")>
    <InlineData("Challan285EqualizationLevyToolStrip_Click", "frmChallan285")>
    <InlineData("Challan286ToolStripMenuItem7_Click", "frmChallan286")>
    <InlineData("Challan287ToolStrip_Click", "frmChallan287")>
    Public Sub UnsavedChallan_IsNotDeleted(menu As String, form As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Dim before = CLng(Sql("Select count(*) from TDS_Challan where AssesseeNo=" & no))
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   Press(f, "btnDelete")
               End Sub)
        Assert.DoesNotContain("Challan Deleted", Ui.Messages)
        Assert.Equal(before, CLng(Sql("Select count(*) from TDS_Challan where AssesseeNo=" & no)))
        CloseForm(form)
    End Sub

    ' The printed 282 challan carries its total in words (the payer's counterfoil).
    <Fact>
    Public Sub Challan282_PrintsTheTotalInWords()
        TheAssessee()
        Dim f = OpenByMenu("Challan282ToolStripMenuItem_Click", "frmChallan282")
        Ui.Run(Sub()
                   Click(f, "btnNew_Click")
                   SetText(f, "txtInterest", "12500")
                   Click(f, "btnPrint_Click")
               End Sub)
        Assert.Contains("Twelve Thousand Five Hundred", Ui.Run(Function() ReportText("txtPayerInWords")))
        CloseForm("frmPrint")
        CloseForm("frmChallan282")
    End Sub

    <Theory>
    <InlineData("ChallancumReturn26QCToolStripMenuItem_Click", "frmForm26QC", "TDS_Form26QC", "txtLandlordPAN", "LandlordPAN")>
    <InlineData("challan26QD_Click", "frmForm26QD", "TDS_Form26QD", "txtPayeePAN", "PayeePAN")>
    Public Sub ChallanCumStatement_IsSavedForTheMonthAndPrinted(menu As String, form As String, table As String, panBox As String, column As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Dim payee = "ABCPE" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "Q"
        Ui.Run(Sub()
                   SetText(f, panBox, payee)
                   Press(f, "btnSave")
               End Sub)
        Assert.NotNull(Sql("Select AssesseeNo from " & table & " where AssesseeNo=" & no & " and " & column & "='" & payee & "'"))
        Ui.Run(Sub() Press(f, "btnPrint"))
        Assert.NotNull(OpenForm("frmPrint"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmPrint")
        CloseForm(form)
    End Sub

    ' The first state of the statement's state lists is saved under its own name.
    <Theory>
    <InlineData("ChallancumReturn26QCToolStripMenuItem_Click", "frmForm26QC", "TDS_Form26QC", "txtLandlordPAN", "LandlordPAN", "cboTenantState", "TenantState")>
    <InlineData("challan26QD_Click", "frmForm26QD", "TDS_Form26QD", "txtPayeePAN", "PayeePAN", "cboPayeeState", "PayeeState")>
    Public Sub ChallanCumStatement_SavesTheFirstStateByItsName(menu As String, form As String, table As String, panBox As String, column As String, stateBox As String, stateColumn As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Dim payee = "ABCPS" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "Q"
        Ui.Run(Sub()
                   SetText(f, panBox, payee)
                   Field(Of ComboBox)(f, stateBox).SelectedIndex = 0
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal("ANDAMAN AND NICOBAR ISLANDS", CStr(Sql("Select " & stateColumn & " from " & table & " where AssesseeNo=" & no & " and " & column & "='" & payee & "'")))
        CloseForm(form)
    End Sub
End Class

' The e-payment buttons of 26QC and 26QD run their handlers: in the expired demo the
' licence check stops them before the browser automation.
Public Class EPaymentTests
    <Theory>
    <InlineData("ChallancumReturn26QCToolStripMenuItem_Click", "frmForm26QC", "btnEPayment")>
    <InlineData("challan26QD_Click", "frmForm26QD", "btnEPayment")>
    <InlineData("challan26QD_Click", "frmForm26QD", "btnEPaymentSubSequent")>
    Public Sub EPayment_IsHeldBackInTheExpiredDemo(menu As String, form As String, button As String)
        TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Ui.Run(Sub() Press(f, button))
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Demo Version Expired"))
        CloseForm(form)
    End Sub
End Class
