' Handles the challan actions of the non-salary TCS form: starting web payment, printing a challan
' preview, downloading a challan file and checking the grid against a downloaded CSI file. For a
' preview, a Crystal report is loaded and Populate281 copies the active grid row and the deductor
' fields into named text objects. A4 paper and stored margins are then applied before the report
' is shown in frmPreview. A download either hands the grid and TAN login details to clsITD or uses
' a browser-based routine, and DownLoadCINFile drives an embedded browser by polling its load
' state. Verification asks for a CSI file and lets MarkUnmatchChallan tag each checked grid row as
' matched or unmatched, reading the same sprChallan_Sheet1, lblFY and frmAssesseeIndex.txtTAN
' values as the other paths.
Imports CrystalDecisions
Imports MSHTML
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    Private Sub EPaymentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EPaymentToolStripMenuItem.Click
        Call WebPayment()
    End Sub
    Private Sub PreviewChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewChallanToolStripMenuItem.Click
        ' On Error Resume Next skips any step that fails, such as a report file that cannot be
        ' loaded, so the viewer can still open with whatever was set.
        On Error Resume Next
        ' The previous report is closed and disposed before it is replaced, because each preview
        ' builds a fresh ReportDocument in the shared Report.ReportToView.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        ' The layout is read from the Reports folder beside the executable, and the load must come
        ' before Populate281 because its text objects are written there.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Challan281.rpt")
        Call Populate281()

        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        'Now margins
        Dim crMargins As New PageMargins
        Dim k_Left As Short, k_Top As Short
        ' GetMargin fills k_Left and k_Top by reference for the Challan281 layout, and each is
        ' multiplied by 56.7 before it is applied, so a stored 10 becomes 567.
        Report.GetMargin("Challan281", k_Left, k_Top)
        crMargins.leftMargin = k_Left * 56.7
        crMargins.topMargin = k_Top * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(crMargins)
        ' frmPreview shows the same object held in Report.ReportToView, and the next preview
        ' closes and replaces that object.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()

    End Sub
    ''' <summary>
    ''' Every value comes from the row at sprChallan_Sheet1.ActiveRowIndex or from the deductor
    ''' fields on this form and frmAssesseeIndex. With On Error Resume Next, one failed write leaves
    ''' the remaining text objects to be set as usual.
    ''' </summary>
    Private Sub Populate281()
        On Error Resume Next

        Report.SetCrText(Report.ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)
        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        ' Column 18 picks the payer category: a value starting with "020" marks the company box
        ' and caption, and any other value, empty included, marks the non-company box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            Report.SetCrText(Report.ReportToView, "txtCompanies", "ü")
            Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Company Deductees")
        Else
            Report.SetCrText(Report.ReportToView, "txtNonCompanies", "ü")
            Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Non-Company Deductees")
        End If
        Report.SetCrText(Report.ReportToView, "txtQuarter", cboQuarter.Text)
        Report.SetCrText(Report.ReportToView, "txtTAN", frmAssesseeIndex.txtTAN.Text)
        ' The year pair is the last four characters of lblFY followed by that number plus one, so
        ' an ending of "2024" gives "2024-2025".
        Report.SetCrText(Report.ReportToView, "txtAssYear", Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & CStr(Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1)))

        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        Report.SetCrText(Report.ReportToView, "txtName", txtDeductorName.Text)

        ' The address joins flat, premise, road, area and city with ", ", and the state is added
        ' with " - ". Premise, road, area, city and state are left out when they are empty.
        Dim strAddress As String
        ' As a worked case, an empty flat and premise, road "Main", an empty area, city "Town" and
        ' an empty state give "Main, Town".
        strAddress = txtFlatNo.Text
        If strAddress <> "" Then
            If txtPremise.Text <> "" Then strAddress = strAddress & ", " & txtPremise.Text
        Else
            strAddress = txtPremise.Text
        End If
        If strAddress <> "" Then
            If txtRoad.Text <> "" Then
                strAddress = strAddress & ", " & txtRoad.Text
            End If
        Else
            strAddress = txtRoad.Text
        End If
        If strAddress <> "" Then
            If txtArea.Text <> "" Then
                strAddress = strAddress & ", " & txtArea.Text
            End If
        Else
            strAddress = txtArea.Text
        End If
        If strAddress <> "" Then
            If txtCity.Text <> "" Then
                strAddress = strAddress & ", " & txtCity.Text
            End If
        Else
            strAddress = txtCity.Text
        End If
        If strAddress <> "" Then
            If cboState.Text <> "" Then
                strAddress = strAddress & " - " & cboState.Text
            End If
        Else
            strAddress = cboState.Text
        End If
        Report.SetCrText(Report.ReportToView, "txtAddress1", strAddress)
        Report.SetCrText(Report.ReportToView, "txtTelNo", txtPhone.Text)
        ' The code object is written only when column 3 has text, and it is left untouched
        ' otherwise.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            Report.SetCrText(Report.ReportToView, "txtCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If
        Report.SetCrText(Report.ReportToView, "txtTANBarCode", frmAssesseeIndex.txtTAN.Text)
        Report.SetCrText(Report.ReportToView, "txtBCTAN", frmAssesseeIndex.txtTAN.Text)

        ' Column 3 also picks the type box: a value starting with "400" marks txttds400, and any
        ' other value, empty included, marks txttds200.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.StartsWith("400") Then
            Report.SetCrText(Report.ReportToView, "txttds400", "ü")
        Else
            Report.SetCrText(Report.ReportToView, "txttds200", "ü")
        End If

        ' Val turns each amount cell into a number, so a blank or non-numeric cell prints as 0.
        Report.SetCrText(Report.ReportToView, "txtIncomeTax", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtFees", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtSC", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtEduCess", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtInterest", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtPenalty", "")
        Report.SetCrText(Report.ReportToView, "txtOthers", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtTotal", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)

        ' The total is split into crores, lakhs, thousands, hundreds, tens and units, and
        ' AmtPartToWords writes each into its own box. For 12345678 the crores count is 1, leaving
        ' 2345678. That gives 23 lakhs, leaving 45678, then 45 thousands, leaving 678, then 6
        ' hundreds, 7 tens and 8 units. When the total is not positive, none of these boxes is
        ' set.
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            Dim lngTotAmountPB As Long
            ' Assigning the Val result to a Long rounds a fractional total to a whole number
            ' before it is split.
            lngTotAmountPB = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)

            Dim lngQtnt As Long
            Dim strAmountInWord As String
            Dim lngIndex As Integer

            ' Int floors the quotient, so only whole crores count, and a zero crore count writes
            ' nothing instead of "--".
            lngQtnt = Int(lngTotAmountPB / 10000000)
            If lngQtnt > 0 Then
                strAmountInWord = AmtPartToWords(lngQtnt)
                ' A result of more than one word is split at the first space, with the first word
                ' going to the ...1 box and the rest to the ...2 box. A single word fills only the
                ' ...1 box.
                lngIndex = InStr(1, strAmountInWord, " ", CompareMethod.Text)
                If lngIndex Then
                    Report.SetCrText(Report.ReportToView, "txtCrores1", Microsoft.VisualBasic.Left(strAmountInWord, lngIndex - 1))
                    Report.SetCrText(Report.ReportToView, "txtCrores2", Mid(strAmountInWord, lngIndex + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtCrores1", strAmountInWord)
                End If
            End If

            ' Subtracting the counted crores leaves the part below one crore for the next, smaller
            ' unit.
            lngTotAmountPB = lngTotAmountPB - (lngQtnt * 10000000)

            lngQtnt = Int(lngTotAmountPB / 100000)
            If lngQtnt > 0 Then
                strAmountInWord = AmtPartToWords(lngQtnt)
                lngIndex = InStr(1, strAmountInWord, " ", CompareMethod.Text)
                If lngIndex Then
                    Report.SetCrText(Report.ReportToView, "txtLacs1", Microsoft.VisualBasic.Left(strAmountInWord, lngIndex - 1))
                    Report.SetCrText(Report.ReportToView, "txtLacs2", Mid(strAmountInWord, lngIndex + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtLacs1", strAmountInWord)
                End If
            Else
                ' A zero count writes "--" so the box is still visibly filled.
                Report.SetCrText(Report.ReportToView, "txtLacs1", "--")
            End If

            lngTotAmountPB = lngTotAmountPB - (lngQtnt * 100000)
            lngQtnt = Int(lngTotAmountPB / 1000)
            If lngQtnt > 0 Then
                strAmountInWord = AmtPartToWords(lngQtnt)
                lngIndex = InStr(1, strAmountInWord, " ", CompareMethod.Text)
                If lngIndex Then
                    Report.SetCrText(Report.ReportToView, "txtThousand1", Microsoft.VisualBasic.Left(strAmountInWord, lngIndex - 1))
                    Report.SetCrText(Report.ReportToView, "txtThousand2", Mid(strAmountInWord, lngIndex + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtThousand1", strAmountInWord)
                End If
            Else
                Report.SetCrText(Report.ReportToView, "txtThousand1", "--")
            End If

            lngTotAmountPB = lngTotAmountPB - (lngQtnt * 1000)
            ' Hundreds, tens and units are single digits, so their words go into one box without
            ' splitting. The tens step passes the digit itself, 7 for 78, and not 70.
            lngQtnt = Int(lngTotAmountPB / 100)
            If lngQtnt > 0 Then
                Report.SetCrText(Report.ReportToView, "txthundred", AmtPartToWords(lngQtnt))
            Else
                Report.SetCrText(Report.ReportToView, "txthundred", "--")
            End If

            lngTotAmountPB = lngTotAmountPB - (lngQtnt * 100)
            lngQtnt = Int(lngTotAmountPB / 10)
            If lngQtnt > 0 Then
                Report.SetCrText(Report.ReportToView, "txtTen", AmtPartToWords(lngQtnt))
            Else
                Report.SetCrText(Report.ReportToView, "txtTen", "--")
            End If

            lngTotAmountPB = lngTotAmountPB - (lngQtnt * 10)
            If lngTotAmountPB > 0 Then
                Report.SetCrText(Report.ReportToView, "txtUnit", AmtPartToWords(lngTotAmountPB))
            Else
                Report.SetCrText(Report.ReportToView, "txtUnit", "--")
            End If
        End If

        ' Cheque number, cheque date, bank and challan date come from columns 26, 27, 28 and 25 as
        ' displayed text, with no conversion.
        Report.SetCrText(Report.ReportToView, "txtChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        Report.SetCrText(Report.ReportToView, "txtChqDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 27).Text)
        Report.SetCrText(Report.ReportToView, "txtDrawnOn", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        Report.SetCrText(Report.ReportToView, "txtChallanDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 25).Text)

        ' The words line stays empty unless the total is positive, and in that case " only" is
        ' appended to the AmtToWords result.
        Dim strTotRsInWords281 As String = ""
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            strTotRsInWords281 = AmtToWords(Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)) & " only"
        End If
        ' The txtPayer objects repeat TAN, name, cheque number, total, words, bank, year pair and
        ' code in a second set of fields.
        Report.SetCrText(Report.ReportToView, "txtPayerTAN", frmAssesseeIndex.txtTAN.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerName", txtDeductorName.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        Report.SetCrText(Report.ReportToView, "txtPayerRs", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtPayerInWords", strTotRsInWords281)
        Report.SetCrText(Report.ReportToView, "txtPayerBankName", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        Report.SetCrText(Report.ReportToView, "txtPayerAY", Microsoft.VisualBasic.Right(lblFY.Text, 4) + "-" + CStr(Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1)))
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            Report.SetCrText(Report.ReportToView, "txtPayerCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If
    End Sub
    ''' <summary>
    ''' Drives the embedded browser in frmWeb: it opens the challan status page and submits form4,
    ''' then fills the TanSearch form with the TAN and a date range built from the grid. Each wait
    ''' loop spins Application.DoEvents, so the UI keeps repainting while this method blocks until
    ''' the page reports Complete.
    ''' </summary>
    Private Sub DownLoadCINFile()
        On Error Resume Next

        frmWeb.Show()
        frmWeb.BringToFront()
        frmWeb.Text = "Download Challan File"
        frmWeb.WebBrowser1.Navigate("https://tin.tin.nsdl.com/oltas/index.html")

        ' Both IsBusy and ReadyState are polled so that the form lookup below runs only on a
        ' document that reports itself complete.
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        ' Clicking form4's submit element loads another page, so the same two waits are repeated
        ' before that page is used.
        frmWeb.WebBrowser1.Document.Forms("form4").DomElement("submit").click()
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        ' The page keeps loading while this message is open, and the loop below then checks for
        ' the search field.
        MsgBox("Save the challan file in the same folder where you will save the text file of the e-TDS Return", MsgBoxStyle.Information)

        ' While the page is still loading, this polls until the TAN_NO field has a name, which
        ' shows that the search form is present before its values are set.
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso frmWeb.WebBrowser1.Document.GetElementById("TAN_NO").Name.ToString = ""
            Application.DoEvents()
        End While

        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_NO").value = frmAssesseeIndex.txtTAN.Text

        Dim i As Integer
        ' dtFrom starts as 1 April of the year in lblFY's first four characters, parsed with the
        ' current culture, and it is replaced on the first dated row.
        Dim dtFrom As Date = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        Dim dtTo As Date = Date.Today
        Dim dtCheckFrom As Date
        Dim intRow As Integer = 1

        ' For a revised return only rows with text in column 2 count, and for any other type every
        ' row whose column 14 parses as a date counts.
        If cboReturnType.Text = "Revised" Then
            For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                If sprChallan_Sheet1.Cells(i, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) Then
                        dtCheckFrom = CDate(sprChallan_Sheet1.Cells(i, 14).Text)

                        ' On the first dated row the start is reset to one year before today, and
                        ' after that the range only widens. With challans dated 14 months before
                        ' today and 1 month after it, the range runs from the earlier date to the
                        ' later one.
                        If intRow = 1 Then
                            dtFrom = dtTo.AddYears(-1)
                        End If
                        If dtCheckFrom > dtTo Then
                            dtTo = dtCheckFrom
                        End If
                        If dtFrom > dtCheckFrom Then
                            dtFrom = dtCheckFrom
                        End If
                        intRow = intRow + 1
                    End If
                End If
            Next
        Else
            ' This loop widens the range the same way, without the column 2 filter.
            For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) Then
                    dtCheckFrom = CDate(sprChallan_Sheet1.Cells(i, 14).Text)

                    If intRow = 1 Then
                        dtFrom = dtTo.AddYears(-1)
                    End If
                    If dtCheckFrom > dtTo Then
                        dtTo = dtCheckFrom
                    End If
                    If dtFrom > dtCheckFrom Then
                        dtFrom = dtCheckFrom
                    End If
                    intRow = intRow + 1
                End If
            Next
        End If

        ' The range starts at dtFrom; with no dated challan it starts one year before the end, so
        ' an end of 15/06 in a given year gives a start of 15/06 in the year before.
        Dim strFrom As String = If(intRow = 1, CDate(dtTo).AddYears(-1), dtFrom).ToString("dd/MM/yyyy")
        Dim strTo As String = CDate(dtTo).ToString("dd/MM/yyyy")

        ' The dd/MM/yyyy strings are cut by position: characters 1–2 give the day, 4–5 the month
        ' and the last four the year, and each piece fills its own field.
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_DD").value = Microsoft.VisualBasic.Left(strFrom, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_MM").value = Mid(strFrom, 4, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_YY").value = Microsoft.VisualBasic.Right(strFrom, 4)

        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_DD").value = Microsoft.VisualBasic.Left(strTo, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_MM").value = Mid(strTo, 4, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_YY").value = Microsoft.VisualBasic.Right(strTo, 4)

        ' The last action is a click invoked on the TAN_TO_DT_YY element, made after the TAN and
        ' all six date fields have been set.
        frmWeb.WebBrowser1.Document.GetElementById("TAN_TO_DT_YY").InvokeMember("click")
    End Sub
    ''' <summary>
    ''' An empty browser choice stops here with a message. "IncomeTaxPortal" takes the clsITD route,
    ''' and any other choice uses DownLoadCINFileFromChrome.
    ''' </summary>
    Private Sub btnDownloadChallan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadChallan.Click

        If cbobrowser.Text = "" Then
            Call ShowErrorMessage("Select IncomeTax/NSDL from list to Download file.")
            Exit Sub
        End If

        If cbobrowser.Text = "IncomeTaxPortal" Then
            Dim objITD As clsITD
            objITD = New clsITD
            Dim GetdateFromChallan() As String

            ' GetDateFromChallan reads the grid under the "NonSalCorpTCS" key for the return type
            ' and year, and its strings are passed to loginITD with the TAN and the other-form
            ' password.
            GetdateFromChallan = objITD.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorpTCS")

            objITD.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, GetdateFromChallan)
        Else
            DownLoadCINFileFromChrome()
        End If
    End Sub
#Region "Verify Challan File"
    ''' <summary>
    ''' Nothing runs once the demo licence has expired. Otherwise the chosen CSI path goes to
    ''' MarkUnmatchChallan and then to CheckTANName, and any runtime error jumps to err_Exit with no
    ''' message.
    ''' </summary>
    Private Sub btnVerifyChallan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerifyChallan.Click
        On Error GoTo err_Handler

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Sample Soft Co., Springfield. 000-0000000, 0000000000", vbInformation)
            Exit Sub
        End If


        Dim strCSIPath As String
        Dim OFd As OpenFileDialog
        OFd = New OpenFileDialog
        OFd.Filter = "Challam Files (*.csi)| *.csi"
        OFd.FilterIndex = 1
        ' The dialog result is not read, so a cancel leaves FileName empty. MarkUnmatchChallan
        ' then returns at once, blnResult stays False and no success message appears.
        OFd.ShowDialog()
        strCSIPath = OFd.FileName

        Dim blnResult As Boolean
        MarkUnmatchChallan(strCSIPath, blnResult)


        ' CheckTANName runs whether or not the challans matched, with False as its second
        ' argument.
        Call CheckTANName(strCSIPath, False)
        If blnResult = True Then
            MsgBox("Challan Validation Successful. All Challans are valid against the CSI file given", MsgBoxStyle.Information)
        End If
