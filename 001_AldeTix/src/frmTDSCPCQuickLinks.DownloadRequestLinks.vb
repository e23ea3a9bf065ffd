' Opens TRACES pages for a deductor from link labels, filling the login form with the user ID and
' password on this form and the TAN held in frmAssesseeIndex. The first four handlers stop on an
' expired demo licence or blank credentials, then clear the shared blnTANRegistration flag. When
' strWebbrowser names a browser, work passes to a matching ...ByChrome routine that drives it
' through DriverForAutomation. Otherwise the page loads in frmWebTDSCPC's embedded WebBrowser, or
' in an Internet Explorer COM instance for the requested-file link. The consolidated-file link
' only delegates to DownloadConsolidateFile.
Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    '#####################Login TDSCPC External Links#################

#Region "TDSCPC External Links"

#End Region 'TDSCPC External Links
    Private Sub lblRequestJustificationReportDownload_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblRequestJustificationReportDownload.LinkClicked
        ' Errors in the checks above the Resume Next switch jump to Err_Handler, which simply
        ' exits the handler.
        On Error GoTo Err_Handler

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Example Software House - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Reset on every click that passes the licence check, including clicks that then stop for
        ' missing credentials.
        blnTANRegistration = False

        Dim strLoginUserID As String
        Dim strLoginPassword As String

        strLoginUserID = txtUserID.Text
        strLoginPassword = txtPassword.Text


        ' If either field is blank, nothing opens and the user is told to enter the login details.
        If strLoginUserID = "" Or strLoginPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A non-empty strWebbrowser means an external browser is configured, so all of the
        ' embedded-browser steps below are skipped.
        If strWebbrowser <> "" Then
            RequestJustificationReportDownloadByChrome()

            Exit Sub
        End If

        ' From here errors are skipped line by line. If the page lacks loginForm or one of its
        ' fields, the remaining assignments still run and the handler returns normally.
        On Error Resume Next
        Call frmWebTDSCPC.Show()
        Call frmWebTDSCPC.BringToFront()

        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/justrepdwnld.xhtml")

        ' Navigate returns at once. These DoEvents loops keep the UI responsive while holding this
        ' handler until the page has loaded, because the form fields do not exist before then.
        While frmWebTDSCPC.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While


        ' The ded option is checked before the credentials are filled in.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True

        ' After each value is set, the element's own onchange handler is called so page scripts
        ' react as if the user had typed it.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strLoginUserID.ToString
        Call frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strLoginPassword.ToString
        Call frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()

        ' tanpan takes the TAN from frmAssesseeIndex, which must already hold it. The userId
        ' change event is raised once more after all three fields are filled.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

Exit_Handler:
        Exit Sub
Err_Handler:
        Resume Exit_Handler
    End Sub

    Private Sub lblForm16Download_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblForm16Download.LinkClicked
        On Error GoTo Err_Handler


        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Example Software House - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Same guard sequence as the justification report link: licence, flag reset, credentials,
        ' then browser choice.
        blnTANRegistration = False

        Dim strLoginUserID As String
        Dim strLoginPassword As String

        strLoginUserID = txtUserID.Text
        strLoginPassword = txtPassword.Text

        If strLoginUserID = "" Or strLoginPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If strWebbrowser <> "" Then
            Form16DownloadByChrome()
            Exit Sub
        End If


        On Error Resume Next
        Call frmWebTDSCPC.Show()
        Call frmWebTDSCPC.BringToFront()
        ' Unlike the other embedded-browser links, this one also shows cmdFillData on
        ' frmWebTDSCPC.
        frmWebTDSCPC.cmdFillData.Visible = True


        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/download16.xhtml")

        While frmWebTDSCPC.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strLoginUserID.ToString
        Call frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strLoginPassword.ToString
        Call frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

Exit_Handler:
        Exit Sub
Err_Handler:
        Resume Exit_Handler
    End Sub

    Private Sub lblRefundRequest_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblRefundRequest.LinkClicked
        On Error GoTo Err_Handler


        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Example Software House - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If


        blnTANRegistration = False

        Dim strLoginUserID As String
        Dim strLoginPassword As String

        strLoginUserID = txtUserID.Text
        strLoginPassword = txtPassword.Text


        If strLoginUserID = "" Or strLoginPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Only the target page and the ...ByChrome routine differ from the two links above.
        If strWebbrowser <> "" Then
            RefundRequestByChrome()
            Exit Sub
        End If

        On Error Resume Next
        Call frmWebTDSCPC.Show()
        Call frmWebTDSCPC.BringToFront()

        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/refndrequest.xhtml")

        While frmWebTDSCPC.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strLoginUserID.ToString
        Call frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strLoginPassword.ToString
        Call frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

Exit_Handler:
        Exit Sub
