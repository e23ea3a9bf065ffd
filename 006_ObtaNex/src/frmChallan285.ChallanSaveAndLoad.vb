' Keeps challan 285 records in the TDS_Challan table in step with this form, and opens an Internet
' Explorer window to prefill two online challan pages. The label lblChallanID holds the current
' challan ID and links the methods. Picking a list entry puts the ID in that label, and
' LoadChallan then fills the controls from the matching row. SaveChallan writes the controls back
' to that row, or inserts a new one, and reselects the list so the form reloads. The radio handler
' puts the payment type in strTypeOFPayment, which SaveChallan stores as MinorHead.
Imports SHDocVw

Partial Public Class frmChallan285
    Inherits System.Windows.Forms.Form

    Private Sub EpaymentSubSequentDate()
        ' With Resume Next, a failing line is skipped and the next one runs. If the page lacks the
        ' named form, the remaining fields stay empty and no message is shown.
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        ' Each call starts a new, full-screen browser window with no address bar and keeps it in
        ' the form's WebBrowser1 field.
        WebBrowser1 = New InternetExplorerClass
        WebBrowser1.Visible = True
        WebBrowser1.AddressBar = False
        WebBrowser1.Width = My.Computer.Screen.WorkingArea.Width
        WebBrowser1.Height = My.Computer.Screen.WorkingArea.Height
        WebBrowser1.Left = 0
        WebBrowser1.Top = 0
        Dim url As String
        url = "https://onlineservices.tin.egov-nsdl.com/etaxnew/PopServletOfflineChallan285"
        WebBrowser1.Navigate(url)
        ' The form stays responsive while the page loads. It first waits for Busy to clear, then
        ' for ReadyState 4 (complete), so the form fields exist before they are set.
        While WebBrowser1.Busy
            Application.DoEvents()
        End While
        While WebBrowser1.ReadyState <> 4
            Application.DoEvents()
        End While


        WebBrowser1.Document.Forms("OfflineSbi").elements("PANPurchaser").value = txtPAN.Text
        ' Index 1 picks the second entry of the page's year list, whatever it holds, rather than
        ' matching the year chosen on this form.
        WebBrowser1.Document.Forms("OfflineSbi").elements("FinancialYear").SelectedIndex = 1

        WebBrowser1.Document.Forms("OfflineSbi").elements("ack_no").value = txtAckNo.Text
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub ViewAcknowledgement()
        ' Follows the same steps as EpaymentSubSequentDate on a different page. That page is
        ' filled from PAN, year and total instead of the acknowledgement number.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor

        WebBrowser1 = New InternetExplorerClass
        WebBrowser1.Visible = True
        WebBrowser1.AddressBar = False
        WebBrowser1.Width = My.Computer.Screen.WorkingArea.Width
        WebBrowser1.Height = My.Computer.Screen.WorkingArea.Height
        WebBrowser1.Left = 0
        WebBrowser1.Top = 0
        Dim url As String
        url = "https://onlineservices.tin.egov-nsdl.com/etaxnew/FetchAckNoChallan285"
        WebBrowser1.Navigate(url)
        While WebBrowser1.Busy
            Application.DoEvents()
        End While
        While WebBrowser1.ReadyState <> 4
            Application.DoEvents()
        End While
        WebBrowser1.Document.Forms("FetchAckNo").elements("PAN").value = txtPAN.Text
        WebBrowser1.Document.Forms("FetchAckNo").elements("FinancialYear").SelectedIndex = 1
        WebBrowser1.Document.Forms("FetchAckNo").elements("Total").value = txtTotal.Text

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub btnEPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPayment.Click
        ' An expired demo licence stops the e-payment step with a notice and goes no further.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbNewLine & "This feature available only with License Version" & vbNewLine & _
                   "Pleasse contact Northwind Softworks Pvt. Ltd. " & vbNewLine & "PhNo. (0000) 5550100 Fax: (0000) 5550101", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        WebEPayment()
    End Sub
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ResetChallan()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' SaveChallan handles its own errors and restores the cursor. This handler only catches
        ' anything that gets past it.
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        SaveChallan()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmChallan285 : btnSave_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub SaveChallan()
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        Dim strSql As String
        Dim newR As DataRow
        Dim blnAddChallan As Boolean = False
        ' Val turns a blank or non-numeric label into 0. For example, Val("12abc") gives 12. If no
        ' row matches the ID, the form is saved as a new challan.
        strSql = "Select * From TDS_Challan  Where ChallanID=" & Val(lblChallanID.Text)
        Dim dt As DataTable = GetTable(strSql)
        If dt.Rows.Count = 0 Then
            newR = dt.NewRow()
        Else
            newR = dt.Rows(0)
        End If
        ' Numeric fields go through Val, so a blank box stores 0 and "150.5x" stores 150.5. Fixed
        ' values such as MajorHead and ChallanNo mark every saved row as challan 285.
        newR("AssesseeNo") = Val(lblAssesseeNo.Text)
        newR("AY") = cboAY.Text
        newR("ChallanNo") = "285"
        ' The challan date is read day first and stored as a date, whatever the machine's date
        ' order. A blank or invalid mask leaves the column as it was, keeping the previous date on
        ' update.
        Dim dtChallanDate As Date
        If Date.TryParseExact(mskChallanDate.Text, "d/M/yyyy", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, dtChallanDate) Then newR("ChallanDate") = dtChallanDate
        newR("InstallmentNo") = 0
        newR("MajorHead") = "0045"
        newR("NatureOfPayment") = "Equalisation Levy"
        ' EqualizationLevy, AckNo and EPaymentType are written only when the table has those
        ' columns. This lets the same code run against a table without them.
        If dt.Columns.Contains("EqualizationLevy") Then
            newR("EqualizationLevy") = Val(txtEqualisationLevy.Text)
        End If
        newR("IncomeTax") = 0
        newR("Surcharge") = 0
        newR("Interest") = Val(txtInterest.Text)
        newR("Penalty") = Val(txtPenalty.Text)
        newR("Fees") = 0
        newR("Other") = Val(txtOther.Text)
        newR("Total") = Val(txtTotal.Text)
        newR("ChqNo") = txtChequeNo.Text
        ' Unlike ChallanDate, these two dates are parsed by IsDate and CDate in the machine's date
        ' order. They are stored as dd/MM/yyyy text, and an invalid entry keeps the old value.
        If IsDate(mskChequeDate.Text) Then newR("ChqDate") = CDate(mskChequeDate.Text).ToString("dd/MM/yyyy")
        newR("DrawnOnBank") = cboBankName.Text
        If IsDate(mskPaymentDate.Text) Then newR("DateOfPayment") = CDate(mskPaymentDate.Text).ToString("dd/MM/yyyy")
        newR("BankBranchName") = txtPaymentBank.Text
        newR("BSRCode") = txtBSRCode.Text
        newR("ChallanSrNo") = txtChallanNo.Text
        newR("EducationCess") = 0
        ' MinorHead comes from strTypeOFPayment, which only the radLevyPayablebyTaxPayer handler
        ' sets. LoadChallan ticks that radio when it reads back 119.
        newR("MinorHead") = strTypeOFPayment
        newR("Quarter") = ""
        newR("TransferVoucherNo") = ""
        newR("ModeOfDeposit") = "C"
        newR("ChallanType") = "Manual"
        If dt.Columns.Contains("AckNo") Then
            newR("AckNo") = txtAckNo.Text
        End If
        If dt.Columns.Contains("EPaymentType") Then
            ' If neither radio is checked, EPaymentType is left as it was, or empty on a new row.
            If radEpayImmediate.Checked = True Then
                newR("EPaymentType") = 1
            End If
            If radEPaySubsequentDate.Checked = True Then
                newR("EPaymentType") = 2
            End If
        End If

        ' dt.Rows.Count is checked again. It is still 0 for a new row, because the row is only
        ' added here, after all the fields are set.
        If dt.Rows.Count = 0 Then
            dt.Rows.Add(newR)
            blnAddChallan = True
        End If
        UpdateDataSet(strSql, dt)
        If blnAddChallan = True Then
            ' Selecting the last entry of the refreshed list fires
            ' cboChallanList_SelectedIndexChanged. That reloads the form from the saved row and
            ' sets lblChallanID to the new ID.
            LoadList()
            cboChallanList.SelectedIndex = cboChallanList.Items.Count - 1
        End If
