' Opens a Chrome automation session on the TRACES login page, fills the TAN and password from the
' form, and focuses the verification-code box so the user can type it by hand. It then polls the
' browser URL until the deductor dashboard appears or the form's blnStop flag is set, and finally
' opens the challan-status page. Shared form fields carry state: strLoginID and strLoginPassword
' receive the credentials, and blnStop can end the wait from elsewhere on the form.
Imports System.Web
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread.CellType
Imports HtmlAgilityPack
Imports Microsoft.Office.Interop
Imports Newtonsoft.Json
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Interactions
Imports OpenQA.Selenium.Support.UI
Imports RestSharp
Imports TaxProUpdate

Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

#Region "TRACES"

    ''' <summary>
    ''' Async Sub, so callers cannot await it. Every failure ends here, either silently or in a
    ''' message box.
    ''' </summary>
    Public Async Sub ChallanStatusByChrome()
        Try
            '.................................................Start...............................................
            'Challan Status
            If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
                MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Support Desk - 0000-0000000", MsgBoxStyle.Information)
                Exit Try
            End If
            ' Resets the shared flag before the session starts.
            blnTANRegistration = False

            Dim driver As New DriverForAutomation("Chrome")
            Await Task.Delay(1000)
            driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
            Await Task.Delay(3000)

            ' A page that never reaches readyState "complete" within 30 seconds throws
            ' WebDriverTimeoutException. That happens outside the inner Try, so the outer handler
            ' shows it as a login error.
            Dim wait As New WebDriverWait(CType(driver.driver, IWebDriver), TimeSpan.FromSeconds(30))
            wait.Until(Function(d)
                           Try
                               ' A script error during a partial load counts as not ready, so
                               ' polling continues instead of aborting.
                               Return CType(d, IJavaScriptExecutor).ExecuteScript("return document.readyState").ToString() = "complete"
                           Catch
                               Return False
                           End Try
                       End Function)
            Await Task.Delay(2000)

            ' ── Enable Flutter semantics ──────────────────────────────
            Dim semanticsJs = driver.EnableFlutterAccess()

            Await Task.Delay(500) ' let Flutter build semantic nodes

            ' ── Enter credentials ─────────────────────────────────────
            strLoginID = txtTAN.Text
            strLoginPassword = txtPassword.Text

            driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strLoginID)
            Await Task.Delay(300)
            driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strLoginPassword)
            Await Task.Delay(500)

            ' ── Captcha input ─────────────────────────────────────────
            Dim jsExec As IJavaScriptExecutor = driver.driver
            Dim captchaElem As IWebElement = Nothing

            Dim captchaWait As New WebDriverWait(CType(driver.driver, IWebDriver), TimeSpan.FromSeconds(30))

            Try
                ' Three locators are tried in order, and the first input that is displayed and
                ' enabled wins. Returning Nothing, or hitting a swallowed lookup error, makes the
                ' wait poll again for up to 30 seconds.
                captchaElem = captchaWait.Until(Function(d)
                                                    Try
                                                        Dim el = d.FindElements(By.XPath("//input[contains(@aria-label,'Verification Code')]")).FirstOrDefault()
                                                        If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el
                                                        el = d.FindElements(By.XPath("//input[contains(@placeholder,'Verification')]")).FirstOrDefault()
                                                        If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el
                                                        ' translate lower-cases only the letters of
                                                        ' "CAPTCHA", giving a case-insensitive match: an id
                                                        ' of "txtCaptcha" becomes "txtcaptcha" and matches.
                                                        el = d.FindElements(By.XPath("//input[contains(translate(@id,'CAPTCHA','captcha'),'captcha') or contains(translate(@name,'CAPTCHA','captcha'),'captcha')]")).FirstOrDefault()
                                                        If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el
                                                    Catch
                                                    End Try
                                                    Return Nothing
                                                End Function)

                ' The box is centred, focused and clicked so the user can type the code straight
                ' away.
                jsExec.ExecuteScript("arguments[0].scrollIntoView({block:'center'});", captchaElem)
                Await Task.Delay(500)
                jsExec.ExecuteScript("arguments[0].focus();", captchaElem)
                Await Task.Delay(300)
                captchaElem.Click()
                Me.Cursor = Cursors.Default

                ' ══════════════════ Poll until user clicks Login ══════════════════
                While (Not String.IsNullOrEmpty(driver.Url()) And driver.Url() <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard" And
                        Not blnStop And Not IsNothing(driver))
                    Await Task.Delay(100)
                    System.Windows.Forms.Application.DoEvents()
                    Await Task.Delay(100)
                End While

                Await Task.Delay(100)

                'Return url After Login
                If Not String.IsNullOrEmpty(driver.Url()) Then
                    driver.Navigate("https://traces.tdscpc.gov.in/auth/CheckChallanStatus/Deductor")
                End If
            Catch ex As WebDriverTimeoutException
                Exit Try
            End Try

            '.................................................End...............................................

        Catch ex As Exception
            ' Shows the full exception text, including the stack trace.
            MessageBox.Show(ex.ToString, "TRACES Login Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
#End Region

End Class