Err_Handler:
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Driver-based path for the requested-file link. It opens the download page and types the
    ''' three login fields, then polls with DoEvents until the driver's URL contains the download
    ''' page address. An empty Url ends the wait early. The driver is disposed on both exits.
    ''' </summary>
    Sub FileRequestedForDownloadByChrome()
        Dim objDriver As New DriverForAutomation(strWebbrowser)
        objDriver.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        objDriver.PerformsendKeysById("userId", txtUserID.Text)
        objDriver.PerformsendKeysById("psw", txtPassword.Text)
        objDriver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
        While (Not objDriver.Url.Contains("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml"))
            If objDriver.Url = "" Then
                objDriver.DisposeForDriver(strWebbrowser)
                Exit Sub
            End If
            Application.DoEvents()
        End While

        objDriver.DisposeForDriver(strWebbrowser)

    End Sub

    Private Sub lblFileRequestedForDownload_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblFileRequestedForDownload.LinkClicked
        On Error GoTo Err_Handler


        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Example Software House - 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If

        blnTANRegistration = False

        Dim strLoginUserID As String
        Dim strLoginPassword As String

        strLoginUserID = txtUserID.Text
        strLoginPassword = txtPassword.Text

        ' ie is late bound, so every member call on it is resolved at run time against the COM
        ' object.
        Dim ie As Object

        If strLoginUserID = "" Or strLoginPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If strWebbrowser <> "" Then
            FileRequestedForDownloadByChrome()
            Exit Sub
        End If

        ' Created before Resume Next takes effect, so if Internet Explorer cannot be created,
        ' control goes to Err_Handler and the handler exits.
        ie = CreateObject("InternetExplorer.Application")


        On Error Resume Next

        ie.Visible = True
        ie.ZOrder()
        ie.AddressBar = True ' Add address bar. 
        ie.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")

        While ie.Busy
            Application.DoEvents()
        End While

        While ie.readyState <> 4
            Application.DoEvents()
        End While

        ' Waits a second time on Busy and readyState, counting iterations in i.
        While (ie.Busy)
            If i > 1500 Then
            End If
            Application.DoEvents()
            i = i + 1
        End While

        i = 1

        While ie.readyState <> 4
            Application.DoEvents()
            i = i + 1
        End While

        ' Fills the same fields as the embedded path, but through IE's late-bound document: form
        ' elements are indexed directly, and FireEvent takes the place of RaiseEvent.
        ie.Document.Forms("loginForm")("ded").Checked = True

        ie.Document.Forms("loginForm")("userId").value = strLoginUserID.ToString
        Call ie.Document.Forms("loginForm")("userId").onchange()

        ie.Document.Forms("loginForm")("psw").value = strLoginPassword.ToString
        Call ie.Document.Forms("loginForm")("psw").onchange()

        ie.Document.Forms("loginForm")("tanpan").value = frmAssesseeIndex.txtTAN.Text
        ie.Document.getElementById("userId").FireEvent("onchange")

        ' Waits for any page activity started by the change events before returning.
        While ie.Busy
            Application.DoEvents()
        End While

        While ie.readyState <> 4
            Application.DoEvents()
        End While

Exit_Handler:
        Exit Sub
Err_Handler:
        Resume Exit_Handler
    End Sub
    ''' <summary>
    ''' Logs in the same way as FileRequestedForDownloadByChrome. Then, if a request number is
    ''' entered, it searches for that number and downloads the first listed row.
    ''' </summary>
    Sub DownloadConsolidateFileByChrome()
        Dim objDriver As New DriverForAutomation(strWebbrowser)
        objDriver.Navigate("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml")
        objDriver.PerformsendKeysById("userId", txtUserID.Text)
        objDriver.PerformsendKeysById("psw", txtPassword.Text)
        objDriver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
        While (Not objDriver.Url.Contains("https://www.tdscpc.gov.in/app/ded/filedownload.xhtml"))
            If objDriver.Url = "" Then
                objDriver.DisposeForDriver(strWebbrowser)
                Exit Sub
            End If
            Application.DoEvents()
        End While

        ' With a blank request number nothing is searched, and the driver is disposed straight
        ' after the login wait.
        If Not txtReqNo.Text = "" Then
            objDriver.PerformsendKeysById("reqNo", txtReqNo.Text)
            objDriver.PerformScript("getListByReq();")
            ' A fixed one-second pause lets getListByReq fill the reqList table. If the response
            ' is slower, the row count is still zero and no download starts.
            Threading.Thread.Sleep(1000)
            ' Only the row whose id is '1' is used. It is selected through PerformXPath before
            ' downloadByHTTP runs.
            If Not objDriver.GetCountByxPath("//table[@id='reqList']/tbody/tr[@id='1']") < 1 Then
                objDriver.PerformXPath("//table[@id='reqList']/tbody/tr[@id='1']")
                objDriver.PerformScript("downloadByHTTP();")


            End If
        End If

        ' Disposed whether or not a download was started.
        objDriver.DisposeForDriver(strWebbrowser)

    End Sub
    Sub lblDownloadConsolidateFile_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDownloadConsolidateFile.LinkClicked
        ' Delegates directly to DownloadConsolidateFile, with none of the licence or credential
        ' checks the other handlers perform here.
        DownloadConsolidateFile()
    End Sub
End Class
