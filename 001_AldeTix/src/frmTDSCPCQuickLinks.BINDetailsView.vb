' Opens Chrome through the automation wrapper, loads the TRACES login page, fills in the TAN and
' password from the form, and puts focus on the verification-code box so the user can type the
' code by hand. It then polls the browser address until the deductor dashboard loads, and after
' that opens the challan status page. It relies on class-level state set elsewhere: LicenseType
' decides whether to run at all, and blnStop can end the wait early.
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI

Partial Public Class frmTDSCPCQuickLinks
    Inherits Form

    Private Async Sub lblViewBINDetails_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblViewBINDetails.LinkClicked
        Try
            ' Expired demo licences get only a message and no browser is started.
            If LicenseType = License_Type.DEMO_EXPIRED Then
                MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf &
                       "Contact Sample Support Desk Pvt Ltd - 0000-0000000",
                       MsgBoxStyle.Information)
                Return
            End If
            blnTANRegistration = False

            Dim objDriverForAutomation As New DriverForAutomation("Chrome")

            Await Task.Delay(1000)

            objDriverForAutomation.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")

            Await Task.Delay(3000)

            ' Waits up to 30 seconds for document.readyState to be "complete". A script error
            ' counts as not ready, so polling continues. A timeout here reaches the outer Catch
            ' and is shown as an error.
            Dim wait = New WebDriverWait(objDriverForAutomation.driver, TimeSpan.FromSeconds(30))
            wait.Until(Function(d As IWebDriver) As Boolean
                           Try
                               Return DirectCast(d, IJavaScriptExecutor).ExecuteScript("return document.readyState").ToString() = "complete"
                           Catch
                               Return False
                           End Try
                       End Function)

            Await Task.Delay(2000)
            Dim enableHandle = objDriverForAutomation.EnableFlutterAccess()

            Await Task.Delay(500)

            ' The credentials are also kept in class-level fields, so other members of this
            ' partial class can read them.
            strLoginID = txtTAN.Text
            strLoginPassword = txtPassword.Text

            objDriverForAutomation.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strLoginID)
            Await Task.Delay(300)
            objDriverForAutomation.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strLoginPassword)

            Await Task.Delay(500)

            Dim jsDriver As IJavaScriptExecutor = objDriverForAutomation.driver
            Dim inp As IWebElement = Nothing
            Dim waitCaptcha = New WebDriverWait(objDriverForAutomation.driver, TimeSpan.FromSeconds(30))
            Try
                ' Tries three locators in order and takes the first match that is visible and
                ' enabled. Returning Nothing keeps the wait polling. After 30 seconds with no
                ' match, the inner Catch ends the handler silently, without the dashboard wait.
                inp = waitCaptcha.Until(Function(d As IWebDriver) As IWebElement
                                            Try
                                                Dim elem As IWebElement = d.FindElements(By.XPath("//input[contains(@aria-label,'Verification Code')]")).FirstOrDefault()
                                                If elem IsNot Nothing AndAlso elem.Displayed AndAlso elem.Enabled Then Return elem
                                                elem = d.FindElements(By.XPath("//input[contains(@placeholder,'Verification')]")).FirstOrDefault()
                                                If elem IsNot Nothing AndAlso elem.Displayed AndAlso elem.Enabled Then Return elem
                                                ' translate lowercases only the letters C, A, P, T
                                                ' and H. For example, an id of "txtCAPTCHA" becomes
                                                ' "txtcaptcha" and matches.
                                                elem = d.FindElements(By.XPath("//input[contains(translate(@id,'CAPTCHA','captcha'),'captcha') or contains(translate(@name,'CAPTCHA','captcha'),'captcha')]")).FirstOrDefault()
                                                If elem IsNot Nothing AndAlso elem.Displayed AndAlso elem.Enabled Then Return elem
                                            Catch
                                            End Try
                                            Return Nothing
                                        End Function)
                ' Scrolling, focusing and clicking prepare the field for the user's own typing.
                ' The code never fills it in.
                jsDriver.ExecuteScript("arguments[0].scrollIntoView({block:'center'});", inp)
                Await Task.Delay(500)
                jsDriver.ExecuteScript("arguments[0].focus();", inp)
                Await Task.Delay(300)
                inp.Click()
                Me.Cursor = Cursors.Default
                ' Polls every 200 ms until the address is empty, equals the dashboard address, or
                ' blnStop is set. DoEvents keeps the form responsive during the wait.
                While Not String.IsNullOrEmpty(objDriverForAutomation.Url()) And objDriverForAutomation.Url() <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard" And Not blnStop And Not IsNothing(objDriverForAutomation)
                    Await Task.Delay(100)
                    System.Windows.Forms.Application.DoEvents()
                    Await Task.Delay(100)
                End While
                Await Task.Delay(100)
                ' Navigation happens whenever the address is non-empty, which includes leaving the
                ' loop through blnStop.
                If Not String.IsNullOrEmpty(objDriverForAutomation.Url()) Then
                    objDriverForAutomation.Navigate("https://traces.tdscpc.gov.in/auth/CheckChallanStatus/Deductor")
                End If

            Catch ex As WebDriverTimeoutException
            End Try

        Catch ex As Exception
            ' Any other failure shows the full exception text.
            MessageBox.Show(ex.ToString(), "TRACES Login Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
