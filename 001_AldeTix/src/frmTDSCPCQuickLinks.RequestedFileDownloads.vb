' Opens the TRACES file-download login page for one of several download links and pre-fills the
' deductor login with the user ID, the password and the TAN from frmAssesseeIndex. Each entry
' point first refuses an expired demo licence and blank credentials. It then picks a path from
' TaxPro_TDS.strWebbrowser: a non-empty value hands off to a matching ...ByChrome method that
' drives an external browser through DriverForAutomation, and an empty value uses WebBrowser1 on
' frmWebTDSCPC. On the embedded path a shared flag is raised before the page is shown, and the
' fields are written only after loading finishes.
Imports AldeTix.TaxPro_TDS
Imports HtmlAgilityPack
Imports Microsoft.Web.WebView2.WinForms
Imports Microsoft.Web.WebView2.Core
Imports Newtonsoft.Json

Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    Sub DownloadConsolidateFile()
        ' Any runtime error before the switch to On Error Resume Next jumps to ErrPart, which
        ' resumes at ExitPart and leaves without a message.
        On Error GoTo ErrPart
        ' The licence check runs before anything else is touched, so an expired demo leaves every
        ' flag unchanged.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Softworks Ltd - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' These two shared flags are cleared even when the credential check below stops the call.
        blnTANRegistration = False
        Dim strUserName As String = txtUserID.Text
        Dim strPassword As String = txtPassword.Text
        TaxPro_TDS.blnDownloadFile = False
        ' Or evaluates both sides, and either empty field is enough to stop here before any
        ' browser is opened.
        If strUserName = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbInformation)
            Exit Sub
        End If
        ' A non-empty browser setting hands the work to DownloadConsolidateFileByChrome, and Exit
        ' Sub keeps the embedded-browser steps below from also running.
        If TaxPro_TDS.strWebbrowser <> "" Then
            DownloadConsolidateFileByChrome()
            Exit Sub
        End If
        ' From here each failing statement is skipped and the next one runs, so a missing form or
        ' element on the loaded page does not stop the remaining fields from being filled.
        On Error Resume Next
        ' The flag is raised before the form is shown, and nothing in this method clears it again.
        blnDownloadConsolidateFile = True
        frmWebTDSCPC.Show()
        frmWebTDSCPC.cmdFillData.Visible = True
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        ' Both loops pump Windows messages with DoEvents instead of blocking. The first waits
        ' until the control is no longer busy, and the second waits until the document reports
        ' Complete, because the DOM lookups below need the loaded document.
        While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While

        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        ' DomElement returns the underlying DOM object, so Checked, value and onchange are
        ' resolved by late binding at run time. The 'ded' control is checked first, then each text
        ' field gets its value followed by an onchange access.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserName.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange

        ' The tanpan field takes the TAN from the assessee index form, not from this form; an
        ' empty TAN is written as is.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text

        ' After every field is set, onchange is raised on userId through the managed HtmlElement
        ' wrapper as well.
        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
' ExitPart is reached both on normal completion and from ErrPart.
ExitPart:
        Exit Sub
ErrPart:
        Resume ExitPart
    End Sub
    ''' <summary>
    ''' Drives the configured external browser: it opens the download page, types the user ID,
    ''' password and TAN into the elements with ids userId, psw and tanpan, then waits. Unlike the
    ''' embedded path, it checks no 'ded' control, raises no onchange and sets no download flag.
    ''' </summary>
    Public Sub Download16AByChrome()
        ' The driver is created from the same browser setting that selected this path, and the
        ' Finally block disposes it with that setting.
        Dim objDriver As New DriverForAutomation(TaxPro_TDS.strWebbrowser)
        Try
        objDriver.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        objDriver.PerformsendKeysById("userId", txtUserID.Text)
        objDriver.PerformsendKeysById("psw", txtPassword.Text)
        objDriver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)


        ' The loop pumps messages only while the driver's URL is off the download page. An empty
        ' URL ends the method, and that Exit Sub still passes through Finally.
        While objDriver.Url.Contains("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml") = False
            If objDriver.Url = "" Then
                Exit Sub
            Else
                Application.DoEvents()
            End If
        End While
        Finally
            objDriver.DisposeForDriver(TaxPro_TDS.strWebbrowser)
        End Try
    End Sub

    ''' <summary>
    ''' Link handler with the same guard, branch and form-filling sequence as
    ''' DownloadConsolidateFile. It differs only in the flag it raises and in calling
    ''' Download16AByChrome on the driver path.
    ''' </summary>
    Private Sub lblDownload16A_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblDownload16A.LinkClicked
        On Error GoTo ErrPart
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Softworks Ltd - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If
        blnTANRegistration = False
        Dim strUserName As String = txtUserID.Text
        Dim strPassword As String = txtPassword.Text
        TaxPro_TDS.blnDownloadFile = False
        If strUserName = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbInformation)
            Exit Sub
        End If

        If TaxPro_TDS.strWebbrowser <> "" Then
            Download16AByChrome()
            Exit Sub
        End If
        On Error Resume Next
        ' Only this flag differs from the consolidated-file path; the page address and the fields
        ' filled are the same.
        blnDownload16A = True
        frmWebTDSCPC.Show()
        frmWebTDSCPC.cmdFillData.Visible = True
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        ' Neither wait loop has a timeout, so a page that never reaches Complete keeps this
        ' handler looping while the UI stays responsive.
        While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While

        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While


        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserName.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text

        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
ExitPart:
        Exit Sub
