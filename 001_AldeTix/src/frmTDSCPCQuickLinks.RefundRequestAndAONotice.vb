' Two async routines drive a browser through the TRACES deductor login and then open a deductor
' page. One clicks entries in the dashboard's dropdown menu; the other navigates to the notice
' page. Each creates its own DriverForAutomation from GalreRen_TDS.strWebbrowser and checks that
' TAN and password are present. It fills the login fields, focuses the verification code box,
' waits for the dashboard address, then clicks the compliance tile and the Proceed button before
' moving to the traces61 host. Every exit path disposes the driver once, either before jumping to
' endroutine or after the Try block.
Imports OpenQA.Selenium
Imports System.Threading
Imports OpenQA.Selenium.Support.UI
Imports HtmlAgilityPack


Partial Public Class frmTDSCPCQuickLinks
    Inherits Form

    ''' <summary>
    ''' Reads the TAN and password from frmAssesseeIndex, not from this form. As an Async Sub it
    ''' cannot be awaited by callers, so failures surface only through the message box in the Catch.
    ''' </summary>
    Public Async Sub RefundRequestByChrome()
        Dim driver As DriverForAutomation
        ' The driver is created before validation, so each early exit below must dispose it
        ' itself.
        driver = New DriverForAutomation(GalreRen_TDS.strWebbrowser)
        Try
            Dim username As String

            Dim password As String
            Dim ret As Object
            Dim js3 As IJavaScriptExecutor
            Dim div3 As IWebElement
            Dim wait As WebDriverWait
            Dim toySearch2 As IWebElement
            Dim toySearch3 As IWebElement
            Dim toySearch4 As IWebElement

            Me.Cursor = Cursors.WaitCursor
            Dim strTAN As String
            strTAN = frmAssesseeIndex.txtTAN.Text
            Dim strPassword As String
            strPassword = frmAssesseeIndex.txtTRACESPassword.Text

            ' An empty TAN or password shows a message, disposes the driver and jumps past the
            ' trailing dispose, so the driver is disposed only once.
            If String.IsNullOrEmpty(frmAssesseeIndex.txtTAN.Text) = True Then
                Me.Cursor = Cursors.Default
                MsgBox("Provide TAN of Deductor for Login on TRACES Portal.")
                driver.DisposeForDriver(GalreRen_TDS.strWebbrowser)
                GoTo endroutine
            End If
            If String.IsNullOrEmpty(strPassword) = True Then
                Me.Cursor = Cursors.Default
                MsgBox("Provide Login Password of Deductor for Login on TRACES Portal.")
                driver.DisposeForDriver(GalreRen_TDS.strWebbrowser)
                GoTo endroutine
            End If
            driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
            ' Polls once a second with no limit, so it keeps waiting for as long as the page does
            ' not report itself loaded.
            Do Until driver.IsPageLoadedSuccessfully = True
                Await Task.Delay(1000)
            Loop
            Await Task.Delay(1000)
            ret = driver.EnableFlutterAccess()
            Thread.Sleep(1000)
            driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strTAN)
            Await Task.Delay(200)
            driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strPassword)
            Await Task.Delay(200)
            js3 = driver.driver
            Await Task.Delay(500)
            ' Waits up to 20 seconds for the verification code box, and a timeout falls into the
            ' Catch. Focusing and clicking it places the cursor there for the user to type the
            ' code.
            Dim input As IWebElement = New WebDriverWait(CType(driver.driver, IWebDriver), TimeSpan.FromSeconds(20)).Until(Function(d As IWebDriver) d.FindElement(By.XPath("//input[contains(@aria-label,'Verification Code')]")))
            js3.ExecuteScript("arguments[0].focus();", input)
            input.Click()
            ' Spins on DoEvents so the form stays responsive while the user enters the code and
            ' submits. The comparison is exact, so an address with a trailing slash or query
            ' string keeps it looping.
            Do Until driver.Url() = "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard" ' do until such time as the page reaches reloaded page.
                Application.DoEvents()
            Loop

            Thread.Sleep(1000)
            wait = New WebDriverWait(CType(driver.driver, IWebDriver), TimeSpan.FromSeconds(20)) 'Timeout

            ' The same 20-second wait object serves both lookups, and each Until call gets its own
            ' full timeout.
            toySearch2 = wait.Until(Function(d As IWebDriver)
                                        Return d.FindElement(By.XPath("//*[contains(text(),'Compliance under Income-tax Act')]"))
                                    End Function)
            js3.ExecuteScript("arguments[0].click();", toySearch2)

            ' Returning Nothing while Proceed is absent or hidden makes WebDriverWait keep polling
            ' until a visible button appears or time runs out.
            toySearch3 = wait.Until(Function(d)
                                        Dim el = d.FindElements(By.XPath("//*[@role='button' and contains(.,'Proceed')]")).FirstOrDefault()
                                        If el IsNot Nothing AndAlso el.Displayed Then
                                            Return el
                                        End If
                                        Return Nothing
                                    End Function)

            CType(driver.driver, IJavaScriptExecutor).ExecuteScript("arguments[0].click();", toySearch3)
            Await Task.Delay(500)
            ' Goes straight to the dashboard on the traces61 host, relying on the session
            ' established by clicking Proceed.
            driver.Navigate("https://traces61.tdscpc.gov.in/app/ded/dashboard.xhtml")
            ' The XPaths are positional. They select the sixth top-level menu item's link, then
            ' the seventh entry under the second item's submenu, so a reordered menu would click a
            ' different entry.
            driver.ClickByXpath("//*[@id='cssdropdown']/li[6]/div/a/span[2]")
            Thread.Sleep(1000)
            driver.ClickByXpath("//*[@id='cssdropdown']/li[2]/ul/li[7]/a")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
        ' Reached after success or any caught exception; the validation exits dispose before jumping.
        driver.DisposeForDriver(GalreRen_TDS.strWebbrowser)
