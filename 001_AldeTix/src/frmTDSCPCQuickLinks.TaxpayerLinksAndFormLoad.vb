' Provides a form of quick links that open pages of the TRACES portal and prefill their login
' fields, using either the taxpayer credentials or the deductor (TAN) credentials. Load copies
' credentials, TAN, financial year and styling from frmAssesseeIndex and from the application
' settings. Each link handler first checks the licence and that both credentials are filled in.
' When strWebbrowser is set, it hands off to a ByChrome routine that drives an external browser
' through DriverForAutomation. Otherwise it shows frmWebTDSCPC, waits with DoEvents until the page
' has loaded in WebBrowser1, and writes the values into the page's loginForm.
Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub



    ''' <summary>
    ''' Taxpayer login link: checks the licence, needs both the taxpayer ID and the password, then
    ''' opens the login page either by browser automation or in the embedded browser and fills in
    ''' the user ID, password and PAN.
    ''' </summary>
    Private Sub lblTaxPayerLogin_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblTaxPayerLogin.LinkClicked
        On Error GoTo ErrorHandler
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf &
                  "Contact Northwind Tax Software - 0000-5550100", vbInformation)
            GoTo EventExitHandler
        End If
        ' Cleared on every path that gets past the licence check, including the automation path.
        blnTANRegistration = False
        Dim struserID As String = txtTaxpayerID.Text
        Dim strPassword As String = txtTaxPayerPassword.Text

        ' Or checks both sides, so an empty ID or an empty password is enough to show the message
        ' and stop before any browser work.
        If struserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for Tax Payers Login on www.tdscpc.gov.in. Please provide the details.", vbInformation)
            GoTo EventExitHandler
        End If

        ' Any non-empty browser name picks the automation route, and the embedded browser form is
        ' then never shown.
        If strWebbrowser <> "" Then
            TaxPayerLoginByChrome()
            GoTo EventExitHandler
        End If

        ' From here on each failing line is skipped rather than jumping to ErrorHandler. If the
        ' page has no loginForm or is missing a field, the remaining assignments are still tried
        ' and the handler ends without a message.
        On Error Resume Next

        frmWebTDSCPC.Show()

        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True

        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/login.xhtml")

        ' Two waits in turn: first until the control stops being busy, then until ReadyState is
        ' Complete. DoEvents keeps the UI thread pumping so the navigation can progress, and
        ' neither loop has a time limit.
        While (frmWebTDSCPC.WebBrowser1.IsBusy)
            Application.DoEvents()
        End While
        Do Until frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = txtTaxpayerID.Text
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = txtTaxPayerPassword.Text
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange

        ' The PAN comes from frmAssesseeIndex, not from a field on this form.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtPAN.Text
EventExitHandler:
        Exit Sub
ErrorHandler:
        Resume EventExitHandler

    End Sub


    ''' <summary>
    ''' Opens the 26AS page in the automated browser, selects the "tpay" radio button, and types the
    ''' taxpayer ID, password and assessee PAN. It then calls DisposeForDriver with the same browser
    ''' name that was used to create the driver.
    ''' </summary>
    Sub View26ASByChrome()

        Dim selenium As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        selenium.Navigate("https://www.tdscpc.gov.in/app/tap/view26AS.xhtml")

        selenium.PerformRadioClickById("tpay")
        selenium.PerformsendKeysById("userId", txtTaxpayerID.Text)
        selenium.PerformsendKeysById("psw", txtTaxPayerPassword.Text)

        selenium.PerformsendKeysById("tanpan", frmAssesseeIndex.txtPAN.Text)

        selenium.DisposeForDriver(strWebbrowser)

    End Sub
    ''' <summary>
    ''' Same sequence as the taxpayer login link, but it targets the 26AS page and does not bring
    ''' the browser form to the front.
    ''' </summary>
    Private Sub lblView26AS_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblView26AS.LinkClicked

        On Error GoTo ErrorHandler
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf &
                  "Contact Northwind Tax Software - 0000-5550100", vbInformation)
            GoTo EventExitHandler
        End If
        blnTANRegistration = False
        Dim struserID As String = txtTaxpayerID.Text
        Dim strPassword As String = txtTaxPayerPassword.Text

        If struserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for Tax Payers Login on www.tdscpc.gov.in. " & vbCrLf &
                "Please provide the details.", vbInformation)
            GoTo EventExitHandler
        End If
        If strWebbrowser <> "" Then
            View26ASByChrome()
            GoTo EventExitHandler
        End If

        On Error Resume Next

        frmWebTDSCPC.Show()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True

        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/tap/view26AS.xhtml")
        While (frmWebTDSCPC.WebBrowser1.IsBusy)
            Application.DoEvents()
        End While
        Do Until frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = txtTaxpayerID.Text
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = txtTaxPayerPassword.Text
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtPAN.Text
EventExitHandler:
        Exit Sub
