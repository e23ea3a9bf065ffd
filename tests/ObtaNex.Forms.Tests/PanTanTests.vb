' The PAN applications (49A, 49AA), the PAN correction request and the TAN application
' (49B) from the Forms menu: filled for the selected assessee, saved to their tables and printed
' through the report stand-in (49A and the correction in their report layout, the "old form"
' choice; their other layout fills NSDL's PDF).
Public Class PanTanTests
    <Theory>
    <InlineData("PANFormToolStripMenuItem_Click", "frmForm49A", "txtAbbreviation", "TDS_Form49A", "CardName", "chkOldForm")>
    <InlineData("PANForm49AAToolStripMenuItem_Click", "frmForm49AA", "txtAbbreviation", "TDS_Form49AA", "CardName", "")>
    <InlineData("PANCorrectionToolStripMenuItem_Click", "frmPANCorrectionForm", "txtCardName", "TDS_NewPANForm", "NameOnPANCard", "chkViewOldForm")>
    <InlineData("TANFormToolStripMenuItem_Click", "frmForm49B", "txtNameOfApplicant", "TDS_Form49B", "ApplicantName", "")>
    Public Sub Application_IsSavedAndPrinted(menu As String, form As String, nameBox As String, table As String, column As String, reportLayout As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Dim name = "APPLICANT " & (DateTime.Now.Ticks Mod 100000).ToString()
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, nameBox, name)
                   Press(f, "btnSave")
               End Sub)
        Assert.NotNull(Sql("Select AssesseeNo from " & table & " where AssesseeNo=" & no & " and " & column & "='" & name & "'"))
        If reportLayout <> "" Then Ui.Run(Sub() Field(Of CheckBox)(f, reportLayout).Checked = True)
        Ui.Run(Sub() Press(f, "btnPrint"))
        Assert.NotNull(OpenForm("frmPrint"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmPrint")
        CloseForm(form)
    End Sub

    ' On a new database a PAN correction's mother's name and its Mother's name tick are saved, and
    ' come back when it is picked again.
    <Fact>
    Public Sub PANCorrection_MothersName_IsReadBack()
        TheAssessee()
        Sql("Drop Table If Exists TDS_NewPANForm")
        Dim f = OpenByMenu("PANCorrectionToolStripMenuItem_Click", "frmPANCorrectionForm")
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtCardName", "MOTHER TICKED")
                   SetText(f, "txtMotherLastName", "DEVI")
                   Field(Of CheckBox)(f, "chkMotherName").Checked = True
                   Press(f, "btnSave")
               End Sub)
        CloseForm("frmPANCorrectionForm")
        f = OpenByMenu("PANCorrectionToolStripMenuItem_Click", "frmPANCorrectionForm")
        Ui.Run(Sub()
                   Dim list = Field(Of ComboBox)(f, "cboPendingPAN")
                   list.SelectedIndex = list.FindStringExact("MOTHER TICKED")
               End Sub)
        Assert.Equal("DEVI", Ui.Run(Function() Field(Of Control)(f, "txtMotherLastName").Text))
        Assert.True(Ui.Run(Function() Field(Of CheckBox)(f, "chkMotherName").Checked AndAlso Not Field(Of CheckBox)(f, "chkFatherName").Checked))
        CloseForm("frmPANCorrectionForm")
    End Sub

    ' A PAN correction printed in its report layout shows the mother's first and middle names
    ' after her last name (boxes 26 and 51 of her row).
    <Fact>
    Public Sub PANCorrection_MothersFirstAndMiddleName_ArePrinted()
        TheAssessee()
        Dim f = OpenByMenu("PANCorrectionToolStripMenuItem_Click", "frmPANCorrectionForm")
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtCardName", "MOTHER PRINTED")
                   SetText(f, "txtMotherLastName", "DEVI")
                   SetText(f, "txtMotherFirstName", "SITA")
                   SetText(f, "txtMotherMiddleName", "RANI")
                   Field(Of CheckBox)(f, "chkViewOldForm").Checked = True
                   Press(f, "btnPrint")
               End Sub)
        Assert.Equal("S R", ReportText("txtR26") & " " & ReportText("txtR51"))
        CloseForm("frmPrint")
        CloseForm("frmPANCorrectionForm")
    End Sub

    ' On a new database (the form makes its table when it opens) 49A's first save is kept, and
    ' loaded when the form is opened again.
    <Fact>
    Public Sub Form49A_IsSavedTheFirstTime()
        Dim no = TheAssessee()
        Sql("Drop Table If Exists TDS_Form49A")
        Dim f = OpenByMenu("PANFormToolStripMenuItem_Click", "frmForm49A")
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtAbbreviation", "FIRST APPLICANT")
                   Press(f, "btnSave")
               End Sub)
        Assert.True(Sql("Select AssesseeNo from TDS_Form49A where AssesseeNo=" & no & " and CardName='FIRST APPLICANT'") IsNot Nothing, String.Join(" | ", Ui.Messages))
        CloseForm("frmForm49A")
        ' Opened again, the one saved application is loaded.
        f = OpenByMenu("PANFormToolStripMenuItem_Click", "frmForm49A")
        Assert.Equal("FIRST APPLICANT", Ui.Run(Function() Field(Of Control)(f, "txtAbbreviation").Text))
        CloseForm("frmForm49A")
    End Sub

    ' A 49A with Salary, House property and Business ticked is saved; picked again it brings back
    ' its ticks and what the load reads after them (capacity).
    <Fact>
    Public Sub Form49A_IncomeTicks_AreSavedAndReadBack()
        Dim ticks = {"chkSalary", "chkHouse", "chkBusiness"}
        Dim name = "INCOME " & (DateTime.Now.Ticks Mod 100000).ToString()
        Dim f = OpenByMenu("PANFormToolStripMenuItem_Click", "frmForm49A")
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtAbbreviation", name)
                   SetText(f, "txtCapacity", name)
                   For Each tick In ticks
                       Field(Of CheckBox)(f, tick).Checked = True
                   Next
                   Press(f, "btnSave")
               End Sub)
        CloseForm("frmForm49A")
        f = OpenByMenu("PANFormToolStripMenuItem_Click", "frmForm49A")
        Ui.Run(Sub()
                   Dim saved = Field(Of ComboBox)(f, "cboPendingPAN")
                   saved.SelectedIndex = saved.FindStringExact(name)
               End Sub)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        Assert.True(Ui.Run(Function() ticks.All(Function(t) Field(Of CheckBox)(f, t).Checked)))
        Assert.Equal(name, Ui.Run(Function() Field(Of Control)(f, "txtCapacity").Text))
        CloseForm("frmForm49A")
    End Sub

    ' A saved 49A whose Salary tick is taken off and saved again is stored without Salary.
    <Fact>
    Public Sub Form49A_UntickedIncome_IsSavedUnticked()
        Dim name = "UNTICK " & (DateTime.Now.Ticks Mod 100000).ToString()
        Dim f = OpenByMenu("PANFormToolStripMenuItem_Click", "frmForm49A")
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtAbbreviation", name)
                   Field(Of CheckBox)(f, "chkSalary").Checked = True
                   Press(f, "btnSave")
                   Field(Of CheckBox)(f, "chkSalary").Checked = False
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal(1L, CLng(Sql("Select count(*) from TDS_Form49A where CardName='" & name & "'")))
        Assert.Equal(0L, CLng(Sql("Select SalEmp+0 from TDS_Form49A where CardName='" & name & "'")))
        CloseForm("frmForm49A")
    End Sub

    ' A picked 49A applicant shows only its own answers, not those of the one shown before.
    <Fact>
    Public Sub Form49A_PickedApplicant_ShowsOnlyItsOwnAnswers()
        Dim f = OpenByMenu("PANFormToolStripMenuItem_Click", "frmForm49A")
        Dim a = "A " & (DateTime.Now.Ticks Mod 100000).ToString(), b = "B" & a
        Dim ticksOfA = {"chkSalary", "chkHouse", "chkBusiness", "chkRepPrefix1"}
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtAbbreviation", a)
                   For Each tick In ticksOfA
                       Field(Of CheckBox)(f, tick).Checked = True
                   Next
                   Press(f, "btnSave")
                   Press(f, "btnNew")
                   SetText(f, "txtAbbreviation", b)
                   Field(Of CheckBox)(f, "chkSexMale").Checked = True
                   Field(Of CheckBox)(f, "chkOtherSource").Checked = True
                   Press(f, "btnSave")
               End Sub)
        CloseForm("frmForm49A")
        f = OpenByMenu("PANFormToolStripMenuItem_Click", "frmForm49A")
        Ui.Run(Sub()
                   Dim c = Field(Of ComboBox)(f, "cboPendingPAN")
                   c.SelectedIndex = c.FindStringExact(a)
                   c.SelectedIndex = c.FindStringExact(b)
               End Sub)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        Assert.False(Ui.Run(Function() ticksOfA.Any(Function(t) Field(Of CheckBox)(f, t).Checked)))
        CloseForm("frmForm49A")
    End Sub

    ' 49AA saves a ticked answer as its box's caption; the load reads "Yes" back as Yes.
    <Fact>
    Public Sub Form49AA_TickedYes_IsSavedAsYes()
        Dim f = OpenByMenu("PANForm49AAToolStripMenuItem_Click", "frmForm49AA")
        Dim name = "YES " & (DateTime.Now.Ticks Mod 100000).ToString()
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtAbbreviation", name)
                   Field(Of CheckBox)(f, "chkControlYes").Checked = True
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal("Yes", CStr(Sql("Select Control from TDS_Form49AA where CardName='" & name & "'")).Trim())
        CloseForm("frmForm49AA")
    End Sub

    ' On a new database a saved 49AA comes back whole when reopened (income tick, other name No,
    ' state), and its print ticks the marital status and the parent's name chosen.
    <Fact>
    Public Sub Form49AA_Reopened_IsReadBackAndPrinted()
        Sql("Drop Table If Exists TDS_Form49AA")
        Dim f = OpenByMenu("PANForm49AAToolStripMenuItem_Click", "frmForm49AA")
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtAbbreviation", "READ BACK")
                   For Each tick In {"chkSalary", "chkOtherNameNo", "chkSexMale", "chkMothersName", "chkIndividual"}
                       Field(Of CheckBox)(f, tick).Checked = True
                   Next
                   SetText(f, "cboResState", "MAHARASHTRA")
                   SetText(f, "cboMaritalStatus", "Married")
                   Press(f, "btnSave")
               End Sub)
        CloseForm("frmForm49AA")
        ' Opened again, the one saved applicant is loaded.
        f = OpenByMenu("PANForm49AAToolStripMenuItem_Click", "frmForm49AA")
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        Assert.True(Ui.Run(Function() Field(Of CheckBox)(f, "chkSalary").Checked AndAlso Field(Of CheckBox)(f, "chkOtherNameNo").Checked))
        Assert.Equal("MAHARASHTRA", Ui.Run(Function() Field(Of ComboBox)(f, "cboResState").Text))
        Ui.Run(Sub() Press(f, "btnPrint"))
        Assert.Equal("ü ü", ReportText("txtMarried") & " " & ReportText("txtMother"))
        CloseForm("frmPrint")
        CloseForm("frmForm49AA")
    End Sub

    ' A picked 49AA applicant shows only its own answers, not those of the one shown before, and
    ' Save then updates it.
    <Fact>
    Public Sub Form49AA_PickedApplicant_ShowsOnlyItsOwnAnswers()
        Dim f = OpenByMenu("PANForm49AAToolStripMenuItem_Click", "frmForm49AA")
        Dim a = "A " & (DateTime.Now.Ticks Mod 100000).ToString(), b = "B" & a
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtAbbreviation", a)
                   For Each tick In {"chkSexFemale", "chkSalary", "chkHouse"}
                       Field(Of CheckBox)(f, tick).Checked = True
                   Next
                   SetText(f, "cboResCountryName", "CANADA-1")
                   Press(f, "btnSave")
                   Press(f, "btnNew")
                   SetText(f, "txtAbbreviation", b)
                   Field(Of CheckBox)(f, "chkSexMale").Checked = True
                   Field(Of CheckBox)(f, "chkBusiness").Checked = True
                   Press(f, "btnSave")
               End Sub)
        CloseForm("frmForm49AA")
        f = OpenByMenu("PANForm49AAToolStripMenuItem_Click", "frmForm49AA")
        Ui.Run(Sub()
                   Dim c = Field(Of ComboBox)(f, "cboPendingPAN")
                   c.SelectedIndex = c.FindStringExact(a)
                   c.SelectedIndex = c.FindStringExact(b)
                   Assert.False(Field(Of CheckBox)(f, "chkSalary").Checked Or Field(Of CheckBox)(f, "chkHouse").Checked Or Field(Of CheckBox)(f, "chkSexFemale").Checked)
                   Assert.Equal("", Field(Of ComboBox)(f, "cboResCountryName").Text)
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal(1L, CLng(Sql("Select count(*) from TDS_Form49AA where CardName='" & b & "'")))
        CloseForm("frmForm49AA")
    End Sub

    ' A TAN application saved with its AO code, area code and a "State Government" tick shows its
    ' own area code when it is loaded after the save; untick the box and save again, and the tick
    ' is gone from the saved application.
    <Fact>
    Public Sub Form49B_AreaCodeIsReadBack_AndAClearedTickStaysCleared()
        TheAssessee()
        Dim f = OpenByMenu("TANFormToolStripMenuItem_Click", "frmForm49B")
        Dim name = "TAN APPLICANT " & (DateTime.Now.Ticks Mod 100000).ToString()
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtNameOfApplicant", name)
                   SetText(f, "txtAOCode", "PNE")
                   SetText(f, "txtAreaCode", "WR")
                   Field(Of CheckBox)(f, "chkCentralStateGovt1").Checked = True
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal("WR", Ui.Run(Function() Field(Of Control)(f, "txtAreaCode").Text))
        Assert.Equal("State Government", CStr(Sql("Select CentralStateGovtTick from TDS_Form49B where ApplicantName='" & name & "'")))
        Ui.Run(Sub()
                   Field(Of CheckBox)(f, "chkCentralStateGovt1").Checked = False
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal(1L, CLng(Sql("Select count(*) from TDS_Form49B where ApplicantName='" & name & "' and CentralStateGovtTick is null")))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmForm49B")
    End Sub

    ' A TAN correction that changes the address (section 3 ticked), then New: the next correction
    ' starts with no section ticked.
    <Fact>
    Public Sub TANCorrection_New_StartsWithNoSectionTicked()
        TheAssessee()
        Dim f = OpenByMenu("TANCorrectionToolStripMenuItem_Click", "frmTANDataCorrectionForm")
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtTAN", "PNEZ12345Q")
                   Field(Of CheckBox)(f, "chk3").Checked = True
                   Press(f, "btnNew")
               End Sub)
        Assert.False(Ui.Run(Function() Field(Of CheckBox)(f, "chk3").Checked), "3. Address still ticked after New")
        CloseForm("frmTANDataCorrectionForm")
    End Sub

    ' A correction for a company branch (its M/s. title ticked) that also changes the nationality,
    ' PAN and other TANs, then New: the next correction starts with none of those boxes ticked.
    <Fact>
    Public Sub TANCorrection_New_ClearsTheBranchTitleAndLaterSections()
        TheAssessee()
        Dim f = OpenByMenu("TANCorrectionToolStripMenuItem_Click", "frmTANDataCorrectionForm")
        Dim boxes = {"chkCoBranchDivision4", "chkCompany4", "chk4", "chk5", "chk6"}
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtTAN", "PNEZ12345Q")
                   For Each b In boxes
                       Field(Of CheckBox)(f, b).Checked = True
                   Next
                   Press(f, "btnNew")
               End Sub)
        Assert.Empty(Ui.Run(Function() boxes.Where(Function(b) Field(Of CheckBox)(f, b).Checked).ToArray()))
        CloseForm("frmTANDataCorrectionForm")
    End Sub
