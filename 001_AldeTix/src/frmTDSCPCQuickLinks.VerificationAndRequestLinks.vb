' Opens TRACES pages for certificate verification, PAN verification, consolidated file requests,
' and Form 16A and 27D downloads, signing in with the user ID and password typed on this form.
' Each link handler first refuses an expired demo licence and blank credentials, clears the shared
' blnTANRegistration flag, and then picks a route from strWebbrowser. A non-empty value hands the
' work to a ByChrome helper, and an empty one drives the WebBrowser control on frmWebTDSCPC. On
' the embedded route the order is fixed: show the form, navigate, pump messages until the page has
' loaded, then fill loginForm's fields and fire their change handlers. The TAN field is filled
' from frmAssesseeIndex.txtTAN, so that form's current text is what gets entered.
Option Strict Off
Option Explicit On

Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the 197 certificate verification page and pre-fills its login form, either through the
    ''' external driver or the embedded browser.
    ''' </summary>
    Private Sub lblVerifyCertificate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblVerifyCertificate.LinkClicked
        ' Any error raised before the Resume Next switch jumps to ErrLine, which ends the handler
        ' without showing a message.
        On Error GoTo ErrLine
        ' Only DEMO_EXPIRED blocks the link. Every other licence value falls through to the
        ' credential check.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Sample Vendor Co. - 000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strCmdText As String
        Dim strTANType As String
        ' The flag is cleared before the credential check, so it ends up False even when the
        ' handler stops for blank details.
        blnTANRegistration = False
        strCmdText = txtUserID.Text
        strTANType = txtPassword.Text
        ' Both text boxes must be non-blank. A user ID with an empty password still shows the
        ' message and stops.
        If strCmdText = "" Or strTANType = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Route choice: if strWebbrowser holds any text, the driver-based helper handles the whole
        ' job, and frmWebTDSCPC is never shown.
        If strWebbrowser <> "" Then
            VerifyCertificateByChrome()
        Else
            ' From here on this replaces the ErrLine handler, so each failing statement is skipped
            ' and the next one runs. If the page has no loginForm, the fill steps do nothing and
            ' the form stays open.
            On Error Resume Next
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()
            ' Keeps script errors raised by the site from popping up dialogs while the page loads
            ' and while its handlers run.
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/197certiverfication.xhtml")
            ' Navigate returns before the page loads. DoEvents lets the control process the
            ' navigation on this thread. Without this pump, Document would still be the previous
            ' page.
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            ' IsBusy can turn false before the document finishes, so the handler also waits for
            ' Complete before touching any fields.
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            ' DomElement returns Object, so Checked, value and onchange are resolved at run time,
            ' which relies on Option Strict Off.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
            ' Setting value through the DOM does not fire the page's change handler, so onchange
            ' is invoked right after each field is written.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strCmdText.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strTANType.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            ' The tanpan box gets its text straight from the assessee form, so it reflects
            ' whatever that form holds at click time.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
            ' Raises onchange on userId once more, this time through the managed HtmlElement
            ' wrapper found by id.
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
        End If
ExitLine:
        Exit Sub
' Resume clears the pending error, so control reaches Exit Sub cleanly.
ErrLine:
        Resume ExitLine
    End Sub

    ''' <summary>
    ''' Same flow as certificate verification, but it targets the PAN verification page and hands
    ''' the external-browser case to PANVerificationByChrome.
    ''' </summary>
    Private Sub lblPANVerification_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        On Error GoTo ErrLine
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Sample Vendor Co. - 000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strCmdText As String
        Dim strTANType As String
        blnTANRegistration = False
        strCmdText = txtUserID.Text
        strTANType = txtPassword.Text
        If strCmdText = "" Or strTANType = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If strWebbrowser <> "" Then
            PANVerificationByChrome()
        Else
            ' As in the other handlers, errors after this point are skipped one statement at a
            ' time.
            On Error Resume Next
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strCmdText.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strTANType.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

        End If
ExitLine:
        Exit Sub