ErrorHandler:

        Resume EventExitHandler
    End Sub

    ''' <summary>
    ''' Same steps as View26ASByChrome, but on the Form 16B download page.
    ''' </summary>
    Sub Download16BByChrome()

        Dim selenium As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        selenium.Navigate("https://www.tdscpc.gov.in/app/tap/download16b.xhtml")

        selenium.PerformRadioClickById("tpay")
        selenium.PerformsendKeysById("userId", txtTaxpayerID.Text)
        selenium.PerformsendKeysById("psw", txtTaxPayerPassword.Text)

        selenium.PerformsendKeysById("tanpan", frmAssesseeIndex.txtPAN.Text)
        selenium.DisposeForDriver(strWebbrowser)


    End Sub


    ''' <summary>
    ''' Unlike the other taxpayer links, this one first reloads both credential boxes from
    ''' frmAssesseeIndex. Anything typed into them on this form is therefore replaced before
    ''' validation.
    ''' </summary>
    Private Sub lblDownload16B_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblDownload16B.LinkClicked
        On Error GoTo ErrorHandler
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf &
                  "Contact Northwind Tax Software - 0000-5550100", vbInformation)
            GoTo EventExitHandler
        End If
        blnTANRegistration = False
        txtTaxpayerID.Text = frmAssesseeIndex.txtTaxPayerID.Text
        txtTaxPayerPassword.Text = frmAssesseeIndex.txtTaxPayerPassword.Text
        Dim struserID As String = txtTaxpayerID.Text
        Dim strPassword As String = txtTaxPayerPassword.Text

        If struserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for Tax Payers Login on www.tdscpc.gov.in. " & vbCrLf &
                  "Please provide the details.", vbInformation)
            GoTo EventExitHandler
        End If

        If strWebbrowser <> "" Then
            Download16BByChrome()
            GoTo EventExitHandler
        End If


        On Error Resume Next
        frmWebTDSCPC.Show()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True

        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/tap/download16b.xhtml")
        While (frmWebTDSCPC.WebBrowser1.IsBusy)
            Application.DoEvents()
        End While
        i = 0
        Do Until frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
3:
        ' Runs the busy and ready waits a second time, so a load that starts after the first
        ' Complete is also waited out. Both loops count their passes in i.
        While (frmWebTDSCPC.WebBrowser1.IsBusy)
            If i > 1500 Then
            End If
            Application.DoEvents()
            i = i + 1
        End While
        i = 1
        Do Until frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
            i = i + 1
        Loop

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = txtTaxpayerID.Text
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = txtTaxPayerPassword.Text
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtPAN.Text
EventExitHandler:
        Exit Sub
