' Supports the challan 287 form: it loads a saved challan from TDS_Challan into the controls,
' binds the payment-bank combo to TDS_ChallanBankMaster, keeps the total in step with its three
' amounts, and sends the entered data to the online tax-payment page. Payment goes one of two
' ways: the embedded WebBrowser on frmWeb, or a Chrome session driven through DriverForAutomation
' that fills the page fields from the form's controls. Form-level flags tie the handlers together.
' blnFillCombo mutes the bank combo's handler while it is being bound, the radio handlers keep
' strTypeOFPayment current, and a challan is loaded only after lblChallanID has been set from the
' challan list.
Imports OpenQA.Selenium.Support.UI

Partial Public Class frmChallan287
    Inherits System.Windows.Forms.Form

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Both payment buttons use this licence gate: an expired demo only gets a warning box, and any
    ''' other licence type goes on to the payment routine.
    ''' </summary>
    Private Sub btnEPaymentWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.Click
        'Web E-Patment by  IBAS
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled With master data For e-Payment." & vbCrLf & _
            "This feature available only With License Version" & vbCrLf & _
            "Pleasse contact Example Softworks Co. " & vbCrLf & _
            "PhNo. (0100) 5550100 Fax: (0100) 5550199", MsgBoxStyle.Exclamation)
        Else
            WebEPayment()

        End If
        Return

    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Private Sub WebEPayment()
        ' Any failing step is skipped and the rest still runs, so the web form is shown and the
        ' cursor reset even if navigation fails.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        Dim strURl As String
        strURl = "https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp"
        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        frmWeb.lblChallan.Text = "287"
        frmWeb.WebBrowser1.Navigate(strURl)

        ' Waits without blocking the UI. It first waits for IsBusy to clear and then for
        ' ReadyState to reach Complete, pumping messages with DoEvents so the browser can keep
        ' loading.
        While frmWeb.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While
        Do While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop


        ' Navigating to a javascript: URL runs the loaded page's own sendRequest function with
        ' 287. This is why the page must be fully loaded first; then a second wait lets the
        ' resulting request finish.
        frmWeb.WebBrowser1.Navigate("javascript:sendRequest(287)")
        While frmWeb.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While
        Do While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop


        frmWeb.Show()
        frmWeb.BringToFront()
        Me.Cursor = Cursors.Default


    End Sub

    Private Sub btnEPaymentWeb_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.MouseHover
        ' Hovering shows the shared button image from frmAssesseeIndex.btnImage, and leaving
        ' restores its background image; the other buttons follow the same pattern.
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnEPaymentWeb_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.MouseLeave
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub txtPAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAN.TextChanged
        ' Mid is 1-based, so the fourth character of the PAN is tested. For "ABCCD1234E" it is "C"
        ' and Company is checked. A PAN shorter than four characters gives "", which selects
        ' Other.
        If Mid(txtPAN.Text, 4, 1) = "C" Then
            radCompany.Checked = True
        Else
            radOther.Checked = True
        End If

    End Sub

    Private Sub radCompany_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCompany.CheckedChanged
        ' The minor-head code kept here matches the MinorHead values that LoadChallan maps back
        ' onto the radio buttons.
        strTypeOFPayment = "111-Company"
    End Sub

    Private Sub radOther_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOther.CheckedChanged
        strTypeOFPayment = "111-Other"
    End Sub

    Private Sub txtIncomeTax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncomeTax.TextChanged
        ' Val reads only the leading number and treats blank text as 0. So "100", "10x" and ""
        ' give a total of 110. The same sum is repeated in all three amount handlers, so editing
        ' any amount refreshes the total.
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtPenalty.Text)
    End Sub

    Private Sub txtSurcharge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSurcharge.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtPenalty.Text)
    End Sub

    Private Sub txtPenalty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPenalty.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtPenalty.Text)
    End Sub

    Private Sub cboPaymentBank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaymentBank.SelectedIndexChanged
        ' Ignores the selection changes raised when the combo is cleared or bound. These are a
        ' cleared index, a FillCombo in progress, or an item whose text is still the DataRowView
        ' type name because no display member applies yet.
        If cboPaymentBank.SelectedIndex = -1 Then Exit Sub
        If blnFillCombo = True Then Exit Sub
        If cboPaymentBank.Text = "System.Data.DataRowView" Then Exit Sub
        If cboPaymentBank.Text <> "" Then
            ' Each bound item is a DataRowView, so column 0 is BSRCODE from the FillCombo query;
            ' the displayed text is the branch name.
            txtBSRCode.Text = cboPaymentBank.Items(cboPaymentBank.SelectedIndex)(0).ToString
            txtPaymentBank.Text = cboPaymentBank.Text
        End If

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        FillCombo()

    End Sub
    Private Sub FillCombo()
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor

        Dim strSQL As String
        Dim adoRs As DataTable
        ' Keeps cboPaymentBank_SelectedIndexChanged from copying values into the BSR code and bank
        ' text boxes while the DataSource is assigned.
        blnFillCombo = True

        strSQL = "Select BSRCODE,BankBranchName From TDS_ChallanBankMaster"

        adoRs = Connect.GetTable(strSQL)
        ' When the table has no rows the combo is left as it was, not cleared.
        If adoRs.Rows.Count > 0 Then

            cboPaymentBank.DisplayMember = "BankBranchName"
            cboPaymentBank.ValueMember = "BSRCODE"
            cboPaymentBank.DataSource = adoRs

            ' Binding selects the first row by default; clearing it means no bank is chosen until
            ' the user picks one.
            cboPaymentBank.SelectedIndex = -1

        End If
