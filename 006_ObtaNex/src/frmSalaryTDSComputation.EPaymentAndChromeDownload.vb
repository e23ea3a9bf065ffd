' Fills in an online tax challan form and downloads a challan file from the payment site. The data
' comes from the challan grid's active row, this form's address boxes, and the TAN and mobile
' number on frmAssesseeIndex. WebPayment drives the embedded WebBrowser on frmWeb, waiting for
' each navigation to finish before it sets DOM values. EpaymentByChrome enters the same data
' through a DriverForAutomation instance. DownLoadCINFileFromChrome builds a date range from the
' grid's challan dates and submits it with the TAN. The driver-based routines default
' strWebbrowser to "Chrome" when it is empty and release the driver through DisposeForDriver.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Runtime.InteropServices
Imports OpenQA.Selenium

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Private Sub WebPayment()
        ' With Resume Next, a missing form or element only skips that statement, so the routine
        ' carries on and can leave a partly filled form on screen.
        On Error Resume Next
        Dim strWebsite As String = "https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp"

        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        frmWeb.WebBrowser1.Navigate(strWebsite)
        ' Both waits pump messages with DoEvents until the page is idle and fully loaded; reading
        ' Document earlier would find the old or a half-built page.
        Do While frmWeb.WebBrowser1.IsBusy : Application.DoEvents() : Loop
        Do While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete : Application.DoEvents() : Loop

        ' A javascript: URL runs the page's own sendRequest with 281, which brings up the form
        ' named tax281 that every later statement addresses.
        frmWeb.WebBrowser1.Navigate("javascript:sendRequest(281)")
        Do While frmWeb.WebBrowser1.IsBusy : Application.DoEvents() : Loop
        Do While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete : Application.DoEvents() : Loop
        frmWeb.Show()
        frmWeb.BringToFront()

        Dim MinorHead As String = ""

        ' Column 15 of the active row picks the minor head; text starting with neither "200" nor
        ' "400", including an empty cell, falls back to "200".
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("200") Then
            MinorHead = "200"
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("400") Then
            MinorHead = "400"
        Else
            MinorHead = "200"
        End If

        ' The page is polled again after Show, so the form fields are not touched while the
        ' request from sendRequest may still be loading.
        Do While frmWeb.WebBrowser1.IsBusy : Application.DoEvents() : Loop
        Do While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete : Application.DoEvents() : Loop

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = frmAssesseeIndex.txtTAN.Text

        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            ' The MajorHead radio buttons are addressed by position: index 0 receives "0020" and
            ' index 1 "0021". Column 18 starting with "020" picks the first, and any other text
            ' picks the second. Value is assigned before Checked is set.
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(0).Value = "0020"
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(0).Checked = True
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("021") Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Value = "0021"
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Checked = True
        Else
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Value = "0021"
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Checked = True
        End If

        ' As with the major head, index 0 carries "200" and index 1 carries any other minor head.
        If MinorHead = "200" Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(0).Value = MinorHead
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(0).Checked = True
        Else
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(1).Value = MinorHead
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(1).Checked = True
        End If

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line1").Value = txtFlatNo.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line2").Value = txtPremise.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line3").Value = txtRoad.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line4").Value = txtArea.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line5").Value = txtCity.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_PIN").Value = txtPIN.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Name").Value = txtDeductorName.Text
        ' The encoded state is turned into a zero-based option index, so code 1 selects the first
        ' entry; Val yields 0 for non-numeric text, giving -1.
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_State").SelectedIndex = Val(TaxPro_TDS.EncodeStateForEpayment2(cboState.Text)) - 1

        Dim bodyText As String = frmWeb.WebBrowser1.Document.Body.InnerText

        ' The year text comes from the last four characters of lblFY plus one, so "…2023" builds
        ' "2023-2024". If the page mentions "2018-19", GetAYIndex is used as is. Otherwise it is
        ' reduced by one, and the year "2018-2019" leaves the dropdown untouched.
        If InStr(1, bodyText, "2018-19", CompareMethod.Text) > 0 Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("AssessYear").SelectedIndex = TaxPro_TDS.GetAYIndex(Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1))
        Else
            If Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1) <> "2018-2019" Then
                frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("AssessYear").SelectedIndex = TaxPro_TDS.GetAYIndex(Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1)) - 1
            End If

        End If

        ' TAN is written again after the dropdown changes.
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = frmAssesseeIndex.txtTAN.Text

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("NaturePayment").Value = TaxPro_TDS.EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString)

        ' Focus and blur raise the page's own event handlers for the TAN box, with the value set
        ' between them; it is then focused and set once more.
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").focus()
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = frmAssesseeIndex.txtTAN.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").blur()

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").focus()
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = frmAssesseeIndex.txtTAN.Text

        ' Email and mobile are each focused before their value is written, which fires the page's
        ' focus handlers for those boxes.
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_EMAIL").focus()

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_EMAIL").Value = txtEmail.Text

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_MOBILE").focus()

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_MOBILE").Value = frmAssesseeIndex.txtMobile1.Text
    End Sub

    Private Sub DownloadChallanFIleUsingChromeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadChallanFIleUsingChromeToolStripMenuItem.Click
        ' Any error from the download routine that escapes its own handler is shown here, and the
        ' click returns normally.
        On Error GoTo ErrHand
        DownLoadCINFileFromChrome()
