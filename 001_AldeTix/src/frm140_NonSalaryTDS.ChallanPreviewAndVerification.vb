' Builds a Challan 281 print preview for the challan row selected in the grid, downloads challan
' files from a tax portal, checks the grid's challans against a CSI file, and guards FVU
' generation behind license and deductor checks. The preview handler loads a fresh report into the
' shared Report.ReportToView, and Populate281 fills its text objects from this form,
' frmAssesseeIndex and the active grid row before frmPreview shows it. Verification calls
' CheckTANName and then MarkUnmatchChallan, which writes M or U into column 0 of each checked row
' and recolours it. The F9 handler validates, saves deductor and challan data, then generates the
' file.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has no Handles clause, so it runs only when wired up or called directly; it forwards to the
    ''' e-payment handler with the same sender and arguments.
    ''' </summary>
    Private Sub EPaymentToolStripMenuItem_Click(sender As Object, e As EventArgs)
        EPaymentToIncomeTaxPortalToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub PreviewChallanToolStripMenuItem_Click(sender As Object,
     e As EventArgs) Handles PreviewChallanToolStripMenuItem.Click
        ' Any step that fails is skipped silently and the rest still run, so a missing .rpt file
        ' can still end in an empty or stale preview instead of an error.
        On Error Resume Next
        'Preview Challans 
        If Report.ReportToView IsNot Nothing Then
            ' The previous report is closed and disposed before a new one replaces it in the
            ' shared Report.ReportToView, so its resources are released first.
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Challan281.rpt")
        ' Populate281 must run after Load, because it writes into the text objects of the report
        ' just loaded.
        Populate281()
        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        ' PageMargins is a structure, so the right and bottom margins keep their default of zero
        ' and only left and top are set below.
        Dim objPageMargin As PageMargins
        Dim LeftMargin As Short
        Dim TopMargin As Short
        Report.GetMargin("Challan281", LeftMargin, TopMargin)

        ' PageMargins is measured in twips, and 56.7 twips make one millimetre, so a stored left
        ' margin of 10 becomes 567.
        objPageMargin.leftMargin = LeftMargin * 56.7
        objPageMargin.topMargin = TopMargin * 56.7

        Report.ReportToView.PrintOptions.ApplyPageMargins(objPageMargin)

        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
    End Sub

    ''' <summary>
    ''' Fills the Challan 281 report from the grid's active row and the deductor fields; every value
    ''' is read when this runs, so selecting another row changes the preview.
    ''' </summary>
    Private Sub Populate281()
        On Error Resume Next
        Report.SetCrText(Report.ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)
        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)

        ' The text of column 18 of the active row selects the box to tick. Text starting with
        ' "020" ticks the company box, and anything else, including blank, ticks the non-company
        ' box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            Report.SetCrText(Report.ReportToView, "txtCompanies", "ü")
            Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Company Deductees")

        Else
            Report.SetCrText(Report.ReportToView, "txtNonCompanies", "ü")
            Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Non-Company Deductees")
        End If
        Report.SetCrText(Report.ReportToView, "txtQuarter", cboQuarter.Text)
        Report.SetCrText(Report.ReportToView, "txtTAN", frmAssesseeIndex.txtTAN.Text)
        ' The assessment year is the last four characters of lblFY followed by that number plus
        ' one. If lblFY ends in "2024", the string plus 1 converts to 2025 and the field becomes
        ' "2024-2025".
        Report.SetCrText(Report.ReportToView, "txtAssYear", Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1))
        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        Report.SetCrText(Report.ReportToView, "txtName", txtDeductorName.Text)

        ' Builds one address line from the non-blank parts. A ", " goes between two parts only
        ' when both are non-blank, and the state is joined with " - ". Flat "12", a blank premise,
        ' road "MG Road" and city "Pune" give "12, MG Road, Pune".
        Dim strAddress As String = txtFlatNo.Text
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

        ' The code in column 3 is written only when it is non-blank, so a blank code leaves the
        ' report's text object as designed.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then Report.SetCrText(Report.ReportToView, "txtCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)

        Report.SetCrText(Report.ReportToView, "txtTANBarCode", frmAssesseeIndex.txtTAN.Text)
        Report.SetCrText(Report.ReportToView, "txtBCTAN", frmAssesseeIndex.txtTAN.Text)

        ' A code starting with "400" ticks txttds400. Any other code, blank included, ticks
        ' txttds200.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.StartsWith("400") Then
            Report.SetCrText(Report.ReportToView, "txttds400", "ü")
        Else
            Report.SetCrText(Report.ReportToView, "txttds200", "ü")
        End If

        ' Val turns blank or non-numeric cells into 0, so each amount box prints "0" instead of
        ' failing.
        Report.SetCrText(Report.ReportToView, "txtIncomeTax", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtFees", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtSC", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtEduCess", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtInterest", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtPenalty", "")
        Report.SetCrText(Report.ReportToView, "txtOthers", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtTotal", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)

        ' Splits the total in column 10 into Indian place groups for the denomination boxes:
        ' crores, lakhs, thousands, hundreds, tens and units. A total of 12345678 gives crores 1,
        ' lakhs 23, thousands 45, hundreds 6, tens 7 and units 8. This is skipped when the total
        ' is zero or negative.
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            Dim lAmount As Long
            Dim lParINT As Long
            Dim strINT As String ' To store amt in words short format like 50 Lacs
            Dim intstrFoundAt As Integer

            ' Assigning Val's Double result to a Long rounds any paise to a whole rupee before the
            ' split.
            lAmount = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)
            ' Code To Get Part Crores
            lParINT = Int(lAmount / 10000000)
            ' A words result is split at its first space: the first word goes to the "1" box and
            ' the rest to the "2" box. A zero crore part sets nothing, while the lower groups
            ' below write "--" when they are zero.
            If lParINT > 0 Then
                strINT = AmtPartToWords(lParINT)
                intstrFoundAt = InStr(1, strINT, " ", vbTextCompare)
                If intstrFoundAt <> 0 Then
                    Report.SetCrText(Report.ReportToView, "txtCrores1", Strings.Left(strINT, intstrFoundAt - 1))
                    Report.SetCrText(Report.ReportToView, "txtCrores2", Mid(strINT, intstrFoundAt + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtCrores1", strINT)
                End If
            End If
            ' Each step subtracts the part it printed, so the next division sees only the
            ' remainder. For 12345678 this leaves 2345678.
            lAmount = lAmount - (lParINT * 10000000) ' to get ramaining amt after part of crores

            ' Code To Get Part Lacs
            lParINT = Int(lAmount / 100000)
            If lParINT > 0 Then
                strINT = AmtPartToWords(lParINT)
                intstrFoundAt = InStr(1, strINT, " ", vbTextCompare)
                If intstrFoundAt <> 0 Then
                    Report.SetCrText(Report.ReportToView, "txtLacs1", Strings.Left(strINT, intstrFoundAt - 1))
                    Report.SetCrText(Report.ReportToView, "txtLacs2", Mid(strINT, intstrFoundAt + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtLacs1", strINT)
                End If
            Else
                Report.SetCrText(Report.ReportToView, "txtLacs1", "--")
            End If
            lAmount = lAmount - (lParINT * 100000) ' to get ramaining amt after part of lac

            ' Code To Get Part Thousands
            lParINT = Int(lAmount / 1000)
            If lParINT > 0 Then
                strINT = AmtPartToWords(lParINT)
                intstrFoundAt = InStr(1, strINT, " ", vbTextCompare)
                If intstrFoundAt <> 0 Then
                    Report.SetCrText(Report.ReportToView, "txtThousand1", Strings.Left(strINT, intstrFoundAt - 1))
                    Report.SetCrText(Report.ReportToView, "txtThousand2", Mid(strINT, intstrFoundAt + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtThousand1", strINT)
                End If
            Else
                Report.SetCrText(Report.ReportToView, "txtThousand1", "--")
            End If
            lAmount = lAmount - (lParINT * 1000) ' to get ramaining amt after part of thousands

            ' Code To Get Part Hundred
            lParINT = Int(lAmount / 100)
            ' A hundreds or tens digit is printed as a single AmtPartToWords result with no
            ' splitting.
            If lParINT > 0 Then Report.SetCrText(Report.ReportToView, "txthundred", AmtPartToWords(lParINT)) _
                Else Report.SetCrText(Report.ReportToView, "txthundred", "--")
            lAmount = lAmount - (lParINT * 100) ' to get ramaining amt after part of Hundred

            'Code to get part of TEN
            lParINT = Int(lAmount / 10)
            If lParINT > 0 Then Report.SetCrText(Report.ReportToView, "txtTen", AmtPartToWords(lParINT)) _
            Else Report.SetCrText(Report.ReportToView, "txtTen", "--")
            lAmount = lAmount - (lParINT * 10) ' to get remaining amt at after par of ten

            'Code to get part of Units
            If lAmount > 0 Then Report.SetCrText(Report.ReportToView, "txtUnit", AmtPartToWords(lAmount)) _
                Else Report.SetCrText(Report.ReportToView, "txtUnit", "--")

        End If

        ' Column 26 holds the cheque number, 27 the cheque date, 28 the bank it is drawn on and 25
        ' the challan date. Columns 26 and 28 are reused in the payer counterfoil below.
        Report.SetCrText(Report.ReportToView, "txtChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        Report.SetCrText(Report.ReportToView, "txtChqDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 27).Text)
        Report.SetCrText(Report.ReportToView, "txtDrawnOn", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        Report.SetCrText(Report.ReportToView, "txtChallanDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 25).Text)

        Dim strInWords As String = ""

        ' The amount in words is produced only for a positive total and ends with " only".
        ' Otherwise the payer's in-words field is set to an empty string.
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then strInWords = AmtToWords(Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)) & " only"

        Report.SetCrText(Report.ReportToView, "txtPayerTAN", frmAssesseeIndex.txtTAN.Text)

        Report.SetCrText(Report.ReportToView, "txtPayerName", txtDeductorName.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        Report.SetCrText(Report.ReportToView, "txtPayerRs", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtPayerInWords", strInWords)
        Report.SetCrText(Report.ReportToView, "txtPayerBankName", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        Report.SetCrText(Report.ReportToView, "txtPayerAY", Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1))
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then Report.SetCrText(Report.ReportToView, "txtPayerCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)

    End Sub

    ''' <summary>
    ''' Picks one download route. When the tool flag is 1, it needs the TAN and the e-filing
    ''' password and then uses DownloadCISFileV2. Otherwise a browser choice is required:
    ''' "IncomeTaxPortal" logs in through clsITD with details taken from the challan grid, and any
    ''' other choice uses the Chrome download.
    ''' </summary>
    Private Sub btnDownloadChallan_Click(sender As Object, e As EventArgs) Handles btnDownloadChallan.Click


        If TaxProToolEnabled = 1 Then
            ' Or evaluates both sides, so both text boxes are read even when the TAN is already
            ' blank.
            If frmAssesseeIndex.txtTAN.Text.Trim = "" Or frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text.Trim = "" Then
                ShowErrorMessage("Please check TAN no.and efiling password in login details.")
                Exit Sub
            End If
            DownloadCISFileV2()
            Exit Sub
        End If

        If cbobrowser.Text = "" Then
            ShowErrorMessage("Select IncomeTax/NSDL from list to Download file.")
            Exit Sub
        End If


        If cbobrowser.Text = "IncomeTaxPortal" Then
            Dim objClsDword As clsITD = New clsITD
            ' The challan details are gathered from the grid for the selected return type and
            ' financial year and passed to the portal login with the "26QChallan" form tag.
            Dim arrChallanDet() As String = objClsDword.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorp")
            objClsDword.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, arrChallanDet)
            Exit Sub
        End If

        DownLoadCINFileFromChrome()

    End Sub

    Private Sub btnVerifyChallan_Click(sender As Object, e As EventArgs) Handles btnVerifyChallan.Click
        Dim strCINPath As String
        Dim OpenFile As OpenFileDialog
        Dim blnMarked As Boolean
        ' An expired demo stops before the file dialog opens.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Northwind Softworks Co., Springfield. 555-0100, 555-0101", MsgBoxStyle.Information)
            Exit Sub
        End If

        OpenFile = New OpenFileDialog
        OpenFile.Filter = "Challam Files (*.csi)| *.csi"
        OpenFile.FilterIndex = 1
        ' If the dialog is cancelled, FileName is empty. MarkUnmatchChallan then returns at once,
        ' so blnMarked stays False and no success message appears.
        OpenFile.ShowDialog()
        strCINPath = OpenFile.FileName

        CheckTANName(strCINPath, False)

        MarkUnmatchChallan(strCINPath, blnMarked)
        If blnMarked = True Then
            MsgBox("Challan Validation Successful. All Challans are valid against the CSI file given", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Compares each grid challan whose CIN in column 11 starts with "C" against the CSI file
    ''' through PAN.CheckChallan, using the TAN, BSR code, date, DD number and amount. Rows without
    ''' such a CIN keep their marker and colour. blnSuccessful becomes True only when no checked row
    ''' fails, including the case where no row is checked.
    ''' </summary>
    Public Sub MarkUnmatchChallan(ByVal strCINPath As String, Optional ByRef blnSuccessful As Boolean = False)
        If strCINPath = "" Then Exit Sub
        Dim strTANNAme As String

        ' Despite its name, strTANNAme holds the CSI file path, and that path is what
        ' PAN.CheckChallan receives as its second argument.
        strTANNAme = strCINPath

        Dim intBookNo As Long
        Dim dblAmt As Double
        Dim strCINNo As String
        Dim strBSRCode As String
        Dim strDDNo As String
        Dim strdate As String
        Dim intRow As Integer
        Dim blnOK As Boolean
        Dim strSheet As String

        ' intBookNo counts the rows that fail to match and drives the summary message after the
        ' loop.
        intBookNo = 0
        ' A date in column 14 that CDate can parse is reformatted as ddMMyyyy before the
        ' comparison. A blank or unparsable date gives an empty string.
        For intRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            blnOK = False

            dblAmt = Val(sprChallan_Sheet1.Cells(intRow, 10).Value)

            strCINNo = sprChallan_Sheet1.Cells(intRow, 11).Text
            strBSRCode = sprChallan_Sheet1.Cells(intRow, 12).Text
            strDDNo = sprChallan_Sheet1.Cells(intRow, 13).Text
            If IsDate(sprChallan_Sheet1.Cells(intRow, 14).Text) Then
                strdate = CDate(sprChallan_Sheet1.Cells(intRow, 14).Text).ToString("ddMMyyyy")
            Else
                strdate = ""
            End If
            strSheet = sprChallan_Sheet1.Cells(intRow, 2).Text
            If Strings.Left(strCINNo, 1) = "C" Then

                ' For an Original return every row with a "C" CIN is checked. For any other return
                ' type, only rows whose column 2 reads ADD or UPDATE, ignoring case and
                ' surrounding spaces, are checked.
                If cboReturnType.Text = "Original" Then
                    blnOK = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, strTANNAme, strBSRCode, strdate, strDDNo, dblAmt)

                    If blnOK = True Then
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblMatch.BackColor
                        ' Column 0 gets "M" for a matched row and "U" for an unmatched one, and
                        ' the row takes the colour of lblMatch or lblUnmatch.
                        sprChallan_Sheet1.Cells(intRow, 0).Text = "M"
                    Else
                        intBookNo = intBookNo + 1
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblUnmatch.BackColor
                        sprChallan_Sheet1.Cells(intRow, 0).Text = "U"
                    End If
                Else
                    If Trim(UCase(strSheet)) = "ADD" Or Trim(UCase(strSheet)) = "UPDATE" Then
                        blnOK = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, strTANNAme, strBSRCode, strdate, strDDNo, dblAmt)
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblUnmatch.BackColor
                        If blnOK = True Then
                            sprChallan_Sheet1.Cells(intRow, 0).Text = "M"
                            sprChallan_Sheet1.Rows(intRow).BackColor = lblMatch.BackColor
                        Else
                            intBookNo = intBookNo + 1
                            sprChallan_Sheet1.Cells(intRow, 0).Text = "U"
                            sprChallan_Sheet1.Rows(intRow).BackColor = lblUnmatch.BackColor
                        End If
                    End If
                End If
            End If

        Next
        If intBookNo > 0 Then
            MsgBox(intBookNo & " Challan in your Challan Details not matches with Challan CSI File. Please check it.")
        Else
            blnSuccessful = True
        End If
        ' The challan timer is turned off only after a full pass. The early return for an empty
        ' path leaves it as it was.
        timerChallan.Enabled = False
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks, in order, the license, the branch filter, the quarter, the return type, then the
    ''' responsible person's PAN, the country/region in txtBranch, the responsible person's country
    ''' and mobile, and the deductor's mobile. The first failed check shows a message and exits, so
    ''' nothing is saved unless all of them pass.
    ''' </summary>
    Private Sub btnF9_Click(sender As Object, e As EventArgs) Handles btnF9.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your License Version Expired. Contact Northwind Softworks Co.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Under a full license, the Standard and Professional products are refused. Every other
        ' product continues.
        If LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD, License_Product.ETDS_PROFESSIONAL
                    MsgBox("FVU Generation From Computation is available only in e-TDS Corporate License.", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        ' Generation requires index 0 in the branch list, which the message calls All Branches.
        If cboBranch.SelectedIndex <> 0 Then
            MsgBox("Please select Branch as All Branches in view by branches to Generate FVU File", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Index 0 of the quarter list is rejected in the same way as blank text.
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If
        If cboReturnType.SelectedIndex = -1 Or cboReturnType.Text = "" Then
            MsgBox("Please select the Return Type for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboReturnType.Focus()
            Exit Sub
        End If
        If Trim(txtPRPAN.Text) = "" Then
            MsgBox("Please give the PAN of Person Responsible." & vbCrLf & "Mandatory to mention the PAN  of Person Responsible. ", MsgBoxStyle.Information)
            ' For the person-responsible and deductor fields, btnF1_Click runs before the empty
            ' box gets focus.
            btnF1_Click(sender, e)
            txtPRPAN.Focus()
            Exit Sub
        End If

        If Trim(txtBranch.Text) = "" Then
            MsgBox("Please give Deductor Country / Region." & vbCrLf & "Mandatory to mention Deductor Country / Region. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtBranch.Focus()
            Exit Sub
        End If

        If Trim(txtPRCountry.Text) = "" Then
            MsgBox("Please give the Person Responsible Country / Region, it can not be blank" & vbCrLf & "Mandatory to mention Person Responsible Country / Region. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtPRCountry.Focus()
            Exit Sub
        End If

        If Trim(txtPRPhone.Text) = "" Then
            MsgBox("Please give the Mobile No of Person Responsible." & vbCrLf & "Mandatory to mention the Mobile no  of Person Responsible. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtPRPhone.Focus()
            Exit Sub
        End If
        If Trim(txtPhone.Text) = "" Then
            MsgBox("Please give the Mobile No of Deductor." & vbCrLf & "Mandatory to mention the Mobile no  of Deductor. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtPhone.Focus()
            Exit Sub
        End If

        ' Deductor info and challan details are both saved before
        ' Generate26QFVUFileFromComputation runs.
        SaveDeductorInfo()
        SaveChallanDetails()

        Generate26QFVUFileFromComputation()
    End Sub
End Class
