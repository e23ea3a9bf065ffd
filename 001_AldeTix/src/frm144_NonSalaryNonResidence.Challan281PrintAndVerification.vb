' Builds a printable tax challan from the challan grid's active row, fetches or checks challan
' files, and validates the form before generating the return file. The preview handler swaps in a
' new ReportDocument held in ReportToView, loads the layout, and lets Populate281 fill its text
' fields from the active grid row and the deductor boxes; page size and margins are applied
' afterwards. Verification reads a chosen CSI file through MarkUnmatchChallan, which writes M or U
' into column 0 of each checked row and recolours it. The F9 handler runs its checks in a fixed
' order, and any failure exits before the two saves and the generation call.
Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

#Region " EVENTS "

    ''' <summary>
    ''' Passes the same sender and arguments to the e-payment portal handler, so both menu items act
    ''' the same way.
    ''' </summary>
    Private Sub EPaymentToolStripMenuItem_Click(sender As Object, e As EventArgs)
        EPaymentToIncomeTaxPortalToolStripMenuItem_Click(sender, e)
    End Sub
#Region "Report Preview"

    Private Sub PreviewChallanToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewChallanToolStripMenuItem.Click
        ' With On Error Resume Next, a failing step such as a missing layout file or an absent
        ' report field is skipped, and the viewer is still shown.
        On Error Resume Next
        ' Closes and disposes the previous document before replacing it, so repeated previews do
        ' not pile up open report documents.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Challan281.rpt")
        ' Must follow Load, because SetCrText writes into the fields of the document that was just
        ' loaded.
        Populate281()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        Dim PgeMargins As CrystalDecisions.Shared.PageMargins
        Dim intLeftMargin, intTopMargin As Short
        GetMargin("Challan281", intLeftMargin, intTopMargin)
        ' Treats each stored margin as millimetres and converts it to twips (1440 per inch / 25.4
        ' ≈ 56.7), so a margin of 10 becomes 567.
        PgeMargins.leftMargin = intLeftMargin * 56.7
        PgeMargins.topMargin = intTopMargin * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PgeMargins)
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
    End Sub

    ''' <summary>
    ''' Every grid value comes from sprChallan_Sheet1.ActiveRowIndex, so the row the user last
    ''' selected decides the printed challan. Columns used: 3 code, 4 tax, 5 surcharge, 6 cess, 7
    ''' interest, 8 fees, 9 others, 10 total, 18 payer type, 25 challan date, 26 cheque number, 27
    ''' cheque date and 28 bank.
    ''' </summary>
    Private Sub Populate281()
        On Error Resume Next
        SetCrText(ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)

        SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        ' Only a column-18 value beginning with "020" marks the company box; anything else,
        ' including an empty cell, marks the non-company box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            SetCrText(ReportToView, "txtCompanies", "ü")
            SetCrText(ReportToView, "txtPayerOnAccount", "Company Deductees")
        Else
            SetCrText(ReportToView, "txtNonCompanies", "ü")
            SetCrText(ReportToView, "txtPayerOnAccount", "Non-Company Deductees")
        End If
        SetCrText(ReportToView, "txtQuarter", cboQuarter.Text)

        SetCrText(ReportToView, "txtTAN", frmAssesseeIndex.txtTAN.Text)
        ' The assessment year is the last four characters of lblFY followed by that number plus
        ' one, so a label ending in "2024" prints "2024-2025".
        SetCrText(ReportToView, "txtAssYear", Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1))

        SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        SetCrText(ReportToView, "txtName", txtDeductorName.Text)
        ' Joins flat, premise, road, area and city with ", " and adds the state after " - ",
        ' skipping empty parts so no separator ever leads. With flat "12", road "MG Road", city
        ' "Pune" and state "MH", the result is "12, MG Road, Pune - MH".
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
        SetCrText(ReportToView, "txtAddress1", strAddress)
        SetCrText(ReportToView, "txtTelNo", txtPhone.Text)
        ' The code field is only written when column 3 has text, so an empty code leaves the
        ' report's own field text untouched.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            SetCrText(ReportToView, "txtCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If
        SetCrText(ReportToView, "txtTANBarCode", frmAssesseeIndex.txtTAN.Text)
        SetCrText(ReportToView, "txtBCTAN", frmAssesseeIndex.txtTAN.Text)
        ' Any column-3 code that does not begin with "400", empty ones included, marks the 200
        ' box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.StartsWith("400") Then
            SetCrText(ReportToView, "txttds400", "ü")
        Else
            SetCrText(ReportToView, "txttds200", "ü")
        End If
        ' Val turns an empty or non-numeric cell into 0, so each amount field prints at least "0".
        SetCrText(ReportToView, "txtIncomeTax", (Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value)).ToString)
        SetCrText(ReportToView, "txtFees", (Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value)).ToString)
        SetCrText(ReportToView, "txtSC", (Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value)).ToString)
        SetCrText(ReportToView, "txtEduCess", (Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value)).ToString)
        SetCrText(ReportToView, "txtInterest", (Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value)).ToString)
        SetCrText(ReportToView, "txtPenalty", "")
        SetCrText(ReportToView, "txtOthers", (Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value)).ToString)

        SetCrText(ReportToView, "txtTotal", (Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)).ToString)
        Dim strAmtInWords As String
        ' Splits the total into Indian place groups: crores (10,000,000), lakhs (100,000),
        ' thousands, hundreds, tens and units. For 12,345,678 the trace gives crores 1, lakhs 23,
        ' thousands 45, hundreds 6, tens 7 and units 8. Storing the Double into a Long rounds any
        ' fraction. Only the crores field gets no "--" when its group is zero.
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            Dim lngAmount, lngExactAmt, Crores, Lacs, Thousand, Hundred, Tens, Units As Long
            Dim strWords As String
            Dim intPos As Integer
            lngAmount = (Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value))
            lngExactAmt = lngAmount
            Crores = Int(lngExactAmt / 10000000)
            If Crores > 0 Then
                strWords = AmtPartToWords(Crores)
                ' When a group's words contain a space, the text before the first space goes to
                ' the "1" field and the rest to the "2" field; a single word goes whole into the
                ' "1" field.
                intPos = InStr(1, strWords, " ", CompareMethod.Text)
                If intPos <> 0 Then
                    SetCrText(ReportToView, "txtCrores1", Strings.Left(strWords, intPos - 1))
                    SetCrText(ReportToView, "txtCrores2", Mid(strWords, intPos + 1))
                Else
                    SetCrText(ReportToView, "txtCrores1", strWords)
                End If
            End If
            lngExactAmt -= Crores * 10000000
            Lacs = Int(lngExactAmt / 100000)
            If Lacs > 0 Then
                strWords = AmtPartToWords(Lacs)
                intPos = InStr(1, strWords, " ", CompareMethod.Text)
                If intPos <> 0 Then
                    SetCrText(ReportToView, "txtLacs1", Strings.Left(strWords, intPos - 1))
                    SetCrText(ReportToView, "txtLacs2", Mid(strWords, intPos + 1))
                Else
                    SetCrText(ReportToView, "txtLacs1", strWords)
                End If
            Else
                SetCrText(ReportToView, "txtLacs1", "--")
            End If
            lngExactAmt -= Lacs * 100000
            Thousand = Int(lngExactAmt / 1000)
            If Thousand > 0 Then
                strWords = AmtPartToWords(Thousand)
                intPos = InStr(1, strWords, " ", CompareMethod.Text)
                If intPos <> 0 Then
                    SetCrText(ReportToView, "txtThousand1", Strings.Left(strWords, intPos - 1))
                    SetCrText(ReportToView, "txtThousand2", Mid(strWords, intPos + 1))
                Else
                    SetCrText(ReportToView, "txtThousand1", strWords)
                End If
            Else
                SetCrText(ReportToView, "txtThousand1", "--")
            End If
            lngExactAmt -= Thousand * 1000
            Hundred = Int(lngExactAmt / 100)
            ' Hundreds, tens and units are single digits, each converted on its own, so 78 prints
            ' as the word for 7 in txtTen and the word for 8 in txtUnit.
            If Hundred > 0 Then SetCrText(ReportToView, "txthundred", AmtPartToWords(Hundred)) Else SetCrText(ReportToView, "txthundred", "--")

            lngExactAmt -= Hundred * 100
            Tens = Int(lngExactAmt / 10)
            If Tens > 0 Then SetCrText(ReportToView, "txtTen", AmtPartToWords(Tens)) Else SetCrText(ReportToView, "txtTen", "--")

            lngExactAmt -= Tens * 10
            If lngExactAmt > 0 Then SetCrText(ReportToView, "txtUnit", AmtPartToWords(lngExactAmt)) Else SetCrText(ReportToView, "txtUnit", "--")
        End If
        SetCrText(ReportToView, "txtChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        SetCrText(ReportToView, "txtChqDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 27).Text)
        SetCrText(ReportToView, "txtDrawnOn", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        SetCrText(ReportToView, "txtChallanDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 25).Text)

        ' ''PAYER DETAILS
        Dim strPAmountInWords As String = ""
        ' The payer section repeats the grid total. The words come from AmtToWords with " only"
        ' appended, and stay empty when the total is zero or less.
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            strPAmountInWords = AmtToWords(Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)) & " only"
        End If
        SetCrText(ReportToView, "txtPayerTAN", frmAssesseeIndex.txtTAN.Text)
        SetCrText(ReportToView, "txtPayerName", txtDeductorName.Text)
        SetCrText(ReportToView, "txtPayerChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        SetCrText(ReportToView, "txtPayerRs", (Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)).ToString)
        SetCrText(ReportToView, "txtPayerInWords", strPAmountInWords)
        SetCrText(ReportToView, "txtPayerBankName", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        SetCrText(ReportToView, "txtPayerAY", Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1))
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            SetCrText(ReportToView, "txtPayerCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If
    End Sub


#End Region


    ''' <summary>
    ''' With TaxProToolEnabled set to 1, the download needs both the TAN and the e-filing password.
    ''' Otherwise the cbobrowser text chooses the route: "IncomeTaxPortal" logs in through clsITD,
    ''' and any other non-empty value uses the Chrome download.
    ''' </summary>
    Private Sub btnDownloadChallan_Click(sender As Object, e As EventArgs) Handles btnDownloadChallan.Click

        If TaxProToolEnabled = 1 Then
            If frmAssesseeIndex.txtTAN.Text.Trim = "" Or frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text.Trim = "" Then
                ShowErrorMessage("Please check TAN no.and efiling password in login details.")
            Else
                DownloadCISFileV2()
            End If

        Else
            If cbobrowser.Text = "" Then
                ShowErrorMessage("Select IncomeTax/NSDL from list to Download file.")
                Exit Sub
            End If
            If cbobrowser.Text = "IncomeTaxPortal" Then
                Dim obj As New clsITD
                ' The date array built from the grid, return type and financial year is handed to
                ' loginITD together with the TAN and password.
                Dim strDateArr() As String = obj.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorpNonRes")
                obj.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, strDateArr)
            Else
                DownLoadCINFileFromChrome()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves FileName empty, so MarkUnmatchChallan returns at once,
    ''' blnMarseCheck stays False and no success message appears. CheckTANName runs on the chosen
    ''' path whatever the match result.
    ''' </summary>
    Private Sub btnVerifyChallan_Click(sender As Object, e As EventArgs) Handles btnVerifyChallan.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Northwind Softworks Ltd., Springfield. 555-0100, 555-0101", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strCINPath As String
        Dim objCIN As New System.Windows.Forms.OpenFileDialog
        objCIN.Filter = "Challam Files (*.csi)| *.csi"
        objCIN.FilterIndex = 1
        objCIN.ShowDialog()
        strCINPath = objCIN.FileName
        Dim blnMarseCheck As Boolean
        MarkUnmatchChallan(strCINPath, blnMarseCheck)
        CheckTANName(strCINPath, False)
        If blnMarseCheck = True Then
            MsgBox("Challan Validation Successful. All Challans are valid against the CSI file given", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Only rows whose column-11 text starts with "C" are compared. For an "Original" return every
    ''' such row is compared; for other return types only rows whose column-2 mode, trimmed and
    ''' upper-cased, is ADD or UPDATE. Rows that are not compared keep their earlier mark and
    ''' colour. blnSuccessful becomes True only when nothing was counted unmatched, which includes
    ''' the case where no row was compared at all.
    ''' </summary>
    Public Sub MarkUnmatchChallan(ByVal strCINPath As String, Optional ByRef blnSuccessful As Boolean = False)
        Dim tblCIN As String = strCINPath
        If strCINPath = "" Then Exit Sub
        Dim Total, dblBSRCIN As Double
        Dim lngUnmatch As Long = 0
        Dim strBSRCode, strBSRAmt, strDepDate, strContNo, strMode, strDepBank As String
        Dim i As Integer
        ' Scans up to NonEmptyRowCount, so with no filled rows the loop is skipped and the method
        ' reports success.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            Dim blnGetMatch As Boolean = False
            dblBSRCIN = Val(sprChallan_Sheet1.Cells(i, 10).Value)
            strBSRCode = sprChallan_Sheet1.Cells(i, 11).Text
            strContNo = sprChallan_Sheet1.Cells(i, 12).Text
            strDepBank = sprChallan_Sheet1.Cells(i, 13).Text
            strMode = sprChallan_Sheet1.Cells(i, 2).Text
            If Strings.Left(strBSRCode, 1) = "C" Then
                ' On a checked row, a non-date in column 14 raises from CDate, and this method does
                ' not catch it. The date is compared as ddMMyyyy, so 5 March 2024 becomes "05032024".
                strDepDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text).ToString("ddMMyyyy")
                If (cboReturnType.Text = "Original") Then
                    ' A row matches when CheckChallan accepts its TAN, the CSI path, column 12,
                    ' the ddMMyyyy date, column 13 and the column-10 amount.
                    blnGetMatch = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, tblCIN, strContNo, strDepDate, strDepBank, dblBSRCIN)
                    If blnGetMatch Then
                        sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        sprChallan_Sheet1.Cells(i, 0).Text = "M"
                    Else
                        lngUnmatch = lngUnmatch + 1
                        sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        sprChallan_Sheet1.Cells(i, 0).Text = "U"
                    End If
                Else
                    If Trim(UCase(strMode)) = "ADD" Or Trim(UCase(strMode)) = "UPDATE" Then
                        blnGetMatch = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, tblCIN, strContNo, strDepDate, strDepBank, dblBSRCIN)
                        ' The row is painted unmatched first and repainted with the match colour
                        ' only when the check succeeds.
                        sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        If blnGetMatch Then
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

        ' The message shows the unmatched count, for example 3 when three compared rows failed.
        If lngUnmatch > 0 Then
            MsgBox(lngUnmatch & " Challan in your Challan Details not matches with Challan CSI File. Please check it.")
        Else
            blnSuccessful = True
        End If
        ' The timer is only switched off once a scan has run, because an empty path returns before
        ' reaching this point.
        timerChallan.Enabled = False
    End Sub


#End Region
    ''' <summary>
    ''' Closes only this form.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checks run in order: licence, branch, quarter, return type, person-responsible PAN,
    ''' person-responsible mobile and deductor mobile. The first failure shows a message and exits,
    ''' so nothing is saved or generated until all of them pass.
    ''' </summary>
    Private Sub btnF9_Click(sender As Object, e As EventArgs) Handles btnF9.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your License Version Expired. Contact Northwind Softworks Ltd.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A licensed version of any product other than standard or professional passes this check.
        If LicenseType = License_Type.LIC_VERSION Then

            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD, License_Product.ETDS_PROFESSIONAL
                    MsgBox("FVU Generation From Computation is available only in e-TDS Corporate License.", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        ' Index 0 of cboBranch must be chosen, which the message names as all branches.
        If cboBranch.SelectedIndex <> 0 Then
            MsgBox("Please select Branch as All Branches in view by branches to Generate FVU File", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Both an empty quarter and index 0 are refused, so the first list entry never counts as a
        ' quarter.
        If (cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0) Then
            MsgBox("Please select the Quarter for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If
        If (cboReturnType.SelectedIndex = -1 Or cboReturnType.Text = "") Then
            MsgBox("Please select the Return Type for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboReturnType.Focus()
            Exit Sub
        End If
        ' Each missing contact field calls btnF1_Click before focusing the empty box, so the user
        ' lands on the field that needs filling.
        If Trim(txtPRPAN.Text) = "" Then
            MsgBox("Please give the PAN of Person Responsible." & vbNewLine & "Mandatory to mention the PAN  of Person Responsible. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtPRPAN.Focus()
            Exit Sub
        End If
        If Trim(txtPRPhone.Text) = "" Then
            MsgBox("Please give the Mobile No of Person Responsible." & vbNewLine & "Mandatory to mention the Mobile no  of Person Responsible. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtPRPhone.Focus()
            Exit Sub
        End If
        If Trim(txtPhone.Text) = "" Then
            MsgBox("Please give the Mobile No of Deductor." & vbNewLine & "Mandatory to mention the Mobile no  of Deductor. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtPhone.Focus()
            Exit Sub
        End If
        ' Deductor details and challan details are saved first, then the file is generated from
        ' the computation.
        SaveDeductorInfo()
        SaveChallanDetails()
        Generate27QFVUFileFromComputation()
    End Sub

End Class
