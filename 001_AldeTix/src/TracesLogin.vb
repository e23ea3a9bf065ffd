' Drives a browser login form inside an embedded WebView2 control by moving keyboard focus and
' simulating keystrokes, leaving the CAPTCHA and final submit to the user. Loading the form
' creates the browser and navigates to the login page, and the first completed navigation then
' runs a timed sequence of script calls, Tab presses and typed values. Timing rests on fixed
' delays, and a boolean flag limits the sequence to one run per form instance.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Web.WebView2.Core

Public Class TracesLogin

    ''' <summary>
    ''' With dx and dy zero and no absolute-move flag, the &amp;H2/&amp;H4 pair is a left click at
    ''' wherever the cursor already sits.
    ''' </summary>
    <DllImport("user32.dll")>
    Public Shared Sub mouse_event(dwFlags As Integer, dx As Integer, dy As Integer, dwData As Integer, dwExtraInfo As Integer)
    End Sub

    ''' <summary>
    ''' Field initializers read the other form's text boxes once, when this form is constructed, so
    ''' later edits there are not seen.
    ''' </summary>
    Dim userId As String = frmAssesseeIndex.txtTAN.Text
    Dim password As String = frmAssesseeIndex.txtTRACESPassword.Text

    Dim loginSequenceStarted As Boolean = False

    ''' <summary>
    ''' SendKeys types into whichever control has focus, and characters such as + ^ % ~ and braces
    ''' in these values are read as key codes, not literal text.
    ''' </summary>
    Private Sub FillLogin()

        WebView21.Focus()

        System.Threading.Thread.Sleep(1000)

        ' Enter User ID
        SendKeys.SendWait(userId)

        System.Threading.Thread.Sleep(500)

        ' Move to password
        SendKeys.SendWait("{TAB}")

        System.Threading.Thread.Sleep(300)

        ' Enter password
        SendKeys.SendWait(password)

    End Sub

    ''' <summary>
    ''' The field is reached by mapping client point (300,350) to screen coordinates and clicking
    ''' there, so it depends on the page layout and control size.
    ''' </summary>
    Private Sub FillByKeyboard()

        ' Focus browser
        WebView21.Focus()

        System.Threading.Thread.Sleep(1000)

        ' Move mouse into USER ID field (approx center of field)
        Cursor.Position = WebView21.PointToScreen(New Point(300, 350))

        ' IMPORTANT: Click to activate input
        mouse_event(&H2, 0, 0, 0, 0) ' LEFT DOWN
        mouse_event(&H4, 0, 0, 0, 0) ' LEFT UP

        System.Threading.Thread.Sleep(500)

        ' Now input SHOULD be focused
        SendKeys.SendWait(userId)

        System.Threading.Thread.Sleep(500)

        ' TAB → password field
        SendKeys.SendWait("{TAB}")

        System.Threading.Thread.Sleep(300)

        ' Enter password
        SendKeys.SendWait(password)

    End Sub

    Private Async Sub TracesLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' CoreWebView2 stays Nothing until this completes, so the settings and navigation
            ' below must follow it.
            Await WebView21.EnsureCoreWebView2Async(Nothing)

            WebView21.CoreWebView2.Settings.IsScriptEnabled = True
            WebView21.CoreWebView2.Settings.AreDefaultScriptDialogsEnabled = True
            WebView21.CoreWebView2.Settings.IsWebMessageEnabled = True


            WebView21.CoreWebView2.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fires after every navigation in this control, including pages reached after login, but the
    ''' keystroke sequence runs only for the first one.
    ''' </summary>
    Private Async Sub WebView21_NavigationCompleted(sender As Object, e As Microsoft.Web.WebView2.Core.CoreWebView2NavigationCompletedEventArgs) Handles WebView21.NavigationCompleted

        ' The flag is set before the first Await, so navigations completing during the delays
        ' return at once instead of starting a second sequence.
        If loginSequenceStarted Then Return
        loginSequenceStarted = True

        ' Fixed waits give the page time to render, and slow loads shift every keystroke below.
        Await Task.Delay(7000)

        ' Enable accessibility (in case needed later)
        Dim script As String = "
        document.querySelectorAll('*').forEach(el => {
            if (el.getAttribute('aria-label') === 'Enable accessibility') {
                el.click();
            }
        });
        "
        Await WebView21.ExecuteScriptAsync(script)

        Await Task.Delay(4000)

        ' One Tab plus three in the loop gives four presses, relying on the page's tab order to
        ' land on the first field.
        WebView21.Focus()
        SendKeys.SendWait("{TAB}")
        System.Threading.Thread.Sleep(500)

        For i = 1 To 3
            SendKeys.SendWait("{TAB}")
            System.Threading.Thread.Sleep(400)
        Next

        SendKeys.SendWait("ABCDE1234F")      ' TAN
        System.Threading.Thread.Sleep(500)

        SendKeys.SendWait("{TAB}")
        System.Threading.Thread.Sleep(400)

        SendKeys.SendWait("YOUR_USERID")    ' User ID
        SendKeys.SendWait("{TAB}")
        System.Threading.Thread.Sleep(400)

        SendKeys.SendWait("YOUR_PASSWORD")  ' Password
        SendKeys.SendWait("{TAB}")
        System.Threading.Thread.Sleep(400)

        ' STOP HERE → USER WILL TYPE CAPTCHA
        MessageBox.Show("Enter CAPTCHA manually, then click Login")

    End Sub


    Private Async Function FocusTanField() As Task

        Dim script As String = "
    (function() {

        let inputs = document.querySelectorAll('input');

        if(inputs.length > 0){
            inputs[0].focus();
            inputs[0].click();
            return 'focused';
        }

        return 'not found';

    })();
    "

        ' ExecuteScriptAsync returns the script's value JSON-encoded, e.g. "\"focused\"".
        Dim result = Await WebView21.ExecuteScriptAsync(script)

    End Function
    Private Async Sub ClickLogin()

        ' Clicks only the first button whose text contains "login" in any letter case.
        Dim script As String = "
    (function(){
        let btns = document.querySelectorAll('button');
        for(let b of btns){
            if(b.innerText.toLowerCase().includes('login')){
                b.click();
                return 'clicked';
            }
        }
        return 'not found';
    })();
    "

        Await WebView21.ExecuteScriptAsync(script)

    End Sub

    ''' <summary>
    ''' Tab then Enter moves to the next focusable element and activates it, which opens a dropdown
    ''' if that element is one.
    ''' </summary>
    Private Async Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        WebView21.Focus()
        SendKeys.SendWait("{TAB}")
        System.Threading.Thread.Sleep(300)

        ' Open dropdown
        SendKeys.SendWait("{ENTER}")

    End Sub

End Class
