' Opens a Chrome session on the TRACES login page and prefills the TAN and password from the form.
' It then focuses the verification code box so the user can type the code and submit it
' themselves. After login it opens the OLTAS request tracking screen. The method polls the browser
' URL and yields to the UI until the deductor dashboard appears or blnStop becomes True. Failures
' are reported to the user through message boxes rather than rethrown.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Interactions
Imports OpenQA.Selenium.Support.UI

Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being an Async Sub, callers cannot await it, so every failure must be handled by the Try
    ''' blocks inside.
    ''' </summary>
    Public Async Sub RequestForOltasChaalanCorrectionByChrome()
        Try
            ' With an expired demo licence no browser is started at all.
            If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
                MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Example Software Services Private Limited - 0000-0000000", vbInformation)
            Else
                ' The flag is cleared before any browser work, so it stays False even if Chrome
                ' fails to launch.
                blnTANRegistration = False
                Dim driver As New DriverForAutomation("Chrome")
                Await Task.Delay(1000)
                driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
                Await Task.Delay(3000)
                Dim wait As New WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
                ' Script errors count as not ready, so the check retries; a 30-second timeout here
                ' is outside the inner Try and reaches the general handler below.
                wait.Until(Function(d As IWebDriver) As Boolean
                               Try
                                   Return CType(d, IJavaScriptExecutor).ExecuteScript("return document.readyState").ToString() = "complete"
                               Catch
                                   Return False
                               End Try
                           End Function)
                Await Task.Delay(2000)
                ' Proceed with TAN login
                Dim res As Object = driver.EnableFlutterAccess()

                'TRACES Login
                Await Task.Delay(500)
                ' The form's values are stored in the shared fields before being typed into the
                ' page.
                strLoginID = txtTAN.Text
                strLoginPassword = txtPassword.Text
                driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strLoginID)
                Await Task.Delay(300)
                driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strLoginPassword)
                Await Task.Delay(500)
                Dim js As IJavaScriptExecutor = driver.driver
                Dim captcha As IWebElement = Nothing
                Dim wait1 As New WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
                ' If no verification field appears within 30 seconds, the user is told and
                ' the method ends without opening the tracking page.
                Try
                    'Wait and focus verification code field
                    captcha = wait1.Until(Of IWebElement)(Function(d As IWebDriver) As IWebElement
                                                              Try
                                                                  ' Three lookups run in order (aria-label,
                                                                  ' placeholder, then id or name), and the first
                                                                  ' visible, enabled match wins; returning Nothing
                                                                  ' makes the wait poll again.
                                                                  Dim el As IWebElement = d.FindElements(
                                    By.XPath("//input[contains(@aria-label,'Verification Code')]")).FirstOrDefault()
                                                                  If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el
                                                                  el = d.FindElements(
                                    By.XPath("//input[contains(@placeholder,'Verification')]")).FirstOrDefault()
                                                                  If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el
                                                                  el = d.FindElements(
                                    By.XPath("//input[contains(translate(@id,'CAPTCHA','captcha'),'captcha') or contains(translate(@name,'CAPTCHA','captcha'),'captcha')]")).FirstOrDefault()
                                                                  If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el
                                                              Catch
                                                              End Try
                                                              ' Lookup exceptions are swallowed, so a transient
                                                              ' error just means "not found yet" for this poll.
                                                              Return Nothing
                                                          End Function)

                    ' 2. Scroll using JS (to ensure bottom of page is visible)
                    js.ExecuteScript("arguments[0].scrollIntoView({block:'center'});", captcha)
                    Await Task.Delay(500)

                    ' 3. Focus using JS (more stable in Chrome)
                    js.ExecuteScript("arguments[0].focus();", captcha)
                    Await Task.Delay(300)

                    ' 4. Human-like click
                    captcha.Click()
                    Cursor = Cursors.Default

OLTAS:
                    ' The loop repeats about every 200 ms while the URL is non-empty, is not the
                    ' dashboard, and blnStop is False; the user completes the login meanwhile.
                    If Not String.IsNullOrEmpty(driver.Url) And driver.Url <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard" And blnStop = False And Not IsNothing(driver) Then
                        Await Task.Delay(100)
                        ' Processing pending UI events keeps the form responsive, and any handler
                        ' that sets blnStop can end the loop.
                        Application.DoEvents()
                        Await Task.Delay(100)
                        GoTo OLTAS
                    End If
                    Await Task.Delay(100)
                    ' This also runs when blnStop ended the loop; only an empty URL skips the
                    ' navigation.
                    If Not String.IsNullOrEmpty(driver.Url) Then driver.Navigate("https://traces.tdscpc.gov.in/auth/oltas/trackRequestScreen")
                Catch wte As WebDriverTimeoutException
                    ' Only the verification-field timeout is caught here; any other error goes to
                    ' the outer handler.
                    MessageBox.Show("The verification code field did not appear on the TRACES login page within 30 seconds. Please try again.", "TRACES Login Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try
            End If
        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown.
            MessageBox.Show(ex.ToString, "TRACES Login Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
