' Job 5: challans from the main window's menu: a new challan saved for the selected assessee,
' printed through the report stand-in, and deleted again (282, 285 and 287 share this path);
' Form 26QD (no list, one statement a month) is saved and printed.
Public Class ChallanTests
    <Theory>
    <InlineData("Challan282ToolStripMenuItem_Click", "frmChallan282", "282")>
    <InlineData("Challan285EqualizationLevyToolStrip_Click", "frmChallan285", "285")>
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

    <Fact>
    Public Sub Form26QD_IsSavedForTheMonthAndPrinted()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("challan26QD_Click", "frmForm26QD")
        Dim payee = "ABCPE" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "Q"
        Ui.Run(Sub()
                   SetText(f, "txtPayeePAN", payee)
                   Click(f, "btnSave_Click")
               End Sub)
        Assert.Equal(no, CStr(Sql("Select AssesseeNo from TDS_Form26QD where PayeePAN='" & payee & "'")))
        Ui.Run(Sub() Click(f, "btnPrint_Click"))
        Assert.NotNull(OpenForm("frmPrint"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmPrint")
        CloseForm("frmForm26QD")
    End Sub
End Class
