' Handlers for the TRACES quick links on this form. The login links first check the demo licence
' and the credential boxes. They then either drive an automated browser through
' DriverForAutomation, when strWebbrowser is non-empty, or fill the login form of the embedded
' browser on frmWebTDSCPC. The online-correction flow logs in, selects year, quarter and form
' type, waits for the KYC page and then hands the driver to FillData, which copies the page's
' values into this form and runs the loaders. Tutorial links go to explorer through Shell, and the
' converter links download a zip into the application folder with DownloadAndExtractZip.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any error jumps to ErrPart, which resumes at ExitPart, so a failure here ends the handler
    ''' without a message.
    ''' </summary>
    Private Sub lblResolutionTracking_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblResolutionTracking.LinkClicked
        On Error GoTo ErrPart

        If LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Software - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        blnTANRegistration = False
        Dim strUserID As String
        Dim strPwd As String
        strUserID = txtUserID.Text
        strPwd = txtPassword.Text
        ' Or evaluates both operands here, and a blank user ID or password stops the handler
        ' before any browser is opened.
        If strUserID = "" Or strPwd = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' strWebbrowser is set by chkChrome_CheckedChanged; when it is empty, the embedded
        ' WebBrowser path below is taken.
        If strWebbrowser <> "" Then
            ResolutionTrackingByChrome()
        Else
            ' This replaces the GoTo handler, so from here any failing line, such as a missing
            ' form element, is skipped and the next field is still filled.
            On Error Resume Next
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/grievancetracking.xhtml")
            ' Messages are pumped until IsBusy clears and then until ReadyState is Complete, so
            ' Document is loaded before the login form is read.
            Do While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            Loop
            Do While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            ' Each value is written to the DOM and followed by the element's onchange so the
            ' page's own scripts see it. The TAN comes from frmAssesseeIndex, not from this form.
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("ded").Checked = True
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("userId").value = strUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("psw").value = strPwd.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
            ' Raising onchange again through the managed HtmlElement repeats the user ID change
            ' event after all three fields are set.
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
        End If
ExitPart:
        Exit Sub