ErrLine:
        Resume ExitLine
    End Sub

    ''' <summary>
    ''' Drives an external browser via DriverForAutomation, typing credentials into fields found by
    ''' element id. It then waits on the browser's reported Url before releasing the driver.
    ''' </summary>
    Private Sub PANVerificationByChrome()
        ' The same strWebbrowser value is passed to the constructor and later to DisposeForDriver,
        ' so both calls refer to the same browser setting.
        Dim driver As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        driver.Navigate("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")
        ' The user ID and password come straight from the text boxes, which the calling handler
        ' has already checked are non-blank.
        driver.PerformsendKeysById("userId", txtUserID.Text)
        driver.PerformsendKeysById("psw", txtPassword.Text)
        driver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
        ' This waits until the browser reports the PAN verification page. An empty Url ends the
        ' wait, and DisposeForDriver still runs.
        Do Until driver.Url.Contains("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")
            If driver.Url = "" Then
                Exit Do
            End If
            Application.DoEvents()
        Loop
        ' Runs once the wait loop ends by either exit, so the driver is released on both the
        ' matching-Url and the empty-Url path.
        driver.DisposeForDriver(strWebbrowser)
    End Sub

    ''' <summary>
    ''' Here the licence check runs before On Error GoTo, and the embedded route also shows
    ''' cmdFillData and waits again after filling.
    ''' </summary>
    Private Sub lblRequestConsolidateFile_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblRequestConsolidateFile.LinkClicked
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Sample Vendor Co. - 000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        On Error GoTo ErrLine
        Dim strCmdText As String
        Dim strTANType As String
        blnTANRegistration = False
        strCmdText = txtUserID.Text
        strTANType = txtPassword.Text
        If strCmdText = "" Or strTANType = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If strWebbrowser <> "" Then
            RequestConsolidateFileByChrome()
        Else
            On Error Resume Next
            frmWebTDSCPC.Show()
            ' Shows the fill button on the browser form. The two verification handlers leave it as
            ' it is.
            frmWebTDSCPC.cmdFillData.Visible = True
            frmWebTDSCPC.BringToFront()
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/nsdlconsofile.xhtml")
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strCmdText.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strTANType.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
            ' The change handlers may start a navigation. These loops hold the handler until any
            ' such load completes, and they end at once if nothing is loading.
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
        End If
ExitLine:
        Exit Sub
ErrLine:
        Resume ExitLine
    End Sub

    ''' <summary>
    ''' Form 16A download. It works like the consolidated file request but skips the second wait
    ''' after the fields are filled.
    ''' </summary>
    Private Sub lblForm16ADownload_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblForm16ADownload.LinkClicked
        On Error GoTo ErrLine
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Sample Vendor Co. - 000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strCmdText As String
        Dim strTANType As String
        blnTANRegistration = False
        strCmdText = txtUserID.Text
        strTANType = txtPassword.Text
        If strCmdText = "" Or strTANType = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If strWebbrowser <> "" Then
            Form16ADownloadByChrome()
        Else
            On Error Resume Next
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()
            ' Unlike the consolidated file handler, this one brings the form to the front before
            ' making the fill button visible.
            frmWebTDSCPC.cmdFillData.Visible = True
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/download16a.xhtml")
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strCmdText.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strTANType.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

        End If
ExitLine:
        Exit Sub
ErrLine:
        Resume ExitLine
    End Sub

    ''' <summary>
    ''' Form 27D download. Apart from its target page and ByChrome helper, it follows the same steps
    ''' as the Form 16A handler.
    ''' </summary>
    Private Sub lblForm27DDownload_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblForm27DDownload.LinkClicked
        On Error GoTo ErrLine
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Sample Vendor Co. - 000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strCmdText As String
        Dim strTANType As String
        blnTANRegistration = False
        strCmdText = txtUserID.Text
        strTANType = txtPassword.Text
        If strCmdText = "" Or strTANType = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If strWebbrowser <> "" Then
            Form27DDownloadByChrome()
        Else
            On Error Resume Next
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()
            frmWebTDSCPC.cmdFillData.Visible = True
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/download27d.xhtml")
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strCmdText.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strTANType.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
        End If
ExitLine:
        Exit Sub
ErrLine:
        Resume ExitLine
    End Sub

End Class
