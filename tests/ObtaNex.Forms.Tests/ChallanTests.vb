' Job 5: challans from the main window's menu: a new challan saved for the selected assessee,
' previewed through the report stand-in, and deleted again.
Public Class ChallanTests
    <Theory>
    <InlineData("Challan285EqualizationLevyToolStrip_Click", "frmChallan285", "285")>
    <InlineData("Challan287ToolStrip_Click", "frmChallan287", "287")>
    Public Sub Challan_IsSavedPreviewedAndDeleted(menu As String, form As String, challanNo As String)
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
        Ui.Run(Sub() Click(f, "btnPreview_Click"))
        Assert.NotNull(OpenForm("frmPreview"))
        CloseForm("frmPreview")
        ' Choosing the challan in the list puts its ID in lblChallanID; Delete removes that one.
        Ui.Run(Sub()
                   SetText(f, "lblChallanID", id)
                   Click(f, "btnDelete_Click")
               End Sub)
        Assert.Null(Sql("Select ChallanID from TDS_Challan where ChallanID=" & id))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm(form)
    End Sub
End Class
