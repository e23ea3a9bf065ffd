' Automates filling the online non-salary TDS payment form for the challan spreadsheet's active
' row, and downloads a challan file for a date range taken from the challan dates. The values come
' from the active row (columns 3, 15 and 18), the address and contact text boxes, and the TAN and
' mobile number on frmAssesseeIndex. WebPayment drives the embedded browser on frmWeb and waits on
' its busy and ready states between steps. EpaymentByChrome and DownLoadCINFileFromChrome work
' through a DriverForAutomation built for strWebbrowser, which is set to "Chrome" when empty. Each
' driver instance is disposed when its method ends, including on error.
Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    Private Sub WebPayment()
        ' With Resume Next, any step that fails, such as a missing form field, is skipped silently
        ' and the remaining fields are still filled.
        On Error Resume Next
        Dim webAddress As String = "https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp"
        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        frmWeb.WebBrowser1.Navigate(webAddress)

        ' Navigate returns before the page loads, so these loops pump the message queue until the
        ' control is idle and the document is complete; the form fields cannot be reached before
        ' that.
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        ' A javascript: URL runs sendRequest(281) inside the loaded page, and the page it opens is
        ' awaited by the same two loops.
        frmWeb.WebBrowser1.Navigate("javascript:sendRequest(281)")

        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        frmWeb.Show()
        frmWeb.BringToFront()

        '------------ E-Payment for Non Salary
        Dim MinorHead As String = ""
        ' Column 15 picks the minor head: "400" only when the text starts with 400, otherwise
        ' "200", including for empty or unknown values.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("200") = True Then
            MinorHead = "200"
        Else
            If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("400") = True Then
                MinorHead = "400"
            Else
                MinorHead = "200"
            End If
        End If

        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").value = frmAssesseeIndex.txtTAN.Text

        ' Column 18 picks the major head radio button: index 0 with value 0020 for text starting
        ' "020", otherwise index 1 with 0021, so blank or unknown text falls to 0021.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") = True Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(0).Value = "0020"
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(0).Checked = True
        Else
            If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("021") = True Then
                frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Value = "0021"
                frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Checked = True
            Else
                frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Value = "0021"
                frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Checked = True
            End If
        End If

        '..........To Check Minor Head ..............
        If MinorHead = "200" Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(0).value = MinorHead
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(0).Checked = True
        Else
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(1).value = MinorHead
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(1).Checked = True
        End If

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line1").value = txtFlatNo.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line2").value = txtPremise.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line3").value = txtRoad.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line4").value = txtArea.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line5").value = txtCity.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_PIN").value = txtPIN.Text
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Name").value = txtDeductorName.Text

        ' The encoded state is turned into a number with Val and treated as 1-based, so a code of
        ' 5 selects option index 4; text that is not numeric gives Val 0 and index -1.
        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_State").SelectedIndex = Val(EncodeStateForEpayment2(cboState.Text)) - 1

        Dim pageContent As String = frmWeb.WebBrowser1.Document.Body.InnerText
        ' The year string is the last four characters of lblFY plus one, so "2023" gives
        ' "2023-2024". If the page text contains "2018-19", GetAYIndex's result is used as it is;
        ' otherwise one less is used, and for the exact string "2018-2019" the assessment year is
        ' left unchanged.
        If InStr(1, pageContent, "2018-19", CompareMethod.Text) > 0 Then
            frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("AssessYear").SelectedIndex = GetAYIndex(Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1))
        Else
            If Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1) <> "2018-2019" Then
                frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("AssessYear").SelectedIndex = GetAYIndex(Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1)) - 1
            End If
        End If

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").value = frmAssesseeIndex.txtTAN.Text

        frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("NaturePayment").Value = EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString)

        ' TAN is written again, between focus and blur calls, so the page's focus and blur
        ' handlers for the field run; email and mobile are also focused before they are written.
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

    Private Sub DownloadChallanFileUsingChromeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadChallanFileUsingChromeToolStripMenuItem.Click
        ' Any error in the download is shown in a message box, and Resume L0 then leaves the
        ' handler normally.
        On Error GoTo L1
        DownLoadCINFileFromChrome()
L0:
        Exit Sub

