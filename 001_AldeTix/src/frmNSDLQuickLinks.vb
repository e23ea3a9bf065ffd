''' <summary>
''' Gives the user a panel of links that open online tax-service pages, either by handing a URL to
''' Windows Explorer or by driving an Internet Explorer COM instance. The automated handlers follow
''' one pattern. They open IE, navigate, and pump messages while it is Busy. They then poll
''' ReadyState until it reaches 4 (complete), relaunching a medium-integrity IE if it takes too
''' long. Finally they write the login ID, password, TAN or PAN from frmAssesseeIndex's text boxes
''' into named form fields, so that form must be loaded and filled before a link is used.
''' </summary>
Public Class frmNSDLQuickLinks

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before the form is
    ''' attached to MDIParent1.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    Private Sub lblLoginTanAccount_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLoginTanAccount.LinkClicked
        Dim IE As Object
        Dim C As Integer
        ' This handler covers only the credential reads; after On Error Resume Next below, any
        ' failure (COM creation, a missing form or element) is skipped and the next statement
        ' runs.
        On Error GoTo ERR1
        Dim strLoginId As String, strLoginPwd As String
        strLoginId = frmAssesseeIndex.txtNSDLID.Text
        strLoginPwd = frmAssesseeIndex.txtNSDLPassword.Text
        ' Only the ID is checked, and this happens before any browser is started, so an empty ID
        ' opens nothing; an empty password still proceeds.
        If strLoginId = "" Then MsgBox("You have not given Login A/c Details in master. Please provide the details.", MsgBoxStyle.Information) : Exit Sub
        On Error Resume Next
        IE = New SHDocVw.InternetExplorer
        IE.Visible = True
        IE.AddressBar = False

        Dim strURL As String = "https://onlineservices.tin.egov-nsdl.com/TIN/JSP/security/TanLogin.jsp"
        Dim lngFlags As Long = 0
        Dim strTargetFrame As String = ""
        ' Navigate's fourth argument, the post data, is omitted, so the request is a GET that
        ' carries this extra header.
        Dim strHeaders As String = "Content-Type: application/x-www-form-urlencoded" & vbCrLf
        IE.Navigate(strURL, lngFlags, strTargetFrame, , strHeaders)

        ' Application.DoEvents keeps the UI painting while waiting, but it also lets further link
        ' clicks start other handlers before this one finishes.
        While IE.Busy
            Application.DoEvents()
        End While

        ' Each pass sleeps 100 ms and counts in C, so the browser is abandoned after 501
        ' unfinished polls, roughly 50 seconds plus DoEvents time.
        While IE.ReadyState <> 4
            C = C + 1
            If C > 500 Then
                C = 0
                Dim objWebs As New SHDocVw.ShellWindows()
                Dim objItem As SHDocVw.InternetExplorer
                ' ShellWindows lists every open shell window, including Explorer ones; each whose
                ' address starts with the site prefix is stopped and closed, which can include the
                ' first IE instance.
                For Each objItem In objWebs
                    If objItem.LocationURL.StartsWith("https://onlineservices.tin.egov-nsdl.com") Then
                        objItem.Stop()
                        objItem.Quit()
                    End If
                Next
                ' The new medium-integrity instance replaces IE, and the outer loop resumes
                ' polling its ReadyState with C reset to 0.
                IE = New SHDocVw.InternetExplorerMedium
                IE.Visible = True
                IE.Left = 0 : IE.Top = 0
                IE.Width = My.Computer.Screen.WorkingArea.Width
                IE.Height = My.Computer.Screen.WorkingArea.Height

                IE.Navigate("https://onlineservices.tin.egov-nsdl.com/TIN/JSP/security/TanLogin.jsp")
                While IE.Busy
                    Application.DoEvents()
                End While
            End If
            Application.DoEvents()
            System.Threading.Thread.Sleep(100)
        End While

        ' Each field is focused, set and blurred in turn so that page scripts bound to focus and
        ' blur see the value as if it had been typed.
        IE.Document.Forms("logonForm").elements("userid").focus()
        IE.Document.Forms("logonForm").elements("userid").value = strLoginId
        IE.Document.Forms("logonForm").elements("userid").blur()

        IE.Document.Forms("logonForm").elements("password").focus()
        IE.Document.Forms("logonForm").elements("password").value = strLoginPwd
        IE.Document.Forms("logonForm").elements("password").blur()

        IE.Document.Forms("logonForm").elements("tan").focus()
        ' The TAN is upper-cased before entry; the text box content is otherwise passed as is.
        IE.Document.Forms("logonForm").elements("tan").value = UCase(frmAssesseeIndex.txtTAN.Text)
        IE.Document.Forms("logonForm").elements("tan").blur()
EXIT1:
        Exit Sub
' ERR1 is reached only by errors raised before the handler switches to Resume Next, and it exits
' without any message.
ERR1:
        Resume EXIT1
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Shell passes the URL to explorer, which opens it in the default browser; errors are
    ''' suppressed, so a failed launch is silent.
    ''' </summary>
    Private Sub lblStatusofForm24Q_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblStatusofForm24Q.LinkClicked
        On Error Resume Next
        Shell("explorer https://onlineservices.tin.egov-nsdl.com/TIN/JSP/etbaf/linktoUnAuthorizedInput.jsp", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' The same wait-and-fill pattern as the TAN login, but here it fills only tanNumber in the
    ''' DownloadOptions form.
    ''' </summary>
    Private Sub lblChallanStatus_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblChallanStatus.LinkClicked
        Dim IE As Object
        On Error Resume Next
        IE = New SHDocVw.InternetExplorer
        IE.Visible = True
        IE.AddressBar = False
        Dim strURL As String = "https://tin.tin.nsdl.com/oltas/index.html"
        Dim lngFlags As Long = 0
        Dim strTargetFrame As String = ""
        Dim strHeaders As String = "Content-Type: application/x-www-form-urlencoded" & vbCrLf
        IE.Navigate(strURL, lngFlags, strTargetFrame, , strHeaders)
        While IE.Busy
            Application.DoEvents()
        End While
        ' VB initialises C to 0, so the 501-poll limit counts from the first ReadyState check.
        Dim C As Integer
        While IE.ReadyState <> 4
            C = C + 1
            If C > 500 Then
                C = 0
                Dim objWebs As New SHDocVw.ShellWindows()
                Dim objItem As SHDocVw.InternetExplorer
                For Each objItem In objWebs
                    If objItem.LocationURL.StartsWith("https://tin.tin.nsdl.com") Then
                        objItem.Stop()
                        objItem.Quit()
                    End If
                Next
                IE = New SHDocVw.InternetExplorerMedium
                IE.Visible = True
                IE.Left = 0 : IE.Top = 0
                IE.Width = My.Computer.Screen.WorkingArea.Width
                IE.Height = My.Computer.Screen.WorkingArea.Height

                IE.Navigate("https://tin.tin.nsdl.com/oltas/index.html")
                While IE.Busy
                    Application.DoEvents()
                End While
            End If
            Application.DoEvents()
            System.Threading.Thread.Sleep(100)
        End While
        IE.Document.Forms("DownloadOptions").elements("tanNumber").focus()
        IE.Document.Forms("DownloadOptions").elements("tanNumber").value = UCase(frmAssesseeIndex.txtTAN.Text)
        IE.Document.Forms("DownloadOptions").elements("tanNumber").blur()
    End Sub

    Private Sub lblAIRStatus_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblAIRStatus.LinkClicked
        On Error Resume Next
        Shell("explorer https://onlineservices.tin.nsdl.com/TIN/JSP/air/AIRFilerViewsInput.jsp", vbMaximizedFocus)
    End Sub

    Private Sub lblPANTANStatus_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblPANTANStatus.LinkClicked
        On Error Resume Next
        Shell("explorer https://tin.tin.nsdl.com/tan/StatusTrack.html", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' The same pattern again, filling the upper-cased PAN into taxRefundForm.
    ''' </summary>
    Private Sub lblRefund_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblRefund.LinkClicked
        Dim IE As Object
        On Error Resume Next
        IE = New SHDocVw.InternetExplorer
        IE.Visible = True
        IE.AddressBar = False
        Dim strURL As String = "https://tin.tin.nsdl.com/oltas/refundstatuslogin.html"
        Dim lngFlags As Long = 0
        Dim strTargetFrame As String = ""
        Dim strHeaders As String = "Content-Type: application/x-www-form-urlencoded" & vbCrLf
        IE.Navigate(strURL, lngFlags, strTargetFrame, , strHeaders)
        While IE.Busy
            Application.DoEvents()
        End While
        Dim C As Integer
        While IE.ReadyState <> 4
            C = C + 1
            If C > 500 Then
                C = 0
                Dim objWebs As New SHDocVw.ShellWindows()
                Dim objItem As SHDocVw.InternetExplorer
                For Each objItem In objWebs
                    ' The match prefix includes the path, so only windows under that folder of the
                    ' site are closed before relaunching.
                    If objItem.LocationURL.StartsWith("https://tin.tin.nsdl.com/oltas/") Then
                        objItem.Stop()
                        objItem.Quit()
                    End If
                Next
                IE = New SHDocVw.InternetExplorerMedium
                IE.Visible = True
                IE.Left = 0 : IE.Top = 0
                IE.Width = My.Computer.Screen.WorkingArea.Width
                IE.Height = My.Computer.Screen.WorkingArea.Height

                IE.Navigate("https://tin.tin.nsdl.com/oltas/refundstatuslogin.html")
                While IE.Busy
                    Application.DoEvents()
                End While
            End If
            Application.DoEvents()
            System.Threading.Thread.Sleep(100)
        End While

        IE.Document.Forms("taxRefundForm").elements("panNumber").focus()
        IE.Document.Forms("taxRefundForm").elements("panNumber").value = UCase(frmAssesseeIndex.txtPAN.Text)
        IE.Document.Forms("taxRefundForm").elements("panNumber").blur()

        ' This second wait lets any page activity triggered by entering the PAN settle before
        ' focus moves to the next field.
        While IE.Busy
            Application.DoEvents()
        End While

        While IE.ReadyState <> 4
        End While

        ' Only focus is placed on assessmentYear; the user chooses the year, and nothing is filled
        ' in.
        IE.Document.Forms("taxRefundForm").elements("assessmentYear").focus()
    End Sub

    Private Sub lblVerification_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblVerification.LinkClicked
        On Error Resume Next
        Shell("explorer https://onlineservices.tin.nsdl.com/TIN/JSP/form16A/LinkToUnauthorizedView.jsp", vbMaximizedFocus)
    End Sub

    Private Sub lblQuarterlyTDSStatus_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblQuarterlyTDSStatus.LinkClicked
        On Error Resume Next
        Shell("explorer https://onlineservices.tin.egov-nsdl.com/TIN/JSP/tds/linktoUnAuthorizedInput.jsp", vbMaximizedFocus)
    End Sub

    Private Sub lblPANBasedTDSTCSView_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblPANBasedTDSTCSView.LinkClicked
        On Error Resume Next
        Shell("explorer https://onlineservices.tin.nsdl.com/TIN/JSP/form16A/LinkToUnauthorizedPanView.jsp", vbMaximizedFocus)
    End Sub

    Private Sub lblCorrectionInOltasChallan_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblCorrectionInOltasChallan.LinkClicked
        On Error Resume Next
        Shell("explorer https://www.tin-nsdl.com/oltas/oltas-note.php", vbMaximizedFocus)
    End Sub

    Private Sub lblChallanCorrectionProcedure_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblChallanCorrectionProcedure.LinkClicked
        On Error Resume Next
        Shell("explorer https://products.vendor.example/Temp/ChallanCorrection.pdf", vbMaximizedFocus)
    End Sub

    Private Sub lblAINSearch_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblAINSearch.LinkClicked
        On Error Resume Next
        Shell("explorer https://www.tin-nsdl.com/Download-AINold.php", vbMaximizedFocus)
    End Sub
    ''' <summary>
    ''' Styles the form to match frmAssesseeIndex and adds the assessee's name to its caption.
    ''' </summary>
    Private Sub frmNSDLQuickLinks_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error GoTo ERR1
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImageLayout = ImageLayout.Stretch
        ' Reuses frmAssesseeIndex's button image as the panel background, so that form's btnImage
        ' must be available when this form loads.
        Me.Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.Panel1.BackgroundImageLayout = ImageLayout.Stretch
        ' strAssesseeName is appended after a dash to whatever caption the designer set.
        Me.Text = Me.Text & "- " & strAssesseeName
EXIT1:
        Exit Sub
ERR1:
        ' Any failure shows Err.Description in a message box, and the remaining styling steps are
        ' skipped.
        MsgBox("Error at frmNSDLQuickLinks : frmNSDLQuickLinks_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EXIT1
    End Sub

    ''' <summary>
    ''' Unlike the other Shell handlers, this one has no On Error, so a failed launch raises an
    ''' exception to the event caller.
    ''' </summary>
    Private Sub lblChromeDriver_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblChromeDriver.LinkClicked
        Shell("explorer https://www.filepuma.com/download/java_runtime_environment_32bit_8.0.1620.12-17918/#google_vignette", vbMaximizedFocus)
    End Sub
End Class
