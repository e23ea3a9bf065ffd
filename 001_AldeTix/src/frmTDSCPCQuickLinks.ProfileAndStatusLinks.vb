' Opens pages of the tax portal for the deductor from link labels on this form. When strWebbrowser
' names an external browser it uses a DriverForAutomation instance; otherwise it uses the
' WebBrowser1 control on the frmWebTDSCPC default form. Each link handler first blocks an expired
' demo licence and empty login details, then navigates and pumps the message loop until the page
' finishes loading. It then fills the login form with the user ID and password from this form and
' the TAN from frmAssesseeIndex. QuarterlyStatementStatusbyChrome also waits until the browser is
' back on the status page and then sets the year, quarter and form filters.
Imports RestSharp
Imports mshtml
Imports AldeTix.frmWebTDSCPC
Imports Newtonsoft.Json
Imports RestSharpMethod = RestSharp.Method
Imports RestSharp.Authenticators
Imports System.Security.Cryptography
Imports System.Web.HttpUtility
Imports Microsoft.Web.WebView2.WinForms
Imports Microsoft.Web.WebView2.Core
Imports Application = System.Windows.Forms.Application


Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    'Method Name: OpenLinkWithWebBrowser
    'Purpose: To Load the Web Page for TRACES
    'Change Due Date: 07-Aug-2023
    '---------------------------------------------------------

    Public Sub OpenLinkWithWebBrowser(ByVal strUrl As String)
        ' Unlike the link handlers, this does no licence or empty-credential check and reads the
        ' text boxes directly. Under Resume Next, a page with no loginForm or a missing field
        ' simply leaves those assignments undone and the method carries on.
        On Error Resume Next

        Dim i As Integer


        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()

        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.AllowWebBrowserDrop = True
        frmWebTDSCPC.WebBrowser1.Navigate(strUrl)

        ' The two waits run in order: IsBusy covers the navigation still in progress, then
        ' ReadyState waits for the document itself. DoEvents keeps the message loop running on the
        ' UI thread; without it the control could not finish loading and these loops would never
        ' end.
        While (frmWebTDSCPC.WebBrowser1.IsBusy)
            Application.DoEvents()
        End While

        While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
            Application.DoEvents()
        End While

        'Validation for Deductor registration

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
        ' Each value is followed by a call to that element's onchange handler, so the page's
        ' script reacts as if the user had typed it. The ded element is checked before any text is
        ' entered.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = txtUserID.Text
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = txtPassword.Text
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text

        ' After every field, including tanpan, has been set, the change event on userId is raised
        ' once more through the managed HtmlElement wrapper.
        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

        'End validation

    End Sub
    Private Sub lblChangeProfile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblChangeProfile.LinkClicked
        ' An error before the embedded branch jumps to L1, which resumes at L0 and leaves the
        ' handler without any message.
        On Error GoTo L1
        'RESTriction of DEMo

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Sample Software Vendor - 000-0000000", vbInformation)
            Exit Sub
        End If

        'LIcense restriction Over
        Dim strUserID As String
        Dim strPassword As String

        ' The shared flag is cleared before the credential check, so it is False even when the
        ' handler stops for missing details.
        blnTANRegistration = False

        strUserID = txtUserID.Text
        strPassword = txtPassword.Text

        ' Or evaluates both sides. If either field is empty the handler stops here with a message,
        ' so no page is opened with blank login details.
        If strUserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbInformation)
            Exit Sub
        End If


        ' A non-empty strWebbrowser selects the external browser path; an empty one uses the
        ' embedded WebBrowser1 control.
        If strWebbrowser <> "" Then
            ChangeProfileByChrome()
        Else
            ' Resume Next replaces the L1 handler for the rest of the method. A failed lookup of
            ' loginForm or one of its fields therefore continues with the next line instead of
            ' leaving.
            On Error Resume Next
            frmWebTDSCPC.Show()

            frmWebTDSCPC.cmdFillData.Visible = True
            frmWebTDSCPC.BringToFront()

            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/dea/editorg.xhtml")

            While (frmWebTDSCPC.WebBrowser1.IsBusy)
                Application.DoEvents()
            End While

            While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
                Application.DoEvents()
            End While

            ' These loops repeat the two waits above. i counts the passes through the IsBusy loop
            ' and is set to 1 before the ReadyState loop.
            While (frmWebTDSCPC.WebBrowser1.IsBusy)

                If i > 1500 Then
                End If

                Application.DoEvents()
                i = i + 1

            End While

            i = 1

            While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)

                Application.DoEvents()
                i = i + 1

            End While


            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text


            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

            ' Unlike the other handlers, this one waits again after raising onchange. It returns
            ' only once the control is idle and its ReadyState is Complete again.
            While (frmWebTDSCPC.WebBrowser1.IsBusy)
                Application.DoEvents()
            End While

            While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
                Application.DoEvents()
            End While
        End If

L0:
        Exit Sub
