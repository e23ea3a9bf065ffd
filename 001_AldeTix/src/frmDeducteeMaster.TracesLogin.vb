' Drives the TRACES portal and the income tax department check for the PAN verification of the
' deductee grid. LoginTOTraces and LoginTOTracesWithoutLoginID open a shared Internet Explorer
' automation object held in WebBrowser1, creating it on first use, and wait on it by pumping the
' message loop. afterLoginToTraces instead uses a Chrome driver session that the user has already
' logged into. It walks the sheet rows, verifies each PAN through VerifyPANByChrome, and keeps its
' progress in the intCount, blnStop and blnPANVerification flags held by the form.
Imports TPITTDSTools.Driver
Imports RestSharp
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SHDocVw
Imports mshtml
Imports TPITBasApp_Tools
Imports TPITTDSTools
Imports TPITTDSTools.FunctionHelperTDS

Partial Public Class frmDeducteeMaster
    Inherits System.Windows.Forms.Form

#Region " Form Variable and Control Declaration"

#End Region

    ''' <summary>
    ''' Reads the credentials from the form labels, opens the PAN verify page, fills the loginForm
    ''' fields and fires their change handlers. The user still has to finish the login in the
    ''' visible browser.
    ''' </summary>
    Private Sub LoginTOTraces()
        On Error GoTo Err
        Me.Cursor = Cursors.Default

        Dim i As Integer
        Dim strLoginUserID, strLoginPassword As String

        i = 0
        ' The checkbox matters only while no browser exists yet; changing it later keeps the
        ' existing instance.
        If IsNothing(WebBrowser1) Then
            If chkUseIEMedium.Checked = True Then
                WebBrowser1 = New SHDocVw.InternetExplorerMedium
            Else
                WebBrowser1 = New SHDocVw.InternetExplorer
            End If
        End If


        strLoginUserID = lblLoginUserID.Text
        strLoginPassword = lblLoginPassword.Text

        ' VB Or evaluates both sides, so a blank user ID or a blank password alone stops the login
        ' before any navigation.
        If (strLoginUserID = "" Or strLoginPassword = "") Then
            MsgBox("You are not register user on www.tdscpc.gov.in with your TAN. If you are register then provide LoginID and Password on Main Index", MsgBoxStyle.Information)
            Exit Sub
        End If


        On Error GoTo Err
        Me.Cursor = Cursors.WaitCursor

        WebBrowser1.Left = 0
        WebBrowser1.Top = 0
        WebBrowser1.Width = My.Computer.Screen.WorkingArea.Width
        WebBrowser1.Height = My.Computer.Screen.WorkingArea.Height
        WebBrowser1.AddressBar = True
        WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")

        ' Each loop calls DoEvents so the form keeps repainting while it waits. A ReadyState of 4
        ' is the same value as READYSTATE_COMPLETE, so the second pair repeats the first wait.
        Do While WebBrowser1.Busy
            Application.DoEvents()
        Loop

        Do Until WebBrowser1.ReadyState = tagREADYSTATE.READYSTATE_COMPLETE
            Application.DoEvents()
        Loop

        Do While WebBrowser1.Busy
            Application.DoEvents()
        Loop

        Do Until WebBrowser1.ReadyState = 4
            Application.DoEvents()
        Loop
        WebBrowser1.Visible = True

        ' From here on any error is skipped, so a field missing from the page leaves the rest of
        ' the fill to run and no message appears.
        On Error Resume Next
        WebBrowser1.Document.Forms("loginForm").elements("ded").Checked = True
        WebBrowser1.Document.Forms("loginForm").elements("userId").Value = strLoginUserID
        WebBrowser1.Document.Forms("loginForm").elements("userId").onchange
        WebBrowser1.Document.Forms("loginForm").elements("psw").Value = strLoginPassword
        WebBrowser1.Document.Forms("loginForm").elements("psw").onchange
        WebBrowser1.Document.Forms("loginForm").elements("tanpan").Value = lblLoginTAN.Text
        WebBrowser1.Document.Forms("loginForm").elements("userId").onchange
        WebBrowser1.Document.GetElementById("userId").[RaiseEvent]("onchange")
        Me.Cursor = Cursors.Default
ExitProc:
        Me.Cursor = Cursors.Default
        Exit Sub
Err:
        MsgBox("Error at frmDeducteeMaster : LoginTOTraces" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Opens the TDS/TCS credit page with no credentials filled, leaving the whole login to the
    ''' user in the visible window.
    ''' </summary>
    Private Sub LoginTOTracesWithoutLoginID()
        On Error GoTo Err

        Dim i As Integer

        i = 0

        On Error Resume Next
        If IsNothing(WebBrowser1) Then
            If chkUseIEMedium.Checked = True Then
                WebBrowser1 = New SHDocVw.InternetExplorerMedium
            Else
                WebBrowser1 = New SHDocVw.InternetExplorer
            End If
        End If

        WebBrowser1.visible = True

        Me.Cursor = Cursors.WaitCursor

        WebBrowser1.left = 0
        WebBrowser1.top = 0
        WebBrowser1.Width = My.Computer.Screen.WorkingArea.Width
        WebBrowser1.Height = My.Computer.Screen.WorkingArea.Height
        WebBrowser1.AddressBar = True
        WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/tapn/tdstcscredit.xhtml")

        Do While WebBrowser1.Busy
            Application.DoEvents()
        Loop

        Do Until WebBrowser1.readyState = 4
            Application.DoEvents()
        Loop

        Do While WebBrowser1.Busy
            Application.DoEvents()
        Loop

        Do Until WebBrowser1.readyState = 4
            Application.DoEvents()
        Loop
        WebBrowser1.visible = True

        On Error Resume Next
        WebBrowser1.bringtofront()
        Me.Cursor = Cursors.Default
ExitProc:
        Me.Cursor = Cursors.Default
        Exit Sub
Err:
        MsgBox("Error at frmDeducteeMaster : LoginTOTracesWithoutLoginID" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Requires a Chrome session in driver that the user has logged into. Each unflagged row is
    ''' counted and its PAN is checked before verification. After 80 counted rows the data is saved
    ''' and the session is recycled or closed.
    ''' </summary>
    Public Sub afterLoginToTraces()
        Dim i As Integer

        If IsNothing(driver) Then
            MsgBox("Please check 'Using Chrome' and Login to Traces website, and minimize the window after that click on 'PAN Verification' button")
            blnStop = False
            Exit Sub
        Else
