' Form 15CC: the authorised dealer's quarterly statement from the Other TDS Form menu: filled
' from the assessee, validated, saved, written as XML and read back from that XML.
Public Class Form15CCTests
    ''' <summary>
    ''' The PAN is read before anything is typed, because it must already be there when the form
    ''' opens; the same value is then looked for in the table and in the XML.
    ''' </summary>
    <Fact>
    Public Sub Statement_IsSavedWrittenAsXmlAndImported()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem7_Click_2", "frmForm15CC")
        Dim xml = Path.Combine(Path.GetTempPath(), "test-15CC-" & DateTime.Now.Ticks & ".xml")
        Dim pan = Ui.Run(Function() Field(Of Control)(f, "txtPAN").Text)
        Assert.False(String.IsNullOrEmpty(pan), "PAN not filled from the assessee")
        Ui.Run(Sub()
                   SetText(f, "txtVerifiedName", "Dealer Verifier")
                   ' Dates are typed as dd/MM/yyyy.
                   SetText(f, "txtDate", DateTime.Today.ToString("dd/MM/yyyy"))
                   ' The rest of what validation asks for: one remittance, the verifier, the address.
                   For Each pair In {"txtVerificationPAN=ABCPV1234K", "txtFatherinfo=Father Verifier", "txtDesignation=Manager",
                                     "txtPlace=Pune", "txtflat=1", "txtArea=Camp", "txtCity=Pune", "txtpin=411001"}
                       SetText(f, pair.Split("="c)(0), pair.Split("="c)(1))
                   Next
                   ' The ten values fill columns 0 to 9 of the grid's first row, and column 4 is
                   ' left blank.
                   Dim row = {"Remitter One", "Yes", "ABCPR1234K", "Remittee One", "", "1000", DateTime.Today.ToString("dd/MM/yyyy"), "GERMANY-49", "S1099", "123456789012345"}
                   ' The loop bound 9 matches the ten entries of the row, so each column gets
                   ' exactly one value.
                   For c = 0 To 9
                       Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1").Cells(0, c).Text = row(c)
                   Next
                   ' This list's items put the code first, as in "19-Maharashtra", unlike the
                   ' "Germany-49" style of 15CB. A missing item leaves nothing chosen, and nothing
                   ' here checks for that.
                   Dim st = Field(Of ComboBox)(f, "cboState")
                   st.SelectedIndex = st.Items.IndexOf("19-Maharashtra")
                   Dim co = Field(Of ComboBox)(f, "cboCountry")
                   co.SelectedIndex = co.Items.IndexOf("91-INDIA")
                   Click(f, "btnValidateData_Click")
                   Click(f, "btnSave_Click")
               End Sub)
        ' The validation message must match exactly.
        Assert.Contains("Validate Successfully", Ui.Messages)
        ' The PAN stored for this assessee must be the one the form filled in, not one typed here.
        Assert.Equal(pan, CStr(Sql("Select PAN from TDS_Form15CC where AssesseeNo=" & no)))
        AnswerFileDialog(xml)
        Ui.Run(Sub() Click(f, "btnGenerateXML_Click"))
        Ui.Pump(500)
        Assert.True(File.Exists(xml), "no XML; messages: " & String.Join(" | ", Ui.Messages))
        ' The dealer's PAN must be the whole content of the F15CC-prefixed AuthDealerPAN element.
        Assert.Contains("<F15CC:AuthDealerPAN>" & pan & "</F15CC:AuthDealerPAN>", File.ReadAllText(xml))
        ' The verifier's name and the state are both cleared (index -1 chooses nothing), so the
        ' values checked after the import can only come from the XML.
        Ui.Run(Sub()
                   SetText(f, "txtVerifiedName", "")
                   Field(Of ComboBox)(f, "cboState").SelectedIndex = -1
               End Sub)
        AnswerFileDialog(xml)
        Ui.Run(Sub() Click(f, "btnImportXML_Click"))
        Ui.Pump(500)
        Assert.Equal("Dealer Verifier", Ui.Run(Function() Field(Of Control)(f, "txtVerifiedName").Text))
        ' SelectedItem is compared with the item's text, so the import must choose the very item
        ' "19-Maharashtra".
        Assert.Equal("19-Maharashtra", Ui.Run(Function() Field(Of ComboBox)(f, "cboState").SelectedItem))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        ' The temp file is removed once its content has been checked.
        File.Delete(xml)
        CloseForm("frmForm15CC")
    End Sub

    ' On a new database (the form makes its table when it opens) a remittee's full name is kept.
    <Fact>
    Public Sub RemitteeName_IsKeptInFullTheFirstTime()
        Dim no = TheAssessee()
        ' The table is dropped before the form opens, so the form has to create it again. "If
        ' Exists" lets this run whether or not the table is there.
        Sql("Drop Table If Exists TDS_Form15CCDetails")
        Dim f = OpenByMenu("ToolStripMenuItem7_Click_2", "frmForm15CC")
        Ui.Run(Sub()
                   ' Only columns 0 to 5 are filled; the remittee name is 25 characters long.
                   Dim row = {"Remitter One", "Yes", "ABCPR1234K", "Remittee With A Long Name", "", "1000"}
                   For c = 0 To 5
                       Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1").Cells(0, c).Text = row(c)
                   Next
                   Click(f, "btnSave_Click")
               End Sub)
        ' The full 25 characters must come back, so a column made too narrow when the table is
        ' created would fail here.
        Assert.Equal("Remittee With A Long Name", CStr(Sql("Select RemitteeName from TDS_Form15CCDetails where AssesseeNo=" & no)))
        CloseForm("frmForm15CC")
    End Sub

    ' A second save whose remittance row has its amount left blank stops on that row: the rows
    ' saved before are kept, and no success is reported.
    <Fact>
    Public Sub BlankAmount_KeepsTheSavedRemittances()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem7_Click_2", "frmForm15CC")
        ' The tick suffix makes the remittee name pick out the rows of this run.
        Dim remittee = "Remittee Kept " & (DateTime.Now.Ticks Mod 100000).ToString()
        Dim sheet = Ui.Run(Function() Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1"))
        Ui.Run(Sub()
                   ' ClearRange with True clears the values of every cell and keeps the sheet's
                   ' formatting, so the grid starts empty.
                   sheet.ClearRange(0, 0, sheet.RowCount, sheet.ColumnCount, True)
                   Dim row = {"Remitter One", "Yes", "ABCPR1234K", remittee, "", "1000", DateTime.Today.ToString("dd/MM/yyyy"), "GERMANY-49", "S1099", "123456789012345"}
                   For c = 0 To 9
                       sheet.Cells(0, c).Text = row(c)
                   Next
                   ' The first save stores one complete row. The messages are then cleared, so the
                   ' last check sees only what the second save reports.
                   Click(f, "btnSave_Click")
                   Ui.Messages.Clear()
                   ' Only the amount in column 5 of the same row is blanked before saving again.
                   sheet.Cells(0, 5).Text = ""
                   Click(f, "btnSave_Click")
               End Sub)
        ' The count is read and the rows are deleted before the asserts, so the cleanup runs even
        ' when an assert fails.
        Dim kept = CLng(Sql("Select count(*) from TDS_Form15CCDetails where AssesseeNo=" & no & " and RemitteeName='" & remittee & "'"))
        Sql("Delete from TDS_Form15CCDetails where AssesseeNo=" & no & " and RemitteeName='" & remittee & "'")
        ' Exactly one row means the first save's row survived the stopped save and was not
        ' doubled.
        Assert.Equal(1L, kept)
        Assert.DoesNotContain("Data Saved Successfully", Ui.Messages)
        CloseForm("frmForm15CC")
    End Sub

    ' The statement's XML carries the assessment year that follows its financial year.
    <Fact>
    Public Sub Xml_CarriesTheAssessmentYearAfterTheFinancialYear()
        TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem7_Click_2", "frmForm15CC")
        Dim xml = Path.Combine(Path.GetTempPath(), "test-15CC-AY-" & DateTime.Now.Ticks & ".xml")
        Dim fy = Ui.Run(Function()
                            Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1")
                            ' Every grid cell is cleared, so the XML is generated with no
                            ' remittance rows.
                            sheet.ClearRange(0, 0, sheet.RowCount, sheet.ColumnCount, True)
                            SetText(f, "txtDate", DateTime.Today.ToString("dd/MM/yyyy"))
                            ' The year label is read after the date is set, since the label is
                            ' taken to follow the date.
                            Return Field(Of Control)(f, "lblFY").Text
                        End Function)
        AnswerFileDialog(xml)
        Ui.Run(Sub() Click(f, "btnGenerateXML_Click"))
        Ui.Pump(500)
        Assert.True(File.Exists(xml), "no XML; messages: " & String.Join(" | ", Ui.Messages))
        Dim text = File.ReadAllText(xml)
        ' The file is deleted before the assert, so it goes even when the check fails.
        File.Delete(xml)
        ' The start year before the dash plus one is expected: a label "2025-26" gives 2025 + 1 =
        ' 2026.
        Assert.Contains("<p:AssessmentYear>" & (CInt(fy.Split("-"c)(0)) + 1).ToString() & "</p:AssessmentYear>", text)
        CloseForm("frmForm15CC")
    End Sub
End Class
