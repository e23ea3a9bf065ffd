' 001's clsITD (the income-tax portal login by browser automation) takes 001's return forms with it
' (frmImportChallanFromCSI), so 006 cannot link it: this is its login with the 15G and 15H branches,
' the ones 006's consolidated 15G/15H statements call. Other callers add their own branches here.

Partial Public Class clsITD
    Public ITAToken As String

    Public Sub loginITD(linkname As String, strLoginPAN As String, strLoginPwd As String, strFYChallan As String, Optional strDate() As String = Nothing)
        ' In VB a string compared = Nothing is also true when it is empty, so a blank value falls
        ' back to Chrome as well.
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"

        Dim itDriver As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        itDriver.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/login")
        Application.DoEvents()
        System.Threading.Thread.Sleep(200)
        itDriver.WaitForElementById("panAdhaarUserId", 30)
        System.Threading.Thread.Sleep(200)
        itDriver.ClickById("panAdhaarUserId")
        itDriver.PerformsendKeysById("panAdhaarUserId", strLoginPAN)
        System.Threading.Thread.Sleep(200)
        ' The same login button is addressed by two paths, and both clicks are issued.
        itDriver.ClickByXpath("//*[@id='maincontentid']/app-login/div/app-login-page/div/div[2]/div[1]/div[2]/button")
        itDriver.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-login/div/app-login-page/div/div[2]/div[1]/div[2]/button")
        ' Waits with no time limit for the password page. It leaves the Sub only if the driver is
        ' closed or the URL comes back empty.
        Do
            If itDriver.DriverClose = True Then Exit Sub
            If itDriver.Url() = "" Then Exit Sub
            Application.DoEvents()
        Loop Until itDriver.Url().Contains("password") = True

        itDriver.ClickByXpath("//*[@id='passwordCheckBox']/div/div")
        System.Threading.Thread.Sleep(500)
        itDriver.PerformsendKeysById("loginPasswordField", strLoginPwd)
        System.Threading.Thread.Sleep(1500)
        itDriver.SelectAndSendEnterkey("loginPasswordField")
        System.Threading.Thread.Sleep(500)
        itDriver.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-login/div/app-password-page/div[1]/div[2]/div[1]/div[5]/button")
        System.Threading.Thread.Sleep(500)

        Dim strContent As String
        ' Repeats until the dashboard URL appears, clearing the active-session popup and the
        ' Access Denied page on each pass. There is no retry limit.
        Do
            If itDriver.DriverClose = True Then Exit Sub
            If itDriver.Url() = "" Then Exit Sub
            strContent = itDriver.GetContent("body").ToString()
            If strContent.Contains("session is currently active") = True Then
                ' The popup is answered with its second button, then the loop checks the page
                ' again.
                itDriver.ClickByXpath("//*[@id='loginMaxAttemptsPopup']/div/div/div[3]/button[2]")
            Else
                Application.DoEvents()
            End If

            ' The body is read again because the click above can replace the page.
            strContent = itDriver.GetContent("body").ToString()
            If strContent.Contains("Access Denied!") = True Then
                itDriver.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-access-denied/div/div/div[2]/div[3]/a")
            End If

        Loop Until itDriver.Url().Contains("dashboard") = True

        ' Read only after the dashboard is reached. ITAToken keeps its earlier value if the Sub
        ' left through one of the loops above.
        ITAToken = itDriver.GetAuthToken()
        System.Threading.Thread.Sleep(500)
        itDriver.ClickByXpath("//*[@id='e-File']/span")
        System.Threading.Thread.Sleep(500)
        itDriver.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[2]")
        System.Threading.Thread.Sleep(500)
        ' Each branch starts from the e-File menu opened just above.
        Select Case linkname
            Case "15G"
                System.Threading.Thread.Sleep(40)
                itDriver.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[1]/span/div/button")
                itDriver.ClickByXpath("/html/body/div[2]/div[3]/div/div/div/span[1]/span/button/span")
                System.Threading.Thread.Sleep(100)
                itDriver.PerformsendKeysById("search-form", "15G")
                System.Threading.Thread.Sleep(100)
                itDriver.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-file-income-tax-forms/div/mat-card/div/mat-tab-group/div/mat-tab-body/div/div/div/mat-card/div[2]/div/mat-card/mat-card-content/div/div[2]/span")

            Case "15H"
                System.Threading.Thread.Sleep(40)
                itDriver.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[1]/span/div/button")
                itDriver.ClickByXpath("/html/body/div[2]/div[3]/div/div/div/span[1]/span/button/span")
                System.Threading.Thread.Sleep(100)
                itDriver.PerformsendKeysById("search-form", "15H")
                System.Threading.Thread.Sleep(100)
                itDriver.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-file-income-tax-forms/div/mat-card/div/mat-tab-group/div/mat-tab-body/div/div/div/mat-card/div[3]/div/mat-card/mat-card-content/div")

        End Select
    End Sub
End Class
