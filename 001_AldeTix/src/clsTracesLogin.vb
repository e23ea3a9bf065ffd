' Drives a browser through two tasks: filling the BIN view query for a given form type, year, AIN
' and quarter, and opening a CRM login that returns to a renewal request page. Both use the shared
' strWebbrowser setting and the DriverForAutomation wrapper. The BIN routine waits for the page
' heading before typing, then maps the quarter to month and year dropdowns, and releases the
' driver in every case once navigation has begun.
Imports System.Net.WebRequestMethods
Imports System.Web.UI
Imports SHDocVw

Public Class clsTracesLogin
    ''' <summary>
    ''' Sets the query fields only; the TAN comes from frmAssesseeIndex.txtTAN and everything else
    ''' from the arguments.
    ''' </summary>
    Public Sub ViewBINDetailsByChrome(ByVal strBINFormtype As String, ByVal strfyear As String, ByVal strAIN As String, ByVal strQuarter As String)


        ' In VB an empty string also equals Nothing, so both fall back to Chrome, and the choice
        ' stays in the shared variable for later calls.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If
        ' Created before the Try, so if the constructor throws there is nothing for Finally to
        ' dispose.
        Dim driver1 = New DriverForAutomation(strWebbrowser)
        Try
        driver1.Navigate("https://onlineservices.tin.egov.proteantech.in/TIN/JSP/etbaf/ViewBIN.jsp")

        ' Polls the heading until it reads exactly "BIN View", pumping UI messages with DoEvents
        ' so the form stays responsive while the page loads.
        While (driver1.getInnerTextbyXpath("/html/body/div[1]/div[3]/div[3]/h2") <> "BIN View")
            System.Windows.Forms.Application.DoEvents()
        End While
        System.Threading.Thread.Sleep(500)
        driver1.PerformsendKeysByName("tan", frmAssesseeIndex.txtTAN.Text)
        driver1.PerformsendKeysByName("ain", strAIN)
        driver1.PerformDropdownselectByTextByXPath("//*[@id='containerui']/div[3]/form/table/tbody/tr[2]/td[3]/select", strBINFormtype)
        ' Each quarter maps to a fixed month range; any value other than Q1 to Q4 leaves the month
        ' and year dropdowns untouched.
        Select Case strQuarter
            Case "Q1"
                driver1.PerformDropdownselectByTextByName("fmonth", "April")
                driver1.PerformDropdownselectByTextByName("tmonth", "June")
                driver1.PerformDropdownselectByTextByName("fyear", strfyear)
                driver1.PerformDropdownselectByTextByName("tyear", strfyear)
            Case "Q2"
                driver1.PerformDropdownselectByTextByName("fmonth", "July")
                driver1.PerformDropdownselectByTextByName("tmonth", "September")
                driver1.PerformDropdownselectByTextByName("fyear", strfyear)
                driver1.PerformDropdownselectByTextByName("tyear", strfyear)
            Case "Q3"
                driver1.PerformDropdownselectByTextByName("fmonth", "October")
                driver1.PerformDropdownselectByTextByName("tmonth", "December")
                driver1.PerformDropdownselectByTextByName("fyear", strfyear)
                driver1.PerformDropdownselectByTextByName("tyear", strfyear)
            Case "Q4"
                driver1.PerformDropdownselectByTextByName("fmonth", "January")
                driver1.PerformDropdownselectByTextByName("tmonth", "March")
                ' Q4 months fall in the next calendar year: VB turns "2023" + 1 into 2024, so both
                ' year dropdowns get "2024"; a non-numeric strfyear throws here.
                driver1.PerformDropdownselectByTextByName("fyear", strfyear + 1)
                driver1.PerformDropdownselectByTextByName("tyear", strfyear + 1)
        End Select

        Finally
            ' Runs after normal completion and after any exception once navigation starts, passing
            ' the same browser name that created the driver.
            driver1.DisposeForDriver(strWebbrowser)
        End Try
    End Sub

    Public Sub CRMLogin()
        ' Reads the user's default https handler from the registry; only when it is IE.HTTPS does
        ' the automation driver open the page.
        If GetKeyValue("SOFTWARE\Microsoft\Windows\Shell\Associations\UrlAssociations\https\UserChoice", "ProgId") = "IE.HTTPS" Then


            Dim driver = New DriverForAutomation(strWebbrowser)
            driver.Navigate("https://crm.vendor.example/CRM/Account/Login?username=" & LicenseUserId & "&UserPassword=" & LicensePWD & "&Returnurl=https://products.vendor.example/user/renewalrequest")
            System.Windows.Forms.Application.DoEvents()

        Else
            ' Otherwise the shell opens the URL in the user's default browser.
            System.Diagnostics.Process.Start("https://crm.vendor.example/CRM/Account/Login?username=" & LicenseUserId & "&UserPassword=" & LicensePWD & "&Returnurl=https://products.vendor.example/user/renewalrequest")
        End If
    End Sub

End Class
