' Drives a browser through DriverForAutomation to perform tasks on the TDS portal for the TAN and
' credentials entered on the form. There are four flows: opening a redistributable download link,
' the file-download page, new TAN registration, and deductor login. Each browser flow follows the
' same order: create the driver, navigate, fill fields, poll the page URL or text until the next
' step is ready, then click. Some flows dispose the driver at the end, while others leave the
' browser open. State is shared through form-level variables such as strWebbrowser,
' blnChromeNothing, strUserID, strLoginID and strFY, which are read or written here but declared
' elsewhere in the class.
Imports CA_ITR_WEBBROWSER
Imports System.IO.Compression
Imports System.IO
Imports RestSharp
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports CAFramework
Imports Syncfusion.Pdf.Parsing
Imports Syncfusion.XlsIO
Imports System.Threading.Thread
Imports System.Threading.Tasks
Imports Syncfusion.Pdf
Imports System.ComponentModel
Imports CAHtmlAgilityPack
Imports CAHtmlAgilityPack.HtmlAgilityPack
Imports System.Web
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.IE
Imports OpenQA.Selenium.Edge
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.Interactions

Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If the demo licence has expired, the handler shows a notice and returns before anything is
    ''' launched. On Error Resume Next means any failure when starting explorer is ignored silently.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Sample Vendor Co. - 000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        Call Shell("explorer https://downloads.vendor.example/Temp/VC_redist.x64.zip", vbMaximizedFocus)
    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim strDirectoryPath As String
        ' The folder is built as StartupPath\Download\form16\<TAN>\<FY> from the index form's
        ' fields. For example, TAN "T1" and FY "F1" give ...\Download\form16\T1\F1.
        strDirectoryPath = Application.StartupPath & "\Download" & "\form16" & "\" & frmAssesseeIndex.txtTAN.Text & "\" & frmAssesseeIndex.cboFY.Text
        If System.IO.Directory.Exists(strDirectoryPath) <> True Then
            System.IO.Directory.CreateDirectory(strDirectoryPath)
        End If
        'Delete Old Zip Files
        Dim dir As New System.IO.DirectoryInfo(strDirectoryPath)
        ' Removing earlier .zip files leaves only the archives downloaded in this run in the
        ' folder.
        Dim fi1() As IO.FileInfo
        fi1 = dir.GetFiles()
        For Each foundfile As IO.FileInfo In fi1
            If foundfile.Extension = ".zip" Then
                foundfile.Delete()
            End If
        Next
        Dim driver As DriverForAutomation
        ' The folder path is passed to the driver along with the browser choice held in
        ' strWebbrowser.
        driver = New DriverForAutomation(strWebbrowser, strDirectoryPath)
        driver.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")

        ' The user ID, password and TAN are typed into the fields whose element ids are userId,
        ' psw and tanpan.
        driver.PerformsendKeysById("userId", txtUserID.Text)
        driver.PerformsendKeysById("psw", txtPassword.Text)
        driver.PerformsendKeysById("tanpan", txtTAN.Text)
        ' Only blnChromeNothing ends this wait early. The loop sleeps briefly and pumps messages.
        Do Until driver.Url.Contains("filedownload.xhtml")
            If blnChromeNothing = True Then
                Exit Sub
            End If
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(100)
        Loop
        driver.ClickByXpath("/html/body/div[1]/form/div/div[3]/div/div[6]/table/tbody/tr/td[3]")
        System.Threading.Thread.Sleep(200)
        ' After the table cell is clicked, the page body is polled until its text no longer
        ' contains "Loading". If the browser is reported gone, or the URL is empty, the driver is
        ' disposed and the handler stops.
        Do While driver.GetContent("body").ToString.Contains("Loading")
            If blnChromeNothing = True OrElse driver.Url = "" Then
                driver.DisposeForDriver(strWebbrowser)
                Exit Sub
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop
        System.Threading.Thread.Sleep(1000)
        ' After a one-second pause, the eleventh menu link is clicked and the driver is closed
        ' straight away.
        driver.ClickByXpath("/html/body/div[1]/div[1]/div[1]/ul/li[11]/a")
        driver.DisposeForDriver(strWebbrowser)
    End Sub
    ''' <summary>
    ''' Scans table rows 2 to 7 and records each row's third column in strFY. A row is acted on only
    ''' if column 4 is Q4, column 5 is 24Q, column 6 names a Bulk Form 16 Part A or Part B file, and
    ''' column 7 reads Available. The code then selects the row by clicking column 6, waits one
    ''' second, and clicks the first input in div[13]. A blank column 6 on a Q4/24Q row ends the
    ''' whole scan. For example, a blank at row 4 means rows 5 to 7 are never read.
    ''' </summary>
    Public Sub Form24Qdownload(ByRef driver As DriverForAutomation, strFilepath As String)
        For i = 2 To 7
            strFY = driver.getInnerTextbyXpath("/html/body/div[1]/form/div/div[3]/div/div[12]/div/div[3]/div[3]/div/table/tbody/tr[" & i.ToString & "]/td[3]")
            Dim strText As String
            strText = driver.getInnerTextbyXpath("/html/body/div[1]/form/div/div[3]/div/div[12]/div/div[3]/div[3]/div/table/tbody/tr[" & i.ToString & "]/td[4]")
            If strText = "Q4" Then
                strText = driver.getInnerTextbyXpath("/html/body/div[1]/form/div/div[3]/div/div[12]/div/div[3]/div[3]/div/table/tbody/tr[" & i.ToString & "]/td[5]")
                If strText = "24Q" Then
                    strText = driver.getInnerTextbyXpath("/html/body/div[1]/form/div/div[3]/div/div[12]/div/div[3]/div[3]/div/table/tbody/tr[" & i.ToString & "]/td[6]")
                    If strText = "Bulk Form 16 Part A File" Then
                        strText = driver.getInnerTextbyXpath("/html/body/div[1]/form/div/div[3]/div/div[12]/div/div[3]/div[3]/div/table/tbody/tr[" & i.ToString & "]/td[7]")
                        If strText = "Available" Then
                            driver.ClickByXpath("/html/body/div[1]/form/div/div[3]/div/div[12]/div/div[3]/div[3]/div/table/tbody/tr[" & i.ToString & "]/td[6]")
                            System.Threading.Thread.Sleep(1000)
                            driver.ClickByXpath("/html/body/div[1]/form/div/div[3]/div/div[13]/input[1]")
                        Else
                        End If

                    ElseIf strText = "Bulk Form 16 Part B File" Then
                        strText = driver.getInnerTextbyXpath("/html/body/div[1]/form/div/div[3]/div/div[12]/div/div[3]/div[3]/div/table/tbody/tr[" & i.ToString & "]/td[7]")
                        If strText = "Available" Then
                            driver.ClickByXpath("/html/body/div[1]/form/div/div[3]/div/div[12]/div/div[3]/div[3]/div/table/tbody/tr[" & i.ToString & "]/td[6]")
                            System.Threading.Thread.Sleep(1000)
                            driver.ClickByXpath("/html/body/div[1]/form/div/div[3]/div/div[13]/input[1]")
                        End If
                    ElseIf strText = "" Then
                        Exit Sub
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub bgWorkernewregistraionchrome_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkernewregistraionchrome.DoWork

    End Sub
    ''' <summary>
    ''' Always uses Chrome. The registration page's new-TAN input is filled with strUserID, and the
    ''' verification-code field is then focused through script and clicked so the user can type it.
    ''' </summary>
    Public Async Sub TANRegistrationByChrome()
        Dim driver As DriverForAutomation
        driver = New DriverForAutomation("Chrome")
        driver.Navigate("https://traces.tdscpc.gov.in/auth/TracesRegistration/deductorRegistrationScreen")
        System.Threading.Thread.Sleep(1000)
        driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.NewTan, strUserID)
        Await Task.Delay(200)
        Dim jsExecutor As IJavaScriptExecutor = driver.driver
        Await Task.Delay(500)
        Dim txtDeclaration As OpenQA.Selenium.IWebElement
        txtDeclaration = driver.driver.FindElement(By.XPath("//input[contains(@aria-label,'Verification Code')]"))
        jsExecutor.ExecuteScript("arguments[0].focus();", txtDeclaration)
        txtDeclaration.Click()
        System.Threading.Thread.Sleep(200)

        Dim strOldUrl As String
        ' Polling continues until the browser reaches the logout-success page. FillData runs once
        ' for each distinct URL that shows the token-number heading. Because strOldUrl starts
        ' unset, the first such page is always filled.
        Do Until driver.Url.Contains("https://contents.tdscpc.gov.in/en/logoutsuccess.html")
            If driver.getInnerTextbyXpath("/html/body/div[1]/div[3]/h3") = "Please enter Token Number of Regular Statement Filed for Financial Year, Quarter and Form Type mentioned below" Then
                If strOldUrl <> driver.Url Then
                    strOldUrl = driver.Url
                    FillData(driver)
                End If
            End If
        Loop
        ' The driver is closed only after the logout page has been reached.
        driver.DisposeForDriver(strWebbrowser)
    End Sub

    Private Async Sub lblDeductorLogin_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDeductorLogin.LinkClicked
        ' The handler starts the login flow without awaiting it. The Async Sub returns to the UI
        ' at its first Await.
        DeductorLoginByChrome()
    End Sub
    Public Async Sub DeductorLoginByChrome()
        Dim driver As DriverForAutomation
        driver = New DriverForAutomation("Chrome")
        Await Task.Delay(1000)
        driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
        Await Task.Delay(3000) ' Wait for initial page load

        ' Waits up to 30 seconds for document.readyState to become "complete". A script error
        ' during a check counts as not ready, so polling carries on.
        Dim wait As New OpenQA.Selenium.Support.UI.WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
        wait.Until(Function(d)
                       Try
                           Return CType(d, IJavaScriptExecutor).ExecuteScript("return document.readyState").ToString() = "complete"
                       Catch
                           Return False
                       End Try
                   End Function)
        Await Task.Delay(2000) ' Give extra buffer for dynamic elements

        Dim fakevariable As Object = driver.EnableFlutterAccess
        Await Task.Delay(500)

        ' The login ID is taken from the TAN box and copied, together with the password, into
        ' shared fields before the inputs are filled.
        strLoginID = txtTAN.Text
        strLoginPassword = txtPassword.Text
        driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.LoginID, strLoginID)
        Await Task.Delay(500)
        driver.SetLoginPageInputTagValueByType(DriverForAutomation.LoginInputType.Password, strLoginPassword)
        Await Task.Delay(500)
        Dim js As IJavaScriptExecutor = driver.driver
        Dim target As IWebElement = Nothing
        Dim registerExcep As Exception
        Dim waitu As New WebDriverWait(driver.driver, TimeSpan.FromSeconds(30))
        Try
            ' Tries three selectors in order, accepting the first element that is displayed and
            ' enabled. Returning Nothing makes WebDriverWait poll again for up to 30 seconds.
            target = waitu.Until(Function(d)
                                     Try
                                         Dim el As IWebElement = d.FindElements(By.XPath("//input[contains(@aria-label,'Verification Code')]")).FirstOrDefault()
                                         If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el

                                         ' Broader match for verification-related fields
                                         el = d.FindElements(By.XPath("//input[contains(@placeholder,'Verification')]")).FirstOrDefault()
                                         If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el

                                         ' Last fallback: common TRACES captcha input (id/name contains captcha)
                                         el = d.FindElements(By.XPath("//input[contains(translate(@id,'CAPTCHA','captcha'),'captcha') or contains(translate(@name,'CAPTCHA','captcha'),'captcha')]")).FirstOrDefault()
                                         If el IsNot Nothing AndAlso el.Displayed AndAlso el.Enabled Then Return el
                                     Catch ex As Exception
                                     End Try
                                     Return Nothing
                                 End Function)

            ' The field is scrolled to the centre, focused and clicked so the user can enter the
            ' code. The browser is deliberately left open for the user to finish logging in.
            js.ExecuteScript("arguments[0].scrollIntoView({block:'center'});", target)
            Await Task.Delay(500)
            js.ExecuteScript("arguments[0].focus();", target)
            Await Task.Delay(300)
            target.Click() ' Optional, but ensures click
        Catch ex As Exception
            ' A timeout or any element error ends up here. The method then finishes with the
            ' browser still open.
            registerExcep = ex
        End Try
    End Sub
End Class
