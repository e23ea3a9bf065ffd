' Shows one of several FarPoint Spread rate sheets for the financial year selected on
' frmAssesseeIndex, and prints or exports the sheet that matches the checked radio button. The
' salary, non-salary and TCS handlers compare cboFY.Text as a string with "2018-2019" to choose
' between an older sheet and its FY18 twin. The chosen sheet is made visible, brought to front and
' docked to fill, and the other sheets are hidden. Preview and export repeat that year test for
' the salary, non-salary and TCS choices. Load takes its parent window, colour and button images
' from frmAssesseeIndex, then checks the salary button to pick the opening sheet.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType


Partial Public Class frmTDSChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the default instance of frmAssesseeIndex, so that form's settings at the moment this
    ''' one opens decide its colour and images.
    ''' </summary>
    Private Sub frmTDSChart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        ' With a theme on, the image from frmAssesseeIndex.btnImage.BackgroundImage goes on the
        ' form, both panels and all three buttons. The hover handlers below swap the buttons
        ' between that image and btnImage.Image.
        If blnNoTheme = False Then
            Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch
            Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Panel1.BackgroundImageLayout = ImageLayout.Stretch

            Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Panel2.BackgroundImageLayout = ImageLayout.Stretch
            btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        End If

        ' Checking radSalary raises RadioButton1_CheckedChanged if it was not already checked, and
        ' that handler picks the salary sheet for the current year, so this line decides the sheet
        ' shown at open.
        radSalary.Checked = True
    End Sub


    ''' <summary>
    ''' Runs on both check and uncheck, because Checked is never tested. The years are compared as
    ''' strings, which orders these labels correctly because they share one digit-and-hyphen layout.
    ''' "2017-2018" first differs at its fourth character, where '7' &lt; '8', so it takes
    ''' sprSalary. "2018-2019" itself and "2019-2020" take sprSalaryFY18.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radSalary.CheckedChanged

        If frmAssesseeIndex.cboFY.Text < "2018-2019" Then

            sprSalary.Visible = True
            sprSalary.BringToFront()
            sprSalaryFY18.Visible = False
            sprNonSalary.Visible = False
            sprNonSalaryFY18.Visible = False
            sprTCS.Visible = False
            sprTCSFY18.Visible = False
            sprDueDateChart.Visible = False
            sprSalary.Dock = DockStyle.Fill
        Else

            sprSalaryFY18.Visible = True
            sprSalaryFY18.BringToFront()
            sprSalary.Visible = False
            sprNonSalary.Visible = False
            sprNonSalaryFY18.Visible = False
            sprTCS.Visible = False
            sprTCSFY18.Visible = False
            sprDueDateChart.Visible = False
            sprSalaryFY18.Dock = DockStyle.Fill
        End If

    End Sub

    ''' <summary>
    ''' Uses the same year test to choose between sprNonSalary and sprNonSalaryFY18.
    ''' radNewTDS_CheckedChanged calls this handler directly for some years, so a change here also
    ''' changes what that button shows.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radNonSalary.CheckedChanged


        If frmAssesseeIndex.cboFY.Text < "2018-2019" Then
            sprNonSalary.Visible = True
            sprNonSalary.BringToFront()
            sprNonSalaryFY18.Visible = False
            sprSalary.Visible = False
            sprSalaryFY18.Visible = False
            sprDueDateChart.Visible = False
            sprTCS.Visible = False
            sprTCSFY18.Visible = False
            sprNonSalary.Dock = DockStyle.Fill
        Else
            sprNonSalaryFY18.Visible = True
            sprNonSalaryFY18.BringToFront()
            sprNonSalary.Visible = False
            sprSalary.Visible = False
            sprSalaryFY18.Visible = False
            sprDueDateChart.Visible = False
            sprTCS.Visible = False
            sprTCSFY18.Visible = False
            sprNonSalaryFY18.Dock = DockStyle.Fill
        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern for the TCS sheets: sprTCS before "2018-2019", sprTCSFY18 from then
    ''' on, with every other sheet named here hidden.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radTCS.CheckedChanged


        If frmAssesseeIndex.cboFY.Text < "2018-2019" Then
            sprTCS.Visible = True
            sprTCS.BringToFront()
            sprTCSFY18.Visible = False
            sprSalary.Visible = False
            sprSalaryFY18.Visible = False
            sprNonSalary.Visible = False
            sprNonSalaryFY18.Visible = False
            sprDueDateChart.Visible = False
            sprTCS.Dock = DockStyle.Fill
        Else
            sprTCSFY18.Visible = True
            sprTCSFY18.BringToFront()
            sprTCS.Visible = False
            sprSalary.Visible = False
            sprSalaryFY18.Visible = False
            sprNonSalary.Visible = False
            sprNonSalaryFY18.Visible = False
            sprDueDateChart.Visible = False
            sprTCSFY18.Dock = DockStyle.Fill
        End If

    End Sub


    ''' <summary>
    ''' Picks the sheet to print by the year test and the checked button, in the order new rate,
    ''' salary, non-salary, TCS, due date. Only the first checked button in that order is used, and
    ''' nothing prints when none is checked. The new-rate and due-date sheets are the same in both
    ''' branches, so only the salary, non-salary and TCS choices depend on the year.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.Click
        If frmAssesseeIndex.cboFY.Text < "2018-2019" Then
            If radNewTDS.Checked Then
                ' PrintSpreadSheet receives the sheet control, a title and a fixed third string
                ' that every call here shares.
                PrintSpreadSheet(sprproposedTDSRate, "NEW TDS Rate From FY 2024-25", "TaxPro e-TDS")
            ElseIf radSalary.Checked Then
                PrintSpreadSheet(sprSalary, "Salary", "TaxPro e-TDS")
            ElseIf radNonSalary.Checked Then
                PrintSpreadSheet(sprNonSalary, "NonSalary", "TaxPro e-TDS")
            ElseIf radTCS.Checked Then
                PrintSpreadSheet(sprTCS, "tcs", "TaxPro e-TDS")
            ElseIf radDueDate.Checked Then
                PrintSpreadSheet(sprDueDateChart, "TDS/TCS Due Date Chart w.e.f. 01-06-2016", "TaxPro e-TDS")
            End If
        Else
            If radNewTDS.Checked Then
                PrintSpreadSheet(sprproposedTDSRate, "NEW TDS Rate From FY 2024-25", "TaxPro e-TDS")
            ElseIf radSalary.Checked Then
                PrintSpreadSheet(sprSalaryFY18, "Salary", "TaxPro e-TDS")
            ElseIf radNonSalary.Checked Then
                PrintSpreadSheet(sprNonSalaryFY18, "NonSalary", "TaxPro e-TDS")
            ElseIf radTCS.Checked Then
                PrintSpreadSheet(sprTCSFY18, "tcs", "TaxPro e-TDS")
            ElseIf radDueDate.Checked Then
                PrintSpreadSheet(sprDueDateChart, "TDS/TCS Due Date Chart w.e.f. 01-06-2016", "TaxPro e-TDS")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hover shows btnImage.Image and MouseLeave restores btnImage.BackgroundImage, the image Load
    ''' sets when a theme is on. These handlers run without a theme too, so leaving a button gives
    ''' it that image either way.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExportCertificate_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExportCertificate.MouseHover
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportCertificate_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExportCertificate.MouseLeave
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same year test and button order as btnPreview_Click, so any given choice prints and
    ''' exports the same sheet. ExportSpreadsheetToExcel receives only the sheet control.
    ''' </summary>
    Private Sub btnExportCertificate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExportCertificate.Click
        If frmAssesseeIndex.cboFY.Text < "2018-2019" Then
            If radNewTDS.Checked Then
                ExportSpreadsheetToExcel(sprproposedTDSRate)
            ElseIf radSalary.Checked Then
                ExportSpreadsheetToExcel(sprSalary)
            ElseIf radNonSalary.Checked Then
                ExportSpreadsheetToExcel(sprNonSalary)
            ElseIf radTCS.Checked Then
                ExportSpreadsheetToExcel(sprTCS)
            ElseIf radDueDate.Checked Then
                ExportSpreadsheetToExcel(sprDueDateChart)
            End If
        Else
            If radNewTDS.Checked Then
                ExportSpreadsheetToExcel(sprproposedTDSRate)
            ElseIf radSalary.Checked Then
                ExportSpreadsheetToExcel(sprSalaryFY18)
            ElseIf radNonSalary.Checked Then
                ExportSpreadsheetToExcel(sprNonSalaryFY18)
            ElseIf radTCS.Checked Then
                ExportSpreadsheetToExcel(sprTCSFY18)
            ElseIf radDueDate.Checked Then
                ExportSpreadsheetToExcel(sprDueDateChart)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no year test, because one due-date sheet serves every year. Of the other sheets, it
    ''' hides only sprSalary, sprNonSalary and sprTCS.
    ''' </summary>
    Private Sub radDueDate_CheckedChanged(sender As Object, e As EventArgs) Handles radDueDate.CheckedChanged


        sprDueDateChart.Visible = True
        sprDueDateChart.Dock = DockStyle.Fill
        sprDueDateChart.BringToFront()
        sprSalary.Visible = False
        sprNonSalary.Visible = False
        sprTCS.Visible = False

    End Sub

    ''' <summary>
    ''' Has an empty body, so a cell click on the FY18 salary sheet does nothing in this form.
    ''' </summary>
    Private Sub sprSalaryFY18_CellClick(sender As Object, e As CellClickEventArgs) Handles sprSalaryFY18.CellClick

    End Sub

    ''' <summary>
    ''' The cut-off here is "2024-2025", not "2018-2019". An earlier FY shows the non-salary sheet of
    ''' its year, as radNonSalary does, and only 2024-2025 onward shows the new-rate sheet.
    ''' </summary>
    Private Sub radNewTDS_CheckedChanged(sender As Object, e As EventArgs) Handles radNewTDS.CheckedChanged


        ' Before "2018-2019", this branch writes out the older non-salary layout inline instead of
        ' calling RadioButton2_CheckedChanged, and it also hides sprproposedTDSRate.
        If frmAssesseeIndex.cboFY.Text < "2018-2019" Then
            sprNonSalary.Visible = True
            sprNonSalary.BringToFront()
            sprproposedTDSRate.Visible = False
            sprNonSalaryFY18.Visible = False
            sprSalary.Visible = False
            sprSalaryFY18.Visible = False
            sprDueDateChart.Visible = False
            sprTCS.Visible = False
            sprTCSFY18.Visible = False
            sprNonSalary.Dock = DockStyle.Fill
        ElseIf frmAssesseeIndex.cboFY.Text < "2024-2025" Then
            sprproposedTDSRate.Visible = False
            RadioButton2_CheckedChanged(sender, e)
        Else
            ' For "2025-2026" and later, the new-rate sheet is shown and docked, and the seven
            ' other sheets are hidden.
            sprproposedTDSRate.Visible = True
            sprproposedTDSRate.BringToFront()
            sprNonSalaryFY18.Visible = False
            sprNonSalary.Visible = False
            sprSalary.Visible = False
            sprSalaryFY18.Visible = False
            sprDueDateChart.Visible = False
            sprTCS.Visible = False
            sprTCSFY18.Visible = False
            sprproposedTDSRate.Dock = DockStyle.Fill
        End If
    End Sub

    ''' <summary>
    ''' Has an empty body, like the CellClick handler of the FY18 salary sheet.
    ''' </summary>
    Private Sub sprproposedTDSRate_CellClick(sender As Object, e As CellClickEventArgs) Handles sprproposedTDSRate.CellClick

    End Sub

    ''' <summary>
    ''' Has an empty body, so clicking Label3 has no effect.
    ''' </summary>
    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub
End Class
