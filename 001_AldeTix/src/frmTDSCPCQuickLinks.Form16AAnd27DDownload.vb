' Drives a browser through the TRACES portal to request a bulk Form 16A or Form 27D download,
' using the TAN and password typed on frmAssesseeIndex. Each routine creates its own
' DriverForAutomation, fills in the login ID and password, focuses the verification code box and
' waits until the user finishes logging in and the deductor dashboard URL appears. It then opens
' the compliance section and the bulk request menu. It selects the year and quarter from this
' form's combo boxes, waits for the KYC form and passes the driver to FillData. Validation exits,
' early exits and caught exceptions all pass through Finally, which restores the cursor and
' disposes the driver.
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI

Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is an Async Sub on the UI thread, so each Await yields to the message loop while each
    ''' Thread.Sleep blocks it. Errors are shown in a message box and are not raised to the caller.
    ''' </summary>
    Public Async Sub Form16ADownloadByChrome()
        Dim DFA As DriverForAutomation
        DFA = New DriverForAutomation(TaxPro_TDS.strWebbrowser)

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim UserName As String = frmAssesseeIndex.txtTAN.Text
            Dim Password As String = frmAssesseeIndex.txtTRACESPassword.Text

            If String.IsNullOrEmpty(frmAssesseeIndex.txtTAN.Text) Then
                Me.Cursor = Cursors.Default
                MsgBox("Provide TAN of Deductor for Login on TRACES Portal.")
                ' A GoTo out of Try still runs Finally, so the driver created above is disposed
                ' before control reaches exit_method.
                GoTo exit_method
            End If
            If String.IsNullOrEmpty(Password) Then
                Me.Cursor = Cursors.Default
                MsgBox("Provide Login Password of Deductor for Login on TRACES Portal.")
                GoTo exit_method
            End If

            DFA.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
            ' Polls once a second until the driver reports that the login page has loaded, with no
            ' upper limit.
            While Not DFA.IsPageLoadedSuccessfully
                Await Task.Delay(1000)
            End While

            Await Task.Delay(1000)
            Dim FL As Object = DFA.EnableFlutterAccess()
            Threading.Thread.Sleep(1000)
            ' Only the login ID and password are filled in here; the verification code is left for
            ' the user.
            DFA.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, UserName)
            Await Task.Delay(200)
            DFA.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, Password)
            Await Task.Delay(200)

            Dim js As IJavaScriptExecutor = DFA.driver
            Await Task.Delay(500)
            Dim txtCaptcha As IWebElement = DFA.driver.FindElement(By.XPath("//input[contains(@aria-label,'Verification Code')]"))

            ' Focusing and clicking puts the cursor in the verification code box so the user can
            ' type the code and submit.
            js.ExecuteScript("arguments[0].focus();", txtCaptcha)
            txtCaptcha.Click()

            ' The dashboard URL is the only sign that login is done. The loop has no time limit,
            ' and DoEvents keeps the window responsive while it spins.
            Do While DFA.Url <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard"
                Application.DoEvents()
            Loop

            Threading.Thread.Sleep(1000)


            ' One 20 second wait serves both lookups below. A timeout throws, which ends in the
            ' Catch message box.
            Dim Wait As New WebDriverWait(DFA.driver, TimeSpan.FromSeconds(20))


            ' FindElement throws until the text exists, and WebDriverWait retries on not-found
            ' errors.
            Dim btnProceedUrl As IWebElement = Wait.Until(
                Function(d)
                    Return d.FindElement(By.XPath("//*[contains(text(),'Compliance under Income-tax Act')]"))
                End Function)
            ' The script click reaches the element even when another element overlaps it.
            js.ExecuteScript("arguments[0].click();", btnProceedUrl)

            ' Returning Nothing keeps the wait polling until a Proceed button exists and is
            ' displayed.
            Dim btnProceed As IWebElement = Wait.Until(
                Function(d)
                    Dim e = d.FindElements(By.XPath("//*[@role='button' and contains(.,'Proceed')]")).FirstOrDefault()
                    If e IsNot Nothing AndAlso e.Displayed Then Return e
                    Return Nothing
                End Function)

            DirectCast(DFA.driver, IJavaScriptExecutor).ExecuteScript("arguments[0].click();", btnProceed)
            Await Task.Delay(500)

            DFA.Navigate("https://traces61.tdscpc.gov.in/app/ded/dashboard.xhtml")
            DFA.ClickByXpath("//*[@id='cssdropdown']/li[6]/div/a/span[2]")
            Threading.Thread.Sleep(1000)

            DFA.ClickByXpath("/html/body/div[1]/div[1]/div[3]/div[2]/ul/li[6]/ul/li[3]/a")
            Threading.Thread.Sleep(1000)

            ' The year value is the first four characters of the combo text, for example "2023-24"
            ' gives "2023".
            DFA.PerformDropdownselectByValueById("bulkfinYr", Strings.Left(cboFYRequest.Text, 4))
            ' The quarter value is the last character plus two, for example "Q3" gives 3 + 2 = 5.
            ' A non-digit makes Val return 0, which gives 2.
            DFA.PerformDropdownselectByValueById("bulkquarter", Val(Strings.Right(cboQuarterRequest.Text, 1)) + 2)
            DFA.PerformDropdownselectByValueById("bulkformType", cboFormRequest.Text)

            DFA.ClickByXpath("//*[@id='bulkGo']")
            Threading.Thread.Sleep(100)
            ' After Go, a control in the results table and then a generated-id element are clicked
            ' in sequence with no waits between them.
            DFA.ClickByXpath("/html/body/div[1]/div[4]/div[2]/form[2]/div[2]/table/tbody/tr[4]/td/table/tbody/tr/td[7]/input")
            DFA.ClickByXpath("//*[@id='j_id1972728517_7cc7de5f']")

            ' Waits for the KYC form. An empty Url stops the method, and Finally still disposes
            ' the driver.
            Do While Not DFA.Url.Contains("kyc3form")
                If DFA.Url = "" Then GoTo exit_method
                Application.DoEvents()
            Loop
            Threading.Thread.Sleep(200)
            ' This click on the KYC page happens only in the Form 16A flow, before the label is
            ' read.
            DFA.ClickByXpath("/html/body/div[1]/div[4]/form/div/div[12]/p[2]/input[1]")

            Dim strArea As String
            strArea = DFA.getInnerTextbyXpath("/html/body/div[1]/div[4]/form/div[1]/table/tbody/tr/td[1]/label")

            ' The extra wait for NORMAL_KYC happens only when the label reads exactly this text;
            ' any other text goes straight to FillData.
            If strArea = "Digital Signature supported KYC validation" Then
                Do While Not DFA.Url.Contains("kycEntryFrm=NORMAL_KYC")
                    If DFA.Url = "" Then GoTo exit_method
                    Application.DoEvents()
                Loop
            End If

            ' FillData gets the still-open driver, which is disposed only after FillData returns
            ' or throws.
            FillData(DFA)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' This runs on success, on a caught error and on a GoTo exit, so the cursor never
            ' stays as a wait cursor.
            Me.Cursor = Cursors.Default
            DFA.DisposeForDriver(TaxPro_TDS.strWebbrowser)
        End Try

