' ITR-1: the return from its menu item (AY 2016-17) for an individual assessee: filled and
' previewed as a PDF written on the blank form, every page it writes merged, the employer category
' chosen ticked; from the AY 2015-16 item, the refund tick is printed for the one bank account whose
' Refund box is ticked.
Public Class ITR1Tests
    <Fact>
    Public Sub Return_IsPreviewedAsPdf()
        TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem9_Click", "frmITR1")
        Dim pdf = Path.Combine(Application.StartupPath, "Temp", SystemInformation.ComputerName, "ITR1_2016-F.pdf")
        File.Delete(pdf)
        Ui.Run(Sub()
                   SetText(f, "txtFirstName", "Ramesh")
                   SetText(f, "txtLastName", "Filer")
                   SetText(f, "txtPAN", "ABCPF1234K")
                   SetText(f, "cboEmployerCategory", "PSU")
                   Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTCS_Sheet1").Cells(0, 1).Text = "PNET22222C"
                   Click(f, "btnPreview_Click")
               End Sub)
        Assert.True(File.Exists(pdf), "no PDF; messages: " & String.Join(" | ", Ui.Messages))
        Using doc = UglyToad.PdfPig.PdfDocument.Open(pdf)
            Assert.Contains("RAMESH", doc.GetPage(1).Text)
            Assert.Contains(doc.GetPage(1).GetImages(), Function(i) Math.Round(i.Bounds.Left) = 488 AndAlso Math.Round(i.Bounds.Bottom) = 580)
            Assert.Equal(4, doc.NumberOfPages)
            Assert.Contains("PNET22222C", doc.GetPage(3).Text)
        End Using
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmITR1")
        f = OpenByMenu("ITR1ToolStripMenuItem_Click", "frmITR1")
        pdf = pdf.Replace("2016", "2015")
        File.Delete(pdf)
        Ui.Run(Sub()
                   Dim ba = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprBA_Sheet1")
                   ba.Cells(0, 1).Text = "SBIN0001234" : ba.Cells(0, 6).Text = "SB" : ba.Cells(0, 7).Value = True : ba.Cells(1, 1).Text = "HDFC0001234" : ba.Cells(1, 6).Text = "SB"
                   Click(f, "btnPreview_Click")
               End Sub)
        Using doc = UglyToad.PdfPig.PdfDocument.Open(pdf)
            Assert.Single(doc.GetPage(2).GetImages())
        End Using
        CloseForm("frmITR1")
    End Sub
End Class

