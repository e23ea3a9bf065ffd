' Runs batch PAN verification over the deductee grid by driving an embedded browser against the
' TRACES portal. It also styles a button on hover and starts a separate automation driver. Both
' batch methods walk the non-empty sheet rows and skip rows whose column 1 value is not False.
' Each PAN from column 5 that CheckPan accepts goes to a verify routine along with its row index,
' and every row taken is counted in the shared intCount field. On reaching 80 counted rows they
' save, prompt and end the run so the user can log in again; otherwise SaveData runs once after
' the last row. blnOnlyPANVerification and blnPANVerificationProcess are set True for the run and
' reset on exit.
Partial Public Class frmDeducteeMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the TRACES login ID and password shown on the form. The user must already be logged in
    ''' with the captcha, because each PAN is checked by loading the portal's PAN verification page
    ''' and then calling VerifyPAN.
    ''' </summary>
    Private Sub PANVerificationWithoutNameIE()
        On Error GoTo L1
        ' Exits before any form state is changed when the browser control was never created.
        If IsNothing(WebBrowser1) Then
            MsgBox("First Login to TRACES by entering captch code and press 'Go' button. Then minimize the window and then press this button for PAN Verification.")
            Exit Sub
        End If
        blnOnlyPANVerification = True
        ' The browser is shrunk to 300 by 300 while the batch runs, and the normal exits set it
        ' back to 2000 by 2000.
        WebBrowser1.Width = 300
        WebBrowser1.Height = 300
        Dim strLoginUserID As String
        Dim strLoginPassword As String
        strLoginUserID = lblLoginUserID.Text
        strLoginPassword = lblLoginPassword.Text

        ' The credentials are needed later to refill the login form after the 80-row limit. So the
        ' run refuses to start without them and first undoes the size and flag changes made above.
        If strLoginUserID = "" Or strLoginPassword = "" Then
            MsgBox("You are not register user on www.tdscpc.gov.in with your TAN. If you are register then provide LoginID and Password on Main Index", MsgBoxStyle.Information)
            WebBrowser1.Width = 2000
            WebBrowser1.Height = 2000
            blnOnlyPANVerification = False
            Exit Sub
        End If
        ' From here on, runtime errors skip to the next statement instead of reaching L1, so a
        ' failure on one row does not stop the loop.
        On Error Resume Next
        blnPANVerificationProcess = True
        Me.Cursor = Cursors.WaitCursor
        blnStop = False
        Dim i As Integer
        For i = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            If sprDeducteeMaster_Sheet1.Cells(i, 1).Value = False Then
                ' intCount is a form field that is not reset at the start. Rows counted in an
                ' earlier run that stopped short of 80 still count toward the limit.
                intCount = intCount + 1
                lblStatus.Visible = True
                lblStatus.Text = "Checking PAN for Row : " & i + 1
                Dim strPANNO As String
                strPANNO = sprDeducteeMaster_Sheet1.Cells(i, 5).Text.Trim
                If CheckPan(strPANNO) = True Then
                    WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")
                    ' These two waits pump Windows messages until the page stops loading and
                    ' readyState reaches 4 (complete). That way VerifyPAN only runs against a
                    ' fully loaded page, while the form stays responsive.
                    While WebBrowser1.Busy = True
                        Application.DoEvents()
                    End While
                    While WebBrowser1.readyState <> 4
                        Application.DoEvents()
                    End While
                    VerifyPAN(Trim(strPANNO), i)
                End If

                ' Rows that fail CheckPan still count, because the count is taken before the PAN
                ' test. For example, 70 valid and 10 invalid unchecked rows reach this block at
                ' the 80th.
                If intCount = 80 Then
                    SaveData()
                    intCount = 0
                    ' After either answer the code below logs out, shows the full-size browser and
                    ' ends the run. A No answer adds one extra logout page load first.
                    If MsgBox("80 PAN Verification Completed for Single Login Session. For further remaining PAN Verification Again Login with Captcha and Click on PAN Verification. Do you want to continue ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then

                        WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/logout.xhtml")
                        While WebBrowser1.Busy = True
                            Application.DoEvents()
                        End While
                        While WebBrowser1.readyState <> 4
                            Application.DoEvents()
                        End While

                    End If
                    ' Logging out and then loading the verification page leaves the browser on the
                    ' portal's login form. It is shown full size with its address bar so the user
                    ' can enter a new captcha.
                    WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/logout.xhtml")
                    WebBrowser1.Width = 2000
                    WebBrowser1.Height = 2000
                    WebBrowser1.Visible = True
                    WebBrowser1.ZOrder()
                    WebBrowser1.AddressBar = True
                    While WebBrowser1.Busy = True
                        Application.DoEvents()
                    End While
                    While WebBrowser1.readyState <> 4
                        Application.DoEvents()
                    End While

                    WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")
                    While WebBrowser1.Busy = True
                        Application.DoEvents()
                    End While
                    While WebBrowser1.readyState <> 4
                        Application.DoEvents()
                    End While

                    ' Only the user ID, password and TAN are filled in, and the captcha is left
                    ' for the user. onchange is raised by hand because setting Value from script
                    ' does not fire the page's change handler.
                    WebBrowser1.Document.Forms("loginForm").elements("userId").Value = strLoginUserID
                    WebBrowser1.Document.Forms("loginForm").elements("userId").onchange()
                    WebBrowser1.Document.Forms("loginForm").elements("psw").Value = strLoginPassword
                    WebBrowser1.Document.Forms("loginForm").elements("tanpan").Value = lblLoginTAN.Text

                    blnPANVerificationProcess = False
                    blnOnlyPANVerification = False
                    ' Skips the completion message and the final SaveData, which already ran above
                    ' for this batch.
                    GoTo L0
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
        MsgBox("Process completed successfully")
        blnPANVerificationProcess = False
        WebBrowser1.Width = 2000
        WebBrowser1.Height = 2000
        blnOnlyPANVerification = False
        ' Saves after the last row so results since the last 80-row save are kept.
        SaveData()
        WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/logout.xhtml")
L0:
        Me.Cursor = Cursors.Default
        blnStop = False

        Exit Sub
L1:
        ' Reached only from errors raised before On Error Resume Next, that is, in the early
        ' checks. Resume L0 then restores the cursor and blnStop.
        MsgBox("Error at frmDeducteeMaster : PANVerificationWithoutNameIE " & vbNewLine + Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Resume L0
    End Sub

    ''' <summary>
    ''' Uses the same row loop as the method above but needs no TRACES credentials. Each accepted
    ''' PAN goes straight to VerifyPANWithoutTRACESID with no page load per row, and the browser
    ''' size is not changed at the start.
    ''' </summary>
    Private Sub PANVerificationWithoutNameIEWithoutTRACESID()
        On Error GoTo L1
        ' An expired demo licence blocks the run before any state is touched.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Example Software House, Sampletown. 000-0000000, 0000000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        If IsNothing(WebBrowser1) Then
            MsgBox("First Login to TRACES by entering captch code and press 'Go' button. Then minimize the window and then press this button for PAN Verification.")
            Exit Sub
        End If
        blnOnlyPANVerification = True
        On Error Resume Next
        blnPANVerificationProcess = True

        Me.Cursor = Cursors.WaitCursor
        blnStop = False
        Dim i As Integer
        For i = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            If sprDeducteeMaster_Sheet1.Cells(i, 1).Value = False Then
                intCount = intCount + 1
                lblStatus.Visible = True
                lblStatus.Text = "Checking PAN for Row : " & i + 1
                Dim strPANNO As String
                strPANNO = sprDeducteeMaster_Sheet1.Cells(i, 5).Text.Trim
                If CheckPan(strPANNO) = True Then
                    VerifyPANWithoutTRACESID(Trim(strPANNO), i)
                End If

                If intCount = 80 Then
                    SaveData()
                    intCount = 0
                    If MsgBox("80 PAN Verification Completed for Single Login Session. For further remaining PAN Verification Again Login with Captcha and Click on PAN Verification. Do you want to continue ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                        ' On reaching 80, the browser goes to the portal's TDS/TCS credit page
                        ' rather than the logout page. No login form is prefilled, since this
                        ' variant holds no credentials.
                        WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/tapn/tdstcscredit.xhtml")
                        While WebBrowser1.Busy = True
                            Application.DoEvents()
                        End While
                        While WebBrowser1.readyState <> 4
                            Application.DoEvents()
                        End While
                    End If
                    WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/tapn/tdstcscredit.xhtml")
                    WebBrowser1.Width = 2000
                    WebBrowser1.Height = 2000
                    WebBrowser1.Visible = True
                    WebBrowser1.ZOrder()
                    WebBrowser1.AddressBar = True
                    While WebBrowser1.Busy = True
                        Application.DoEvents()
                    End While
                    While WebBrowser1.readyState <> 4
                        Application.DoEvents()
                    End While


                    blnPANVerificationProcess = False
                    blnOnlyPANVerification = False
                    GoTo L0
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
        MsgBox("Process completed successfully")
        blnPANVerificationProcess = False
        WebBrowser1.Width = 2000
        WebBrowser1.Height = 2000
        blnOnlyPANVerification = False
        SaveData()
        ' Unlike the method above, this one waits for the logout page to finish loading before
        ' leaving.
        WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/logout.xhtml")
        While WebBrowser1.Busy = True
            Application.DoEvents()
        End While
        While WebBrowser1.readyState <> 4
            Application.DoEvents()
        End While

' blnOnlyPANVerification is cleared here as well, so the error path through L1 also resets it.
L0:
        blnStop = False
        Me.Cursor = Cursors.Default
        blnOnlyPANVerification = False
        Exit Sub
L1:
        MsgBox("Error at frmDeducteeMaster : PANVerificationWithoutNameIEWithoutTRACESID " & vbNewLine + Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Resume L0
    End Sub

    ''' <summary>
    ''' Hover and leave swap the button background between the Image and the BackgroundImage of
    ''' frmAssesseeIndex.btnImage.
    ''' </summary>
    Private Sub btnPANVerification_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPANVerification.MouseHover
        btnPANVerification.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPANVerification_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPANVerification.MouseLeave
        btnPANVerification.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Wired to Button1.Click. In VB, comparing a String to Nothing with = is also True for an
    ''' empty string, so both cases fall back to "Chrome". Every click creates a new
    ''' DriverForAutomation that replaces the driver field before the login page opens.
    ''' </summary>
    Private Sub btnPANVerificationWithName_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If
        driver = New DriverForAutomation(strWebbrowser)
        driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")
    End Sub

End Class
