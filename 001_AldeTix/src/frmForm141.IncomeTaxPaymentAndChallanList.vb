' Fills in the Form 26QB property-sale TDS wizard on the Income Tax e-filing portal by driving a
' browser, and manages the saved 26QB records this form edits. EPaymentByIncomeTax logs in with
' the assessee's PAN and password from frmAssesseeIndex, then copies values from this form's
' controls into the portal's fields, step by step, with fixed sleeps between actions. LoadList
' fills cboChallanList with the records for the shown FY and month. Choosing one clears the form,
' then reloads it through LoadForm26QB and LoadForm26QBDetails, in that order.
' btnCalculatelatefees works out the delay in days and a late fee that is capped at the TDS
' amount.
Partial Public Class frmForm141
    Inherits System.Windows.Forms.Form

    Sub EPaymentByIncomeTax()
        ' In VB an empty string compares equal to Nothing, so both an unset and a blank browser
        ' name fall back to Chrome.
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"
        Dim objApp As New DriverForAutomation(strWebbrowser)
        objApp.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/login")
        Application.DoEvents()
        Threading.Thread.Sleep(400)
        ' The short sleep lets the navigation start before waiting for the PAN/Aadhaar box, which
        ' is given a limit of 30.
        objApp.WaitForElementById("panAdhaarUserId", 30)
        Threading.Thread.Sleep(100)
        objApp.ClickById("panAdhaarUserId")
        objApp.PerformsendKeysById("panAdhaarUserId", frmAssesseeIndex.txtPAN.Text)
        Threading.Thread.Sleep(400)
        objApp.ClickByXpath("//*[@id='maincontentid']/app-login/div/app-login-page/div/div[2]/div[1]/div[2]/button")
        ' Busy-waits with no time limit until the URL contains "password", meaning the password
        ' page is shown. It exits early if the browser is closed or the URL comes back empty, so a
        ' user who closes the window ends the automation quietly.
        Do
            If objApp.DriverClose() Then Exit Sub
            If objApp.Url() = "" Then Exit Sub
            Application.DoEvents()
        Loop Until objApp.Url().Contains("password")
        objApp.ClickByXpath("//*[@id='passwordCheckBox']/label/div")
        Threading.Thread.Sleep(500)
        objApp.PerformsendKeysById("loginPasswordField", frmAssesseeIndex.txtITEfilingPassword.Text)
        Threading.Thread.Sleep(1500)
        ' Pressing Enter in the password field and then clicking the login button both try to
        ' submit the form. The next click targets the second button of the max-attempts popup.
        objApp.SelectAndSendEnterkey("loginPasswordField")
        Threading.Thread.Sleep(500)
        objApp.ClickByXpath("//*[@id='maincontentid']/app-login/div/app-password-page/div[1]/div[2]/div[1]/div[5]/button")
        Threading.Thread.Sleep(200)
        objApp.ClickByXpath("//*[@id='loginMaxAttemptsPopup']/div/div/div[3]/button[2]")
        ' Holds here while the page body still shows "Loading". It uses the same closed-browser
        ' and empty-URL exits as the login loop.
        While objApp.GetContent("body").ToString.Contains("Loading")
            If objApp.Url() = "" Then Exit Sub
            Application.DoEvents()
            If objApp.DriverClose() Then Exit Sub
        End While

        Threading.Thread.Sleep(100)
        ' Scrolls to the top so the e-File menu at the top of the page can be clicked.
        objApp.PerformScript("document.body.scrollTop = 0; document.documentElement.scrollTop = 0;")
        Threading.Thread.Sleep(300)
        Threading.Thread.Sleep(500)
        objApp.ClickByXpath("//*[@id='e-File']/span")
        Threading.Thread.Sleep(500)
        objApp.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[3]/span/div[2]/button/span")
        Threading.Thread.Sleep(1000)
        objApp.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[1]/div/div[2]/button")
        Threading.Thread.Sleep(1000)
        objApp.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-tiles/div/div[3]/div[5]/div/div[2]/button")
        Threading.Thread.Sleep(1000)
        ' The SelectedItem is compared with the literal text, so the combo items must read exactly
        ' "Resident" or "Yes". Any other value falls through to the Else branch, which for
        ' residency also dismisses the non-resident popup.
        If cboTransferorResident.SelectedItem = "Resident" Then
            objApp.ClickByXpath("//*[@id='mat-radio-5']/label/div[1]")
            Threading.Thread.Sleep(100)
            objApp.ClickByXpath("//*[@id='mat-radio-5']/label/div[1]/div[1]")
        Else
            objApp.ClickByXpath("//*[@id='mat-radio-6']/label/div[1]")
            Threading.Thread.Sleep(100)
            objApp.ClickByXpath("//*[@id='mat-radio-6']/label/div[1]/div[1]")
            objApp.ClickByXpath("//*[@id='nonResidentPopUp']/div/div/div[3]/button")
        End If
        Threading.Thread.Sleep(500)

        If cboTransferee.SelectedItem = "Yes" Then
            objApp.ClickByXpath("//*[@id='mat-radio-8']/label/div[1]/div[2]")
        Else
            objApp.ClickByXpath("//*[@id='mat-radio-9']/label/div[1]/div[2]")
        End If
        Threading.Thread.Sleep(400)

        objApp.ClickByXpath("//*[@id='maincontentid']/app-dashboard/app-qb26/aw-wizard/div/aw-wizard-step[1]/app-add-entity-details/div/div[5]/div[2]/div/button[2]")
        Threading.Thread.Sleep(400)


        ' The transferor PAN is typed into two separate inputs, mat-input-10 and mat-input-33.
        objApp.PerformXPathSendKey("//*[@id='mat-input-10']", txtTransferorPAN.Text)
        Threading.Thread.Sleep(400)


        objApp.PerformXPathSendKey("//*[@id='mat-input-33']", txtTransferorPAN.Text)
        Threading.Thread.Sleep(400)
        objApp.PerformXPathSendKey("//*[@id='mat-input-12']", txtTransferorFlat.Text)
        Threading.Thread.Sleep(400)
        objApp.PerformXPathSendKey("//*[@id='mat-input-13']", txtTransferorRoad.Text)
        Threading.Thread.Sleep(400)
        objApp.PerformXPathSendKey("//*[@id='mat-input-35']", txtTransferorPIN.Text)
        Threading.Thread.Sleep(400)
        ' The city goes into a mat-select by sending keys, not by choosing an option.
        objApp.PerformXPathSendKey("//*[@id='mat-select-17']", txtTransferorCity.Text)
        Threading.Thread.Sleep(400)

        objApp.PerformXPathSendKey("//*[@id='mat-input-14']", cboTransferorState.Text)
        Threading.Thread.Sleep(400)
        ' Clicks the international phone widget's input first, so the number sent to the "phone"
        ' id lands in a focused field.
        objApp.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-qb26/aw-wizard/div/aw-wizard-step[2]/app-add-entity-details/div/div[4]/div/mat-card/div/form/div[2]/div/mat-card/div/div[10]/div[1]/div[2]/ngx-intl-tel-input/div/input")
        Threading.Thread.Sleep(400)
        objApp.PerformsendKeysById("phone", txtTransferorMobileNo.Text)
        Threading.Thread.Sleep(400)

        objApp.PerformXPathSendKey("//*[@id='mat-input-15']", txtTransferorEmail.Text)
        Threading.Thread.Sleep(400)
        Threading.Thread.Sleep(400)


        If cboTransferor.SelectedItem = "Yes" Then
            objApp.ClickByXpath("//*[@id='mat-radio-14']/label/div[1]/div[2]")
        Else
            objApp.ClickByXpath("//*[@id='mat-radio-15']/label/div[1]/div[2]")
        End If
        Threading.Thread.Sleep(400)


        objApp.ClickByXpath("//*[@id='maincontentid']/app-dashboard/app-qb26/aw-wizard/div/aw-wizard-step[2]/app-add-entity-details/div/div[5]/div[2]/div/button[2]")
        Threading.Thread.Sleep(400)

        ' Residency is asked again on the property step, so the same combo drives a second pair of
        ' radios and the popup.
        If cboTransferorResident.SelectedItem = "Resident" Then
            objApp.ClickByXpath("//*[@id='mat-radio-17']/label/div[1]")
            Threading.Thread.Sleep(100)
            objApp.ClickByXpath(" //*[@id='mat-radio-17']/label/div[1]/div[2]")
        Else
            objApp.ClickByXpath("//*[@id='mat-radio-18']/label/div[1]/div[1]")
            Threading.Thread.Sleep(100)
            objApp.ClickByXpath("//*[@id='mat-radio-18']/label/div[1]/div[1]")
            objApp.ClickByXpath("//*[@id='nonResidentPopUp']/div/div/div[3]/button")
        End If

        If cboPropertype.SelectedItem = "Land" Then
            objApp.ClickByXpath("//*[@id='mat-radio-20']/label/div[1]")
        Else
            objApp.ClickByXpath("//*[@id='mat-radio-21']/label/div[1]")
        End If
        Threading.Thread.Sleep(400)


        objApp.PerformXPathSendKey("//*[@id='mat-input-16']", txtPropertyFlat.Text)
        Threading.Thread.Sleep(400)
        objApp.PerformXPathSendKey("//*[@id='mat-input-17']", txtPropertyRoad.Text)
        Threading.Thread.Sleep(400)
        objApp.PerformXPathSendKey("//*[@id='mat-input-18']", txtPropertyPIN.Text)
        Threading.Thread.Sleep(400)
        objApp.PerformXPathSendKey("//*[@id='mat-select-16']", txtPropertyCity.Text)
        Threading.Thread.Sleep(400)
        objApp.PerformXPathSendKey("//*[@id='mat-input-19']", cboPropertyState.Text)
        Threading.Thread.Sleep(400)
        objApp.PerformsendKeysById("mat-input-20", txtAgreementDate.Text)
        Threading.Thread.Sleep(200)
        objApp.PerformXPathSendKey("//*[@id='mat-input-21']", txtTotalConsideration.Text)
        Threading.Thread.Sleep(200)
        ' Takes only the first row of the payment grid: column 1 and column 4.
        objApp.PerformXPathSendKey("//*[@id='mat-input-22']", sprPaymentDetails_Sheet1.Cells(0, 1).Text)
        Threading.Thread.Sleep(200)
        objApp.PerformXPathSendKey("//*[@id='mat-input-23']", sprPaymentDetails_Sheet1.Cells(0, 4).Text)
        Threading.Thread.Sleep(200)

        ' The payment type chooses between the inputs of radios 23 and 24. The installment choice
        ' below then clicks those radios' containers, so the later click decides which one stays
        ' selected.
        If cboPayementType.SelectedItem = "Lumpsum" Then
            objApp.ClickByXpath("//*[@id='mat-radio-24-input']")
        Else
            objApp.ClickByXpath("//*[@id='mat-radio-23-input']")
        End If
        Threading.Thread.Sleep(200)

        If cboInstallment.SelectedItem = "Yes" Then
            objApp.ClickByXpath("//*[@id='mat-radio-23']")
        Else
            objApp.ClickByXpath("//*[@id='mat-radio-24']")
        End If

        If cboLumpsum.SelectedItem = "Yes" Then
            objApp.ClickByXpath("//*[@id='mat-radio-26']")
        Else
            objApp.ClickByXpath("//*[@id='mat-radio-27']")
        End If
        Threading.Thread.Sleep(200)


        objApp.PerformXPathSendKey("//*[@id='mat-input-24']", txtTotalAmtPaid.Text)
        Threading.Thread.Sleep(200)
        objApp.PerformXPathSendKey("//*[@id='mat-input-25']", txtTDS.Text)
        Threading.Thread.Sleep(200)
        objApp.PerformXPathSendKey("//*[@id='mat-input-27']", txtInterest.Text)
        Threading.Thread.Sleep(200)
        objApp.PerformsendKeysById("mat-input-28", txtFee.Text)
        Threading.Thread.Sleep(200)
        ' Ends by pressing Next on step 3 of the wizard. Any later steps and the payment itself
        ' are left to the user.
        objApp.ClickByXpath("//*[@id='maincontentid']/app-dashboard/app-qb26/aw-wizard/div/aw-wizard-step[3]/app-add-property-transfered-details/div/div[5]/div[2]/div/button[2]")
    End Sub

    Private Sub LoadList()
        ' Any runtime error jumps to L1, which shows the message and resumes at L0, so the wait
        ' cursor is always reset.
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        Dim strSQL As String
        Dim tblChallanList As DataTable
        Dim intRow As Int32

        If blnIsMySql = False Then
            ' Only the quoting of the table name differs between the two engines. Single quotes in
            ' the FY and month are doubled so they stay inside the string literals. AssesseeNo is
            ' inserted as a bare number.
            strSQL = "Select ForMonth,TransfereePAN,TransferorPAN From [Form 26QB] " & "Where AssesseeNo = " & lnAssesseeNo.ToString & " And " & "FY = '" & Replace(lblFY.Text, "'", "''") & "' And " & "ForMonth ='" & Replace(cboMonth.Text, "'", "''") & "'"
        Else
            strSQL = "Select ForMonth,TransfereePAN,TransferorPAN From `Form 26QB` " & "Where AssesseeNo = " & lnAssesseeNo.ToString & " And " & "FY = '" & Replace(lblFY.Text, "'", "''") & "' And " & "ForMonth ='" & Replace(cboMonth.Text, "'", "''") & "'"
        End If

        tblChallanList = GetTable(strSQL)

        ' Clearing the list resets its selection to -1, which the selection handler ignores.
        cboChallanList.Items.Clear()

        For intRow = 0 To tblChallanList.Rows.Count - 1

            ' Each entry reads "month |transferee | transferor", for example "April |P1 | P2". The
            ' spacing differs on each side of the first bar.
            cboChallanList.Items.Add(tblChallanList.Rows(intRow)("ForMonth").ToString & " |" & tblChallanList.Rows(intRow)("TransfereePAN").ToString & " | " & tblChallanList.Rows(intRow)("TransferorPAN").ToString)


        Next

