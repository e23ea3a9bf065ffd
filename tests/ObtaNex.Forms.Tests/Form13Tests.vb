' Form 13: the application for a lower-deduction certificate from the Other TDS Form
' menu: filled on the shown form, saved, previewed through the report stand-in, and its annexures
' (I for the chosen income, I-A, II for the buyer) printed from their grids through the sheet-print
' dialogs.
Public Class Form13Tests
    <Fact>
    Public Sub Form13_IsSavedAndPreviewedWithItsAnnexures()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form13ToolStripMenuItem_Click", "frmForm13")
        Dim name = "APPLICANT13 " & (DateTime.Now.Ticks Mod 100000).ToString()
        Ui.Run(Sub()
                   Field(Of RadioButton)(f, "radTDS").Checked = True
                   ' Each field is entered where the user sees it: on the form, in its shown panels.
                   For Each c In {"cboAssessmentYear", "radTDS", "txtAssessingOfficer", "txtName", "txtPAN", "btnSave"}
                       Assert.True(Field(Of Control)(f, c).FindForm() Is f AndAlso Field(Of Control)(f, c).Visible, c & " is not shown on the form")
                   Next
                   SetText(f, "txtAssessingOfficer", "ITO WARD 1")
                   SetText(f, "txtName", name)
                   SetText(f, "txtPAN", "ABCPF1234F")
                   Press(f, "btnSave")
               End Sub)
        Assert.NotNull(Sql("Select AssesseeNo from TDS_Form13 where AssesseeNo=" & no & " and Name='" & name & "' and AssessingOfficer='ITO WARD 1' and PAN='ABCPF1234F'"))
        Ui.Run(Sub() Press(f, "btnPreview"))
        Assert.NotNull(OpenForm("frmPreview"))
        CloseForm("frmPreview")
        Dim seen = WatchSheetPrints()
        Ui.Run(Sub()
                   Field(Of ComboBox)(f, "cboIncomeSource").SelectedIndex = 0
                   Field(Of RadioButton)(f, "optBuyer").Checked = True
                   For Each b In {"btnPreviewAnnexureI", "btnPreviewAnnexureIA", "btnPreviewAnnexureII"}
                       Press(f, b)
                   Next
               End Sub)
        Assert.Equal(3, seen.Where(Function(d) d = "PrintPreviewDialog").Count())
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmForm13")
    End Sub

    ' The schedules of interest on securities, lottery commission, rent and immovable property
    ' show the columns their save and load read; what is typed is saved, read back and printed.
    <Fact>
    Public Sub Form13_ScheduleGridsShowTheirColumnsAndKeepWhatIsTyped()
        TheAssessee()
        Dim f = OpenByMenu("Form13ToolStripMenuItem_Click", "frmForm13")
        Dim grids = {(1, "sprIntOnSecurities", {"GOVT BONDS 2030", "10", "15/06/2026", "100000", "7000"}),
                     (5, "sprLotteryCommission", {"LOTTERY AGENT", "5000"}), (9, "sprRent", {"TENANT ONE", "120000"}),
                     (11, "sprImmovableProperty", {"COLLECTOR PUNE", "900000"})}
        Dim seen = WatchSheetPrints()
        For Each saved In {False, True}
            Ui.Run(Sub()
                       Field(Of RadioButton)(f, "radTDS").Checked = True
                       For Each g In grids
                           Field(Of ComboBox)(f, "cboIncomeSource").SelectedIndex = g.Item1
                           Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, g.Item2 & "_Sheet1")
                           Assert.Equal(g.Item3.Length, sheet.ColumnCount)
                           Assert.StartsWith(If(g.Item1 = 1, "Description", "Name and address"), sheet.Columns(0).Label)
                           For c = 0 To g.Item3.Length - 1
                               If saved Then Assert.Equal(g.Item3(c), sheet.Cells(0, c).Text) Else sheet.Cells(0, c).Text = g.Item3(c)
                           Next
                           If saved Then Press(f, "btnPreviewAnnexureI")
                       Next
                       If Not saved Then Press(f, "btnSave")
                   End Sub)
        Next
        Assert.Equal(4, seen.Where(Function(d) d = "PrintPreviewDialog").Count())
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmForm13")
    End Sub

    ' Point V (returns not filed) typed for one year and saved does not stay on the grid for a year
    ' with nothing stored, nor is it saved under that year; the section names in column 0 stay.
    <Fact>
    Public Sub Form13_PointVOfOneYearIsNotShownOrSavedForAnother()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form13ToolStripMenuItem_Click", "frmForm13")
        Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprPointV_Sheet1")
        Dim other = ""
        Ui.Run(Sub()
                   sheet.Cells(0, 1).Text = "Q1 PV13"
                   sheet.Cells(0, 3).Text = "Not filed"
                   Press(f, "btnSave")
                   Dim years = Field(Of ComboBox)(f, "cboAssessmentYear")
                   years.SelectedIndex = If(years.SelectedIndex = 0, 1, 0)
                   other = years.Text
                   Assert.Equal("", sheet.Cells(0, 1).Text)
                   Assert.Equal("Section 139", sheet.Cells(0, 0).Text)
                   Press(f, "btnSave")
               End Sub)
        Assert.Equal(0, CInt(Sql("Select Count(*) From TDS_Form13SprVDetails Where AssesseeNo=" & no & " And AY='" & other & "' And AYQuarter='Q1 PV13'")))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmForm13")
    End Sub
End Class
