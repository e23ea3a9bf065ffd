' 26Q non-salary TDS computation (frmNonSalaryTDS, opened from the client list): a challan and a
' deductee row typed into the form are saved, come back when the quarter is reloaded, and the
' return file is held back in the unlicensed demo with the form's message.
Public Class NonSalaryTests
    <Fact>
    Public Sub Form26Q_ChallanAndDeducteeSavedReloadedReturnHeldBack()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl26Q1_Click"))
        Dim f = OpenForm("frmNonSalaryTDS")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Dim day = "15/05/" & fy.Substring(0, 4)
        Ui.Run(Sub()
                   Dim ch = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1")
                   ch.Cells(0, 3).Value = "194C"
                   ch.Cells(0, 4).Value = 1000
                   ch.Cells(0, 10).Value = 1000
                   ch.Cells(0, 12).Value = "0510001"
                   ch.Cells(0, 13).Value = "00017"
                   ch.Cells(0, 14).Value = "07/06/" & fy.Substring(0, 4)
                   ch.Cells(0, 15).Value = "200"
                   Click(f, "btnF4_Click")
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   sheet.Cells(2, 1).Value = "SUPPLIER ONE"
                   sheet.Cells(4, 5).Value = "AAAPS1234S"
                   sheet.Cells(0, 1).Value = day
                   sheet.Cells(1, 1).Value = day
                   sheet.Cells(3, 1).Value = "Payment of contractors and sub contractors u/s -194C"
                   sheet.Cells(4, 1).Value = 50000
                   sheet.Cells(3, 3).Value = 1000
                   Click(f, "btnF5_Click")
               End Sub)
        Assert.Equal("1000", CStr(Sql("Select TotalTaxDeposited From TDS_ComputationChallan Where FormType='26Q' And AssesseeNo=" & no)))
        Assert.Equal("50000", CStr(Sql("Select AmountPaid From `TDS_NonSalaryTDSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='SUPPLIER ONE'")))
        ' Reloaded: the quarter's transactions and challans come back into the form's lists.
        Dim listed = Ui.Run(Function()
                                Click(f, "btnF6_Click")
                                Dim list = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprTransDetails_Sheet1")
                                Dim ch = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1")
                                Return {Enumerable.Range(0, list.RowCount).Any(Function(r) Enumerable.Range(0, list.ColumnCount).Any(Function(c) list.Cells(r, c).Text = "SUPPLIER ONE")),
                                        ch.Cells(0, 13).Text = "00017"}
                            End Function)
        Assert.Equal({True, True}, listed)
        Assert.Empty(Ui.Messages)
        ' The return file (F9) is held back in the unlicensed demo, with the form's message.
        Ui.Run(Sub() Click(f, "btnF9_Click"))
        Assert.Equal({"Your License Version Expired. Contact Bluefield Tax Software Co."}, Ui.Messages)
    End Sub

    ' A first quarter saved as an Original return with its challan, then the Revised return
    ' chosen: the challan list shows only the Revised return's challans (none yet), with no row
    ' left over from the Original one.
    <Fact>
    Public Sub Form26Q_RevisedReturnListsNoOriginalChallan()
        NewAssessee()
        Save26QQuarter()
        Dim f = OpenForm("frmNonSalaryTDS")
        Ui.Messages.Clear()
        Dim shown = Ui.Run(Function()
                               Dim ch = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1")
                               Dim before = ch.Cells(0, 13).Text
                               Field(Of ComboBox)(f, "cboReturnType").SelectedIndex = 1
                               Return {before, ch.Cells(0, 13).Text, CStr(Field(Of ComboBox)(f, "cboChallanID").Items.Count)}
                           End Function)
        Assert.Equal({"00017", "", "2"}, shown)
        Assert.Empty(Ui.Messages)
    End Sub

    ' A deductee whose PAN was typed wrongly in the return takes the PAN and status kept for
    ' the same name in the deductee master (MySQL too).
    <Fact>
    Public Sub Form26Q_PANAndStatusUpdatedFromDeducteeMaster()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl26Q1_Click"))
        Dim f = OpenForm("frmNonSalaryTDS")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Ui.Run(Sub()
                   Click(f, "picMaster_Click")
                   Field(Of Control)(f, "txtName").Text = "SUPPLIER TWO"
                   Field(Of Control)(f, "txtDeducteePAN").Text = "AAAPT5678T"
                   Field(Of ComboBox)(f, "cboDeducteeStatus").SelectedIndex = 0
                   Click(f, "btnSaveDeductee_Click")
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   sheet.Cells(2, 1).Value = "SUPPLIER TWO"
                   sheet.Cells(4, 5).Value = "AAAPT1111T"
                   sheet.Cells(0, 1).Value = "15/05/" & fy.Substring(0, 4)
                   sheet.Cells(1, 1).Value = "15/05/" & fy.Substring(0, 4)
                   sheet.Cells(3, 1).Value = "Payment of contractors and sub contractors u/s -194C"
                   sheet.Cells(4, 1).Value = 50000
                   sheet.Cells(3, 3).Value = 1000
                   Click(f, "btnF5_Click")
                   Click(f, "btnF6_Click")
                   Click(f, "UpdatePANForToolStripMenuItem_Click")
               End Sub)
        Dim status = CStr(Sql("Select Status From TDS_DeducteeDetails Where AssesseeNo=" & no & " And DeducteeName='SUPPLIER TWO'"))
        Assert.Equal("AAAPT5678T|" & status, CStr(Sql("Select Concat(PAN,'|',IfNull(DeducteeStatus,'')) From `TDS_NonSalaryTDSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='SUPPLIER TWO'")))
        Assert.Equal({"Do you want to Update PAN and Status as per the Name from Deductee Master for all record for selected criterion.",
                      "PAN and Status Updated Successfully from Deductee Master."}, Ui.Messages)
    End Sub

    ' A deductee row with TDS 1000 and Health and Education Cess 40 is saved with Total TDS
    ' 1040 and Amount After TDS 48960.
    <Fact>
    Public Sub Form26Q_TotalTDSIncludesCess()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl26Q1_Click"))
        Dim f = OpenForm("frmNonSalaryTDS")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Ui.Run(Sub()
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   sheet.Cells(2, 1).Value = "SUPPLIER CESS"
                   sheet.Cells(4, 5).Value = "AAAPC1234C"
                   sheet.Cells(0, 1).Value = "15/05/" & fy.Substring(0, 4)
                   sheet.Cells(1, 1).Value = "15/05/" & fy.Substring(0, 4)
                   sheet.Cells(3, 1).Value = "Payment of contractors and sub contractors u/s -194C"
                   sheet.Cells(4, 1).Value = 50000
                   sheet.Cells(3, 3).Value = 1000
                   sheet.Cells(5, 3).Value = 40
                   Click(f, "btnF5_Click")
               End Sub)
        Assert.Equal("1040|48960", CStr(Sql("Select Concat(Round(TotalTDS),'|',Round(AmtAfterTDS)) From `TDS_NonSalaryTDSTransaction_" & fy & "` Where AssesseeNo=" & no & " And DeducteeName='SUPPLIER CESS'")))
    End Sub
    ' An Excel sheet imported with one row whose section is not in the form's section list (194Z
    ' typed for 194C): the other row is saved all the same, and that row comes in without a section.
    <Fact>
    Public Sub Form26Q_ImportSavesRowsBesideAnUnknownSection()
        Dim no = NewAssessee()
        Ui.Run(Sub() Click(List(), "lbl26Q1_Click"))
        Dim f = OpenForm("frmNonSalaryTDS")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        ' The sheet as a workbook (the parts the reader needs): a header row, then two payments.
        Dim day = "15/05/" & fy.Substring(0, 4)
        Dim rows = {({"Branch", "Section", "Name", "PAN", "Status", "Paid", "Deducted", "Amount", "", "Rate", "TDS", "Surcharge", "Cess", "Reason", "Certificate"}),
                    ({"", "194C", "IMPORT ONE", "AAAPI1234I", "", day, day, "50000", "", "2", "1000", "0", "0", "", ""}),
                    ({"", "194Z", "IMPORT TWO", "AAAPJ1234J", "", day, day, "30000", "", "2", "600", "0", "0", "", ""})}
        Dim rel = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        Dim parts = {({"xl/workbook.xml", "<workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""" & rel & """><sheets><sheet name=""Sheet1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>"}),
                     ({"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""" & rel & "/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"}),
                     ({"xl/worksheets/sheet1.xml", "<worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>" &
                       String.Concat(rows.Select(Function(r) "<row>" & String.Concat(r.Select(Function(v) "<c t=""inlineStr""><is><t>" & v & "</t></is></c>")) & "</row>")) & "</sheetData></worksheet>"})}
        Dim xls = Path.Combine(Path.GetTempPath(), "h4import-" & no & ".xls")
        Using zs As New ZipOutputStream(File.Create(xls))
            For Each part In parts
                zs.PutNextEntry(New ZipEntry(part(0)))
                Dim data = Text.Encoding.UTF8.GetBytes(part(1))
                zs.Write(data, 0, data.Length)
            Next
        End Using
        Ui.Messages.Clear()
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, xls, "Open") OrElse before(d)
        Try
            Ui.Run(Sub() Click(f, "btnImportExcel_Click"))
        Finally
            Ui.DialogHandler = before
            File.Delete(xls)
        End Try
        Assert.Equal({"Imported Successfully. Press F6 to refresh the Transactions"}, Ui.Messages)
        Assert.Equal("IMPORT ONE|94C|1000,IMPORT TWO||600", CStr(Sql("Select Group_Concat(Concat(DeducteeName,'|',IfNull(ReturnSecCode,''),'|',Round(TDS)) Order By DeducteeName) From `TDS_NonSalaryTDSTransaction_" & fy & "` Where AssesseeNo=" & no)))
    End Sub
End Class