repeat:
            ' Keeps pumping messages and rechecking while the driver URL lacks the PAN verify
            ' address. An empty URL ends the method with a login prompt.
            If driver.Url.Contains("https://www.tdscpc.gov.in/app/ded/panverify.xhtml") = False Then
                If driver.Url.Contains("https://www.tdscpc.gov.in/app/ded/panverify.xhtml") Then
                    GoTo fill
                Else
                    If driver.Url = "" Then
                        MsgBox("Please Login with Captcha by Clicking 'Login to Traces' button, then click on 'PAN Verification Button'")
                        Exit Sub
                    End If
                End If
                Application.DoEvents()
                GoTo repeat
            End If
        End If
fill:
        blnOnlyPANVerification = True

        Dim strLoginUserID, strLoginPassword As String


        strLoginUserID = lblLoginUserID.Text
        strLoginPassword = lblLoginPassword.Text

        ' The stored credentials are checked even though this path never logs in with them, unless
        ' the 80-row limit is reached.
        If (strLoginUserID = "" Or strLoginPassword = "") Then
            MsgBox("You are not register user on www.tdscpc.gov.in with your TAN. If you are register then provide LoginID and Password on Main Index", MsgBoxStyle.Information)
            Exit Sub
        End If

        On Error Resume Next
        blnPANVerificationProcess = True
        Me.Cursor = Cursors.WaitCursor
        blnStop = False
        ' Rows 0 to NonEmptyRowCount-1 are scanned. Column 1 selects the rows to process and
        ' column 5 holds the PAN.
        For i = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            If sprDeducteeMaster_Sheet1.Cells(i, 1).Value = False Then
                ' intCount is a form field that this method never clears at its start, so the
                ' count carries over between calls. A row whose PAN fails CheckPan still adds to
                ' it.
                intCount = intCount + 1
                lblStatus.Visible = True
                lblStatus.Text = "Checking PAN for Row : " & i + 1
                Application.DoEvents()
                Dim strPAN As String = sprDeducteeMaster_Sheet1.Cells(i, 5).Text.Trim
                Dim oCheckPANStatus = CheckPan(strPAN)
                If oCheckPANStatus = True Then
                    driver.Navigate("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")
                    VerifyPANByChrome(Trim(strPAN), i)
                End If
                ' For example, with intCount at 0, the 80th counted row triggers the save, whether
                ' or not every PAN passed CheckPan.
                If intCount = 80 Then
                    SaveData()
                    intCount = 0
                    If MsgBox("80 PAN Verification Completed for Single Login Session. For further remaining PAN Verification Again Login with Captcha and Click on PAN Verification. Do you want to continue ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                        driver.Navigate("https://www.tdscpc.gov.in/app/logout.xhtml")
                        driver.DisposeForDriverAsync()
                        Exit For
                    Else
                        ' Logs out, reopens the verify page and prefills the three login fields.
                        ' The method then returns, so the user must solve the captcha and click
                        ' again to carry on.
                        driver.Navigate("https://www.tdscpc.gov.in/app/logout.xhtml")
                        driver.Navigate("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")

                        driver.PerformsendKeysById("userId", strLoginUserID)
                        driver.PerformsendKeysById("psw", strLoginPassword)
                        driver.PerformsendKeysById("tanpan", lblLoginTAN.Text)
                        blnPANVerificationProcess = False
                        blnOnlyPANVerification = False
                        Me.Cursor = Cursors.Default
                        blnStop = False
                        Exit Sub
                    End If
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
        ' Saves once more after the success message, then logs the driver out. The session is left
        ' open here, unlike the No branch at the limit.
        MsgBox("Process completed successfully") : SaveData()
        driver.Navigate("https://www.tdscpc.gov.in/app/logout.xhtml")

        blnStop = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Checks only that a PAN exists on the department portal, after a Yes in the confirmation
    ''' dialog. The label gets today's date in dd/MM/yyyy form, joined directly to the text with no
    ''' space.
    ''' </summary>
    Private Sub btnPANVerification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPANVerification.Click
        If ShowDialogMSG("This will check only PAN Exist or Not In Income Tax Portal." & vbCrLf & vbCrLf & "*To check PAN Operative or Not Status Please use Traces Login  option." & vbCrLf & vbCrLf & "Do you want to verify PAN From DIT ?") = DialogResult.No Then Exit Sub
        lblVerifyonDate.Text = "Pan Verified On Date" & Date.Today.ToString("dd/MM/yyyy")
        PANCheckWithoutLoginITD()
        Exit Sub
    End Sub
End Class
