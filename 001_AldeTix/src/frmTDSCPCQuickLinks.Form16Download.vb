' Automates signing in to the TRACES portal in Chrome and then opening its Form 16 download page
' in the same browser session. The routine checks the licence, starts a DriverForAutomation, waits
' for the login page to finish loading and calls EnableFlutterAccess. It then types the TAN and
' password from the form's text boxes and brings the captcha field into focus so the user can type
' it. Next it polls the browser URL until the deductor dashboard appears, blnStop is set or the
' URL comes back empty. Class-level fields strLoginID, strLoginPassword, blnTANRegistration and
' blnStop are shared with the rest of the form.
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI
Imports TaxProUpdate
Partial Public Class frmTDSCPCQuickLinks
    Inherits Form


#Region "DOWNLOAD FORM16 BY CHROME"
    ''' <summary>
    ''' DOWNLOAD FORM16 BY CHROME
    ''' </summary>
    Public Async Sub Form16DownloadByChrome()
        Try
            ' An expired demo licence ends the routine here, before any browser is started.
            If LicenseType = License_Type.DEMO_EXPIRED Then
                MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Support Desk - 0000-0000000", MsgBoxStyle.Information)
                Exit Sub
            End If

            blnTANRegistration = False

            ' Initialize local driver
            Dim driver As New DriverForAutomation("Chrome")
            Await Task.Delay(1000)

            ' Navigate to TRACES login page
            driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
            Await Task.Delay(3000) ' Initial page load wait

            ' Wait for page to be ready
            Dim wait As New WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
            ' Until re-runs the lambda until it returns True or 30 seconds pass. A script error
            ' during loading counts as not ready. A timeout here is outside the inner Try, so it
            ' reaches the outer handler and shows a message box.
            wait.Until(Function(d)
                           Try
                               Return DirectCast(d, IJavaScriptExecutor).ExecuteScript("return document.readyState").ToString() = "complete"
                           Catch
                               Return False
                           End Try
                       End Function)

            ' Wait for page to stabilize
            Await Task.Delay(2000)

            ' Enable Flutter access
            Dim aria = driver.EnableFlutterAccess()

            ' Additional wait after flutter access enabled
            Await Task.Delay(500)

            ' The credentials are copied into class-level fields first, then typed into the page
            ' from those fields.
            strLoginID = txtTAN.Text
            strLoginPassword = txtPassword.Text

            ' Set login ID
            driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strLoginID)
            Await Task.Delay(300)

            ' Set password
            driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strLoginPassword)
            Await Task.Delay(500)

            ' Wait for captcha field to be available and ready
            Dim js As IJavaScriptExecutor = driver.driver
            Dim captchaField As OpenQA.Selenium.IWebElement = Nothing
            Dim captchaWait As New WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
            Try
                ' The selectors are tried in order: aria-label, then placeholder, then id or name.
                ' A match counts only if it is displayed and enabled. Returning Nothing makes the
                ' wait poll again, and after 30 seconds it throws WebDriverTimeoutException.
                captchaField = captchaWait.Until(Function(d)
                                                     ' Try multiple selectors for captcha field using driver parameter
                                                     Try
                                                         ' Try aria-label first
                                                         Dim captchaInput = d.FindElements(By.XPath("//input[contains(@aria-label,'Verification Code')]")).FirstOrDefault()
                                                         If captchaInput IsNot Nothing AndAlso captchaInput.Displayed AndAlso captchaInput.Enabled Then Return captchaInput

                                                         ' Try placeholder attribute
                                                         captchaInput = d.FindElements(By.XPath("//input[contains(@placeholder,'Verification')]")).FirstOrDefault()
                                                         If captchaInput IsNot Nothing AndAlso captchaInput.Displayed AndAlso captchaInput.Enabled Then Return captchaInput

                                                         ' Try input whose id or name contains captcha
                                                         captchaInput = d.FindElements(By.XPath("//input[contains(translate(@id,'CAPTCHA','captcha'),'captcha') or contains(translate(@name,'CAPTCHA','captcha'),'captcha')]")).FirstOrDefault()
                                                         If captchaInput IsNot Nothing AndAlso captchaInput.Displayed AndAlso captchaInput.Enabled Then Return captchaInput
                                                     Catch
                                                     End Try
                                                     Return Nothing
                                                 End Function)

                ' Scroll to and focus captcha field
                js.ExecuteScript("arguments[0].scrollIntoView({block:'center'});", captchaField)
                Await Task.Delay(500)

                js.ExecuteScript("arguments[0].focus();", captchaField)
                Await Task.Delay(300)

                captchaField.Click()
                ' The cursor is reset because the routine now waits on the user to finish the
                ' login.
                Me.Cursor = Cursors.Default
                ' Each pass waits about 200 ms and calls DoEvents so the form keeps responding.
                ' The loop ends when the URL equals the dashboard address, the URL is empty, or
                ' blnStop is True.
                While Not String.IsNullOrEmpty(driver.Url()) And driver.Url() <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard" And Me.blnStop = False And Not IsNothing(driver)
                    Await Task.Delay(100)
                    Application.DoEvents()
                    Await Task.Delay(100)
                End While

                ' After login, navigate to Form 16 download page in the same browser
                Await Task.Delay(100)
                ' An empty URL ends the routine. Any other URL, whether from reaching the
                ' dashboard or from blnStop, leads to the Form 16 page.
                If Not String.IsNullOrEmpty(driver.Url()) Then
                    driver.Navigate("https://traces.tdscpc.gov.in/auth/generateDownloadForm16Traces/generateDownloadForm16")
                Else
                    Exit Sub
                End If
            Catch ex As WebDriverTimeoutException
                ' A captcha wait timeout ends the routine without any message.
                Exit Sub
            End Try
        Catch ex As Exception
            ' All other failures, including the page-load wait timeout, show the full exception
            ' text.
            MessageBox.Show(ex.ToString, "TRACES Login Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region


End Class