L0:
        Me.Cursor = Cursors.Default
        Exit Sub

L1:
        MsgBox("Error at frmChallan280 : LoadList " & vbCrLf &
                    Err.Description, vbOKOnly + vbInformation)
        ' Resume L0 clears the error state before restoring the cursor and leaving.
        Resume L0

    End Sub

    Private Sub cboChallanList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChallanList.SelectedIndexChanged
        ' Index -1 means there is no selection, for instance after the list is cleared, so nothing
        ' is reloaded. Otherwise the form is cleared before loading, so no values from the
        ' previous record remain.
        If cboChallanList.SelectedIndex = -1 Then Exit Sub
        ClearForm()
        LoadForm26QB()
        LoadForm26QBDetails()

    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ClearForm()
    End Sub

    Private Sub chk234E_CheckedChanged(sender As Object, e As EventArgs) Handles chk234E.CheckedChanged
        If chk234E.Checked = True Then
            grb234E.Visible = True
        Else
            grb234E.Visible = False
        End If

    End Sub

    Private Sub btnCalculatelatefees_Click(sender As Object, e As EventArgs) Handles btnCalculatelatefees.Click
        txtFee.Text = 0
        txtlatefees.Text = 0
        txtDelayDays.Text = 0

        ' Both masked dates must parse, otherwise a prompt is shown and the delay stays 0. A delay
        ' is counted only when filing is later than the due date. For example, due 07/05 and
        ' actual 17/05 gives 10 days.
        If IsDate(msk26QBduedate.Text) And IsDate(mskActualdate.Text) Then
            If CDate(mskActualdate.Text) > CDate(msk26QBduedate.Text) Then
                txtDelayDays.Text = Math.Round((CDate(mskActualdate.Text) - CDate(msk26QBduedate.Text)).TotalDays).ToString()
            End If
        Else

            ShowMessage("Please enter the due date/actual date of filing")
        End If

        ' The fee is 200 per day of delay, so 10 days gives 2000 in both fee boxes.
        txtlatefees.Text = Val(txtDelayDays.Text) * 200
        txtFee.Text = Val(txtDelayDays.Text) * 200

        ' The fee is capped at the TDS amount: with TDS 1500, 2000 becomes 1500. Val returns 0 for
        ' an empty or non-numeric TDS, so the fee is then capped to 0.
        If Val(txtFee.Text) > Val(txtTDS.Text) Then txtFee.Text = Val(txtTDS.Text)
    End Sub
End Class
