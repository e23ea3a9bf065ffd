' Fills and prints a Crystal Reports challan 287 from this form's fields, and manages the saved
' challans of the current assessee. The print button reloads the report template, then Populate287
' pushes each text field into that loaded report, then the page margins are applied and frmPrint
' is shown, so population must come after Load and before display. ReportToView is shared state:
' Populate287 writes only into whatever document it holds at call time. The delete button removes
' a row from TDS_Challan and calls LoadList to rebuild the challan combo from the database. The
' remaining handlers clear combo selections or swap button images.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmChallan287
    Inherits System.Windows.Forms.Form

    Private Sub Populate287()
        ' Any failing step is skipped and the next one runs, so one bad field leaves the rest of
        ' the report filled and the cursor is still reset at the end.
        On Error Resume Next
        Dim strAmountInWords As String
        Dim lngValue As Long
        Dim intPos As Integer
        Dim strTemp As String
        Dim lngThousand As Long
        Dim strAddress As String
        Me.Cursor = Cursors.WaitCursor
        Report.SetCrText(ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)
        Report.SetCrText(ReportToView, "txtPANAck", txtAckNo.Text)
        Report.SetCrText(ReportToView, "txtPANAppDate", mskDateOfPANApplication.Text)
        ' The company and other-than-company report fields are exclusive; the comments give the
        ' MinorHead values that LoadList maps back to descriptions.
        If radCompany.Checked Then
            Report.SetCrText(ReportToView, "txtIncomeTax", "ü") '111-Company
            Report.SetCrText(ReportToView, "txtPayCompany", "ü") '111-Company
        Else
            Report.SetCrText(ReportToView, "txtPayerOnAccount", "ü") '111-Other
            Report.SetCrText(ReportToView, "txtOtherThanCompany", "ü") '111-Other
        End If
        Report.SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        ' The barcode fields are written only when the box is unchecked; the PAN is wrapped in
        ' asterisks and upper-cased for the barcode text.
        If chkPANBarCode.Checked = False Then
            Report.SetCrText(ReportToView, "txtPANBarCode", "*" & txtPAN.Text.ToUpper & "*")
            Report.SetCrText(ReportToView, "txtBCPAN", txtPAN.Text.ToUpper)
        End If
        Report.SetCrText(ReportToView, "txtAssYear", cboAY.Text)
        Report.SetCrText(ReportToView, "txtName", txtName.Text)

        ' Joins the five address lines with ", " and appends the state with " - ", skipping empty
        ' parts without leaving stray separators. Example: lines "A", "", "B", "", "" and state
        ' "S" give "A, B - S"; with every line empty the result is just the state.
        strAddress = txtAddress1.Text
        If strAddress <> "" Then
            If txtAddress2.Text <> "" Then
                strAddress = strAddress & ", " & txtAddress2.Text
            End If
        Else
            strAddress = txtAddress2.Text
        End If
        If strAddress <> "" Then
            If txtAddress3.Text <> "" Then
                strAddress = strAddress & ", " & txtAddress3.Text
            End If
        Else
            strAddress = txtAddress3.Text
        End If
        If strAddress <> "" Then
            If txtAddress4.Text <> "" Then
                strAddress = strAddress & ", " & txtAddress4.Text
            End If
        Else
            strAddress = txtAddress4.Text
        End If
        If strAddress <> "" Then
            If txtAddress5.Text <> "" Then
                strAddress = strAddress & ", " & txtAddress5.Text
            End If
        Else
            strAddress = txtAddress5.Text
        End If
        If strAddress <> "" Then
            If cboState.Text <> "" Then
                strAddress = strAddress & " - " & cboState.Text
            End If
        Else
            strAddress = cboState.Text
        End If

        Report.SetCrText(ReportToView, "txtAddress1", strAddress)
        Report.SetCrText(ReportToView, "txtTelNo", txtPhone.Text)
        Report.SetCrText(ReportToView, "txtPIN", txtPin.Text)
        If radCompany.Checked = True Then
            Report.SetCrText(ReportToView, "txtPaymentMadeByCompany", "ü")
        End If
        If radOther.Checked = True Then
            Report.SetCrText(ReportToView, "txtPaymentMadeByOtherThanCompany", "ü")
        End If
        Report.SetCrText(ReportToView, "txtIT", txtIncomeTax.Text)
        Report.SetCrText(ReportToView, "txtSC", txtSurcharge.Text)
        Report.SetCrText(ReportToView, "txtPenalty", txtPenalty.Text)
        Report.SetCrText(ReportToView, "txtTotal", txtTotal.Text)
        ' Breaks the total into Indian place groups, each written as words into its own report
        ' box: crores, lakhs, thousands, hundreds, tens and units. Nothing is written when the
        ' total is zero or not numeric.
        If Val(txtTotal.Text) > 0 Then
            lngValue = Val(txtTotal.Text)
            ' Subtracting the remainder first makes the division exact, so the Double result fits
            ' the Long cleanly. Example: 12345678 gives 1 crore, leaving 2345678.
            lngThousand = (lngValue - (lngValue Mod 10000000)) / 10000000
            If lngThousand > 0 Then
                ' CByte fails for a crore count above 255; under Resume Next that assignment is
                ' skipped and the previous text of strAmountInWords is written instead.
                strAmountInWords = AmtPartToWords(CByte(lngThousand))
                Report.SetCrText(ReportToView, "txtCrores1", strAmountInWords)
            End If
            ' Continuing the example, 2345678 yields 23 lakhs and leaves 45678; then 45 thousands,
            ' 6 hundreds, 7 tens and 8 units.
            lngValue = lngValue - (lngThousand * 10000000)
            lngThousand = (lngValue - (lngValue Mod 100000)) / 100000
            If lngThousand > 0 Then
                strAmountInWords = AmtPartToWords(CByte(lngThousand))
                ' The words for lakhs and thousands are split at the first space: text before it
                ' fills the first box and the rest fills the second; with no space the whole text
                ' goes to the first box.
                intPos = InStr(1, strAmountInWords, " ", CompareMethod.Text)
                If intPos Then
                    Report.SetCrText(ReportToView, "txtLacs1", Strings.Left(strAmountInWords, intPos - 1))
                    Report.SetCrText(ReportToView, "txtLacs2", Mid(strAmountInWords, intPos + 1))
                Else
                    Report.SetCrText(ReportToView, "txtLacs1", strAmountInWords)
                End If
            Else
                ' A zero group prints "--" so the box is not left blank; the crore group, by
                ' contrast, stays empty when zero.
                Report.SetCrText(ReportToView, "txtLacs1", "--")
            End If
            lngValue = lngValue - (lngThousand * 100000)
            lngThousand = (lngValue - (lngValue Mod 1000)) / 1000
            If lngThousand > 0 Then
                strAmountInWords = AmtPartToWords(CByte(lngThousand))
                intPos = InStr(1, strAmountInWords, " ", CompareMethod.Text)
                If intPos Then
                    Report.SetCrText(ReportToView, "txtThousand1", Strings.Left(strAmountInWords, intPos - 1))
                    Report.SetCrText(ReportToView, "txtThousand2", Mid(strAmountInWords, intPos + 1))
                Else
                    Report.SetCrText(ReportToView, "txtThousand1", strAmountInWords)
                End If
            Else
                Report.SetCrText(ReportToView, "txtThousand1", "--")
            End If
            lngValue = lngValue - (lngThousand * 1000)
            lngThousand = (lngValue - (lngValue Mod 100)) / 100
            If lngThousand > 0 Then
                Report.SetCrText(ReportToView, "txthundred", AmtPartToWords(CByte(lngThousand)))
            Else
                Report.SetCrText(ReportToView, "txthundred", "--")
            End If
            lngValue = lngValue - (lngThousand * 100)
            lngThousand = (lngValue - (lngValue Mod 10)) / 10
            If lngThousand > 0 Then
                Report.SetCrText(ReportToView, "txtTen", AmtPartToWords(CByte(lngThousand)))
            Else
                Report.SetCrText(ReportToView, "txtTen", "--")
            End If
            lngValue = lngValue - (lngThousand * 10)
            If lngValue > 0 Then
                Report.SetCrText(ReportToView, "txtUnit", AmtPartToWords(CByte(lngValue)))
            Else
                Report.SetCrText(ReportToView, "txtUnit", "--")
            End If
        End If
        Report.SetCrText(ReportToView, "txtChequeNo", txtChequeNo.Text)
        Report.SetCrText(ReportToView, "txtChqDate", mskChequeDate.Text)
        Report.SetCrText(ReportToView, "txtDrawnOn", cboBankName.Text)
        Report.SetCrText(ReportToView, "txtChallanDate", mskChallanDate.Text)

        strTemp = ""
        ' CType to Long raises on non-numeric text; the error is skipped and the words field is
        ' written empty.
        If txtTotal.Text <> "" Then
            strTemp = AmtToWords(CType(txtTotal.Text, Long)) & " only"
        End If
        Report.SetCrText(ReportToView, "txtPayerPAN", txtPAN.Text)
        Report.SetCrText(ReportToView, "txtPayerName", txtName.Text)
        Report.SetCrText(ReportToView, "txtPayerChequeNo", txtChequeNo.Text)
        Report.SetCrText(ReportToView, "txtPayerRs", txtTotal.Text)
        Report.SetCrText(ReportToView, "txtPayerInWords", strTemp)
        Report.SetCrText(ReportToView, "txtPayerBankName", cboBankName.Text)
        Report.SetCrText(ReportToView, "txtPayerAY", cboAY.Text)
        ' Writes the same category marker again for the payer section; only the first checked
        ' option is matched.
        Select Case True
            Case radCompany.Checked = True
                Report.SetCrText(ReportToView, "txtPayCompany", "ü")
            Case radOther.Checked = True
                Report.SetCrText(ReportToView, "txtOtherThanCompany", "ü")
        End Select
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Errors jump to L1, which reports them and resumes at L0 so the cursor is always
        ' restored.
        On Error GoTo L1
        Dim oMarginfields As CrystalDecisions.Shared.PageMargins
        Me.Cursor = Cursors.WaitCursor
        ' Under a licensed version with the standard product, printing is refused before any
        ' report work begins.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If
        ' Margins typed on the form are stored under the "Challan287" key only when flagged as
        ' changed, and the flag is cleared so they are not saved again.
        If blnMarginChange = True Then
            Report.AddUpdateMargin("Challan287", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
            blnMarginChange = False
        End If
        ' A new document is created and loaded on each print so values from a previous run do not
        ' carry over into this one.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Challan287.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' Must run after Load, since the text fields it sets exist only in the loaded template.
        Populate287()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' Crystal page margins are in twips; 56.7 twips per millimetre turns 10 into 567. Only
        ' left and top are set, so right and bottom stay at the structure's default of zero.
        oMarginfields.leftMargin = Val(txtLeft.Text) * 56.7
        oMarginfields.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(oMarginfields)
        frmPrint.Show()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmChallan287 : btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub cboBankName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBankName.KeyDown
        ' Delete clears the selection so the combo can be left empty.
        If e.KeyCode = Keys.Delete Then
            cboBankName.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboPaymentBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPaymentBank.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboPaymentBank.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboState.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboState.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Hover shows the shared hover image from frmAssesseeIndex.btnImage; leaving restores its
    ''' background image. Every button below follows the same pair.
    ''' </summary>
    Private Sub btnNew_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNew_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrintCheque_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCheque.MouseHover
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrintCheque_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCheque.MouseLeave
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPayment_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPayment.MouseHover
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPayment_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPayment.MouseLeave
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim strQuery As String
        ' Nothing happens unless a challan is loaded; CLng(Val(...)) turns the label into a plain
        ' number before it goes into the SQL text.
        If Val(lblChallanID.Text) > 0 Then
            strQuery = "Delete From TDS_Challan Where ChallanID=" & CLng(Val(lblChallanID.Text)).ToString
            ExecuteQueryMaster(strQuery)
            MsgBox("Challan Deleted", 64)
            ' Rebuilds the combo so the removed challan no longer appears.
            LoadList()
        End If
    End Sub

    Private Sub LoadList()
        On Error GoTo L1
        Dim rsChallans As DataTable
        Dim g_strSQL As String
        Dim lngCounter As Integer
        Dim strEntry As String
        Dim strDescrip As String
        Me.Cursor = Cursors.WaitCursor
        ' Selects only challan 287 rows for the current assessee and assessment year; backslashes
        ' and single quotes in the year are escaped before they are embedded in the literal.
        g_strSQL = "Select * From TDS_Challan  Where AssesseeNo=" & lnAssesseeNo.ToString & " And ChallanNo='287' And AY ='" & cboAY.Text.Replace("\", "\\").Replace("'", "''") & "'"
        rsChallans = GetTable(g_strSQL)
        cboChallanList.Items.Clear()
        For lngCounter = 0 To rsChallans.Rows.Count - 1
            strDescrip = ""
            ' Null MinorHead is treated as empty; any code other than the two known ones leaves
            ' the description blank.
            Select Case IIf(IsDBNull(rsChallans.Rows(lngCounter)("MinorHead")), "", rsChallans.Rows(lngCounter)("MinorHead"))
                Case "111-Company"
                    strDescrip = "Payment made by Company"
                Case "111-Other"
                    strDescrip = "Payment made by person other than Company"
            End Select
            ' Each entry reads "AY year | description | Rs.total | ChallanID", with null fields
            ' shown as empty text or a zero total.
            strEntry = "AY " & IIf(IsDBNull(rsChallans.Rows(lngCounter)("AY")), "", rsChallans.Rows(lngCounter)("AY")).ToString & " | " & strDescrip & _
                    " | Rs." & IIf(IsDBNull(rsChallans.Rows(lngCounter)("Total")), 0, rsChallans.Rows(lngCounter)("Total")).ToString & _
                    " | " & IIf(IsDBNull(rsChallans.Rows(lngCounter)("ChallanID")), "", rsChallans.Rows(lngCounter)("ChallanID")).ToString
            cboChallanList.Items.Add(strEntry)
        Next
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmChallan287 : LoadList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnEPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPayment.Click
        ' An expired demo is stopped with a message; any other license type goes on to the web
        ' payment.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & _
            "This feature available only with License Version" & vbCrLf & _
            "Pleasse contact Northwind Software Co. " & vbCrLf & _
            "PhNo. (0000) 5550100 Fax: (0000) 5550101", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        WebEPayment()
    End Sub
End Class
