' Both methods fill in page 5 of an ITR1 PDF template from the form's text boxes and two
' spreadsheet sheets, writing a one-page PDF into a per-computer folder under Temp. Each follows
' the same order: make the folder, open the template, size a new document from the template's
' first page, import page 5 as a background, draw text over it, then close the document, the
' stream and the reader. All positions are absolute page coordinates that match the template's
' boxes, so changing a template means re-measuring every coordinate.
Imports System.IO
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Partial Public Class frmITR1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Fills page 5 of the 2015 template. PAN and name letters go one per character box; the
	''' sheet's tax rows go below, one row per step down the page.
	''' </summary>
	Private Sub PopulateITRPage5()
		'Populating ITR1 Page5
		Dim nDataRow As Integer

		Dim objPdfReader As PdfReader
		Dim objPdfDocument As Document
		Dim objPdfCopy As PdfWriter

		' The folder is named after the computer, so each machine writes its own copy of the
		' output file.
		If Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) = False Then
			Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
		End If

		Dim sPDFfiles As String
		Dim sTargetPDfFile As String

		sPDFfiles = Application.StartupPath & "\ITR\ITR1_2015.pdf"
		sTargetPDfFile = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2015-5.pdf"

		objPdfReader = New PdfReader(sPDFfiles)

		' The output page takes its size from page 1, and page 5 is laid at the origin. This only
		' lines up if both pages are the same size.
		Dim psize As Rectangle = objPdfReader.GetPageSizeWithRotation(1)
		objPdfDocument = New Document(psize)

		' FileMode.Create replaces any earlier output file of the same name.
		Dim fileStream As FileStream = New FileStream(sTargetPDfFile, FileMode.Create, FileAccess.Write)
		objPdfCopy = PdfWriter.GetInstance(objPdfDocument, fileStream)
		objPdfDocument.Open()
		Dim bf As BaseFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, False)
		Dim cb As PdfContentByte = objPdfCopy.DirectContent

		' Add content
		Dim objPdfPage5 As PdfImportedPage

		objPdfPage5 = objPdfCopy.GetImportedPage(objPdfReader, 5)
		cb.AddTemplate(objPdfPage5, 0, 0)
		' From here, a runtime error moves on to the next statement. A bad cell or an odd value
		' does not stop the other fields or the closing calls.
		On Error Resume Next

		cb.SetColorFill(BaseColor.BLACK)
		cb.SetFontAndSize(bf, 30)
		cb.BeginText()
		cb.SetFontAndSize(bf, 30)
		Dim iyposition As Single
		Dim ipan As String
		Dim stemp As String
		ipan = txtPAN.Text.ToUpper
		cb.SetCharacterSpacing(0)
		' One character per box. Only indexes 0 to 9 have a case, so any PAN characters past the
		' tenth are not drawn.
		For nDataRow = 0 To ipan.Length - 1
			stemp = ipan.Substring(nDataRow, 1)
			Select Case nDataRow
				Case 0
					cb.ShowTextAligned(3, stemp, 935, 2740, 0)
				Case 1
					cb.ShowTextAligned(3, stemp, 995, 2740, 0)
				Case 2
					cb.ShowTextAligned(3, stemp, 1055, 2740, 0)
				Case 3
					cb.ShowTextAligned(3, stemp, 1105, 2740, 0)
				Case 4
					cb.ShowTextAligned(3, stemp, 1165, 2740, 0)
				Case 5
					cb.ShowTextAligned(3, stemp, 1215, 2740, 0)
				Case 6
					cb.ShowTextAligned(3, stemp, 1275, 2740, 0)
				Case 7
					cb.ShowTextAligned(3, stemp, 1335, 2740, 0)
				Case 8
					cb.ShowTextAligned(3, stemp, 1395, 2740, 0)
				Case 9
					cb.ShowTextAligned(3, stemp, 1455, 2740, 0)
			End Select
		Next
		cb.SetFontAndSize(bf, 30)
		' Names are cut to their box counts (18, 11 and 15) before drawing. The boxes are 40 units
		' apart, so first-name letter 3 lands at x = 80 + 3 × 40 = 200.
		ipan = Strings.Left(txtFirstName.Text.ToUpper, 18)
		cb.SetCharacterSpacing(0)
		For nDataRow = 0 To ipan.Length - 1
			stemp = ipan.Substring(nDataRow, 1)
			Select Case nDataRow
				Case 0
					cb.ShowTextAligned(3, stemp, 80, 2620, 0)
				Case 1
					cb.ShowTextAligned(3, stemp, 120, 2620, 0)
				Case 2
					cb.ShowTextAligned(3, stemp, 160, 2620, 0)
				Case 3
					cb.ShowTextAligned(3, stemp, 200, 2620, 0)
				Case 4
					cb.ShowTextAligned(3, stemp, 240, 2620, 0)
				Case 5
					cb.ShowTextAligned(3, stemp, 280, 2620, 0)
				Case 6
					cb.ShowTextAligned(3, stemp, 320, 2620, 0)
				Case 7
					cb.ShowTextAligned(3, stemp, 360, 2620, 0)
				Case 8
					cb.ShowTextAligned(3, stemp, 400, 2620, 0)
				Case 9
					cb.ShowTextAligned(3, stemp, 440, 2620, 0)

				Case 10
					cb.ShowTextAligned(3, stemp, 480, 2620, 0)
				Case 11
					cb.ShowTextAligned(3, stemp, 520, 2620, 0)
				Case 12
					cb.ShowTextAligned(3, stemp, 560, 2620, 0)
				Case 13
					cb.ShowTextAligned(3, stemp, 600, 2620, 0)
				Case 14
					cb.ShowTextAligned(3, stemp, 640, 2620, 0)
				Case 15
					cb.ShowTextAligned(3, stemp, 680, 2620, 0)
				Case 16
					cb.ShowTextAligned(3, stemp, 720, 2620, 0)
				Case 17
					cb.ShowTextAligned(3, stemp, 760, 2620, 0)
			End Select
		Next

		cb.SetFontAndSize(bf, 30)
		ipan = Strings.Left(txtMiddleName.Text.ToUpper, 11)
		cb.SetCharacterSpacing(0)
		For nDataRow = 0 To ipan.Length - 1
			stemp = ipan.Substring(nDataRow, 1)
			Select Case nDataRow
				Case 0
					cb.ShowTextAligned(3, stemp, 840, 2620, 0)
				Case 1
					cb.ShowTextAligned(3, stemp, 880, 2620, 0)
				Case 2
					cb.ShowTextAligned(3, stemp, 920, 2620, 0)
				Case 3
					cb.ShowTextAligned(3, stemp, 960, 2620, 0)
				Case 4
					cb.ShowTextAligned(3, stemp, 1000, 2620, 0)
				Case 5
					cb.ShowTextAligned(3, stemp, 1040, 2620, 0)
				Case 6
					cb.ShowTextAligned(3, stemp, 1080, 2620, 0)
				Case 7
					cb.ShowTextAligned(3, stemp, 1120, 2620, 0)
				Case 8
					cb.ShowTextAligned(3, stemp, 1160, 2620, 0)
				Case 9
					cb.ShowTextAligned(3, stemp, 1200, 2620, 0)
				Case 10
					cb.ShowTextAligned(3, stemp, 1240, 2620, 0)
			End Select
		Next

		cb.SetFontAndSize(bf, 30)
		ipan = Strings.Left(txtLastName.Text.ToUpper, 15)
		cb.SetCharacterSpacing(0)
		For nDataRow = 0 To ipan.Length - 1
			stemp = ipan.Substring(nDataRow, 1)
			Select Case nDataRow
				Case 0
					cb.ShowTextAligned(3, stemp, 1328, 2620, 0)
				Case 1
					cb.ShowTextAligned(3, stemp, 1368, 2620, 0)
				Case 2
					cb.ShowTextAligned(3, stemp, 1408, 2620, 0)
				Case 3
					cb.ShowTextAligned(3, stemp, 1448, 2620, 0)
				Case 4
					cb.ShowTextAligned(3, stemp, 1488, 2620, 0)
				Case 5
					cb.ShowTextAligned(3, stemp, 1528, 2620, 0)
				Case 6
					cb.ShowTextAligned(3, stemp, 1568, 2620, 0)
				Case 7
					cb.ShowTextAligned(3, stemp, 1608, 2620, 0)
				Case 8
					cb.ShowTextAligned(3, stemp, 1648, 2620, 0)
				Case 9
					cb.ShowTextAligned(3, stemp, 1688, 2620, 0)
				Case 10
					cb.ShowTextAligned(3, stemp, 1728, 2620, 0)
				Case 11
					cb.ShowTextAligned(3, stemp, 1768, 2620, 0)
				Case 12
					cb.ShowTextAligned(3, stemp, 1808, 2620, 0)
				Case 13
					cb.ShowTextAligned(3, stemp, 1848, 2620, 0)

				Case 14
					cb.ShowTextAligned(3, stemp, 1888, 2620, 0)
			End Select
		Next
		' The y value is lowered before each row is drawn. Row 4 is drawn at 2469 - 89.1 = 2379.9
		' and row 5 at 2290.8. Rows 6 and 7 use steps of 79.1 and 99.1, giving 2211.7 and 2112.6,
		' and later rows go back to 89.1.
		iyposition = 2469
		' Data rows start at index 4. With four or fewer non-empty rows, nothing is drawn in this
		' table.
		If sprTDS2_Sheet1.NonEmptyRowCount > 4 Then
			For nDataRow = 4 To sprTDS2_Sheet1.NonEmptyRowCount - 1
				If nDataRow = 6 Then
					iyposition = iyposition - 79.1
				ElseIf nDataRow = 7 Then
					iyposition = iyposition - 99.1
				Else
					iyposition = iyposition - 89.1
				End If

				'PAN
				cb.SetFontAndSize(bf, 20)
				ipan = sprTDS2_Sheet1.Cells(nDataRow, 1).Text.ToUpper
				cb.SetCharacterSpacing(0)
				' Same one-per-box layout as the header PAN, at a smaller size with 25-unit
				' spacing. Characters past ten are not drawn.
				For nPANDtlRow = 0 To ipan.Length - 1
					stemp = ipan.Substring(nPANDtlRow, 1)
					Select Case nPANDtlRow
						Case 0
							cb.ShowTextAligned(3, stemp, 165, iyposition, 0)
						Case 1
							cb.ShowTextAligned(3, stemp, 190, iyposition, 0)
						Case 2
							cb.ShowTextAligned(3, stemp, 215, iyposition, 0)
						Case 3
							cb.ShowTextAligned(3, stemp, 240, iyposition, 0)

						Case 4
							cb.ShowTextAligned(3, stemp, 265, iyposition, 0)
						Case 5
							cb.ShowTextAligned(3, stemp, 290, iyposition, 0)
						Case 6
							cb.ShowTextAligned(3, stemp, 315, iyposition, 0)
						Case 7
							cb.ShowTextAligned(3, stemp, 340, iyposition, 0)
						Case 8
							cb.ShowTextAligned(3, stemp, 365, iyposition, 0)
						Case 9
							cb.ShowTextAligned(3, stemp, 390, iyposition, 0)
					End Select
				Next
				'Deductee
				If Len(sprTDS2_Sheet1.Cells(nDataRow, 2).Text) > 40 Then
					' The text is split into lines of 20 characters, drawn 20 units apart starting
					' 40 above the row. A 45-character value gives lines of characters 1-20, 21-40
					' and 41-45. Only the third line takes the rest without a limit.
					cb.SetFontAndSize(bf, 16)
					ipan = Strings.Left(sprTDS2_Sheet1.Cells(nDataRow, 2).Text.ToUpper, 20)
					cb.ShowTextAligned(3, ipan, 450, iyposition + 40, 0)

					ipan = Mid(sprTDS2_Sheet1.Cells(nDataRow, 2).Text.ToUpper, 21, 20)
					cb.ShowTextAligned(3, ipan, 450, iyposition + 20, 0)

					ipan = Mid(sprTDS2_Sheet1.Cells(nDataRow, 2).Text.ToUpper, 41)
					cb.ShowTextAligned(3, ipan, 450, iyposition + 0, 0)
				ElseIf Len(sprTDS2_Sheet1.Cells(nDataRow, 2).Text) > 20 Then
					cb.SetFontAndSize(bf, 16)
					ipan = Strings.Left(sprTDS2_Sheet1.Cells(nDataRow, 2).Text.ToUpper, 20)
					cb.ShowTextAligned(3, ipan, 450, iyposition + 40, 0)

					ipan = Mid(sprTDS2_Sheet1.Cells(nDataRow, 2).Text.ToUpper, 21)
					cb.ShowTextAligned(3, ipan, 450, iyposition + 20, 0)
				Else
					cb.SetFontAndSize(bf, 16)
					ipan = sprTDS2_Sheet1.Cells(nDataRow, 2).Text.ToUpper
					cb.ShowTextAligned(3, ipan, 450, iyposition + 40, 0)
				End If

				'Amount Paid Credited PLace of Deduction
				cb.SetFontAndSize(bf, 20)
				ipan = sprTDS2_Sheet1.Cells(nDataRow, 3).Text
				cb.SetCharacterSpacing(0)
				' Boxes are left-filled from the first character, and anything past eight
				' characters has no box.
				For nPANDtlRow = 0 To ipan.Length - 1
					stemp = ipan.Substring(nPANDtlRow, 1)
					Select Case nPANDtlRow
						Case 0
							cb.ShowTextAligned(3, stemp, 722, iyposition + 10, 0)
						Case 1
							cb.ShowTextAligned(3, stemp, 752, iyposition + 10, 0)
						Case 2
							cb.ShowTextAligned(3, stemp, 782, iyposition + 10, 0)
						Case 3
							cb.ShowTextAligned(3, stemp, 810, iyposition + 10, 0)

						Case 4
							cb.ShowTextAligned(3, stemp, 836, iyposition + 10, 0)
						Case 5
							cb.ShowTextAligned(3, stemp, 864, iyposition + 10, 0)
						Case 6
							cb.ShowTextAligned(3, stemp, 894, iyposition + 10, 0)
						Case 7
							cb.ShowTextAligned(3, stemp, 923, iyposition + 10, 0)
					End Select
				Next

				'Date of payment
				cb.SetFontAndSize(bf, 20)
				ipan = sprTDS2_Sheet1.Cells(nDataRow, 4).Text
				cb.SetCharacterSpacing(0)
				' Only the first four characters of the date cell are drawn.
				For nPANDtlRow = 0 To ipan.Length - 1
					stemp = ipan.Substring(nPANDtlRow, 1)
					Select Case nPANDtlRow
						Case 0
							cb.ShowTextAligned(3, stemp, 985, iyposition + 10, 0)
						Case 1
							cb.ShowTextAligned(3, stemp, 1025, iyposition + 10, 0)
						Case 2
							cb.ShowTextAligned(3, stemp, 1061, iyposition + 10, 0)

						Case 3
							cb.ShowTextAligned(3, stemp, 1100, iyposition + 10, 0)
					End Select
				Next

				'paid amount 
				cb.SetFontAndSize(bf, 20)
				' Val turns the cell value into a Double, rounded to whole rupees, which is then
				' stored as text. Val stops at the first character that is not part of a number.
				ipan = Math.Round(Val(sprTDS2_Sheet1.Cells(nDataRow, 5).Value), MidpointRounding.AwayFromZero)
				cb.SetCharacterSpacing(0)
				For nPANDtlRow = 0 To ipan.Length - 1
					stemp = ipan.Substring(nPANDtlRow, 1)
					' Adding 8 - length right-aligns the number in eight boxes. For example,
					' 1234.5 rounds to "1235", and its digits fill boxes 4 to 7. For a value
					' longer than eight digits, the leading digits get negative indexes and fall
					' to Case Else.
					Select Case nPANDtlRow + (8 - ipan.Length)
						Case 0
							cb.ShowTextAligned(3, stemp, 1159, iyposition + 10, 0)
						Case 1
							cb.ShowTextAligned(3, stemp, 1187, iyposition + 10, 0)
						Case 2
							cb.ShowTextAligned(3, stemp, 1215, iyposition + 10, 0)
						Case 3
							cb.ShowTextAligned(3, stemp, 1243, iyposition + 10, 0)
						Case 4
							cb.ShowTextAligned(3, stemp, 1271, iyposition + 10, 0)
						Case 5
							cb.ShowTextAligned(3, stemp, 1299, iyposition + 10, 0)
						Case 6
							cb.ShowTextAligned(3, stemp, 1327, iyposition + 10, 0)
						Case 7
							cb.ShowTextAligned(3, stemp, 1355, iyposition + 10, 0)
						Case Else
							' Leading characters beyond the eight boxes are not drawn.
					End Select
				Next
				'tax
				cb.SetFontAndSize(bf, 20)
				ipan = Math.Round(Val(sprTDS2_Sheet1.Cells(nDataRow, 6).Value), MidpointRounding.AwayFromZero)
				cb.SetCharacterSpacing(0)
				For nPANDtlRow = 0 To ipan.Length - 1
					stemp = ipan.Substring(nPANDtlRow, 1)
					Select Case nPANDtlRow + (8 - ipan.Length)
						Case 0
							cb.ShowTextAligned(3, stemp, 1420, iyposition + 10, 0)
						Case 1
							cb.ShowTextAligned(3, stemp, 1448, iyposition + 10, 0)
						Case 2
							cb.ShowTextAligned(3, stemp, 1476, iyposition + 10, 0)
						Case 3
							cb.ShowTextAligned(3, stemp, 1504, iyposition + 10, 0)
						Case 4
							cb.ShowTextAligned(3, stemp, 1532, iyposition + 10, 0)
						Case 5
							cb.ShowTextAligned(3, stemp, 1560, iyposition + 10, 0)
						Case 6
							cb.ShowTextAligned(3, stemp, 1588, iyposition + 10, 0)
						Case 7
							cb.ShowTextAligned(3, stemp, 1616, iyposition + 10, 0)
						Case Else
							' Leading characters beyond the eight boxes are not drawn.
					End Select
				Next

				'deposited
				cb.SetFontAndSize(bf, 20)
				' Same right-aligned eight-box layout as the two amounts above. The Select has no
				' Case Else, so leading digits past eight simply match no case.
				ipan = Math.Round(Val(sprTDS2_Sheet1.Cells(nDataRow, 7).Value), MidpointRounding.AwayFromZero)
				cb.SetCharacterSpacing(0)
				For nPANDtlRow = 0 To ipan.Length - 1
					stemp = ipan.Substring(nPANDtlRow, 1)
					Select Case nPANDtlRow + (8 - ipan.Length)
						Case 0
							cb.ShowTextAligned(3, stemp, 1680, iyposition + 10, 0)
						Case 1
							cb.ShowTextAligned(3, stemp, 1708, iyposition + 10, 0)
						Case 2
							cb.ShowTextAligned(3, stemp, 1736, iyposition + 10, 0)
						Case 3
							cb.ShowTextAligned(3, stemp, 1764, iyposition + 10, 0)
						Case 4
							cb.ShowTextAligned(3, stemp, 1792, iyposition + 10, 0)
						Case 5
							cb.ShowTextAligned(3, stemp, 1820, iyposition + 10, 0)
						Case 6
							cb.ShowTextAligned(3, stemp, 1848, iyposition + 10, 0)
						Case 7
							cb.ShowTextAligned(3, stemp, 1876, iyposition + 10, 0)
					End Select
				Next

			Next

		End If

		' The text block must end before the document closes. Closing the document writes the page
		' into the file stream.
		cb.EndText()
		objPdfDocument.Close()
		fileStream.Close()
		' The reader is closed last because the imported page is read from it while the document
		' is written out.
		objPdfReader.Close()

	End Sub

	''' <summary>
	''' Fills page 5 of the 2016 template. Here each field is drawn as one string at an 8-point
	''' size, not one character per box. Wrapped address and deductee text go through ColumnText.
	''' </summary>
	Private Sub PopulateITRAY2016Page5()
		'Populating ITR1 Page5
		Dim nDataRow As Integer
		Dim objPdfReader As PdfReader
		Dim objPdfDocument As Document
		Dim objPdfCopy As PdfWriter
		If Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) = False Then
			Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
		End If
		Dim sPDFfiles As String
		Dim sTargetPDfFile As String
		sPDFfiles = Application.StartupPath & "\ITR\ITR1_2016.pdf"
		sTargetPDfFile = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2016-5.pdf"
		objPdfReader = New PdfReader(sPDFfiles)
		Dim psize As Rectangle = objPdfReader.GetPageSizeWithRotation(1)
		objPdfDocument = New Document(psize)
		Dim fileStream As FileStream = New FileStream(sTargetPDfFile, FileMode.Create, FileAccess.Write)
		objPdfCopy = PdfWriter.GetInstance(objPdfDocument, fileStream)
		objPdfDocument.Open()
		Dim bf As BaseFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, False)
		Dim cb As PdfContentByte = objPdfCopy.DirectContent
		' Add content
		Dim objPdfPage5 As PdfImportedPage
		objPdfPage5 = objPdfCopy.GetImportedPage(objPdfReader, 5)
		cb.AddTemplate(objPdfPage5, 0, 0)
		On Error Resume Next
		cb.SetColorFill(BaseColor.BLACK)
		cb.SetFontAndSize(bf, 8)
		cb.BeginText()
		cb.SetFontAndSize(bf, 8)
		Dim ipan As String
		ipan = txtPAN.Text.ToUpper
		' With 16 units of character spacing, the single PAN string spreads across the boxes.
		' Spacing is part of the text state, so each later field resets it to 0.
		cb.SetCharacterSpacing(16)
		cb.ShowTextAligned(3, ipan, 164, 778, 0)
		'Part B - TDS on Salary
		Dim objParagraph As Paragraph
		Dim objColumnText As ColumnText
		Dim lydimension As Long = 750
		' Salary rows run from index 19 and stop before 30, so at most 11 rows are drawn. Each row
		' sits 22 units below the last: row 19 at 750, row 20 at 728.
		For nDataRow = 19 To sprTDS1_Sheet1.NonEmptyRowCount - 1
			If nDataRow = 30 Then
				Exit For
			End If
			'Name of the Employer
			cb.SetFontAndSize(bf, 8)
			ipan = sprTDS1_Sheet1.Cells(nDataRow, 1).Text.ToUpper
			cb.SetCharacterSpacing(0)
			cb.ShowTextAligned(3, ipan, 85, lydimension, 0)
			'Address of the Employer
			cb.SetFontAndSize(bf, 8)
			cb.SetCharacterSpacing(0)
			objColumnText = New ColumnText(cb)
			ipan = sprTDS1_Sheet1.Cells(nDataRow, 2).Text.Trim
			objParagraph = New Paragraph(ipan)
			objParagraph.Font.Size = 8
			' The address wraps within x 182 to 334 with a leading of 10. The column's top edge is
			' 11 above the row line and its bottom edge is the page foot.
			objColumnText.SetSimpleColumn(objParagraph, 182, lydimension + 11, 334, 0, 10, 0)
			'TDS Amount
			cb.SetFontAndSize(bf, 8)
			ipan = sprTDS1_Sheet1.Cells(nDataRow, 3).Text
			cb.SetCharacterSpacing(0)
			' Alignment 2 right-aligns, so the amount ends at x = 410, and the total ends at x =
			' 526.
			cb.ShowTextAligned(2, ipan, 410, lydimension, 0)
			'Total amount
			cb.SetFontAndSize(bf, 8)
			ipan = sprTDS1_Sheet1.Cells(nDataRow, 4).Text
			cb.SetCharacterSpacing(0)
			cb.ShowTextAligned(2, ipan, 526, lydimension, 0)
			' ColumnText writes its own text objects, so the open text block is ended before Go
			' and reopened after it. Otherwise the text blocks would be nested.
			cb.EndText()
			objColumnText.Go()
			cb.BeginText()
			lydimension -= 22
		Next
		'Part C Tax depoited in respect of deemed income under section 115BBD.
		lydimension = 407
		' Rows run from index 4 and stop before 21, so at most 17 rows are drawn.
		For nDataRow = 4 To sprTDS2_Sheet1.NonEmptyRowCount - 1
			If nDataRow = 21 Then
				Exit For
			End If
			cb.SetFontAndSize(bf, 7.5)
			ipan = sprTDS2_Sheet1.Cells(nDataRow, 1).Text.ToUpper 'Deductor Name
			cb.SetCharacterSpacing(0)
			cb.ShowTextAligned(3, ipan, 60, lydimension, 0)

			'Deductee
			objColumnText = New ColumnText(cb)
			ipan = sprTDS2_Sheet1.Cells(nDataRow, 2).Text
			objParagraph = New Paragraph(ipan)
			objParagraph.Font.Size = 7
			objColumnText.SetSimpleColumn(objParagraph, 117, lydimension + 14, 224, 0, 10, 0)
			' The text block is closed around ColumnText.Go here too. The deductee text wraps
			' within x 117 to 224 at 7 points.
			cb.EndText()
			objColumnText.Go()
			cb.BeginText()

			'Amount paid credited
			cb.SetFontAndSize(bf, 7.5)
			ipan = sprTDS2_Sheet1.Cells(nDataRow, 3).Text
			cb.SetCharacterSpacing(0)
			cb.ShowTextAligned(3, ipan, 213, lydimension, 0)

			'Place of deposit
			cb.SetFontAndSize(bf, 7.5)
			ipan = sprTDS2_Sheet1.Cells(nDataRow, 4).Text
			cb.SetCharacterSpacing(0)
			cb.ShowTextAligned(3, ipan, 280, lydimension, 0)

			'Date of Payment
			cb.SetFontAndSize(bf, 7.5)
			ipan = sprTDS2_Sheet1.Cells(nDataRow, 5).Text
			cb.SetCharacterSpacing(0)
			cb.ShowTextAligned(2, ipan, 390, lydimension, 0)

			'Paid amount
			cb.SetFontAndSize(bf, 7.5)
			ipan = sprTDS2_Sheet1.Cells(nDataRow, 6).Text
			cb.SetCharacterSpacing(0)
			cb.ShowTextAligned(2, ipan, 480, lydimension, 0)

			'Deposited amount
			cb.SetFontAndSize(bf, 7.5)
			ipan = sprTDS2_Sheet1.Cells(nDataRow, 7).Text
			cb.SetCharacterSpacing(0)
			cb.ShowTextAligned(2, ipan, 550, lydimension, 0)
			' The row position is a Long, so each 22.5 subtraction is rounded back with VB's
			' round-half-to-even. This gives 407, 384, 362, 340 and so on, a first step of 23 and
			' then 22.
			lydimension -= 22.5
		Next

		' The document, stream and reader close in the same order as the 2015 method, so the
		' imported page can still be read while the output is written.
		cb.EndText()
		objPdfDocument.Close()
		fileStream.Close()
		objPdfReader.Close()
	End Sub

End Class
