' Hosts a WebView2 browser that signs into the Traces portal and then opens a portal page chosen
' by flags kept on frmTracesLink2025. On load it starts the browser core, wipes the portal's
' cookies and storage, grants permission requests from the portal's HTTPS host, opens the home
' page and starts LoginToTraces. LoginToTraces either opens a registration page through
' NewRegistration or runs DeductorLoginByWebView2. That method loads the login screen and hands
' over to LoginUsingClipboard, which focuses fields with JavaScript and types the credentials with
' SendKeys. Once the browser reaches the deductor dashboard, OpenLinkAfterLogin navigates to the
' page of the first flag found set. The flags and the credentials copied from frmAssesseeIndex are
' state shared with other forms.
Imports Microsoft.Web.WebView2.WinForms
Imports Microsoft.Web.WebView2.Core

Public Class frmWebView2
    ''' <summary>
    ''' Mirrors every address change, including redirects made by the portal itself, into the
    ''' address box, so txtURL always shows the page actually loaded.
    ''' </summary>
    Private Sub WebView21_SourceChanged(sender As Object, e As Microsoft.Web.WebView2.Core.CoreWebView2SourceChangedEventArgs) Handles WebView21.SourceChanged
        If WebView21 IsNot Nothing AndAlso WebView21.Source IsNot Nothing Then
            txtURL.Text = WebView21.Source.ToString()
        End If
    End Sub
    ''' <summary>
    ''' Has an effect only once EnsureCoreWebView2Async has created CoreWebView2. Before that, the
    ''' null check skips the subscription and no permission request is ever answered by this form.
    ''' </summary>
    Private Sub AllowAllWebViewPermissions()
        If WebView21 IsNot Nothing AndAlso WebView21.CoreWebView2 IsNot Nothing Then
            AddHandler WebView21.CoreWebView2.PermissionRequested, AddressOf CoreWebView2_AllowAllPermissions
        End If
    End Sub

    ''' <summary>
    ''' Grants a request only when its origin parses as an absolute URI with the https scheme and
    ''' exactly the portal's host, compared case-insensitively. For example, an https request from
    ''' that host is set to Allow. The same host over http, or any subdomain, fails a test, and the
    ''' state is left untouched so WebView2 applies its default handling.
    ''' </summary>
    Private Sub CoreWebView2_AllowAllPermissions(sender As Object, e As Microsoft.Web.WebView2.Core.CoreWebView2PermissionRequestedEventArgs)
        Dim requestUri As Uri = Nothing
        If Uri.TryCreate(e.Uri, UriKind.Absolute, requestUri) AndAlso
           String.Equals(requestUri.Scheme, Uri.UriSchemeHttps, StringComparison.OrdinalIgnoreCase) AndAlso
           String.Equals(requestUri.Host, "traces.tdscpc.gov.in", StringComparison.OrdinalIgnoreCase) Then
            e.State = Microsoft.Web.WebView2.Core.CoreWebView2PermissionState.Allow
        End If
    End Sub
    ''' <summary>
    ''' LoginToTraces is an Async Sub, so the call returns at its first Await and the cursor here
    ''' goes back to Default almost at once. LoginToTraces resets the cursor again in its own
    ''' Finally.
    ''' </summary>
    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        Me.Cursor = Cursors.WaitCursor
        LoginToTraces()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Ties editing to visibility. While checked, both credential boxes are editable and the
    ''' password is shown in clear. Unchecking makes them read-only again and masks the password
    ''' with asterisks.
    ''' </summary>
    Private Sub Chkshowpwd_CheckedChanged(sender As Object, e As EventArgs) Handles Chkshowpwd.CheckedChanged
        If Chkshowpwd.Checked Then
            txtUsername.ReadOnly = False
            txtPassword.ReadOnly = False
            txtPassword.PasswordChar = ""
            Chkshowpwd.ForeColor = Color.Red
            Chkshowpwd.Text = "👁"
        Else
            txtUsername.ReadOnly = True
            txtPassword.ReadOnly = True
            txtPassword.PasswordChar = "*"
            Chkshowpwd.Text = "🕳"
            Chkshowpwd.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order. The core must exist before cookies can be cleared or the
    ''' permission handler attached, because both helpers silently do nothing while CoreWebView2 is
    ''' Nothing.
    ''' </summary>
    Private Async Sub frmWebView2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtURL.Text = ""
        ' strAssesseeName is read as it stands; the title is simply the fixed caption followed by
        ' that name.
        Me.Text = "GalreRen e-TDS(Traces Portal)" & " - " & strAssesseeName
        Me.BackColor = frmAssesseeIndex.BackColor

        Try
            ' Initialize WebView2  
            Me.Cursor = Cursors.WaitCursor
            ' Creates CoreWebView2 with the default environment; every later use of
            ' WebView21.CoreWebView2 in this form depends on this having completed.
            Await WebView21.EnsureCoreWebView2Async(Nothing)
            ' Runs while the browser is still on its initial blank document. The cookie-manager
            ' part removes portal cookies, but the storage script acts on whatever page is loaded
            ' at that moment.
            Await ClearTracesDataOnlyAsync()

            ' Allow media and other permissions for the Traces portal  
            AllowAllWebViewPermissions()

            ' Navigate to the specified URL  
            WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in")
            ' Optionally, wait for the page to load before automating login  
            Await Task.Delay(1000)

            ' Automate login or navigation after page load  
            LoginToTraces()
            ' This line is skipped when an exception is thrown, so after a failure the wait cursor
            ' stays until LoginToTraces or another handler resets it.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("Failed to initialize WebView2: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The webView argument drives navigation and readiness checks, while typing is handed to
    ''' LoginUsingClipboard with WebView21 and the untrimmed text box values.
    ''' </summary>
    Public Async Function DeductorLoginByWebView2(webView As Microsoft.Web.WebView2.WinForms.WebView2) As Task
        ' Declared outside the Try so Finally can unsubscribe it. It stays Nothing if
        ' EnsureCoreWebView2Async throws, and the Finally check covers that case.
        Dim navigationCompletedHandler As EventHandler(Of CoreWebView2NavigationCompletedEventArgs)
        ' Trimmed copies are used only for the emptiness test, so a value made only of spaces
        ' counts as missing.
        Dim username As String = txtUsername.Text.Trim()
        Dim password As String = txtPassword.Text.Trim()

        Try
            ' Guarantees CoreWebView2 exists before the event subscription below touches it.
            Await webView.EnsureCoreWebView2Async()

            ' Navigate directly to the login page
            Dim tcs As New TaskCompletionSource(Of Boolean)()
            ' TrySetResult rather than SetResult, because a redirect or a second navigation can
            ' raise NavigationCompleted again after the task is already complete. That would throw
            ' with SetResult.
            navigationCompletedHandler = Sub(s As Object, e As CoreWebView2NavigationCompletedEventArgs)
                                             tcs.TrySetResult(e.IsSuccess)
                                         End Sub
            ' Subscribed before Navigate is called, so a fast completion cannot fire before anyone
            ' is listening and leave the await hanging.
            AddHandler webView.CoreWebView2.NavigationCompleted, navigationCompletedHandler

            ' Navigation starts even when credentials are missing, so the login page still opens
            ' and the user can type into it manually.
            webView.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
            ' Or evaluates both sides, which does no harm here since IsNullOrEmpty has no side
            ' effects. Exiting early still runs Finally, which detaches the handler.
            If String.IsNullOrEmpty(username) Or String.IsNullOrEmpty(password) Then
                MsgBox("Provide Login ID / PWD for login on TRACES Portal.")
                ' Returns before any script runs, so no fields are touched on the page.
                Exit Function
            End If


            ' Simply wait until navigation completes
            Await tcs.Task
            ' The awaited Boolean is not inspected, so the steps below run whether the navigation
            ' succeeded or failed.
            RemoveHandler webView.CoreWebView2.NavigationCompleted, navigationCompletedHandler

            ' ExecuteScriptAsync returns the result as JSON, so the string "complete" comes back
            ' wrapped in double quotes; the quotes are stripped before comparing.
            Dim readyState As String
            ' Counting from 1 with the test retryCount <= 30 gives at most 30 readyState checks,
            ' each failure followed by 500 ms, so about 15 s in all. The method then continues
            ' even if the page never reported complete.
            Dim retryCount As Integer = 1

            Do
                readyState = Await webView.ExecuteScriptAsync("document.readyState")
                If readyState.Replace("""", "").Trim() = "complete" Then Exit Do
                Await Task.Delay(500) ' Retry after 500ms
                retryCount += 1
            Loop While retryCount <= 30 ' Adjust max retries as needed

            ' Enable WebView2 focus before and after clicking
            Await Task.Delay(1000)
            ' Call the function to enable WebView2 focus
            Await webView.ExecuteScriptAsync("if (typeof enableFlutterAccess === 'function') { enableFlutterAccess(); }")
            Await Task.Delay(1000)
            ' The credentials are read again from the text boxes here, untrimmed, rather than from
            ' the trimmed locals.
            Await LoginUsingClipboard(WebView21, txtUsername.Text, txtPassword.Text)
        Catch ex As Exception
            MsgBox("Error during Traces login: " & ex.Message)
        Finally
            If navigationCompletedHandler IsNot Nothing AndAlso webView.CoreWebView2 IsNot Nothing Then
                RemoveHandler webView.CoreWebView2.NavigationCompleted, navigationCompletedHandler
            End If
        End Try
    End Function

    ''' <summary>
    ''' Credentials are typed as keystrokes, not set through the DOM. Scripts first focus and click
    ''' the target element, then SendKeys delivers the text to whatever has keyboard focus in the
    ''' foreground window.
    ''' </summary>
    Public Async Function LoginUsingClipboard(webView As Microsoft.Web.WebView2.WinForms.WebView2, tan As String, password As String) As Task
        ' SendKeys writes to the focused control of the active window, so the browser must hold
        ' focus first; the 1 s delay gives the focus change time to settle.
        webView.Focus()
        Await Task.Delay(1000)
        Dim script As String = ""

        Try
            ' The PAO layout differs: the user ID goes into the first textarea, the password into
            ' the first input, and the second input is clicked at the end.
            If RadPAO.Checked Then
                script = "

            (function() {
                let inputs = document.querySelectorAll('textarea');
                if (inputs.length > 0) {
                    inputs[0].focus();
                    inputs[0].click();
                    return true;
                }
                return false;
            })();
        "
                ' The script returns false and focuses nothing if no textarea exists, and that
                ' result is ignored. The keystrokes that follow then go to whatever control has
                ' focus.
                Await webView.ExecuteScriptAsync(script)
                ' SendKeys reads +, ^, %, ~, parentheses and braces as key codes, so a value
                ' containing them is typed as SendKeys interprets those characters.
                SendKeys.SendWait(tan)
                Await Task.Delay(200) ' Wait for typing to complete

                ' **Move to the Password Field (Clicking it like a human)**
                script = "

            (function() {
                let inputs = document.querySelectorAll('input');
                if (inputs.length > 0) {
                    inputs[0].focus();
                    inputs[0].click();
                    return true;
                }
                return false;
            })();
