' Prints, downloads and checks the tax payment challans that are listed in the grid. Preview
' rebuilds the shared Report.ReportToView document; Populate281 then copies the deductor's details
' and the active grid row's amounts into its text fields before frmPreview shows it. Download
' either logs in through clsITD or drives a browser; DownLoadCINFile steps a WebBrowser through
' the portal pages and waits for each page to finish loading. Verification passes a chosen CSI
' file to MarkUnmatchChallan, which marks each checked sprChallan row "M" or "U" in column 0 and
' sets its color. All of these read the same grid columns: 3 code, 4–10 amounts, 11 mode, 12
' number, 13 BSR, 14 date, 25–28 cheque details.
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports RestSharp
Imports Newtonsoft.Json
Imports HtmlAgilityPack
Imports System.Web
Imports FarPoint.Win.Spread
Imports OpenQA.Selenium
Imports System.Threading
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.Firefox
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Security.AccessControl
Imports System.Media
Imports Microsoft.Win32

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    Private Sub EPaymentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentToolStripMenuItem.Click
        WebPayment()
    End Sub

    ''' <summary>
    ''' Builds a fresh challan report for the grid's active row and shows it. Errors are ignored
    ''' line by line, so a field or margin that fails is skipped and the viewer still opens.
    ''' </summary>
    Private Sub PreviewChallanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewChallanToolStripMenuItem.Click
        On Error Resume Next
        ' The shared document is closed and disposed before it is replaced, so a report from an
        ' earlier preview does not stay open.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Challan281.rpt", OpenReportMethod.OpenReportByDefault)
        ' Populate281 writes into Report.ReportToView, so it has to run after Load; run earlier,
        ' its fields would go to the old or empty document.
        Populate281()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim oPageMargins As PageMargins
        Dim sngLeft As Short, sngTop As Short
        ' The margins stored for "Challan281" are scaled by 56.7 before they are applied, so a
        ' stored left margin of 10 becomes 567.
        Report.GetMargin("Challan281", sngLeft, sngTop)
        oPageMargins.leftMargin = sngLeft * 56.7
        oPageMargins.topMargin = sngTop * 56.7

        Report.ReportToView.PrintOptions.ApplyPageMargins(oPageMargins)
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
    End Sub

    ''' <summary>
    ''' Fills the loaded challan report from the form's text boxes and the active row of
    ''' sprChallan_Sheet1. Under Resume Next, a missing report field or bad cell only skips that one
    ''' call.
    ''' </summary>
    Private Sub Populate281()
        On Error Resume Next
        Call Report.SetCrText(Report.ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)
        Call Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        ' The first characters of column 18 decide which of the two boxes gets the mark and which
        ' payer label is printed.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") = True Then
            Call Report.SetCrText(Report.ReportToView, "txtCompanies", "ü")
            Call Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Company Deductees")
        Else
            Call Report.SetCrText(Report.ReportToView, "txtNonCompanies", "ü")
            Call Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Non-Company Deductees")
        End If
        Call Report.SetCrText(Report.ReportToView, "txtQuarter", cboQuarter.Text)
        Call Report.SetCrText(Report.ReportToView, "txtTAN", frmAssesseeIndex.txtTAN.Text)
        ' The assessment year is the last four characters of lblFY, a dash, and that number plus
        ' one; a label ending in "2025" gives "2025-2026".
        Call Report.SetCrText(Report.ReportToView, "txtAssYear", Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1))
        Call Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        Call Report.SetCrText(Report.ReportToView, "txtName", txtDeductorName.Text)


        ' Builds one address line and leaves out empty parts. Flat, premise, road, area and city
        ' are joined with ", ", and the state follows with " - ". For example, flat "12", an empty
        ' premise, road "A" and city "B" give "12, A, B".
        Dim strAddress As String

        strAddress = txtFlatNo.Text
        If strAddress <> "" Then
            If txtPremise.Text <> "" Then strAddress = strAddress & ", " & txtPremise.Text
        Else
            strAddress = txtPremise.Text
        End If
        If strAddress <> "" Then
            If txtRoad.Text <> "" Then strAddress = strAddress & ", " & txtRoad.Text
        Else
            strAddress = txtRoad.Text
        End If
        If strAddress <> "" Then
            If txtArea.Text <> "" Then strAddress = strAddress & ", " & txtArea.Text
        Else
            strAddress = txtArea.Text
        End If
        If strAddress <> "" Then
            If txtCity.Text <> "" Then strAddress = strAddress & ", " & txtCity.Text
        Else
            strAddress = txtCity.Text
        End If
        If strAddress <> "" Then
            If cboState.Text <> "" Then strAddress = strAddress & " - " & cboState.Text
        Else
            strAddress = cboState.Text
        End If
        Call Report.SetCrText(Report.ReportToView, "txtAddress1", strAddress)
        Call Report.SetCrText(Report.ReportToView, "txtTelNo", txtPhone.Text)

        ' The code field is written only when column 3 has text, so an empty code leaves the
        ' report's default.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            Call Report.SetCrText(Report.ReportToView, "txtCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If
        Call Report.SetCrText(Report.ReportToView, "txtTANBarCode", frmAssesseeIndex.txtTAN.Text)
        Call Report.SetCrText(Report.ReportToView, "txtBCTAN", frmAssesseeIndex.txtTAN.Text)
        ' Codes starting with "400" mark one box. Every other code, including an empty one, marks
        ' the other box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.StartsWith("400") = True Then
            Call Report.SetCrText(Report.ReportToView, "txttds400", "ü")
        Else
            Call Report.SetCrText(Report.ReportToView, "txttds200", "ü")
        End If
        ' Val turns an empty or non-numeric cell into 0, so each amount field prints a number.
        Call Report.SetCrText(Report.ReportToView, "txtIncomeTax", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtFees", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtSC", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtEduCess", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtInterest", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtPenalty", "")
        Call Report.SetCrText(Report.ReportToView, "txtOthers", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtTotal", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)
        ' The amount in words is split across separate report fields by place value: crores,
        ' lakhs, thousands, hundreds, tens and units. When the total is 0 or less, none of these
        ' fields is written.
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            Dim lngMyAmount As Long, lngTemp As Long
            Dim strPartWords As String, iPos As Integer
            ' Assigning Val's Double to a Long rounds to the nearest whole number, so any fraction
            ' in the total is dropped here.
            lngMyAmount = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)
            ' Each step takes the whole count of the current place and removes it from the
            ' remainder. Tracing 12345678 gives 1 crore, then 23 lakh from 2345678, 45 thousand
            ' from 45678, 6 hundred from 678, 7 tens from 78, and 8 units.
            lngTemp = Int(lngMyAmount / 10000000)
            ' Unlike the lower places, a zero crore count writes no "--", so the crore fields keep
            ' the report's default.
            If lngTemp > 0 Then
                strPartWords = AmtPartToWords(lngTemp)
                iPos = InStr(1, strPartWords, " ", vbTextCompare)
                ' The text before the first space goes to the "1" field and the rest to the "2"
                ' field. Words with no space fill only the first field.
                If iPos Then
                    Call Report.SetCrText(Report.ReportToView, "txtCrores1", Strings.Left(strPartWords, iPos - 1))
                    Call Report.SetCrText(Report.ReportToView, "txtCrores2", Mid(strPartWords, iPos + 1))
                Else
                    Call Report.SetCrText(Report.ReportToView, "txtCrores1", strPartWords)
                End If
            End If
            ' lngTemp keeps the crore count from the step above, so this subtraction leaves only
            ' the part below one crore. The same pattern repeats for each lower place.
            lngMyAmount = lngMyAmount - (lngTemp * 10000000)
            lngTemp = Int(lngMyAmount / 100000)
            If lngTemp > 0 Then
                strPartWords = AmtPartToWords(lngTemp)
                iPos = InStr(1, strPartWords, " ", vbTextCompare)
                If iPos Then
                    Call Report.SetCrText(Report.ReportToView, "txtLacs1", Strings.Left(strPartWords, iPos - 1))
                    Call Report.SetCrText(Report.ReportToView, "txtLacs2", Mid(strPartWords, iPos + 1))
                Else
                    Call Report.SetCrText(Report.ReportToView, "txtLacs1", strPartWords)
                End If
            Else
                Call Report.SetCrText(Report.ReportToView, "txtLacs1", "--")
            End If
            lngMyAmount = lngMyAmount - (lngTemp * 100000)
            lngTemp = Int(lngMyAmount / 1000)
            If lngTemp > 0 Then
                strPartWords = AmtPartToWords(lngTemp)
                iPos = InStr(1, strPartWords, " ", vbTextCompare)
                If iPos Then
                    Call Report.SetCrText(Report.ReportToView, "txtThousand1", Strings.Left(strPartWords, iPos - 1))
                    Call Report.SetCrText(Report.ReportToView, "txtThousand2", Mid(strPartWords, iPos + 1))
                Else
                    Call Report.SetCrText(Report.ReportToView, "txtThousand1", strPartWords)
                End If
            Else
                Call Report.SetCrText(Report.ReportToView, "txtThousand1", "--")
            End If
            lngMyAmount = lngMyAmount - (lngTemp * 1000)
            ' Hundreds, tens and units are single digits, so their words go into one field each
            ' without the split.
            lngTemp = Int(lngMyAmount / 100)
            If lngTemp > 0 Then
                Call Report.SetCrText(Report.ReportToView, "txthundred", AmtPartToWords(lngTemp))
            Else
                Call Report.SetCrText(Report.ReportToView, "txthundred", "--")
            End If
            lngMyAmount = lngMyAmount - (lngTemp * 100)
            lngTemp = Int(lngMyAmount / 10)
            If lngTemp > 0 Then
                Call Report.SetCrText(Report.ReportToView, "txtTen", AmtPartToWords(lngTemp))
            Else
                Call Report.SetCrText(Report.ReportToView, "txtTen", "--")
            End If
            lngMyAmount = lngMyAmount - (lngTemp * 10)
            If lngMyAmount > 0 Then
                Call Report.SetCrText(Report.ReportToView, "txtUnit", AmtPartToWords(lngMyAmount))
            Else
                Call Report.SetCrText(Report.ReportToView, "txtUnit", "--")
            End If
        End If

        ' Columns 26, 27, 28 and 25 of the active row hold cheque number, cheque date, drawn-on
        ' bank and challan date, and are copied as displayed text.
        Call Report.SetCrText(Report.ReportToView, "txtChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        Call Report.SetCrText(Report.ReportToView, "txtChqDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 27).Text)
        Call Report.SetCrText(Report.ReportToView, "txtDrawnOn", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        Call Report.SetCrText(Report.ReportToView, "txtChallanDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 25).Text)


        ' The full total is written in words with " only" appended; for a total of 0 or less the
        ' payer words field is set to an empty string.
        Dim strAmtInWordsforPenalty As String
        strAmtInWordsforPenalty = ""
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            strAmtInWordsforPenalty = AmtToWords(Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)) & " only"
        End If

        Call Report.SetCrText(Report.ReportToView, "txtPayerTAN", frmAssesseeIndex.txtTAN.Text)
        Call Report.SetCrText(Report.ReportToView, "txtPayerName", txtDeductorName.Text)

        Call Report.SetCrText(Report.ReportToView, "txtPayerChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text) 'Cheque No.
        Call Report.SetCrText(Report.ReportToView, "txtPayerRs", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString) ''TOTAL AMOUNT IN FIGURES.
        Call Report.SetCrText(Report.ReportToView, "txtPayerInWords", strAmtInWordsforPenalty) ''TOTAL AMOUNT IN WORDS.
        Call Report.SetCrText(Report.ReportToView, "txtPayerBankName", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text) 'Bank Branch.
        Call Report.SetCrText(Report.ReportToView, "txtPayerAY", Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1))
        ' As with txtCode above, the payer's code is written only when column 3 is not empty.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            Call Report.SetCrText(Report.ReportToView, "txtPayerCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If

    End Sub

    ''' <summary>
    ''' Drives frmWeb's browser through the challan status pages. It clicks through to the TAN
    ''' search form, fills in the TAN and a date range worked out from the grid's challan dates, and
    ''' triggers the search.
    ''' </summary>
    Private Sub DownLoadCINFile()
        On Error Resume Next
        frmWeb.Show()
        frmWeb.BringToFront()
        frmWeb.Text = "Download Challan File"
        frmWeb.WebBrowser1.Navigate("https://tin.tin.nsdl.com/oltas/index.html")

        ' These loops pump the message queue until the page stops loading, because the next step
        ' reads elements that exist only on the loaded page.
        While (frmWeb.WebBrowser1.IsBusy)
            Application.DoEvents()
        End While
        While (Not frmWeb.WebBrowser1.ReadyState = WebBrowserReadyState.Complete)
            Application.DoEvents()
        End While
        ' Submitting "form4" moves to the next page; the ready-state loops after it wait for that
        ' page before the message is shown.
        frmWeb.WebBrowser1.Document.Forms("form4").DomElement("submit").click()
        While (frmWeb.WebBrowser1.IsBusy)
            System.Windows.Forms.Application.DoEvents()
        End While
        While (Not frmWeb.WebBrowser1.ReadyState = WebBrowserReadyState.Complete)
            System.Windows.Forms.Application.DoEvents()
        End While

        MsgBox("Save the challan file in the same folder where you will save the text file of the e-TDS Return", MsgBoxStyle.Information)
        ' While the page is still loading, waits for the TAN_NO field, since the search form filled
        ' below is not there until that page loads.
        While (frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso frmWeb.WebBrowser1.Document.GetElementById("TAN_NO").Name.ToString = "")
            Application.DoEvents()
        End While

        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_NO").value = frmAssesseeIndex.txtTAN.Text

        ' The starting from-date is 1 April of the year in the first four characters of lblFY, and
        ' the to-date starts at today.
        Dim dtfrom As Date = "01/04/" & Strings.Left(lblFY.Text, 4)
        Dim dtDateTo As Date = Date.Today()
        Dim dtTemp As Date
        Dim iCount As Integer = 1

        ' Scans every non-empty challan row for a date in column 14 to widen the search range.
        ' iCount stays 1 until the first dated row is found.
        For i As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1

            ' For revised returns, only rows with text in column 2 count; other return types use
            ' every row.
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(i, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) Then
                        dtTemp = CDate(sprChallan_Sheet1.Cells(i, 14).Text).ToString("dd/MM/yyyy")
                        ' On the first dated row, the from-date is reset to one year before today.
                        ' After that it is pulled back to the earliest challan date.
                        If iCount = 1 Then
                            dtfrom = CDate(dtDateTo.AddYears(-1).ToString("dd/MM/yyyy"))
                        End If
                        ' A challan date later than today pushes the to-date forward, so the range
                        ' always covers every counted row.
                        If dtTemp > (dtDateTo) Then
                            dtDateTo = dtTemp
                        End If
                        If dtfrom > (dtTemp) Then
                            dtfrom = dtTemp
                        End If

                        iCount = iCount + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) Then
                    dtTemp = CDate(sprChallan_Sheet1.Cells(i, 14).Text).ToString("dd/MM/yyyy")
                    If iCount = 1 Then
                        dtfrom = CDate(dtDateTo.AddYears(-1).ToString("dd/MM/yyyy"))
                    End If
                    If dtTemp > (dtDateTo) Then
                        dtDateTo = dtTemp
                    End If
                    If dtfrom > (dtTemp) Then
                        dtfrom = dtTemp
                    End If
                    iCount = iCount + 1
                End If
            End If
        Next i

        ' The search range starts at dtfrom; with no dated challan it is one year back from the
        ' to-date, so 15/07/2025 gives 15/07/2024 to 15/07/2025. Day, month and year are then cut
        ' from fixed positions 1–2, 4–5 and the last four characters.
        Dim TAN_FROM_DT_DD As String = If(iCount = 1, dtDateTo.AddYears(-1), dtfrom).ToString("dd/MM/yyyy")
        Dim TAN_TO_DT_DD As String = dtDateTo.ToString("dd/MM/yyyy")

        ' The portal takes day, month and year as separate fields, so each date string is cut into
        ' those parts before it is set.
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_DD").value = Strings.Left(TAN_FROM_DT_DD, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_MM").value = Mid(TAN_FROM_DT_DD, 4, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_YY").value = Strings.Right(TAN_FROM_DT_DD, 4)

        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_DD").value = Strings.Left(TAN_TO_DT_DD, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_MM").value = Mid(TAN_TO_DT_DD, 4, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_YY").value = Strings.Right(TAN_TO_DT_DD, 4)

        frmWeb.WebBrowser1.Document.GetElementById("TAN_TO_DT_YY").InvokeMember("click")
    End Sub

    ''' <summary>
    ''' Downloads the challan file from the source picked in cbobrowser. "IncomeTaxPortal" logs in
    ''' with the deductor's TAN and password, using a date from the challan grid; any other
    ''' non-empty choice uses the browser download.
    ''' </summary>
    Private Sub btnDownloadChallan_Click(sender As Object, e As EventArgs) Handles btnDownloadChallan.Click
        On Error GoTo ErrHandler

        ' An empty choice stops here with a message, and nothing is downloaded.
        If cbobrowser.Text = "" Then
            Call ShowErrorMessage("Select IncomeTax/NSDL from list to Download file.")
            GoTo ExitHandler
        End If

        If cbobrowser.Text = "IncomeTaxPortal" Then
            Dim itd As New clsITD
            itd.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, itd.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorp"))
        Else
            Call DownLoadCINFileFromChrome()
        End If

ExitHandler:
        Exit Sub

ErrHandler:
        ' Any error in either download path is shown with its description, and the handler then
        ' exits.
        MsgBox("Error at frmNonSalaryTDS : btnDownloadChallan_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler


    End Sub

    ''' <summary>
    ''' Asks for a CSI file and checks the grid's challans against it. The success message appears
    ''' only when MarkUnmatchChallan sets blnSuccessful.
    ''' </summary>
    Private Sub btnVerifyChallan_Click(sender As Object, e As EventArgs) Handles btnVerifyChallan.Click
        On Error GoTo ErrHandler
        Dim strCINPath As String
        Dim ofd As New OpenFileDialog
        Dim blnSuccessful As Boolean
        ' An expired demo license stops the check before any file is chosen.
        If LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Contoso Software, Springfield. 555-0100, 555-0101", MsgBoxStyle.Information)
            Exit Sub
        End If
        ofd.Filter = "Challam Files (*.csi)| *.csi"
        ofd.FilterIndex = 1
        ofd.ShowDialog()
        ' If the dialog is cancelled, FileName is empty and MarkUnmatchChallan returns at once, so
        ' no rows are re-marked.
        strCINPath = ofd.FileName
        Call CheckTANName(strCINPath, False)
        Call MarkUnmatchChallan(strCINPath, blnSuccessful)
        If blnSuccessful Then
            MsgBox("Challan Validation Successful. All Challans are valid against the CSI file given", MsgBoxStyle.Information)
        End If
ExitHandler:
        Exit Sub
ErrHandler:

        Resume ExitHandler

    End Sub

    ''' <summary>
    ''' Checks the challan rows against the CSI file through PAN.CheckChallan and marks each checked
    ''' row "M" or "U" with the matching label color. blnSuccessful becomes True only when every
    ''' checked row matches. Rows that are not checked keep their earlier mark and color.
    ''' </summary>
    Public Sub MarkUnmatchChallan(ByVal strCINPath As String, Optional ByRef blnSuccessful As Boolean = False)
        ' An empty path returns before the error handler is set and before timerChallan is
        ' disabled.
        If strCINPath = "" Then Exit Sub

        On Error GoTo ErrHandler
        Dim pathfilename As String = strCINPath

        Dim icount As Long = 0
        Dim strAmount As Double
        Dim strChallanMode As String
        Dim strChallanNo As String
        Dim strBSR As String
        Dim strChallanDate As String
        Dim strTemp As String
        Dim blnResult As Boolean
        For iRow As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            blnResult = False
            ' Column 10 is the total amount; Val gives 0 for an empty cell, and that 0 is what
            ' gets compared.
            strAmount = Val(sprChallan_Sheet1.Cells(iRow, 10).Value)
            strChallanMode = sprChallan_Sheet1.Cells(iRow, 11).Text
            strChallanNo = sprChallan_Sheet1.Cells(iRow, 12).Text
            strBSR = sprChallan_Sheet1.Cells(iRow, 13).Text
            strTemp = sprChallan_Sheet1.Cells(iRow, 2).Text
            ' Only rows whose mode in column 11 starts with "C" are checked against the file.
            If Strings.Left(strChallanMode, 1) = "C" Then
                ' On a checked row, a column 14 that is not a date makes CDate throw. The handler
                ' then stops the loop, later rows stay unmarked, and blnSuccessful is not set.
                ' Valid dates become ddMMyyyy, so 5 July 2025 gives "05072025".
                strChallanDate = CDate(sprChallan_Sheet1.Cells(iRow, 14).Text).ToString("ddMMyyyy")

                ' For an original return every such row is checked. For other return types only
                ' rows marked "ADD" or "UPDATE" in column 2 are checked, ignoring case and
                ' surrounding spaces.
                If cboReturnType.Text = "Original" Then

                    blnResult = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, pathfilename, strChallanNo, strChallanDate, strBSR, strAmount)


                    If blnResult Then
                        sprChallan_Sheet1.Rows(iRow).BackColor = lblMatch.BackColor
                        sprChallan_Sheet1.Cells(iRow, 0).Text = "M"
                    Else
                        icount = icount + 1
                        sprChallan_Sheet1.Rows(iRow).BackColor = lblUnmatch.BackColor
                        sprChallan_Sheet1.Cells(iRow, 0).Text = "U"
                    End If
                Else
                    If Trim(UCase(strTemp)) = "ADD" Or Trim(UCase(strTemp)) = "UPDATE" Then

                        blnResult = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, pathfilename, strChallanNo, strChallanDate, strBSR, strAmount)
                        sprChallan_Sheet1.Rows(iRow).BackColor = lblUnmatch.BackColor
                        If blnResult Then
                            sprChallan_Sheet1.Cells(iRow, 0).Text = "M"
                            sprChallan_Sheet1.Rows(iRow).BackColor = lblMatch.BackColor
                        Else
                            icount = icount + 1
                            sprChallan_Sheet1.Cells(iRow, 0).Text = "U"
                            sprChallan_Sheet1.Rows(iRow).BackColor = lblUnmatch.BackColor
                        End If
                    End If

                End If

            End If
        Next
        ' icount holds the number of checked rows that did not match; any count above zero shows a
        ' warning instead of setting success.
        If icount > 0 Then
            MsgBox(icount & " Challan in your Challan Details not matches with Challan CSI File. Please check it.")
        Else
            blnSuccessful = True
        End If
ExitHandler:
        ' Both normal completion and the error path pass through here, so timerChallan is always
        ' turned off once a non-empty path is processed.
        timerChallan.Enabled = False
        Exit Sub
ErrHandler:
        MsgBox("frmNonSalaryTDS - MarkUnmatchChallan :" & vbCrLf & Err.Description)
        Resume ExitHandler
    End Sub
    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
