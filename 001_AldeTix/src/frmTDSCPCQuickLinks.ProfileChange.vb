' Signs in to the TRACES portal in a browser and opens the deductor's profile-change page. The TAN
' and password come from the form's text boxes. The browser is driven through a
' DriverForAutomation built from strWebbrowser. The driver is disposed on every exit path: after a
' failed input check, or in the Finally block once the login and profile clicks finish or fail.
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports FarPoint.Win.Spread
Imports OpenQA.Selenium.PhantomJS
Imports System.IO.File
Imports OpenQA.Selenium


Imports OpenQA.Selenium.Support.UI
Imports Newtonsoft.Json
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports System.Threading
Imports TPITTDSTools
Imports Syncfusion.Pdf.Parsing
Imports ICSharpCode.SharpZipLib

Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being Async Sub, each Await hands control back to the form's message loop, so the window
    ''' stays responsive during the delays.
    ''' </summary>
    Public Async Sub ChangeProfileByChrome()
        Dim driverForAutomation As New DriverForAutomation(strWebbrowser)
        Me.Cursor = Cursors.WaitCursor

        Dim strTAN As String = txtTAN.Text
        Dim strPass As String = txtPassword.Text

        ' The driver already exists here, so each early exit disposes it before returning.
        If String.IsNullOrEmpty(txtTAN.Text) Then
            Me.Cursor = Cursors.Default
            MsgBox("Provide TAN of Deductor for Login on TRACES Portal.")
            driverForAutomation.DisposeForDriver(strWebbrowser)
            Exit Sub
        End If

        If String.IsNullOrEmpty(strPass) Then
            Me.Cursor = Cursors.Default
            MsgBox("Provide Login Password of Deductor for Login on TRACES Portal.")
            driverForAutomation.DisposeForDriver(strWebbrowser)
            Exit Sub
        End If

        Try
        driverForAutomation.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")

        ' Polls once a second until the driver reports the login page loaded.
        Do Until driverForAutomation.IsPageLoadedSuccessfully()
            Await Task.Delay(1000)
        Loop
        Await Task.Delay(1000)

        Dim test As Object = driverForAutomation.EnableFlutterAccess()
        Thread.Sleep(1000)
        driverForAutomation.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strTAN)

        Await Task.Delay(200)
        driverForAutomation.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strPass)

        Await Task.Delay(200)

        Dim js As IJavaScriptExecutor = driverForAutomation.driver
        Await Task.Delay(500)
        ' The verification-code field is only focused and clicked, never filled, so the user types
        ' the code by hand.
        Dim captchaInput = driverForAutomation.driver.FindElement(By.XPath("//input[contains(@aria-label,'Verification Code')]"))
        js.ExecuteScript("arguments[0].focus();", captchaInput)
        captchaInput.Click()


        Await Task.Delay(500)
        ' Spins with DoEvents until the browser reaches the dashboard address, which only happens
        ' after the user submits a correct login.
        Do Until driverForAutomation.Url() = "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard"
            Application.DoEvents()
        Loop

        ' Waiting for load page completed and find the profile icon that clicked 
        Await Task.Delay(3000)
        Dim wait = New OpenQA.Selenium.Support.UI.WebDriverWait(driverForAutomation.driver, TimeSpan.FromSeconds(20))
        ' Retries the lookup for up to 20 seconds; on timeout the exception goes to the Catch
        ' below.
        Dim profileIcon = wait.Until(Function(d) d.FindElement(By.XPath("//span[contains(text(),'Profile')]")))

        profileIcon.Click()
        ' Waiting for Profile translate by JavaScript operate
        Await Task.Delay(1000)

        ' Find the change profile button and click
        Dim changeButton = wait.Until(Function(d) d.FindElement(By.XPath("(//span[contains(text(),'Profile')])[2]")))
        changeButton.Click()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after success or failure, so the browser closes right after the final click.
            driverForAutomation.DisposeForDriver(strWebbrowser)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
