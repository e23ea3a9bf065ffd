' Opens deductor pages on the tax portal for the TAN on frmAssesseeIndex and fills them in, and
' works out whether the chosen form and quarter count as revised. Each link handler stops first if
' the licence is an expired demo; most also need a user ID and password. The handler then takes
' one of two routes. A non-empty strWebbrowser sends it to driver automation through
' DeclarationByChrome or TANRegistrationByChrome. An empty one uses the embedded WebBrowser on
' frmWebTDSCPC, waits for the page to load and writes into named form fields. blnTANRegistration
' and blnRevised are form-level flags set here for other code to read.
Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets blnRevised to True when the label on frmAssesseeIndex for the chosen form type and
    ''' quarter holds any text, and False when it is empty. For example, "27Q" with "Q3" reads
    ''' lbl27Q3R. A form type or quarter outside the listed values leaves blnRevised unchanged.
    ''' </summary>
    Private Sub CheckForRevised()
        If cboFormType.Text = "26Q" Then
            Select Case cboQuarter.Text
                Case "Q1"
                    If frmAssesseeIndex.lbl26Q1R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q2"
                    Dim strQ2 As String = frmAssesseeIndex.lbl26Q2R.Text
                    If frmAssesseeIndex.lbl26Q2R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q3"
                    If frmAssesseeIndex.lbl26Q3R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q4"
                    If frmAssesseeIndex.lbl26Q4R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
            End Select
        ElseIf cboFormType.Text = "27Q" Then
            Select Case cboQuarter.Text
                Case "Q1"
                    If frmAssesseeIndex.lbl27Q1R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q2"
                    If frmAssesseeIndex.lbl27Q2R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q3"
                    If frmAssesseeIndex.lbl27Q3R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q4"
                    If frmAssesseeIndex.lbl27Q4R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
            End Select
        ElseIf cboFormType.Text = "24Q" Then
            Select Case cboQuarter.Text
                Case "Q1"
                    If frmAssesseeIndex.lbl24Q1R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q2"
                    If frmAssesseeIndex.lbl24Q2R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q3"
                    If frmAssesseeIndex.lbl24Q3R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q4"
                    If frmAssesseeIndex.lbl24Q4R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
            End Select
        ElseIf cboFormType.Text = "27EQ" Then
            Select Case cboQuarter.Text
                Case "Q1"
                    If frmAssesseeIndex.lbl27EQ1R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q2"
                    If frmAssesseeIndex.lbl27EQ2R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q3"
                    If frmAssesseeIndex.lbl27EQ3R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
                Case "Q4"
                    If frmAssesseeIndex.lbl27EQ4R.Text <> "" Then
                        blnRevised = True
                    Else
                        blnRevised = False
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Handles the TAN registration link, which needs no login details because it only supplies the
    ''' TAN.
    ''' </summary>
    Private Sub lblTANRegistration_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblTANRegistration.LinkClicked
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Dem Version Expired. This link will not work." & vbCrLf & "Contact Sample Software Co. - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If

        If strWebbrowser <> "" Then
            ' Calling RunWorkerAsync on a busy BackgroundWorker throws, so a click while it runs
            ' asks it to cancel instead of starting a second run.
            If bgWorkernewregistraionchrome.IsBusy Then
                bgWorkernewregistraionchrome.CancelAsync()
            Else
                bgWorkernewregistraionchrome.RunWorkerAsync() 'starts the async operation
            End If
            ' The registration automation runs whether the worker was just started or was asked to
            ' cancel.
            TANRegistrationByChrome()
        Else
            ' Marks the embedded-browser session as a registration; the other link handlers reset
            ' this flag to False.
            blnTANRegistration = True
            'code for new registration page

            On Error Resume Next
            'Show the webbrowser with constant controls
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()
            ' The fill-data button is shown only on this registration route.
            frmWebTDSCPC.cmdFillData.Visible = True

            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/dedregs1.xhtml")

            'Following piece of code will hold execution of the code till page loads completely
            While frmWebTDSCPC.WebBrowser1.IsBusy
                ' The WebBrowser loads on the UI thread, so DoEvents must pump messages or this
                ' wait would never end.
                Application.DoEvents()
            End While

            ' IsBusy can turn False before the document has finished, so a second loop waits for
            ' ReadyState Complete before the DOM is touched.
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

            ' On Error Resume Next is active, so if the form or field is missing, the following
            ' lines still run and their errors are ignored too.
            frmWebTDSCPC.WebBrowser1.Document.Forms("registrationForm").DomElement("tan").value = frmAssesseeIndex.txtTAN.Text
            frmWebTDSCPC.WebBrowser1.Document.Forms("registrationForm").DomElement("clickNext").value = "Proceed"
            ' Clicking the Proceed button submits the first registration step with the TAN already
            ' filled in.
            frmWebTDSCPC.WebBrowser1.Document.Forms("registrationForm").DomElement("clickNext").click()
        End If
    End Sub


    Public Sub DeductorDashboardByChrome()
        DeclarationByChrome("https://www.tdscpc.gov.in/app/ded/dashboard.xhtml")
    End Sub
    ''' <summary>
    ''' Opens the deductor dashboard with the stored login details.
    ''' </summary>
    Private Sub lblDeductorDashboard_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Any error jumps to ErrHandler, which resumes at ExitHandler, so a failure ends the click
        ' without a message.
        On Error GoTo ErrHandler

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Sample Software Co. - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        blnTANRegistration = False


        ' Both the user ID and the password must be filled in before any page is opened.
        If txtUserID.Text = "" Or txtPassword.Text = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A configured external browser takes the driver route; otherwise the page opens in the
        ' embedded browser.
        If strWebbrowser <> "" Then
            DeductorDashboardByChrome()
        Else
            OpenLinkWithWebBrowser("https://www.tdscpc.gov.in/app/ded/dashboard.xhtml")
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        Resume ExitHandler
    End Sub


    Public Sub DeductorInboxbyChrome()
        DeclarationByChrome("https://www.tdscpc.gov.in/app/ded/dedinbox.xhtml")
    End Sub
    ''' <summary>
    ''' Opens the deductor inbox and, on the embedded route, pre-fills the login form without
    ''' submitting it.
    ''' </summary>
    Private Sub lblDeductorInbox_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        On Error GoTo ErrHandler
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Sample Software Co. - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        blnTANRegistration = False
        Dim strUserID As String = txtUserID.Text
        Dim strPassword As String = txtPassword.Text


        If strUserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If strWebbrowser <> "" Then
            DeductorInboxbyChrome()
        Else
            ' This replaces the GoTo handler for the rest of the procedure, so a failure on any
            ' single field is skipped rather than ending the fill.
            On Error Resume Next
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()
            ' Stops script-error dialogs from the site interrupting the wait loops below.
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            'Navigate the web page to pre-filled Dedutor Login page
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/dedinbox.xhtml")
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

            ' Selects the deductor login option before the credentials are entered.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserID.ToString
            ' Calling onchange after each value lets the page's own handlers react as if the user
            ' had typed.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            ' tanpan receives the TAN from frmAssesseeIndex, the same value the driver route
            ' sends.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
            ' Fires userId's change handler once more after all fields hold values, in case the
            ' page checks them together.
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
        End If

