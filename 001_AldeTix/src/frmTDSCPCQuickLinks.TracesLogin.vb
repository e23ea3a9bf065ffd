' Automates the TRACES login in Chrome: it opens the login page, waits for it to load, copies the
' TAN and password from the form into the login fields, and then focuses the verification code box
' so the user can type the code by hand. Both routines then wait for the browser to reach the
' deductor dashboard. Login uses the form-level driver and disposes of it afterwards.
' LoginTracesNew checks the licence first, creates its own Chrome driver, and then opens the
' challan status page.
Imports System.Data.OleDb
Imports System.Threading
Imports System.Threading.Thread
Imports Newtonsoft.Json
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI

Partial Public Class frmTDSCPCQuickLinks
    Inherits Form

    Public Async Sub Login()
        Try
            Await Task.Delay(1000)
            driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
            ' Polls once a second with no upper limit, so this loop keeps running until
            ' IsPageLoadedSuccessfully reports success.
            Do Until driver.IsPageLoadedSuccessfully()
                Await Task.Delay(1000)
            Loop
            Await Task.Delay(1000)
            ' The credentials are read at this point, so changes made to the text boxes after
            ' login starts are not used.
            strLoginID = txtTAN.Text
            strLoginPassword = txtPassword.Text
            Dim obj = driver.EnableFlutterAccess()
            Thread.Sleep(1000)
            driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strLoginID)
            Await Task.Delay(200)
            driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strLoginPassword)
            Await Task.Delay(200)
            ' ============ Captcha Input =============
            Dim driver1 As IJavaScriptExecutor = driver.driver
            ' Wait for the input box to appear
            Await Task.Delay(500)
            ' Focus in the input box
            Dim inputBox = driver.driver.FindElement(By.XPath("//input[contains(@aria-label,'Verification Code')]"))
            driver1.ExecuteScript("arguments[0].focus();", inputBox)
            inputBox.Click()
            ' Spins without awaiting. DoEvents keeps the form responsive while the user types the
            ' code and submits. The loop ends only when the URL exactly equals the dashboard
            ' address.
            Do While driver.Url <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard"
                Application.DoEvents()
            Loop
            Await Task.Delay(100)
            blnChromeNothing = False
            driver.DisposeForDriver(strWebbrowser)
        Catch ex As Exception
            MsgBox("Error at btnUploadPANVerificationFile_Click : " & ex.Message)
        Finally
            ' Runs after both success and error, so the normal cursor is always restored.
            Cursor = Cursors.Default
        End Try
    End Sub
    Public Async Sub LoginTracesNew()
        Try
            ' An expired demo only shows the notice, and no browser is started.
            If LicenseType = License_Type.DEMO_EXPIRED Then
                MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf &
                   "Contact Northwind Softworks - 000-0000000",
                    vbInformation)
            Else
                blnTANRegistration = False
                ' This local variable hides the form-level driver field for the rest of the
                ' method, so the driver that Login uses is not touched.
                Dim driver As DriverForAutomation = New DriverForAutomation("Chrome") 'Using Chrome Driver
                Await Task.Delay(1000)
                driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen") '----- General Login
                Await Task.Delay(3000)
                Dim w4 As New WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
                ' Polls for up to 30 seconds until document.readyState is "complete". A script
                ' error counts as not ready. If the time runs out, the exception reaches the outer
                ' handler and is shown in the error box.
                w4.Until(Function(d)
                             Try
                                 Return DirectCast(d, IJavaScriptExecutor).ExecuteScript("return document.readyState").ToString() = "complete"
                             Catch
                                 Return False
                             End Try
                         End Function)
                Await Task.Delay(2000)
                Dim obj = driver.EnableFlutterAccess()
                Await Task.Delay(500)
                strLoginID = txtTAN.Text
                strLoginPassword = txtPassword.Text
                driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strLoginID)
                Await Task.Delay(300)
                driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strLoginPassword)
                Await Task.Delay(500)
                Dim driver1 As IJavaScriptExecutor = driver.driver
                Dim inputBox As IWebElement = Nothing
                Dim w6 As New WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
                ' If no verification box appears within 30 seconds, the inner handler catches the
                ' timeout and the method ends without showing the error box.
                Try
                    ' Until keeps polling while the function returns Nothing, then returns the
                    ' first box found that is both visible and enabled.
                    inputBox = w6.Until(Function(d)
                                            Try
                                                Dim box = d.FindElements(By.XPath("//input[contains(@aria-label,'Verification Code')]")).FirstOrDefault()
                                                If box IsNot Nothing AndAlso box.Displayed AndAlso box.Enabled Then
                                                    Return box
                                                End If
                                                box = d.FindElements(By.XPath("//input[contains(@placeholder,'Verification')]")).FirstOrDefault()
                                                If box IsNot Nothing AndAlso box.Displayed AndAlso box.Enabled Then
                                                    Return box
                                                End If
                                                ' translate lowercases only the letters that appear
                                                ' in CAPTCHA, which is enough for a case-insensitive
                                                ' match. For example, an id of "CAPTCHA_INPUT"
                                                ' becomes "captcha_INPUT" and matches.
                                                box = d.FindElements(By.XPath("//input[contains(translate(@id,'CAPTCHA','captcha'),'captcha') or contains(translate(@name,'CAPTCHA','captcha'),'captcha')]")).FirstOrDefault()
                                                If box IsNot Nothing AndAlso box.Displayed AndAlso box.Enabled Then
                                                    Return box
                                                End If
                                            Catch
                                            End Try
                                            Return Nothing
                                        End Function)
                    driver1.ExecuteScript("arguments[0].scrollIntoView({block:'center'});", inputBox)
                    Await Task.Delay(500)
                    driver1.ExecuteScript("arguments[0].focus();", inputBox)
                    Await Task.Delay(300)
                    inputBox.Click()
                    ' The cursor is reset before the wait so the user sees a normal pointer while
                    ' typing the code.
                    Cursor = Cursors.Default
                    ' The wait ends on the dashboard URL, an empty URL, blnStop being set, or
                    ' driver being Nothing.
                    Do While Not String.IsNullOrEmpty(driver.Url()) And driver.Url() <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard" And blnStop = False And Not IsNothing(driver)
                        Await Task.Delay(100)
                        Application.DoEvents()
                        Await Task.Delay(100)
                    Loop
                    Await Task.Delay(100)
                    ' If the wait ended because the URL was empty, the challan status page is not
                    ' opened.
                    If Not String.IsNullOrEmpty(driver.Url()) Then
                        driver.Navigate("https://traces.tdscpc.gov.in/auth/CheckChallanStatus/Deductor")
                    End If
                Catch ex As WebDriverTimeoutException
                End Try
            End If
        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown to the user.
            MessageBox.Show(ex.ToString(), "TRACES Login Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
