' Prints and verifies the tax challans entered in this form's challan grid. The preview replaces
' the shared ReportToView with a freshly loaded Challan281 report, fills its text objects from the
' deductor fields and the grid's active row through Populate281, applies stored margins and hands
' it to the preview form. Challan files are fetched either through clsITD or a browser routine.
' Verification reads a chosen .csi file and marks each eligible grid row as matched or unmatched.
' Populate281 writes into ReportToView, so it must run only after a report has been loaded there.
Imports ObtaNex.PAN
Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    Private Sub EPaymentToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EPaymentToolStripMenuItem.Click
        WebPayment()
    End Sub
    Private Sub PreviewChallanToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreviewChallanToolStripMenuItem.Click
        ' On Error Resume Next lets every failing step be skipped silently, so a missing report
        ' file or a bad margin still ends with the preview form being shown.
        On Error Resume Next
        Dim leftMargin As Short, topMargin As Short, i As Integer
        Dim PgMargins As CrystalDecisions.Shared.PageMargins 'Viewer Margin

        ' The previous report is closed and disposed before a new one is created, because
        ' ReportToView is shared with the preview viewer and would otherwise keep the old document
        ' open.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument

        ReportToView.Load(Application.StartupPath & "\Reports\Challan281.rpt")
        ' Populate281 has to run after Load, since it sets text objects inside the report that
        ' Load has just read.
        Populate281()

        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        GetMargin("Challan281", leftMargin, topMargin)

        ' Each stored margin is scaled by 567/10, so a stored 10 becomes 567 and a stored 15
        ' becomes 850.5 before it is placed in the integer margin field.
        PgMargins.leftMargin = leftMargin * 567 / 10
        PgMargins.topMargin = topMargin * 567 / 10
        ReportToView.PrintOptions.ApplyPageMargins(PgMargins)

        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
    End Sub
    Private Sub Populate281()
        ' Every value comes from the challan grid row that is active when the preview is opened,
        ' not from the whole grid.
        On Error Resume Next
        Dim i As Integer, strAddress As String, dblAmount As Double, strAmtInWords As String
        Dim strWord As String, blnAmountPrefix As Boolean
        Dim strAmtToWords As String, lngAbsRupees As Long, lngPartRupees As Long

        Call SetCrText(ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)
        Call SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        ' Column 18 of the active row chooses the deductee box: a value starting with "020" ticks
        ' the company box, and any other value ticks the non-company box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") = True Then
            Call SetCrText(ReportToView, "txtCompanies", "ü")
            Call SetCrText(ReportToView, "txtPayerOnAccount", "Company Deductees")
        Else
            Call SetCrText(ReportToView, "txtNonCompanies", "ü")
            Call SetCrText(ReportToView, "txtPayerOnAccount", "Non-Company Deductees")
        End If
        Call SetCrText(ReportToView, "txtQuarter", cboQuarter.Text)
        Call SetCrText(ReportToView, "txtTAN", frmAssesseeIndex.txtTAN.Text)

        ' The year field is the last four characters of lblFY, a dash, then that year plus one, so
        ' a label ending in "2024" prints "2024-2025".
        Call SetCrText(ReportToView, "txtAssYear", Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1))
        Call SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        Call SetCrText(ReportToView, "txtName", txtDeductorName.Text)

        ' The address is built field by field. A separator is added only when both the text so far
        ' and the next field are non-empty; otherwise the next field simply replaces the empty
        ' text. Flat "12", an empty premise and road "MG Road" give "12, MG Road".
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

        ' The state is joined with " - " instead of a comma.
        If strAddress <> "" Then
            If cboState.Text <> "" Then
                strAddress = strAddress & " - " & cboState.Text
            End If
        Else
            strAddress = cboState.Text
        End If

        Call SetCrText(ReportToView, "txtAddress1", strAddress)
        Call SetCrText(ReportToView, "txtTelNo", txtPhone.Text)

        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            Call SetCrText(ReportToView, "txtCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If
        Call SetCrText(ReportToView, "txtTANBarCode", frmAssesseeIndex.txtTAN.Text)
        Call SetCrText(ReportToView, "txtBCTAN", frmAssesseeIndex.txtTAN.Text)

        ' Column 3 of the active row picks the tick box: a code starting with "400" marks
        ' txttds400, and every other code, including an empty one, marks txttds200.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.StartsWith("400") = True Then
            Call SetCrText(ReportToView, "txttds400", "ü")
        Else
            Call SetCrText(ReportToView, "txttds200", "ü")
        End If

        Call SetCrText(ReportToView, "txtIncomeTax", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value).ToString)
        Call SetCrText(ReportToView, "txtFees", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value).ToString)
        Call SetCrText(ReportToView, "txtSC", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value).ToString)
        Call SetCrText(ReportToView, "txtEduCess", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value).ToString)
        Call SetCrText(ReportToView, "txtInterest", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value).ToString)
        ' The penalty field is always left blank, because no grid column feeds it.
        Call SetCrText(ReportToView, "txtPenalty", "")
        Call SetCrText(ReportToView, "txtOthers", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value).ToString)
        Call SetCrText(ReportToView, "txtTotal", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)

        ' The in-words boxes are filled only for a positive total from column 10; for zero or a
        ' non-numeric total they stay as the report defines them.
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            dblAmount = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)

            strWord = ""
            'for crores
            lngAbsRupees = dblAmount
            ' The total is split into Indian digit groups. For 12345678 this gives crores 1, lacs
            ' 23, thousands 45, hundreds 6, tens 7 and units 8. Each group is subtracted before
            ' the next division.
            lngPartRupees = lngAbsRupees \ 10000000
            If lngPartRupees > 0 Then
                ' CByte accepts only 0 to 255. A crores group above 255 overflows, and On Error
                ' Resume Next then skips the assignment, so strWord stays empty. Lacs and
                ' thousands never exceed 99.
                strWord = AmtPartToWords(CByte(lngPartRupees))
                ' The words are split at the first space: the text before it goes into the first
                ' box and the rest into the second. A one-word result fills only the first box.
                ' Unlike the lower groups, a zero crores group writes no "--".
                i = InStr(1, strWord, " ")
                If i <> 0 Then
                    Call SetCrText(ReportToView, "txtCrores1", Microsoft.VisualBasic.Left(strWord, i - 1))
                    Call SetCrText(ReportToView, "txtCrores2", Mid(strWord, i + 1))
                Else
                    Call SetCrText(ReportToView, "txtCrores1", strWord)
                End If
            End If

            'for lacs
            lngAbsRupees = lngAbsRupees - lngPartRupees * 10000000
            lngPartRupees = lngAbsRupees \ 100000
            If lngPartRupees > 0 Then
                strWord = AmtPartToWords(CByte(lngPartRupees))
                i = InStr(1, strWord, " ")
                If i <> 0 Then
                    Call SetCrText(ReportToView, "txtLacs1", Microsoft.VisualBasic.Left(strWord, i - 1))
                    Call SetCrText(ReportToView, "txtLacs2", Mid(strWord, i + 1))
                Else
                    Call SetCrText(ReportToView, "txtLacs1", strWord)
                End If
            Else
                Call SetCrText(ReportToView, "txtLacs1", "--")
            End If

            'for thousands
            lngAbsRupees = lngAbsRupees - lngPartRupees * 100000
            lngPartRupees = lngAbsRupees \ 1000
            If lngPartRupees > 0 Then
                strWord = AmtPartToWords(CByte(lngPartRupees))
                i = InStr(1, strWord, " ")
                If i <> 0 Then
                    Call SetCrText(ReportToView, "txtThousand1", Microsoft.VisualBasic.Left(strWord, i - 1))
                    Call SetCrText(ReportToView, "txtThousand2", Mid(strWord, i + 1))
                Else
                    Call SetCrText(ReportToView, "txtThousand1", strWord)
                End If
            Else
                Call SetCrText(ReportToView, "txtThousand1", "--")
            End If

            'for hundreds
            lngAbsRupees = lngAbsRupees - lngPartRupees * 1000
            ' Hundreds, tens and units are single digits, so each gets one box. The tens box
            ' receives the word for its digit, for example 7 for 78, not a tens word.
            lngPartRupees = lngAbsRupees \ 100
            If lngPartRupees > 0 Then
                Call SetCrText(ReportToView, "txthundred", AmtPartToWords(CByte(lngPartRupees)))
            Else
                Call SetCrText(ReportToView, "txthundred", "--")
            End If

            'for Tens
            lngAbsRupees = lngAbsRupees - lngPartRupees * 100
            lngPartRupees = lngAbsRupees \ 10
            If lngPartRupees > 0 Then
                Call SetCrText(ReportToView, "txtTen", AmtPartToWords(CByte(lngPartRupees)))
            Else
                Call SetCrText(ReportToView, "txtTen", "--")
            End If

            'for Unit
            lngAbsRupees = lngAbsRupees - lngPartRupees * 10
            If lngAbsRupees > 0 Then
                Call SetCrText(ReportToView, "txtUnit", AmtPartToWords(CByte(lngAbsRupees)))
            Else
                Call SetCrText(ReportToView, "txtUnit", "--")
            End If
        End If

        ' Cheque number, cheque date, bank and challan date come from columns 26, 27, 28 and 25 of
        ' the active row.
        Call SetCrText(ReportToView, "txtChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        Call SetCrText(ReportToView, "txtChqDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 27).Text)
        Call SetCrText(ReportToView, "txtDrawnOn", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        Call SetCrText(ReportToView, "txtChallanDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 25).Text)

        strAmtToWords = ""
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            ' The full amount in words for the payer counterfoil comes from AmtToWords with "
            ' only" appended, and it stays empty when the total is not positive.
            strAmtToWords = AmtToWords(Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)) & " only"
        End If

        Call SetCrText(ReportToView, "txtPayerTAN", frmAssesseeIndex.txtTAN.Text)
        Call SetCrText(ReportToView, "txtPayerName", txtDeductorName.Text)
        Call SetCrText(ReportToView, "txtPayerChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        Call SetCrText(ReportToView, "txtPayerRs", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)
        Call SetCrText(ReportToView, "txtPayerInWords", strAmtToWords)
        Call SetCrText(ReportToView, "txtPayerBankName", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        Call SetCrText(ReportToView, "txtPayerAY", Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1))
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            Call SetCrText(ReportToView, "txtPayerCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If
    End Sub

    Private Sub DownLoadCINFile()
        On Error Resume Next

        Dim strPrevFinYear As String
        Dim i As Integer, dtpFrom As Date, dtpTo As Date, dtpChallanDate As Date
        Dim strFromDate As String, strToDate As String, strCalFromDate As String, strCalToDate As String

        ' The browser form is shown first, and every later step depends on its page having
        ' finished loading.
        frmWeb.Show()
        frmWeb.BringToFront()
        frmWeb.Text = "Download Challan File"

        frmWeb.WebBrowser1.Navigate("https://tin.tin.nsdl.com/oltas/index.html")
        ' Navigation is asynchronous. Application.DoEvents keeps the message loop running until
        ' the control is idle and its ReadyState reaches Complete, so the document and its forms
        ' exist before they are used.
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        ' Clicking the submit element of form4 moves to the next page, and the same two waits
        ' follow before the TAN field is filled.
        frmWeb.WebBrowser1.Document.Forms("form4").DomElement("submit").click()
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        MsgBox("Save the challan file in the same folder where you will save the text file of the e-TDS Return", MsgBoxStyle.Information)
        ' While the page is still loading, this loop waits until the TAN search page has loaded its
        ' TAN_NO field, which can only happen after the user moves on from the message above.
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso frmWeb.WebBrowser1.Document.GetElementById("TAN_NO").Name.ToString = ""

            Application.DoEvents()
        End While
        ' The TAN from the assessee form goes into the TanSearch form's TAN_NO field.
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_NO").value = frmAssesseeIndex.txtTAN.Text

        'get min and max date from challan date
        dtpFrom = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        dtpTo = Date.Today
        Dim j As Integer = 1
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' For a Revised return, only rows with a non-empty column 2 contribute their column 14
            ' date. For other return types, every row with a valid date does.
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(i, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) = True Then
                        dtpChallanDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text).ToString("dd/MM/yyyy")

                        ' At the first dated challan, the start is reset to one year before dtpTo.
                        ' The loop then lowers the start to the earliest challan date and raises
                        ' the end to the latest one, so the range always covers every counted
                        ' challan.
                        If j = 1 Then
                            dtpFrom = dtpTo.AddYears(-1).ToString("dd/MM/yyyy")
                        End If

                        If dtpChallanDate > dtpTo Then dtpTo = dtpChallanDate
                        If dtpFrom > dtpChallanDate Then dtpFrom = dtpChallanDate

                        j = j + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) = True Then
                    dtpChallanDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text).ToString("dd/MM/yyyy")

                    If j = 1 Then
                        dtpFrom = dtpTo.AddYears(-1).ToString("dd/MM/yyyy")
                    End If

                    If dtpChallanDate > dtpTo Then dtpTo = dtpChallanDate
                    If dtpFrom > dtpChallanDate Then dtpFrom = dtpChallanDate

                    j = j + 1
                End If
            End If
        Next

        ' The site query runs from dtpFrom to dtpTo, which is the later of today and the latest
        ' challan date. With no dated challan it covers the twelve months ending at dtpTo, so
        ' dtpTo 15/06/2025 gives 15/06/2024 to 15/06/2025.
        strCalFromDate = If(j = 1, dtpTo.AddYears(-1), dtpFrom).ToString("dd/MM/yyyy")
        strCalToDate = dtpTo.ToString("dd/MM/yyyy")

        ' Each date string is split by position into day, month and year fields, so "05/07/2024"
        ' fills "05", "07" and "2024".
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_DD").value = Microsoft.VisualBasic.Left(strCalFromDate, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_MM").value = Mid(strCalFromDate, 4, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_YY").value = Microsoft.VisualBasic.Right(strCalFromDate, 4)

        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_DD").value = Microsoft.VisualBasic.Left(strCalToDate, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_MM").value = Mid(strCalToDate, 4, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_YY").value = Microsoft.VisualBasic.Right(strCalToDate, 4)


        ' After all six date fields are set, a click is invoked on the TAN_TO_DT_YY element.
        frmWeb.WebBrowser1.Document.GetElementById("TAN_TO_DT_YY").InvokeMember("click")
    End Sub
    Private Sub btnDownloadChallan_Click(sender As System.Object, e As System.EventArgs) Handles btnDownloadChallan.Click
        ' A download source must be chosen first. "IncomeTaxPortal" uses clsITD, and any other
        ' non-empty choice uses the browser routine.
        If cbobrowser.Text = "" Then
            Call ShowErrorMessage("Select IncomeTax/NSDL from list to Download file.")
            Exit Sub
        End If
        If cbobrowser.Text = "IncomeTaxPortal" Then
            Dim objproperty As New clsITD()
            ' GetDateFromChallan derives the date range from the challan grid, the return type and
            ' the year label. loginITD then receives that range together with the TAN and the
            ' e-filing password from the assessee form.
            Dim Dates As String() = objproperty.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorpNonRes")
            objproperty.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, Dates)
        Else
            DownLoadCINFileFromChrome()
        End If

    End Sub
    Private Sub btnVerifyChallan_Click(sender As System.Object, e As System.EventArgs) Handles btnVerifyChallan.Click
        Dim strCINPath As String, blnSuccessful As Boolean

        ' Verification is refused when the license is an expired demo.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Contoso Tax Software Ltd., Springfield. 0000-5550100, 0000555010", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim openFD As New OpenFileDialog()
        openFD.Filter = "Challam Files (*.csi)| *.csi"
        openFD.FilterIndex = 1
        ' If the dialog is cancelled, FileName is empty. MarkUnmatchChallan then returns at once,
        ' leaving blnSuccessful False, so no success message appears.
        openFD.ShowDialog()
        strCINPath = openFD.FileName

        ' MarkUnmatchChallan reports its result through the ByRef flag. It sets the flag only to
        ' True, so the caller's local must start as False.
        Call MarkUnmatchChallan(strCINPath, blnSuccessful)
        Call CheckTANName(strCINPath, False)
        If blnSuccessful = True Then
            MsgBox("Challan Validation Successful. All Challans are valid against the CSI file given", MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' Checks each eligible grid row against the .csi file through CheckChallan, using TAN, challan
    ''' number, ddMMyyyy date, column 13 and the column 10 total. Column 0 is set to "M" or "U", and
    ''' the row takes the colour of lblMatch or lblUnmatch.
    ''' </summary>
    Sub MarkUnmatchChallan(ByVal strCINPath As String, Optional ByRef blnSuccessful As Boolean = False)
        If strCINPath = "" Then Exit Sub

        Dim strErrPath As String, i As Integer, strFileType As String
        Dim strErrHead As String, strMsg As String

        Dim strCINLine As String
        ' The .csi path itself is what CheckChallan receives as its file argument.
        strErrPath = strCINPath
        Dim lngUnmatch As Long
        lngUnmatch = 0
        Dim dblTotal As Double, strBSR As String, strChallanNo As String, strChallanDate As String

        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            Dim blnMatch As Boolean
            blnMatch = False
            dblTotal = Val(sprChallan_Sheet1.Cells(i, 10).Value)
            strBSR = sprChallan_Sheet1.Cells(i, 11).Text
            strChallanNo = sprChallan_Sheet1.Cells(i, 12).Text
            strErrHead = sprChallan_Sheet1.Cells(i, 13).Text
            ' There is no error handler here, so a blank or invalid date in column 14 is passed on
            ' as an empty string. The date is compared as ddMMyyyy, so 07/05/2025 becomes "07052025".
            strChallanDate = If(IsDate(sprChallan_Sheet1.Cells(i, 14).Text), CDate(sprChallan_Sheet1.Cells(i, 14).Text).ToString("ddMMyyyy"), "")
            strFileType = sprChallan_Sheet1.Cells(i, 2).Text
            ' Only rows whose column 11 value starts with "C" are checked. All other rows keep
            ' their marker and colour unchanged.
            If Microsoft.VisualBasic.Left(strBSR, 1) = "C" Then
                ' An Original return checks every such row. Other return types check only rows
                ' whose column 2 reads "ADD" or "UPDATE", ignoring case and surrounding spaces.
                If cboReturnType.Text = "Original" Then
                    blnMatch = CheckChallan(frmAssesseeIndex.txtTAN.Text, strErrPath, strChallanNo, strChallanDate, strErrHead, dblTotal)
                    If blnMatch = True Then
                        sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        sprChallan_Sheet1.Cells(i, 0).Text = "M"
                    Else
                        lngUnmatch = lngUnmatch + 1
                        sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        sprChallan_Sheet1.Cells(i, 0).Text = "U"
                    End If
                Else
                    'it is add/update
                    If Trim(UCase(strFileType)) = "ADD" Or Trim(UCase(strFileType)) = "UPDATE" Then
                        blnMatch = CheckChallan(frmAssesseeIndex.txtTAN.Text, strErrPath, strChallanNo, strChallanDate, strErrHead, dblTotal)
                        sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        If blnMatch = True Then
                            sprChallan_Sheet1.Cells(i, 0).Text = "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Else
                            lngUnmatch = lngUnmatch + 1
                            sprChallan_Sheet1.Cells(i, 0).Text = "U"
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End If
                    End If
                End If
            End If
        Next

        ' Success means no checked row failed, so it is also reported when no row qualified for
        ' checking. The count message is shown instead whenever at least one row is unmatched.
        If lngUnmatch > 0 Then
            MsgBox(lngUnmatch & " Challan in your Challan Details not matches with Challan CSI File. Please check it.")
        Else
            blnSuccessful = True
        End If
        ' The challan timer is switched off whether or not any row failed.
        timerChallan.Enabled = False
    End Sub
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
