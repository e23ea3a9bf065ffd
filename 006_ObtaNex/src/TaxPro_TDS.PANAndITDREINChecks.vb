' Holds helpers used across the TDS screens: a state-name-to-code lookup for e-payment, format
' checks for a PAN and a 16-character identifier, and printing of the active sheet of a
' spreadsheet control. The three checks are pure string functions with no shared state. Printing
' depends on the shared settings form frmSheetPrintSettings and the module-level flag
' blnCancelprinting. The flag is cleared before the form is shown modally, read once the form
' closes, and cleared again on exit.
Imports System
Imports System.IO.Directory
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Security.AccessControl
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Xml.XPath

Imports iTextSharp.text
Imports iTextSharp.text.pdf

Imports System.Net.Mail
Imports System.Web
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Net.Mime.MediaTypeNames
Imports System.Threading.CancellationToken
Imports System.Math
Imports System.Convert
Imports System.ComponentModel
Imports System.Deployment.Application
Imports System.Drawing.Printing
Imports CISPLLicense.CISPLLIC
Imports System.ServiceModel
Imports RestSharp
Imports ObtaNex.Form26QConsolidatedFileEntry



Partial Module GalreRen_TDS



    ''' <summary>
    ''' Matches on the upper-cased name, so "goa" and "Goa" both give "11". Surrounding spaces are
    ''' not trimmed, and only exact spellings match, so "TAMIL NADU" with a space falls to Case
    ''' Else. Old and new spellings share a code: ORISSA and ODISHA both give "27".
    ''' </summary>
    Public Function EncodeStateForEpayment2(ByVal strState As String) As String
        Dim strStateCode As String = ""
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
            Case "CHHATTISGARH"
                strStateCode = "08"
            Case "CHHATISHGARH"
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
            Case "ORISSA"
                strStateCode = "27"
            Case "ODISHA"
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
            Case "UTTARANCHAL"
                strStateCode = "36"
            Case "UTTARAKHAND"
                strStateCode = "36"
            Case "WEST BENGAL"
                strStateCode = "37"
            Case "OTHERS"
                strStateCode = "99"
            ' Any name not listed gets the same "99" as an explicit "OTHERS".
            Case Else
                strStateCode = "99"
        End Select

        Return strStateCode

    End Function

    ''' <summary>
    ''' Returns True only for a 16-character value with this layout: letters at positions 1–4, 10
    ''' and 13; digits at 6–9 and 14–16; "." at 11 and "Z" at 12. Position 5 is not checked, so
    ''' "ABCDX1234E.ZF567" passes whatever stands at X. Each check exits at the first failure.
    ''' </summary>
    Public Function CheckITDREIN(ByVal strITDREIN As String) As Boolean
        ' Any runtime error resumes at the next line, so the result keeps its last assigned value.
        On Error Resume Next
        Dim n As Integer

        CheckITDREIN = True
        'REI Check
        If (Len(Trim(strITDREIN)) <> 16) Or (Len(strITDREIN) <> 16) Then
            CheckITDREIN = False
            Exit Function
        Else
            For n = 1 To 4
                ' A character strictly between "@" and "[" is accepted; under binary comparison
                ' that range is A to Z.
                If (Mid(strITDREIN, n, 1) <= "@") Or (Mid(strITDREIN, n, 1) >= "[") Then
                    CheckITDREIN = False
                    Exit Function
                End If
            Next n
            For n = 6 To 9
                ' A character strictly between "/" and ":" is accepted, which is 0 to 9.
                If (Mid(strITDREIN, n, 1) <= "/") Or (Mid(strITDREIN, n, 1) >= ":") Then
                    CheckITDREIN = False
                    Exit Function
                End If
            Next n
            For n = 14 To 16
                If (Mid(strITDREIN, n, 1) <= "/") Or (Mid(strITDREIN, n, 1) >= ":") Then
                    CheckITDREIN = False
                    Exit Function
                End If
            Next n
            If (Mid(strITDREIN, 10, 1) <= "@") Or (Mid(strITDREIN, 10, 1) >= "[") Then
                CheckITDREIN = False
                Exit Function
            End If
            If Mid(strITDREIN, 11, 1) <> "." Then
                CheckITDREIN = False
                Exit Function
            End If
            If Mid(strITDREIN, 12, 1) <> "Z" Then
                CheckITDREIN = False
                Exit Function
            End If
            If (Mid(strITDREIN, 13, 1) <= "@") Or (Mid(strITDREIN, 13, 1) >= "[") Then
                CheckITDREIN = False
                Exit Function
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns True only for a 10-character value with letters at positions 1–3, 5 and 10, digits
    ''' at 6–9, and a fourth character from the fixed set below. "ABCPD1234E" passes. "ABCXD1234E"
    ''' fails at the fourth character, and "ABCPD1234 " fails the length test because trimming
    ''' leaves 9.
    ''' </summary>
    Public Function CheckPan(ByVal strPAN As String) As Boolean
        On Error Resume Next
        Dim n As Integer
        CheckPan = True
        ' The same double length test as CheckITDREIN rejects padded or Nothing input before any
        ' Mid call.
        If (Len(Trim(strPAN)) <> 10) Or (Len(strPAN) <> 10) Then
            CheckPan = False
            Exit Function
        Else
            For n = 1 To 3
                If (Mid(strPAN, n, 1) <= "@") Or (Mid(strPAN, n, 1) >= "[") Then
                    CheckPan = False
                    Exit Function
                End If
            Next n
            For n = 6 To 9
                If (Mid(strPAN, n, 1) <= "/") Or (Mid(strPAN, n, 1) >= ":") Then
                    CheckPan = False
                    Exit Function
                End If
            Next n
            '4th character can be only P,C,H,F,A,T,B,G,L,J
            If Mid(strPAN, 4, 1) <> "P" And Mid(strPAN, 4, 1) <> "H" And Mid(strPAN, 4, 1) <> "C" And Mid(strPAN, 4, 1) <> "J" And Mid(strPAN, 4, 1) <> "F" And Mid(strPAN, 4, 1) <> "A" And Mid(strPAN, 4, 1) <> "T" And Mid(strPAN, 4, 1) <> "B" And Mid(strPAN, 4, 1) <> "L" And Mid(strPAN, 4, 1) <> "G" Then
                CheckPan = False
                Exit Function
            Else
                If (Mid(strPAN, 5, 1) <= "@") Or (Mid(strPAN, 5, 1) >= "[") Then
                    CheckPan = False
                    Exit Function
                Else
                    If (Mid(strPAN, 10, 1) <= "@") Or (Mid(strPAN, 10, 1) >= "[") Then
                        CheckPan = False
                        Exit Function
                    Else
                        ' All checks have passed at this point, so the function exits with the
                        ' True set at the start.
                        Exit Function

                    End If
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Prints the active sheet of a spreadsheet control after the user picks settings. The control
    ''' must be an FpSpread; any other control fails the conversion below, and the Catch block
    ''' reports the error instead of printing.
    ''' </summary>
    Public Sub PrintSpreadSheet(ByVal sprActiveCintrol As System.Windows.Forms.Control, Optional ByVal strSheetHeader As String = "", Optional ByVal strSheetFooter As String = "TaxPro e-TDS")
        Try
            ' Cleared first so a cancel left over from an earlier call cannot block this one. The
            ' settings form is expected to set the flag while it is open.
            blnCancelprinting = False
            ' Auto setting starts checked each time. Unless the user unchecks it, the page range
            ' and paper size branch below is skipped and smart print is used.
            frmSheetPrintSettings.chkUseAutoSetting.Checked = True
            frmSheetPrintSettings.ShowDialog()
            frmSheetPrintSettings.BringToFront()


            ' ShowDialog is modal, so the flag is read only after the settings form has closed.
            If blnCancelprinting = True Then
                Exit Try
            End If
            Dim sheet As New SheetView
            Dim Spread As FpSpread

            Spread = sprActiveCintrol

            sheet = Spread.ActiveSheet
            sheet.PrintInfo.ShowShadows = False
            sheet.PrintInfo.Header = strSheetHeader
            sheet.PrintInfo.Footer = strSheetFooter
            sheet.PrintInfo.ShowBorder = True
            sheet.PrintInfo.UseMax = True
            sheet.PrintInfo.ShowColor = False ' This is True by default

            ' Val returns 0 for empty or non-numeric text, which selects the default of 28.
            ' Otherwise the entry is scaled by 5.67, so 10 gives 56.7.
            If Val(frmSheetPrintSettings.txtLeftMargin.Text) = 0 Then
                sheet.PrintInfo.Margin.Left = 28
            Else
                sheet.PrintInfo.Margin.Left = Val(frmSheetPrintSettings.txtLeftMargin.Text) * 5.67
            End If
            If Val(frmSheetPrintSettings.txtTopMargin.Text) = 0 Then
                sheet.PrintInfo.Margin.Top = 28
            Else
                sheet.PrintInfo.Margin.Top = Val(frmSheetPrintSettings.txtTopMargin.Text) * 5.67
            End If
            ' If neither option is checked, the sheet keeps its current orientation.
            If frmSheetPrintSettings.optPotrate.Checked = True Then
                sheet.PrintInfo.Orientation = PrintOrientation.Portrait
            ElseIf frmSheetPrintSettings.optLandScape.Checked = True Then
                sheet.PrintInfo.Orientation = PrintOrientation.Landscape
            End If

            If frmSheetPrintSettings.chkUseAutoSetting.Checked = False Then
                If frmSheetPrintSettings.optPageRange.Checked = True Then
                    sheet.PrintInfo.PrintType = PrintType.PageRange
                    sheet.PrintInfo.PageStart = Val(frmSheetPrintSettings.txtPageFrom.Text)
                    sheet.PrintInfo.PageEnd = Val(frmSheetPrintSettings.txtPageTo.Text)
                Else
                    sheet.PrintInfo.PrintType = PrintType.All
                End If

                If frmSheetPrintSettings.cboPaperSize.SelectedIndex <> -1 Then
                    ' Takes the name from column 0 of the selected paper-size item, and the width
                    ' and height from the two text boxes. Non-numeric entries become 0 through
                    ' Val.
                    sheet.PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(frmSheetPrintSettings.cboPaperSize.Items(frmSheetPrintSettings.cboPaperSize.SelectedIndex)(0), Val(frmSheetPrintSettings.txtPaperWidth.Text), Val(frmSheetPrintSettings.txtPaperHeight.Text))
                Else
                    ' Falls back to A4. PaperSize sizes are in hundredths of an inch, so 827 x
                    ' 1169 is 8.27 by 11.69 inches.
                    sheet.PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(PaperKind.A4, 827, 1169)
                End If
            Else
                sheet.PrintInfo.UseSmartPrint = True
            End If


            sheet.PrintInfo.JobName = "TaxPro e-TDS"
            ' With preview on and the print dialog off, PrintSheet opens a preview window rather
            ' than printing straight to the printer.
            sheet.PrintInfo.Preview = True
            sheet.PrintInfo.ShowPrintDialog = False
            Spread.PrintSheet(Spread.ActiveSheetIndex)


        Catch ex As Exception
            ' Err.Description still holds the caught exception's message here.
            MsgBox("TaxPro TDS - PrintSpreadsheet : " & Err.Description)
        Finally
            ' Reset in Finally so the flag is cleared whether printing ran, was cancelled, or
            ' failed.
            blnCancelprinting = False
        End Try
    End Sub


End Module
