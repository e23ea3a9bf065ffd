' Automates the tax portal's e-Pay Tax dashboard through a DriverForAutomation browser session to
' collect challan records and write them into the sprChallan_Sheet1 grid of
' frmImportChallanFromCSI. LoadChallanDataIntoDataTable and DownloadChallanFile move through the
' menus with fixed sleeps and page through the challan table until the Next button is disabled or
' absent. The first then fills the grid from the table cells, and the second passes the collected
' text to ReadOLTASChalln. GetBSRCode, GetTenderDate and GetSerialNumber split a 21-digit CIN at
' fixed positions, while DownloadChallanFileNew calls the CSI download API directly with an auth
' cookie. The methods that fill the grid share one column layout: 1 tender date, 2 BSR code, 3
' serial number, 4 date, 5 payment type, 6 head code and 7 amount.
Imports System.Data.OleDb
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading
Imports CISPLLicense
Imports OpenQA.Selenium
Imports RestSharp
Imports System.Text.RegularExpressions


Partial Public Class clsITD
    ''' <summary>
    ''' Moves from the e-File menu to the payment dashboard, reads every page of the challan table
    ''' into a six-column DataTable, then copies it into the grid and reports the row count. The
    ''' clicks run in a fixed order with sleeps between them because each click opens a menu,
    ''' overlay or tab that the next XPath expects to be rendered already.
    ''' </summary>
    Public Sub LoadChallanDataIntoDataTable(driverChallan As DriverForAutomation, strFDate As String, strTDate As String, Optional linkname As String = "")
        ' Scrolls to the top so the navbar menu items clicked next are in view.
        driverChallan.PerformScript("document.body.scrollTop = 0; document.documentElement.scrollTop = 0;")
        Thread.Sleep(400)
        driverChallan.ClickByXpath("//*[@id='e-File']/span[2]")
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[2]/span[2]")
        Thread.Sleep(200)
        driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[2]/span/div[2]/button")
        Thread.Sleep(500)
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[2]/span")
        Thread.Sleep(500)
        driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[2]/span/div[2]/button")


        Thread.Sleep(100)
        ' Opens the third tab of the dashboard's tab group; the table XPaths that follow all point
        ' into mat-tab-body[3].
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/mat-tab-header/div/div/div/div[3]/span[2]/span")

        Thread.Sleep(100)
        ''''''''''''''''''' All records loaded for the Challans
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/div/mat-tab-body[3]/div/div[2]/app-generic-table/div/div/div/div[1]/div/div[1]")
        Thread.Sleep(1000)
        driverChallan.ClickByXpath("//*[@id='mat-Option-27']")
        Thread.Sleep(500)
        driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[6]/span")
        Thread.Sleep(500)
        ' Tries to set the page size to 100 rows so that fewer pages need to be read. If any of
        ' these elements is missing, the exception is swallowed and the current page size stays.
        Try
            driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/div/mat-tab-body[3]/div/div[2]/app-generic-table/div/div/div/div[1]/div/div[2]/mat-form-field/div[1]/div/div[2]/mat-select/div")
            driverChallan.ClickByXpath("//div[contains(@class,'mat-select-trigger')]")
            Thread.Sleep(1000)
            driverChallan.ClickByXpath("//mat-option//span[normalize-space(text())='100']")
            Thread.Sleep(1000)
        Catch ex As Exception
            Exit Try
        End Try


        ' Every column holds untyped trimmed cell text, in the order of the first six non-blank
        ' cells of each grid row.
        Dim dtChallan As New DataTable()
        dtChallan.Columns.Add("CIN")
        dtChallan.Columns.Add("BankRefNo")
        dtChallan.Columns.Add("AssessmentYear")
        dtChallan.Columns.Add("TypeOfPayment")
        dtChallan.Columns.Add("Amount")
        dtChallan.Columns.Add("PaymentDateTime")

        Dim pageNo As Integer = 1
        ' Reads one table page per pass; the loop ends only when the Next button is found
        ' disabled.
        Do
            Thread.Sleep(1500)
            Dim rowsXpath As String = "//*[@id='mat-tab-content-0-2']/div/div[2]/app-generic-table/div/ag-grid-angular/div[3]/div[1]//div[contains(@class,'ag-row')]"
            Dim rows As IReadOnlyCollection(Of OpenQA.Selenium.IWebElement) = driverChallan.FindElementsByXpath(rowsXpath)
            For Each row In rows
                Try
                    Dim cells = row.FindElements(By.XPath(".//div[contains(@class,'ag-cell')]"))
                    ' Blank cells are dropped, so the six values are taken by position among the
                    ' cells that have text.
                    Dim dataCells As List(Of OpenQA.Selenium.IWebElement) = cells.Where(Function(c) Not String.IsNullOrWhiteSpace(c.Text)).ToList()
                    If dataCells.Count >= 6 Or dataCells.Count <= 5 Then
                        Dim newRow As DataRow = dtChallan.NewRow()
                        ' A row with fewer than six non-blank cells throws when indexed, and the
                        ' Catch skips it before any row is added, so no partial rows reach the
                        ' table.
                        newRow("CIN") = dataCells(0).Text.Trim()
                        newRow("BankRefNo") = dataCells(1).Text.Trim()
                        newRow("AssessmentYear") = dataCells(2).Text.Trim()
                        newRow("TypeOfPayment") = dataCells(3).Text.Trim()
                        newRow("Amount") = dataCells(4).Text.Trim()
                        newRow("PaymentDateTime") = dataCells(5).Text.Trim()
                        dtChallan.Rows.Add(newRow)
                    End If
                Catch ex As Exception
                    Continue For
                End Try
            Next

            Dim nextBtnXpath As String = "//*[@id='mat-tab-content-0-2']/div/div[2]/app-generic-table/div/div/div/div[2]/div/div[4]/button"
            ' The button counts as disabled if any of three signals holds: a non-empty disabled
            ' attribute, Selenium reporting it as not enabled, or the Material disabled class. Any
            ' one of them ends the paging.
            Dim nextBtn As OpenQA.Selenium.IWebElement = driverChallan.GetElementByXpath(nextBtnXpath)
            ' Disabled state detection for Angular Material buttons
            Dim isDisabled As Boolean = False
            ' Check HTML disabled attribute
            Dim disabledAttr As String = nextBtn.GetAttribute("disabled")
            If Not String.IsNullOrEmpty(disabledAttr) Then
                isDisabled = True
            End If
            ' Check if button is enabled via Selenium WebDriver API
            If Not nextBtn.Enabled Then
                isDisabled = True
            End If
            ' Check Angular Material disabled class
            Dim btnClass As String = nextBtn.GetAttribute("class")
            If btnClass IsNot Nothing AndAlso btnClass.Contains("mat-mdc-button-disabled") Then
                isDisabled = True
            End If

            If isDisabled Then
                Exit Do
            Else
                System.Threading.Thread.Sleep(500)
                nextBtn.Click()
                pageNo += 1
                Thread.Sleep(1500)
            End If

        Loop

        ' Bind the parsed data to the spread sheet for preview
        ' Amount = 7
        frmImportChallanFromCSI.sprChallan_Sheet1.DataSource = dtChallan
        Dim i As Integer = 0

        frmImportChallanFromCSI.sprChallan_Sheet1.RowCount = 0
        ' The sheet gets eight columns and as many rows as there are challans, and each cell is
        ' then written by index.
        frmImportChallanFromCSI.sprChallan_Sheet1.ColumnCount = 8
        If dtChallan.Rows.Count > 0 Then
            frmImportChallanFromCSI.sprChallan_Sheet1.RowCount = dtChallan.Rows.Count
            For i = 0 To dtChallan.Rows.Count - 1
                ' The lookup uses "CIn". DataTable falls back to a case-insensitive column match
                ' when there is no exact one, so this reads the CIN column.
                Dim cinValue As String = dtChallan.Rows(i)("CIn").ToString().Trim()

                ' Only a CIN of exactly 21 digits is split by position, which also keeps the
                ' Substring calls in the helpers in range. Any other value, such as an empty cell,
                ' goes whole into the serial column, and the date and BSR columns are left blank.
                If Regex.IsMatch(cinValue, "^\d{21}$") Then
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(i, 1).Text = GetTenderDate(cinValue)
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(i, 2).Text = GetBSRCode(cinValue)
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(i, 3).Text = GetSerialNumber(cinValue)
                Else
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(i, 1).Text = ""
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(i, 2).Text = ""
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(i, 3).Text = cinValue

                End If
                ' Columns 4, 5 and 7 get the payment date-time, payment type and amount. Column 6
                ' is not written here, and neither the assessment year nor the bank reference
                ' number is shown in the grid.
                frmImportChallanFromCSI.sprChallan_Sheet1.Cells(i, 4).Text = dtChallan.Rows(i)("PaymentDateTime").ToString()

                frmImportChallanFromCSI.sprChallan_Sheet1.Cells(i, 5).Text = dtChallan.Rows(i)("TypeOfPayment").ToString()
                frmImportChallanFromCSI.sprChallan_Sheet1.Cells(i, 7).Text = dtChallan.Rows(i)("Amount").ToString()

            Next
        End If

        MsgBox("Challan Data loaded into DataTable. Total rows: " & dtChallan.Rows.Count)

    End Sub

    ''' <summary>
    ''' Returns the first seven characters of the CIN. It throws if the string is shorter than seven
    ''' characters.
    ''' </summary>
    Public Function GetBSRCode(cin As String) As String
        Dim bsrCode As String = cin.Substring(0, 7)
        Return bsrCode
    End Function

    ''' <summary>
    ''' Takes the eight characters at indices 7 to 14, parses them as ddMMyyyy using the current
    ''' culture and returns them as dd-MMM-yyyy. If they are not a valid date, it returns the raw
    ''' eight characters instead of throwing.
    ''' </summary>
    Public Function GetTenderDate(cin As String) As String
        Dim dateStr As String = cin.Substring(7, 8)

        Try
            Dim parsedDate As Date = Date.ParseExact(dateStr, "ddMMyyyy", Nothing)
            Dim result As String = parsedDate.ToString("dd-MMM-yyyy")

            Return result
        Catch ex As Exception
            Return dateStr
        End Try
    End Function

    ''' <summary>
    ''' Returns the five characters at indices 15 to 19. Together with the 7-character BSR code and
    ''' the 8-character date, this covers the first 20 characters of a 21-digit CIN, so index 20
    ''' belongs to no field returned by these helpers.
    ''' </summary>
    Public Function GetSerialNumber(cin As String) As String
        Dim serialNo As String = cin.Substring(15, 5)
        Return serialNo
    End Function
    ''' <summary>
    ''' Follows the same navigation as LoadChallanDataIntoDataTable, then collects the visible text
    ''' of the dashboard table region for every page into one StringBuilder. Any error is shown in a
    ''' message box, and the Finally block closes the browser in every case, so the driver cannot be
    ''' used after this call.
    ''' </summary>
    Public Sub DownloadParseAndFillChallans(driverChallan As DriverForAutomation, strFDate As String, strTDate As String, Optional linkname As String = "")
        ' Reads all the challans first so that they can be imported

        Try

            driverChallan.PerformScript("document.body.scrollTop = 0; document.documentElement.scrollTop = 0;")
            Thread.Sleep(400)
            driverChallan.ClickByXpath("//*[@id='e-File']/span[2]")
            driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[2]/span[2]")
            Thread.Sleep(200)
            driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[2]/span/div[2]/button")
            Thread.Sleep(500)
            driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[2]/span")
            Thread.Sleep(500)
            driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[2]/span/div[2]/button")

            Thread.Sleep(100)
            driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/mat-tab-header/div/div/div/div[3]/span[2]/span")
            Thread.Sleep(100)
            ''''''''''''''''''' All records loaded for the Challans
            Try
                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/div/mat-tab-body[3]/div/div[2]/app-generic-table/div/div/div/div[1]/div/div[1]")
                Thread.Sleep(500)
                driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/div/mat-tab-body[3]/div/div[2]/app-generic-table/div/div/div/div[1]/div/div[2]/mat-form-field/div[1]/div/div[2]/mat-select/div")
                Thread.Sleep(500)
                driverChallan.ClickByXpath("//*[@id='mat-Option-27']")
                driverChallan.ClickByXpath("//*[@id='mat-Select-value-15']/span/span")
                Thread.Sleep(1500)
            Catch ex As Exception
            End Try
            Dim strChallns As New System.Text.StringBuilder
            Do
                Dim pageContent As String =
              driverChallan.getInnerTextbyXpath("//*[@id='maincontentid']/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div")

                ' Waits until the region's text can be read, or ends early when sessionchecker
                ' returns True. DoEvents keeps the form responsive during the wait, which has no
                ' time limit.
                Do Until pageContent IsNot Nothing OrElse driverChallan.sessionchecker()
                    Application.DoEvents()
                    pageContent = driverChallan.getInnerTextbyXpath("//*[@id='maincontentid']/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div")
                Loop

                ' Each page's text is appended as its own block, so the builder holds the pages in
                ' the order they were visited.
                strChallns.AppendLine(pageContent)

                ' If the Next button has the class "mat-mdc-button-disabled", this is the last page
                Try
                    Dim nextButtonXPath As String =
                  "//*[@id='mat-tab-content-0-2']/div/div[2]/app-generic-table/div/div/div/div[2]/div/div[4]/button"
                    If driverChallan.IsElementExist(nextButtonXPath) = True Then
                        Dim strClass As String =
                        driverChallan.GetAttributeByXpath(nextButtonXPath, "class")
                        ' The check is a substring match on the whole class string, so the button
                        ' counts as disabled only when these classes appear in exactly this order
                        ' and spacing.
                        If strClass.Contains(
                          "buttonPag mdc-icon-button mat-mdc-icon-button mat-unthemed mat-mdc-button-base mat-mdc-button-disabled"
                      ) Then
                            ' → Button is disabled = current page is the last page, exit loop
                            Exit Do
                        Else
                            ' → Button is enabled = more pages exist, click Next
                            driverChallan.ClickByXpath(nextButtonXPath)
                            Thread.Sleep(1000)
                        End If
                    Else
                        ' Next button not in DOM → no pagination → all data fits on one page
                        Exit Do
                    End If
                Catch ex As Exception
                    ' If the check or click fails, treat as last page to avoid an endless loop
                    Exit Do
                End Try
            Loop

            Dim strc As String = strChallns.ToString

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            driverChallan.DriverClose()
        End Try

    End Sub
    ''' <summary>
    ''' Posts JSON to the CSI download endpoint, with the TAN in formData.pan and a date range,
    ''' authenticating with the AuthToken cookie. The end date is always today in yyyy-MM-dd form,
    ''' so strFromDate must use the same format. On HTTP 200 the reply is deserialized as
    ''' CSIFileResp and its csiResponse is returned; for any other status the function returns
    ''' Nothing.
    ''' </summary>
    Public Function DownloadChallanFileNew(AuthToken As String, TAN As String, Optional strFromDate As String = "2026-04-01") As String

        Dim strToDate As String = DateTime.Today.ToString("yyyy-MM-dd")
        Dim client As RestClient = New RestClient("https://eportal.incometax.gov.in/iec/paymentapi/auth/challan/downloadCSI")

        Dim request As RestRequest = New RestRequest(Method.POST)

        request.AddCookie("AuthToken", AuthToken)
        request.AddHeader("Content-Type", "application/json; charset=utf-8")
        request.RequestFormat = DataFormat.Json
        Dim objFile As New CISPLLicense.CSIRequest
        ' The header object is created but none of its fields are set.
        objFile.formData = New CISPLLicense.CSIRequest.FormDataDetail
        objFile.header = New CISPLLicense.CSIRequest.HeaderDetail
        objFile.formData.pan = TAN
        objFile.formData.fromDate = strFromDate
        objFile.formData.toDate = strToDate
        request.AddBody(objFile)

        Dim response As IRestResponse = client.Execute(request)
        Dim strResponseContent As String
        Dim strCSIData As String
        If response.StatusCode = HttpStatusCode.OK Then
            strResponseContent = response.Content.ToString
            Dim objResp As CISPLLicense.CSIFileResp = Newtonsoft.Json.JsonConvert.DeserializeObject(Of CISPLLicense.CSIFileResp)(strResponseContent)
            strCSIData = objResp.csiResponse
        End If

        Return strCSIData
    End Function

    ''' <summary>
    ''' Selects a radio option, opens the dashboard tab and then takes one of two paths. For
    ''' linkname "OLTAS" it reads every page of the challan table as text and parses it with
    ''' ReadOLTASChalln. For any other linkname it fills the from and to date fields and presses the
    ''' two form buttons.
    ''' </summary>
    Private Sub DownloadChallanFile(driverChallan As DriverForAutomation, strFDate As String, strTDate As String, Optional linkname As String = "")
        Thread.Sleep(400)

        Thread.Sleep(200)

        driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[2]/span/div[2]/button")
        Thread.Sleep(500)
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div/div[1]/div/fieldset/mat-radio-group/div[1]/mat-radio-button/div/div/input")
        Thread.Sleep(500)
        driverChallan.ClickByXpath("//*[@id='maincontentid']/app-dashboard/app-e-pay-tax-dashboard/div[2]/div/div/div[1]/div[2]/button")
        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[2]/div/div/div[1]/div[2]/button")
        Thread.Sleep(500)

        driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div/div[1]/div[1]/div[3]/div/mat-tab-group/mat-tab-header/div[2]/div/div/div[3]/span[2]/span")
        Thread.Sleep(100)

        If linkname = "OLTAS" Then

            Thread.Sleep(3000)
            driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/mat-tab-header/div/div/div/div[3]/span[2]/span")
            Thread.Sleep(1000)

            driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/div/mat-tab-body[3]/div/div[2]/app-generic-table/div/div/div/div[1]/div/div[2]/mat-form-field/div[1]/div/div[2]/mat-select/div/div[2]")
            Thread.Sleep(1000)
            driverChallan.ClickByXpath("//*[@id='mat-tab-content-0-2']/div/div[2]/app-generic-table/div/div/div/div[2]/div/div[5]/button/span[3]")
            Thread.Sleep(100)
            driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/div/mat-tab-body[3]/div/div[2]/app-generic-table/div/div/div/div[2]/div/div[5]/button/span[3]")
            Thread.Sleep(1000)
            ' Picks the sixth option and then the first option from the overlay list that the
            ' previous click opened.
            driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[6]/span")
            Thread.Sleep(100)
            driverChallan.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[1]")
            Thread.Sleep(1000)

            Dim strChalln As String = ""

            Do
                Try
                    ' Reads the grid body text of the current page. Empty results are skipped and
                    ' read errors are ignored, so one bad page does not stop the paging.
                    Dim currentPageText As String = driverChallan.GetArrayByxPath("//*[@id='mat-tab-group-0-content-2']/div/div[2]/app-generic-table/div/ag-grid-angular/div[3]/div[1]/div[2]")

                    If Not String.IsNullOrEmpty(currentPageText) Then
                        strChalln &= currentPageText & vbCrLf
                    End If

                Catch ex As Exception
                End Try

                ' Check if next page button is disabled (or missing) before clicking it: then the
                ' page just read was the last one
                If Not driverChallan.IsElementExist("//*[@id='mat-tab-group-0-content-2']/div/div[2]/app-generic-table/div/div/div/div[2]/div/div[4]/button[not(contains(@class,'mat-mdc-button-disabled'))]") Then
                    ' The XPath matches only a Next button without the disabled class, so both a
                    ' disabled button and a missing button end the loop.
                    Exit Do ' This was the last page
                End If

                ' Go to next page
                Dim nextPageClicked As String = Nothing
                Try
                    ' NoSuchElementException is the only exception caught here, so any other
                    ' failure while clicking leaves the method.
                    nextPageClicked = driverChallan.ClickByXpath("//*[@id='mat-tab-group-0-content-2']/div/div[2]/app-generic-table/div/div/div/div[2]/div/div[4]/button/span[3]")
                    Thread.Sleep(300)
                Catch ex As OpenQA.Selenium.NoSuchElementException
                    ' Next button not found
                    Exit Do
                End Try
            Loop

            ' Pages are joined with vbCrLf, which matches the Environment.NewLine split that
            ' ReadOLTASChalln uses on Windows.
            ReadOLTASChalln(strChalln)

        Else
            Thread.Sleep(4000)
            driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/mat-tab-header/div[2]/div/div/div[4]")
            Thread.Sleep(1000)
            ' Both dates are parsed with CDate under the current culture and typed into the fields
            ' as dd-MMM-yyyy.
            driverChallan.PerformXPathSendKey("/html/body/app-root/div[1]/div[3]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/div/mat-tab-body[4]/div/div[1]/form/div[2]/div[1]/div/mat-form-field/div/div[1]/div[3]/input", Format(CDate(strFDate), "dd-MMM-yyyy"))
            Thread.Sleep(300)
            driverChallan.PerformXPathSendKey("/html/body/app-root/div[1]/div[3]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/div/mat-tab-body[4]/div/div[1]/form/div[2]/div[2]/div/mat-form-field/div/div[1]/div[3]/input", Format(CDate(strTDate), "dd-MMM-yyyy"))
            Thread.Sleep(2000)
            driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/div/mat-tab-body[4]/div/div[1]/form/div[2]/div[3]/div/button")
            Thread.Sleep(300)
            driverChallan.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-dashboard/app-e-pay-tax-dashboard/div[1]/div[1]/div[3]/div/mat-tab-group/div/mat-tab-body[4]/div/div[1]/form/div[2]/div[4]/div/button")

        End If

    End Sub

    ''' <summary>
    ''' Parses the OLTAS table text into OTLASChallan records, then writes into the grid, starting
    ''' at row 0, those whose tender date falls in the form's period. A record starts at a line that
    ''' begins with a digit and has at least 10 characters, and a fixed number of value lines follow
    ''' it.
    ''' </summary>
    Public Sub ReadOLTASChalln(strFile As String)

        Dim dtChallan As New List(Of clsModel.OTLASChallan)
        ' Removes the action-icon text so that it does not survive as a line of its own or remain
        ' inside a value line.
        strFile = strFile.Replace("more_vert", "")

        ' Splitting on Environment.NewLine and then trimming removes stray carriage returns. Empty
        ' lines are dropped, so the field offsets below count only non-blank lines.
        Dim lines As String() = strFile.Split({Environment.NewLine}, StringSplitOptions.None)

        ' Trim each line to remove invisible \r issues
        Dim trimmed As IEnumerable(Of String) = lines.Select(Function(l) l.Trim())

        ' Filter out completely empty lines
        Dim contentLines As List(Of String) = trimmed.Where(Function(l) l <> "").ToList()

        Dim linesArray() As String = contentLines.ToArray()

        ' Start looping through the lines
        Dim i As Integer = 0

        Do While i < linesArray.Length
            Dim line As String = linesArray(i).Trim()

            ' Skip boilerplate lines
            If line.StartsWith("Rows per page") Or line.StartsWith("Saved Drafts") Or
               line.StartsWith("Generated Challans") Or line.StartsWith("Payment History") Or line.StartsWith("Challan Status Inquiry") Or line.StartsWith("Filter") Or line = "CIN" Or line = "Actions" Then
                i += 1
                Continue Do
            End If


            ' Detect new challan row (start of a record)
            ' A CIN starts with a numeric BSR code e.g. "0100060"

            If Char.IsDigit(line(0)) AndAlso line.Length >= 10 Then
                ' Start of new OLTAS record
                Dim challan As New clsModel.OTLASChallan()

                ' Check if the line is all digits
                If line.All(Function(c) Char.IsDigit(c)) Then
                    ' For an all-digit CIN, the BSR code is its first seven digits and the serial
                    ' number its last five. A CIN containing other characters leaves both unset at
                    ' this point.
                    challan.BSRCode = line.Substring(0, 7)
                    ' The last 5 char is Serial number
                    challan.ChallanSerialNo = line.Substring(line.Length - 5)

                End If

                ' Validate enough lines remain
                Dim remaining As Integer = linesArray.Length - i

                ' remaining includes the current line, so a value of 6 means the record line plus
                ' five more exist; for example, with i = 10 and 16 lines, remaining is 6 and
                ' indices 11 to 15 can be read. In this layout line i+3 holds the payment type,
                ' i+4 the amount and i+5 the date, and the serial number is replaced by the whole
                ' CIN line.
                If remaining >= 6 AndAlso linesArray(i + 3).Contains("TDS/TCS Payable") Then
                    ' Full row in one line
                    challan.ChallanSerialNo = linesArray(i)
                    ' The head code is "200" when the payment type text contains that substring,
                    ' and empty otherwise.
                    challan.LHeadCode = If(linesArray(i + 3).Contains("200"), "200", "")
                    ' The rupee sign is removed before Val reads the number.
                    challan.ChallanAmt = Val(linesArray(i + 4).Replace("₹", "").Trim())
                    Dim dateStr As String = linesArray(i + 5)
                    ' A date that cannot be parsed leaves ChallanTenderDate empty, which later
                    ' keeps the record out of the grid.
                    If IsDate(dateStr) Then
                        challan.ChallanTenderDate = Format(CDate(dateStr), "dd/MM/yyyy")
                    End If
                    i += 6

                ElseIf remaining >= 5 Then
                    ' Merged row: actions text merged into next line
                    challan.LHeadCode = If(linesArray(i + 2).Contains("200"), "200", "")
                    challan.ChallanAmt = Val(linesArray(i + 3).Replace("₹", "").Trim())
                    Dim dateStr As String = linesArray(i + 4)
                    If IsDate(dateStr) Then
                        challan.ChallanTenderDate = Format(CDate(dateStr), "dd/MM/yyyy")
                    End If
                    i += 5
                Else
                    ' Too few lines remain for a full record, so the candidate line is skipped and
                    ' no record is added.
                    i += 1
                    Continue Do
                End If

                dtChallan.Add(challan)

            Else
                ' Skip lines that don't look like CIN (e.g. trailing text or merged artifacts)
                i += 1
            End If
        Loop

        ' Pass the data to the spreadsheet

        Dim intRow As Integer = 0
        ' Only records whose date lies within mskPeriodFrom to mskPeriodTo are written. Both
        ' bounds are inclusive and parsed with CDate.
        For Each item As clsModel.OTLASChallan In dtChallan

            If Not String.IsNullOrEmpty(item.ChallanTenderDate) Then
                If CDate(item.ChallanTenderDate) >= CDate(frmImportChallanFromCSI.mskPeriodFrom.Text) AndAlso CDate(item.ChallanTenderDate) <= CDate(frmImportChallanFromCSI.mskPeriodTo.Text) Then
                    ' The sheet grows by one row whenever the next write would reach its last row,
                    ' so one spare row stays below the data. For example, with RowCount 1 and
                    ' intRow 0, RowCount becomes 2 before row 0 is written.
                    If intRow >= frmImportChallanFromCSI.sprChallan_Sheet1.RowCount - 1 Then
                        frmImportChallanFromCSI.sprChallan_Sheet1.RowCount += 1
                    End If
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(intRow, 2).Text = item.BSRCode
                    ' The tender date is written to both column 1 and column 4. Rows already in
                    ' the grid are overwritten from row 0 rather than cleared.
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(intRow, 1).Text = item.ChallanTenderDate
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(intRow, 3).Text = item.ChallanSerialNo
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(intRow, 4).Text = item.ChallanTenderDate
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(intRow, 6).Text = item.LHeadCode
                    frmImportChallanFromCSI.sprChallan_Sheet1.Cells(intRow, 7).Text = item.ChallanAmt

                    intRow += 1
                End If
            End If

        Next

    End Sub

 End Class
