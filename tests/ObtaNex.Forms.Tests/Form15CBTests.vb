' Form 15CB: the accountant's certificate from the Other TDS Form menu: filled, validated, saved,
' listed among the saved certificates, written as XML and read back from that XML.
Public Class Form15CBTests
    ''' <summary>
    ''' The remitter name gets a suffix from the clock's tick count so the row lookup and the XML
    ''' check below match this run's certificate and not one left by an earlier run, as long as the
    ''' suffixes differ.
    ''' </summary>
    <Fact>
    Public Sub Certificate_IsSavedWrittenAsXmlAndImported()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form15CBNewToolStripMenuItem10_Click", "frmForm15CBNew")
        ' Ticks Mod 100000 is a number from 0 to 99999, so the name reads like "REMITTER 4271".
        Dim remitter = "REMITTER " & (DateTime.Now.Ticks Mod 100000).ToString()
        ' The file name carries the full tick count and sits in the user's temp folder; the same
        ' path is given to both the save dialog and the open dialog.
        Dim xml = Path.Combine(Path.GetTempPath(), "test-15CB-" & DateTime.Now.Ticks & ".xml")
        Ui.Run(Sub()
                   ' New is pressed before any field is set, so every value below is typed on top
                   ' of what New leaves.
                   Press(f, "btnNew")
                   SetText(f, "txtRemitterName", remitter)
                   SetText(f, "txtPANTAN", "ABCPR1234K")
                   SetText(f, "txtBeneficiaryName", "Overseas Beneficiary")
                   ' The rest of what validation asks for; each combo from its own list.
                   For Each pair In {"txtBeneficiaryFlat=1", "txtBeneficiaryArea=Mitte", "txtBeneficiaryCity=Berlin", "txtBeneficiaryState=Berlin",
                                     "txtRemittanceAmountPayableForeign=1000", "txtRemittanceAmountPayableINR=90000", "txtRemittanceBranchOfBank=Pune",
                                     "mskRemittanceDate=15/06/2025", "txtAmtChargeableToTax=90000", "txtTaxLiability=9000", "txtTDSForeign=100",
                                     "txtTDSINR=9000", "txtRate=10", "txtAccountantName=A Accountant", "txtFirmName=A And Co", "txtAccountantFlat=2",
                                     "txtAccountantArea=Camp", "txtAccountantCity=Pune", "txtAccountantState=Maharashtra", "txtMembershipNumber=123456"}
                       ' Each entry is split at "=": part 0 is the control's name and part 1 its
                       ' text, so "txtRate=10" sets txtRate to "10"; a value holding "=" would be
                       ' cut at it.
                       SetText(f, pair.Split("="c)(0), pair.Split("="c)(1))
                   Next
                   For Each pair In {"cboIWe=We", "cboPrefixRemitter=M/s", "cboPrefixBeneficiary=Mr", "cboBeneficiaryCountry=Germany-49",
                                     "cboRemittanceCountry=Germany-49", "cboAccountantCountry=India-91", "cboRemittanceCurrency=EURO",
                                     "cboRemittanceNameOfBank=State Bank of India", "cboNatureOfRemittance=ROYALTY-16.48",
                                     "cboNatureOfRemittanceCode=Other Business Services|RB-10.1", "cboTaxabilityUnderITAct=Yes",
                                     "cboResCertificate=No", "cboTechServices=No", "cboBP=No", "cboCG=No", "cboOS=No", "cboTDSRate=AS PER INCOME-TAX ACT"}
                       ' Combos are chosen by the exact text of an item, not typed into, so the
                       ' value is one the combo's own list offers.
                       Dim c = Field(Of ComboBox)(f, pair.Split("="c)(0))
                       ' IndexOf gives -1 when the text is not in the list, and SelectedIndex -1
                       ' leaves the combo with nothing chosen.
                       c.SelectedIndex = c.Items.IndexOf(pair.Split("="c)(1))
                       ' This catches an item text that is missing from the list, and the pair is
                       ' the failure message.
                       Assert.True(c.SelectedIndex >= 0, pair)
                   Next
                   ' The RBI code takes whatever item comes first in its list, so its wording does
                   ' not matter here.
                   Field(Of ComboBox)(f, "cboRBICode").SelectedIndex = 0
                   ' Validation is pressed before Save, and its message is looked for among the
                   ' recorded messages once the block returns.
                   Press(f, "btnValidateData")
                   Press(f, "btnSave")
               End Sub)
        ' The message must match exactly, full stop included.
        Assert.Contains("Data Validation Successfully.", Ui.Messages)
        ' The row is found by assessee number and the run's remitter name together.
        Assert.NotNull(Sql("Select AssesseeNo from TDS_Form15CBNew where AssesseeNo=" & no & " and RemitterName='" & remitter & "'"))
        ' The saved certificate is listed by beneficiary, remittance date and amount.
        Assert.True(Ui.Run(Function() Field(Of ComboBox)(f, "cboList").Text.StartsWith("Overseas Beneficiary |")), String.Join(" | ", Ui.Messages))
        ' The path is set up before the press, since the press is what brings up the file dialog.
        AnswerFileDialog(xml)
        Ui.Run(Sub() Press(f, "btnGenerateXML"))
        ' The file is looked for only after this pump, not straight after the press.
        Ui.Pump(500)
        ' On failure the recorded messages are shown, which tells why no file was written.
        Assert.True(File.Exists(xml), "no XML; messages: " & String.Join(" | ", Ui.Messages))
        ' The remitter must appear as the whole content of the prefixed NameRemitter element.
        Assert.Contains("<FORM15CB:NameRemitter>" & remitter & "</FORM15CB:NameRemitter>", File.ReadAllText(xml))
        ' The name is blanked before the import, so the name checked afterwards can only have come
        ' from the XML.
        Ui.Run(Sub() SetText(f, "txtRemitterName", ""))
        AnswerFileDialog(xml)
        Ui.Run(Sub() Press(f, "btnImportXML"))
        Ui.Pump(500)
        Assert.Equal(remitter, Ui.Run(Function() Field(Of Control)(f, "txtRemitterName").Text))
        ' Only messages starting "Error at" fail this check, which is narrower than the plain
        ' "Error" used elsewhere.
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error at"))
        File.Delete(xml)
        CloseForm("frmForm15CBNew")
    End Sub

    ' The accountant master shows over the page and hides after its save and on Close; the
    ' accountant saved there comes back with its ID and a second save adds no copy. A save at the
    ' foot of the scrolled page leaves the page laid out where it was.
    <Fact>
    Public Sub AccountantMaster_HidesAfterSaveAndSavesOnce()
        Dim f = OpenByMenu("Form15CBNewToolStripMenuItem10_Click", "frmForm15CBNew")
        Dim name = "CA " & (DateTime.Now.Ticks Mod 100000).ToString()
        ' The grid and its sheet are taken once; their visibility and cells are read again after
        ' each press.
        Dim grid = Ui.Run(Function() Field(Of Control)(f, "sprCAMaster"))
        Dim sheet = Ui.Run(Function() Field(Of FarPoint.Win.Spread.SheetView)(f, "sprCAMaster_Sheet1"))
        Dim row As Integer
        Ui.Run(Sub()
                   Press(f, "btnMaster")
                   ' NonEmptyRowCount is taken as the first free row: with accountants in rows 0
                   ' to 2 it is 3. This holds only while the filled rows have no gaps.
                   row = sheet.NonEmptyRowCount
                   ' The name goes in column 1, and column 0 is later compared with the ID the
                   ' table gave the accountant.
                   sheet.Cells(row, 1).Text = name
                   Press(f, "btnSaveCAMaster")
               End Sub)
        Assert.False(Ui.Run(Function() grid.Visible), "master still shown after its save")
        Ui.Run(Sub() Press(f, "btnMaster"))
        Assert.True(Ui.Run(Function() grid.Visible))
        ' The ID shown in column 0 of the same row must equal the table's ID for that name,
        ' compared as text.
        Assert.Equal(CStr(Sql("Select ID from TDS_AccountantMaster where AccountantName='" & name & "'")), Ui.Run(Function() sheet.Cells(row, 0).Text))
        ' A second save with the same rows must not insert the accountant again.
        Ui.Run(Sub() Press(f, "btnSaveCAMaster"))
        Assert.Equal(1L, CLng(Sql("Select count(*) from TDS_AccountantMaster where AccountantName='" & name & "'")))
        Ui.Run(Sub()
                   Press(f, "btnMaster")
                   Press(f, "btnCancelCAMaster")
               End Sub)
        Assert.False(Ui.Run(Function() grid.Visible), "master still shown after Close")
        Dim save = Ui.Run(Function() Field(Of Control)(f, "btnSave"))
        ' The beneficiary name is set, then the Save button is scrolled into view, and its Top is
        ' read at that scroll position.
        Dim top = Ui.Run(Function()
                             SetText(f, "txtBeneficiaryName", name)
                             ' Casting the parent to Object makes the call late-bound, so
                             ' ScrollControlIntoView is found at run time on whatever container
                             ' holds the button.
                             CType(save.Parent, Object).ScrollControlIntoView(save)
                             Return save.Top
                         End Function)
        Ui.Run(Sub() Press(f, "btnSave"))
        ' A child's Top in a scrolled container moves with the scroll position, so an unchanged
        ' Top means the save left the page where it was.
        Assert.Equal(top, Ui.Run(Function() save.Top))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error at"))
        CloseForm("frmForm15CBNew")
    End Sub

    ' A certificate whose beneficiary and accountant addresses hold only the country prints the
    ' country's name in each address, not its dialling code.
    <Fact>
    Public Sub Preview_PrintsTheCountryNameOfAnAddressOfOnlyACountry()
        TheAssessee()
        Dim f = OpenByMenu("Form15CBNewToolStripMenuItem10_Click", "frmForm15CBNew")
        Ui.Run(Sub()
                   ' Every line of both addresses is blanked after New, which leaves only the two
                   ' country combos with a value.
                   Press(f, "btnNew")
                   For Each name In {"txtBeneficiaryFlat", "txtBeneficiaryPremises", "txtBeneficiaryRoad", "txtBeneficiaryArea", "txtBeneficiaryCity", "txtBeneficiaryState", "txtBeneficiaryZIPCode",
                                     "txtAccountantFlat", "txtAccountantPremises", "txtAccountantRoad", "txtAccountantArea", "txtAccountantCity", "txtAccountantState", "txtAccountantPIN"}
                       SetText(f, name, "")
                   Next
                   ' The items read "Name-code"; the report must show only the name, so
                   ' "Germany-49" becomes "Germany".
                   For Each pair In {"cboBeneficiaryCountry=Germany-49", "cboAccountantCountry=India-91"}
                       Dim c = Field(Of ComboBox)(f, pair.Split("="c)(0))
                       c.SelectedIndex = c.Items.IndexOf(pair.Split("="c)(1))
                   Next
                   Press(f, "btnPreview")
               End Sub)
        ' The report's field names are used as they stand, including "txtBenificiaryAddress".
        Assert.Equal("Germany", Ui.Run(Function() ReportText("txtBenificiaryAddress")))
        Assert.Equal("India", Ui.Run(Function() ReportText("txtCAAddress")))
        ' The preview is closed before the form that opened it.
        CloseForm("frmPreview")
        CloseForm("frmForm15CBNew")
    End Sub
End Class