ExitHere:
        Exit Sub
ErrHand:
        MsgBox("Error at frmSalaryTDSComputation- DownloadChallanFIleUsingChromeToolStripMenuItem_Click : " & vbNewLine & Err.Description)
        Resume ExitHere
    End Sub

    ''' <summary>
    ''' The download page is reached by submitting form4 on the start page; then the TAN and a date
    ''' range covering every dated challan row are entered.
    ''' </summary>
    Private Sub DownLoadCINFileFromChrome()
        On Error GoTo ErrHand

        If strWebbrowser = "" Then
            strWebbrowser = "Chrome"
        End If

        Dim mdrive As New DriverForAutomation(strWebbrowser)

        mdrive.Navigate("https://tin.tin.nsdl.com/oltas/index.html")

        Dim lst As IWebElement
        ' Every element found by id or name "form4" is submitted.
        For Each lst In mdrive.getListofElementsbyIdOrName("form4")
            lst.Submit()
        Next

        Dim i As Integer
        Dim strFromDt As Date
        Dim strtoDt As Date
        Dim nowDate As Date
        ' This starting value is always replaced before use: either by the first dated row or,
        ' when no row is dated, by a year before today.
        strFromDt = CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))
        nowDate = System.DateTime.Today

        ' un is one more than the count of dated rows seen, so un = 1 means none yet.
        Dim un As Integer = 1
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' For a Revised return, rows with an empty column 2 are skipped; otherwise any row
            ' with a parsable date in column 14 counts.
            If cboReturnType.Text = "Revised" Then

                If sprChallan_Sheet1.Cells(i, 2).Text = "" Then


                Else
                    If (IsDate(sprChallan_Sheet1.Cells(i, 14).Text)) Then
                        strtoDt = CDate(sprChallan_Sheet1.Cells(i, 14).Text)
                        ' The first dated row resets the start to a year before today, and later
                        ' rows only widen the range. For example, with today 10/06/2024 and rows
                        ' dated 05/05/2023 and 20/07/2024, the start becomes 10/06/2023 and then
                        ' 05/05/2023, and the end moves to 20/07/2024.
                        If un = 1 Then
                            strFromDt = nowDate.AddYears(-1)

                        End If
                        If (DateTime.Compare(strtoDt, nowDate) > 0) Then
                            nowDate = strtoDt

                        End If
                        If (DateTime.Compare(strFromDt, strtoDt) > 0) Then
                            strFromDt = strtoDt

                        End If
                        un = un + 1

                    End If
                End If
            Else

                If (IsDate(sprChallan_Sheet1.Cells(i, 14).Text)) Then
                    strtoDt = CDate(sprChallan_Sheet1.Cells(i, 14).Text)
                    If un = 1 Then
                        strFromDt = nowDate.AddYears(-1)

                    End If
                    If (DateTime.Compare(strtoDt, nowDate) > 0) Then
                        nowDate = strtoDt

                    End If
                    If (DateTime.Compare(strFromDt, strtoDt) > 0) Then
                        strFromDt = strtoDt

                    End If
                    un = un + 1

                End If
            End If

        Next

        ' The range submitted runs from strFromDt to nowDate; with no dated challan it spans the
        ' year ending at nowDate, so nowDate 15/03/2025 sends 15/03/2024 to 15/03/2025.
        Dim strstFromDtUpload As String = If(un = 1, nowDate.AddYears(-1), strFromDt).ToString("dd/MM/yyyy")
        ' The fixed dd/MM/yyyy layout lets Left 2, Mid 4,2 and Right 4 pull out day, month and
        ' year below.
        Dim strstToDtUpload As String = nowDate.ToString("dd/MM/yyyy")

        mdrive.PerformsendKeysByName("TAN_NO", frmAssesseeIndex.txtTAN.Text)

        ' Day and year are typed into text boxes, while the two-digit month is picked from a
        ' dropdown by value.
        mdrive.PerformsendKeysByName("TAN_FROM_DT_DD", Microsoft.VisualBasic.Left(strstFromDtUpload, 2))
        mdrive.PerformsendKeysByName("TAN_FROM_DT_YY", Microsoft.VisualBasic.Right(strstFromDtUpload, 4))
        mdrive.PerformDropdownselectByValueByName("TAN_FROM_DT_MM", Mid(strstFromDtUpload, 4, 2))
        mdrive.PerformsendKeysByName("TAN_TO_DT_DD", Microsoft.VisualBasic.Left(strstToDtUpload, 2))
        mdrive.PerformsendKeysByName("TAN_TO_DT_YY", Microsoft.VisualBasic.Right(strstToDtUpload, 4))
        mdrive.PerformDropdownselectByValueByName("TAN_TO_DT_MM", Mid(strstToDtUpload, 4, 2))

        mdrive.PerformButtonClickByName("DOWLOADFILE")
        ' The driver is released after the download click; the error path releases it as well.
        mdrive.DisposeForDriver(strWebbrowser)