endroutine:
    End Sub

    ''' <summary>
    ''' Same flow as RefundRequestByChrome, but it reads credentials from this form's own txtTAN and
    ''' txtPassword, and its validation sits outside the Try.
    ''' </summary>
    Public Async Sub NoticeFromAOByChrome()
        Dim driver As DriverForAutomation
        driver = New DriverForAutomation(GalreRen_TDS.strWebbrowser)
        Dim username As String

        Dim password As String
        Dim ret As Object
        Dim js3 As IJavaScriptExecutor
        Dim div3 As IWebElement
        Dim wait As WebDriverWait
        Dim toySearch2 As IWebElement
        Dim toySearch3 As IWebElement
        Me.Cursor = Cursors.WaitCursor
        Dim strTAN As String
        strTAN = txtTAN.Text
        Dim strPassword As String
        strPassword = txtPassword.Text
        If String.IsNullOrEmpty(txtTAN.Text) = True Then
            Me.Cursor = Cursors.Default
            MsgBox("Provide TAN of Deductor for Login on TRACES Portal.")
            driver.DisposeForDriver(GalreRen_TDS.strWebbrowser)
            GoTo endroutine
        End If
        If String.IsNullOrEmpty(strPassword) = True Then
            Me.Cursor = Cursors.Default
            MsgBox("Provide Login Password of Deductor for Login on TRACES Portal.")
            driver.DisposeForDriver(GalreRen_TDS.strWebbrowser)
            GoTo endroutine
        End If
        Try
        driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
        Do Until driver.IsPageLoadedSuccessfully = True
            Await Task.Delay(1000)
        Loop
        Await Task.Delay(1000)
        ret = driver.EnableFlutterAccess()
        Thread.Sleep(1000)
        driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strTAN)
        Await Task.Delay(200)
        driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strPassword)
        Await Task.Delay(200)
        js3 = driver.driver
        Await Task.Delay(500)
        ' Looks up the verification box once with no wait. If it is not rendered yet, FindElement
        ' throws into the Catch.
        Dim input As IWebElement = driver.driver.FindElement(By.XPath("//input[contains(@aria-label,'Verification Code')]"))
        js3.ExecuteScript("arguments[0].focus();", input)
        input.Click()
        Do Until driver.Url() = "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard" ' do until such time as the page reaches reloaded page.
            Application.DoEvents()
        Loop

        Thread.Sleep(1000)
        wait = New WebDriverWait(CType(driver.driver, IWebDriver), TimeSpan.FromSeconds(20)) 'Timeout

        toySearch2 = wait.Until(Function(d As IWebDriver)
                                    ' Matches the compliance text only on an element with role
                                    ' button, which is narrower than the refund routine's
                                    ' text-only match.
                                    Return d.FindElement(By.XPath("//*[@role='button' and contains(.,'Compliance under Income-tax Act')]"))
                                End Function)
        js3.ExecuteScript("arguments[0].click();", toySearch2)
        Thread.Sleep(1000)


        ' Uses the same visibility rule as the refund routine; the extra one-second sleep before
        ' it gives the tile click time to take effect.
        toySearch3 = wait.Until(Function(d)
                                    Dim el = d.FindElements(By.XPath("//*[@role='button' and contains(.,'Proceed')]")).FirstOrDefault()
                                    If el IsNot Nothing AndAlso el.Displayed Then
                                        Return el
                                    End If
                                    Return Nothing
                                End Function)
        Await Task.Delay(500)

        CType(driver.driver, IJavaScriptExecutor).ExecuteScript("arguments[0].click();", toySearch3)
        Await Task.Delay(500)

        ' Ends on the notice page of the traces61 host; the dispose after End Try follows as soon
        ' as Navigate returns.
        driver.Navigate("https://traces61.tdscpc.gov.in/app/ded/noticeao.xhtml")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
        driver.DisposeForDriver(GalreRen_TDS.strWebbrowser)
endroutine:
    End Sub

End Class
