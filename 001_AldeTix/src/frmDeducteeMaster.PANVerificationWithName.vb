' Runs a batch check of the PAN numbers in the deductee grid against the TRACES portal and writes
' each result back into the grid. PANVerificationWithName walks the unverified rows, loads the PAN
' verification page in the embedded WebBrowser1 and passes each row to VerifyPAN, which fills and
' submits the page's form, then colours the row, stamps the time and may replace the name.
' VerifyPANByChrome does the same check through the driver object instead of WebBrowser1. They
' share the form-level flags blnOnlyPANVerification, blnAskbeforeChangingName,
' blnPANVerificationProcess and blnStop, plus the counter intCount. The grid is saved whenever a
' batch ends.
Imports System.Web
Imports System.Net.WebRequestMethods
Imports WebDriver
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Microsoft.Web.WebView2.WinForms
Imports Microsoft.Web.WebView2
Imports System
Imports System.Threading
Imports System.ComponentModel
Imports System.Security.Permissions
Imports WebDriverforTAN
Imports WebDriverPAN
Imports mshtml

Partial Public Class frmDeducteeMaster
    Inherits System.Windows.Forms.Form

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Entry point for the batch. A TRACES session must already exist in WebBrowser1, so the first
    ''' call only starts the login and the user must press the button again afterwards.
    ''' </summary>
    Private Sub PANVerificationWithName()
        ' This handler covers only the setup checks. The later On Error Resume Next replaces it,
        ' so errors inside the row loop are skipped, not reported.
        On Error GoTo L1

        If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Example Software Services, Sample City. 000-0000000, 0000000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        If IsNothing(WebBrowser1) Then
            MsgBox("First Login to TRACES by entering captch code and press 'Go' button. Then minimize the window and then press this button for PAN Verification.")
            ' Opens the login flow through the login button's handler, then leaves without
            ' checking any rows.
            btnLoginToTRACES_Click(Nothing, Nothing)
            Exit Sub
        End If
        ' Clearing this flag lets VerifyPAN overwrite the name column when a PAN comes back valid.
        blnOnlyPANVerification = False
        If MsgBox("Do you want to ask confirmation before changing the Name?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            blnAskbeforeChangingName = True
        Else
            blnAskbeforeChangingName = False
        End If

        Dim strLoginID As String = lblLoginUserID.Text
        Dim strPassword As String = lblLoginPassword.Text

        If strLoginID = "" Or strPassword = "" Then
            MsgBox("You are not register user on www.tdscpc.gov.in with your TAN. If you are register then provide LoginID and Password on Main Index", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' From here on a failed grid read or page call moves on to the next statement, so one bad
        ' row does not stop the batch.
        On Error Resume Next

        blnPANVerificationProcess = True

        Dim lnRow As Integer
        Me.Cursor = Cursors.WaitCursor

        blnStop = False
        ' NonEmptyRowCount bounds the loop, so trailing blank rows are never visited.
        For lnRow = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            ' blnStop is checked once per row. Leaving here clears the flags and saves the rows
            ' checked so far, as done at the end.
            If blnStop Then
                Me.Cursor = Cursors.Default
                blnPANVerificationProcess = False
                blnAskbeforeChangingName = False
                SaveData()
                Exit Sub
            End If
            ' Column 1 is the verified mark that VerifyPAN sets to 1. Rows already marked are
            ' skipped, so a rerun only checks what is left.
            If (sprDeducteeMaster_Sheet1.Cells(lnRow, 1).Value = False) Then
                ' intCount is form-level and never reset at the start, so it counts across runs.
                ' It also counts rows whose PAN fails CheckPan.
                intCount = intCount + 1
                lblStatus.Visible = True
                lblStatus.Text = "Checking PAN for Row : " & lnRow + 1
                Dim strPAN As String = sprDeducteeMaster_Sheet1.Cells(lnRow, 5).Text.Trim
                If CheckPan(strPAN) Then
                    ' Reloads the verification page for every row, and both wait loops must finish
                    ' before VerifyPAN reads the form. readyState 4 is the browser's complete
                    ' state.
                    WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")
                    Do While WebBrowser1.Busy
                        Application.DoEvents()
                    Loop
                    Do While WebBrowser1.readyState <> 4
                        Application.DoEvents()
                    Loop
                    VerifyPAN(Trim(strPAN), lnRow)
                End If
                ' After 80 checked rows the session is ended. For example, if the count stood at
                ' 78 from an earlier run, this batch stops after two more rows.
                If intCount = 80 Then
                    intCount = 0
                    MsgBox("80 PAN Verification Completed for Single Login Session. For further remaining PAN Verification Again Login with Captcha and Click on PAN Verification", MsgBoxStyle.Information)


                    ' Logs out, then brings the browser to the front with its address bar shown so
                    ' the user can log in again.
                    WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/logout.xhtml")


                    Do While WebBrowser1.Busy
                        Application.DoEvents()
                    Loop
                    Do While WebBrowser1.readyState <> 4
                        Application.DoEvents()
                    Loop

                    WebBrowser1.Visible = True
                    WebBrowser1.ZOrder()
                    WebBrowser1.AddressBar = True
                    WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")
                    Do While WebBrowser1.Busy
                        Application.DoEvents()
                    Loop
                    Do While WebBrowser1.readyState <> 4
                        Application.DoEvents()
                    Loop

                    ' Prefills the login form with the stored user ID, password and TAN. Calling
                    ' onchange fires the page's own handler for the user ID field, and the captcha
                    ' is left for the user.
                    WebBrowser1.Document.Forms.loginForm.elements.userId.Value = strLoginID
                    WebBrowser1.Document.Forms.loginForm.elements.userId.onchange()
                    WebBrowser1.Document.Forms.loginForm.elements.psw.Value = strPassword
                    WebBrowser1.Document.Forms.loginForm.elements.tanpan.Value = lblLoginTAN.Text

                    WebBrowser1.Width = 2000
                    WebBrowser1.Height = 2000

                    ' Clears the flags and saves before leaving, the same way a normal finish
                    ' does, so the rows checked so far are kept.
                    blnPANVerificationProcess = False
                    blnAskbeforeChangingName = False
                    SaveData()
                    Exit Sub
                End If
            End If
        Next lnRow
        ' Normal finish: reset the flags, save the grid, then log out of the portal.
        Me.Cursor = Cursors.Default
        MsgBox("Process completed successfully")
        blnPANVerificationProcess = False
        blnAskbeforeChangingName = False
        SaveData()

        WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/logout.xhtml")

        Exit Sub
' Reached only through Resume from L1. It resets the flags so later edits are not treated as part
' of a batch.
L0:
        blnStop = False
        blnPANVerificationProcess = False
        blnAskbeforeChangingName = False
        Exit Sub
L1:
        MsgBox("Error at frmDeducteeMaster : PANVerificationWithName" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths


    ''' <summary>
    ''' Each hover and leave pair swaps the button's background between the Image and
    ''' BackgroundImage of frmAssesseeIndex.btnImage, so all three buttons share one look.
    ''' </summary>
    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Asks to save only when blnChange is set. Errors are ignored, so the form closes even if
    ''' saving fails.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        On Error Resume Next
        If blnChange Then
            If MsgBox("Do you want to save the changes made in Deductee Master?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveDeducteeMaster()
            End If
        End If
        Me.Close()
    End Sub

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Checks one PAN through the driver object and updates grid row lnRow. Each fixed Sleep gives
    ''' the page time to react before the next driver call.
    ''' </summary>
    Public Sub VerifyPANByChrome(strPAN As String, lnRow As Integer)

        Me.Cursor = Cursors.WaitCursor

        Dim strLoginID As String = lblLoginUserID.Text
        Dim strPassword As String = lblLoginPassword.Text
        Dim pageSource As New HTMLDocument

        If strLoginID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details in main index.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        System.Threading.Thread.Sleep(1000)

        ' Clicks an element found by an absolute XPath in the page's first form. Any change to the
        ' page layout makes this path miss.
        driver.ClickByXpath("/html/body/div[1]/div[4]/form[1]/div/div/table/tbody/tr[5]/td/table/tbody/tr/td[2]/input")
        System.Threading.Thread.Sleep(1000)
        driver.WaitForElementById("pannumber", 100)
        System.Threading.Thread.Sleep(1000)
        driver.PerformsendKeysById("pannumber", UCase(Trim(strPAN)))

        ' The form type follows the return type option: salary 24Q, non-salary 26Q, non-resident
        ' 27Q, TCS 27EQ, and AIR or 26QB use 26Q. If several are checked, the last matching line
        ' wins.
        If optSalary.Checked Then driver.PerformDropdownselectByValueById("frmType1", "24Q")
        If optNonSalary.Checked Then driver.PerformDropdownselectByValueById("frmType1", "26Q")
        If optNonResidence.Checked Then driver.PerformDropdownselectByValueById("frmType1", "27Q")
        If optTCS.Checked Then driver.PerformDropdownselectByValueById("frmType1", "27EQ")
        If radAIR.Checked Or rad26QB.Checked Then driver.PerformDropdownselectByValueById("frmType1", "26Q")

        driver.PerformRadioClickById("clickGo1")

        ' Waits for the result, at most about 30 seconds.
        Dim intWait As Integer = 0
        ' Stops polling as soon as an element with id name appears.
        Do Until driver.CheckForControlByXpath("//*[@id='name']") Or intWait >= 60
            System.Threading.Thread.Sleep(500)
            intWait += 1
        Loop
        System.Threading.Thread.Sleep(2000)

        Dim strStatus As String = ""
        Dim strName As String = ""
        Dim objElementCollection As IHTMLElementCollection
        objElementCollection = DirectCast(pageSource, DispHTMLDocument).getElementsByName("status")
        For Each element As IHTMLElement In objElementCollection
            If IsNothing(element.innerText) Then Continue For
            strStatus = element.innerText.ToString
        Next

        Dim strmystatus As String
        strmystatus = driver.GetTextByClassName("userList")
        If strmystatus.ToString.ToUpper.Contains("INOPERATIVE") Then
            Dim blnInoperative As Boolean = True
        End If


        ' The status and name are read from the driver's page by element id. These values decide
        ' which branch below applies.
        strStatus = driver.GetTextById("status")
        strName = driver.GetTextById("name")
        Dim strPANGiven As String = driver.GetTextById("pannumber")

        System.Threading.Thread.Sleep(200)

        ' A name with any of the three accepted status texts counts as valid. Any other status,
        ' such as lowercase "valid", falls through every branch and leaves the row unchanged.
        If strName <> "" And (strStatus = "VALID" Or strStatus = "Active" Or strStatus = "Valid and Operative") Then
            If blnOnlyPANVerification = False Then
                If blnAskbeforeChangingName Then
                    ' The grid name is uppercased but strName is not. A grid "ram kumar" matches a
                    ' portal "RAM KUMAR", but not a portal "Ram Kumar", which triggers the prompt.
                    If UCase(sprDeducteeMaster_Sheet1.Cells(lnRow, 4).Text.Trim) <> strName Then
                        If MsgBox("Do you want to change the Old Name: " & sprDeducteeMaster_Sheet1.Cells(lnRow, 4).Text & " To New Name as per PAN :" & strName & " For PAN: " & strPAN, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sprDeducteeMaster_Sheet1.Cells(lnRow, 4).Text = Trim(strName)
                        End If
                    End If
                Else
                    sprDeducteeMaster_Sheet1.Cells(lnRow, 4).Text = Trim(strName)
                End If
            End If
            System.Threading.Thread.Sleep(200)
            ' Marks the row as verified in column 1, turns the name and PAN cells green and stamps
            ' column 24 with the check time.
            sprDeducteeMaster_Sheet1.Cells(lnRow, 1).Value = 1
            sprDeducteeMaster_Sheet1.Cells(lnRow, 4).BackColor = Color.LightGreen
            sprDeducteeMaster_Sheet1.Cells(lnRow, 5).BackColor = Color.LightGreen

            sprDeducteeMaster_Sheet1.Cells(lnRow, 24).Text = Date.Now.ToString()

        ElseIf strName <> "" And strStatus = "" Then
            sprDeducteeMaster_Sheet1.Cells(lnRow, 23).Value = 1   'For Marking the Deductee as InValid i.e Active but not operative 
            sprDeducteeMaster_Sheet1.Cells(lnRow, 4).BackColor = Color.Red
            sprDeducteeMaster_Sheet1.Cells(lnRow, 5).BackColor = Color.Red
            sprDeducteeMaster_Sheet1.Cells(lnRow, 24).Text = Date.Now.ToString()


        ElseIf strName <> "" And strStatus = "Invalid" Then
            ' An Invalid result only turns the cells pink and stamps the time. The name is kept
            ' and column 1 stays unmarked.
            sprDeducteeMaster_Sheet1.Cells(lnRow, 4).BackColor = Color.LightPink
            sprDeducteeMaster_Sheet1.Cells(lnRow, 5).BackColor = Color.LightPink
            sprDeducteeMaster_Sheet1.Cells(lnRow, 24).Text = Date.Now.ToString()
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' WebBrowser1 must already show the fully loaded verification page, because the caller waits
    ''' for that before calling here.
    ''' </summary>
    Private Sub VerifyPAN(ByVal strPAN As String, ByVal lnRow As Integer)


        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor

        Dim strLoginID As String = lblLoginUserID.Text
        Dim strPassword As String = lblLoginPassword.Text
        If strLoginID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details in main index.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        Else

            On Error Resume Next

            Me.Cursor = Cursors.WaitCursor

            Dim pageSource As New HTMLDocument
            Dim objElementCollection As IHTMLElementCollection

            ' Works on the live DOM of the loaded page, so the values set below go straight into
            ' the form that gets submitted.
            pageSource = WebBrowser1.Document

            ' The PAN is written to fields named pannumber and pan, so whichever name the page
            ' uses gets the value.
            objElementCollection = DirectCast(pageSource, DispHTMLDocument).getElementsByName("pannumber")
            For Each element As IHTMLElement In objElementCollection
                element.setAttribute("value", UCase(Trim(strPAN)), 1)
            Next
            objElementCollection = DirectCast(pageSource, DispHTMLDocument).getElementsByName("pan")
            For Each element As IHTMLElement In objElementCollection
                element.setAttribute("value", UCase(Trim(strPAN)), 1)
            Next

            ' Uses the same form type mapping as VerifyPANByChrome. If several options are
            ' checked, the later setAttribute call wins.
            objElementCollection = DirectCast(pageSource, DispHTMLDocument).getElementsByName("frmType1")
            For Each element As IHTMLElement In objElementCollection
                If optSalary.Checked Then element.setAttribute("value", "24Q", 1)
                If optNonSalary.Checked Then element.setAttribute("value", "26Q", 1)
                If optNonResidence.Checked Then element.setAttribute("value", "27Q", 1)
                If optTCS.Checked Then element.setAttribute("value", "27EQ", 1)
                If radAIR.Checked Or rad26QB.Checked Then element.setAttribute("value", "26Q", 1)
            Next

            ' Sets the button value to Go and clicks it, which submits the form in the page.
            objElementCollection = DirectCast(pageSource, DispHTMLDocument).getElementsByName("clickGo1")
            For Each element As IHTMLElement In objElementCollection
                element.setAttribute("value", "Go", 1)
                element.click()
            Next

            ' The result is read after a fixed 3-second pause instead of polling, so a slower
            ' reply is read from whatever the DOM holds at that moment.
            System.Threading.Thread.Sleep(3000)

            Dim strStatus As String
            strStatus = ""
            ' If several elements are named status, the last one with text wins.
            objElementCollection = DirectCast(pageSource, DispHTMLDocument).getElementsByName("status")
            For Each element As IHTMLElement In objElementCollection
                If IsNothing(element.innerText) Then Continue For
                strStatus = element.innerText.ToString
            Next

            ' With no status element found, table cells are scanned instead. A cell containing
            ' both "Valid and" and "Inoperative" becomes the status "Valid and Inoperative".
            If String.IsNullOrEmpty(strStatus) Then
                objElementCollection = DirectCast(pageSource, DispHTMLDocument).getElementsByTagName("td")
                For Each element As IHTMLElement In objElementCollection
                    If IsNothing(element.innerText) Then Continue For
                    If element.innerText.Contains("Inoperative") And element.innerText.Contains("Valid and") Then
                        strStatus = "Valid and Inoperative"
                    End If
                Next
            End If

            Dim strName As String
            ' strName takes the text of the last element named name. If there is none, it stays
            ' Nothing, which compares equal to "" below, so no branch applies.
            objElementCollection = DirectCast(pageSource, DispHTMLDocument).getElementsByName("name")
            For Each element As IHTMLElement In objElementCollection
                strName = element.innerText.ToString
            Next

            ' For example, status "Valid and Operative" with a name turns the row green, marks
            ' column 1 and may rewrite the name, subject to the two flags.
            If strName <> "" And (strStatus = "VALID" Or strStatus = "Active" Or strStatus = "Valid and Operative") Then
                If blnOnlyPANVerification = False Then
                    If blnAskbeforeChangingName Then
                        If UCase(sprDeducteeMaster_Sheet1.Cells(lnRow, 4).Text.Trim) <> strName Then
                            If MsgBox("Do you want to change the Old Name: " & sprDeducteeMaster_Sheet1.Cells(lnRow, 4).Text & " To New Name as per PAN :" & strName & " For PAN: " & strPAN, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                sprDeducteeMaster_Sheet1.Cells(lnRow, 4).Text = Trim(strName)
                            End If
                        End If
                    Else
                        sprDeducteeMaster_Sheet1.Cells(lnRow, 4).Text = Trim(strName)
                    End If
                End If

                System.Threading.Thread.Sleep(200)

                sprDeducteeMaster_Sheet1.Cells(lnRow, 1).Value = 1
                sprDeducteeMaster_Sheet1.Cells(lnRow, 4).BackColor = Color.LightGreen
                sprDeducteeMaster_Sheet1.Cells(lnRow, 5).BackColor = Color.LightGreen
                sprDeducteeMaster_Sheet1.Cells(lnRow, 24).Text = Date.Now.ToString()

            ElseIf strName <> "" And strStatus = "Valid and Inoperative" Then
                sprDeducteeMaster_Sheet1.Cells(lnRow, 23).Value = 1   'For Marking the Deductee as InValid i.e Active but not operative 
                sprDeducteeMaster_Sheet1.Cells(lnRow, 4).BackColor = Color.Red
                sprDeducteeMaster_Sheet1.Cells(lnRow, 5).BackColor = Color.Red
                sprDeducteeMaster_Sheet1.Cells(lnRow, 24).Text = Date.Now.ToString()


            ElseIf strName <> "" And strStatus = "Invalid" Then
                sprDeducteeMaster_Sheet1.Cells(lnRow, 4).BackColor = Color.LightPink
                sprDeducteeMaster_Sheet1.Cells(lnRow, 5).BackColor = Color.LightPink
                sprDeducteeMaster_Sheet1.Cells(lnRow, 24).Text = Date.Now.ToString()
            End If

            Me.Cursor = Cursors.Default

        End If

    End Sub

#Enable Warning BC42105 ' Function doesn't return a value on all code paths


End Class
