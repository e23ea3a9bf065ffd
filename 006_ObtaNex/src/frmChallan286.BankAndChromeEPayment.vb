' Handles bank selection, button hover images, margin edits and the PAN-based assessee type on the
' challan form, and drives a browser to fill the online tax payment page. Picking a bank fills the
' BSR code and bank name boxes from the bound item. The Chrome button checks the license state
' before calling EpaymentByChrome. That routine navigates to the page, runs a page script, copies
' address, PIN, minor head, state, PAN, email and mobile into named inputs, then disposes the
' driver in a Finally block.
Imports System.Data.OleDb
Imports WebDriver
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmChallan286
    Inherits System.Windows.Forms.Form

    Private Sub btnEPaymentWeb_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnEPaymentWeb.MouseLeave
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub cboPaymentBank_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPaymentBank.SelectedIndexChanged
        ' These guards skip work when nothing is selected, while FillCombo is loading items, and
        ' when the text is the type name of a bound row rather than a display value.
        If cboPaymentBank.SelectedIndex = -1 Then Exit Sub
        If blnFillCombo = True Then Exit Sub
        If cboPaymentBank.Text = "System.Data.DataRowView" Then Exit Sub
        If cboPaymentBank.Text = "" Then
            Exit Sub
        End If
        ' Column 0 of the selected bound row is taken as the BSR code.
        txtBSRCode.Text = cboPaymentBank.Items(cboPaymentBank.SelectedIndex)(0).ToString
        txtPaymentBank.Text = cboPaymentBank.Text
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        Call FillCombo()
    End Sub

    Private Sub btnBankMaster_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBankMaster.Click
        frmBankMaster.Show()
        frmBankMaster.BringToFront()
    End Sub

    ''' <summary>
    ''' Hovering swaps in the Image of frmAssesseeIndex.btnImage, and leaving restores its
    ''' BackgroundImage.
    ''' </summary>
    Private Sub btnBankMaster_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnBankMaster.MouseHover
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnBankMaster_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnBankMaster.MouseLeave
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnRefresh_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.MouseHover
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnRefresh_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.MouseLeave
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLeft.TextChanged
        ' Any edit to the left or top margin box sets blnMarginChange.
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub radOtherTaxes_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radOtherTaxes.CheckedChanged

    End Sub

    Private Sub txtPAN_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPAN.TextChanged
        ' Mid is 1-based, so this tests the fourth PAN character: "ABCCD1234E" checks radCompany.
        ' Empty or short text gives "" and checks radOther.
        If Mid(txtPAN.Text, 4, 1) = "C" Then
            radCompany.Checked = True
        Else
            radOther.Checked = True
        End If
    End Sub

    Private Sub btnEPaymentChrome_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEPaymentChrome.Click
        ' Only the DEMO_EXPIRED state is stopped here. Every other license state goes on to the
        ' automation.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & "Pleasse contact Example Software Pvt. Ltd. " & vbCrLf & "PhNo. (000) 0000000 Fax: (000) 0000001", MsgBoxStyle.Exclamation)
        Else
            EpaymentByChrome()
        End If
    End Sub

    Sub EpaymentByChrome()
        ' The driver is built outside the Try, so a failure here never reaches the Finally
        ' disposal.
        Dim objAutomation As New DriverForAutomation("Chrome")
        Try
        objAutomation.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        objAutomation.PerformScript("sendRequest(286)")
        ' strMinorHead picks the MinorHead radio input by its value attribute in the XPath below.
        Dim strMinorHead As String = ""
        If radCompany.Checked = True Then
            strMinorHead = "111"
        Else
            strMinorHead = "111"
        End If
        objAutomation.PerformsendKeysByName("Add_Line1", txtAddress1.Text)
        objAutomation.PerformsendKeysByName("Add_Line2", txtAddress2.Text)
        objAutomation.PerformsendKeysByName("Add_Line3", txtAddress3.Text)
        objAutomation.PerformsendKeysByName("Add_Line4", txtAddress4.Text)
        objAutomation.PerformsendKeysByName("Add_Line5", txtAddress5.Text)

        objAutomation.PerformsendKeysByName("Add_PIN", txtPin.Text)
        objAutomation.PerformXPath("//input[@name='MinorHead'][@value='" & strMinorHead & "']")
        ' The encoded state code is turned into a zero-based dropdown index: a code of 5 selects
        ' index 4. Val gives 0 for non-numeric text, which yields -1.
        objAutomation.PerformDropdownselectByIndexById("Add_State", CInt(Val(EncodeStateForEpayment2(cboState.Text)) - 1))

        objAutomation.PerformsendKeysByName("PAN", txtPAN.Text)
        objAutomation.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        objAutomation.PerformsendKeysByName("Add_MOBILE", txtMobile.Text)
        Finally
            ' Disposal uses strWebbrowser, not the "Chrome" name passed to the constructor.
            objAutomation.DisposeForDriver(strWebbrowser)
        End Try
    End Sub
End Class
