' Certificates from the software's data: Form 27D (TCS) generated from a 27EQ collection saved in the
' TCS computation (its F11), previewed through the report stand-in; the bulk PDF export is held back
' in the unlicensed demo with the form's message. Also from the 27EQ return itself (Form 27D, From
' 27EQ): its collections and challans as the return form saved them; Form 16A likewise from the 26Q
' and 27Q returns (From 140(26Q), From 144(27Q)). Certificates prepared by hand
' are saved apart and previewed together.
Public Class CertificateTests
    <Fact>
    Public Sub Form27D_GeneratedFromTheTcsComputationAndPreviewed()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl27EQ1_Click"))
        Dim tcs = OpenForm("frmNonSalaryTCS")
        Dim fy = Ui.Run(Function() Field(Of Control)(tcs, "lblFY").Text)
        Ui.Run(Sub()
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(tcs, "sprEntry_Sheet1")
                   sheet.Cells(2, 1).Value = "SCRAP BUYER"
                   sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                   sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                   sheet.Cells(3, 1).Value = "Scrap"
                   sheet.Cells(4, 5).Value = "AAACS4321S"
                   sheet.Cells(4, 1).Value = 120000
                   sheet.Cells(5, 1).Value = 100000
                   sheet.Cells(3, 3).Value = 1000
                   Click(tcs, "btnF5_Click")
                   Click(tcs, "btnF11_Click")
               End Sub)
        Dim f = OpenForm("frmForm27D")
        Ui.Run(Sub()
                   Field(Of Control)(f, "txtReceiptNumber").Text = "123456789012345"
                   Click(f, "btnGenerateCertificate_Click")
               End Sub)
        Assert.Equal("SCRAP BUYER", CStr(Sql("Select DeducteeName From TDS_Form27D Where AssesseeNo=" & no & " And CertificateGeneratedFrom='TCSComputation'")))
        Dim shown = Ui.Run(Function()
                               Click(f, "btnPreview_Click")
                               Dim viewer = Field(Of Object)(DefaultForm("frmPreview"), "CrystalReportViewer1")
                               Return viewer.ReportSource IsNot Nothing AndAlso DefaultForm("frmPreview").Visible
                           End Function)
        Assert.True(shown, String.Join(" | ", Ui.Messages))
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(f, "btnBulkExport_Click"))
        Assert.Equal({"Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only"}, Ui.Messages)
    End Sub

    <Fact>
    Public Sub Form27D_GeneratedFromThe27EQReturn()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        SaveQuarter("lbl27EQ1_Click", "frmNonSalaryTCS", 1000,
                    Sub(sheet, fy)
                        sheet.Cells(2, 1).Value = "SCRAP BUYER"
                        sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                        sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                        sheet.Cells(3, 1).Value = "Scrap"
                        sheet.Cells(4, 5).Value = "AAACS4321S"
                        sheet.Cells(4, 1).Value = 120000
                        sheet.Cells(5, 1).Value = 100000
                        sheet.Cells(3, 3).Value = 1000
                    End Sub)
        ' Form 27D (main menu), from the 27EQ return of the first quarter.
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form27DToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm27D")
        LeavingInputBoxes(Sub()
                              Field(Of RadioButton)(f, "rad27EQ").Checked = True
                              Field(Of ComboBox)(f, "cboQuarter").Text = "Q1"
                              Field(Of Control)(f, "txtReceiptNumber").Text = "123456789012345"
                              Click(f, "btnGenerateCertificate_Click")
                          End Sub)
        Dim where = " Where AssesseeNo=" & no & " And CertificateID=(Select CertificateID From TDS_Form27D Where AssesseeNo=" & no & " And CertificateGeneratedFrom='27EQ')"
        Assert.Equal("SCRAP BUYER", CStr(Sql("Select DeducteeName From TDS_Form27D Where AssesseeNo=" & no & " And CertificateGeneratedFrom='27EQ'")))
        Assert.Equal("1000", CStr(Sql("Select TotalTaxDeducted From TDS_Form27D Where AssesseeNo=" & no & " And CertificateGeneratedFrom='27EQ'")))
        Assert.Equal("100000", CStr(Sql("Select AmountPaid From TDS_Form27D_PaymentSummary" & where)))
        Assert.Equal("0510001", CStr(Sql("Select BankBranchCode From TDS_Form27D_AnnexureII" & where)))
    End Sub

    <Fact>
    Public Sub Form16A_GeneratedFromThe26QReturn()
        Dim no = NewAssessee()
        Sql("Drop Table If Exists TDS_Form16A")
        Save26QQuarter()
        Dim where = Generate16A(no, "rad26Q", "26Q")
        Assert.True("7500" = CStr(Sql("Select TotalTaxDeducted From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='26Q'")), String.Join(" | ", Ui.Messages))
        Assert.Equal("80000", CStr(Sql("Select Sum(AmountPaid) From TDS_Form16A_PaymentSummary" & where)))
        Assert.Equal("0510001", CStr(Sql("Select BankBranchCode From TDS_Form16A_AnnexureII" & where)))
        ' Picked again from the saved-form list, the certificate fills the form that the preview prints.
        Dim f = OpenForm("frmForm131_16A")
        Ui.Run(Sub()
                   Field(Of ComboBox)(f, "cboCertificateList").SelectedIndex = -1
                   Field(Of ComboBox)(f, "cboCertificateList").SelectedIndex = 0
               End Sub)
        Assert.Equal(CStr(Sql("Select CertificateID From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='26Q'")), Ui.Run(Function() Field(Of Control)(f, "lblCertificateID").Text))
        Assert.Equal("SUPPLIER ONE", Ui.Run(Function() Field(Of Control)(f, "txtDeducteeName").Text))
        ' On the table the form makes, an edited address is saved over the certificate.
        Ui.Run(Sub()
                   Field(Of Control)(f, "txtDeducteeAddress").Text = "12 NEW ROAD PUNE"
                   Click(f, "btnSave_Click")
               End Sub)
        Assert.True("12 NEW ROAD PUNE" = CStr(Sql("Select DeducteeAddress From TDS_Form16A Where AssesseeNo=" & no)), String.Join(" | ", Ui.Messages))
    End Sub

    <Fact>
    Public Sub Form16A_GeneratedFromThe27QReturn()
        Dim no = NewAssessee()
        Save27QQuarter(1000)
        Dim where = Generate16A(no, "rad27Q", "27Q")
        Assert.True("1000" = CStr(Sql("Select TotalTaxDeducted From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='27Q'")), String.Join(" | ", Ui.Messages))
        Assert.Equal("0510001", CStr(Sql("Select BankBranchCode From TDS_Form16A_AnnexureII" & where)))
    End Sub

    ' Form 16A (main menu) generated from the return the radio names, for the first quarter; returns
    ' the filter of that certificate's annexure rows.
    Private Function Generate16A(no As String, radio As String, source As String) As String
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16ASoftwareToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm131_16A")
        Ui.Messages.Clear()
        LeavingInputBoxes(Sub()
                              Field(Of RadioButton)(f, radio).Checked = True
                              Field(Of ComboBox)(f, "cboQuarter").Text = "Q1"
                              Field(Of Control)(f, "txtReceiptNumber").Text = "123456789012345"
                              Click(f, "btnGenerateCertificate_Click")
                          End Sub)
        Return " Where AssesseeNo=" & no & " And CertificateID=(Select CertificateID From TDS_Form16A Where AssesseeNo=" & no & " And CertificateGeneratedFrom='" & source & "')"
    End Function

    ' On a new database (the form makes its table when it opens): two manual certificates saved apart,
    ' the second chosen from the saved list, renamed and saved again, and both previewed.
    <Fact>
    Public Sub Form27D_TwoManualCertificatesSavedApartEditedAndPreviewed()
        Dim no = NewAssessee()
        Sql("Drop Table If Exists TDS_Form27D")
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form27DToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm27D")
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of RadioButton)(f, "radManual").Checked = True
                   For Each buyer In {"FIRST BUYER", "SECOND BUYER"}
                       Click(f, "btnGenerateCertificate_Click")
                       Field(Of Control)(f, "txtDeducteeName").Text = buyer
                       Field(Of Control)(f, "txtTotalTaxDeducted").Text = "1000"
                       Click(f, "btnSave_Click")
                   Next
                   Field(Of ComboBox)(f, "cboCertificateList").SelectedIndex = 1
                   Field(Of Control)(f, "txtDeducteeName").Text = "RENAMED BUYER"
                   Click(f, "btnSave_Click")
               End Sub)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        Assert.Equal(2L, CLng(Sql("Select Count(*) From TDS_Form27D Where AssesseeNo=" & no & " And CertificateGeneratedFrom='Others'")))
        ' The report is given both certificates (the stand-in keeps its data tables).
        Dim names = Ui.Run(Function()
                               Click(f, "btnPreview_Click")
                               Dim rpt = Field(Of Object)(DefaultForm("frmPreview"), "CrystalReportViewer1").ReportSource
                               Dim tables = CType(Field(Of Object)(rpt, "_tables"), List(Of DataTable))
                               DefaultForm("frmPreview").Close()
                               f.Close()
                               Return tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("DeducteeName"))).ToArray()
                           End Function)
        Assert.Equal({"FIRST BUYER", "RENAMED BUYER"}, names)
    End Sub

    ' The previewed certificate shows the deductor's PAN in its deductor PAN box.
    <Fact>
    Public Sub Form27D_Preview_ShowsDeductorPAN()
        Dim no = NewAssessee()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form27DToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm27D")
        Dim shown = Ui.Run(Function()
                               Field(Of RadioButton)(f, "radManual").Checked = True
                               Click(f, "btnGenerateCertificate_Click")
                               Click(f, "btnPreview_Click")
                               Dim rpt = Field(Of Object)(DefaultForm("frmPreview"), "CrystalReportViewer1").ReportSource
                               DefaultForm("frmPreview").Close()
                               f.Close()
                               Return CStr(rpt.ReportDefinition.ReportObjects("txtDeductorPAN").Text)
                           End Function)
        Assert.Equal(CStr(Sql("Select PAN From TDS_AssesseeInfo Where AssesseeNo=" & no)), shown)
    End Sub
End Class