"
                Await webView.ExecuteScriptAsync(script)
                Await Task.Delay(500) ' Wait for password field to be focused
                SendKeys.SendWait(password) ' Insert password
                Await Task.Delay(200) ' Wait for typing to complete

                script = "

            (function() {
                let inputs = document.querySelectorAll('input');
                if (inputs.length > 0) {
                    inputs[1].focus();
                    inputs[1].click();
                    return true;
                }
                return false;
            })();
"
                ' Index 1 is read whenever at least one input exists. With exactly one input,
                ' inputs[1] is undefined and the focus call throws inside the page script.
                Await webView.ExecuteScriptAsync(script)
                Await Task.Delay(500)
            Else
                ' **Click on TAN Input (Before Pasting)**
                script = "

            (function() {
                let inputs = document.querySelectorAll('input');
                if (inputs.length > 0) {
                    inputs[0].focus();
                    inputs[0].click();
                    return true;
                }
                return false;
            })();
        "
                Await webView.ExecuteScriptAsync(script)
                SendKeys.SendWait(tan)
                Await Task.Delay(200) ' Wait for typing to complete

                ' **Move to the Password Field (Clicking it like a human)**
                script = "

            (function() {
                let inputs = document.querySelectorAll('input');
                if (inputs.length > 0) {
                    inputs[1].focus();
                    inputs[1].click();
                    return true;
                }
                return false;
            })();