err_Exit:
        Exit Sub
err_Handler:
        Resume err_Exit
    End Sub
    ''' <summary>
    ''' Compares grid rows with the CSI file through CheckChallan, writing "M" or "U" into column 0
    ''' and colouring the row with lblMatch's or lblUnmatch's back colour. Only rows whose column 11
    ''' starts with "C" are checked. For a revised return they also need ADD or UPDATE in column 2,
    ''' compared case-insensitively after trimming. Unchecked rows keep their earlier mark and
    ''' colour, and blnSuccessful is only ever set to True.
    ''' </summary>
    Public Sub MarkUnmatchChallan(ByVal strCINPath As String, Optional ByRef blnSuccessful As Boolean = False)
        If strCINPath = "" Then Exit Sub
        On Error GoTo err_Handler
        Dim strPath As String = strCINPath
        Dim lngUnmatchRecCounter As Long = 0
        Dim blnRecordFound As Boolean
        Dim dblDepositedAmt As Double, strBankID As String, strChallanNo As String, strTAN As String
        Dim strChallanDt As String, strBOOKID As String, intRow As Integer, strTransType As String

        ' NonEmptyRowCount bounds the loop, so rows after the last filled one are not visited.
        For intRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            blnRecordFound = False

            dblDepositedAmt = Val(sprChallan_Sheet1.Cells(intRow, 10).Value)
            strBankID = sprChallan_Sheet1.Cells(intRow, 11).Text
            strChallanNo = sprChallan_Sheet1.Cells(intRow, 12).Text
            strTAN = sprChallan_Sheet1.Cells(intRow, 13).Text
            strTransType = sprChallan_Sheet1.Cells(intRow, 2).Text


            If Microsoft.VisualBasic.Left(strBankID, 1) = "C" Then
                ' The column 14 date is reformatted to ddMMyyyy for CheckChallan. If CDate cannot
                ' parse the cell, the raised error ends the loop through err_Handler, leaving
                ' later rows unmarked and blnSuccessful unchanged.
                strChallanDt = CDate(sprChallan_Sheet1.Cells(intRow, 14).Text).ToString("ddMMyyyy")

                If cboReturnType.Text = "Original" Then
                    ' CheckChallan receives the assessee TAN, the file path, the challan number,
                    ' the date, the row's TAN from column 13 and the amount from column 10.
                    blnRecordFound = CheckChallan(frmAssesseeIndex.txtTAN.Text, strCINPath, strChallanNo, strChallanDt, strTAN, dblDepositedAmt)
                    If blnRecordFound = True Then
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblMatch.BackColor
                        sprChallan_Sheet1.Cells(intRow, 0).Text = "M"
                    Else
                        lngUnmatchRecCounter = lngUnmatchRecCounter + 1
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblUnmatch.BackColor
                        sprChallan_Sheet1.Cells(intRow, 0).Text = "U"
                    End If

                Else
                    If Trim(UCase(strTransType)) = "ADD" Or Trim(UCase(strTransType)) = "UPDATE" Then
                        blnRecordFound = CheckChallan(frmAssesseeIndex.txtTAN.Text, strCINPath, strChallanNo, strChallanDt, strTAN, dblDepositedAmt)
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblUnmatch.BackColor
                        If blnRecordFound = True Then
                            sprChallan_Sheet1.Cells(intRow, 0).Text = "M"
                            sprChallan_Sheet1.Rows(intRow).BackColor = lblMatch.BackColor
                        Else
                            lngUnmatchRecCounter = lngUnmatchRecCounter + 1
                            sprChallan_Sheet1.Cells(intRow, 0).Text = "U"
                            sprChallan_Sheet1.Rows(intRow).BackColor = lblUnmatch.BackColor
                        End If
                    End If
                End If
            End If
        Next
        ' The count covers only checked rows that failed, so 2 unmatched among 5 checked reports
        ' 2.
        If lngUnmatchRecCounter > 0 Then
            MsgBox(lngUnmatchRecCounter & " Challan in your Challan Details not matches with Challan CSI File. Please check it.", MsgBoxStyle.OkOnly)
        Else
            blnSuccessful = True
        End If

err_Exit:
        ' The normal and error paths both end here, so once the path check has passed,
        ' timerChallan is turned off on leaving.
        timerChallan.Enabled = False
        Exit Sub
err_Handler:
        MsgBox("frmNonSalaryTCS - MarkUnmatchChallan :" & vbCrLf & Err.Description)
        Resume err_Exit
    End Sub
#End Region
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
