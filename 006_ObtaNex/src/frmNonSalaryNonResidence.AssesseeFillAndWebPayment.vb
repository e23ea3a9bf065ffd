' Fills the authority section of this form from the assessee's stored record and automates the
' online tax-payment page for the active challan row. FillFromAssesseeIndex copies the first
' TDS_TDSAuthority row for the assessee into the responsible-person, accounts-office and ministry
' controls. WebPayment drives the WebBrowser1 control on frmWeb. It loads the payment page, runs
' the page's own script to open the 281 form, and waits after each step until the browser is idle
' and complete. It then writes TAN, heads, address, state, assessment year, nature of payment and
' contact details into the form named tax281. The values come from this form, from
' frmAssesseeIndex and from the active row of sprChallan_Sheet1.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.Support
Imports OpenQA.Selenium.Support.UI

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only row 0 of the result is used, so any further rows for the same assessee are ignored.
    ''' When no row matches, no control changes and no message appears.
    ''' </summary>
    Private Sub FillFromAssesseeIndex()
        Dim strSql As String = ""
        ' Val turns the label text into a number, so text that is not numeric becomes 0 in the
        ' query.
        strSql = "Select * From TDS_TDSAuthority Where AssesseeNo =" & Val(lblAssesseeNo.Text)
        Dim dtAssesseeIndex As DataTable = Connect.GetTable(strSql)
        Dim iRow As Integer = 0
        If dtAssesseeIndex.Rows.Count > 0 Then
            ' Each field maps a DBNull column to an empty string before ToString, so nulls clear
            ' the control rather than throwing.
            txtPRName.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRName")), "", dtAssesseeIndex.Rows(iRow)("PRName")).ToString
            txtPRPAN.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRPAN")), "", dtAssesseeIndex.Rows(iRow)("PRPAN")).ToString
            txtPRDesignation.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRDesignation")), "", dtAssesseeIndex.Rows(iRow)("PRDesignation")).ToString
            txtPRMobileNo.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRMobileNo")), "", dtAssesseeIndex.Rows(iRow)("PRMobileNo")).ToString
            txtPRFlat.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRFlat")), "", dtAssesseeIndex.Rows(iRow)("PRFlat")).ToString
            txtPRPremise.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRPremises")), "", dtAssesseeIndex.Rows(iRow)("PRPremises")).ToString
            txtPRRoad.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRRoad")), "", dtAssesseeIndex.Rows(iRow)("PRRoad")).ToString
            txtPRArea.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRArea")), "", dtAssesseeIndex.Rows(iRow)("PRArea")).ToString
            txtPRTown.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRCity")), "", dtAssesseeIndex.Rows(iRow)("PRCity")).ToString
            txtPRPIN.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRPin")), "", dtAssesseeIndex.Rows(iRow)("PRPin")).ToString
            cboPRState.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRState")), "", dtAssesseeIndex.Rows(iRow)("PRState")).ToString
            txtPRSTD.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRSTD")), "", dtAssesseeIndex.Rows(iRow)("PRSTD")).ToString
            txtPRPhone.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRPhone")), "", dtAssesseeIndex.Rows(iRow)("PRPhone")).ToString
            txtPRAltSTD.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRALTSTD")), "", dtAssesseeIndex.Rows(iRow)("PRALTSTD")).ToString
            txtPRAltPhone.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRAltPhone")), "", dtAssesseeIndex.Rows(iRow)("PRAltPhone")).ToString
            txtPREmail.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PREmailID")), "", dtAssesseeIndex.Rows(iRow)("PREmailID")).ToString
            txtPRAltEmail.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PRAltEmail")), "", dtAssesseeIndex.Rows(iRow)("PRAltEmail")).ToString

            txtPAOCode.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PAOCode")), "", dtAssesseeIndex.Rows(iRow)("PAOCode")).ToString
            txtDDOCode.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("DDOCode")), "", dtAssesseeIndex.Rows(iRow)("DDOCode")).ToString
            txtPAORegNo.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("PAORegistrationNumber")), "", dtAssesseeIndex.Rows(iRow)("PAORegistrationNumber")).ToString
            txtDDORegNo.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("DDORegistrationNumber")), "", dtAssesseeIndex.Rows(iRow)("DDORegistrationNumber")).ToString
            txtAIN.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("AccountOfficerIDNo")), "", dtAssesseeIndex.Rows(iRow)("AccountOfficerIDNo")).ToString

            cboMinistry.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("MinistryType")), "", dtAssesseeIndex.Rows(iRow)("MinistryType")).ToString
            txtMinistryOther.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("MinistryOtherName")), "", dtAssesseeIndex.Rows(iRow)("MinistryOtherName")).ToString
            cboMinistryState.Text = IIf(IsDBNull(dtAssesseeIndex.Rows(iRow)("StateName")), "", dtAssesseeIndex.Rows(iRow)("StateName")).ToString

            ' This message appears only when a matching row was found.
            TaxPro_TDS.ShowMessage("Data fill secessfully from Assessee Index.")
        End If
    End Sub
    ''' <summary>
    ''' Menu entry that starts the browser-based payment fill.
    ''' </summary>
    Private Sub EPaymentWebbrowserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentWebbrowserToolStripMenuItem.Click
        WebPayment()
    End Sub
    Private Sub WebPayment()
        ' With On Error Resume Next, any failing step is skipped and the rest still runs, with no
        ' message. A missing element or an unloaded document is one such case, and the page can
        ' end up partly filled.
        On Error Resume Next
        Dim TheURL As String = "https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp"

        ' Stops script error dialogs from the page from interrupting the automated steps.
        My.Forms.frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        My.Forms.frmWeb.WebBrowser1.Navigate(TheURL)

        ' The IsBusy loop waits for the download to finish, and the ReadyState loop waits for the
        ' document to be fully built. DoEvents keeps messages pumping so the browser can progress
        ' and the UI stays responsive.
        Do While My.Forms.frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop
        Do Until My.Forms.frmWeb.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop

        ' A javascript: URL runs the page's sendRequest function with 281 inside the loaded
        ' document. The wait that follows lets the resulting page load before any fields are
        ' touched.
        My.Forms.frmWeb.WebBrowser1.Navigate("javascript:sendRequest(281)")
        Do While My.Forms.frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop
        Do Until My.Forms.frmWeb.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop

        ' The browser form is shown before filling so the user sees the page being completed.
        My.Forms.frmWeb.Show()
        My.Forms.frmWeb.BringToFront()

        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = My.Forms.frmAssesseeIndex.txtTAN.Text
        Dim MinorHead As String = ""
        ' The minor head comes from column 15 of the active challan row. Text starting "400" gives
        ' "400", and anything else, empty text included, gives "200".
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("200") Then
            MinorHead = "200"
        Else
            If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("400") Then
                MinorHead = "400"
            Else
                MinorHead = "200"
            End If
        End If
        ' Waits again in case setting TAN caused the page to post back or reload.
        Do While My.Forms.frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop
        Do Until My.Forms.frmWeb.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        ' The major head comes from column 18. A "020" prefix checks the first MajorHead radio as
        ' 0020, and any other text checks the second as 0021. The radios are chosen by position,
        ' so this depends on their order in the page.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(0).Value = "0020"
            My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(0).Checked = True
        Else
            If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("021") Then
                My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Value = "0021"
                My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Checked = True
            Else
                My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Value = "0021"
                My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MajorHead")(1).Checked = True
            End If
        End If
        ' "200" checks the first MinorHead radio and "400" the second.
        If MinorHead = "200" Then
            My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(0).Value = MinorHead
            My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(0).Checked = True
        Else
            My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(1).Value = MinorHead
            My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("MinorHead")(1).Checked = True
        End If
        ' The address lines, PIN and deductor name come from this form's own text boxes.
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line1").Value = txtFlatNo.Text
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line2").Value = txtPremise.Text
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line3").Value = txtRoad.Text
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line4").Value = txtArea.Text
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_Line5").Value = txtCity.Text
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_PIN").Value = txtPIN.Text
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Name").Value = txtDeductorName.Text
        ' The state list index is the encoded state number minus one. For example, an encoded
        ' value of "5" selects index 4.
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_State").SelectedIndex = Val(TaxPro_TDS.EncodeStateForEpayment2(cboState.Text)) - 1

        ' The page text is searched for "2018-19" to tell which assessment-year list it offers,
        ' and the index is chosen to match.
        Dim strSource As String = My.Forms.frmWeb.WebBrowser1.Document.Body.InnerText
        If InStr(1, strSource, "2018-19", CompareMethod.Text) > 0 Then
            ' When lblFY ends in "2019", the year string is "2019-2020", because "2019" + 1
            ' evaluates to 2020, and its index from GetAYIndex is used as is.
            My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("AssessYear").SelectedIndex = TaxPro_TDS.GetAYIndex(Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1))
        Else
            ' Without "2018-19" on the page, the index is shifted down by one. The year 2018-2019
            ' is left unselected in that case.
            If (Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1)) <> "2018-2019" Then
                My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("AssessYear").SelectedIndex = TaxPro_TDS.GetAYIndex(Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1)) - 1
            End If
        End If

        ' Nature of payment is the encoded form of column 3 of the active challan row.
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = My.Forms.frmAssesseeIndex.txtTAN.Text
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("NaturePayment").Value = TaxPro_TDS.EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString)
        ' TAN is written again between focus and blur calls, so page handlers bound to those
        ' events run with the value present.
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").focus()
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = My.Forms.frmAssesseeIndex.txtTAN.Text
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").blur()
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").focus()
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("TAN").Value = My.Forms.frmAssesseeIndex.txtTAN.Text
        ' Each field gets focus before its value is set. Email comes from this form and the mobile
        ' number from frmAssesseeIndex.
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_EMAIL").focus()
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_EMAIL").Value = txtEmail.Text
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_MOBILE").focus()
        My.Forms.frmWeb.WebBrowser1.Document.Forms("tax281").DomElement("Add_MOBILE").Value = My.Forms.frmAssesseeIndex.txtMobile1.Text
    End Sub
    ''' <summary>
    ''' Menu entry that hands off to DownLoadCINFileFromChrome.
    ''' </summary>
    Private Sub DownloadChallanFileUsingChromeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadChallanFileUsingChromeToolStripMenuItem.Click
        DownLoadCINFileFromChrome()
    End Sub
End Class