End Class

' The PAN applications keep a name for the card: without one nothing is saved.
Public Class PanRuleTests
    <Theory>
    <InlineData("PANFormToolStripMenuItem_Click", "frmForm49A", "TDS_Form49A")>
    <InlineData("PANForm49AAToolStripMenuItem_Click", "frmForm49AA", "TDS_Form49AA")>
    Public Sub Application_WithoutTheCardName_IsNotSaved(menu As String, form As String, table As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Dim before = CLng(Sql("Select count(*) from " & table & " where AssesseeNo=" & no))
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtAbbreviation", "")
                   Press(f, "btnSave")
               End Sub)
        Assert.Contains("Abbrevation should not be blank", Ui.Messages)
        Assert.Equal(before, CLng(Sql("Select count(*) from " & table & " where AssesseeNo=" & no)))
        CloseForm(form)
    End Sub
End Class

' 49A in NSDL's layout and the PAN correction in the new format are written on their blank
' PDF forms, which ship beside the exe.
Public Class PanPdfTests
    <Theory>
    <InlineData("PANFormToolStripMenuItem_Click", "frmForm49A", "txtAbbreviation", "Form49A_NSDL-F.pdf")>
    <InlineData("PANCorrectionToolStripMenuItem_Click", "frmPANCorrectionForm", "txtCardName", "PAN CRF.pdf")>
    Public Sub Application_IsPrintedOnItsPdfForm(menu As String, form As String, nameBox As String, pdf As String)
        TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Dim file = Path.Combine(Application.StartupPath, "Temp", SystemInformation.ComputerName & "-1", pdf)
        IO.File.Delete(file)
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, nameBox, "PDF APPLICANT")
                   Press(f, "btnPreview")
               End Sub)
        Assert.True(IO.File.Exists(file), "no PDF; messages: " & String.Join(" | ", Ui.Messages))
        CloseForm(form)
    End Sub

    ' A name for the ID card longer than 50 characters takes a third row on the correction's PDF
    ' form (y 135), rather than being drawn over characters 26 to 50 (y 148).
    <Fact>
    Public Sub PANCorrection_LongIdCardName_TakesAThirdRow()
        TheAssessee()
        Dim f = OpenByMenu("PANCorrectionToolStripMenuItem_Click", "frmPANCorrectionForm")
        Dim file = Path.Combine(Application.StartupPath, "Temp", SystemInformation.ComputerName & "-1", "PAN CRF.pdf")
        IO.File.Delete(file)
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtCardName", "PDF APPLICANT")
                   SetText(f, "txtAadharName", New String("A"c, 50) & "Z")
                   Press(f, "btnPreview")
               End Sub)
        Dim page = Text.Encoding.ASCII.GetString(New iTextSharp.text.pdf.PdfReader(file).GetPageContent(1))
        Assert.Matches(" 135 Tm\s*\(Z\)", page)
        CloseForm("frmPANCorrectionForm")
    End Sub
End Class
