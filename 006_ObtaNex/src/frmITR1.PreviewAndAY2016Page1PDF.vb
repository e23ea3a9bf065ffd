' Fills the individual income-tax form for one assessee from this form's controls. It computes
' tax, rebate and surcharge whenever the taxable income changes. It stamps the entered values onto
' copies of a blank PDF template, one file per page, which are then merged into a preview. The
' preview handler picks one page set by the assessment year in lblAY, and adds the optional
' schedule pages only when the TDS or tax grids hold enough rows. Each page method writes its own
' numbered file under Temp\<machine name>, and the preview's error path deletes those same
' numbered files.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Environment
Imports System.Math
Imports System.IO
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model.DefaultSheetDataModel
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Net.Mail
Imports System.Data.Odbc
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports RestSharp

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes the tax, the rebate and the surcharge boxes on every edit of the taxable income.
    ''' The financial year comes from cboFY on frmAssesseeIndex, so that form's current selection is
    ''' shared state that this handler depends on.
    ''' </summary>
    Private Sub txtTaxableIncome_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTaxableIncome.TextChanged
        Dim blnSenCit As Boolean, blnSupCit As Boolean, strCode As String
        ' The two flags are read just below, after CheckSeniorCitizen has been given 1 April of
        ' the year that begins lblAY (for example "01/04/2016" for "2016-2017") together with the
        ' date of birth.
        Call CheckSeniorCitizen("01/04/" & Microsoft.VisualBasic.Left(Me.lblAY.Text, 4), Me.mskDOB.Text, blnSenCit, blnSupCit)
        ' The category code is chosen in priority order: super senior ("O") is tested before
        ' senior ("S"), and either one outranks the woman code "W" (cboSex index 1). Everyone else
        ' gets "G".
        If blnSupCit Then 'Super Senior Citizen
            strCode = "O"
        ElseIf blnSenCit Then
            strCode = "S"
        ElseIf cboSex.SelectedIndex = 1 Then
            strCode = "W"
        Else
            strCode = "G"
        End If
        Dim taxPyble As Double
        Dim SurCg As Double
        Dim RebateU87a As Double = 0.0
        Dim TaxAfterRebate As Double = 0.0
        taxPyble = CalculateTax(frmAssesseeIndex.cboFY.Text, strCode, Val(txtTaxableIncome.Text))
        ' The tax is rounded to whole rupees before the rebate test, so the rebate and the
        ' surcharge both work from the rounded figure.
        taxPyble = Math.Round(taxPyble)
        ' This compares strings, not numbers: the first four characters of the FY text are
        ' compared lexically with "2013". For four-digit years this gives the same order as a
        ' numeric comparison; for example, "2014-2015" gives "2014", which is at least "2013".
        If frmAssesseeIndex.cboFY.Text.Substring(0, 4) >= "2013" Then
            ' The rebate is the smaller of the tax and 2000, and only for incomes up to 500000.
            ' For example, a tax of 1500 gives a rebate of 1500 and a tax after rebate of 0, while
            ' a tax of 25000 gives a rebate of 2000 and leaves 23000. An income of 500001 gets no
            ' rebate at all.
            If Val(txtTaxableIncome.Text) <= 500000 Then
                RebateU87a = IIf(taxPyble > 2000, 2000, taxPyble)
            Else
                RebateU87a = 0.0
            End If
        Else
            RebateU87a = 0.0
        End If

        TaxAfterRebate = taxPyble - RebateU87a
        ' The surcharge is based on the tax after the rebate, but the taxable income is also
        ' passed in, presumably for the income threshold test inside CalcIndividualSC.
        SurCg = CalcIndividualSC(frmAssesseeIndex.cboFY.Text, strCode, TaxAfterRebate, Val(txtTaxableIncome.Text))
        SurCg = Math.Round(SurCg)

        ' The tax box shows the tax before the rebate; the rebate goes in its own box.
        Me.txtTaxPayableOnTotalIncome.Text = Math.Round(taxPyble, 0)
        Me.txtRebate87A.Text = RebateU87a
        Me.txtSurcharge.Text = Math.Round(SurCg, 0)
    End Sub
    ''' <summary>
    ''' An error in any page step stops the preview, is reported and deletes the page files written
    ''' so far, so the merge runs only when every page was written and never picks up a stale page.
    ''' </summary>
    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo PreviewFailed
        ' Only the exact text "2015-2016" selects the older five-page layout. Any other assessment
        ' year takes the AY2016 layout and its six-page set.
        If Me.lblAY.Text = "2015-2016" Then
            Call PopulateITRPage1()
            Call PopulateITRPage2()
            Call PopulateITRPage3()
            ' Pages 4 and 5 of the older layout carry TDS rows that do not fit on page 3, so each
            ' one is drawn only when its grid is past a fixed row count.
            If sprTDS1_Sheet1.NonEmptyRowCount > 3 Then
                Call PopulateITRPage4()
            End If
            If sprTDS2_Sheet1.NonEmptyRowCount > 4 Then
                Call PopulateITRPage5()
            End If
            ' The merge runs last, so every page file written above already exists when it starts.
            Call ExtractAndMergePdfPages()
        Else
            Call PopulateITRAY2016Page1()
            Call PopulateITRAY2016Page2()
            Call PopulateITRAY2016Page3()
            Call PopulateITRAY2016Page4()
            ' Page 5 is drawn if either TDS grid crosses its threshold; for example, 25 rows in
            ' sprTDS1 draws it even when sprTDS2 is short. Page 6 follows the same rule with
            ' sprTDS2 and sprIT.
            If sprTDS1_Sheet1.NonEmptyRowCount >= 20 Or sprTDS2_Sheet1.NonEmptyRowCount >= 5 Then
                Call PopulateITRAY2016Page5()
            End If
            If sprTDS2_Sheet1.NonEmptyRowCount >= 22 Or sprIT_Sheet1.NonEmptyRowCount >= 5 Then
                Call PopulateITRAY2016Page6()
            End If
            Call ExtractAndMergeFormAY2016()
        End If
        Exit Sub
PreviewFailed:
        MsgBox("Error at frmITR1 : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' These names must match the files the page methods write. For example,
        ' PopulateITRAY2016Page1 writes ITR1_2016-1.pdf, and this loop removes pages 1 through 6
        ' of whichever set the year selected.
        For k As Short = 1 To 6
            Dim strPage As String = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_" & IIf(Me.lblAY.Text = "2015-2016", "2015-", "2016-") & k.ToString & ".pdf"
            If File.Exists(strPage) Then My.Computer.FileSystem.DeleteFile(strPage)
        Next
    End Sub
  
    ''' <summary>
    ''' Builds page 1 of the AY2016 form. It copies page 1 of the ITR1_2016.pdf template into a new
    ''' PDF and overlays personal details, check marks and amounts at fixed point coordinates. In
    ''' those coordinates the origin is the bottom-left corner of the page.
    ''' </summary>
    Private Sub PopulateITRAY2016Page1()
        Dim source As String, Nsource As String
        ' Creates the per-machine temp folder on first use, so the FileStream below can create its
        ' file.
        If System.IO.Directory.Exists(Application.StartupPath & "\Temp\" & My.Computer.Name) = False Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\Temp\" & My.Computer.Name)
        End If
        source = Application.StartupPath & "\ITR\" & "ITR1_2016.pdf"
        Nsource = Application.StartupPath & "\Temp\" & My.Computer.Name & "\ITR1_2016-1.pdf"
        ' Deletes an old page 1 before anything else, so a failed run never leaves a page from an
        ' earlier preview for the merge to pick up.
        If File.Exists(Nsource) Then
            My.Computer.FileSystem.DeleteFile(Nsource)
        End If
        ' Errors from here until the drawing section jump to SetupFailed. The delete above is not
        ' covered by this handler, so its error goes straight to the caller.
        On Error GoTo SetupFailed
        Dim reader As New PdfReader(source)
        Dim firstPageRect As iTextSharp.text.Rectangle = reader.GetPageSizeWithRotation(1)
        ' The new document takes the template's first-page size, including rotation, so the
        ' imported page fills it exactly.
        Dim doc As iTextSharp.text.Document = New iTextSharp.text.Document(firstPageRect)
        Dim fs As New FileStream(Nsource, FileMode.Create, FileAccess.Write)
        Dim writer As PdfWriter = PdfWriter.GetInstance(doc, fs)
        doc.Open()
        Dim bfTimes As BaseFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
        Dim Text As String
        Dim contentByte As PdfContentByte = writer.DirectContent
        ' The blank form page is placed at 0,0 as a template, and everything drawn after it lands
        ' on top of the printed form.
        Dim importedPage As PdfImportedPage = writer.GetImportedPage(reader, 1)
        contentByte.AddTemplate(importedPage, 0, 0)
        ' From here on, a failing draw step is skipped and the rest of the page is still drawn. An
        ' error in the file setup above this line closes what was opened and is passed on to the
        ' caller.
        On Error Resume Next
        contentByte.SetColorFill(BaseColor.BLACK)
        contentByte.SetFontAndSize(bfTimes, 8)
        ' One text block spans all the field drawing below. It is closed before the email column
        ' is drawn.
        contentByte.BeginText()
        contentByte.SetFontAndSize(bfTimes, 8)
        Text = txtFirstName.Text.ToUpper
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 68, 722, 0)

        contentByte.SetFontAndSize(bfTimes, 8)
        Text = txtMiddleName.Text.ToUpper
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 190, 722, 0)

        contentByte.SetFontAndSize(bfTimes, 8)
        Text = txtLastName.Text.ToUpper
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 318, 722, 0)

        contentByte.SetFontAndSize(bfTimes, 8)
        Text = txtPAN.Text.ToUpper
        ' A character spacing of 9 spreads the PAN letters so that each one falls into a separate
        ' printed box. The PIN, phone, date and receipt fields below use the same technique with
        ' their own spacing.
        contentByte.SetCharacterSpacing(9)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 435, 722, 0)

        contentByte.SetFontAndSize(bfTimes, 22.5)
        contentByte.SetFontAndSize(bfTimes, 18)
        ' The shared img mark is moved to a box position before each AddImage. A selection index
        ' outside the listed cases draws no mark.
        If cboSex.SelectedIndex = 0 Then
            img.SetAbsolutePosition(66, 697)
            contentByte.AddImage(img)
        ElseIf cboSex.SelectedIndex = 1 Then
            img.SetAbsolutePosition(122, 697)
            contentByte.AddImage(img)
        End If

        ' The date of birth is printed only when it parses as a date; a blank or partial mask
        ' leaves the box empty.
        If IsDate(mskDOB.Text) Then

            contentByte.SetFontAndSize(bfTimes, 8)
            contentByte.SetCharacterSpacing(0)
            Text = CDate(mskDOB.Text).ToString("dd/MM/yyyy")
            contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 300, 690, 0)
        End If
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        Text = txtWard.Text.ToUpper
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 435, 690, 0)

        Text = txtFlat.Text.ToUpper
        contentByte.SetFontAndSize(bfTimes, 7.5)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 66, 655, 0)
        contentByte.SetFontAndSize(bfTimes, 7.5)
        Text = txtPremises.Text.ToUpper
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 187, 655, 0)
        Text = txtRoad.Text.ToUpper
        contentByte.SetFontAndSize(bfTimes, 7.5)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 310, 655, 0)
        contentByte.SetFontAndSize(bfTimes, 7.5)
        Text = txtArea.Text.ToUpper
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 433, 655, 0)

        contentByte.SetFontAndSize(bfTimes, 7.5)
        Text = txtCity.Text.ToUpper
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 66, 630, 0)
        contentByte.SetFontAndSize(bfTimes, 7.5)
        Text = cboState.Text.ToUpper
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 248, 630, 0)

        contentByte.SetFontAndSize(bfTimes, 7.5)
        Text = txtCountry.Text.ToUpper
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 248, 602, 0)

        contentByte.SetFontAndSize(bfTimes, 7.5)
        Text = txtPIN.Text.ToUpper
        contentByte.SetCharacterSpacing(13)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 340, 610, 0)

        contentByte.SetFontAndSize(bfTimes, 7.5)
        Text = txtEmail.Text
        contentByte.SetCharacterSpacing(0)
        ' The email is laid out in a wrapping column from x 435 to 580, starting at y 622, with a
        ' leading of 10, so a long address breaks onto further lines instead of running off the
        ' page. The column is only defined here; col.Go draws it after the text block ends.
        Dim phrase As New iTextSharp.text.Paragraph(Text)
        'create a column based on PdfContentByte
        Dim col = New ColumnText(contentByte)
        'set position and write phrase to pdf
        phrase.Font.Size = 8
        col.SetSimpleColumn(phrase, 435, 622, 580, 0, 10, Element.ALIGN_LEFT)

        ' Mobile 1, cut to 10 characters, takes priority. Otherwise a landline is built from the
        ' STD code and number, with a blank result when both are empty.
        If txtMobile1.Text <> "" Then
            Text = Microsoft.VisualBasic.Left(txtMobile1.Text, 10)
        Else
            If txtSTD.Text = "" And txtPhone.Text = "" Then
                Text = ""
            Else
                ' Short STD codes are padded with zeros to 5 digits before the dash, and the whole
                ' string is cut to 12 characters. For example, STD "712" with number "234567"
                ' gives "00712-234567". The ten leading spaces move the landline to the right of
                ' where a mobile number starts.
                Select Case Len(txtSTD.Text)
                    Case Is = 3
                        Text = "          " & Microsoft.VisualBasic.Left("00" & txtSTD.Text & "-" & txtPhone.Text, 12)
                    Case Is = 4
                        Text = "          " & Microsoft.VisualBasic.Left("0" & txtSTD.Text & "-" & txtPhone.Text, 12)
                    Case Else
                        Text = "          " & Microsoft.VisualBasic.Left(txtSTD.Text & "-" & txtPhone.Text, 12)
                End Select
            End If
        End If
        contentByte.SetFontAndSize(bfTimes, 7.5)
        ' With a spacing of 12, each character, the leading spaces included, is pushed a fixed
        ' step to the right.
        contentByte.SetCharacterSpacing(12)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 66, 560, 0)

        contentByte.SetFontAndSize(bfTimes, 7.6)
        contentByte.SetCharacterSpacing(11)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Microsoft.VisualBasic.Left(txtMobile2.Text, 10), 286, 560, 0)

        contentByte.SetFontAndSize(bfTimes, 22.5)
        contentByte.SetFontAndSize(bfTimes, 18)
        ' Employer category has three box positions on one row. The tax status and residential
        ' status checks below follow the same pattern.
        If cboEmployerCategory.SelectedIndex = 0 Then
            img.SetAbsolutePosition(436, 580)
            contentByte.AddImage(img)
        ElseIf cboEmployerCategory.SelectedIndex = 1 Then
            img.SetAbsolutePosition(488, 580)
            contentByte.AddImage(img)
        ElseIf cboEmployerCategory.SelectedIndex = 2 Then
            img.SetAbsolutePosition(518, 580)
            contentByte.AddImage(img)
        End If

        If cboTaxStatus.SelectedIndex = 0 Then
            img.SetAbsolutePosition(216, 545)
            contentByte.AddImage(img)
        ElseIf cboTaxStatus.SelectedIndex = 1 Then
            img.SetAbsolutePosition(290, 545)
            contentByte.AddImage(img)
        ElseIf cboTaxStatus.SelectedIndex = 2 Then
            img.SetAbsolutePosition(378, 545)
            contentByte.AddImage(img)
        End If

        If cboResStatus.SelectedIndex = 0 Then
            img.SetAbsolutePosition(232, 527)
            contentByte.AddImage(img)
        ElseIf cboResStatus.SelectedIndex = 1 Then
            img.SetAbsolutePosition(317, 527)
            contentByte.AddImage(img)
        ElseIf cboResStatus.SelectedIndex = 2 Then
            img.SetAbsolutePosition(407, 527)
            contentByte.AddImage(img)
        End If


        ' The return filing code selects one of eight boxes: indices 0 to 2 lie on the upper row
        ' and 3 to 7 on the lower row. Index 2 sits at y 512, not 514.
        Select Case cboRetCode.SelectedIndex
            Case 0
                img.SetAbsolutePosition(174, 514)
                contentByte.AddImage(img)
            Case 1
                img.SetAbsolutePosition(303, 514)
                contentByte.AddImage(img)
            Case 2
                img.SetAbsolutePosition(402, 512)
                contentByte.AddImage(img)
            Case 3
                img.SetAbsolutePosition(219, 503)
                contentByte.AddImage(img)
            Case 4
                img.SetAbsolutePosition(301, 503)
                contentByte.AddImage(img)
            Case 5
                img.SetAbsolutePosition(349, 503)
                contentByte.AddImage(img)
            Case 6
                img.SetAbsolutePosition(395, 503)
                contentByte.AddImage(img)
            Case 7
                img.SetAbsolutePosition(463, 503)
                contentByte.AddImage(img)
        End Select

        ' Index 0 ticks the first box and also prints the spouse PAN; index 1 ticks only the
        ' second box and leaves the PAN area blank.
        If cbo5A.SelectedIndex = 0 Then
            img.SetAbsolutePosition(408, 488)
            contentByte.AddImage(img)

            Text = txtSpousePAN.Text.ToUpper
            contentByte.SetFontAndSize(bfTimes, 8)
            contentByte.SetCharacterSpacing(0)
            contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 280, 470, 0)
        ElseIf cbo5A.SelectedIndex = 1 Then
            img.SetAbsolutePosition(440, 488)
            contentByte.AddImage(img)
        End If
        Text = txtOriginalReceiptNo.Text
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(10.5)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 280, 445, 0)

        ' Dates in boxed fields are printed as ddMMyyyy with no separators, and the character
        ' spacing places each digit in its own box.
        If IsDate(mskDateOfOriginalReturn.Text) Then
            Text = CDate(mskDateOfOriginalReturn.Text).ToString("ddMMyyyy")
            contentByte.SetFontAndSize(bfTimes, 8)
            contentByte.SetCharacterSpacing(5)
            contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 502, 448, 0)
        End If
        If IsDate(mskNoticeDate.Text) Then
            Text = CDate(mskNoticeDate.Text).ToString("ddMMyyyy")
            contentByte.SetFontAndSize(bfTimes, 8)
            contentByte.SetCharacterSpacing(8)
            contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 295, 425, 0)
        End If

        contentByte.SetFontAndSize(bfTimes, 22.5)
        contentByte.SetFontAndSize(bfTimes, 18)
        ' The Aadhaar yes/no mark depends on the selection, but the Aadhaar number below is
        ' printed whatever the selection is.
        If cboAadhaar.SelectedIndex = 0 Then
            img.SetAbsolutePosition(229, 408)
            contentByte.AddImage(img)
        ElseIf cboAadhaar.SelectedIndex = 1 Then
            img.SetAbsolutePosition(262, 408)
            contentByte.AddImage(img)
        End If
        Text = txtAadhaar.Text
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(Element.ALIGN_JUSTIFIED, Text, 426, 402, 0)

        Text = txtSalIncome.Text
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        ' Amounts are right-aligned at x 556, so the figures in this column end at the same right
        ' edge whatever their length.
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 343, 0)

        contentByte.SetFontAndSize(bfTimes, 22.5)
        contentByte.SetFontAndSize(bfTimes, 18)

        ' The two property radios are tested independently, and each checked one draws its own
        ' mark.
        If radSelfOccupied.Checked Then
            img.SetAbsolutePosition(283, 322)
            contentByte.AddImage(img)
        End If
        If radLetOut.Checked Then
            img.SetAbsolutePosition(330, 322)
            contentByte.AddImage(img)
        End If

        ' A loss is printed as a larger "-" at x 419 with its magnitude in the amount column. For
        ' example, "-15000" gives a "-" at the left and 15000 at the right edge.
        If Val(txtHPIncome.Text) < 0 Then
            Text = "-"
            contentByte.SetFontAndSize(bfTimes, 12)
            contentByte.SetCharacterSpacing(0)
            contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 419, 317, 0)

            Text = -Val(txtHPIncome.Text)
            contentByte.SetFontAndSize(bfTimes, 8)
            contentByte.SetCharacterSpacing(0)
            contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 317, 0)
        Else
            ' A non-negative house-property figure is printed as typed, whereas the other amounts
            ' go through Val first.
            Text = txtHPIncome.Text
            contentByte.SetFontAndSize(bfTimes, 8)
            contentByte.SetCharacterSpacing(0)
            contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 317, 0)
        End If


        ' Val reads the leading numeric part of the text, and gives 0 when there is none, so an
        ' empty box prints "0".
        Text = Val(txtOtherIncome.Text)
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 293, 0)

        If Val(txtGrossTotalIncome.Text) < 0 Then
            Text = "-"
            contentByte.SetFontAndSize(bfTimes, 12)
            contentByte.SetCharacterSpacing(0)
            contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 419, 268, 0)

            Text = -Val(txtGrossTotalIncome.Text)
            contentByte.SetFontAndSize(bfTimes, 8)
            contentByte.SetCharacterSpacing(0)
            contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 268, 0)
        Else
            Text = Val(txtGrossTotalIncome.Text)
            contentByte.SetFontAndSize(bfTimes, 8)
            contentByte.SetCharacterSpacing(0)
            contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 268, 0)
        End If

        ' The deductions form a grid of three columns, right-aligned at x 220, 390 and 556, on
        ' rows at y 212, 190, 175, 160, 144 and 126. Each field keeps its own cell, and
        ' Val(...).ToString prints "0" for empty boxes.
        Text = Val(txt80C.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 220, 212, 0)

        Text = Val(txt80CCC.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 390, 212, 0)

        Text = Val(txt80CCD1.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 212, 0)

        Text = Val(txt80CCD1B.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 220, 190, 0)

        Text = Val(txt80CCD2.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 390, 190, 0)

        Text = Val(txt80CCG.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 190, 0)

        Text = Val(txt80D.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 220, 175, 0)

        Text = Val(txt80DD.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 390, 175, 0)

        Text = Val(txt80DDB.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 175, 0)

        Text = Val(txt80E.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 220, 160, 0)

        Text = Val(txt80G.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 390, 160, 0)

        Text = Val(txt80GG.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 160, 0)

        Text = Val(txt80GGA.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 220, 144, 0)

        Text = Val(txt80GGC.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 390, 144, 0)

        Text = Val(txt80RRB.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 144, 0)

        Text = Val(txt80QQB.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 220, 126, 0)

        Text = Val(txt80TTA.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 390, 126, 0)

        Text = Val(txt80U.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 126, 0)

        Text = Val(txtTotalDeduction.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 109, 0)

        Text = Val(txtTaxableIncome.Text).ToString
        contentByte.SetFontAndSize(bfTimes, 8)
        contentByte.SetCharacterSpacing(0)
        contentByte.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Text, 556, 92, 0)
        ' The text block is closed before col.Go, because ColumnText opens and closes its own text
        ' blocks on the same content byte.
        contentByte.EndText()
        col.Go()
        contentByte.BeginText()


        contentByte.EndText()
        ' The document is closed before the stream, so the writer can finish the PDF into it.
        ' These closing steps are still under Resume Next, so an error here is skipped as well.
        doc.Close()
        fs.Close()
        reader.Close()
        Exit Sub
SetupFailed:
        ' Reached only for errors in the template and file setup. Whatever was opened is closed so
        ' the file is released, and the exception is rethrown so that btnPreview_Click's handler
        ' reports it and deletes the page files. fs or reader can still be Nothing if the failure
        ' came before they were created.
        Dim setupError As Exception = Err.GetException()
        If fs IsNot Nothing Then fs.Close()
        If reader IsNot Nothing Then reader.Close()
        Throw setupError


    End Sub
End Class