"
                Await webView.ExecuteScriptAsync(script)
                Await Task.Delay(500) ' Wait for password field to be focused

                SendKeys.SendWait(password) ' Insert password
                Await Task.Delay(200) ' Wait for typing to complete

                ' Clicking the third input follows the order in which querySelectorAll lists
                ' inputs, which is document order.
                script = "

            (function() {
                let inputs = document.querySelectorAll('input');
                if (inputs.length > 0) {
                    inputs[2].focus();
                    inputs[2].click();
                    return true;
                }
                return false;
            })();
"
                Await webView.ExecuteScriptAsync(script)
                Await Task.Delay(500)
            End If

            ' Polls the browser address rather than page content, so success means only that the
            ' dashboard address was reached within 45 seconds.
            Dim isLoggedIn As Boolean = Await WaitForDashboardLoginAsync(WebView21, 45) ' Waits up to 45s

            ' **Check Login Success & Open Link After 45s**
            If isLoggedIn Then
                Await Task.Delay(1000)
                ' OpenLinkAfterLogin is an Async Sub, so it is not awaited and its errors are
                ' shown through its own Catch.
                OpenLinkAfterLogin(WebView21)
            End If
        Catch ex As Exception
            MsgBox("login failed: " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Checks the three role flags in a fixed order: deductor, then taxpayer, then PAO. The first
    ''' one set wins and is reset to False, so the registration page opens once per request.
    ''' </summary>
    Private Async Sub NewRegistration(webView As Microsoft.Web.WebView2.WinForms.WebView2)
        ' Open New Registration Form in Deductor or TAxPAyer case and cancel when other form open
        Try
            If frmTracesLink2025.blnDeductorLogin = True Then
                ' Clearing onbeforeunload first stops the current page from raising a leave-page
                ' prompt that would hold up the navigation.
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                ' Navigation goes through WebView21 even though the script above ran on the
                ' webView argument.
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/TracesRegistration/deductorRegistrationScreen")
                frmTracesLink2025.blnDeductorLogin = False
            ElseIf frmTracesLink2025.blnTaxPayerLogin = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/TracesRegistration/taxpayerRegistrationScreen")
                frmTracesLink2025.blnTaxPayerLogin = False
            ElseIf frmTracesLink2025.blnPAOLogin = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/TracesRegistration/PAORegistration")
                frmTracesLink2025.blnPAOLogin = False
            End If
        Catch ex As Exception
            ShowErrorMessage(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' An ElseIf chain where the first flag found True picks the portal page. Each branch removes
    ''' the unload prompt and then navigates. Most branches reset their own flag so the same page is
    ''' not reopened after the next login.
    ''' </summary>
    Private Async Sub OpenLinkAfterLogin(webView As Microsoft.Web.WebView2.WinForms.WebView2)
        Try
            ' Open Form 15E form insted of Deductor / Tax Payer
            If frmTracesLink2025.blnDeductorLogin = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/form15e/form15EInit")
                frmTracesLink2025.blnFileForm = False
            ElseIf frmTracesLink2025.blnFileForm = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/form15e/form15EInit")
                frmTracesLink2025.blnFileForm = False
            ElseIf frmTracesLink2025.blnViewFiledForm = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/filedForms/bodyFlowScreen")
                frmTracesLink2025.blnViewFiledForm = False
            ElseIf frmTracesLink2025.blnFileTDSTCS = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/form/fileTdsTcsTanFormsStatements")
                frmTracesLink2025.blnFileTDSTCS = False
            ElseIf frmTracesLink2025.blnRefundReq = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/fileRequestforRefund/deductor/draftScreen")
                frmTracesLink2025.blnRefundReq = False
            ElseIf frmTracesLink2025.blnOltasChallan = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/oltas/trackRequestScreen")
                frmTracesLink2025.blnOltasChallan = False
            ElseIf frmTracesLink2025.blnChallanStatus = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/CheckChallanStatus/Deductor")
                frmTracesLink2025.blnChallanStatus = False
            ElseIf frmTracesLink2025.blnNonFile = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/nonfiling/viewDeclarationScreen")
                frmTracesLink2025.blnNonFile = False
            ElseIf frmTracesLink2025.blnLowerTDS = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/declarationToDepositLowerTDS/declarationToDepositLowerTDSScreen")
                frmTracesLink2025.blnLowerTDS = False
            ElseIf frmTracesLink2025.blnPANVer = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/pan-verification/bulk-pan-verification")
                frmTracesLink2025.blnPANVer = False
            ElseIf frmTracesLink2025.blnViewCert = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/viewLDCNDC/viewCertificateFormScreen")
                frmTracesLink2025.blnViewCert = False
            ElseIf frmTracesLink2025.blnTDSTCSCredit = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/generateViewTdsTcs/generateViewTdsTcsScreen")
                frmTracesLink2025.blnTDSTCSCredit = False
            ElseIf frmTracesLink2025.blnDefault = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/defaultsummaryTAN/viewsummary")
                frmTracesLink2025.blnDefault = False
            ElseIf frmTracesLink2025.blnDownloadCertificate = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/deductorDownloadCert/deductorDownloadCertificateScreen")
                frmTracesLink2025.blnDownloadCertificate = False
            ElseIf frmTracesLink2025.blntbr = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/transactionBasedReport/tbrScreen")
                frmTracesLink2025.blntbr = False
            ElseIf frmTracesLink2025.blnForm16 = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/generateDownloadForm16Traces/generateDownloadForm16")
                frmTracesLink2025.blnForm16 = False
            ElseIf frmTracesLink2025.blnPANList = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/notificationOfPANErrors/mainPage")
                frmTracesLink2025.blnPANList = False
            ElseIf frmTracesLink2025.blnJRFile = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/justificationReport/downloadScreen")
                frmTracesLink2025.blnJRFile = False
            ElseIf frmTracesLink2025.blnConsoFile = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/consolidatedTraces/consolidatedPath")
                frmTracesLink2025.blnConsoFile = False
            ElseIf frmTracesLink2025.blnPDFUti = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/uitanonlineform/pdf-generation-utility")
                frmTracesLink2025.blnPDFUti = False
            ElseIf frmTracesLink2025.blneProceedings = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/eProceedings/eProceedingHome")
                frmTracesLink2025.blneProceedings = False
            ElseIf frmTracesLink2025.blnWorklist = True Then
                Await webView.ExecuteScriptAsync("window.onbeforeunload = null;")
                WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/worklist/worklistHome")
                frmTracesLink2025.blnWorklist = False
            End If
        Catch ex As Exception
            ShowErrorMessage(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the address about once a second until timeoutSeconds have passed since startTime.
    ''' Contains lets query strings or fragments after the dashboard address still count. For
    ''' example, with a timeout of 45 and a redirect at 12 s, the result is True at roughly 12.5 s.
    ''' </summary>
    Public Async Function WaitForDashboardLoginAsync(webView As Microsoft.Web.WebView2.WinForms.WebView2, Optional timeoutSeconds As Integer = 60) As Task(Of Boolean)
        Dim dashboardUrl As String = "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard"
        Dim startTime As DateTime = DateTime.Now

        ' **Loop for up to `timeoutSeconds` (Default: 60s) to check login status**
        While (DateTime.Now - startTime).TotalSeconds < timeoutSeconds
            ' Check if page has redirected to Dashboard
            If webView.Source IsNot Nothing AndAlso webView.Source.AbsoluteUri.Contains(dashboardUrl) Then
                ' Gives the dashboard half a second after the address changes before the caller
                ' navigates away from it.
                Await Task.Delay(500) ' Short delay to ensure stability  
                Return True
            End If

            Await Task.Delay(1000) ' Check every 1 second  
        End While

        ' Reached only when the elapsed wall-clock time meets the timeout, however many polls that
        ' took.
        Return False ' Timeout reached, login still pending  
    End Function
    ''' <summary>
    ''' Opens the consolidated file page only if the browser is already on the deductor dashboard;
    ''' otherwise it does nothing. The variable named script holds the dashboard address used for
    ''' that test.
    ''' </summary>
    Public Async Sub DownloadConsofile()
        Dim script As String
        Await Task.Delay(100)
        script = "https://traces.tdscpc.gov.in/auth/deductor-dashboard/deductorDashboard"
        If Not IsNothing(WebView21.Source) AndAlso WebView21.Source.AbsoluteUri.Contains(script) Then
            WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/consolidatedTraces/consolidatedPath")
        End If
    End Sub
    ''' <summary>
    ''' Any of the three registration flags sends the user to a registration page instead of logging
    ''' in. NewRegistration is an Async Sub, so it is not awaited, and the Finally runs before its
    ''' script call completes.
    ''' </summary>
    Private Async Sub LoginToTraces()
        Try
            Await Task.Delay(1000) ' Small delay to check page load  

            If frmTracesLink2025.blnDeductorLogin = True Or frmTracesLink2025.blnTaxPayerLogin = True Or frmTracesLink2025.blnPAOLogin = True Then
                NewRegistration(WebView21)
            Else
                Await DeductorLoginByWebView2(WebView21)
            End If

        Catch ex As Exception
            MsgBox("Error during execution: " & ex.Message)
        Finally
            ' Restore cursor after execution, ensuring user experience isn't impacted  
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Runs after every successful navigation, including ones this form starts, and tries to switch
    ''' on the page's accessibility mode.
    ''' </summary>
    Private Async Sub WebView21_NavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs) Handles WebView21.NavigationCompleted

        If e.IsSuccess Then
            Await Task.Delay(1000)

            ' Enable Flutter Accessibility Programmatically
            Dim flutterAccessibilityEnabled As Boolean = Await EnableAccessibilityAsync()
        End If

    End Sub

    ''' <summary>
    ''' Scans every element for an aria-label of exactly "Enable accessibility" and clicks the first
    ''' match. Enabling accessibility exposes page elements that the login scripts look up by tag.
    ''' ExecuteScriptAsync returns the script's result as JSON, so a match comes back as the text
    ''' true.
    ''' </summary>
    Private Async Function EnableAccessibilityAsync() As Task(Of Boolean)
        Try
            ' JavaScript to find and click the "Enable accessibility" button in Flutter  
            Dim script As String = "
        (function() {
            const allElements = document.querySelectorAll('*');

            for (let el of allElements) {
                if (el.getAttribute('aria-label') === 'Enable accessibility') {
                    el.click();
                    console.log('✅ Found and activated accessibility!');
                    return true;
                }
            }

            console.log('❌ Accessibility button not found.');
            return false;
        })();
    "
            ' Execute the JavaScript and return success status  
            Dim result As String = Await WebView21.CoreWebView2.ExecuteScriptAsync(script)
            ' Any other result, such as false, null or a quoted string, yields False.
            Return result = "true"
        Catch ex As Exception
            ' After an exception the Catch falls through to End Function, so the function returns
            ' the default Boolean value, False.
            ShowErrorMessage(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' One handler serves all three radio buttons. A switch raises CheckedChanged on both the
    ''' button losing the check and the one gaining it, and each call clears the boxes and fills
    ''' them from the one that is checked.
    ''' </summary>
    Private Async Sub RadDeductor_CheckedChanged(sender As Object, e As EventArgs) Handles RadDeductor.CheckedChanged, RadTaxPayer.CheckedChanged, RadPAO.CheckedChanged
        ' Display User ID and Password based on radio button selection
        txtUsername.Text = ""
        ' Clearing first means a role with no matching branch, or the PAO branch, never keeps
        ' values from the role chosen before.
        txtPassword.Text = ""
        If RadDeductor.Checked Then
            txtUsername.Text = frmAssesseeIndex.txtTAN.Text
            txtPassword.Text = frmAssesseeIndex.txtTRACESPassword.Text
            ' Only the deductor choice wipes portal cookies and storage, so a new TAN login does
            ' not reuse an earlier session.
            Await ClearTracesDataOnlyAsync()

        End If
        If RadTaxPayer.Checked Then
            txtUsername.Text = frmAssesseeIndex.txtTaxPayerID.Text
            txtPassword.Text = frmAssesseeIndex.txtTaxPayerPassword.Text

        End If
        If RadPAO.Checked Then
            txtUsername.Text = frmAssesseeIndex.txtAIN.Text
            ' No stored password is loaded for PAO, so it must be typed by the user. An empty box
            ' makes DeductorLoginByWebView2 stop before typing anything.
            txtPassword.Text = ""


        End If

    End Sub

    ''' <summary>
    ''' Clearing runs before EnsureCoreWebView2Async, so on an uninitialised control the clear does
    ''' nothing and only the reload happens.
    ''' </summary>
    Private Async Sub btnrefresh_Click(sender As Object, e As EventArgs) Handles btnrefresh.Click
        ' Clear Cookies and Reload  
        Await ClearTracesDataOnlyAsync()

        Try
            ' Ensure WebView2 is properly initialized  
            Await WebView21.EnsureCoreWebView2Async(Nothing)

            ' Now Navigate safely  
            WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in")
        Catch ex As Exception
            MsgBox("Failed to Load Website: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works in two layers. The cookie manager deletes every cookie that would be sent to the
    ''' portal's HTTPS address, and then a page script clears web storage and expires cookies
    ''' visible to the current document. The whole method is skipped while CoreWebView2 is Nothing.
    ''' </summary>
    Public Async Function ClearTracesDataOnlyAsync() As Task
        If WebView21 IsNot Nothing AndAlso WebView21.CoreWebView2 IsNot Nothing Then
            ' ONLY clear data for Traces domain
            Dim domain As String = "traces.tdscpc.gov.in"

            ' Get ALL cookies
            Dim allCookies = Await WebView21.CoreWebView2.CookieManager.GetCookiesAsync($"https://{domain}")

            ' Delete every Traces cookie
            For Each cookie As CoreWebView2Cookie In allCookies
                ' DeleteCookie is not awaited, so deletions are requested one by one while the
                ' loop runs.
                WebView21.CoreWebView2.CookieManager.DeleteCookie(cookie)
            Next

            ' Clear ONLY Traces-related storage
            Dim script As String = "
            (function() {
                try {
                    // Clear Web Storage
                    if (window.localStorage) { window.localStorage.clear(); }
                    if (window.sessionStorage) { window.sessionStorage.clear(); }

                    // Clear any remaining document cookies
                    let cookies = document.cookie.split(';');
                    for (let i = 0; i < cookies.length; i++) {
                        let cookie = cookies[i];
                        let eqPos = cookie.indexOf('=');
                        let name = eqPos > -1 ? cookie.substr(0, eqPos) : cookie;
                        document.cookie = name.trim() + '=;expires=Thu, 01 Jan 1970 00:00:00 GMT;path=/;domain=.tdscpc.gov.in;';
                        document.cookie = name.trim() + '=;expires=Thu, 01 Jan 1970 00:00:00 GMT;path=/;';
                    }
                    return true;
                } catch(e) {
                    return false;
                }
            })();"
            ' The script acts on whichever document is loaded at the time, so its storage clearing
            ' affects only that page's origin. It expires each visible cookie twice, once with the
            ' parent domain attribute and once without, since a cookie is removed only when the
            ' domain matches the one it was set with. HttpOnly cookies are not visible to
            ' document.cookie and are covered by the cookie-manager step above.
            Await WebView21.CoreWebView2.ExecuteScriptAsync(script)
        End If
    End Function

    ''' <summary>
    ''' Unlike ClearTracesDataOnlyAsync, this removes every cookie in the profile and then calls
    ''' ClearBrowsingDataAsync with no arguments, which clears all kinds of browsing data for the
    ''' profile, not just the portal's.
    ''' </summary>
    Public Async Function ClearAllCookiesAsync() As Task
        Await Task.Delay(100) ' Ensure WebView2 is initialized and ready for interactions
        If WebView21 IsNot Nothing AndAlso WebView21.CoreWebView2 IsNot Nothing Then
            ' Clear all cookies
            WebView21.CoreWebView2.CookieManager.DeleteAllCookies()

            ' Clear cache and storage
            Await WebView21.CoreWebView2.Profile.ClearBrowsingDataAsync()
        End If
    End Function

End Class
