' Backs the online-upload form's return-viewing and e-filing options: radio buttons switch between
' two panels, and the form and return-type combos decide which inputs are shown and whether
' correction tokens are looked up. Viewing a filed return drives a browser through
' DriverForAutomation. It logs in with the TAN from frmAssesseeIndex and the password typed here,
' then searches the filed-forms list for the chosen form. The shared field strWebbrowser selects
' the browser for that routine. Other handlers pass values to frmTDSSec194C, launch a local
' utility, pick upload files into labels, and swap button images on hover.
Imports System.IO

Partial Public Class frmOnlineUpload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps an upper-case state name to the spelling used at registration. Two spellings of one
    ''' territory share a result, and any name not listed returns an empty string, so callers must
    ''' treat "" as unmatched.
    ''' </summary>
    Private Function GetStateForRegistration(strState As String) As String
        Select Case strState
            Case " AndAMAN AND NICOBAR ISLANDS"
                Return " Andaman & Nicobar"
            Case " AndHRA PRADESH"
                Return " Andhra Pradesh"
            Case "ARUNACHAL PRADESH"
                Return "Arunachal Pradesh"
            Case "ASSAM"
                Return "Assam"
            Case "BIHAR"
                Return "Bihar"
            Case "CHANDIGARH"
                Return "Chandigarh"
            Case "DADRA AND NAGAR HAVELI"
                Return "Dadra & Nagarhaveli"
            Case "DAMAN AND DIU"
                Return "Daman & Diu"
            Case "DELHI"
                Return "Delhi"
            Case "GOA"
                Return "Goa"
            Case "GUJARAT"
                Return "Gujarat"
            Case "HARYANA"
                Return "Haryana"
            Case "HIMACHAL PRADESH"
                Return "Himachal Pradesh"
            Case "JAMMU AND KASHMIR"
                Return "Jammu and Kashmir"
            Case "KARNATAKA"
                Return "Karnataka"
            Case "KERALA"
                Return "Kerala"
            Case "LAKHSWADEEP", "LAKSHADWEEP"
                Return "Lakshwadeep"
            Case "MADHYA PRADESH"
                Return "Madhya Pradesh"
            Case "MAHARASHTRA"
                Return "Maharashtra"
            Case "MANIPUR"
                Return "Manipur"
            Case "MEGHALAYA"
                Return "Meghalaya"
            Case "MIZORAM"
                Return "Mizoram"
            Case "NAGALAND"
                Return "Nagaland"
            Case "ORISSA"
                Return "Orissa"
            Case "ODISHA"
                Return "Odisha"
            Case "PONDICHERRY"
                Return "Pondicherry"
            Case "PUNJAB"
                Return "Punjab"
            Case "RAJASTHAN"
                Return "Rajasthan"
            Case "SIKKIM"
                Return "Sikkim"
            Case "TAMILNADU"
                Return "Tamilnadu"
            Case "TELANGANA"
                Return "Telangana"
            Case "TRIPURA"
                Return "Tripura"
            Case "UTTAR PRADESH"
                Return "Uttar Pradesh"
            Case "WEST BENGAL"
                Return "West Bengal"
            Case "CHHATISHGARH"
                Return "Chhatisgarh"
            Case "UTTARAKHAND"
                Return "Uttaranchal"
            Case "JHARKHAND"
                Return "Jharkhand"

            Case Else
                Return ""
        End Select
    End Function


    ''' <summary>
    ''' Each link here only hands off to a preview routine; the previews decide what document is
    ''' produced.
    ''' </summary>
    Private Sub lnkAuthorisation_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkAuthorisation.LinkClicked
        PreviewAuthorisationWord()
    End Sub
    Private Sub LnkDSCUpdationRequestCumAuthorisation_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkDSCUpdationRequestCumAuthorisation.LinkClicked
        PreviewDSCWord()
    End Sub

    ''' <summary>
    ''' Acts only when the option becomes checked, hiding the e-filing panel and placing the other
    ''' panel at fixed bounds. The three browser-related buttons are hidden because they belong to
    ''' the e-filing panel.
    ''' </summary>
    Private Sub radNSDL_CheckedChanged(sender As Object, e As EventArgs) Handles radNSDL.CheckedChanged
        If radNSDL.Checked = True Then
            grpEFiling.Visible = False
            grpNSDL.Visible = True
            grpNSDL.BringToFront()
            grpNSDL.Left = 11
            grpNSDL.Top = 33
            grpNSDL.Width = 608
            grpNSDL.Height = 253
            btnDSC.Visible = False
            btnViewReturn.Visible = False
            btnViewReturnIE.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Chr(0) as PasswordChar turns masking off so the password shows in plain text; "*" masks it
    ''' again.
    ''' </summary>
    Private Sub chkShowPassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPassword.CheckedChanged
        If chkShowPassword.Checked = True Then
            txtLoginPassword.PasswordChar = Chr(0)
        Else
            txtLoginPassword.PasswordChar = "*"
        End If
    End Sub
    ''' <summary>
    ''' There is no Checked test, so this runs both when the option is selected and when it is
    ''' cleared. Each run makes the e-filing panel and its three buttons visible at fixed bounds.
    ''' </summary>
    Private Sub radEfiling_CheckedChanged(sender As Object, e As EventArgs) Handles radEfiling.CheckedChanged
        grpEFiling.Visible = True
        btnViewReturn.Visible = True
        btnDSC.Visible = True
        grpEFiling.Left = 9
        grpEFiling.Top = 42
        grpEFiling.Width = 635
        grpEFiling.Height = 320
        grpEFiling.BringToFront()
        btnViewReturnIE.Visible = True
    End Sub
    ''' <summary>
    ''' Drives the portal login and filed-forms search step by step. The fixed sleeps give the page
    ''' time to render between clicks, and each wait loop polls the URL while DoEvents keeps the
    ''' form responsive. Any early Exit Sub still passes through the Finally block, so the driver is
    ''' always disposed.
    ''' </summary>
    Private Sub ViewReturnByChrome()
        ' strWebbrowser is only defaulted when it is Nothing. Once btnViewReturnIE sets it to
        ' "Edge", later calls keep using that value.
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"
        Dim driver As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        Try
        driver.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/login")
        Application.DoEvents()
        System.Threading.Thread.Sleep(400)
        ' Waits up to 30 (by the helper's argument) for the user-id box before typing the TAN
        ' copied from the assessee index form.
        driver.WaitForElementById("panAdhaarUserId", 30)
        System.Threading.Thread.Sleep(100)
        driver.ClickById("panAdhaarUserId")
        driver.PerformsendKeysById("panAdhaarUserId", frmAssesseeIndex.txtTAN.Text)
        System.Threading.Thread.Sleep(200)
        driver.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-login/div/app-login-page/div/div[2]/div[1]/div[2]/button/span")
        ' Blocks until the portal moves to the password page; an empty URL ends the routine
        ' instead of looping forever.
        Do Until driver.Url().Contains("password")
            If driver.Url() = "" Then
                Exit Sub
            End If
            Application.DoEvents()
        Loop
        System.Threading.Thread.Sleep(300)
        ' The checkbox is clicked before typing, because the password field is filled only after
        ' it.
        driver.ClickByXpath("//*[@id='passwordCheckBox']/div/div")
        System.Threading.Thread.Sleep(300)
        driver.PerformsendKeysById("loginPasswordField", txtLoginPassword.Text)
        System.Threading.Thread.Sleep(200)
        driver.ClickByXpath("/html/body/app-root/div[1]/div[3]/app-login/div/app-password-page/div[1]/div[2]/div[1]/div[5]/button/span")
        ' While waiting for the dashboard, two interruptions are cleared on each pass: the
        ' active-session popup is answered with its second button, and the welcome screen is
        ' dismissed with its first button.
        Do Until driver.Url().Contains("dashboard")
            If driver.GetContent("body").ToString.Contains("session is currently active") Then driver.ClickByXpath("//*[@id='loginMaxAttemptsPopup']/div/div/div[3]/button[2]")
            If driver.Url().Contains("welcomeScreen") Then driver.ClickByXpath("//*[@id='maincontentid']/app-dashboard-welcome-screen/div/div/button[1]")
            If driver.Url() = "" Then
                Exit Sub
            End If
            Application.DoEvents()
        Loop
        System.Threading.Thread.Sleep(400)
        ' Opens the e-File menu and its entries in turn, with short pauses so each menu is
        ' rendered before the next click, until the filed-forms page loads.
        driver.ClickByXpath("//*[@id='e-File']/span")
        driver.ClickByXpath("/html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[2]")
        System.Threading.Thread.Sleep(400)
        driver.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[2]/span/div/button")
        System.Threading.Thread.Sleep(300)
        driver.ClickByXpath("/html/body/div[2]/div[3]/div/div/div/span[2]/span/button")
        System.Threading.Thread.Sleep(300)
        Do Until driver.Url().Contains("viewFiledForms")
            If driver.Url() = "" Then
                Exit Sub
            End If
            Application.DoEvents()
        Loop
        System.Threading.Thread.Sleep(500)
        ' Only these four form names trigger a search; any other selection leaves the filed-forms
        ' list unfiltered.
        If cboFormName.Text = "24Q" Then
            driver.PerformsendKeysById("searchFiledForm", "Form 24Q")
            driver.EnterKeyFire("searchFiledForm")
        ElseIf cboFormName.Text = "26Q" Then
            driver.PerformsendKeysById("searchFiledForm", "Form 26Q")
            driver.EnterKeyFire("searchFiledForm")
        ElseIf cboFormName.Text = "27Q" Then
            driver.PerformsendKeysById("searchFiledForm", "Form 27Q")
            driver.EnterKeyFire("searchFiledForm")
        ElseIf cboFormName.Text = "27EQ" Then
            driver.PerformsendKeysById("searchFiledForm", "Form 27EQ")
            driver.EnterKeyFire("searchFiledForm")
        End If
        ' Runs on every exit from the routine, including early returns and errors.
        Finally
            driver.DisposeForDriver(strWebbrowser)
        End Try
    End Sub
    ''' <summary>
    ''' The routine runs only when chkChrome is checked. On Error Resume Next hides any error raised
    ''' from it.
    ''' </summary>
    Private Sub btnViewReturn_Click(sender As Object, e As EventArgs) Handles btnViewReturn.Click
        On Error Resume Next
        If chkChrome.Checked = True Then
            ViewReturnByChrome()
        End If
    End Sub
    ''' <summary>
    ''' Hover and leave handlers on these buttons swap between the Image and BackgroundImage of the
    ''' shared button on frmAssesseeIndex, giving a highlight effect.
    ''' </summary>
    Private Sub btnViewReturn_MouseHover(sender As Object, e As EventArgs) Handles btnViewReturn.MouseHover
        btnViewReturn.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnViewReturn_MouseLeave(sender As Object, e As EventArgs) Handles btnViewReturn.MouseLeave
        btnViewReturn.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Opens the user manual by handing the address to explorer; a failure to launch is silently
    ''' ignored.
    ''' </summary>
    Private Sub lnkInstruction_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkInstruction.LinkClicked
        On Error Resume Next
        Shell("explorer https://portal.incometaxindiaefiling.gov.in/eFiling/Portal/StaticPDF/TDS_TCSStatement_Upload_User_Manual.pdf", vbMaximizedFocus)
    End Sub
    ''' <summary>
    ''' Pre-fills the other form's user id with this form's TAN and its PAN from the assessee index,
    ''' selects zip upload, then shows it. On error a message is shown and control resumes at
    ''' Exit_Renamed, so the wait cursor is always reset.
    ''' </summary>
    Private Sub btnDSC_Click(sender As Object, e As EventArgs) Handles btnDSC.Click
        On Error GoTo Err_Renamed
        Cursor = Cursors.WaitCursor
        frmTDSSec194C.txtUserId.Text = txtTAN.Text
        frmTDSSec194C.txtDscPAN.Text = frmAssesseeIndex.txtPRPAN.Text
        frmTDSSec194C.radUploadZip.Checked = True
        frmTDSSec194C.Show()
Exit_Renamed:
        Cursor = Cursors.Default
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmOnlineUpload : btnDSC_Click " & vbNewLine & Err.Description, vbInformation)
        Resume Exit_Renamed
    End Sub
    Private Sub btnDSC_MouseHover(sender As Object, e As EventArgs) Handles btnDSC.MouseHover
        btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnDSC_MouseLeave(sender As Object, e As EventArgs) Handles btnDSC.MouseLeave
        btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Sets the shared browser choice to "Edge" before reusing the same login routine, so the
    ''' choice persists for later calls.
    ''' </summary>
    Private Sub btnViewReturnIE_Click(sender As Object, e As EventArgs) Handles btnViewReturnIE.Click
        strWebbrowser = "Edge"
        ViewReturnByChrome()
    End Sub
    Private Sub btnViewReturnIE_MouseHover(sender As Object, e As EventArgs) Handles btnViewReturnIE.MouseHover
        btnViewReturnIE.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnViewReturnIE_MouseLeave(sender As Object, e As EventArgs) Handles btnViewReturnIE.MouseLeave
        btnViewReturnIE.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Starts the utility from the application folder only if the jar exists there; Process.Start
    ''' relies on the system's file association to run it.
    ''' </summary>
    Private Sub btnDSCDIT_Click(sender As Object, e As EventArgs) Handles btnDSCDIT.Click
        On Error GoTo Err_Renamed
        If File.Exists(Application.StartupPath & "\DSC_MGMT_UTILITY.jar") Then
            Process.Start(Application.StartupPath & "\DSC_MGMT_UTILITY.jar")
        End If
Exit_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmOnlineUpload : btnDSCDIT_Click " & vbNewLine & Err.Description, vbInformation)
        Resume Exit_Renamed
    End Sub
    Private Sub btnDSCDIT_MouseHover(sender As Object, e As EventArgs) Handles btnDSCDIT.MouseHover
        btnDSCDIT.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnDSCDIT_MouseLeave(sender As Object, e As EventArgs) Handles btnDSCDIT.MouseLeave
        btnDSCDIT.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub grpEFiling_Enter(sender As Object, e As EventArgs) Handles grpEFiling.Enter
    End Sub

    ''' <summary>
    ''' For a correction of a form whose name does not start with "15", enables the token boxes and
    ''' pre-fills them from the stored "Revised" return. In every other case, the boxes are disabled
    ''' and cleared.
    ''' </summary>
    Private Sub cboReturnType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReturnType.SelectedIndexChanged
        Dim tblQue As String
        If cboReturnType.Text = "Correction" And cboFormName.Text.StartsWith("15") = False Then
            txtOriginalRRRNo.Enabled = True
            txtPreviousRRRNo.Enabled = True
            ' Expands the year to the stored form, e.g. "2023-24" becomes "2023-2024". Single
            ' quotes in each value are doubled so they stay inside the SQL literals.
            Dim strFy As String = cboFY.Text.Replace("-", "-20").Replace("'", "''")
            Dim strReturnType As String = "Revised"
            Dim strTAN As String = txtTAN.Text.Replace("'", "''")
            Dim strQuarter As String = cboQuarter.Text.Replace("'", "''")
            If cboFormName.Text = "24Q" Then
                tblQue = "Select * From TDS_Form24Q Where TAN ='" & strTAN & "' And FY ='" & strFy & "' And ReturnType ='" & strReturnType & "'And Quarter='" & strQuarter & "'"
            ElseIf cboFormName.Text = "26Q" Then
                tblQue = "Select * From TDS_Form26Q Where TAN ='" & strTAN & "' And FY ='" & strFy & "' And ReturnType ='" & strReturnType & "' And Quarter='" & strQuarter & "'"
            ElseIf cboFormName.Text = "27Q" Then
                tblQue = "Select * From TDS_Form27Q Where TAN ='" & strTAN & "' And FY ='" & strFy & "' And ReturnType ='" & strReturnType & "'And Quarter='" & strQuarter & "'"
            ElseIf cboFormName.Text = "27EQ" Then
                tblQue = "Select * From TDS_Form27EQ Where TAN ='" & strTAN & "' And FY ='" & strFy & "' And ReturnType ='" & strReturnType & "'And Quarter='" & strQuarter & "'"
            End If
            ' Only the first matching row is used. DBNull tokens become empty text, and with no
            ' row the boxes keep their current text.
            Dim ds As DataTable = Connect.GetTable(tblQue)
            If ds.Rows.Count > 0 Then
                txtOriginalRRRNo.Text = IIf(IsDBNull(ds.Rows(0)("TokenOriginal")) = True, "", ds.Rows(0)("TokenOriginal"))
                txtPreviousRRRNo.Text = IIf(IsDBNull(ds.Rows(0)("TokenPrevious")) = True, "", ds.Rows(0)("TokenPrevious"))
            End If
        Else
            txtOriginalRRRNo.Enabled = False
            txtPreviousRRRNo.Enabled = False
            txtOriginalRRRNo.Text = ""
            txtPreviousRRRNo.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The chosen zip path is kept only as the label text. Cancelling leaves any earlier selection
    ''' in place.
    ''' </summary>
    Private Sub btnattachZip_Click(sender As Object, e As EventArgs) Handles btnattachZip.Click
        Dim resFile As String
        Dim fd As New OpenFileDialog
        fd.Filter = "Zip File (*.Zip)|*.Zip"
        fd.FilterIndex = 0
        If fd.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        resFile = fd.FileName
        lblfilepath.Text = resFile
        lblfilepath.Visible = True
        lblfilepath.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' The wait cursor covers the download call, and the message is shown once that call returns.
    ''' </summary>
    Private Sub lblChromeDriver_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblChromeDriver.LinkClicked
        Cursor = Cursors.WaitCursor
        Dim cd As New clsDownload
        cd.ChromeDownload()
        Cursor = Cursors.Default
        ShowMessage("Chrome Driver Update Successfully.")
    End Sub
    ''' <summary>
    ''' The picked CSV path replaces the link's own text, and the dark-green colour marks it as
    ''' chosen. Cancelling keeps the previous path.
    ''' </summary>
    Private Sub lblBasicdetails_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblBasicdetails.LinkClicked
        Dim resFile As String
        Dim fd As New OpenFileDialog
        fd.Filter = "CSV File (*.CSV)|*.CSV|All files (*.*)|*.*"
        fd.FilterIndex = 0
        If fd.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        resFile = fd.FileName
        lblBasicdetails.Text = resFile
        lblBasicdetails.LinkColor = Color.DarkGreen
    End Sub
    ''' <summary>
    ''' Same pattern as the basic-details picker, storing the income-details CSV path in this link's
    ''' text.
    ''' </summary>
    Private Sub lblincomeDetails_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblincomeDetails.LinkClicked
        Dim resFile As String
        Dim fd As New OpenFileDialog
        fd.Filter = "CSV File (*.CSV)|*.CSV|All files (*.*)|*.*"
        fd.FilterIndex = 0
        If fd.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        resFile = fd.FileName
        lblincomeDetails.Text = resFile
        lblincomeDetails.LinkColor = Color.DarkGreen
    End Sub

    ''' <summary>
    ''' Forms whose names start with "15" use two CSV pickers instead of the token boxes and zip
    ''' attachment, and their captions are built from the form name. All other forms show the token
    ''' boxes and zip controls instead.
    ''' </summary>
    Private Sub cboFormName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFormName.SelectedIndexChanged
        If cboFormName.Text.StartsWith("15") Then
            txtOriginalRRRNo.Visible = False
            txtPreviousRRRNo.Visible = False
            btnattachZip.Visible = False
            Label18.Visible = False
            lblBasicdetails.Visible = True
            lblincomeDetails.Visible = True
            Label15.Text = cboFormName.Text & "-Basic details"
            Label16.Text = cboFormName.Text & "-Income details"

        Else
            lblBasicdetails.Visible = False
            lblincomeDetails.Visible = False
            txtOriginalRRRNo.Visible = True
            txtPreviousRRRNo.Visible = True
            btnattachZip.Visible = True
            Label18.Visible = True
        End If
    End Sub

End Class
