' Holds four independent helpers: one maps a state name to a two-digit code, two check the
' character layout of fixed-length identifiers, and one prints the active sheet of a FarPoint
' spreadsheet control. The two checkers share the same pattern: they reject on the first failed
' position and otherwise return True. Printing depends on the form frmSheetPrintSettings and the
' module-level flag blnCancelprinting. The form is shown modally first, then its fields are read
' to build the sheet's PrintInfo.
Partial Module GalreRen_TDS

	Public Function EncodeStateForEpayment2(ByVal strState As String) As String
		Dim strStateCode As String = ""
		' Matching is case-insensitive but otherwise exact, so "Tamil Nadu" (with a space) misses
		' "TAMILNADU" and falls through to "99". Several cases list two spellings so that both map
		' to the same code.
		Select Case UCase(strState)
			Case "ANDHRA PRADESH"
				strStateCode = "02"
			Case "ANDAMAN AND NICOBAR ISLANDS"
				strStateCode = "03"
			Case "ARUNACHAL PRADESH"
				strStateCode = "04"
			Case "ASSAM"
				strStateCode = "05"
			Case "BIHAR"
				strStateCode = "06"
			Case "CHANDIGARH"
				strStateCode = "07"
			Case "CHHATTISGARH", "CHHATISHGARH"
				strStateCode = "08"
			Case "DADRA AND NAGAR HAVELI"
				strStateCode = "09"
			Case "DELHI"
				strStateCode = "10"
			Case "GOA"
				strStateCode = "11"
			Case "GUJARAT"
				strStateCode = "12"
			Case "HARYANA"
				strStateCode = "13"
			Case "HIMACHAL PRADESH"
				strStateCode = "14"
			Case "JAMMU AND KASHMIR"
				strStateCode = "15"
			Case "JHARKHAND"
				strStateCode = "16"
			Case "KARNATAKA"
				strStateCode = "17"
			Case "KERALA"
				strStateCode = "18"
			Case "LADAKH"
				strStateCode = "19"
			Case "LAKHSWADEEP", "LAKSHADWEEP"
				strStateCode = "20"
			Case "MADHYA PRADESH"
				strStateCode = "21"
			Case "MAHARASHTRA"
				strStateCode = "22"
			Case "MANIPUR"
				strStateCode = "23"
			Case "MEGHALAYA"
				strStateCode = "24"
			Case "MIZORAM"
				strStateCode = "25"
			Case "NAGALAND"
				strStateCode = "26"
			Case "ORISSA", "ODISHA"
				strStateCode = "27"
			Case "PONDICHERRY"
				strStateCode = "28"
			Case "PUNJAB"
				strStateCode = "29"
			Case "RAJASTHAN"
				strStateCode = "30"
			Case "SIKKIM"
				strStateCode = "31"
			Case "TAMILNADU"
				strStateCode = "32"
			Case "TELANGANA"
				strStateCode = "33"
			Case "TRIPURA"
				strStateCode = "34"
			Case "UTTAR PRADESH"
				strStateCode = "35"
			Case "UTTARANCHAL", "UTTARAKHAND"
				strStateCode = "36"
			Case "WEST BENGAL"
				strStateCode = "37"
			Case "OTHERS"
				strStateCode = "99"
			' Any unmatched name, including an empty string, gets the same code as "OTHERS".
			Case Else
				strStateCode = "99"
		End Select
		EncodeStateForEpayment2 = strStateCode
	End Function


	Public Function CheckITDREIN(ByVal strITDREIN As String) As Boolean

		On Error Resume Next
		CheckITDREIN = True

		' Comparing the trimmed and untrimmed lengths rejects input padded with leading or
		' trailing spaces as well as input of the wrong length.
		If Len(Trim(strITDREIN)) <> 16 Or Len(strITDREIN) <> 16 Then
			CheckITDREIN = False
			Exit Function
		End If

		Dim intCounter As Integer
		For intCounter = 1 To 4
			' A character passes only if it lies strictly between "@" and "[", which under binary
			' comparison means "A" to "Z". Lower-case letters therefore fail. Position 5 is never
			' checked, so any character is accepted there.
			If Mid(strITDREIN, intCounter, 1) <= "@" Or Mid(strITDREIN, intCounter, 1) >= "[" Then
				CheckITDREIN = False
				Exit Function
			End If
		Next

		' Strictly between "/" and ":" means "0" to "9" under binary comparison.
		For intCounter = 6 To 9
			If Mid(strITDREIN, intCounter, 1) <= "/" Or Mid(strITDREIN, intCounter, 1) >= ":" Then
				CheckITDREIN = False
				Exit Function
			End If
		Next

		For intCounter = 14 To 16
			If Mid(strITDREIN, intCounter, 1) <= "/" Or Mid(strITDREIN, intCounter, 1) >= ":" Then
				CheckITDREIN = False
				Exit Function
			End If
		Next

		If Mid(strITDREIN, 10, 1) <= "@" Or Mid(strITDREIN, 10, 1) >= "[" Then
			CheckITDREIN = False
			Exit Function
		End If

		' Positions 11 and 12 must be exactly "." and "Z", and positions 10 and 13 must be capital
		' letters.
		If Mid(strITDREIN, 11, 1) <> "." Then
			CheckITDREIN = False
			Exit Function
		End If

		If Mid(strITDREIN, 12, 1) <> "Z" Then
			CheckITDREIN = False
			Exit Function
		End If

		If Mid(strITDREIN, 13, 1) <= "@" Or Mid(strITDREIN, 13, 1) >= "[" Then
			CheckITDREIN = False
			Exit Function
		End If


	End Function

	Public Function CheckPan(ByVal strPAN As String) As Boolean
		On Error Resume Next
		CheckPan = True

		' Expected layout is three capitals, one capital from the fixed list below, one capital,
		' four digits and a final capital. For example, "ABCPX1234Y" passes, while "ABCDX1234Y"
		' fails at position 4.
		If Len(Trim(strPAN)) <> 10 Or Len(strPAN) <> 10 Then
			CheckPan = False
			Exit Function
		End If

		Dim intCounter As Integer
		For intCounter = 1 To 3
			If Mid(strPAN, intCounter, 1) <= "@" Or Mid(strPAN, intCounter, 1) >= "[" Then
				CheckPan = False
				Exit Function
			End If
		Next

		For intCounter = 6 To 9
			If Mid(strPAN, intCounter, 1) <= "/" Or Mid(strPAN, intCounter, 1) >= ":" Then
				CheckPan = False
				Exit Function
			End If
		Next

		If Mid(strPAN, 4, 1) <> "P" And Mid(strPAN, 4, 1) <> "H" And Mid(strPAN, 4, 1) <> "C" And Mid(strPAN, 4, 1) <> "J" And Mid(strPAN, 4, 1) <> "F" And Mid(strPAN, 4, 1) <> "A" And Mid(strPAN, 4, 1) <> "T" And Mid(strPAN, 4, 1) <> "B" And Mid(strPAN, 4, 1) <> "L" And Mid(strPAN, 4, 1) <> "G" Then
			CheckPan = False
			Exit Function
		End If

		If Mid(strPAN, 5, 1) <= "@" Or Mid(strPAN, 5, 1) >= "[" Then
			CheckPan = False
			Exit Function
		End If

		If Mid(strPAN, 10, 1) <= "@" Or Mid(strPAN, 10, 1) >= "[" Then
			CheckPan = False
			Exit Function
		End If

	End Function

	Public Sub PrintSpreadSheet(ByVal sprActiveCintrol As System.Windows.Forms.Control, Optional ByVal strSheetHeader As String = "", Optional ByVal strSheetFooter As String = "TaxPro e-TDS")
		Try
			' Cleared before the dialog opens, so only a change made while it is open can trigger
			' the cancel exit below.
			blnCancelprinting = False
			' Auto setting is forced on each time, so the dialog always opens in auto mode.
			frmSheetPrintSettings.chkUseAutoSetting.Checked = True
			frmSheetPrintSettings.ShowDialog()
			frmSheetPrintSettings.BringToFront()
			If blnCancelprinting Then
				Exit Sub
			End If

			Dim shPrintSheet As New FarPoint.Win.Spread.SheetView
			Dim mySpreadSheet As FarPoint.Win.Spread.FpSpread
			mySpreadSheet = CType(sprActiveCintrol, FarPoint.Win.Spread.FpSpread)
			' Settings are applied to the active sheet itself, so the header, footer and margins
			' remain on it after printing.
			shPrintSheet = mySpreadSheet.ActiveSheet

			shPrintSheet.PrintInfo.ShowShadows = False
			shPrintSheet.PrintInfo.Header = strSheetHeader
			shPrintSheet.PrintInfo.Footer = strSheetFooter
			shPrintSheet.PrintInfo.ShowBorder = True
			shPrintSheet.PrintInfo.UseMax = True
			shPrintSheet.PrintInfo.ShowColor = False

			'left margin
			If Val(frmSheetPrintSettings.txtLeftMargin.Text) = 0 Then
				shPrintSheet.PrintInfo.Margin.Left = 28
			Else
				' Input is multiplied by 5.67 and rounded. For example, 10 becomes 56.7 and then
				' 57. A blank or non-numeric entry gives Val 0 and the default of 28.
				shPrintSheet.PrintInfo.Margin.Left = CInt(Val(frmSheetPrintSettings.txtLeftMargin.Text) * 5.67)
			End If

			'top margin
			If Val(frmSheetPrintSettings.txtTopMargin.Text) = 0 Then
				shPrintSheet.PrintInfo.Margin.Top = 28
			Else
				shPrintSheet.PrintInfo.Margin.Top = CInt(Val(frmSheetPrintSettings.txtTopMargin.Text) * 5.67)
			End If

			' If neither option is checked, the sheet keeps whatever orientation it already had.
			If frmSheetPrintSettings.optPotrate.Checked = True Then
				shPrintSheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
			ElseIf frmSheetPrintSettings.optLandScape.Checked = True Then
				shPrintSheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
			End If

			' Page range and paper size apply only when auto setting was unchecked in the dialog.
			' Otherwise smart print is used.
			If frmSheetPrintSettings.chkUseAutoSetting.Checked = False Then
				If frmSheetPrintSettings.optPageRange.Checked = True Then
					shPrintSheet.PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.PageRange
					shPrintSheet.PrintInfo.PageStart = CInt(Val(frmSheetPrintSettings.txtPageFrom.Text))
					shPrintSheet.PrintInfo.PageEnd = CInt(Val(frmSheetPrintSettings.txtPageTo.Text))
				Else
					shPrintSheet.PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.All
				End If

				If frmSheetPrintSettings.cboPaperSize.SelectedIndex <> -1 Then

					' Width and height come from the text boxes, not from the selected item. A
					' blank box therefore gives a size of 0.
					shPrintSheet.PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(CStr(frmSheetPrintSettings.cboPaperSize.Items(frmSheetPrintSettings.cboPaperSize.SelectedIndex)(0)), CInt(Val(frmSheetPrintSettings.txtPaperWidth.Text)), CInt(Val(frmSheetPrintSettings.txtPaperHeight.Text)))
				Else
					shPrintSheet.PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(CStr(System.Drawing.Printing.PaperKind.A4), 827, 1169)
				End If
			Else
				shPrintSheet.PrintInfo.UseSmartPrint = True
			End If

			shPrintSheet.PrintInfo.JobName = "TaxPro e-TDS"
			shPrintSheet.PrintInfo.Preview = True
			' Preview is on and the print dialog is off, so output goes to a preview rather than
			' straight to a printer choice.
			shPrintSheet.PrintInfo.ShowPrintDialog = False
			mySpreadSheet.PrintSheet(mySpreadSheet.ActiveSheetIndex)

		Catch ex As Exception
			' Reports through Err.Description, not ex.Message.
			MsgBox("TaxPro TDS - PrintSpreadsheet : " + Err.Description)
		Finally
			' Reset on every exit path, including cancel and error, so the next call starts with
			' the flag cleared.
			blnCancelprinting = False
		End Try
	End Sub

End Module
