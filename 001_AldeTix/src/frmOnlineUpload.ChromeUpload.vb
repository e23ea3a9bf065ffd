' Opens help pages for the tax-deduction e-filing service, themes and prefills the upload form
' from frmAssesseeIndex, and drives a browser through the income-tax portal to file a 15G/15H
' declaration or a TDS statement. The Load handler copies the TAN, user ID, password and financial
' year into this form and ticks the e-filing option and the browser check box, so by default
' Submit goes to OnlineUploadByChrome. That method reads those controls plus cboFormName,
' cboQuarter, cboReturnType and the label texts, and steps the portal through fixed XPaths with
' short sleeps between clicks. strWebbrowser chooses the driver and is passed again when the
' driver is disposed. blnNoTheme decides whether the buttons get the theme image.
Imports System.Threading
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Interactions
Partial Public Class frmOnlineUpload
    Inherits System.Windows.Forms.Form

#Region "LinkButtonClick"

    ''' <summary>
    ''' Passes the page address to explorer, which opens it with the system's default handler. With
    ''' On Error Resume Next, a failure to start the process is ignored and nothing is shown. The
    ''' other link handlers below work the same way.
    ''' </summary>
    Private Sub lnkIntroduction_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIntroduction.LinkClicked
        On Error Resume Next

        Call Shell("explorer https://www.tin-nsdl.com/etds-etcs/eTDS-onlineintro.php", AppWinStyle.MaximizedFocus)

    End Sub

    ''' <summary>
    ''' This one handler serves two link labels, so both links open the same registration page.
    ''' </summary>
    Private Sub lnkRegistration_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRegistration.LinkClicked, lnkRegisterOnline.LinkClicked
        On Error Resume Next

        Call Shell("explorer https://www.tin-nsdl.com/etds-etcs/etd-onlineproc.php", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lnlAuthorisation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlAuthorisation.LinkClicked
        On Error Resume Next

        Call Shell("explorer https://www.tin-nsdl.com/etds-etcs/etd-AR.php", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lnkRenewalDSC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRenewalDSC.LinkClicked
        On Error Resume Next

        Call Shell("explorer https://www.tin-nsdl.com/etds-etcs/etd-rudsc.php", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lnlRegistrationStatus_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlRegistrationStatus.LinkClicked
        On Error Resume Next

        Call Shell("explorer https://onlineservices.tin.egov-nsdl.com/TIN/statusCheckForOrg.do", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lnkAccountManagement_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAccountManagement.LinkClicked
        On Error Resume Next

        Call Shell("explorer https://www.tin-nsdl.com/etds-etcs/etd-account-manage.php", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lnkUploadCharges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUploadCharges.LinkClicked
        On Error Resume Next

        Call Shell("explorer https://www.tin-nsdl.com/etds-etcs/etd-metering.php", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lnkUploadProcedure_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUploadProcedure.LinkClicked
        On Error Resume Next

        Call Shell("explorer https://www.tin-nsdl.com/etds-etcs/etd-upload-procedure.php", AppWinStyle.MaximizedFocus)

    End Sub

#End Region

#Region "Form Control"

    ''' <summary>
    ''' Fills the form from frmAssesseeIndex each time it loads, so that form must already hold the
    ''' login ID, password, TAN and year when this one opens.
    ''' </summary>
    Private Sub frmOnlineUpload_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        ' The form background is always themed, but the buttons take the theme image only when
        ' themes are on.
        If blnNoTheme = False Then

            btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnSubmit.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnViewReturn.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnDSCDIT.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnViewReturnIE.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        End If
        txtUserID.Text = frmAssesseeIndex.txtTDSLoginID.Text
        ' radEfiling and chkChrome are set at the end of loading. With both ticked,
        ' btnSubmit_Click goes to the browser automation instead of NSDLLogin.
        radEfiling.Checked = True
        txtLoginPassword.Text = frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        txtFVUVersion.Text = "FVU " & ("1.2".ToString)
        cboReturnType.Text = "Regular"
        Call cboFY.Items.AddRange(strAYList)
        ' Shortens the year text by dropping the century after the dash, so "2024-2025" becomes
        ' "2024-25". The TDS branch later reads the last two characters of this text as the year
        ' number.
        cboFY.Text = frmAssesseeIndex.cboFY.Text.Replace("-20", "-")
        Me.Text = Me.Text & "- " & strAssesseeName
        chkChrome.Checked = True
    End Sub

#End Region

#Region "Button Events"

    ''' <summary>
    ''' Hovering shows the theme's Image as the background, and MouseLeave restores BackgroundImage.
    ''' This pairing is set up for btnClose and btnSubmit.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSubmit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmit.MouseHover
        Me.btnSubmit.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSubmit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmit.MouseLeave
        Me.btnSubmit.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

#End Region

    ''' <summary>
    ''' Runs the whole e-filing session in one browser: log in with the TAN, wait for the dashboard,
    ''' open the forms page, then fill either a 15G/15H declaration or a TDS statement upload. Each
    ''' wait loop returns early if the browser is closed or its URL is empty; DisposeForDriver still
    ''' runs at the end.
    ''' </summary>
    Private Sub OnlineUploadByChrome()

        ' The default is set here so the constructor and DisposeForDriver in the Finally receive
        ' the same non-empty browser name.
        If strWebbrowser = vbNullString Then
            strWebbrowser = "Chrome"
        End If
        ' The driver is built before the Try. If construction throws, the Finally does not run and
        ' the error goes to the caller's On Error Resume Next, which hides it.
        Dim objGenerateCSI As New DriverForAutomation(strWebbrowser)
        Try

        objGenerateCSI.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/login")
        Application.DoEvents()
        Thread.Sleep(500)
        ' The login page is a script-built app, so the code waits for the user-ID field to appear
        ' before it clicks the field and types the TAN.
        objGenerateCSI.WaitForElementById("panAdhaarUserId", 30)
        Thread.Sleep(100)
        objGenerateCSI.ClickById("panAdhaarUserId")
        objGenerateCSI.PerformsendKeysById("panAdhaarUserId", txtTAN.Text)
        Thread.Sleep(500)
        objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-login/div/app-login-page/div/div[2]/div[1]/div[2]/button/span")  'EFILING- Actions Menu ITR -
        ' The body runs at least once, then the loop polls until the portal moves to the password
        ' step. There is no sleep, so it spins on DoEvents. A closed browser or an empty URL
        ' leaves the method early, and the Finally still disposes the driver.
        Do   'for window close
            If objGenerateCSI.DriverClose = True Then
                Exit Sub
            End If
            If objGenerateCSI.Url = "" Then
                Exit Sub
            End If
            Application.DoEvents()            'this one is important line as send keys does not work if we not handle windows message
        Loop Until objGenerateCSI.Url.Contains("password")

        ' Ticks the confirmation box on the password page before the password is typed. The pauses
        ' around the typing give the page time to accept the input.
        objGenerateCSI.ClickByXpath("//*[@id='passwordCheckBox']/div/div")

        Thread.Sleep(500)
        objGenerateCSI.PerformsendKeysById("loginPasswordField", txtLoginPassword.Text)
        Thread.Sleep(1500)
        objGenerateCSI.SelectAndSendEnterkey("loginPasswordField") 'Enter button click

        Thread.Sleep(500)
        objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-login/div/app-password-page/div[1]/div[2]/div[1]/div[5]/button/span") ' EFILING - Actions Menu ITR -

        ' After the password is submitted, an "Access Denied!" page is dismissed through its link
        ' so the dashboard wait below can continue.
        If objGenerateCSI.GetContent("body").ToString.Contains("Access Denied!") Then
            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-access-denied/div/div/div[2]/div[3]/a")
        End If
        ' Waits up to the dashboard and clears two interruptions along the way. If another session
        ' is active, it clicks the second button of the dual-login dialog. On the welcome screen,
        ' it clicks that screen's first button. Each pass waits 800 ms.
        Do Until objGenerateCSI.Url.Contains("dashboard")   'for window close
            If objGenerateCSI.DriverClose = True Then
                Exit Sub
            End If
            If objGenerateCSI.Url = "" Then
                Exit Sub
            End If
            Application.DoEvents()            'this one is important line as send keys does not work if we not handle windows message
            Thread.Sleep(800)

            If objGenerateCSI.GetContent("body").ToString.Contains("Your session is currently active") Then

                objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-login/div/app-password-page/div[4]/app-dual-login/div/div/div/div[3]/button[2]")

            ElseIf objGenerateCSI.Url.Contains("welcomeScreen") Then
                objGenerateCSI.ClickByXpath("//*[@id='maincontentid']/app-dashboard-welcome-screen/div/div/button[1]")
            End If

        Loop

        Thread.Sleep(100)

        ' Waits while the page body still shows "Loading". This loop has no sleep, so it polls as
        ' fast as DoEvents returns.
        Do While objGenerateCSI.GetContent("body").ToString().Contains("Loading")   'for window close
            If objGenerateCSI.DriverClose = True Then
                Exit Sub
            End If
            If objGenerateCSI.Url = "" Then
                Exit Sub
            End If
            Application.DoEvents()            'this one is important line as send keys does not work if we not handle windows message
            If objGenerateCSI.DriverClose = True Then 'Mar 11 2024
                Exit Sub
            End If
        Loop


        ' Scrolls to the top so the navbar and e-File menu items are in view before the clicks
        ' that follow.
        objGenerateCSI.PerformScript("document.body.scrollTop = 0; document.documentElement.scrollTop = 0;")
        Thread.Sleep(300)
        objGenerateCSI.ClickByXpath("//*[@id='e-File']/span")
        objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[2]")
        Thread.Sleep(500)
        objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[1]/span/div/button/span")
        Thread.Sleep(500)
        objGenerateCSI.ClickByXpath("/html/body/div[2]/div[3]/div/div/div/span[1]/span/button")

        ' A fixed six-second pause lets the forms page load before its tab is clicked. No URL or
        ' element wait is used here.
        Thread.Sleep(6000)

        objGenerateCSI.ClickByXpath("//div[@role='tab']//span[contains(normalize-space(),'Forms as per Income Tax Act 2025')]")
        Thread.Sleep(500)
        objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/div/div[1]/div[3]/div/mat-icon")  'Click on Change  
        Thread.Sleep(1000)
        ' 15G and 15H share the search, form-details and year steps. They differ only in the final
        ' accordion layout. Any other form name takes the TDS statement branch.
        If cboFormName.Text = "15G" Or cboFormName.Text = "15H" Then
            objGenerateCSI.PerformsendKeysById("search-form", Trim(cboFormName.Text))
            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("//*[@id='mat-tab-content-0-0']/div/div/div/mat-card/div/div/mat-card/mat-card-content/div/div[2]/span")
            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-select-form-details/div[3]/div[1]/form/mat-card/div[1]/div[2]/div/fieldset/mat-radio-group/mat-radio-button[1]")
            Thread.Sleep(500)
            ' A Regular return clicks the second radio button and any other type clicks the first,
            ' so the order of options on the page matters.
            If cboReturnType.Text = "Regular" Then
                objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-select-form-details/div[3]/div[1]/form/mat-card/div[2]/div/div/fieldset/mat-radio-group/mat-radio-button[2]")
            Else
                objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-select-form-details/div[3]/div[1]/form/mat-card/div[2]/div/div/fieldset/mat-radio-group/mat-radio-button[1]")
            End If
            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-select-form-details/div[3]/div[1]/form/mat-card/div[3]/div/div/mat-form-field/div/div[1]/div[3]/mat-select/div/div[2]") 'Select Financial Year
            Thread.Sleep(500)
            ' Maps the year combo index to a 1-based option. Index n from 0 to 10 clicks
            ' option n + 1. Index -1 also reaches option 1 through i = 1. An index above 10
            ' clicks nothing.
            For i As Short = 0 To 10
                If (i + cboFY.SelectedIndex) = 0 Then
                    objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[1]/span")
                ElseIf i = cboFY.SelectedIndex Then
                    objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[" & (i + 1).ToString & "]")
                End If

            Next i
            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-select-form-details/div[3]/div[1]/form/mat-card/div[4]/div/div/mat-form-field/div/div[1]/div[3]/mat-select/div/div[2]") 'Quater
            Thread.Sleep(500)
            ' In this dropdown, Q1 to Q4 map directly to options 1 to 4. Any other quarter text
            ' clicks nothing, and the page keeps its current choice.
            If cboQuarter.Text = "Q1" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[1]/span")
            ElseIf cboQuarter.Text = "Q2" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[2]/span")
            ElseIf cboQuarter.Text = "Q3" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[3]/span")
            ElseIf cboQuarter.Text = "Q4" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[4]/span")
            End If
            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-select-form-details/div[3]/div[1]/div[3]/div[2]/button") 'PRoceed
            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-instruction-screen/div/div[1]/div/div[1]/div[3]/div[2]/button") 'PRoceed Tile Page
            Thread.Sleep(500)

            ' The two label texts are typed into the declaration's text inputs. The inputs are
            ' located by their position inside the accordion, and those positions differ between
            ' the 15G and 15H layouts.
            Dim strJDetails As String = lblBasicdetails.Text
            Dim strJincomeDetails As String = lblincomeDetails.Text
            If cboFormName.Text = "15G" Then

                Thread.Sleep(1000)
                objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-form15g/div[2]/div[2]/div[2]/mat-accordion/div/mat-expansion-panel/mat-expansion-panel-header/span[1]/div/div") ''15G-Age log And Basic Details
                Thread.Sleep(500)
                objGenerateCSI.PerformXPathSendKey("//*[@id='cdk-accordion-child-7']/div/div[2]/div[2]/div[2]/div[1]/input", strJDetails)
                Thread.Sleep(500)
                objGenerateCSI.PerformXPathSendKey("//*[@id='cdk-accordion-child-7']/div/div[2]/div[4]/div[2]/div[1]/input", strJincomeDetails)
            Else
                objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-form15h/div[2]/div[2]/div[2]/mat-accordion/div/mat-expansion-panel/mat-expansion-panel-header/span[1]/div/div") ''15H-Age log And Basic Details
                Thread.Sleep(500)
                objGenerateCSI.PerformXPathSendKey("//*[@id='cdk-accordion-child-7']/div/div[7]/input", strJDetails)
                Thread.Sleep(500)
                objGenerateCSI.PerformXPathSendKey("//*[@id='cdk-accordion-child-7']/div/div[14]/input", strJincomeDetails)

            End If

        Else   'Click on Form Select


            ' TDS branch: it scrolls up, opens the form chooser, searches for "TDS", picks the
            ' first result, and then clicks proceed on the instruction screen.
            Thread.Sleep(1000)
            objGenerateCSI.PerformScript("document.body.scrollTop = 0; document.documentElement.scrollTop = 0;")
            objGenerateCSI.ClickByXpath("//*[@id='maincontentid']/app-dashboard/app-file-income-tax-forms/div/div[1]/div[3]/div/mat-icon")  'Click on Change  
            objGenerateCSI.PerformsendKeysById("search-form", "TDS")
            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("//*[@id='mat-tab-group-0-content-0']/div/div/div/mat-card/div/div/mat-card/mat-card-content/div/div[2]/span")
            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-instruction-screen/div/div[1]/div/div[1]/div[3]/div[2]/button")

            ' Waits for the instruction screen URL before clicking its proceed button, and then
            ' waits for the statement form URL. Both loops stop early if the browser closes or its
            ' URL is empty.
            Do Until objGenerateCSI.Url.Contains("instructionScreen")   'for window close
                If objGenerateCSI.DriverClose = True Then
                    Exit Sub
                End If
                If objGenerateCSI.Url = "" Then
                    Exit Sub
                End If
                Application.DoEvents()
            Loop

            objGenerateCSI.ClickByXpath("//*[@id='maincontentid']/app-dashboard/app-file-income-tax-forms/app-instruction-screen/div/div[1]/div/div[1]/div[3]/div[2]/button")

            Do Until objGenerateCSI.Url.Contains("simple-forms-1/FTDS")   'for window close
                If objGenerateCSI.DriverClose = True Then
                    Exit Sub
                End If
                If objGenerateCSI.Url = "" Then
                    Exit Sub
                End If
                Application.DoEvents()
            Loop

            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/lib-formnew-ttds-return/div[2]/mat-card/div[1]/div[1]/iec-select/div/div[2]/mat-form-field/div[1]/div/div[2]/mat-select/div") 'Form Select 
            Thread.Sleep(500)
            ' Each form number clicks a fixed option from 2 to 5, so option 1 of this list is
            ' never chosen. A form name not listed here selects nothing.
            If cboFormName.Text = "138" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[2]/span")
            ElseIf cboFormName.Text = "140" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[3]/span")
            ElseIf cboFormName.Text = "144" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[4]/span")
            ElseIf cboFormName.Text = "143" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[5]/span")
            End If

            Thread.Sleep(500)

            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/lib-formnew-ttds-return/div[2]/mat-card/div[5]/div/iec-select/div/div[2]/mat-form-field/div[1]/div/div[2]") 'Financial Year
            Thread.Sleep(500)
            ' The two-character text is converted implicitly to a number. Text that is not numeric
            ' throws here, and the Catch shows the error. Example: "2024-25" gives 25, which
            ' selects option 16.
            Dim sh As Int16 = Microsoft.VisualBasic.Right(cboFY.Text, 2)  'Right (2019-20,2)=20 minus 9 =11
            objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/mat-option[" & (sh - 9).ToString & "]") 'select year
            objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[2]/span") 'Quarter
            Thread.Sleep(500)

            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/lib-formnew-ttds-return/div[2]/mat-card/div[7]/mat-form-field/div[1]/div/div[2]/mat-select/div")
            Thread.Sleep(500)
            ' Here Q1 to Q4 map to options 2 to 5, one place later than in the declaration branch.
            ' Option 1 is never chosen in this list.
            If cboQuarter.Text = "Q1" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[2]/span")
            ElseIf cboQuarter.Text = "Q2" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[3]/span")
            ElseIf cboQuarter.Text = "Q3" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[4]/span")
            ElseIf cboQuarter.Text = "Q4" Then
                objGenerateCSI.ClickByXpath("/html/body/div[2]/div[2]/div/div/mat-option[5]/span")
            End If
            Thread.Sleep(1000)

            ' A revised return also needs the original and previous receipt numbers, typed into
            ' the fields with ids origRrrNo and prevRrrNo. The Regular path fills neither field.
            If cboReturnType.Text = "Regular" Then
                objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/lib-formnew-ttds-return/div[2]/mat-card/div[8]/fieldset/iec-radio/div/div[2]/mat-radio-group/mat-radio-button/div/div/input")
            Else
                objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-formtdsreturns/div[2]/mat-card/div[6]/fieldset/iec-radio/div/div[2]/mat-radio-group/mat-radio-button[2]") 'Revised
                Thread.Sleep(500)
                objGenerateCSI.PerformsendKeysById("origRrrNo", txtOriginalRRRNo.Text)  'Original RRR
                Thread.Sleep(200)
                objGenerateCSI.PerformsendKeysById("prevRrrNo", txtPreviousRRRNo.Text)  'Previous RRR

            End If
            ' Sends the statement file path held in lblfilepath to the file input element. The
            ' next two clicks submit the form and then confirm in the panel that appears.
            objGenerateCSI.PerformsendKeysById("fileInputdocId", lblfilepath.Text)
            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-formtdsreturns/div[2]/div/div[2]/button")
            Thread.Sleep(500)
            objGenerateCSI.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-dashboard/app-file-income-tax-forms/app-formtdsreturns/div[3]/div/div/div[3]/button[1]")
        End If

        Catch ex As Exception
            ' Errors from any step are shown only as their message, and the steps after the
            ' failing one are skipped.
            MsgBox(ex.Message)
        Finally
            ' Runs after the steps above, an early return or an error.
            objGenerateCSI.DisposeForDriver(strWebbrowser)
        End Try

    End Sub

    ''' <summary>
    ''' With On Error Resume Next, an error inside NSDLLogin ends that call silently. Control then
    ''' continues after the call, so the rest of the browser sequence is skipped. OnlineUploadByChrome
    ''' shows its own errors in a message.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        On Error Resume Next

        ' The NSDL option takes priority. E-filing runs only when its option and the browser check
        ' box are both ticked; otherwise a click does nothing.
        If radNSDL.Checked = True Then
            NSDLLogin()
        Else
            If radEfiling.Checked = True Then
                If chkChrome.Checked = True Then
                    OnlineUploadByChrome()
                End If
            End If
        End If

    End Sub
End Class