L0:
        Me.Cursor = Cursors.Default
        blnFillCombo = False
        Exit Sub
L1:
        MsgBox("Error at frmChallan287 : Fillcombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' After an error this resumes at L0, so the cursor and blnFillCombo are restored on both
        ' paths.
        Resume L0
    End Sub

    Private Sub btnBankMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBankMaster.Click
        frmBankMaster.Show()
        frmBankMaster.BringToFront()
    End Sub

    Private Sub btnBankMaster_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBankMaster.MouseHover
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnBankMaster_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBankMaster.MouseLeave
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnRefresh_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.MouseHover
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnRefresh_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.MouseLeave
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        ' Only raises the margin flag; nothing in this file resets it.
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub cboChallanList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanList.SelectedIndexChanged
        Dim arr(5) As String
        If cboChallanList.SelectedIndex = -1 Then Exit Sub
        ' The list text must hold at least four "|"-separated parts. The fourth part, trimmed, is
        ' the challan ID that LoadChallan reads from lblChallanID.
        arr = Split(cboChallanList.Text, "|")
        lblChallanID.Text = arr(3).Trim
        LoadChallan()
    End Sub

    Private Sub LoadChallan()
        On Error GoTo L3
        Me.Cursor = Cursors.WaitCursor
        Dim strSQL As String
        Dim adoRs As DataTable
        ' Val turns the label into a number before it is joined into the SQL. A blank or
        ' non-numeric label becomes 0.
        strSQL = "Select * From TDS_Challan " & _
        " Where ChallanID=" & Val(lblChallanID.Text)

        adoRs = Connect.GetTable(strSQL)
        If adoRs.Rows.Count > 0 Then
            If IsDate(adoRs.Rows(0)("ChallanDate").ToString) Then
                ' Dates are written as dd/MM/yyyy to fit the masked boxes. "__/__/____" is what a
                ' masked box shows when it is empty.
                mskChallanDate.Text = CDate(adoRs.Rows(0)("ChallanDate").ToString).ToString("dd/MM/yyyy")
            Else
                mskChallanDate.Text = "__/__/____"
            End If
            ' Setting each amount fires its TextChanged handler and recomputes the total. The
            ' stored Total then overwrites that sum two lines later.
            txtIncomeTax.Text = Val(adoRs.Rows(0)("IncomeTax").ToString)
            txtSurcharge.Text = Val(adoRs.Rows(0)("Surcharge").ToString)
            txtPenalty.Text = Val(adoRs.Rows(0)("Penalty").ToString)

            txtTotal.Text = Val(adoRs.Rows(0)("Total").ToString)
            txtChequeNo.Text = adoRs.Rows(0)("ChqNo").ToString
            If IsDate(adoRs.Rows(0)("ChqDate").ToString) Then
                mskChequeDate.Text = CDate(adoRs.Rows(0)("ChqDate").ToString).ToString("dd/MM/yyyy")
            Else
                mskChequeDate.Text = "__/__/____"
            End If

            If adoRs.Rows(0)("DrawnOnBank").ToString <> "" Then
                cboBankName.Text = adoRs.Rows(0)("DrawnOnBank").ToString
            Else
                cboBankName.SelectedIndex = -1
            End If

            If IsDate(adoRs.Rows(0)("DateOfPayment").ToString) Then
                mskPaymentDate.Text = CDate(adoRs.Rows(0)("DateOfPayment").ToString).ToString("dd/MM/yyyy")
            Else
                mskPaymentDate.Text = "__/__/____"
            End If
            txtPaymentBank.Text = adoRs.Rows(0)("BankBranchName").ToString
            txtBSRCode.Text = adoRs.Rows(0)("BSRCode").ToString
            txtChallanNo.Text = adoRs.Rows(0)("ChallanSrNo").ToString

            'TypeOFPayment
            Select Case adoRs.Rows(0)("MinorHead").ToString
                Case "111-Company"
                    radCompany.Checked = True
                Case "111-Other"
                    radOther.Checked = True
            End Select

            If IsDate(adoRs.Rows(0)("PANAppDate").ToString) Then
                mskDateOfPANApplication.Text = CDate(adoRs.Rows(0)("PANAppDate").ToString).ToString("dd/MM/yyyy")
            Else
                mskDateOfPANApplication.Text = "__/__/____"
            End If
            txtAckNo.Text = adoRs.Rows(0)("PANAck").ToString

            If adoRs.Rows(0)("AppliedForPAN").ToString = "1" Then
                ' Setting the check box fires chkAppliedForPAN_CheckedChanged, which enables or
                ' disables the PAN application fields.
                chkAppliedForPAN.Checked = True
            Else
                chkAppliedForPAN.Checked = False
            End If
        Else
            ' No matching challan resets every field to blank or empty, with today's date as the
            ' challan date.
            mskChallanDate.Text = Date.Today.ToString("dd/MM/yyyy")
            txtIncomeTax.Text = ""
            txtSurcharge.Text = ""
            txtPenalty.Text = ""
            txtTotal.Text = ""
            txtChequeNo.Text = ""
            mskChequeDate.Text = "__/__/____"
            cboBankName.SelectedIndex = -1
            mskPaymentDate.Text = "__/__/____"
            cboPaymentBank.SelectedIndex = -1
            txtPaymentBank.Text = ""
            txtBSRCode.Text = ""
            txtChallanNo.Text = ""
            mskDateOfPANApplication.Text = "__/__/____"
            txtAckNo.Text = ""
            chkAppliedForPAN.Checked = False
        End If
L2:
        Me.Cursor = Cursors.Default
        Exit Sub
L3:
        MsgBox("Error at frmChallan287 : LoadChallan " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L2
    End Sub

    Private Sub chkAppliedForPAN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAppliedForPAN.CheckedChanged
        If chkAppliedForPAN.Checked = True Then
            lblDateOfPANApplication.Enabled = True
            mskDateOfPANApplication.Enabled = True
            lblAckNo.Enabled = True
            txtAckNo.Enabled = True
        Else
            lblDateOfPANApplication.Enabled = False
            mskDateOfPANApplication.Enabled = False
            lblAckNo.Enabled = False
            txtAckNo.Enabled = False
        End If
    End Sub
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Private Sub btnEPaymentChrome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPaymentChrome.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled With master data For e-Payment." & vbCrLf & _
            "This feature available only With License Version" & vbCrLf & _
            "Pleasse contact Example Softworks Co. " & vbCrLf & _
            "PhNo. (0100) 5550100 Fax: (0100) 5550199", MsgBoxStyle.Exclamation)
        Else
            EpaymentByChrome()
        End If
        Return
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Sub EpaymentByChrome()
        Dim objDFAChrome = New DriverForAutomation("Chrome")
        ' The Finally block releases the Chrome driver even if a step fails. The exception still
        ' reaches the click handler, which does not catch it.
        Try

        objDFAChrome.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        objDFAChrome.PerformScript("sendRequest(287)")
        ' This local variable shadows the form-level strTypeOFPayment. It supplies the MinorHead
        ' radio value on the page.
        Dim strTypeOFPayment As String = ""
        If radOther.Checked Then
            strTypeOFPayment = "111"
        Else
            strTypeOFPayment = "111"
        End If

        Dim strCompanyOther As String = ""
        If radCompany.Checked Then
            ' Company PANs select major head 0020 and all others 0021, matched by the radio
            ' input's value attribute.
            strCompanyOther = "0020"
        Else
            strCompanyOther = "0021"
        End If
        objDFAChrome.PerformXPath("//input[@name='MajorHead'][@value='" & strCompanyOther & "']")
        objDFAChrome.PerformsendKeysByName("Add_Line1", txtAddress1.Text)
        objDFAChrome.PerformsendKeysByName("Add_Line2", txtAddress2.Text)
        objDFAChrome.PerformsendKeysByName("Add_Line3", txtAddress3.Text)
        objDFAChrome.PerformsendKeysByName("Add_Line4", txtAddress4.Text)
        objDFAChrome.PerformsendKeysByName("Add_Line5", txtAddress5.Text)
        objDFAChrome.PerformsendKeysByName("Add_PIN", txtPin.Text)


        objDFAChrome.PerformXPath("//input[@name='MinorHead'][@value='" & strTypeOFPayment & "']")
        ' The state code from EncodeStateForEpayment2 is passed through Val and reduced by one to
        ' give a zero-based dropdown index, so a code of 5 selects index 4.
        objDFAChrome.PerformDropdownselectByIndexByName("Add_State", CInt(Val(EncodeStateForEpayment2(cboState.Text)) - 1))
        Dim lst As IList(Of OpenQA.Selenium.IWebElement) = objDFAChrome.getListofElementsbyIdOrName("AssessYear")
        For Each Element As OpenQA.Selenium.IWebElement In lst
            ' Replacing "-20" with "-" shortens the second year to two digits, matching the
            ' dropdown's option text. Each element found under the AssessYear id or name gets this
            ' selection.
            objDFAChrome.PerformDropdownUsingWebElement(Element, cboAY.Text.Replace("-20", "-"), "Text")
        Next
        ' The same dropdown is then selected by index. For this one assessment year the GetAYIndex
        ' result is used as it is; for every other year it is reduced by one.
        If cboAY.Text = "2018-2019" Then
            objDFAChrome.PerformDropdownselectByIndexByName("AssessYear", CInt(GetAYIndex(cboAY.Text)))
        ElseIf cboAY.Text <> "2018-2019" Then
            objDFAChrome.PerformDropdownselectByIndexByName("AssessYear", CInt(GetAYIndex(cboAY.Text) - 1))
        End If

        objDFAChrome.PerformsendKeysByName("PAN", txtPAN.Text)
        objDFAChrome.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        objDFAChrome.PerformsendKeysByName("Add_MOBILE", txtMobile.Text)

        Finally
            objDFAChrome.DisposeForDriver(strWebbrowser)
        End Try

    End Sub

End Class