L0:
        Me.Cursor = Cursors.Default
        blnAddChallan = False
        Exit Sub
L1:
        MsgBox("frmChallan285- SaveChallan :" & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub radAdvTax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLevyPayablebyTaxPayer.CheckedChanged
        ' This sets the payment code that SaveChallan stores as MinorHead.
        strTypeOFPayment = "119"
    End Sub
    Private Sub cboChallanList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanList.SelectedIndexChanged
        Dim strTokens(0 To 5) As String
        ' An index of -1 means the list was cleared, so nothing is loaded.
        If cboChallanList.SelectedIndex = -1 Then Exit Sub
        ' List entries are "|"-separated, and the fourth field holds the ChallanID. For "a | b | c
        ' | 17", the label gets "17".
        strTokens = Split(cboChallanList.Text, "|")
        lblChallanID.Text = strTokens(3).Trim
        LoadChallan()
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' A blank or zero ID means no challan is loaded, so nothing is deleted. The label keeps
        ' the deleted ID after the list reloads.
        If Val(lblChallanID.Text) > 0 Then
            Dim strSql As String
            strSql = "Delete From TDS_Challan Where ChallanID=" & Val(lblChallanID.Text)
            ExecuteQueryMaster(strSql)
            MsgBox("Challan Deleted", MsgBoxStyle.Information)
            LoadList()
        End If
    End Sub
    Private Sub LoadChallan()
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor

        Dim strSql As String = "Select * From TDS_Challan  Where ChallanID=" & Val(lblChallanID.Text)
        Dim dt As DataTable = GetTable(strSql)
        If dt.Rows.Count > 0 Then
            ' A DBNull is swapped for "" so that IsDate fails and the empty mask placeholder is
            ' shown instead.
            If IsDate(IIf(IsDBNull(dt.Rows(0)("ChallanDate")), "", dt.Rows(0)("ChallanDate"))) Then
                mskChallanDate.Text = CDate(IIf(IsDBNull(dt.Rows(0)("ChallanDate")), "", dt.Rows(0)("ChallanDate"))).ToString("dd/MM/yyyy")
            Else
                mskChallanDate.Text = "__/__/____"
            End If
            ' The tax-type radio is always set to radOtherTaxesAndDuties on load, whatever the row
            ' holds.
            radOtherTaxesAndDuties.Checked = True
            If dt.Columns.Contains("EqualizationLevy") Then
                txtEqualisationLevy.Text = Val(IIf(IsDBNull(dt.Rows(0)("EqualizationLevy")), 0, dt.Rows(0)("EqualizationLevy")))
            Else
                txtEqualisationLevy.Text = ""
            End If
            txtInterest.Text = Val(IIf(IsDBNull(dt.Rows(0)("Interest")), 0, dt.Rows(0)("Interest")))
            txtPenalty.Text = Val(IIf(IsDBNull(dt.Rows(0)("Penalty")), 0, dt.Rows(0)("Penalty")))
            txtOther.Text = Val(IIf(IsDBNull(dt.Rows(0)("Other")), 0, dt.Rows(0)("Other")))
            txtTotal.Text = Val(IIf(IsDBNull(dt.Rows(0)("Total")), 0, dt.Rows(0)("Total")))
            txtChequeNo.Text = IIf(IsDBNull(dt.Rows(0)("ChqNo")), "", dt.Rows(0)("ChqNo"))
            If IsDate(IIf(IsDBNull(dt.Rows(0)("ChqDate")), "", dt.Rows(0)("ChqDate"))) Then
                mskChequeDate.Text = CDate(IIf(IsDBNull(dt.Rows(0)("ChqDate")), "", dt.Rows(0)("ChqDate"))).ToString("dd/MM/yyyy")
            Else
                mskChequeDate.Text = "__/__/____"
            End If
            If IIf(IsDBNull(dt.Rows(0)("DrawnOnBank")), "", dt.Rows(0)("DrawnOnBank")) <> "" Then
                cboBankName.Text = IIf(IsDBNull(dt.Rows(0)("DrawnOnBank")), "", dt.Rows(0)("DrawnOnBank"))
            Else
                cboBankName.SelectedIndex = -1
            End If
            If IsDate(IIf(IsDBNull(dt.Rows(0)("DateOfPayment")), "", dt.Rows(0)("DateOfPayment"))) Then
                mskPaymentDate.Text = CDate(IIf(IsDBNull(dt.Rows(0)("DateOfPayment")), "", dt.Rows(0)("DateOfPayment"))).ToString("dd/MM/yyyy")
            Else
                mskPaymentDate.Text = "__/__/____"
            End If
            txtPaymentBank.Text = IIf(IsDBNull(dt.Rows(0)("BankBranchName")), "", dt.Rows(0)("BankBranchName"))
            txtBSRCode.Text = IIf(IsDBNull(dt.Rows(0)("BSRCode")), "", dt.Rows(0)("BSRCode"))
            txtChallanNo.Text = IIf(IsDBNull(dt.Rows(0)("ChallanSrNo")), "", dt.Rows(0)("ChallanSrNo"))
            ' Val turns a null or non-numeric MinorHead into 0. Any value but 119 leaves the radio
            ' unchanged.
            Dim i As Double = Val(IIf(IsDBNull(dt.Rows(0)("MinorHead")), "", dt.Rows(0)("MinorHead")))
            If i = 119 Then
                radLevyPayablebyTaxPayer.Checked = True
            End If
            If dt.Columns.Contains("AckNo") Then
                txtAckNo.Text = IIf(IsDBNull(dt.Rows(0)("AckNo")), "", dt.Rows(0)("AckNo"))
            Else
                txtAckNo.Text = ""
            End If
            If dt.Columns.Contains("EPaymentType") Then
                ' Values other than 1 and 2 leave both e-payment radios as they were.
                If Val(dt.Rows(0)("EPaymentType").ToString) = 1 Then
                    radEpayImmediate.Checked = True
                End If
                If Val(dt.Rows(0)("EPaymentType").ToString) = 2 Then
                    radEPaySubsequentDate.Checked = True
                End If
            End If
        Else
            ' If no row matches, the form is cleared for a new challan, with today's date as the
            ' challan date.
            mskChallanDate.Text = DateTime.Today.ToString("dd/MM/yyyy")
            txtEqualisationLevy.Text = ""
            txtInterest.Text = ""
            txtPenalty.Text = ""
            txtOther.Text = ""
            txtTotal.Text = ""
            txtChequeNo.Text = ""
            mskChequeDate.Text = "__/__/____"
            cboBankName.SelectedIndex = -1
            mskPaymentDate.Text = "__/__/____"
            cboPaymentBank.SelectedIndex = -1
            txtPaymentBank.Text = ""
            txtBSRCode.Text = ""
            txtChallanNo.Text = ""
            txtEqualisationLevy.Text = ""
            txtAckNo.Text = ""
        End If
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmChallan285 : LoadChallan " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
