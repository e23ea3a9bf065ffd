' Forms 15G and 15H, new and old, from the main window's menu: filled for the selected
' assessee, saved to their tables, and previewed through the report stand-in. A second declarant
' keeps its own income; the old form's saved list shows the declaration just saved.
Public Class Form15GHTests
    ''' <summary>
    ''' Each data row runs the same steps for one form: the menu handler, the form's name, the PAN
    ''' box on the form, the table it saves to, and the report field that prints the PAN. For the
    ''' new 15H the box and the report field share one name; for 15G they differ.
    ''' </summary>
    <Theory>
    <InlineData("Form15GToolStripMenuItem_Click", "FrmForm15G", "txtPAN", "TDS_Form15GNew", "txtCPAN")>
    <InlineData("Form15GOldToolStripMenuItem_Click", "FrmForm15GOld", "txtPAN", "TDS_Form15G", "txtCPAN")>
    <InlineData("Form15HToolStripMenuItem_Click_1", "frmForm15H", "txt15HPAN", "TDS_Form15HNew", "txt15HPAN")>
    <InlineData("Form15HOldToolStripMenuItem_Click", "frmForm15HOld", "txt15HPAN", "TDS_Form15H", "txt15HPAN")>
    Public Sub Declaration_IsSavedAndPreviewed(menu As String, form As String, panBox As String, table As String, reportField As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        ' "0000" keeps leading zeros, so a tick remainder of 42 gives "ABCPD0042F", always five
        ' letters, four digits and a letter.
        Dim pan = "ABCPD" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "F"
        Ui.Run(Sub()
                   Click(f, "btnNew_Click")
                   SetText(f, panBox, pan)
                   Click(f, "btnSave_Click")
               End Sub)
        ' The row must exist in the table of this form under the assessee and the run's PAN.
        Assert.NotNull(Sql("Select AssesseeNo from " & table & " where AssesseeNo=" & no & " and PAN='" & pan & "'"))
        Ui.Run(Sub() Click(f, "btnPreview_Click"))
        ' The PAN is read from the report field before the preview window itself is checked.
        Assert.Equal(pan, ReportText(reportField))
        Assert.NotNull(OpenForm("frmPreview"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        ' The preview is closed before the form that opened it.
        CloseForm("frmPreview")
        CloseForm(form)
    End Sub

    ''' <summary>
    ''' Two declarants are saved one after the other in one open form, each with a different income,
    ''' 12000 and 34000.
    ''' </summary>
    <Fact>
    Public Sub Form15G_TwoDeclarantsSavedOneAfterTheOther_KeepTheirIncomes()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form15GToolStripMenuItem_Click", "FrmForm15G")
        Dim stamp = (DateTime.Now.Ticks Mod 10000).ToString("0000")
        ' Each tuple holds the PAN (sharing one tick stamp) and the income amount.
        Dim declarants = {("ABCPG" & stamp & "G", 12000), ("ABCPH" & stamp & "H", 34000)}
        Ui.Run(Sub()
                   For Each d In declarants
                       Click(f, "btnNew_Click")
                       SetText(f, "txtPAN", d.Item1)
                       ' Item 1 is what the table must hold as "No", as checked below.
                       Field(Of ComboBox)(f, "cboAssessedToTax").SelectedIndex = 1
                       ' Row 0 of the income grid: column 1 the account, column 2 the nature,
                       ' column 3 the section, and column 4 the amount, set as a number through
                       ' Value, not Text.
                       Dim income = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprIncome_Sheet1")
                       income.Cells(0, 1).Text = "SB-" & d.Item1
                       income.Cells(0, 2).Text = "Interest"
                       income.Cells(0, 3).Text = "194A"
                       income.Cells(0, 4).Value = d.Item2
                       ' Each declarant is saved straight after its own New and entries, before
                       ' the next one starts.
                       Click(f, "btnSave_Click")
                   Next
               End Sub)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        For Each d In declarants
            ' The sum per PAN must equal only that declarant's amount; a first declarant's row
            ' left under the second PAN would make it 12000 + 34000 = 46000.
            Assert.Equal(CDbl(d.Item2), CDbl(Sql("Select Sum(AmountOfIncome) from TDS_Form15GIncome where AssesseeNo=" & no & " and PAN='" & d.Item1 & "'")))
            ' Both declarants must keep the "No" chosen through index 1.
            Assert.Equal("No", CStr(Sql("Select WhetherAssessedToTax from TDS_Form15GNew where AssesseeNo=" & no & " and PAN='" & d.Item1 & "'")))
        Next
        CloseForm("FrmForm15G")
    End Sub

    <Fact>
    Public Sub Form15G_NewDeclaration_SavesTheYearEndDateInTheVerification()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form15GToolStripMenuItem_Click", "FrmForm15G")
        Dim pan = "ABCPE" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "E"
        ' The year label is read after the save, from the same form.
        Dim fy = Ui.Run(Function()
                            Click(f, "btnNew_Click")
                            SetText(f, "txtPAN", pan)
                            Click(f, "btnSave_Click")
                            Return Field(Of Control)(f, "lblFY").Text
                        End Function)
        For Each column In {"VerificationEndingYear", "VerificationPreviousYear"}
            ' Substring(5, 4) takes the four characters after "YYYY-", so a label "2025-2026"
            ' gives "31/03/2026". Both columns must hold that same date.
            Assert.Equal("31/03/" & fy.Substring(5, 4), CStr(Sql("Select " & column & " from TDS_Form15GNew where AssesseeNo=" & no & " and PAN='" & pan & "'")))
        Next
        CloseForm("FrmForm15G")
    End Sub

    <Fact>
    Public Sub Form15HOld_OlderDeclarationPicked_ShowsItsOwnTicksAndPhone_SavesInItsRow()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form15HOldToolStripMenuItem_Click", "frmForm15HOld")
        Dim stamp = (DateTime.Now.Ticks Mod 10000).ToString("0000")
        Ui.Run(Sub()
                   ' Each tuple holds the name, the PAN and the ticks boxes: the first declarant
                   ' ticks 1 and 3, the second ticks only 2.
                   For Each d In {("FIRST DECLARANT", "ABCPU" & stamp & "U", {"Check1", "Check3"}), ("SECOND DECLARANT", "ABCPV" & stamp & "V", {"Check2"})}
                       Click(f, "btnNew_Click")
                       SetText(f, "txtNameOfAssessee", d.Item1)
                       SetText(f, "txt15HPAN", d.Item2)
                       SetText(f, "txt15HPlace", "PUNE")
                       SetText(f, "txt15HTelephone2", "24681357")
                       ' Each declarant gets one share row, so both saves write grid data too.
                       Field(Of FarPoint.Win.Spread.SheetView)(f, "spr15HShares_Sheet1").Cells(0, 0).Text = "100"
                       For Each c In d.Item3
                           Field(Of CheckBox)(f, c).Checked = True
                       Next
                       Click(f, "btnSave_Click")
                   Next
               End Sub)
        ' The form is closed and opened again, so the saved list and the fields come from the
        ' table and not from what was typed.
        CloseForm("frmForm15HOld")
        f = OpenByMenu("Form15HOldToolStripMenuItem_Click", "frmForm15HOld")
        Dim seen = Ui.Run(Function()
                              Dim saved = Field(Of ComboBox)(f, "cbo15HSaved")
                              ' The assessment year is read before any pick, so it can be compared
                              ' after the two picks.
                              Dim opened = Field(Of Control)(f, "txt15HAssessementYear").Text
                              ' The second declarant is picked before the first, so anything it
                              ' left on the form would still show once the first is loaded.
                              saved.SelectedIndex = saved.FindStringExact("SECOND DECLARANT - ABCPV" & stamp & "V")
                              saved.SelectedIndex = saved.FindStringExact("FIRST DECLARANT - ABCPU" & stamp & "U")
                              ' The names of the ticked boxes are joined in order 1, 2, 3, so the
                              ' first declarant must give "Check1,Check3" with no Check2 left from
                              ' the second.
                              Dim ticks = String.Join(",", {"Check1", "Check2", "Check3"}.Where(Function(c) Field(Of CheckBox)(f, c).Checked))
                              Dim phone = Field(Of Control)(f, "txt15HTelephone2").Text
                              Dim year = Field(Of Control)(f, "txt15HAssessementYear").Text
                              ' The place is changed and the form saved twice. The second
                              ' declarant's place must stay "PUNE", which shows the saves went to
                              ' the first declarant's row.
                              SetText(f, "txt15HPlace", "MUMBAI")
                              Click(f, "btnSave_Click")
                              Click(f, "btnSave_Click")
                              Return (ticks, phone, opened, year)
                          End Function)
        Assert.Equal("Check1,Check3", seen.Item1)
        Assert.Equal("24681357", seen.Item2)
        Assert.NotEmpty(seen.Item3)
        ' Picking saved declarations must not change the assessment year shown when the form
        ' opened.
        Assert.Equal(seen.Item3, seen.Item4)
        Assert.Equal("PUNE", CStr(Sql("Select Place1 from TDS_Form15H where AssesseeNo=" & no & " and PAN='ABCPV" & stamp & "V'")))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmForm15HOld")
    End Sub

    <Fact>
    Public Sub Form15HOld_NewDeclarationSavedTwice_KeepsOneShareAndSecurityRow()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form15HOldToolStripMenuItem_Click", "frmForm15HOld")
        Dim pan = "ABCPW" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "W"
        Dim listed = Ui.Run(Function()
                                Click(f, "btnNew_Click")
                                SetText(f, "txtNameOfAssessee", "TWICE SAVED")
                                SetText(f, "txt15HPAN", pan)
                                Field(Of FarPoint.Win.Spread.SheetView)(f, "spr15HShares_Sheet1").Cells(0, 0).Text = "100"
                                Field(Of FarPoint.Win.Spread.SheetView)(f, "spr15HSecurities_Sheet1").Cells(0, 0).Text = "BONDS"
                                Click(f, "btnSave_Click")
                                ' The form is saved twice without a New in between.
                                Click(f, "btnSave_Click")
                                Return Field(Of ComboBox)(f, "cbo15HSaved").Text
                            End Function)
        ' The parent row's ID ties it to its share and security rows.
        Dim id = Sql("Select ID from TDS_Form15H where AssesseeNo=" & no & " and PAN='" & pan & "'")
        For Each t In {"TDS_Form15HShares", "TDS_Form15HSecurities"}
            ' After two saves each child table must hold exactly one row for that parent.
            Assert.Equal(1L, CLng(Sql("Select Count(*) from " & t & " where ParentID=" & id.ToString)))
        Next
        ' The saved list shows entries as "NAME - PAN" and must show this declaration after the
        ' saves.
        Assert.Equal("TWICE SAVED - " & pan, listed)
        CloseForm("frmForm15HOld")
    End Sub

    <Fact>
    Public Sub Form15GOld_SavedDeclaration_IsChosenInTheSavedList()
        TheAssessee()
        Dim f = OpenByMenu("Form15GOldToolStripMenuItem_Click", "FrmForm15GOld")
        Dim pan = "ABCPK" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "K"
        Dim listed = Ui.Run(Function()
                                Click(f, "btnNew_Click")
                                SetText(f, "txtNameOfAssessee", "OLD DECLARANT")
                                SetText(f, "txtPAN", pan)
                                Click(f, "btnSave_Click")
                                Return Field(Of ComboBox)(f, "cboSavedList").Text
                            End Function)
        ' Right after the save, the list's text must be this entry, for example "OLD DECLARANT -
        ' ABCPK0042K".
        Assert.Equal("OLD DECLARANT - " & pan, listed)
        CloseForm("FrmForm15GOld")
    End Sub

    <Fact>
    Public Sub Form15GOld_OlderDeclarationPicked_ShowsOnlyItsOwnTicks_SavesInItsRow()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form15GOldToolStripMenuItem_Click", "FrmForm15GOld")
        Dim stamp = (DateTime.Now.Ticks Mod 10000).ToString("0000")
        ' The first declarant ticks schedule 1 and the second ticks schedule 2.
        Dim declarants = {("ABCPL" & stamp & "L", "chkShedule1"), ("ABCPM" & stamp & "M", "chkShedule2")}
        Ui.Run(Sub()
                   For Each d In declarants
                       Click(f, "btnNew_Click")
                       SetText(f, "txtNameOfAssessee", "TICKED DECLARANT")
                       SetText(f, "txtPAN", d.Item1)
                       Field(Of CheckBox)(f, d.Item2).Checked = True
                       Field(Of FarPoint.Win.Spread.SheetView)(f, "sprShares_Sheet1").Cells(0, 0).Text = "100"
                       Click(f, "btnSave_Click")
                   Next
               End Sub)
        ' Closing and reopening makes the saved list and the boxes load from the table.
        CloseForm("FrmForm15GOld")
        f = OpenByMenu("Form15GOldToolStripMenuItem_Click", "FrmForm15GOld")
        Dim seen = Ui.Run(Function()
                              Dim saved = Field(Of ComboBox)(f, "cboSavedList")
                              ' The second declarant is loaded first, so its schedule 2 tick would
                              ' stay on the form if loading the first did not reset it.
                              saved.SelectedIndex = saved.FindStringExact("TICKED DECLARANT - " & declarants(1).Item1)
                              saved.SelectedIndex = saved.FindStringExact("TICKED DECLARANT - " & declarants(0).Item1)
                              ' The ID shown for the first declarant is read before the edit and
                              ' the two saves, and it must be the same after them.
                              Dim id = Field(Of Control)(f, "lblID").Text
                              SetText(f, "txtNameOfBusiness", "NEW BUSINESS")
                              Click(f, "btnSave_Click")
                              Click(f, "btnSave_Click")
                              Return (Field(Of CheckBox)(f, "chkShedule2").Checked, id, Field(Of Control)(f, "lblID").Text)
                          End Function)
        Assert.False(seen.Item1)
        Assert.Equal(seen.Item2, seen.Item3)
        ' The first declarant's chkSch2 must still be DBNull, never written, not even as False.
        Assert.Equal(DBNull.Value, Sql("Select chkSch2 from TDS_Form15G where AssesseeNo=" & no & " and PAN='" & declarants(0).Item1 & "'"))
        ' The second declarant's tick must be untouched by the saves made under the first.
        Assert.True(CBool(Sql("Select chkSch2 from TDS_Form15G where AssesseeNo=" & no & " and PAN='" & declarants(1).Item1 & "'")))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("FrmForm15GOld")
    End Sub

    <Fact>
    Public Sub Form15GOld_ScheduleUntickedAndSavedAgain_IsStoredUnticked()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form15GOldToolStripMenuItem_Click", "FrmForm15GOld")
        Dim pan = "ABCPX" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "X"
        Ui.Run(Sub()
                   Click(f, "btnNew_Click")
                   SetText(f, "txtNameOfAssessee", "UNTICKED DECLARANT")
                   SetText(f, "txtPAN", pan)
                   ' The box is ticked and saved, then unticked and saved again, so the second
                   ' save must overwrite a stored tick.
                   Field(Of CheckBox)(f, "chkShedule1").Checked = True
                   Click(f, "btnSave_Click")
                   Field(Of CheckBox)(f, "chkShedule1").Checked = False
                   Click(f, "btnSave_Click")
               End Sub)
        ' The stored value must read as False after the second save.
        Assert.False(CBool(Sql("Select chkSch1 from TDS_Form15G where AssesseeNo=" & no & " and PAN='" & pan & "'")))
        CloseForm("FrmForm15GOld")
    End Sub

    <Fact>
    Public Sub Form15GOld_DistinctiveNumbersTypedAsARange_ArePrintedAsTyped()
        TheAssessee()
        Dim f = OpenByMenu("Form15GOldToolStripMenuItem_Click", "FrmForm15GOld")
        Ui.Run(Sub()
                   Click(f, "btnNew_Click")
                   SetText(f, "txtPAN", "ABCPD" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "D")
                   Dim shares = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprShares_Sheet1")
                   ' Column 2 is left blank; only the count, the kind and the distinctive numbers
                   ' in column 3 are typed.
                   shares.Cells(0, 0).Text = "100"
                   shares.Cells(0, 1).Text = "Equity"
                   shares.Cells(0, 3).Text = "1001-1100"
                   ' The preview is made without a save, straight from the grid.
                   Click(f, "btnPreview_Click")
               End Sub)
        ' The report must print the range exactly as typed, dash included.
        Assert.Equal("1001-1100", ReportText("txtDistinctiveShare1"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmPreview")
        CloseForm("FrmForm15GOld")
    End Sub

    <Fact>
    Public Sub Form15H_DeductorWithoutFlat_SavesAddressWithoutLeadingComma()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form15HToolStripMenuItem_Click_1", "frmForm15H")
        Dim pan = "ABCPC" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "C"
        Ui.Run(Sub()
                   Click(f, "btnNew_Click")
                   SetText(f, "txt15HPAN", pan)
                   ' The box is unticked and then ticked, so its Checked state really changes;
                   ' setting Checked to the value it already holds would raise no CheckedChanged.
                   Field(Of CheckBox)(f, "chkCorporate").Checked = False
                   Field(Of CheckBox)(f, "chkCorporate").Checked = True
                   Click(f, "btnSave_Click")
               End Sub)
        ' The stored address must begin at "Pune" with no comma before it.
        Assert.StartsWith("Pune", CStr(Sql("Select Address2 from TDS_Form15HNew where AssesseeNo=" & no & " and PAN='" & pan & "'")))
        CloseForm("frmForm15H")
    End Sub

    <Fact>
    Public Sub Form15H_AssesseeOfOtherStatus_DeclarantIsTheResponsiblePerson()
        TheAssessee()
        ' The status combo is taken from the list form once and used again when the values are put
        ' back.
        Dim status = Ui.Run(Function() Field(Of ComboBox)(List(), "cboStatus"))
        ' The current status index and responsible person's name are kept, so they can be put back
        ' whatever happens.
        Dim before = Ui.Run(Function() (status.SelectedIndex, Field(Of Control)(List(), "txtPRNAme").Text))
        Try
            Ui.Run(Sub()
                       ' Index 1 of the status list is chosen and a responsible person is named
                       ' before the 15H form is opened.
                       status.SelectedIndex = 1
                       SetText(List(), "txtPRNAme", "RESPONSIBLE PERSON")
                   End Sub)
            ' The form is opened only after the change, and nothing is pressed on it, so the name
            ' must already be there when it opens.
            Dim f = OpenByMenu("Form15HToolStripMenuItem_Click_1", "frmForm15H")
            Assert.Equal("RESPONSIBLE PERSON", Ui.Run(Function() Field(Of Control)(f, "txt15HName").Text))
        Finally
            ' The status and name are put back even when the assert fails, so the changed values
            ' don't stay for what runs afterwards.
            Ui.Run(Sub()
                       status.SelectedIndex = before.Item1
                       SetText(List(), "txtPRNAme", before.Item2)
                   End Sub)
            ' The form is closed inside Finally as well, so it is closed even if the assert fails.
            CloseForm("frmForm15H")
        End Try
    End Sub
End Class
