' The part of clsITD that 006 takes by link as well: the portal login with the pages it opens
' (its challan 280/281 entry and filed-returns reading) and the challan search dates. The rest of
' the class (challan import into frmImportChallanFromCSI) stands in clsITD.vb, in 001 only.
Imports System.Threading

Partial Public Class clsITD
    ''' <summary>
    ''' Portal authorization token read from the browser once login reaches the dashboard. Each
    ''' login that gets that far overwrites it; a login that stops earlier leaves the previous value
    ''' in place.
    ''' </summary>
    Public ITAToken As String

    ''' <summary>
    ''' Logs in to the income-tax e-filing portal in an automated browser, then opens the page that
    ''' linkname picks. The options are the 15G or 15H form search, the challan 280 or 281 entry,
    ''' the 26QB payment page, or the filed-returns reader. For the challan cases, strDate holds a
    ''' section code and amounts rather than dates, and strFYChallan is the year text. Everything
    ''' runs on the calling thread with sleeps and polling loops, and DoEvents keeps the window
    ''' painting. If the browser closes or its URL goes empty during the two login waits, the sub
    ''' returns at once and skips the dispose and close calls at its end.
    ''' </summary>
    Public Sub loginITD(linkname As String, strLoginPAN As String, strLoginPwd As String, strFYChallan As String, Optional strDate() As String = Nothing)
        ' In VB a string compared with Nothing is equal when it is empty as well as when it is
        ' null, so both cases fall back to Chrome.
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"

        Dim itDriver As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        ' Opens the portal's login page. The fixed sleeps that follow give the single-page app
        ' time to render before its elements are looked up.
        itDriver.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/login")
        Application.DoEvents()
        Thread.Sleep(200)
        ' Waits for the PAN/Aadhaar user-id field, passing a limit of 30 to the driver, before
        ' clicking into it and typing the login PAN.
        itDriver.WaitForElementById("panAdhaarUserId", 30)
        Thread.Sleep(200)
        itDriver.ClickById("panAdhaarUserId")
        itDriver.PerformsendKeysById("panAdhaarUserId", strLoginPAN)
        Thread.Sleep(200)
        ' Two paths to the continue button are clicked in turn. They differ only in where the
        ' login component sits in the page, so one of them matches whichever layout the portal
        ' serves.
        itDriver.ClickByXpath("//*[@id='maincontentid']/app-login/div/app-login-page/div/div[2]/div[1]/div[2]/button")
        itDriver.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-login/div/app-login-page/div/div[2]/div[1]/div[2]/button")
        ' Polls until the URL contains "password", which means the portal has moved to the
        ' password step. Only a closed browser or an empty URL ends this wait otherwise.
        Do
            If itDriver.DriverClose = True Then Exit Sub
            If itDriver.Url() = "" Then Exit Sub
            Application.DoEvents()
        Loop Until itDriver.Url().Contains("password") = True

        ' Ticks the checkbox on the password page before typing. The longer pause after typing
        ' gives the field time to register the value.
        itDriver.ClickByXpath("//*[@id='passwordCheckBox']/div/div")
        Thread.Sleep(500)
        itDriver.PerformsendKeysById("loginPasswordField", strLoginPwd)
        Thread.Sleep(1500)
        ' Submits in two ways, Enter in the password field and then a click on the login button,
        ' so either route moves the page on.
        itDriver.SelectAndSendEnterkey("loginPasswordField")
        Thread.Sleep(500)
        itDriver.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-login/div/app-password-page/div[1]/div[2]/div[1]/div[5]/button")
        Thread.Sleep(500)

        Dim strContent As String
        ' Polls until the URL contains "dashboard", clearing two interstitials on the way. A
        ' notice that a session is already active is answered with the second button of its popup.
        ' An Access Denied page is answered with its link. The body text is read again before the
        ' second check because the first click may have changed the page.
        Do
            If itDriver.DriverClose = True Then Exit Sub
            If itDriver.Url() = "" Then Exit Sub
            strContent = itDriver.GetContent("body").ToString()
            If strContent.Contains("session is currently active") = True Then
                itDriver.ClickByXpath("//*[@id='loginMaxAttemptsPopup']/div/div/div[3]/button[2]")
            Else
                Application.DoEvents()
            End If

            strContent = itDriver.GetContent("body").ToString()
            If strContent.Contains("Access Denied!") = True Then
                itDriver.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-access-denied/div/div/div[2]/div[3]/a")
            End If

        Loop Until itDriver.Url().Contains("dashboard") = True

        ' Taken only after the dashboard has loaded, once login is complete.
        ITAToken = itDriver.GetAuthToken()
        Thread.Sleep(500)
        ' Opens the e-File menu and then the second navbar link; the cases below start from the
        ' dropdown this leaves open.
        itDriver.ClickByXpath("//*[@id='e-File']/span")
        Thread.Sleep(500)
        itDriver.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[2]")
        Thread.Sleep(500)
        ' Link names that match no case, OLTAS among them, only pause briefly before the cleanup
        ' below.
        Select Case linkname
            ' 15G and 15H follow the same steps: they type the form name into the search box and
            ' click a result tile. They differ only in which tile is clicked.
            Case "15G"
                ' The short pause lets the dropdown from the clicks above settle before its
                ' entries are clicked.
                Thread.Sleep(40)
                itDriver.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[1]/span/div/button")
                itDriver.ClickByXpath("/html/body/div[2]/div[3]/div/div/div/span[1]/span/button/span")
                Thread.Sleep(100)
                itDriver.PerformsendKeysById("search-form", "15G")
                Thread.Sleep(100)
                itDriver.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-file-income-tax-forms/div/mat-card/div/mat-tab-group/div/mat-tab-body/div/div/div/mat-card/div[2]/div/mat-card/mat-card-content/div/div[2]/span")


            Case "15H"
                Thread.Sleep(40)
                itDriver.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[1]/span/div/button")
                itDriver.ClickByXpath("/html/body/div[2]/div[3]/div/div/div/span[1]/span/button/span")
                Thread.Sleep(100)
                itDriver.PerformsendKeysById("search-form", "15H")
                Thread.Sleep(100)
                itDriver.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-file-income-tax-forms/div/mat-card/div/mat-tab-group/div/mat-tab-body/div/div/div/mat-card/div[3]/div/mat-card/mat-card-content/div")


            ' Both challan cases pass strDate on as the section-and-amounts array and strFYChallan
            ' as the year. Challan280 and Challan281 each expect their own slot order.
            Case "280"
                Thread.Sleep(40)
                Challan280(itDriver, strDate, strFYChallan)

            Case "281"
                Thread.Sleep(40)
                Challan281(itDriver, strDate, strFYChallan)

            ' Reopens the e-File menu and moves to the e-pay tax dashboard. It takes the first
            ' radio option, whereas the challan cases take the second, and then picks an entry
            ' from a dropdown. Nothing is typed, so the user carries on from that page.
            Case "Form141_26QB"
                Thread.Sleep(500)
                itDriver.ClickByXpath("//*[@id='e-File']/span")
                Thread.Sleep(500)
                itDriver.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[2]")
                Thread.Sleep(500)
                Thread.Sleep(200)
                itDriver.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[2]/span/div[2]/button")
                Thread.Sleep(500)
                itDriver.ClickByXpath("//*[@id='mat-radio-0-input']")
                Thread.Sleep(700)

                itDriver.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[2]/div/div/div[1]/div[2]/button")
                itDriver.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div/div[1]/div[1]/div[1]/div/div[2]/button")
                Thread.Sleep(1000)

                itDriver.ClickByXpath("//*[@id='mat-Select-7']/div/div[2]/div/svg")
                Thread.Sleep(100)
                itDriver.ClickByXpath("//*[@id='mat-option-22']")

            ' Reads filed TDS/TCS returns into the database. After the menu clicks, injected
            ' JavaScript finds the Income Tax Act 1961 forms tab by its visible text, scrolls it
            ' into view and clicks it. The page is then handed to ReturnFileDetails.
            Case "RetFiled"
                Thread.Sleep(500)
                itDriver.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[1]/span/div/button/span")
                Thread.Sleep(400)
                itDriver.ClickByXpath("/html/body/div[2]/div[3]/div/div/div/span[2]/span/button")
                Thread.Sleep(500)

                ' Click "Forms as per Income Tax Act 1961"
                Try
                    itDriver.ExecuteJavaScript("var xpath = ""//*[contains(text(),'Forms as per Income Tax Act 1961')]"";
        var result = document.evaluate(xpath, document, null, XPathResult.FIRST_ORDERED_NODE_TYPE, null);
        var el = result.singleNodeValue;
        if(el){
            el.scrollIntoView(true);
            el.click(); }  ")
                Catch ex As Exception
                    ' A failed click is reported but does not stop the run, because
                    ' ProcessSingleForm clicks the same tab again for each form.
                    MsgBox("ACT 1961 click failed: " & ex.Message)
                End Try
                Thread.Sleep(200)
                ' lnAssesseeNo is the deductor currently selected in the program, not a parameter,
                ' so filed returns are saved against whichever deductor is current.
                ReturnFileDetails(itDriver, lnAssesseeNo) 'Call to Return File Details
                ' Shown once ReturnFileDetails returns, whether or not any form was found and even
                ' if an error was reported inside it.
                ShowMessage("Data load Successfully")

            Case Else
                Thread.Sleep(500)

        End Select

        ' Reached after every case, including a challan wait that gave up early, but not after an
        ' early exit from the login waits above. Only the OLTAS link name also quits the driver.
        itDriver.DisposeForDriver("Chrome")
        itDriver.DriverClose()
        If linkname = "OLTAS" Then itDriver.QuitForDriver()
    End Sub

    ''' <summary>
    ''' Reads the deductor's TDS_ReturnDetails rows once and passes that same table to the search
    ''' for Form 24Q, 26Q, 27Q and 27EQ, in that order. The table is not reloaded between forms.
    ''' Afterwards it refreshes frmTDSReturnFileDetails, clicks back to the dashboard and closes the
    ''' driver. An exception skips the remaining forms and is shown in a message box, so it never
    ''' reaches loginITD.
    ''' </summary>
    Private Sub ReturnFileDetails(driverRet As DriverForAutomation, intRetAssesseeNo As Long)
        Try
            Dim strSQL As String
            strSQL = "Select * From TDS_ReturnDetails Where AssesseeNo = " & intRetAssesseeNo
            Dim dtRetDetails As DataTable = Connect.GetTable(strSQL)

            'Form 24Q
            ProcessSingleForm(driverRet, "Form 24Q", "24Q", intRetAssesseeNo, dtRetDetails)

            'Form 26Q
            ProcessSingleForm(driverRet, "Form 26Q", "26Q", intRetAssesseeNo, dtRetDetails)

            'Form 27Q
            ProcessSingleForm(driverRet, "Form 27Q", "27Q", intRetAssesseeNo, dtRetDetails)

            'Form 27Eq
            ProcessSingleForm(driverRet, "Form 27EQ", "27EQ", intRetAssesseeNo, dtRetDetails)

            ' Refreshes the grid after all four forms so it shows what the save steps wrote.
            frmTDSReturnFileDetails.LoadReturnDetails()

            driverRet.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[1]/span[2]")
            driverRet.DriverClose()

        Catch ex As Exception
            MsgBox("ReturnFileDetails Error : " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Searches the filed-forms list for one form and saves what the portal shows. Each call begins
    ''' by reopening the e-File menu and the filed-forms tab. When the portal reports no match, the
    ''' sub returns straight away and skips the clicks back to the dashboard at its end; the next
    ''' call's menu clicks start from wherever that left the browser.
    ''' </summary>
    Private Sub ProcessSingleForm(driverRet As DriverForAutomation, searchText As String, formKey As String, intRetAssesseeNo As Long, dtRetDetails As DataTable)
        Thread.Sleep(300)
        driverRet.ClickByXpath("//*[@id='e-File']/span")

        driverRet.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[2]")
        Thread.Sleep(500)

        driverRet.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[1]/span/div/button")
        Thread.Sleep(600)

        driverRet.ClickByXpath("/html/body/div[2]/div[3]/div/div/div/span[2]/span/button")
        Thread.Sleep(300)

        ' Found by its visible text rather than a fixed path; it is the same tab that the
        ' JavaScript click in loginITD targets.
        driverRet.ClickByXpath("//span[contains(text(),'Forms as per Income Tax Act 1961')]")
        Thread.Sleep(200)

        driverRet.ClickByXpath("//input[contains(@placeholder,'Search')]")
        Thread.Sleep(200)

        ' Ctrl+A followed by Delete empties the search box, so the previous form's name is not
        ' left in front of the new search text.
        driverRet.PerformsendKeysById("searchFiledForm", OpenQA.Selenium.Keys.Control & "a")
        Thread.Sleep(100)
        driverRet.PerformsendKeysById("searchFiledForm", OpenQA.Selenium.Keys.Delete)
        Thread.Sleep(300)
        driverRet.PerformsendKeysById("searchFiledForm", searchText)
        ' Enter runs the search, and the pause lets the results render before IsNoMatchFound reads
        ' the page.
        driverRet.EnterKeyFire("searchFiledForm")
        Thread.Sleep(500)

        If IsNoMatchFound(driverRet) Then
            Exit Sub
        End If

        ' Opens the list behind View All. Its URL is expected to contain viewFiledForms, which is
        ' checked before reading.
        driverRet.ClickByXpath("//span[contains(text(),'View All')]")
        Thread.Sleep(600)

        ' Works the paginator's page-size list and ends on its fourth entry. The dashboard text
        ' read below is taken from the page as it then stands.
        driverRet.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-view-filed-forms/app-filed-form-ass-year-det/div[1]/div[7]/mat-paginator/div/div/div[1]/mat-form-field/div[1]/div/div[2]/div")
        Thread.Sleep(100)
        driverRet.ClickByXpath("/html/body/div[2]/div[2]/div/div")
        Thread.Sleep(800)
        driverRet.ClickByXpath("//*[@id='mat-select-value-4']")
        Thread.Sleep(100)
        driverRet.ClickByXpath("//*[@id='mat-Option-11']")
        driverRet.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[4]")
        Thread.Sleep(100)

        ' Scrolls to the top before reading, since the clicks above may have left the page
        ' scrolled.
        driverRet.PerformScript("document.body.scrollTop = 0; document.documentElement.scrollTop = 0;")
        Thread.Sleep(100)

        ' Reads only when the filed-forms view actually opened; otherwise nothing is saved for
        ' this form. An empty read is skipped as well.
        If driverRet.Url().Contains("viewFiledForms") = True Then
            Dim strRetReturnData As String = driverRet.GetArrayByxPath("//*[@id='maincontentid']/app-dashboard")
            If strRetReturnData <> "" Then CallSaveData(strRetReturnData, intRetAssesseeNo, dtRetDetails)
        End If

        ' Goes back to the dashboard so the next form's search starts from there.
        driverRet.ClickByXpath("//*[@id='Dashboard']/span")
        driverRet.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[1]/span[2]")
        Thread.Sleep(800)

    End Sub

    ''' <summary>
    ''' Reads the body text up to ten times, 200 ms apart, until it is non-empty, then looks for "No
    ''' match found" in any letter case. If the body stays empty through all ten reads, about two
    ''' seconds, the result is False and the caller goes on as if results were shown.
    ''' </summary>
    Private Function IsNoMatchFound(driverRet As DriverForAutomation) As Boolean
        Dim strRetText As String = ""
        Dim retries As Integer = 0
        Do
            strRetText = driverRet.GetArrayByxPath("//body")
            Thread.Sleep(200)
            retries += 1
        Loop While strRetText = "" And retries < 10
        If strRetText.ToUpper().Contains("NO MATCH FOUND") Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Polls the table rows up to twenty times, 300 ms apart (about six seconds), and returns an
    ''' empty string if none appear. Otherwise it splits the text at line breaks and keeps the rows
    ''' that contain formKey in any case. With formKey 24Q, a row for Form 24Q is kept and one for
    ''' Form 26Q is dropped. The kept rows are joined with CR/LF and the result is trimmed.
    ''' </summary>
    Private Function WaitAndGetTableRows(driverRet As DriverForAutomation, formKey As String) As String
        Dim strRetRows As String = ""
        Dim retries As Integer = 0
        Do
            strRetRows = driverRet.GetArrayByxPath("//table//tbody//tr")
            Thread.Sleep(300)
            retries += 1
        Loop While strRetRows = "" And retries < 20

        If strRetRows = "" Then Return ""

        Dim strFiltered As String = ""
        Dim arrRows As String() = strRetRows.Split(ControlChars.CrLf)
        For Each row As String In arrRows
            If row.ToUpper().Contains(formKey.ToUpper()) Then
                strFiltered &= row & vbCrLf
            End If
        Next
        Return strFiltered.Trim()
    End Function

    ''' <summary>
    ''' Picks one populate routine by the first form name found in the text, checked in the order
    ''' 24Q, 26Q, 27Q, 27EQ; text that names none of them is not saved. "Form 27EQ" does not contain
    ''' "Form 27Q", so a 27EQ page reaches its own branch unless an earlier name also appears in it.
    ''' </summary>
    Private Sub CallSaveData(strFormDtls As String, lnAssesseeRet As Long, dtRetDetails As DataTable)
        Dim objRet As New clsReturnFile
        If strFormDtls.Contains("Form 24Q") Then
            objRet.PopulateReturnFileDtls_24Q(strFormDtls, lnAssesseeRet, dtRetDetails)

        ElseIf strFormDtls.Contains("Form 26Q") Then
            objRet.PopulateReturnFileDtls_26Q(strFormDtls, lnAssesseeRet, dtRetDetails)

        ElseIf strFormDtls.Contains("Form 27Q") Then
            objRet.PopulateReturnFileDtls_27Q(strFormDtls, lnAssesseeRet, dtRetDetails)

        ElseIf strFormDtls.Contains("Form 27EQ") Then
            objRet.PopulateReturnFileDtls_27EQ(strFormDtls, lnAssesseeRet, dtRetDetails)
        End If

    End Sub
    ''' <summary>
    ''' Fills the portal's challan 281 entry. From the e-pay tax dashboard it takes the second radio
    ''' option, a tile, the year, an option from a second dropdown and the nature of payment. It
    ''' then clicks the section radio for strSec(0), proceeds, and types the amounts on the tax
    ''' breakup page. strSec needs at least seven entries. Slots 1 to 6 go to tax, surcharge, cess,
    ''' interest, others and penalty, so others and penalty sit the other way round from Challan280.
    ''' </summary>
    Private Sub Challan281(driverChallan As DriverForAutomation, strSec() As String, strAYChallan As String)
        ' strSec()
        '0- Section Code  
        '1- Tax 
        '2 - Surcharge
        '3 - Cess 
        '4 - Interest
        '5  -Others
        '6 - Penalty

        Thread.Sleep(200)

        ' Clicks an entry in the dropdown left open by loginITD. Challan280 starts from the same
        ' path and the same second radio option.
        driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[2]/span/div[2]/button")
        Thread.Sleep(500)
        driverChallan.ClickByXpath("//*[@id='mat-radio-1-input']") ''''''''''''' For TCS
        Thread.Sleep(700)

        ' The same button is clicked under two layouts, div[4] and div[3], so whichever one the
        ' portal currently serves moves the page on.
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[1]/div/div[2]/button")
        Thread.Sleep(1000)
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[1]/div/div[2]/button")

        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-tiles/div/div[2]/div/div[2]/form/mat-form-field/div/div[1]/div[3]/mat-select")
        Thread.Sleep(700)
        ' GetAYIndex turns the year text into the option's position, which is used directly as an
        ' XPath index counting from 1.
        driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[" & GetAYIndex(strAYChallan).ToString() & "]")

        Thread.Sleep(800)
        'Enter Assessee Code
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-tiles/div/div[4]/div[1]/div/div[2]/button")

        ''''''''''''''' For TCS '''''''''''''''''''''''

        Thread.Sleep(500)
        ' Opens a dropdown on the payment page and takes its fourth option.
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[4]/div/div[1]/div/div[2]/mat-form-field/div/div[1]/div[3]/mat-select/div")
        driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[4]/span")

        Thread.Sleep(200)

        ' The nature of payment from frmChallan281 is sent to two element paths within the same
        ' form field.
        driverChallan.PerformsendKeysByName("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[1]/div[2]/div[1]/span[1]/mat-form-field/div/div[1]/div[3]/input", frmChallan281.cboNatureOfPayment.Text)
        Thread.Sleep(200)

        driverChallan.PerformsendKeysByName("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[1]/div[2]/div[1]/span[1]/mat-form-field/div/div[1]/div[2]", frmChallan281.cboNatureOfPayment.Text)
        Thread.Sleep(200)
        Thread.Sleep(100)

        ' Each section code maps to one radio button by its position in the portal's list. The
        ' positions do not follow code order (94J is 22, 94K is 46, 4IC is 21), so each case has
        ' to be edited on its own when the list changes. A code with no case clicks no radio, and
        ' the flow still goes on to the proceed button.
        Select Case strSec(0)
            ''''''''''''''' For TCS '''''''''''''''''''''''
            Case "92A"
                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[1]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)

            Case "92B"
                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[2]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "193"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[3]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "194"
                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[4]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94A"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[5]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94B"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[6]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "4BB"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[7]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "4DA"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[8]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "4LA"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[9]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "4LB"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[10]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "4LC"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[11]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "4LD"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[12]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94C"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[13]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94D"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[14]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94E"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[15]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "4EE"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[16]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94F"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[17]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94G"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[18]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94H"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[19]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94I"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[20]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94J"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[22]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94K"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[46]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94N"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[26]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94O"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[27]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94P"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[50]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94Q"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[51]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94R"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[56]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "94S"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[57]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "195"
                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[28]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)

            ''''''''''''''' For TCS '''''''''''''''''''''''
            Case "96A"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[29]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "96B"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[47]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "96C"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[48]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "96D"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[49]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)

            '''''''''''''''''' For Salary ''''''''''''''''''
            Case "6CA"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[30]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CB"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[31]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CC"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[32]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)

            Case "6CD"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[33]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CE"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[34]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CF"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[35]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CG"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[36]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CH"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[37]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CI"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[38]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CJ"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[39]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CK"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[40]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CL"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[42]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CM"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[43]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CN"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[44]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CO"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[45]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CP"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[53]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CQ"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[54]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "6CR"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[55]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "LBB"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[24]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "LBC"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[25]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "4BA"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[23]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)
            Case "4IC"

                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/form/div[2]/div/div/div[2]/div/fieldset/mat-radio-group/div[21]/div/div/div[1]/div[1]/mat-radio-button")
                Thread.Sleep(500)


        End Select

        ' Proceeds to the breakup page, and the loop below waits for that exact URL. An early exit
        ' from the loop returns only from this sub, so loginITD still runs its cleanup.
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-tds-payable-by-taxpayer/div/div/div/div[3]/div/div[1]/div[2]/button")
        Thread.Sleep(500)

        Do
            If driverChallan.DriverClose = True Then Exit Sub
            If driverChallan.Url() = "" Then Exit Sub
            Application.DoEvents()
        Loop Until driverChallan.Url() = "https://eportal.incometax.gov.in/iec/foservices/#/dashboard/e-pay-tax/add-tax-breakup-details"

        If driverChallan.Url() = "https://eportal.incometax.gov.in/iec/foservices/#/dashboard/e-pay-tax/add-tax-breakup-details" Then

            ' Each amount is typed exactly as the caller passed it. The pauses give the portal's
            ' form time to accept each field before the next.
            driverChallan.PerformsendKeysById("basicTax", strSec(1))

            Thread.Sleep(500)

            driverChallan.PerformsendKeysById("surcharge", strSec(2))
            Thread.Sleep(500)

            driverChallan.PerformsendKeysById("cess", strSec(3))
            Thread.Sleep(500)

            driverChallan.PerformsendKeysById("interest", strSec(4))
            Thread.Sleep(500)

            driverChallan.PerformsendKeysById("others", strSec(5))
            Thread.Sleep(500)


            ' Slot 6 is the penalty here, whereas Challan280 types slot 6 into others.
            driverChallan.PerformsendKeysById("penalty", strSec(6))


        End If

    End Sub
    ''' <summary>
    ''' Fills the challan 280 entry along the same route as Challan281 but through a different tile.
    ''' It takes the year from frmChallan280.cboAY rather than from strAYChallan, and picks the
    ''' payment type from a dropdown instead of a radio list. Slots 1 to 6 are tax, surcharge, cess,
    ''' interest, penalty and others. No proceed button is clicked here, so the wait below ends only
    ''' when the browser reaches the breakup page or is closed.
    ''' </summary>
    Private Sub Challan280(driverChallan As DriverForAutomation, strSec() As String, strAYChallan As String)

        '''''''''' Not for Staff '''''''''''''
        ' strSec()
        '0- Section Code  = 100
        '1- Tax 
        '2 - Surcharge
        '3 - Cess 
        '4 - Interest
        '5 - Penalty
        '6 - Others

        Thread.Sleep(200)
        driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[2]/span/div[2]/button")
        Thread.Sleep(500)
        driverChallan.ClickByXpath("//*[@id='mat-radio-1-input']")
        Thread.Sleep(700)

        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[1]/div/div[2]/button")
        Thread.Sleep(1000)

        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-tiles/div/div[3]/div[1]/div/div[2]/button")
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-add-tax-applicable-details/div/div/div/div[3]/form/div[1]/div/div[1]/mat-form-field/div/div[1]/div[3]/mat-select")
        Thread.Sleep(500)
        driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[" & GetAYIndex(frmChallan280.cboAY.Text).ToString() & "]")
        Thread.Sleep(500)
        ''''''''''''''' For Sec Code '''''''''''''''''''''''
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-add-tax-applicable-details/div/div/div/div[3]/form/div[1]/div/div[2]/mat-form-field/div/div[1]/div[3]/mat-select/div")
        Thread.Sleep(100)
        '''''''''''''''' For Non-Staff '''''''''''''''''''''''''''''''''''
        Select Case strSec(0)
            ' Codes 100 and 300 both pick the first option, 500 the second, and 107, 108, 110 and
            ' 111 the next four in order. Any other code leaves the dropdown unchosen.
            Case "100"
                driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[1]/span")
                Thread.Sleep(500)
            Case "300"
                driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[1]/span")
                Thread.Sleep(500)

            Case "500"
                driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[2]/span")
                Thread.Sleep(500)

            Case "107"
                driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[3]/span")
                Thread.Sleep(500)

            Case "108"
                driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[4]/span")
                Thread.Sleep(500)

            Case "110"
                driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[5]/span")
                Thread.Sleep(500)
            Case "111"
                driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[6]/span")
                Thread.Sleep(500)
        End Select

        ' Same wait as in Challan281; an exit here returns to loginITD, which still disposes the
        ' driver.
        Do
            If driverChallan.DriverClose = True Then Exit Sub
            If driverChallan.Url() = "" Then Exit Sub
            Application.DoEvents()
        Loop Until driverChallan.Url() = "https://eportal.incometax.gov.in/iec/foservices/#/dashboard/e-pay-tax/add-tax-breakup-details"

        If driverChallan.Url() = "https://eportal.incometax.gov.in/iec/foservices/#/dashboard/e-pay-tax/add-tax-breakup-details" Then

            driverChallan.PerformsendKeysById("basicTax", strSec(1))

            Thread.Sleep(500)

            driverChallan.PerformsendKeysById("surcharge", strSec(2))
            Thread.Sleep(500)

            driverChallan.PerformsendKeysById("cess", strSec(3))
            Thread.Sleep(500)

            driverChallan.PerformsendKeysById("interest", strSec(4))
            Thread.Sleep(500)

            ' Slot 5 is the penalty here, whereas Challan281 types slot 5 into others.
            driverChallan.PerformsendKeysById("penalty", strSec(5))
            Thread.Sleep(500)

            driverChallan.PerformsendKeysById("others", strSec(6))

        End If

    End Sub

    ''' <summary>
    ''' Returns {from, to} as dd/MM/yyyy strings for a challan search window. From is the earlier
    ''' of one year before today and the oldest valid challan date (one year before to when no
    ''' challan is dated). If the latest valid challan date is after today, to is that date;
    ''' otherwise to is today.
    ''' </summary>
    Public Function GetDateFromChallan(ByRef sprchallan As FarPoint.Win.Spread.SheetView, retType As String, strFYChallan As String, Optional FormType As String = "") As String()

        ' This start value never reaches the result: the first valid challan date replaces it, and
        ' with no dates the return line uses a year before the to date instead. CDate still runs,
        ' though, so the first four characters of strFYChallan must form a year or the call
        ' throws.
        Dim dteFromDate As Date = CDate("01/04/" & Left(strFYChallan, 4))
        Dim dteToDate As Date = Date.Today()
        Dim dtChallan As Date
        ' Starts at 1 and counts each valid challan date, so it stays 1 exactly when no row held a
        ' date.
        Dim intDtctr As Short = 1
        Dim intCtr As Integer

        ' Corporate form types keep the challan date in column 14 and, for revised returns, also
        ' need column 2 filled. Every other type uses column 13 and column 0.
        Select Case FormType
            Case "NonSalCorp", "NonSalCorpTCS", "NonSalCorpNonRes", "SalCorp"
                For intCtr = 0 To sprchallan.NonEmptyRowCount - 1
                    If retType = "Revised" Then
                        If sprchallan.Cells(intCtr, 2).Text <> "" Then
                            ' IsDate and CDate read the grid text under the current culture, so
                            ' how day-first text is understood depends on the system's date
                            ' settings.
                            If IsDate(sprchallan.Cells(intCtr, 14).Text) Then
                                dtChallan = CDate(sprchallan.Cells(intCtr, 14).Text)
                                ' On the first valid date, the window opens one year back from
                                ' today. Worked through: with challans 3 and 15 months old and one
                                ' dated 2 months ahead, from ends 15 months back and to ends 2
                                ' months ahead. With only a 3-month-old challan, from stays a year
                                ' back and to stays today.
                                If intDtctr = 1 Then dteFromDate = dteToDate.AddYears(-1)
                                If dtChallan > dteToDate Then dteToDate = dtChallan
                                If dteFromDate > dtChallan Then dteFromDate = dtChallan
                                intDtctr += 1
                            End If
                        End If
                    Else
                        If IsDate(sprchallan.Cells(intCtr, 14).Text) Then
                            dtChallan = CDate(sprchallan.Cells(intCtr, 14).Text)
                            If intDtctr = 1 Then dteFromDate = dteToDate.AddYears(-1)
                            If dtChallan > dteToDate Then dteToDate = dtChallan
                            If dteFromDate > dtChallan Then dteFromDate = dtChallan
                            intDtctr += 1
                        End If
                    End If

                Next
            Case Else
                For intCtr = 0 To sprchallan.NonEmptyRowCount - 1
                    If retType = "Revised" Then
                        If sprchallan.Cells(intCtr, 0).Text <> "" Then
                            If IsDate(sprchallan.Cells(intCtr, 13).Text) Then
                                dtChallan = CDate(sprchallan.Cells(intCtr, 13).Text)
                                If intDtctr = 1 Then dteFromDate = dteToDate.AddYears(-1)
                                If dtChallan > dteToDate Then dteToDate = dtChallan
                                If dteFromDate > dtChallan Then dteFromDate = dtChallan
                                intDtctr += 1
                            End If
                        End If
                    Else
                        If IsDate(sprchallan.Cells(intCtr, 13).Text) Then
                            dtChallan = CDate(sprchallan.Cells(intCtr, 13).Text)
                            If intDtctr = 1 Then dteFromDate = dteToDate.AddYears(-1)
                            If dtChallan > dteToDate Then dteToDate = dtChallan
                            If dteFromDate > dtChallan Then dteFromDate = dtChallan
                            intDtctr += 1
                        End If
                    End If
                Next

        End Select

        ' With no dates, from is a year before today. An unquoted "/" in a .NET custom format
        ' stands for the current culture's date separator, so this text carries that separator
        ' rather than always a slash, unlike the quoted '/' used when parsing TVTo.
        Dim strFromDate As String = If(intDtctr = 1, dteToDate.AddYears(-1), dteFromDate).ToString("dd/MM/yyyy")
        Dim strToDate As String = dteToDate.ToString("dd/MM/yyyy")
        Return New String() {strFromDate, strToDate}

    End Function

End Class