ExitHandler:
        Exit Sub
ErrHandler:
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Types user ID, password and TAN into the page given, for the dashboard, inbox and
    ''' declaration links alike; nothing here submits the form.
    ''' </summary>
    Public Sub DeclarationByChrome(ByVal strUrl As String)
        Dim objDriver As DriverForAutomation

        ' The driver is created for the browser named in strWebbrowser, and the same value is
        ' passed back when it is disposed.
        objDriver = New DriverForAutomation(strWebbrowser)
        Try
            ' Navigation comes first so the login fields exist before keys are sent to them.
            objDriver.Navigate(strUrl)
            objDriver.PerformsendKeysById("userId", txtUserID.Text)
            objDriver.PerformsendKeysById("psw", txtPassword.Text)
            objDriver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
        Finally
            ' The Finally block disposes the driver even if navigation or a key send throws; the
            ' exception still reaches the caller's error handler.
            objDriver.DisposeForDriver(strWebbrowser)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the page for adding non-filing declarations, with the same licence and credential
    ''' checks as the dashboard link.
    ''' </summary>
    Private Sub lblDeclaration_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        On Error GoTo ErrHandler

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Sample Software Co. - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        blnTANRegistration = False


        If txtUserID.Text = "" Or txtPassword.Text = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If strWebbrowser <> "" Then
            ' On the driver route this fills the login fields on the declaration page, just as it
            ' does on the dashboard and inbox pages.
            DeclarationByChrome("https://www.tdscpc.gov.in/app/ded/dclrtnaddnonfiling.xhtml")
        Else
            OpenLinkWithWebBrowser("https://www.tdscpc.gov.in/app/ded/dclrtnaddnonfiling.xhtml")
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        Resume ExitHandler
    End Sub

End Class
