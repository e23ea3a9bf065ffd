' Form 131 (16A, non-salary TDS certificate) and Form 133 (27D, TCS certificate): each generated
' from its saved return (Form 140, Form 143), previewed through the report, exported to PDF, and
' listed in the register, which exports. The two forms share these steps. Form 131 is also
' generated from a Form 144 (27Q) quarter.
Public Class Form131Tests
    <Fact>
    Public Sub Form131_FromForm140_GeneratedPreviewedExportedAndRegistered()
        ' The deductor number scopes Returns.Clear and the annexure sum.
        Dim no = Steps.Selected()
        ' The Q1 return entered through Form 140 with a challan prepared for its row.
        Returns.Clear(no)
        ' Form140 saves the 50000 row, and PrepareChallan prepares a challan for the row on the
        ' form it returns.
        Returns.PrepareChallan(Returns.Form140(50000))
        Deductor.CloseChildren()
        ' Generates on the 26Q route from the first quarter into TDS_Form16A and expects SUPPLIER
        ' ONE with tax 1000.
        QuarterCertificate(no, "Form16ASoftwareToolStripMenuItem", "frmForm131_16A", "rad26Q", "TDS_Form16A", "SUPPLIER ONE", "AAAPS1234S")
        ' The row's challan reaches the certificate's annexure.
        Assert.Equal("1000", CStr(Sql("Select Sum(TotalTaxDeposited) From TDS_Form16A_AnnexureII Where AssesseeNo=" & no & " And Quarter='Quarter-1'")))
    End Sub

    <Fact>
    Public Sub Form131_FromForm144_Generated()
        ' The number scopes the deletes and queries.
        Dim no = Steps.Selected()
        ' The second quarter (the Form 140 test sums the first's annexure) entered through Form 144:
        ' one row of 1000 tax, a challan prepared for it.
        Returns.Clear(no)
        ' Earlier Form 144 rows are removed, so the second quarter holds only the row entered
        ' below.
        Sql("Delete From TDSForm144_NonResidentTDSTransaction_2026_2027 Where AssesseeNo=" & no)
        ' The label lbl27Q2 chooses the second quarter's entry; the row is 50000 with tax 1000.
        Dim f = Returns.Form144("lbl27Q2", "20/08/2026", 50000, 1000)
        Returns.PrepareChallan(f)
        Deductor.CloseChildren()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16ASoftwareToolStripMenuItem").PerformClick()
                   Dim c = Deductor.Child("frmForm131_16A")
                   Ctl(Of RadioButton)(c, "rad27Q").Checked = True
                   ' Index 1 is the second quarter, matching the row entered through Form 144.
                   Ctl(Of ComboBox)(c, "cboQuarter").SelectedIndex = 1
                   ' A receipt number must be given, or generation is refused (see RuleTests).
                   Ctl(Of TextBox)(c, "txtReceiptNumber").Text = "QQRRSSTT"
                   Ctl(Of Button)(c, "btnGenerateCertificate").PerformClick()
               End Sub)
        ' Assert.True with a message is used so that a failure shows the UI messages; 27Q
        ' certificates are marked '27Q' in CertificateGeneratedFrom.
        Assert.True("1000" = CStr(Sql("Select TotalTaxDeducted From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='27Q'")), String.Join(" | ", Ui.Messages))
        Assert.Equal("1000", CStr(Sql("Select Sum(TotalTaxDeposited) From TDS_Form16A_AnnexureII Where AssesseeNo=" & no & " And Quarter='Quarter-2'")))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub Form131_FromComputation_NoPANDeducteeOfTheSameName_GetsOwnCertificate()
        ' The number scopes the queries.
        Dim no = Steps.Selected()
        ' SUPPLIER ONE with its PAN (tax 1000), and a deductee of the same name without one (tax 4000).
        Returns.Clear(no)
        ' The supplier row of tax 1000 is saved by Form140; the returned form then takes a second
        ' row edited in place.
        Dim f = Returns.Form140(50000)
        Ui.Run(Sub()
                   ' The (row, column) positions below follow the entry sheet's layout; they set a
                   ' name equal to the supplier's, PAN text PANNOTAVBL, the dates, the section, an
                   ' amount of 20000 and a tax of 4000.
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   sheet.Cells(2, 1).Value = "SUPPLIER ONE"
                   sheet.Cells(4, 5).Value = "PANNOTAVBL"
                   sheet.Cells(1, 1).Value = "15/05/2026"
                   sheet.Cells(0, 1).Value = "15/05/2026"
                   sheet.Cells(3, 1).Value = "Contractor-94C"
                   sheet.Cells(4, 1).Value = 20000
                   sheet.Cells(3, 3).Value = 4000
                   sheet.Cells(0, 5).Value = 4000
                   sheet.Cells(6, 3).Value = "Y"
                   ' btnF5 saves the edited sheet as part of the return.
                   Ctl(Of Button)(f, "btnF5").PerformClick()
               End Sub)
        Deductor.CloseChildren()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16ASoftwareToolStripMenuItem").PerformClick()
                   Dim c = Deductor.Child("frmForm131_16A")
                   ' radCorporate generates from the non-salary computation, and its certificates
                   ' are marked 'NonSalaryComputation'.
                   Ctl(Of RadioButton)(c, "radCorporate").Checked = True
                   Ctl(Of ComboBox)(c, "cboQuarter").SelectedIndex = 0
                   Ctl(Of TextBox)(c, "txtReceiptNumber").Text = "QQRRSSTT"
                   Ctl(Of Button)(c, "btnGenerateCertificate").PerformClick()
               End Sub)
        ' The deductee with PANNOTAVBL must get a certificate of its own with tax 4000, not merged
        ' into the supplier's by name.
        Assert.True("4000" = CStr(Sql("Select TotalTaxDeducted From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='NonSalaryComputation' And DeducteePAN='PANNOTAVBL'")), String.Join(" | ", Ui.Messages))
        ' The supplier keeps its own 1000.
        Assert.Equal("1000", CStr(Sql("Select TotalTaxDeducted From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='NonSalaryComputation' And DeducteePAN='AAAPS1234S'")))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub Form131_Register_SavesCustomNumber()
        ' The number scopes Returns.Clear and the query.
        Dim no = Steps.Selected()
        Returns.Clear(no)
        ' No challan is prepared here, because only the certificate number is checked.
        Returns.Form140(50000)
        Deductor.CloseChildren()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16ASoftwareToolStripMenuItem").PerformClick()
                   Dim c = Deductor.Child("frmForm131_16A")
                   Ctl(Of RadioButton)(c, "rad26Q").Checked = True
                   Ctl(Of ComboBox)(c, "cboQuarter").SelectedIndex = 0
                   Ctl(Of TextBox)(c, "txtReceiptNumber").Text = "QQRRSSTT"
                   Ctl(Of Button)(c, "btnGenerateCertificate").PerformClick()
                   ' The register lists the quarter again; the user types a number of their own and saves.
                   Ctl(Of ComboBox)(c, "cboQuarter").SelectedIndex = 1
                   Ctl(Of ComboBox)(c, "cboQuarter").SelectedIndex = 0
                   ' Column 4 of the register's first row takes the user's own certificate number.
                   Field(Of FarPoint.Win.Spread.SheetView)(c, "sprRegister_Sheet1").Cells(0, 4).Text = "TDS/16A/0001"
                   ClickOnPage(Ctl(Of Button)(c, "btnSaveCustomNoAndStatus"))
               End Sub)
        ' The custom number must replace the stored CertificateNumber of the 26Q certificate.
        Assert.True("TDS/16A/0001" = CStr(Sql("Select CertificateNumber From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='26Q'")), String.Join(" | ", Ui.Messages))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub Form133_GeneratedPreviewedExportedAndRegistered()
        ' The number scopes the delete and the shared checks.
        Dim no = Steps.Selected()
        ' Removing this deductor's earlier TCS rows leaves only the collectee row entered below.
        Sql("Delete From TDSForm143_NonSalaryTCSTransaction_2026_2027 Where AssesseeNo=" & no)
        ' The Q1 return entered through Form 143: one collectee row, its tax 1000.
        SalaryReturns.Form143(50000)
        Deductor.CloseChildren()
        ' Form 133 runs on the Corporate route and stores its certificates in TDS_Form27D, with
        ' BUYER ONE and tax 1000 expected.
        QuarterCertificate(no, "Form27DToolStripMenuItem", "frmForm133_27D", "radCorporate", "TDS_Form27D", "BUYER ONE", "AAAPB1234B")
    End Sub

    ' A Form 133 certificate typed in by hand (Others) and saved is stored with its collectee.
    <Fact>
    Public Sub Form133_ManualCertificate_Saved()
        ' Earlier rows for this PAN are removed, so the query reads a single row.
        Dim no = Steps.Selected()
        Sql("Delete From TDS_Form27D Where AssesseeNo=" & no & " And DeducteePAN='AAAPB5678B'")
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form27DToolStripMenuItem").PerformClick()
                   Dim f = Deductor.Child("frmForm133_27D")
                   Ctl(Of RadioButton)(f, "radManual").Checked = True
                   ' On the manual route, Generate opens a blank certificate for typing in rather
                   ' than generating from a return.
                   Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
                   Ctl(Of TextBox)(f, "txtDeducteeName").Text = "BUYER TWO"
                   Ctl(Of TextBox)(f, "txtDeducteePAN").Text = "AAAPB5678B"
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        ' Manual Form 133 certificates are marked 'Others' in CertificateGeneratedFrom.
        Assert.True("BUYER TWO|Others" = CStr(Sql("Select Concat(DeducteeName, '|', CertificateGeneratedFrom) From TDS_Form27D Where AssesseeNo=" & no & " And DeducteePAN='AAAPB5678B'")), String.Join(" | ", Ui.Messages))
        Deductor.CloseChildren()
    End Sub

    ' The previewed Form 133 certificate shows the deductor's PAN in its deductor PAN box.
    <Fact>
    Public Sub Form133_Preview_ShowsDeductorPAN()
        ' The deductor chosen here supplies the PAN that the preview must show.
        Steps.Selected()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form27DToolStripMenuItem").PerformClick()
                   Dim f = Deductor.Child("frmForm133_27D")
                   Ctl(Of RadioButton)(f, "radManual").Checked = True
                   Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
                   Ctl(Of Button)(f, "btnPreview").PerformClick()
               End Sub)
        ' With whitespace stripped, the PDF text must hold the deductor PAN box's label directly
        ' followed by the deductor's PAN.
        Assert.Contains("txtDeductorPAN:" & Deductor.Pan, PdfText(Steps.ExportPreview("frmForm133_27D")))
        Deductor.CloseChildren()
    End Sub

    ''' <summary>
    ''' Shared by Form 131 and Form 133: generates the first quarter's certificates on the given
    ''' route, then checks the list, the tax of 1000, the preview PDF, the register, and the
    ''' register's export file and message.
    ''' </summary>
    Private Shared Sub QuarterCertificate(no As Long, menuItem As String, formName As String, route As String, certificates As String,
                                          name As String, pan As String)
        Ui.Messages.Clear()
        Dim f As Form = Nothing
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), menuItem).PerformClick()
                   f = Deductor.Child(formName)
                   Ctl(Of RadioButton)(f, route).Checked = True
                   Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                   Ctl(Of TextBox)(f, "txtReceiptNumber").Text = "QQRRSSTT"
                   Ctl(Of Button)(f, "btnGenerateCertificate").PerformClick()
               End Sub)
        ' The list text is read in a UI run of its own and must equal the first deductee's name.
        Dim list = Ui.Run(Function() Ctl(Of ComboBox)(f, "cboCertificateList").Text)
        Assert.True(list = name, list & " | " & String.Join(" | ", Ui.Messages))
        Assert.Equal("1000", CStr(Sql("Select TotalTaxDeducted From " & certificates & " Where AssesseeNo=" & no & " And DeducteePAN='" & pan & "'")))

        Ui.Run(Sub() Ctl(Of Button)(f, "btnPreview").PerformClick())
        Dim text = PdfText(Steps.ExportPreview(formName))
        ' Spaces are removed from the name because PdfText strips whitespace.
        Assert.True(text.Contains(name.Replace(" ", "")), text)
        Assert.True(text.Contains(pan), text)

        ' The register lists the quarter's certificates when the quarter is chosen again.
        Dim register = Ui.Run(Function()
                                  ' Moving to quarter two and back to quarter one is what refills
                                  ' the register.
                                  Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 1
                                  Ctl(Of ComboBox)(f, "cboQuarter").SelectedIndex = 0
                                  Return SheetText(Field(Of FarPoint.Win.Spread.SheetView)(f, "sprRegister_Sheet1"))
                              End Function)
        Assert.Contains(name, register)
        ' The file is named per form, so the Form 131 and Form 133 exports do not overwrite each
        ' other.
        Steps.SaveAs = Path.Combine(OutDir, "register" & formName & ".xls")
        Ui.Run(Sub() ClickOnPage(Ctl(Of Button)(f, "btnExportRegister")))
        Assert.True(File.Exists(Steps.SaveAs) AndAlso File.ReadAllText(Steps.SaveAs).Contains(name), String.Join(" | ", Ui.Messages))
        ' The export must also report success through its message.
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Report Successfully exported"))
        Deductor.CloseChildren()
    End Sub
End Class
