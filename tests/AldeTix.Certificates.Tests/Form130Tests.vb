' Form 130 (16, salary certificate): generated from the saved annual salary computation and the
' Form 138 salary return, previewed through the report, exported to PDF, and listed in the
' register, which exports.
Public Class Form130Tests
    ''' <summary>
    ''' Table of the year's annual salary computation, which the Q4 salary annexure saves into; the
    ''' 24Q route refuses to generate when it is missing, and tests clear it per deductor before
    ''' entering their own rows.
    ''' </summary>
    Const Annual As String = "TDS_AnnualSalaryTDSTransactionNew_2026_2027"
    ''' <summary>
    ''' Table of the Form 138 quarterly salary rows; EnterReturn clears it so the certificate's tax
    ''' comes only from the row it enters.
    ''' </summary>
    Const Quarterly As String = "TDSForm138_SalaryTDSTransaction_2026_2027"

    <Fact>
    Public Sub Certificate_GeneratedPreviewedExportedAndRegistered()
        ' Selects the deductor, sets the Corporate edition flags and hooks the dialog answers; the
        ' returned number filters every query below.
        Dim no = Steps.Selected()
        ' Clears and re-enters the return so that the 7000 asserted below is not summed with rows
        ' left by earlier runs.
        EnterReturn(no)
        ' Cleared so that the sequence check below sees only the messages raised by this
        ' generation.
        Ui.Messages.Clear()
        Dim f As Form = Nothing
        ' f is declared outside the lambda so that the later UI runs can reach the same form
        ' instance.
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                   f = Deductor.Child("frmForm130_16")
                   ' The computation route is already selected when the form opens, so this test
                   ' needs no route choice.
                   Assert.True(Ctl(Of RadioButton)(f, "radComputation").Checked)
                   Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
               End Sub)
        ' Exactly the confirmation followed by the success message must appear; any extra message,
        ' such as an error, fails the check, and the joined messages show up in the failure text.
        Assert.True(Ui.Messages.SequenceEqual({"This will delete all existing generated certificate for the selected criterion and generate the certificate freshly. Do you want to continue?", "Certificate Generate Successfully"}), String.Join(" | ", Ui.Messages))
        ' 7000 is the tax of the single Form 138 row that EnterReturn saved for this PAN.
        Assert.Equal("7000", CStr(Sql("Select TotalTDSDeducted From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And DeducteePAN='AAAPE1234E'")))

        ' The certificate picked from the list, previewed and exported.
        Ui.Run(Sub()
                   Dim list = Ctl(Of ComboBox)(f, "cboCertificateList")
                   ' List entries read as name, a dash, then the PAN.
                   Assert.Equal("EMPLOYEE ONE - AAAPE1234E", list.GetItemText(list.Items(0)))
                   list.SelectedIndex = 0
                   Ctl(Of Button)(f, "btnPreview").PerformClick()
               End Sub)
        ' PdfText removes every whitespace character, so the name is looked for as "EMPLOYEEONE",
        ' with no space.
        Dim text = PdfText(Steps.ExportPreview("form130"))
        Assert.True(text.Contains("EMPLOYEEONE"), text)
        Assert.True(text.Contains("AAAPE1234E"), text)

        ' The register lists the year's certificates when the form opens again.
        Dim register = Ui.Run(Function()
                                  ' The form is closed and reopened through the menu because the
                                  ' check is that the register is filled when the form opens.
                                  f.Close()
                                  Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                                  f = Deductor.Child("frmForm130_16")
                                  ' The register is read inside the UI run, and only its joined
                                  ' text leaves it.
                                  Return SheetText(Field(Of FarPoint.Win.Spread.SheetView)(f, "sprRegister_Sheet1"))
                              End Function)
        Assert.True(register.Contains("EMPLOYEE ONE"), register)
        ' SaveAs must be set before the export, because the dialog handler answers the save dialog
        ' with this path.
        Steps.SaveAs = Path.Combine(OutDir, "register130.xls")
        ' ClickOnPage brings the button's tab page to the front before it clicks.
        Ui.Run(Sub() ClickOnPage(Ctl(Of Button)(f, "btnExportRegister")))
        ' The .xls file is read as plain text, so the check only needs the name to appear
        ' somewhere in the file.
        Assert.True(File.Exists(Steps.SaveAs) AndAlso File.ReadAllText(Steps.SaveAs).Contains("EMPLOYEE ONE"), String.Join(" | ", Ui.Messages))
        ' Closing the child forms lets the next test open its forms fresh.
        Deductor.CloseChildren()
    End Sub

    ' A manual certificate's employer and employee addresses, saved, picked again in the saved list,
    ' saved again and picked again, stay as typed, in the screen and in the tables.
    ' On a fresh database, where the form first creates the Part B table, the salary typed in
    ' Part B is saved with no error and comes back too, as does the regime answer
    ' N, which a second Save keeps in Part B.
    <Fact>
    Public Sub ManualCertificate_AddressesAndSalaryUnchangedByReopenAndSave()
        ' The deductor number is used below to read back the header, info and Part B rows.
        Dim no = Steps.Selected()
        ' Dropping the Part B table makes this form's first save create it, which is the case
        ' under test.
        Sql("Drop Table If Exists TDS_TRACES_Form_16New_PartB")
        Ui.Messages.Clear()
        ' The employer address is one line with commas; the employee address has a line break,
        ' which the info table stores as Address1 and Address2 ("12 MG ROAD|PUNE" below).
        Dim employer = "5 MG ROAD, PUNE, Pin-411001"
        Dim employee = "12 MG ROAD" & vbCrLf & "PUNE"
        Dim certNo As String = Nothing
        ' Opens the form through the menu on the manual route; with pick True it selects the saved
        ' certificate by its number, which loads it back into the screen, so certNo must already
        ' hold the number.
        Dim open = Function(pick As Boolean)
                       Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                       Dim f = Deductor.Child("frmForm130_16")
                       Ctl(Of RadioButton)(f, "radManual").Checked = True
                       If pick Then Ctl(Of ComboBox)(f, "cboCertificateList").SelectedValue = certNo
                       Return f
                   End Function
        Ui.Run(Sub()
                   Dim f = open(False)
                   ' New clears the screen for a fresh manual certificate and proposes its number.
                   Ctl(Of Button)(f, "btnNew").PerformClick()
                   Ctl(Of TextBox)(f, "txtEmployerAddress").Text = employer
                   Ctl(Of TextBox)(f, "txtEmployeeName").Text = "ADDRESS EMPLOYEE"
                   Ctl(Of TextBox)(f, "txtEmployeePAN").Text = "AAAPA1234A"
                   Ctl(Of TextBox)(f, "txtEmployeeAddress").Text = employee
                   Ctl(Of TextBox)(f, "txtSalaryA").Text = "840000"
                   Ctl(Of ComboBox)(f, "cboNewTaxRegime").SelectedItem = "N"
                   Ctl(Of Button)(f, "btnSave").PerformClick()
                   ' The number is read after Save, and this is the key that the later picks and
                   ' queries use.
                   certNo = Ctl(Of TextBox)(f, "txtCertificateNo").Text
                   f.Close()
                   f = open(True)
                   ' A second Save of the reloaded certificate must leave the addresses, salary
                   ' and regime as they were first typed.
                   Ctl(Of Button)(f, "btnSave").PerformClick()
                   f.Close()
                   f = open(True)
                   Assert.Equal(employer, Ctl(Of TextBox)(f, "txtEmployerAddress").Text)
                   Assert.Equal(employee, Ctl(Of TextBox)(f, "txtEmployeeAddress").Text)
                   Assert.Equal("840000", Ctl(Of TextBox)(f, "txtSalaryA").Text)
                   ' The combo's Text is compared because the regime was set through SelectedItem.
                   Assert.Equal("N", Ctl(Of ComboBox)(f, "cboNewTaxRegime").Text)
               End Sub)
        ' Any message starting with "Error", including one raised while the Part B table is being
        ' created, fails the test.
        Assert.False(Ui.Messages.Any(Function(m) m.StartsWith("Error")), String.Join(" | ", Ui.Messages))
        ' Manual certificates carry FormType '16New-Manual', which separates them from generated
        ' ones.
        Assert.Equal(employer, CStr(Sql("Select DeductorAddress1 From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & no & " And FormType='16New-Manual'")))
        Assert.Equal("12 MG ROAD|PUNE", CStr(Sql("Select Concat(Address1, '|', Address2) From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And CertificateNo='" & certNo & "'")))
        Assert.Equal("N", CStr(Sql("Select OptedNewRegime From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & no & " And CertificateNo='" & certNo & "'")))
        Deductor.CloseChildren()
    End Sub

    ' With ten manual certificates saved, New proposes number 11, not a repeat of 10.
    <Fact>
    Public Sub ManualCertificate_NewAfterTenSaved_ProposesEleven()
        ' The deductor number scopes the delete below.
        Dim no = Steps.Selected()
        ' Removing earlier manual certificates makes the numbering start from an empty list.
        Sql("Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And FormType='16New-Manual'")
        Dim proposed = Ui.Run(Function()
                                  Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                                  Dim f = Deductor.Child("frmForm130_16")
                                  Ctl(Of RadioButton)(f, "radManual").Checked = True
                                  Ctl(Of Button)(f, "btnNew").PerformClick()
                                  Dim first = Ctl(Of TextBox)(f, "txtCertificateNo").Text
                                  ' The first proposal's last character is dropped to get the
                                  ' prefix; with a proposal of P1, the prefix is P and the
                                  ' expected eleventh number is P11.
                                  Dim prefix = first.Substring(0, first.Length - 1)
                                  For n = 1 To 10
                                      ' The first pass reuses the New that was already clicked to
                                      ' read the first proposal.
                                      If n > 1 Then Ctl(Of Button)(f, "btnNew").PerformClick()
                                      Ctl(Of TextBox)(f, "txtEmployeeName").Text = "NUMBERED EMPLOYEE " & n
                                      ' n Mod 10 gives the digits 1 to 9 and then 0, so the ten
                                      ' PANs differ from one another.
                                      Ctl(Of TextBox)(f, "txtEmployeePAN").Text = "AAAPN123" & (n Mod 10) & "N"
                                      Ctl(Of Button)(f, "btnSave").PerformClick()
                                  Next
                                  Ctl(Of Button)(f, "btnNew").PerformClick()
                                  ' Prefix and proposal are joined with "|" so that one UI run can
                                  ' return both.
                                  Return prefix & "|" & Ctl(Of TextBox)(f, "txtCertificateNo").Text
                              End Function)
        Dim parts = proposed.Split("|"c)
        ' After ten saves the proposal must be the prefix plus 11.
        Assert.Equal(parts(0) & "11", parts(1))
        Deductor.CloseChildren()
    End Sub

    ' A section 10 allowance typed without its section number is saved with its amount.
    <Fact>
    Public Sub ManualCertificate_Section10AllowanceSaved()
        ' The number filters the allowance query.
        Dim no = Steps.Selected()
        Dim certNo As String = Nothing
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                   Dim f = Deductor.Child("frmForm130_16")
                   Ctl(Of RadioButton)(f, "radManual").Checked = True
                   Ctl(Of Button)(f, "btnNew").PerformClick()
                   Ctl(Of TextBox)(f, "txtEmployeeName").Text = "ALLOWANCE EMPLOYEE"
                   Ctl(Of TextBox)(f, "txtEmployeePAN").Text = "AAAPL1234L"
                   ' On the Section 10 sheet, column 2 holds the description and column 3 the
                   ' amount; no section number cell is filled.
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprSection10_Sheet1")
                   sheet.Cells(0, 2).Text = "Children education allowance"
                   sheet.Cells(0, 3).Value = 2400
                   Ctl(Of Button)(f, "btnSave").PerformClick()
                   ' The saved certificate number keys the allowance row checked below.
                   certNo = Ctl(Of TextBox)(f, "txtCertificateNo").Text
               End Sub)
        ' The amount must be stored against this certificate under the manual FormType.
        Assert.Equal("2400", CStr(Sql("Select Amount From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo=" & no & " And CertificateNo='" & certNo & "' And FormType='16New-Manual'")))
        Deductor.CloseChildren()
    End Sub

    ' On a database without the certificate table, a manual certificate saved on the form's first
    ' opening is listed in the register with no error.
    <Fact>
    Public Sub ManualCertificate_SavedOnAFreshDatabase_ListedInTheRegister()
        ' Only the selection is needed here, because the query below reads no deductor-specific
        ' rows.
        Steps.Selected()
        ' Dropping the certificate table makes the form's first opening run without it.
        Sql("Drop Table If Exists TDS_TRACES_Certificate_Info_16")
        Ui.Messages.Clear()
        Dim register = Ui.Run(Function()
                                  Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                                  Dim f = Deductor.Child("frmForm130_16")
                                  Ctl(Of RadioButton)(f, "radManual").Checked = True
                                  Ctl(Of Button)(f, "btnNew").PerformClick()
                                  Ctl(Of TextBox)(f, "txtEmployeeName").Text = "REGISTER EMPLOYEE"
                                  Ctl(Of TextBox)(f, "txtEmployeePAN").Text = "AAAPR1234R"
                                  ' This first Save is the one that must work without the table
                                  ' having existed.
                                  Ctl(Of Button)(f, "btnSave").PerformClick()
                                  ' Switching to 24Q and back to manual reloads the register for
                                  ' the manual route.
                                  Ctl(Of RadioButton)(f, "rad24Q").Checked = True
                                  Ctl(Of RadioButton)(f, "radManual").Checked = True
                                  Return SheetText(Field(Of FarPoint.Win.Spread.SheetView)(f, "sprRegister_Sheet1"))
                              End Function)
        ' The register text and the messages are both put in the failure text, so an error raised
        ' while saving is visible.
        Assert.True(register.Contains("REGISTER EMPLOYEE"), register & " | " & String.Join(" | ", Ui.Messages))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub CertificateFrom24Q_TakesTheAnnexureAndTheQuarterSavedThroughForm138()
        ' The number scopes EnterReturn and the queries below.
        Dim no = Steps.Selected()
        EnterReturn(no)
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                   Dim f = Deductor.Child("frmForm130_16")
                   ' Selecting 24Q makes generation read the year's Q4 annexure rather than the
                   ' computation.
                   Ctl(Of RadioButton)(f, "rad24Q").Checked = True
                   Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
               End Sub)
        Assert.True(Ui.Messages.SequenceEqual({"This will delete all existing generated certificate for the selected criterion and generate the certificate freshly. Do you want to continue?", "Certificate Generate Successfully"}), String.Join(" | ", Ui.Messages))
        ' 24Q certificates carry FormType '16New-24Q'; their tax is still the 7000 from the Form
        ' 138 row.
        Assert.Equal("7000", CStr(Sql("Select TotalTDSDeducted From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And FormType='16New-24Q' And DeducteePAN='AAAPE1234E'")))
        ' Part B takes the employee's salary from the year's Q4 annexure.
        Assert.Equal("1500000", CStr(Sql("Select SalaryA From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & no & " And FormType='16New-24Q' And EmployeePAN='AAAPE1234E'")))
        Deductor.CloseChildren()
    End Sub

    ' Two employees of one name and no PAN, each saved through the salary annexure, get their
    ' certificates with no error.
    <Fact>
    Public Sub Certificate_TwoEmployeesOfOneNameWithoutPAN_Generated()
        ' The number is used to clear the annual table below.
        Dim no = Steps.Selected()
        ' Clearing the annual table leaves only the two twin rows entered below.
        Sql("Delete From " & Annual & " Where AssesseeNo=" & no)
        For Each salary In {600000, 700000}
            ' Both rows share one name and the PAN text PANNOTAVBL, so the name and the PAN cannot
            ' tell them apart.
            Dim annexure = SalaryReturns.Annexure("EMPLOYEE TWIN", "PANNOTAVBL", salary)
            ' btnF5 saves the annexure, and its child forms are closed before the next row is
            ' entered.
            Ui.Run(Sub() Ctl(Of Button)(annexure, "btnF5").PerformClick())
            Deductor.CloseChildren()
        Next
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                   ' No route is chosen, so generation uses the computation route that is selected
                   ' when the form opens.
                   Ctl(Of Button)(Deductor.Child("frmForm130_16"), "btnGenerateCertificate").PerformClick()
               End Sub)
        ' Generation must end in success with no error message between the two.
        Assert.True(Ui.Messages.SequenceEqual({"This will delete all existing generated certificate for the selected criterion and generate the certificate freshly. Do you want to continue?", "Certificate Generate Successfully"}), String.Join(" | ", Ui.Messages))
        Deductor.CloseChildren()
    End Sub

    ' Where two annexure rows of one name and no PAN match a certificate, its Part B is saved with
    ' the figures of the last row, whose details stand, by both the 24Q and the computation routes.
    <Fact>
    Public Sub Certificate_TwoRowsOfOneName_PartBTakesTheLastRow()
        ' The number is used to clear and to query.
        Dim no = Steps.Selected()
        Sql("Delete From " & Annual & " Where AssesseeNo=" & no)
        For Each salary In {600000, 700000}
            ' The second pass saves 700000, and this is the row whose figures Part B must carry.
            Dim annexure = SalaryReturns.Annexure("EMPLOYEE PAIR", "PANNOTAVBL", salary)
            Ui.Run(Sub() Ctl(Of Button)(annexure, "btnF5").PerformClick())
            Deductor.CloseChildren()
        Next
        ' Each route generates in turn; the form is reopened for each because CloseChildren closes
        ' it after every run.
        For Each route In {"rad24Q", "radComputation"}
            Ui.Run(Sub()
                       Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                       Dim f = Deductor.Child("frmForm130_16")
                       Ctl(Of RadioButton)(f, route).Checked = True
                       Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
                   End Sub)
            Deductor.CloseChildren()
        Next
        ' Only Part B rows whose certificate exists in the info table count; the expected text
        ' holds four such rows across the 24Q and Corporate types, each with the second row's
        ' 700000.
        Assert.Equal("700000|700000|700000|700000", CStr(Sql("Select Group_Concat(SalaryA Separator '|') From TDS_TRACES_Form_16New_PartB p Where AssesseeNo=" & no &
            " And FormType In ('16New-24Q','16New-Corporate') And Exists (Select 1 From TDS_TRACES_Certificate_Info_16 i Where i.AssesseeNo=p.AssesseeNo And i.FormType=p.FormType And i.CertificateNo=p.CertificateNo)")))
    End Sub

    ' The employee's Q1 salary row saved through Form 138 (tax 7000) and the year's computation
    ' saved through the Q4 salary annexure.
    Private Shared Sub EnterReturn(no As Long)
        ' The annual table is cleared for this deductor only, so other deductors' rows stay.
        Sql("Delete From " & Annual & " Where AssesseeNo=" & no)
        Sql("Delete From " & Quarterly & " Where AssesseeNo=" & no)
        ' One Form 138 row for the PAN, of 300000 with tax 7000; the tests assert that 7000 as the
        ' certificate's total deducted.
        SalaryReturns.Form138("AAAPE1234E", "30/04/2026", 300000, 7000)
        ' The annexure salary of 1500000 is what the 24Q route must copy into Part B's SalaryA.
        Dim annexure = SalaryReturns.Annexure("EMPLOYEE ONE", "AAAPE1234E", 1500000)
        ' Saves the annexure, which writes the row into the annual table.
        Ui.Run(Sub() Ctl(Of Button)(annexure, "btnF5").PerformClick())
        Deductor.CloseChildren()
    End Sub

    ' A year whose Q4 salary annexure table is not there gets the form's refusal, and no word
    ' of success.
    <Fact>
    Public Sub CertificateFrom24Q_WithoutTheAnnexure_IsRefused()
        ' Only the selection is needed; nothing is deleted for the deductor.
        Steps.Selected()
        Ui.Messages.Clear()
        ' The table is renamed rather than dropped so that Finally can restore it with its rows.
        Sql("Rename Table " & Annual & " To " & Annual & "_kept")
        Try
            Ui.Run(Sub()
                       Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick()
                       Dim f = Deductor.Child("frmForm130_16")
                       Ctl(Of RadioButton)(f, "rad24Q").Checked = True
                       Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
                   End Sub)
            ' Assert.Equal on arrays compares them element by element: the confirmation and then
            ' the refusal, and no success message.
            Assert.Equal({"This will delete all existing generated certificate for the selected criterion and generate the certificate freshly. Do you want to continue?",
                          "Form 24Q - Quarter-4- Salary Annexure not present for the selected AY. Certificate can not be generated"}, Ui.Messages)
        Finally
            ' Restored even when the assertion fails; otherwise every later test would run without
            ' the annual table.
            Sql("Rename Table " & Annual & "_kept To " & Annual)
            Deductor.CloseChildren()
        End Try
    End Sub
End Class
