Imports AldeTix.clsTDVPC.ConsolidatedTRACES
Imports System.IO
Imports Newtonsoft.Json.Linq
Imports System.Text.RegularExpressions
Imports AldeTix.Forms.frmTDSCPCDwnTDSFilesAndGenRepts
Imports System.Threading
Imports System.Threading.Tasks
Imports Newtonsoft.Json
Imports Syncfusion.XlsIO.Implementation.Styles
Imports AldeTix.clsCommonFunctions
Imports Newtonsoft.Json.Serialization
Imports AldeTix.DriverForAutomation
Imports AldeTix.DriverForAutomation.LoginInputType
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports CrystalDecisions.Shared
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI

Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    Public Async Sub RequestConsolidateFileByChrome()
        Try
            If LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
                MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Contoso Software Services - 0000-0000000", MsgBoxStyle.Information)
                Exit Sub
            Else
                blnTANRegistration = False
                ' Create a new instance of the WebDriver
                Dim driver As New DriverForAutomation("Chrome")

                ' Wait for 1 second for initialization
                Await Task.Delay(1000)
                ' Navigate to the login page of TRACES TDSCPC
                driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
                ' Wait for the page to load
                Await Task.Delay(3000) ' Wait for 3 seconds

                ' Waiting until the document ready state is complete
                Dim wait As New WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
                ' Until keeps polling while this returns False, so a script error during
                ' navigation counts as "not ready yet"; after 30 seconds the timeout reaches the
                ' outer Catch and is shown in the message box.
                wait.Until(Function(d) As Boolean
                               Try
                                   Return DirectCast(d, IJavaScriptExecutor).ExecuteScript("return document.readyState").ToString() = "complete"
                               Catch
                                   Return False
                               End Try
                           End Function)
                Await Task.Delay(2000) ' Wait for 2 seconds

                ' IMPORTANTLY: activate Flutter semantics after page settles
                Dim flutterDispose = driver.EnableFlutterAccess()

                ' Let Flutter build its bridge
                Await Task.Delay(500)

                ' Fill TAN/user ID and password
                strLoginID = txtTAN.Text
                strLoginPassword = txtPassword.Text
                driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strLoginID)
                Await Task.Delay(300)
                driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strLoginPassword)
                Await Task.Delay(500)

                Dim js = DirectCast(driver.driver, IJavaScriptExecutor)
                Dim captchaInputIssue As IWebElement = Nothing

                Dim wait1 As New WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
                Try
                    ' Returning Nothing makes Until poll again, so the box may appear late; only
                    ' after 30 seconds does WebDriverTimeoutException end the wait.
                    captchaInputIssue = wait1.Until(
    Function(d As OpenQA.Selenium.IWebDriver) As IWebElement
        ' Selectors are tried in this order, and the first visible, enabled match wins; errors
        ' from elements vanishing mid-check are swallowed so polling continues.
        Try
            ' 1) Input labelled "Verification Code"
            Dim el = d.FindElements(By.XPath("//input[contains(@aria-label,'Verification Code')]")).FirstOrDefault()
            If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el

            ' 2) Generic placeholder match
            el = d.FindElements(By.XPath("//input[contains(@placeholder,'Verification')]")).FirstOrDefault()
            If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el

            ' 3) Fallback: any captcha-like input
            el = d.FindElements(By.XPath("//input[contains(translate(@id,'CAPTCHA','captcha'),'captcha') or contains(translate(@name,'CAPTCHA','captcha'),'captcha')]")).FirstOrDefault()
            ' translate lowercases just the letters of "CAPTCHA", so ids or names containing
            ' "captcha" in any case still match.
            If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el

        Catch
            ' ignore and retry until timeout
        End Try
        Return Nothing
    End Function
)

                    ' Scroll + focus so React registers change
                    js.ExecuteScript("arguments[0].scrollIntoView({block:'center'});", captchaInputIssue)
                    Await Task.Delay(500)
                    js.ExecuteScript("arguments[0].focus();", captchaInputIssue)
                    Await Task.Delay(300)

                    ' The captcha is typed by the user, so the code only focuses and clicks the
                    ' box.
                    captchaInputIssue.Click()
                    Me.Cursor = Cursors.Default ' Revert to default cursor

                    ' Stay here until traces site redirects automatically to dashboard page
                    Do While Not String.IsNullOrEmpty(driver.Url) And driver.Url <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard" And Not blnStop And Not IsNothing(driver)
                        ' Polls about every 200 ms with DoEvents keeping the form responsive; the
                        ' wait ends on the dashboard URL, an empty URL or blnStop.
                        Await Task.Delay(100)
                        Application.DoEvents()
                        Await Task.Delay(100)
                    Loop

                    ' Open the consolidated file page
                    Await Task.Delay(100)
                    ' An empty URL also ends the wait above, and then no navigation is attempted.
                    If Not String.IsNullOrEmpty(driver.Url) Then
                        driver.Navigate("https://traces.tdscpc.gov.in/auth/consolidatedTraces/consolidatedPath")
                    End If
                Catch ex As WebDriverTimeoutException
                    ' A missing captcha box ends the sub without a message after disposing
                    ' the driver.
                    driver.DisposeForDriver(strWebbrowser)
                    Exit Sub
                End Try

            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "TRACES Login Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        driver.DisposeForDriver(strWebbrowser)

    End Sub

End Class