ErrPart:
        Resume ExitPart
    End Sub

    Private Sub GroupBox6_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox6.Enter

    End Sub

    ''' <summary>
    ''' explorer receives the address and opens it with the shell's default handler; On Error Resume
    ''' Next means a failed Shell call is ignored. The tutorial links below work the same way.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOnlineCorrectionResolutionOverbookedChallan.LinkClicked
        On Error Resume Next
        Shell("explorer http://contents.tdscpc.gov.in/docs/E-tutorial%20-Online%20Correction-%20Resolution%20for%20Overbooked%20Challan%20(Movement%20of%20Dedcutee%20Row).pdf", vbMaximizedFocus)
    End Sub

    Private Sub lnkAddChallanToStatement_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddChallanToStatement.LinkClicked
        On Error Resume Next
        Shell("explorer http://contents.tdscpc.gov.in/docs/e-Tutorial%20-Online%20Correction-%20Add%20Challan%20to%20Statement.pdf", vbMaximizedFocus)
    End Sub

    Private Sub lnkAddDeleteSalaryDetail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddDeleteSalaryDetail.LinkClicked
        On Error Resume Next

        Shell("explorer http://contents.tdscpc.gov.in/docs/e-Tutorial%20-Online%20Correction-%20Add%20or%20Delete%20Salary%20Detail(%20Annuexure%202).pdf", vbMaximizedFocus)
    End Sub

    Private Sub lnkOnlineCorrectionPANCorrection_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOnlineCorrectionPANCorrection.LinkClicked
        On Error Resume Next

        Shell("explorer http://contents.tdscpc.gov.in/docs/e-Tutorial%20-%20Online%20Correction-%20PAN%20Correction.pdf", vbMaximizedFocus)
    End Sub

    Private Sub lnkTagReplaceChallan_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTagReplaceChallan.LinkClicked
        On Error Resume Next

        Shell("explorer http://contents.tdscpc.gov.in/docs/e-tutorial%20-Tag%20or%20Replace%20Challan.pdf", vbMaximizedFocus)
    End Sub

    Private Sub lnkAddModifyDeducteeDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddModifyDeducteeDetails.LinkClicked
        On Error Resume Next

        Shell("explorer http://contents.tdscpc.gov.in/docs/E-tutorial%20-Online%20Correction-%20Add%20&%20Modify%20Deductee%20Detail.pdf", vbMaximizedFocus)
    End Sub

    Private Sub lnkMovementOfDeducteeRow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMovementOfDeducteeRow.LinkClicked
        On Error Resume Next

        Shell("explorer http://contents.tdscpc.gov.in/docs/E-tutorial%20-Online%20Correction-%20Movement%20of%20Dedcutee%20Row%20from%20Challan.pdf", vbMaximizedFocus)
    End Sub

    Private Sub lnkPayLPLDLateFiling_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPayLPLDLateFiling.LinkClicked
        On Error Resume Next

        Shell("explorer http://contents.tdscpc.gov.in/docs/e-Tutorial%20-%20Online%20Correction-%20Pay%20220I%20,LP,LD,Interest,%20Late%20Filing,%20Levy.pdf", vbMaximizedFocus)

    End Sub
    ''' <summary>
    ''' Fills user ID, password and TAN with the driver, then pumps messages until the URL contains
    ''' the statement-status page or the URL is empty, and finally disposes the driver.
    ''' </summary>
    Sub Last3MonthStatementStatus()
        Dim driver As New DriverForAutomation(strWebbrowser)
        driver.Navigate("https://www.tdscpc.gov.in/app/ded/prevstmtstatus.xhtml")
        driver.PerformsendKeysById("userId", txtUserID.Text)
        driver.PerformsendKeysById("psw", txtPassword.Text)
        driver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
        ' An empty URL ends the wait instead of looping forever.
        Do While driver.Url().Contains("https://www.tdscpc.gov.in/app/ded/prevstmtstatus.xhtml") = False
            If driver.Url = "" Then Exit Do
            Application.DoEvents()
        Loop
        driver.DisposeForDriver(strWebbrowser)
    End Sub
    ''' <summary>
    ''' The statement-status handler uses the same checks and branches as the resolution-tracking
    ''' one. The embedded path also shows cmdFillData and clears TaxPro_TDS.blnCallFromReturnDetails
    ''' before the login form is filled.
    ''' </summary>
    Private Sub lnkLast3MonthsStatementStatus_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        On Error GoTo ErrPart

        If LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Software - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        blnTANRegistration = False
        Dim strUserID As String
        Dim strPwd As String
        strUserID = txtUserID.Text
        strPwd = txtPassword.Text
        If strUserID = "" Or strPwd = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If strWebbrowser <> "" Then
            Last3MonthStatementStatus()
        Else
            On Error Resume Next
            frmWebTDSCPC.Show()
            frmWebTDSCPC.cmdFillData.Visible = True
            frmWebTDSCPC.BringToFront()
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/prevstmtstatus.xhtml")
            Do While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            Loop
            Do While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            TaxPro_TDS.blnCallFromReturnDetails = False
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("ded").Checked = True
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("userId").value = strUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("psw").value = strPwd.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms.Item("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
        End If
ExitPart:
        Exit Sub
ErrPart:
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Reads assessment year, form type and quarter from the page by XPath and writes them into
    ''' cboFY, cboFormType and cboQuarter. It then runs the receipt, challan and PAN loaders in that
    ''' order and passes the same driver to FillDataTOPage. Under On Error Resume Next, a failing
    ''' line is skipped rather than ending the method.
    ''' </summary>
    Private Sub FillData(ByRef driver As DriverForAutomation)
        On Error Resume Next
        Dim strAssessmentYear As String = ""
        Dim strFormType As String = ""
        Dim strQuarter As String = ""
        Dim LastQuarter As String = ""
        strAssessmentYear = driver.getInnerTextbyXpath("//*[@id='subcontent']/div[3]/p[2]")
        strFormType = driver.getInnerTextbyXpath("//*[@id='subcontent']/div[2]/p[2]")
        strQuarter = driver.getInnerTextbyXpath("/html/body/div[1]/div[4]/form[2]/div/div[4]")
        System.Threading.Thread.Sleep(200)

        ' Only the last character of the quarter text is used, so a text ending in "3" gives "Q3".
        ' Any other ending leaves LastQuarter empty, and the check below then stops the method. If
        ' strQuarter is empty, Substring(-1) throws and the line is skipped, with the same result.
        Select Case strQuarter.Substring(strQuarter.Length - 1)
            Case "1"
                LastQuarter = "Q1"
            Case "2"
                LastQuarter = "Q2"
            Case "3"
                LastQuarter = "Q3"
            Case "4"
                LastQuarter = "Q4"
        End Select
        ' All three values must be non-empty before any combo is changed, so a partly read page
        ' leaves the form untouched.
        If LastQuarter = "" Or strFormType = "" Or strAssessmentYear = "" Then
            MsgBox("Unable to read Financial Year, Form Type or Quarter from the TRACES page.", MsgBoxStyle.Information)
            Exit Sub
        End If
        System.Threading.Thread.Sleep(200)
        lblAssesseeNo.Text = lnAssesseeNo
        ' The financial year is built from the first four characters: "2019-20" gives "2019" & "-"
        ' & (2019 + 1), which is "2019-2020".
        cboFY.Text = strAssessmentYear.Substring(0, 4).ToString & "-" & Val(strAssessmentYear.Substring(0, 4).ToString) + 1
        cboQuarter.Text = LastQuarter
        cboFormType.Text = strFormType
        'Load Receipt number.
        LoadReceiptNumber()
        'Load Challan details.
        LoadChallanDetails(blnRevised)

        ' ------ For Get details Name of Educated and PAN and Deduction amount ONLY FOR FORM - 24Q and 26Q only ---------- 
        LoadPANAmountData(blnRevised)

        'Call Fill Data To Page.
        FillDataTOPage(driver)


ErrPart:
        Exit Sub
        MsgBox("frmWebTDSCPC - FillData : " & vbCrLf & Err.Description)
        Resume ErrPart
    End Sub
    Private Sub lnkDetailsOfUnconsumedChallans_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDetailsOfUnconsumedChallans.LinkClicked
        On Error Resume Next

        NavigateToLink("https://www.tdscpc.gov.in/app/ded/unconschallandetail.xhtml")
    End Sub

    Private Sub lnkRequestChallanCorrection_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRequestChallanCorrection.LinkClicked
        On Error Resume Next
        RequestForOltasChaalanCorrectionByChrome()

    End Sub

    Private Sub lnkTrackOLTASChallanCorrection_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTrackOLTASChallanCorrection.LinkClicked
        On Error Resume Next
        NavigateToLink("https://www.tdscpc.gov.in/app/dea/trackoltascorr.xhtml")

    End Sub
    ''' <summary>
    ''' Runs the same load-and-fill sequence as FillData, but with a hard-coded year, quarter and
    ''' form type, and calls FillDataTOPage without a driver.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.cboFY.Text = "2017-2018"
        Me.cboQuarter.Text = "Q1"
        Me.cboFormType.Text = "27EQ"

        'Load Receipt number.
        LoadReceiptNumber()
        'Load Challan details.
        LoadChallanDetails(blnRevised)

        ' ------ For Get details Name of Educated and PAN and Deduction amount ONLY FOR FORM - 24Q and 26Q only ---------- 
        LoadPANAmountData(blnRevised)

        'Call Fill Data To Page.
        FillDataTOPage()

    End Sub
    ''' <summary>
    ''' Opens a new Chrome session on the download page and then on a direct download address. Two
    ''' 200 ms sleeps separate the steps before the message box is shown.
    ''' </summary>
    Private Sub lnkRunJavaSetting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRunJavaSetting.LinkClicked

        Dim chromeBrowser As New DriverForAutomation("Chrome")
        chromeBrowser.Navigate("https://www.java.com/en/download/manual.jsp")
        System.Threading.Thread.Sleep(200)
        chromeBrowser.Navigate("https://javadl.oracle.com/webapps/download/AutoDL?BundleId=253194_f7fe8e644f724108bdb54139381e29a7")
        System.Threading.Thread.Sleep(200)
        MessageBox.Show("Java download completed successfully. Please install Java on your PC.")


    End Sub

    ''' <summary>
    ''' Uses the same licence and credential checks as the other login links, then passes one fixed
    ''' page address either to DeclarationByChrome or to OpenLinkWithWebBrowser, depending on
    ''' strWebbrowser.
    ''' </summary>
    Private Sub lnkDeclarationLowerTDSForm13_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        On Error GoTo ErrPart

        If LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Software - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If

        blnTANRegistration = False
        If txtUserID.Text = "" Or txtPassword.Text = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If strWebbrowser <> "" Then
            DeclarationByChrome("https://www.tdscpc.gov.in/app/ded/declarationAddLowerTds.xhtml")
        Else
            OpenLinkWithWebBrowser("https://www.tdscpc.gov.in/app/ded/declarationAddLowerTds.xhtml")
        End If
ExitPart:
        Exit Sub
ErrPart:
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' An expired demo licence only shows the message; any other licence opens the converter
    ''' download through explorer.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        On Error Resume Next
        If LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Software - 0000-0000000", MsgBoxStyle.Information)
        Else
            Shell("explorer https://products.peldedor.example/Temp/TRACES-PDF-Converter_Form16PartB.zip", vbMaximizedFocus)
        End If
    End Sub

    Private Sub lblemSigner_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblemSigner.LinkClicked
        Shell("explorer https://products.peldedor.example/Temp/TRACES-WebSigner.zip", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' The wait cursor is shown while clsDownload.ChromeDownload runs and is restored before the
    ''' confirmation message.
    ''' </summary>
    Private Sub lblChromeDriver_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.Cursor = Cursors.WaitCursor
        Dim objDownload As New clsDownload
        objDownload.ChromeDownload()
        Me.Cursor = Cursors.Default
        ShowMessage("Chrome Driver Update Successfully.")
    End Sub

    ''' <summary>
    ''' Try/Finally disposes the driver on every exit, including each Exit Sub taken when the URL
    ''' turns empty, and any exception from FillData.
    ''' </summary>
    Public Sub RequestForOnlineCorrectionByChrome()
        Dim driver As New DriverForAutomation(strWebbrowser)
        Try
        driver.Navigate("https://www.tdscpc.gov.in/app/ded/crrctnwelcome.xhtml")
        driver.PerformsendKeysById("userId", txtUserID.Text)
        driver.PerformsendKeysById("psw", txtPassword.Text)
        driver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
        ' Blocks, pumping messages, until the URL contains the correction welcome page; an empty
        ' URL leaves the method.
        Do While driver.Url().Contains("https://www.tdscpc.gov.in/app/ded/crrctnwelcome.xhtml") = False
            If driver.Url = "" Then Exit Sub
            Application.DoEvents()
        Loop
        ' Proceed is clicked only when the heading matches this exact notice text; any other
        ' wording skips the click and goes straight to the dropdowns.
        If driver.getInnerTextbyXpath("/html/body/div[3]/div[2]/h3") = "As you do not have registered digital signature, you are permissible to apply Challan Correction,Interest payment and Add Challan to statement. Please click on Proceed to agree" Then
            driver.ClickByXpath("/html/body/div[3]/div[3]/div/button[1]")
        End If
        System.Threading.Thread.Sleep(100)
        ' The year dropdown value is the first four characters of cboFYCorrection, for example
        ' "2019" from "2019-2020".
        driver.PerformDropdownselectByValueById("finYr", Strings.Left(cboFYCorrection.Text, 4))

        ' The quarter value is its last digit plus two: "Q3" gives Val("3") + 2 = 5, so Q1 to Q4
        ' map to 3 to 6.
        driver.PerformDropdownselectByValueById("qrtr", Val(Strings.Right(cboQuarterCorrection.Text, 1)) + 2)
        driver.PerformDropdownselectByValueById("frmType", cboFormCorrection.Text)
        driver.PerformDropdownselectByValueById("status", 1)

        ' After the selections, waits for a URL containing kyc3form. When the KYC label shows the
        ' digital-signature option, it also waits for a URL carrying kycEntryFrm=NORMAL_KYC before
        ' FillData runs.
        Do While driver.Url().Contains("kyc3form") = False
            If driver.Url = "" Then Exit Sub
            Application.DoEvents()
        Loop
        If driver.getInnerTextbyXpath("/html/body/div[1]/div[4]/form/div[1]/table/tbody/tr/td[1]/label") = "Digital Signature supported KYC validation" Then
            Do While driver.Url().Contains("kycEntryFrm=NORMAL_KYC") = False
                If driver.Url = "" Then Exit Sub
                Application.DoEvents()
            Loop
        End If

        FillData(driver)

        Finally
            driver.DisposeForDriver(strWebbrowser)
        End Try
    End Sub

    ''' <summary>
    ''' The choice is stored with AddUpdateApplicationSetting and also copied to strWebbrowser at
    ''' once, so the next link click already takes the matching browser path.
    ''' </summary>
    Private Sub chkChrome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChrome.CheckedChanged
        If chkChrome.Checked = True Then

            AddUpdateApplicationSetting("DefaultWebBrowser", "Chrome")
            strWebbrowser = "Chrome"
        Else
            strWebbrowser = ""
            AddUpdateApplicationSetting("DefaultWebBrowser", "")

        End If
    End Sub


    ''' <summary>
    ''' Downloads zipUrl to a fixed temporary file in the startup folder, creates extractPath if
    ''' needed, extracts there and deletes the zip. Any exception shows the message and returns
    ''' False, and the temporary zip is then left in place.
    ''' </summary>
    Public Function DownloadAndExtractZip(zipUrl As String, extractPath As String) As Boolean
        Dim zipFilePath As String = Path.Combine(Application.StartupPath & "\", "downloaded_temp.zip")
        Try
            ' Download the zip file
            Using client As New WebClient()
                client.DownloadFile(zipUrl, zipFilePath)
            End Using

            ' Extract the zip file
            If Not Directory.Exists(extractPath) Then
                Directory.CreateDirectory(extractPath)
            End If

            ' ExtractToDirectory throws if an extracted file already exists in the target, which
            ' is why the callers delete an existing jar before calling.
            ZipFile.ExtractToDirectory(zipFilePath, extractPath)

            ' Delete the zip file after extraction
            File.Delete(zipFilePath)

            Return True
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Download Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Logs in on the main login page and waits until the URL is exactly the application root. An
    ''' empty URL disposes the driver and leaves. It then clicks a menu entry and a submenu entry,
    ''' with 300 ms pauses, and disposes the driver.
    ''' </summary>
    Private Sub lnkTBR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTBR.LinkClicked

        Dim driver As New DriverForAutomation(strWebbrowser)
        driver.Navigate("https://www.tdscpc.gov.in/app/login.xhtml")
        driver.PerformsendKeysById("userId", txtUserID.Text)
        driver.PerformsendKeysById("psw", txtPassword.Text)
        driver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)

        Do

            If driver.Url() = "" Then driver.DisposeForDriver(strWebbrowser) : Exit Sub
            Application.DoEvents()
        Loop Until driver.Url() = "https://www.tdscpc.gov.in/app/"
        System.Threading.Thread.Sleep(300)
        driver.ClickByXpath("//*[@id='cssdropdown']/li[6]/div/a/span[2]")

        System.Threading.Thread.Sleep(300)
        driver.ClickByXpath("/html/body/div[1]/div[1]/div[4]/ul/li[6]/ul/li[4]")

        System.Threading.Thread.Sleep(300)
        driver.DisposeForDriver(strWebbrowser)

    End Sub

    ''' <summary>
    ''' Same licence gate as the Form 16 Part B converter link, opening a different zip through
    ''' explorer.
    ''' </summary>
    Private Sub lnkTBR1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTBR1.LinkClicked

        On Error Resume Next
        If LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Software - 0000-0000000", MsgBoxStyle.Information)
        Else
            Shell("explorer https://Products.peldedor.example/Temp/TRACES-PDF-CONVERTER-TBR.zip", vbMaximizedFocus)
        End If
    End Sub

    ''' <summary>
    ''' If the jar already exists, the user may keep it (No leaves the handler) or have it deleted
    ''' so extraction can write a fresh copy into the startup folder.
    ''' </summary>
    Private Sub LinkPartB_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim zipUrl As String = "https://products.peldedor.example/Temp/TRACES-PDF-CONVERTER16B.zip"
        Dim extractPath As String = Application.StartupPath ' Folder where the ZIP will be extracted
        If System.IO.File.Exists(Application.StartupPath & "\TRACES-PDF-CONVERTER16B.jar") Then
            If ShowDialogMSG("TRACES-PDF-CONVERTER16B.jar file already exist.Do you want to download it again?") = Windows.Forms.DialogResult.No Then Exit Sub
            System.IO.File.Delete(Application.StartupPath & "\TRACES-PDF-CONVERTER16B.jar")
        End If
        If DownloadAndExtractZip(zipUrl, extractPath) Then
            ShowMessage("ZIP downloaded and extracted successfully! in " & Application.StartupPath & "\")
        Else
            ShowMessage("Failed to download or extract the ZIP.")
        End If
    End Sub
    ''' <summary>
    ''' Follows the same flow as the Part B link for the Part A converter zip, with extractPath
    ''' given a trailing backslash.
    ''' </summary>
    Private Sub LinkPartA_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim zipUrl As String = "https://products.peldedor.example/Temp/TRACES-PDF-CONVERTER16.zip"
        Dim extractPath As String = Application.StartupPath & "\" ' Folder where the ZIP will be extracted
        If System.IO.File.Exists(Application.StartupPath & "\TRACES-PDF-CONVERTER16.jar") Then
            If ShowDialogMSG("TRACES-PDF-CONVERTER16.jar file already exist.Do you want to download it again?") = Windows.Forms.DialogResult.No Then Exit Sub
            System.IO.File.Delete(Application.StartupPath & "\TRACES-PDF-CONVERTER16.jar")
        End If
        If DownloadAndExtractZip(zipUrl, extractPath) Then
            ShowMessage("ZIP downloaded and extracted successfully! in " & Application.StartupPath & "\")
        Else
            ShowMessage("Failed to download or extract the ZIP.")
        End If
    End Sub
End Class