ErrorHandler:
        Resume EventExitHandler
    End Sub


    ''' <summary>
    ''' Changes masking only for the TRACES deductor password box, not for the taxpayer password.
    ''' Assigning an empty string gives a null character, which shows the text unmasked.
    ''' </summary>
    Private Sub chkShowPassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPassword.CheckedChanged
        If chkShowPassword.Checked Then
            txtPassword.PasswordChar = ""
        Else
            txtPassword.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' Hides the form and then closes it.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Visible = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hands the tutorial document address to explorer, which opens it with the system's default
    ''' handler. Any failure to launch it is ignored.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        On Error Resume Next
        Shell("explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20Migrated%20Deductor%20Registration%20and%20Login.pdf", vbNormalFocus)
    End Sub

    Private Sub cmdSubmittTANRegistration_Click(sender As Object, e As EventArgs) Handles cmdSubmittTANRegistration.Click


    End Sub

    Private Sub cmdSubmittRequestConsolidate_Click(sender As Object, e As EventArgs) Handles cmdSubmittRequestConsolidate.Click

    End Sub

    ''' <summary>
    ''' Prepares the form from frmAssesseeIndex and the settings table. Any error shows a message
    ''' naming this handler and skips the remaining steps, including CheckForRevised.
    ''' </summary>
    Private Sub frmTDSCPCQuickLinks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        ' The DefaultWebBrowser row is looked up twice with the same filter. Only "Chrome" changes
        ' a control; any other value leaves chkChrome as it was.
        If dsApplicationSetting.Tables(0).Select("KeyName ='DefaultWebBrowser'").Length > 0 Then
            Dim strKeyValue As String = dsApplicationSetting.Tables(0).Select("KeyName ='DefaultWebBrowser'")(0)("KeyValue").ToString()
            Select Case strKeyValue
                Case = "Chrome"
                    chkChrome.Checked = True
                Case = "Edge"

            End Select
        End If
        blnCallFromReturnDetails = False
        CheckRequestDetailsTable()
        ' Sizes the tab control to the MDI parent, 30 pixels narrower; for example, a parent 1200
        ' wide gives a tab control 1000 + 170 = 1170 wide.
        tabQuickLink.Width = MDIParent1.Width - 30
        ' The deductor login uses the TAN as its user ID and the TRACES password from the master
        ' form.
        txtUserID.Text = frmAssesseeIndex.txtTAN.Text
        txtPassword.Text = frmAssesseeIndex.txtTRACESPassword.Text
        blnDownloadConsolidateFile = False
        blnDownloadJustificationReport = False
        blnDownload16A = False
        ' AddRange appends, so both year lists gain the same entries each time Load runs.
        cboFYRequest.Items.AddRange(strAYList)
        cboFYCorrection.Items.AddRange(strAYList)
        ' Turns the master year into the short form, for example "2023-2024" becomes Left 4 "2023"
        ' plus "-" plus Right 2 "24", giving "2023-24". The correction year below is built the
        ' same way.
        cboFYRequest.Text = Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4) & "-" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 2)
        cboQuarterRequest.Text = "Q1"
        cboFormRequest.Text = "26Q"
        cboFYCorrection.Text = Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4) & "-" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 2)
        cboQuarterCorrection.Text = "Q1"
        cboFormCorrection.Text = "26Q"
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        cmdClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tabQuickLink.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tabQuickLink.BackgroundImageLayout = ImageLayout.Stretch

        ' The taxpayer credentials and the TAN are copied here and read by the link handlers
        ' later.
        txtTaxpayerID.Text = frmAssesseeIndex.txtTaxPayerID.Text
        txtTaxPayerPassword.Text = frmAssesseeIndex.txtTaxPayerPassword.Text

        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        Me.Text = Me.Text & "- " & strAssesseeName
        CheckForRevised()
EventExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmTDSCPCQuickLinks : frmTDSCPCQuickLinks_Load " & vbCrLf & Err.Description, vbInformation)
        Resume EventExitHandler
    End Sub

    ''' <summary>
    ''' AO notice link: uses the deductor credentials rather than the taxpayer ones. It ticks the
    ''' "ded" option, fills in the TAN, and shows a wait cursor while the page loads.
    ''' </summary>
    Private Sub lblNoticeFromAO_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblNoticeFromAO.LinkClicked
        On Error GoTo ErrorHandler
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf &
                  "Contact Northwind Tax Software - 0000-5550100", vbInformation)
            GoTo EventExitHandler
        End If
        blnTANRegistration = False
        Dim struserID As String = txtUserID.Text
        Dim strPassword As String = txtPassword.Text

        If struserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. " & vbCrLf &
                "Please provide the details.", vbInformation)
            GoTo EventExitHandler
        End If

        If strWebbrowser <> "" Then
            NoticeFromAOByChrome()
            GoTo EventExitHandler
        End If

        ' Only failures before this line reach ErrorHandler's message; later ones are skipped
        ' silently.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/noticeao.xhtml")
        While (frmWebTDSCPC.WebBrowser1.IsBusy)
            Application.DoEvents()
        End While
        Do Until frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = struserID.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
        ' After all fields are filled, onchange is raised on the user ID element through the
        ' document, separately from the touches on the form elements.
        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
        Me.Cursor = Cursors.Default

EventExitHandler:
        ' Repeated here because the early exits and the error path never reach the reset above.
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmTDSCPCQuickLinks : lblNoticeFromAO_LinkClicked " & vbCrLf & Err.Description, vbInformation)
        Resume EventExitHandler
    End Sub

    ''' <summary>
    ''' Types the deductor credentials into the login page, then waits for the user to finish
    ''' logging in before filling in the demand summary query and clicking Go.
    ''' </summary>
    Sub ViewDefaultSummaryByChrome()

        Dim selenium As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        selenium.Navigate("https://www.tdscpc.gov.in/app/ded/viewdemandsum.xhtml")

        selenium.PerformsendKeysById("userId", txtUserID.Text)
        selenium.PerformsendKeysById("psw", txtPassword.Text)

        selenium.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
        ' Polls the driver's current URL until it contains the demand summary page address. An
        ' empty URL ends the wait by disposing of the driver and leaving without selecting
        ' anything.
        While Not selenium.Url().Contains("https://www.tdscpc.gov.in/app/ded/viewdemandsum.xhtml")
            If selenium.Url() = "" Then
                selenium.DisposeForDriver(strWebbrowser)
                Exit Sub
            End If

            Application.DoEvents()
        End While

        ' The financial year value is the first four characters of the request year, for example
        ' "2023-24" gives "2023".
        selenium.PerformDropdownselectByValueById("financialYear", Microsoft.VisualBasic.Left(cboFYRequest.Text, 4))
        ' The quarter value is the last digit plus 2, so Q1 selects 3 and Q4 selects 6. A text
        ' with no trailing digit gives Val 0 and selects 2.
        selenium.PerformDropdownselectByValueById("quarter", Val(Microsoft.VisualBasic.Right(cboQuarterRequest.Text, 1)) + 2)
        selenium.PerformButtonClickById("Go")
        selenium.DisposeForDriver(strWebbrowser)


    End Sub


End Class