exit_method:

    End Sub

    ''' <summary>
    ''' Same login and dashboard flow as Form16ADownloadByChrome. It differs in the menu item, has
    ''' no form-type dropdown, submits with PerformXPath and skips the extra KYC-page click.
    ''' </summary>
    Public Async Sub Form27DDownloadByChrome()
        Dim DFA As DriverForAutomation
        DFA = New DriverForAutomation(TaxPro_TDS.strWebbrowser)

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim UserName As String = frmAssesseeIndex.txtTAN.Text
            Dim Password As String = frmAssesseeIndex.txtTRACESPassword.Text

            If String.IsNullOrEmpty(frmAssesseeIndex.txtTAN.Text) Then
                Me.Cursor = Cursors.Default
                MsgBox("Provide TAN of Deductor for Login on TRACES Portal.")
                GoTo exit_method
            End If
            If String.IsNullOrEmpty(Password) Then
                Me.Cursor = Cursors.Default
                MsgBox("Provide Login Password of Deductor for Login on TRACES Portal.")
                GoTo exit_method
            End If

            DFA.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
            While Not DFA.IsPageLoadedSuccessfully
                Await Task.Delay(1000)
            End While

            Await Task.Delay(1000)
            Dim FL As Object = DFA.EnableFlutterAccess()
            Threading.Thread.Sleep(1000)
            DFA.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, UserName)
            Await Task.Delay(200)
            DFA.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, Password)
            Await Task.Delay(200)

            Dim js As IJavaScriptExecutor = DFA.driver
            Await Task.Delay(500)
            Dim txtCaptcha As IWebElement = DFA.driver.FindElement(By.XPath("//input[contains(@aria-label,'Verification Code')]"))

            js.ExecuteScript("arguments[0].focus();", txtCaptcha)
            txtCaptcha.Click()

            Do While DFA.Url <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard"
                Application.DoEvents()
            Loop

            Threading.Thread.Sleep(1000)

            Dim Wait As New WebDriverWait(DFA.driver, TimeSpan.FromSeconds(20))


            Dim btnProceedUrl As IWebElement = Wait.Until(
                Function(d)
                    Return d.FindElement(By.XPath("//*[contains(text(),'Compliance under Income-tax Act')]"))
                End Function)
            js.ExecuteScript("arguments[0].click();", btnProceedUrl)

            Dim btnProceed As IWebElement = Wait.Until(
                Function(d)
                    Dim e = d.FindElements(By.XPath("//*[@role='button' and contains(.,'Proceed')]")).FirstOrDefault()
                    If e IsNot Nothing AndAlso e.Displayed Then Return e
                    Return Nothing
                End Function)

            DirectCast(DFA.driver, IJavaScriptExecutor).ExecuteScript("arguments[0].click();", btnProceed)
            Await Task.Delay(500)

            DFA.Navigate("https://traces61.tdscpc.gov.in/app/ded/dashboard.xhtml")
            DFA.ClickByXpath("//*[@id='cssdropdown']/li[6]/div/a/span[2]")
            Threading.Thread.Sleep(1000)

            DFA.ClickByXpath("//*[@id='cssdropdown']/li[6]/ul/li[5]/a")
            Threading.Thread.Sleep(1000)

            DFA.PerformDropdownselectByValueById("bulkfinYr", Strings.Left(cboFYRequest.Text, 4))
            ' The quarter is derived the same way, for example "Q1" gives 1 + 2 = 3.
            DFA.PerformDropdownselectByValueById("bulkquarter", Val(Strings.Right(cboQuarterRequest.Text, 1)) + 2)
            DFA.PerformXPath("//*[@id='bulkGo']")
            DFA.ClickByXpath("//*[@id='j_id2143335333_643da170']")

            ' There is no pause after reaching kyc3form before the label is read, unlike the Form
            ' 16A flow.
            Do While Not DFA.Url.Contains("kyc3form")
                If DFA.Url = "" Then GoTo exit_method
                Application.DoEvents()
            Loop

            Dim strArea As String
            strArea = DFA.getInnerTextbyXpath("/html/body/div[1]/div[4]/form/div[1]/table/tbody/tr/td[1]/label")

            If strArea = "Digital Signature supported KYC validation" Then
                Do While Not DFA.Url.Contains("kycEntryFrm=NORMAL_KYC")
                    If DFA.Url = "" Then GoTo exit_method
                    Application.DoEvents()
                Loop
            End If

            ' As in the Form 16A flow, FillData works on the open driver before Finally disposes
            ' it.
            FillData(DFA)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            DFA.DisposeForDriver(TaxPro_TDS.strWebbrowser)
        End Try

exit_method:

    End Sub

End Class
