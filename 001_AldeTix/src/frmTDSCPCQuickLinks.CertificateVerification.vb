' Opens a Chrome session on the TRACES login page and fills in the TAN and password typed on the
' form. It then puts focus in the verification-code box so the user can type the CAPTCHA by hand.
' Next it polls the browser URL until the deductor dashboard appears or blnStop is raised, and
' finally opens the certificate verification screen. Fixed delays between steps give the
' single-page site time to render before each element lookup or input.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI
Imports WebDriverManager
Imports System.Drawing.Imaging
Imports System.Threading.Tasks
Imports EM = AldeTix.modErrorHandler.ErrMsg
Imports CM = AldeTix.modErrorHandler.CompMsg
Imports WM = AldeTix.modErrorHandler.WarMsg
Imports MDIForm1 = AldeTix.MDIMain1
Imports System.Data.OleDb
Imports HtmlAgilityPack
Imports System.Security.Cryptography
Imports Microsoft.Web.WebView2.Core
Imports SeleniumExtras.WaitHelpers
Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    Public Async Sub VerifyCertificateByChrome()
        ' Expired demo licences stop here, before any browser is started.
        If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Fabrikam Software Co. - 0000-0000000", vbInformation)
            Return
        End If
        Try
            blnTANRegistration = False
            Dim driverObj = New DriverForAutomation("Chrome")

            Await Task.Delay(1000)

            driverObj.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")

            Await Task.Delay(3000)

            Dim wait = New WebDriverWait(driverObj.driver, TimeSpan.FromSeconds(30))
            ' The predicate returns False until the document reports complete. After 30 seconds
            ' WebDriverTimeoutException is thrown outside the inner Try, so it reaches the outer
            ' handler and its error box.
            wait.Until(Function(d)
                           Try
                               Return DirectCast(d, IJavaScriptExecutor).ExecuteScript("return document.readyState").ToString() = "complete"
                           Catch
                               Return False
                           End Try
                       End Function)

            Await Task.Delay(2000) ' Extra delay for SPA rendering

            ' The returned value is not checked. The following half-second pause lets the page
            ' attach its shadow DOM before the login inputs are set.
            Dim ok = driverObj.EnableFlutterAccess()
            Await Task.Delay(500)   ' give Flutter time to attach shadow DOM

            strLoginID = txtTAN.Text
            strLoginPassword = txtPassword.Text
            driverObj.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strLoginID)
            Await Task.Delay(300)
            driverObj.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strLoginPassword)
            Await Task.Delay(500)
            Dim jsE As IJavaScriptExecutor = driverObj.driver
            Dim captchoTd As IWebElement = Nothing
            Dim waitFinds = New WebDriverWait(driverObj.driver, TimeSpan.FromSeconds(30))

            Try
                ' Until repeats this lookup while it returns Nothing. Each pass tries three
                ' selectors in order and accepts only a visible, enabled input. Lookup errors are
                ' swallowed, so a page that is still rendering just causes another attempt. If no
                ' box qualifies within 30 seconds, the timeout is caught below and the method ends
                ' without waiting for login.
                captchoTd = waitFinds.Until(Function(d)
                                                Try
                                                    ' 1️⃣ aria-label (best)
                                                    Dim el = d.FindElements(By.XPath("//input[contains(@aria-label,'Verification Code')]")).FirstOrDefault
                                                    If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el

                                                    ' 2️⃣ placeholder fallback
                                                    el = d.FindElements(By.XPath("//input[contains(@placeholder,'Verification')]")).FirstOrDefault
                                                    If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el

                                                    ' 3️⃣ id / name fallback
                                                    el = d.FindElements(By.XPath("//input[contains(translate(@id,'CAPTCHA','captcha'),'captcha') or contains(translate(@name,'CAPTCHA','captcha'),'captcha')]")).FirstOrDefault
                                                    If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el
                                                Catch
                                                End Try
                                                Return Nothing
                                            End Function)
                ' Scrolling, focusing and clicking place the caret in the code box. The cursor is
                ' then reset so the user can start typing.
                jsE.ExecuteScript("arguments[0].scrollIntoView({block:'center'});", captchoTd)
                Await Task.Delay(500)   ' scroll animation
                jsE.ExecuteScript("arguments[0].focus();", captchoTd)
                Await Task.Delay(300)
                captchoTd.Click()
                Me.Cursor = Cursors.Default

                ' Each pass yields to the message loop so the form stays responsive while the user
                ' completes the login. An empty URL also ends the wait.
                While Not String.IsNullOrEmpty(driverObj.Url()) And driverObj.Url() <> "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard" And Not blnStop And Not IsNothing(driverObj)
                    ' allow JS event loop
                    Await Task.Delay(100)
                    Application.DoEvents()
                    Await Task.Delay(100)
                End While

                Await Task.Delay(100)

                ' This runs whenever the loop ends with a URL present, so a stop request also
                ' leads to the certificate screen.
                If (Not String.IsNullOrEmpty(driverObj.Url())) Then
                    driverObj.Navigate("https://traces.tdscpc.gov.in/auth/viewLDCNDC/viewCertificateFormScreen")
                End If

            Catch ex As WebDriverTimeoutException
                ' CAPTCHA field not found – ignore
            End Try

        Catch ex As Exception
            ' Any other failure, including a page-load timeout, shows the full exception text.
            MessageBox.Show(ex.ToString(), "TRACES Login Error",
MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