' ITR-1: a state typed, an employer category chosen, a bank account (IFSC code, bank and
' account number with its leading zeros in their columns), the salary TDS schedule (each employer's
' TAN in its column), two taxes-paid rows (BSR code and challan number with their leading zeros) and
' two TCS rows are kept by Save and come back when the return is opened again; accounts of the
' original return leave the grid when Revised is chosen.
Public Class ITR1ScheduleTests
    <Fact>
    Public Sub Schedules_AreKept()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem9_Click", "frmITR1")
        Ui.Run(Sub()
                   Dim s = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTDS1_Sheet1")
                   s.Cells(0, 1).Text = "PNEA11111B" : s.Cells(0, 2).Text = "First Employer" : s.Cells(0, 3).Value = 300000 : s.Cells(0, 4).Value = 4500
                   s.Cells(1, 1).Text = "PNEA22222C" : s.Cells(1, 2).Text = "Second Employer" : s.Cells(1, 3).Value = 200000 : s.Cells(1, 4).Value = 4800
                   Dim it = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprIT_Sheet1")
                   Dim tcs = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTCS_Sheet1")
                   For r = 0 To 1
                       it.Cells(r, 1).Text = "Adv. Tax" : it.Cells(r, 2).Text = "000234" & r : it.Cells(r, 3).Text = "15/06/2016" : it.Cells(r, 4).Text = "0012" & r : it.Cells(r, 5).Value = 1000 + r
                       tcs.Cells(r, 1).Text = "PNET1111" & r & "B" : tcs.Cells(r, 2).Text = "Collector " & r : tcs.Cells(r, 3).Value = 700 : tcs.Cells(r, 4).Value = 600 + r : tcs.Cells(r, 5).Value = 100
                   Next
                   Dim ba = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprBA_Sheet1")
                   ba.Cells(0, 1).Text = "SBIN0001234" : ba.Cells(0, 2).Text = "State Bank" : ba.Cells(0, 4).Text = "001101556677"
                   SetText(f, "cboState", "KARNATAKA")
                   SetText(f, "cboEmployerCategory", "PSU")
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal("SBIN0001234|State Bank|001101556677", CStr(Sql("Select Concat(IFSCCode,'|',BankName,'|',AccountNo) from TDS_ITRScheduleBA where AssesseeNo=" & no)))
        Assert.Equal(2L, CLng(Sql("Select count(*) from TDS_ITRScheduleTDS1 where AssesseeNo=" & no & " and TAN in ('PNEA11111B','PNEA22222C')")))
        CloseForm("frmITR1")
        f = OpenByMenu("ToolStripMenuItem9_Click", "frmITR1")
        Ui.Run(Sub()
                   Dim s = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTDS1_Sheet1")
                   Assert.Equal({"PNEA11111B", "First Employer", "PNEA22222C", "Second Employer"}, {s.Cells(0, 1).Text, s.Cells(0, 2).Text, s.Cells(1, 1).Text, s.Cells(1, 2).Text})
                   Assert.Equal("9300", Field(Of Control)(f, "txtTotalTDS1").Text)
                   Dim it = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprIT_Sheet1")
                   Dim tcs = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTCS_Sheet1")
                   Assert.Equal({"0002340", "00121", "PNET11110B", "Collector 1"}, {it.Cells(0, 2).Text, it.Cells(1, 4).Text, tcs.Cells(0, 1).Text, tcs.Cells(1, 2).Text})
                   Assert.Equal({"2001", "1201"}, {Field(Of Control)(f, "txtAdvTotal").Text, Field(Of Control)(f, "txtTotalTCS").Text})
                   Assert.Equal({"KARNATAKA", "PSU"}, {Field(Of Control)(f, "cboState").Text, Field(Of Control)(f, "cboEmployerCategory").Text})
               End Sub)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmITR1")
    End Sub

    ' Two bank accounts saved with the original return do not stay in the grid when Revised is
    ' chosen, which has none; an account typed there is saved under Revised.
    <Fact>
    Public Sub BankAccounts_OfOriginal_AreNotShownForRevised()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem9_Click", "frmITR1")
        Ui.Run(Sub()
                   Dim ba = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprBA_Sheet1")
                   ba.Cells(0, 1).Text = "SBIN0001234" : ba.Cells(0, 2).Text = "State Bank" : ba.Cells(0, 4).Text = "001101556677"
                   ba.Cells(1, 1).Text = "HDFC0001234"
                   Press(f, "btnSave")
                   SetText(f, "cboReturnType", "Revised")
                   Assert.Equal({"", ""}, {ba.Cells(0, 1).Text, ba.Cells(1, 1).Text})
                   ba.Cells(0, 1).Text = "UTIB0001234"
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal("UTIB0001234", CStr(Sql("Select group_concat(IFSCCode) from TDS_ITRScheduleBA where ReturnType='Revised' and AssesseeNo=" & no)))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmITR1")
    End Sub

    ' Interest under 234B and under 234C saved with the return comes back, each in its own box.
    <Fact>
    Public Sub Interest234BAnd234C_AreReadBack()
        TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem9_Click", "frmITR1")
        Ui.Run(Sub()
                   SetText(f, "txt234B", "150")
                   SetText(f, "txt234C", "275")
                   Press(f, "btnSave")
               End Sub)
        CloseForm("frmITR1")
        f = OpenByMenu("ToolStripMenuItem9_Click", "frmITR1")
        Assert.Equal({"150", "275"}, Ui.Run(Function() {Field(Of Control)(f, "txt234B").Text, Field(Of Control)(f, "txt234C").Text}))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmITR1")
    End Sub
End Class