ErrPart:
        Resume ExitPart
    End Sub
    ''' <summary>
    ''' Same navigation, keystrokes and URL wait as Download16AByChrome; nothing in it selects Form
    ''' 16 specifically.
    ''' </summary>
    Sub DownloadForm16ByChrome()
        Dim objDriver As New DriverForAutomation(TaxPro_TDS.strWebbrowser)
        Try
        objDriver.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        objDriver.PerformsendKeysById("userId", txtUserID.Text)
        objDriver.PerformsendKeysById("psw", txtPassword.Text)
        objDriver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)


        While objDriver.Url.Contains("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml") = False
            If objDriver.Url = "" Then
                Exit Sub
            Else
                Application.DoEvents()
            End If
        End While
        Finally
            objDriver.DisposeForDriver(TaxPro_TDS.strWebbrowser)
        End Try
    End Sub
    ''' <summary>
    ''' Form 16 link handler. On the embedded path it raises blnDownload16A, the same flag as the
    ''' Form 16A link, so the two links set the same shared state.
    ''' </summary>
    Private Sub lblDownloadForm16_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblDownloadForm16.LinkClicked
        On Error GoTo ErrPart
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Softworks Ltd - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If
        blnTANRegistration = False
        Dim strUserName As String = txtUserID.Text
        Dim strPassword As String = txtPassword.Text
        TaxPro_TDS.blnDownloadFile = False
        If strUserName = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbInformation)
            Exit Sub
        End If
        ' An external-browser setting routes to DownloadForm16ByChrome and skips the flag
        ' entirely.
        If TaxPro_TDS.strWebbrowser <> "" Then
            DownloadForm16ByChrome()
            Exit Sub
        End If
        On Error Resume Next
        blnDownload16A = True
        frmWebTDSCPC.Show()
        frmWebTDSCPC.cmdFillData.Visible = True
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While

        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While


        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserName.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text

        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
ExitPart:
        Exit Sub
ErrPart:
        Resume ExitPart
    End Sub
    ''' <summary>
    ''' Same steps as the other driver methods. If the driver throws, Finally still disposes it and
    ''' the exception reaches the caller, whose On Error GoTo ErrPart then ends the handler quietly.
    ''' </summary>
    Sub Download27DByChrome()
        Dim objDriver As New DriverForAutomation(TaxPro_TDS.strWebbrowser)
        Try
        objDriver.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        objDriver.PerformsendKeysById("userId", txtUserID.Text)
        objDriver.PerformsendKeysById("psw", txtPassword.Text)
        objDriver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)


        While objDriver.Url.Contains("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml") = False
            If objDriver.Url = "" Then
                Exit Sub
            Else
                Application.DoEvents()
            End If
        End While
        Finally
            objDriver.DisposeForDriver(TaxPro_TDS.strWebbrowser)
        End Try
    End Sub
    ''' <summary>
    ''' 27D link handler, following the same order as the other handlers with blnDownload27D as its
    ''' flag.
    ''' </summary>
    Private Sub lblDownload27D_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblDownload27D.LinkClicked
        On Error GoTo ErrPart
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Softworks Ltd - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If
        blnTANRegistration = False
        Dim strUserName As String = txtUserID.Text
        Dim strPassword As String = txtPassword.Text
        TaxPro_TDS.blnDownloadFile = False
        If strUserName = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbInformation)
            Exit Sub
        End If
        If TaxPro_TDS.strWebbrowser <> "" Then
            Download27DByChrome()
            Exit Sub
        End If
        On Error Resume Next

        blnDownload27D = True

        frmWebTDSCPC.Show()
        frmWebTDSCPC.cmdFillData.Visible = True
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While

        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While


        ' The login fields are filled in the same order here: ded, userId, psw, tanpan, then the
        ' extra onchange on userId.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserName.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text

        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
ExitPart:
        Exit Sub
ErrPart:
        Resume ExitPart
    End Sub
    ''' <summary>
    ''' Same steps as Download16AByChrome. An empty URL returns early, and DisposeForDriver still runs.
    ''' </summary>
    Public Sub DownloadJustificationReportByChrome()
        ' TaxPro_TDS.strWebbrowser is read twice, at creation and at disposal, so each call sees
        ' whatever value the setting holds at that moment.
        Dim objDriver As New DriverForAutomation(TaxPro_TDS.strWebbrowser)
        Try
        objDriver.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        objDriver.PerformsendKeysById("userId", txtUserID.Text)
        objDriver.PerformsendKeysById("psw", txtPassword.Text)
        objDriver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)


        ' DoEvents inside this loop lets other form events, including further link clicks, run
        ' before this method finishes.
        While objDriver.Url.Contains("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml") = False
            If objDriver.Url = "" Then
                Exit Sub
            Else
                Application.DoEvents()
            End If
        End While
        Finally
            objDriver.DisposeForDriver(TaxPro_TDS.strWebbrowser)
        End Try
    End Sub
    ''' <summary>
    ''' Justification-report link handler, with the same checks and branch and with
    ''' blnDownloadJustificationReport raised on the embedded path.
    ''' </summary>
    Private Sub lblDownloadJustificationReport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblDownloadJustificationReport.LinkClicked
        On Error GoTo ErrPart
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Softworks Ltd - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If
        blnTANRegistration = False

        Dim strUserName As String = txtUserID.Text
        Dim strPassword As String = txtPassword.Text
        TaxPro_TDS.blnDownloadFile = False
        If strUserName = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbInformation)
            Exit Sub
        End If
        If TaxPro_TDS.strWebbrowser <> "" Then
            DownloadJustificationReportByChrome()
            Exit Sub
        End If
        On Error Resume Next
        blnDownloadJustificationReport = True
        frmWebTDSCPC.Show()
        frmWebTDSCPC.cmdFillData.Visible = True
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While

        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While


        ' As in the other handlers, an empty TAN from frmAssesseeIndex is written into tanpan
        ' unchecked.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserName.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text

        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
ExitPart:
        Exit Sub
ErrPart:
        Resume ExitPart
    End Sub
End Class