ExitHere:
        Exit Sub
ErrHand:
        ' The guard covers an error raised before the driver object exists.
        If mdrive IsNot Nothing Then mdrive.DisposeForDriver(strWebbrowser)
        MsgBox("frmSalaryTDSComputation- DownLoadCINFileFromChrome() : " & vbNewLine & Err.Description)
        Resume ExitHere
    End Sub

    Private Sub EPaymentChromeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EPaymentChromeToolStripMenuItem.Click
        EpaymentByChrome()
    End Sub

    ''' <summary>
    ''' Try/Finally releases the driver whether or not a step fails; there is no Catch, so an error
    ''' reaches the caller after disposal.
    ''' </summary>
    Public Sub EpaymentByChrome()
        If strWebbrowser = "" Then
            strWebbrowser = "Chrome"
        End If
        Dim mdrive As New DriverForAutomation(strWebbrowser)
        Try

        mdrive.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        ' The same sendRequest(281) call used in WebPayment is run here as page script to reach
        ' the form.
        mdrive.PerformScript("sendRequest(281)")
        Dim MinorHead As String = ""

        ' Radio buttons are chosen by XPath on name and value rather than by position. The
        ' fallbacks are the same as in WebPayment: "200" for the minor head and "0021" for the
        ' major head.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("200") Then
            mdrive.PerformXPath("//input[@name='MinorHead'][@value='200']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("400") Then
            mdrive.PerformXPath("//input[@name='MinorHead'][@value='400']")
        Else
            mdrive.PerformXPath("//input[@name='MinorHead'][@value='200']")
        End If

        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            mdrive.PerformXPath("//input[@name='MajorHead'][@value='0020']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("021") Then
            mdrive.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        Else
            mdrive.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        End If


        mdrive.PerformsendKeysByName("Add_Line1", txtFlatNo.Text)
        mdrive.PerformsendKeysByName("Add_Line2", txtPremise.Text)
        mdrive.PerformsendKeysByName("Add_Line3", txtRoad.Text)
        mdrive.PerformsendKeysByName("Add_Line4", txtArea.Text)
        mdrive.PerformsendKeysByName("Add_Line5", txtCity.Text)
        mdrive.PerformsendKeysByName("Add_PIN", txtPIN.Text)

        'Add_State
        Dim lst As IList(Of IWebElement) = mdrive.getListofElementsbyIdOrName("Add_State")
        ' Each element named or with id Add_State gets the option whose text matches cboState.
        For Each process As IWebElement In lst
            mdrive.PerformDropdownUsingWebElement(process, cboState.Text, "Text")
        Next


        Dim lstAY As IList(Of IWebElement) = mdrive.getListofElementsbyIdOrName("AssessYear")
        For Each process As IWebElement In lstAY
            ' The year text here joins the last four characters of lblFY with the last two plus
            ' one, so "…2024" gives "2024-25", a shorter form than WebPayment builds.
            mdrive.PerformDropdownUsingWebElement(process, Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 2) + 1), "Text")
        Next

        mdrive.PerformsendKeysByName("TAN", frmAssesseeIndex.txtTAN.Text)
        mdrive.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        mdrive.PerformsendKeysByName("Add_MOBILE", frmAssesseeIndex.txtMobile1.Text)

        ' The nature of payment is encoded from column 3 of the active row and typed into the
        ' field.
        mdrive.PerformsendKeysByName("NaturePayment", TaxPro_TDS.EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString))

        Finally
            ' Disposal runs on every exit from the Try block.
            mdrive.DisposeForDriver(strWebbrowser)
        End Try

    End Sub

    Private Sub timFVUZip_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timFVUZip.Tick
        ' The zip generation runs on each tick, and any error it raises is ignored.
        On Error Resume Next
        GenerateZIPFile()
    End Sub

End Class