L1:
        ' Resume L0 clears the pending error, so a failure in the checks above ends the handler
        ' quietly.
        Resume L0
    End Sub

    Sub QuarterlyStatementStatusbyChrome()

        ' The Finally block releases the driver on every exit, including the early Exit Sub inside
        ' the URL wait loop.
        Dim objdriver As DriverForAutomation
        objdriver = New DriverForAutomation(strWebbrowser)
        Try
        objdriver.Navigate("https://www.tdscpc.gov.in/app/ded/stmtstatus.xhtml")

        ' Fields are filled by element id, the same ids the embedded path uses, with the TAN taken
        ' from frmAssesseeIndex.
        objdriver.PerformsendKeysById("userId", txtUserID.Text)
        objdriver.PerformsendKeysById("psw", txtPassword.Text)
        objdriver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)

        ' This waits until the browser is back on the status page. An empty Url ends the method
        ' before any filter is selected.
        While objdriver.Url.Contains("https://www.tdscpc.gov.in/app/ded/stmtstatus.xhtml") = False

            ' Each pass checks Url again and calls DoEvents so this form stays responsive while
            ' the browser is elsewhere.
            If objdriver.Url = "" Then
                Exit Sub
            Else
                Application.DoEvents()
            End If

        End While

        ' The year value is the first four characters of the combo text. The quarter value is the
        ' combo text's last character plus 2: text ending in 3 selects the option whose value is
        ' 5, and a final character that is not a digit gives Val 0 and so value 2.
        objdriver.PerformDropdownselectByValueById("financialYear", Strings.Left(cboFYRequest.Text, 4))
        objdriver.PerformDropdownselectByValueById("quarter", Val((Strings.Right(cboQuarterRequest.Text, 1))) + 2)
        ' formType is matched against the combo text itself, so a combo entry must equal an option
        ' value on the page for the selection to take.
        objdriver.PerformDropdownselectByValueById("formType", cboFormRequest.Text)

        Finally
        objdriver.DisposeForDriver(strWebbrowser)
        End Try

    End Sub


    Private Sub lblQuarterlyStatementStatus_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        On Error GoTo L1
        'RESTriction of DEMo

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Sample Software Vendor - 000-0000000", vbInformation)
            Exit Sub
        End If

        'LIcense restriction Over

        Dim strUserID As String
        Dim strPassword As String
        Dim i As Integer

        ' The flag is cleared here as in the other handlers, before the credential check.
        blnTANRegistration = False

        strUserID = txtUserID.Text
        strPassword = txtPassword.Text

        If strUserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbInformation)
            Exit Sub
        End If


        ' Only the external path sets the year, quarter and form filters; the embedded path below
        ' fills the login form and stops.
        If strWebbrowser <> "" Then
            QuarterlyStatementStatusbyChrome()
        Else
            ' From here on, errors are skipped line by line instead of jumping to L1.
            On Error Resume Next
            frmWebTDSCPC.Show()

            frmWebTDSCPC.cmdFillData.Visible = True
            frmWebTDSCPC.BringToFront()

            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/stmtstatus.xhtml")

            While (frmWebTDSCPC.WebBrowser1.IsBusy)
                Application.DoEvents()
            End While

            While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
                Application.DoEvents()
            End While

            'Validation for Deductor registration

            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text


            ' This handler returns right after raising onchange and does not wait for any load
            ' that follows.
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

            'End validation

        End If

L0:
        Exit Sub
L1:
        Resume L0
    End Sub

    Private Sub lblChallanStatus_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblChallanStatus.LinkClicked
        On Error GoTo L1
        'RESTriction of DEMo

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Sample Software Vendor - 000-0000000", vbInformation)
            Exit Sub
        End If

        'LIcense restriction Over

        Dim strUserID As String
        Dim strPassword As String

        ' The challan link uses the same licence, credential and flag steps as the other handlers.
        blnTANRegistration = False

        strUserID = txtUserID.Text
        strPassword = txtPassword.Text

        If strUserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbInformation)
            Exit Sub
        End If


        If strWebbrowser <> "" Then
            ' ChallanStatusByChrome is called with no arguments and reads whatever it needs
            ' itself.
            ChallanStatusByChrome()
        Else
            On Error Resume Next
            frmWebTDSCPC.Show()


            ' Unlike the profile and statement links, cmdFillData is not made visible for the
            ' challan page.
            frmWebTDSCPC.BringToFront()

            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/challanstatusquery.xhtml")

            While (frmWebTDSCPC.WebBrowser1.IsBusy)
                Application.DoEvents()
            End While

            While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
                Application.DoEvents()
            End While

            'Validation for Deductor registration

            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text


            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

            'End validation

        End If

L0:
        Exit Sub
L1:
        Resume L0
    End Sub
    ''' <summary>
    ''' This does the same licence and login checks as the link handlers, for a URL given by the
    ''' caller, in the external browser when one is set, else in the embedded browser.
    ''' </summary>
    Private Sub NavigateToLink(ByVal strURL As String)


        ' The same L1 and L0 exit pattern applies: errors before the embedded branch end the
        ' method without a message.
        On Error GoTo L1
        'RESTriction of DEMo

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Sample Software Vendor - 000-0000000", vbInformation)
            Exit Sub
        End If

        'LIcense restriction Over
        Dim strUserID As String
        Dim strPassword As String

        blnTANRegistration = False

        strUserID = txtUserID.Text
        strPassword = txtPassword.Text

        If strUserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbInformation)
            Exit Sub
        End If


        If strWebbrowser <> "" Then
            ' strURL is passed on unchanged: DeclarationByChrome gets it on the external path, and
            ' WebBrowser1.Navigate gets it on the embedded one.
            DeclarationByChrome(strURL)
        Else
            On Error Resume Next
            frmWebTDSCPC.Show()


            frmWebTDSCPC.BringToFront()

            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate(strURL)

            ' The same two-stage wait as in OpenLinkWithWebBrowser runs before the form is
            ' touched.
            While (frmWebTDSCPC.WebBrowser1.IsBusy)
                Application.DoEvents()
            End While

            While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
                Application.DoEvents()
            End While

            'Validation for Deductor registration

            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
            ' This path reads the text boxes again instead of the local copies; both hold the same
            ' values at this point.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = txtUserID.Text
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = txtPassword.Text
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text


            ' The final onchange on userId is raised only after tanpan has been filled, matching
            ' the other embedded paths.
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

            'End validation

        End If

L0:
        Exit Sub
L1:
        Resume L0
    End Sub
End Class