L1:
        MsgBox("Error at frmNonSalaryTDS- DownloadChallanFileUsingChromeToolStripMenuItem_Click : " & vbCrLf & Err.Description)
        Resume L0
    End Sub
    Private Sub DownLoadCINFileFromChrome()
        On Error GoTo L1
        ' strWebbrowser is shared with EpaymentByChrome, so the default set here also holds for
        ' later calls.
        If strWebbrowser = "" Then
            strWebbrowser = "Chrome"   ' Default browser
        End If
        Dim dr As New DriverForAutomation(strWebbrowser)
        dr.Navigate("https://tin.tin.nsdl.com/oltas/index.html")
        ' Every element found under the id or name "form4" is submitted before the date fields are
        ' filled.
        For Each element In dr.getListofElementsbyIdOrName("form4")
            element.Submit()
        Next
        Dim i As Integer
        Dim strFromDate As Date
        Dim strToDate As Date
        Dim LastChallanDate As Date
        Dim Counter As Integer
        strFromDate = CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))
        LastChallanDate = Date.Today
        Dim sFromDate As String
        Dim sTODate As String
        Counter = 1
        ' For a revised return, only rows with text in column 2 count; for other types, every row
        ' with a valid date in column 14 counts. On the first dated row, the start becomes one
        ' year before today, and later dates can only move it earlier. For example, a challan
        ' dated eighteen months ago moves the start back to that date.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(i, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) = True Then
                        strToDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text)
                        If Counter = 1 Then
                            strFromDate = LastChallanDate.AddYears(-1)
                        End If
                        If CDate(strToDate) > CDate(LastChallanDate) Then
                            LastChallanDate = strToDate
                        End If
                        If CDate(strFromDate) > CDate(strToDate) Then
                            strFromDate = strToDate
                        End If
                        Counter = Counter + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) = True Then
                    strToDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text)
                    If Counter = 1 Then
                        strFromDate = LastChallanDate.AddYears(-1)
                    End If
                    If CDate(strToDate) > CDate(LastChallanDate) Then
                        LastChallanDate = strToDate
                    End If
                    If CDate(strFromDate) > CDate(strToDate) Then
                        strFromDate = strToDate
                    End If
                    Counter = Counter + 1
                End If
            End If
        Next
        ' LastChallanDate starts at today and only moves to later challan dates; the range starts
        ' at strFromDate. With today 15/06/2024 and no dated challan, the range is 15/06/2023 to
        ' 15/06/2024.
        sFromDate = If(Counter = 1, LastChallanDate.AddYears(-1), strFromDate).ToString("dd/MM/yyyy")
        ' "/" in a custom format is the culture's date separator, but it is always one character,
        ' so day, month and year stay at positions 1-2, 4-5 and 7-10 for the Left, Mid and Right
        ' calls below.
        sTODate = LastChallanDate.ToString("dd/MM/yyyy")

        dr.PerformsendKeysByName("TAN_NO", frmAssesseeIndex.txtTAN.Text)
        dr.PerformsendKeysByName("TAN_FROM_DT_DD", Microsoft.VisualBasic.Left(sFromDate, 2))
        dr.PerformsendKeysByName("TAN_FROM_DT_YY", Microsoft.VisualBasic.Right(sFromDate, 4))
        ' Month goes through a dropdown chosen by value, as two digits such as "06", while day and
        ' year are typed into text fields.
        dr.PerformDropdownselectByValueByName("TAN_FROM_DT_MM", Microsoft.VisualBasic.Mid(sFromDate, 4, 2))

        dr.PerformsendKeysByName("TAN_TO_DT_DD", Microsoft.VisualBasic.Left(sTODate, 2))
        dr.PerformsendKeysByName("TAN_TO_DT_YY", Microsoft.VisualBasic.Right(sTODate, 4))
        dr.PerformDropdownselectByValueByName("TAN_TO_DT_MM", Microsoft.VisualBasic.Mid(sTODate, 4, 2))
        dr.PerformButtonClickByName("DOWLOADFILE")

        dr.DisposeForDriver(strWebbrowser)

L0:
        Exit Sub

L1:
        ' The driver is disposed on the error path too, before the message is shown.
        If dr IsNot Nothing Then dr.DisposeForDriver(strWebbrowser)
        MsgBox("frmNonSalaryTDS- DownLoadCINFileFromChrome() : " & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub EPaymentChromeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentChromeToolStripMenuItem.Click
        EpaymentByChrome()
    End Sub
    Sub EpaymentByChrome()

        If strWebbrowser = "" Then
            strWebbrowser = "Chrome"   ' Default browser
        End If
        ' The driver is created before Try, so the Finally block disposes it whether filling
        ' succeeds or throws. There is no Catch, so an exception goes on to the click handler
        ' above, which has no error handling.
        Dim dr As New DriverForAutomation(strWebbrowser)
        Try
        dr.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        dr.PerformScript("sendRequest(281)")


        '------------ E-Payment for Non Salary
        Dim MinorHead As String = ""
        ' Minor and major heads are picked the same way as in WebPayment, but by clicking the
        ' radio input whose value matches, not by writing the value and a checked flag.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("200") = True Then
            dr.PerformXPath("//input[@name='MinorHead'][@value='200']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("400") = True Then
            dr.PerformXPath("//input[@name='MinorHead'][@value='400']")
        Else
            dr.PerformXPath("//input[@name='MinorHead'][@value='200']")
        End If

        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") = True Then
            dr.PerformXPath("//input[@name='MajorHead'][@value='0020']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("021") = True Then
            dr.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        Else
            dr.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        End If

        dr.PerformsendKeysByName("Add_Line1", txtFlatNo.Text)
        dr.PerformsendKeysByName("Add_Line2", txtPremise.Text)
        dr.PerformsendKeysByName("Add_Line3", txtRoad.Text)
        dr.PerformsendKeysByName("Add_Line4", txtArea.Text)
        dr.PerformsendKeysByName("Add_Line5", txtCity.Text)
        dr.PerformsendKeysByName("Add_PIN", txtPIN.Text)

        ' The state option is chosen by its visible text, matching cboState.Text directly, not by
        ' the numeric index that WebPayment uses.
        For Each element In dr.getListofElementsbyIdOrName("Add_State")
            dr.PerformDropdownUsingWebElement(element, cboState.Text, "Text")
        Next


        For Each element In dr.getListofElementsbyIdOrName("AssessYear")
            ' The year text joins the last four characters of lblFY with the last two plus one, so
            ' "2023" gives "2023-24", a shorter form than the one WebPayment builds.
            dr.PerformDropdownUsingWebElement(element, Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 2) + 1), "Text")
        Next

        dr.PerformsendKeysByName("TAN", frmAssesseeIndex.txtTAN.Text)
        dr.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        dr.PerformsendKeysByName("Add_MOBILE", frmAssesseeIndex.txtMobile1.Text)
        ' The nature of payment code from column 3 is typed into the field, not assigned to it.
        dr.PerformsendKeysByName("NaturePayment", EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString))

        Finally
            dr.DisposeForDriver(strWebbrowser)
        End Try

    End Sub
End Class
