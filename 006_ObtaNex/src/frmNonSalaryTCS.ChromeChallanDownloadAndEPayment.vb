' Fills the online tax payment form and downloads the challan file from the tax portal, using this
' form's address fields, the active row of the challan sheet and the TAN and mobile fields on
' frmAssesseeIndex. WebPayment drives the WebBrowser on frmWeb and waits on IsBusy and ReadyState
' with DoEvents after each navigation before it touches the DOM. EpaymentByChrome fills the same
' fields through a DriverForAutomation instance, picking radio buttons by XPath and dropdowns by
' visible text. DownLoadCINFileFromChrome scans every challan row for dates to build a from and to
' range, then submits the TAN and that range. A timer tick runs GenerateZIPFile and discards any
' error.
Imports OpenQA.Selenium
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run in a fixed order: navigate, wait, run the page's sendRequest(281), wait, show
    ''' frmWeb, then write into the form named "tax281". Because of On Error Resume Next, a failing
    ''' step, such as a missing element or a form that has not loaded, is skipped and the remaining
    ''' assignments still run.
    ''' </summary>
    Private Sub WebPayment()
        On Error Resume Next
        Dim strURL As String
        Dim MinorhHead As String


        strURL = "https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp"
        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        frmWeb.WebBrowser1.Navigate(strURL)
        ' The first loop waits until IsBusy clears and the second until ReadyState is Complete.
        ' DoEvents keeps messages pumping so the page can finish loading. Without these loops,
        ' Document would be read before the page exists.
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While (frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
            Application.DoEvents()
        End While


        ' Navigating to a javascript: URL runs sendRequest inside the loaded page. The waits that
        ' follow let the resulting page load before Forms("tax281") is read.
        frmWeb.WebBrowser1.Navigate("javascript:sendRequest(281)")


        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While (frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
            Application.DoEvents()
        End While


        frmWeb.Show()
        frmWeb.BringToFront()

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = frmAssesseeIndex.txtTAN.Text

        MinorhHead = ""
        ' Column 15 of the active row chooses the minor head by prefix. "400..." gives 400, and
        ' anything else, including empty text, falls back to 200. For example, "400 - Regular"
        ' gives 400 and "" gives 200.
        If (sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString().StartsWith("200")) Then
            MinorhHead = "200"
        ElseIf (sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString().StartsWith("400")) Then
            MinorhHead = "400"
        Else
            MinorhHead = "200"
        End If

        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While (frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
            Application.DoEvents()
        End While

        ' Column 18 chooses the MajorHead radio. Only a "020" prefix uses radio 0, with value
        ' "0020". Every other text, including empty, uses radio 1, with value "0021". Both Value
        ' and Checked are written.
        If (sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString().StartsWith("020")) Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(0).Value = "0020"
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(0).Checked = True
        ElseIf (sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString().StartsWith("021")) Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Value = "0021"
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Checked = True
        Else
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Value = "0021"
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Checked = True
        End If

        ' MinorHead radio 0 carries 200 and radio 1 carries 400, matching the choice made from
        ' column 15.
        If MinorhHead = "200" Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(0).Value = MinorhHead
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(0).Checked = True

        Else
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(1).Value = MinorhHead
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(1).Checked = True
        End If

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line1").Value = txtFlatNo.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line2").Value = txtPremise.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line3").Value = txtRoad.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line4").Value = txtArea.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line5").Value = txtCity.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_PIN").Value = txtPIN.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Name").Value = txtDeductorName.Text

        ' The state dropdown index is Val of the encoded state minus one, so a code of "3" selects
        ' index 2. A non-numeric code gives Val 0 and an index of -1.
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_State").SelectedIndex = Val(GalreRen_TDS.EncodeStateForEpayment2(cboState.Text)) - 1
        Dim strWebText As String = frmWeb.WebBrowser1.Document.Body.InnerText
        ' The year text is the last four characters of lblFY, a dash, and that number plus one, so
        ' "...2023" gives "2023-2024". If the page text contains "2018-19", GetAYIndex is used as
        ' is. Otherwise it is reduced by one, except when the year is "2018-2019", in which case
        ' AssessYear is left untouched.
        If InStr(1, strWebText, "2018-19", vbTextCompare) > 0 Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("AssessYear").SelectedIndex = GalreRen_TDS.GetAYIndex(Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1))
        ElseIf Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1) <> "2018-2019" Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("AssessYear").SelectedIndex = GalreRen_TDS.GetAYIndex(Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1)) - 1
        End If

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = frmAssesseeIndex.txtTAN.Text

        ' Nature of payment comes from column 3 of the active row, passed through
        ' EncodeNatureOfPayment.
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("NaturePayment").Value = GalreRen_TDS.EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString())

        ' TAN is focused, set, blurred, focused and set again. These calls invoke the element's
        ' DOM focus and blur methods, so any handlers the page binds to those events run with the
        ' TAN already in the field.
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").focus()
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = frmAssesseeIndex.txtTAN.Text

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").blur()
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").focus()
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = frmAssesseeIndex.txtTAN.Text

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_EMAIL").focus()

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_EMAIL").Value = txtEmail.Text

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_MOBILE").focus()
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_MOBILE").Value = frmAssesseeIndex.txtMobile1.Text
    End Sub
    Private Sub DownloadChallanFileUsingChromeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadChallanFileUsingChromeToolStripMenuItem.Click
        ' Any error from the download is shown with its description, and the handler then leaves
        ' through L0.
        On Error GoTo L1

        DownLoadCINFileFromChrome()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS- DownloadChallanFileUsingChromeToolStripMenuItem_Click : " & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Errors jump to L1, which disposes the driver if it was created and reports Err.Description.
    ''' </summary>
    Private Sub DownLoadCINFileFromChrome()
        On Error GoTo L1
        Dim i As Integer
        Dim dtDateFrom As DateTime, dtDateTill As DateTime
        Dim TillDate As DateTime
        Dim FromDate As String
        Dim ToDate As String
        Dim Number As Integer
        Dim field As IWebElement
        ' An empty strWebbrowser is set to "Chrome". The assignment persists, so later calls reuse
        ' that value.
        If strWebbrowser = "" Then strWebbrowser = "Chrome"

        Dim objDriver1 As New DriverForAutomation(strWebbrowser)
        objDriver1.Navigate("https://tin.tin.nsdl.com/oltas/index.html")
        ' Each element matched by id or name "form4" is submitted before the TAN and date fields
        ' are filled.
        For Each field In objDriver1.getListofElementsbyIdOrName("form4")
            field.Submit()
        Next
        ' This takes the first four characters of lblFY as a year, so "2023-24" gives 01/04/2023
        ' through implicit conversion. If that text is not a date, control goes to L1 and nothing
        ' is downloaded.
        dtDateFrom = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        dtDateTill = Date.Today
        Number = 1
        ' For "Revised" returns, only rows with text in column 2 count. Otherwise every row
        ' counts. On the first dated row, dtDateFrom resets to one year before today, and each
        ' date in column 14 then widens the range. For example, with today 15/07/2024 and dates
        ' 10/05/2023 and 20/08/2024, the range is 10/05/2023 to 20/08/2024. Number ends as the
        ' count of dated rows plus one.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(i, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) Then
                        ' The date is parsed under the current culture and kept as a date.
                        TillDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text)
                        If Number = 1 Then
                            dtDateFrom = dtDateTill.AddYears(-1)
                        End If
                        If dtDateTill < TillDate Then
                            dtDateTill = TillDate
                        End If
                        If dtDateFrom > TillDate Then
                            dtDateFrom = TillDate
                        End If
                        Number = Number + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) Then
                    TillDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text)
                    If Number = 1 Then
                        dtDateFrom = dtDateTill.AddYears(-1)
                    End If
                    If dtDateTill < TillDate Then
                        dtDateTill = TillDate
                    End If
                    If dtDateFrom > TillDate Then
                        dtDateFrom = TillDate
                    End If
                    Number = Number + 1
                End If
            End If

        Next
        ' The query window runs from dtDateFrom to dtDateTill; with no dated challan it is the year
        ' ending at dtDateTill, so 15/07/2024 gives 15/07/2023 to 15/07/2024.
        FromDate = If(Number = 1, dtDateTill.AddYears(-1), dtDateFrom).ToString("dd/MM/yyyy")
        ToDate = dtDateTill.ToString("dd/MM/yyyy")

        objDriver1.PerformsendKeysByName("TAN_NO", frmAssesseeIndex.txtTAN.Text)
        ' Both dates are split by position from dd/MM/yyyy: Left 2 is the day, Mid(4,2) the month
        ' and Right 4 the year, so "05/06/2024" gives "05", "06", "2024". Day and year are typed,
        ' and month is selected by option value.
        objDriver1.PerformsendKeysByName("TAN_FROM_DT_DD", Microsoft.VisualBasic.Left(FromDate, 2))
        objDriver1.PerformsendKeysByName("TAN_FROM_DT_YY", Microsoft.VisualBasic.Right(FromDate, 4))
        objDriver1.PerformDropdownselectByValueByName("TAN_FROM_DT_MM", Mid(FromDate, 4, 2))
        objDriver1.PerformsendKeysByName("TAN_TO_DT_DD", Microsoft.VisualBasic.Left(ToDate, 2))
        objDriver1.PerformsendKeysByName("TAN_TO_DT_YY", Microsoft.VisualBasic.Right(ToDate, 4))
        objDriver1.PerformDropdownselectByValueByName("TAN_TO_DT_MM", Mid(ToDate, 4, 2))
        objDriver1.PerformButtonClickByName("DOWLOADFILE")
        ' The driver is disposed here on success and in L1 on failure.
        objDriver1.DisposeForDriver(strWebbrowser)
L0:
        Exit Sub

L1:
        If objDriver1 IsNot Nothing Then objDriver1.DisposeForDriver(strWebbrowser)
        MsgBox("frmNonSalaryTCS- DownLoadCINFileFromChrome() : " & vbCrLf & Err.Description)
        Resume L0

    End Sub

    Private Sub EPaymentChromeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EPaymentChromeToolStripMenuItem.Click
        ' There is no error handling here, so an exception from EpaymentByChrome leaves this
        ' handler unhandled.
        EpaymentByChrome()
    End Sub

    ''' <summary>
    ''' The driver is created before the Try, so a constructor failure skips the Finally. Once
    ''' inside, DisposeForDriver runs whether filling succeeds or throws, and an exception still
    ''' propagates to the caller.
    ''' </summary>
    Public Sub EpaymentByChrome()
        Dim element As IWebElement
        If strWebbrowser = "" Then
            strWebbrowser = "Chrome"
        End If
        Dim objDrivever As New DriverForAutomation(strWebbrowser)
        Try
        objDrivever.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        objDrivever.PerformScript("sendRequest(281)")
        Dim strMinorHead As String = ""
        ' The minor and major head rules are the same as in WebPayment: default 200 and default
        ' 0021. Here the radio is located by name and value through XPath instead of by position.
        If (sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString().StartsWith("200")) Then
            objDrivever.PerformXPath("//input[@name='MinorHead'][@value='200']")
        ElseIf (sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString().StartsWith("400")) Then
            objDrivever.PerformXPath("//input[@name='MinorHead'][@value='400']")
        Else
            objDrivever.PerformXPath("//input[@name='MinorHead'][@value='200']")
        End If

        If (sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString().StartsWith("020")) Then
            objDrivever.PerformXPath("//input[@name='MajorHead'][@value='0020']")
        ElseIf (sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString().StartsWith("021")) Then
            objDrivever.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        Else
            objDrivever.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        End If

        objDrivever.PerformsendKeysByName("Add_Line1", txtFlatNo.Text)
        objDrivever.PerformsendKeysByName("Add_Line2", txtPremise.Text)
        objDrivever.PerformsendKeysByName("Add_Line3", txtRoad.Text)
        objDrivever.PerformsendKeysByName("Add_Line4", txtArea.Text)
        objDrivever.PerformsendKeysByName("Add_Line5", txtCity.Text)
        objDrivever.PerformsendKeysByName("Add_PIN", txtPIN.Text)
        ' Every element named or with id "Add_State" has its option chosen by visible text equal
        ' to cboState.Text.
        Dim objList As IList(Of IWebElement) = objDrivever.getListofElementsbyIdOrName("Add_State")
        For Each element In objList
            objDrivever.PerformDropdownUsingWebElement(element, cboState.Text, "Text")
        Next
        objList = objDrivever.getListofElementsbyIdOrName("AssessYear")
        For Each element In objList
            ' This year text uses the last two digits plus one for its second half, so "...2023"
            ' gives "2023-24". That differs from the four-digit form used in WebPayment.
            objDrivever.PerformDropdownUsingWebElement(element, Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 2) + 1), "Text")
        Next
        objDrivever.PerformsendKeysByName("TAN", frmAssesseeIndex.txtTAN.Text)
        objDrivever.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        objDrivever.PerformsendKeysByName("Add_MOBILE", frmAssesseeIndex.txtMobile1.Text)


        ' Nature of payment is typed with send keys, where WebPayment assigns it as a value.
        objDrivever.PerformsendKeysByName("NaturePayment", GalreRen_TDS.EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString()))

        Finally
            objDrivever.DisposeForDriver(strWebbrowser)
        End Try
    End Sub

    Private Sub timFVUZip_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timFVUZip.Tick
        ' Errors from GenerateZIPFile are discarded. Nothing here stops the timer, so the call
        ' repeats on every tick while the timer is enabled.
        On Error Resume Next
        GenerateZIPFile()
    End Sub

End Class
