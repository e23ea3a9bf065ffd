' Drives a Chrome browser through the TRACES login so the user only has to type the verification
' code, then opens the justification report download screen. The method copies the TAN and
' password from the form into shared login fields and fills them into the Flutter-based login
' page. It then focuses the code input and polls the browser URL until the deductor dashboard
' appears, the stop flag is set or the URL is empty. If the code input is not found in time, the
' method ends silently; other exceptions are shown in an error box.
Imports mshtml
Imports SHDocVw
Imports System.Net.Mail
Imports TaxPro.Methods
Imports RestSharp
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports TPITTDSTools
Imports System.Security.Cryptography
Imports System.ServiceModel.Channels
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports OpenQA.Selenium.Edge
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmTDSCPCQuickLinks
    Inherits Form

    ''' <summary>
    ''' Declared Async Sub, so callers cannot await it; every pause is an Await, which keeps the
    ''' form responsive.
    ''' </summary>
    Public Async Sub RequestJustificationReportDownloadByChrome()

        Try

            ' Returns before any browser is started, so an expired demo never opens Chrome.
            If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
                MsgBox("Your Demo Version Expired. This link will not work." &
                       vbNewLine & "Contact Fabrikam Software Support - 0100-5550100", vbInformation)
                Exit Sub
            End If

            blnTANRegistration = False

            Dim driver As DriverForAutomation

            driver = New DriverForAutomation("Chrome")

            Await Task.Delay(1000)

            driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")

            Await Task.Delay(3000)

            ' Waits up to 30 seconds for document.readyState to be complete; a script error counts
            ' as not ready, so polling continues. This wait is outside the inner Try, so its
            ' timeout reaches the outer handler and is shown to the user.
            Dim wait1 As New OpenQA.Selenium.Support.UI.WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
            wait1.Until(Function(d)
                            Try
                                Return CType(d,
                IJavaScriptExecutor).ExecuteScript("return document.readyState"
                ).ToString() = "complete"
                            Catch
                                Return False
                            End Try
                        End Function)

            Await Task.Delay(2000)

            '---------------------------------------------------------

            ' 1. Enable Flutter Web accessibility
            Dim res = driver.EnableFlutterAccess()

            ' Short pause after enabling accessibility, before the inputs are looked up and
            ' filled.
            Await Task.Delay(500)

            ' Copies the credentials into shared fields, which the fill calls below then use.
            strLoginID = txtTAN.Text
            strLoginPassword = txtPassword.Text

            ' 3. Fill UserID
            driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strLoginID)
            Await Task.Delay(300)

            ' 4. Fill Password
            driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strLoginPassword)
            Await Task.Delay(500)

            ' 5. Focus CAPTCHA input and scroll into view
            Dim js As IJavaScriptExecutor = driver.driver
            Dim captchaInput As IWebElement = Nothing
            Dim waitCaptcha As New OpenQA.Selenium.Support.UI.WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))

            Try

                ' Tries three locators in turn: aria-label, then placeholder, then an id or name
                ' containing captcha in any case. For example, an id of txtCAPTCHA becomes
                ' txtcaptcha and matches. Returning Nothing, or any lookup exception, makes the
                ' wait try again.
                captchaInput = waitCaptcha.Until(Function(d)
                                                     Try
                                                         Dim el = d.FindElements(By.XPath("//input[contains(@aria-label,'Verification Code')]")).FirstOrDefault()
                                                         If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then
                                                             Return el
                                                         End If

                                                         el = d.FindElements(By.XPath("//input[contains(@placeholder,'Verification')]")).FirstOrDefault()
                                                         If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then
                                                             Return el
                                                         End If

                                                         el = d.FindElements(By.XPath("//input[contains(translate(@id,'CAPTCHA','captcha'),'captcha') or contains(translate(@name,'CAPTCHA','captcha'),'captcha')]")).FirstOrDefault()
                                                         If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then
                                                             Return el
                                                         End If
                                                     Catch
                                                     End Try

                                                     Return Nothing
                                                 End Function)

                '---------------------------------------------------------

                ' 6. Scroll into view and focus
                js.ExecuteScript("arguments[0].scrollIntoView({block:'center'});", captchaInput)
                Await Task.Delay(500)
                js.ExecuteScript("arguments[0].focus();", captchaInput)
                Await Task.Delay(300)

                ' 7. Click input to ensure Flutter registers focus
                captchaInput.Click()
                ' Gives the normal cursor back so the user can type the code by hand.
                Me.Cursor = Cursors.Default

                ' Uses And rather than AndAlso, so every condition is evaluated on each pass. Once
                ' the user submits the code and the dashboard URL loads, the loop exits.
                While Not String.IsNullOrEmpty(driver.Url) And driver.Url <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard" And
                    Not blnStop And Not IsNothing(driver)

                    Await Task.Delay(100) ' non-blocking event pump

                    ' Lets pending UI events run so a stop request can set blnStop while the loop
                    ' waits.
                    Application.DoEvents()

                    Await Task.Delay(100)

                End While

                Await Task.Delay(100)
                ' Runs on any loop exit that leaves a non-empty URL, including one caused by
                ' blnStop.
                If String.IsNullOrEmpty(driver.Url) = False Then driver.Navigate("https://traces.tdscpc.gov.in/auth/justificationReport/downloadScreen")

            Catch ex As OpenQA.Selenium.WebDriverTimeoutException

            End Try

        Catch ex As Exception

            ' Shows the full exception text, stack trace included.
            MessageBox.Show(ex.ToString, "TRACES Login Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

End Class
