' Handles the link labels on a quick-links form for a tax deduction portal: some open tutorial
' documents or utility downloads in the system's browser, and others start a logged-in session on
' one of the portal's correction pages. Each login handler checks the demo licence and the saved
' credentials, then picks a path from strWebbrowser. When it is set, a matching public ...ByChrome
' method drives an external browser through DriverForAutomation. When it is empty, frmWebTDSCPC's
' embedded WebBrowser1 loads the page and its login form is filled directly. Both paths take the
' user ID and password from this form and the TAN or PAN from frmAssesseeIndex.
Imports System.IO.Compression
Imports System.Net.Mail

Imports RestSharp
Imports Newtonsoft.Json
Imports HtmlAgilityPack
Imports System.Linq
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports TPITTDSTools.API
Imports AldeTix.TDSReturns.API

Imports System.Web
Imports FarPoint.Win.Spread.CellType
Imports TPITTDSTools.ITR2020.API
Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens a downloadable utility archive, but only when the licence is not an expired demo.
    ''' LinkLabel3 and LinkLabel4 follow the same pattern with other archives.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' With Resume Next, a failing Shell call ends the handler with no message to the user.
        On Error Resume Next

        Dim FilePath As String
        ' The expired-demo check comes before the address is built, so an expired demo shows the
        ' notice and launches nothing.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Northwind Software Services - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The address goes to explorer as a command-line argument, and explorer opens it with the
        ' system's default handler. No browser path is hard-coded.
        FilePath = "explorer https://products.vendor.example/Temp/TRACESPDFUtility.zip"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Same licence gate and explorer launch as LinkLabel2, pointed at a different archive.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Northwind Software Services - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If
        FilePath = "explorer https://products.vendor.example/Temp/TRACES-PDF-CONVERTER-27D.zip"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Same licence gate and explorer launch as LinkLabel2, pointed at a third archive.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Northwind Software Services - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If
        FilePath = "explorer https://products.vendor.example/Temp/TRACES-Justification-Report-Generation-Utility.zip"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' The tutorial and FAQ links have no licence check, so they keep working for an expired demo.
    ''' </summary>
    Private Sub lblOnlineCorrectionUserGuide_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOnlineCorrectionUserGuide.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial-FilingCorrection.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Opens the portal's online correction request page already logged in. It uses the driver path
    ''' when strWebbrowser is set and the embedded browser otherwise.
    ''' </summary>
    Private Sub lblRequestForOnlineCorrection_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblRequestForOnlineCorrection.LinkClicked
        Dim strCorrectionUserID As String
        Dim strCorrectionUserPassword As String

        ' Errors up to the browser branch jump to Err_Handler. This is the only handler here whose
        ' Err_Handler shows the error text.
        On Error GoTo Err_Handler
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Northwind Software Services - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Every portal login handler in this form clears blnTANRegistration before opening a page.
        blnTANRegistration = False

        ' The credentials come from this form's text boxes at click time, not from stored values.
        strCorrectionUserID = txtUserID.Text
        strCorrectionUserPassword = txtPassword.Text

        ' VB's Or evaluates both comparisons, so the check costs nothing extra. If either field is
        ' empty, the handler stops before any browser opens.
        If (strCorrectionUserID = "" Or strCorrectionUserPassword = "") Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbOKOnly + vbInformation)
            Exit Sub
        End If

        ' When strWebbrowser is empty, the embedded browser form is used instead of an external
        ' driver.
        If strWebbrowser <> "" Then
            RequestForOnlineCorrectionByChrome()
        Else

            ' From here, errors no longer reach Err_Handler. A failing DOM lookup is skipped and
            ' the next line still runs. For example, if the page has no tanpan element, userId and
            ' psw are still filled and no message appears.
            On Error Resume Next
            ' Show alone may leave the form behind this one, so BringToFront follows it.
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()


            ' Navigate returns before the page loads, so the wait loops below must run before the
            ' form can be touched.
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/crrctnwelcome.xhtml")
            ' IsBusy clears before the document is fully built, which is why ReadyState is also
            ' waited on until Complete. Neither loop has a timeout, so a page that never completes
            ' keeps this handler spinning until the browser form is closed.
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                ' Unlike the waits in the other embedded-browser handlers, this one returns if the
                ' browser form is no longer visible. Otherwise closing the form would leave the
                ' loop polling.
                If Not frmWebTDSCPC.Visible Then Exit Sub
                Application.DoEvents()
            End While

            ' Each value is set and then its onchange handler is called, so the page's scripts see
            ' the edit as if the user had typed it.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strCorrectionUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()

            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strCorrectionUserPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            ' The TAN field gets the value from frmAssesseeIndex, and no onchange is raised for
            ' it.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text


        End If

' The normal exit point and the target of Resume in the error path.
Exit_Handler:
        Exit Sub
Err_Handler:
        ' The user is shown the error description, then Resume clears the pending error and
        ' leaves.
        MsgBox(Err.Description, vbOKOnly + vbInformation)
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Uses DriverForAutomation to open the correction download page, fill the login fields, and
    ''' wait until the browser's address contains that page's address. It then calls
    ''' DisposeForDriver with the same strWebbrowser that was given to the constructor.
    ''' </summary>
    Public Sub TrackCorrectionRequestByChrome()
        Dim objChrome As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        objChrome.Navigate("https://www.tdscpc.gov.in/app/ded/corrdownload.xhtml")
        objChrome.PerformsendKeysById("userId", txtUserID.Text)
        objChrome.PerformsendKeysById("psw", txtPassword.Text)
        objChrome.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
        ' The loop runs only while the current address differs from the target.
        ' Application.DoEvents keeps this form responsive while it polls.
        While Not objChrome.Url().Contains("https://www.tdscpc.gov.in/app/ded/corrdownload.xhtml")
            ' An empty Url is taken to mean the browser is gone. The loop ends here, so
            ' DisposeForDriver also runs when the browser has been closed.
            If objChrome.Url() = "" Then
                Exit While
            End If
            Application.DoEvents()
        End While
        objChrome.DisposeForDriver(strWebbrowser)
    End Sub

    ''' <summary>
    ''' Same licence, flag and credential checks as the correction request handler, but the target
    ''' is the correction download page.
    ''' </summary>
    Private Sub lblTrackCorrectionRequest_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTrackCorrectionRequest.LinkClicked
        Dim strCorrectionUserID As String
        Dim strCorrectionUserPassword As String

        ' Here Err_Handler only resumes to the exit, so any error before the browser branch ends
        ' the click without a message.
        On Error GoTo Err_Handler
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Northwind Software Services - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If

        blnTANRegistration = False

        strCorrectionUserID = txtUserID.Text
        strCorrectionUserPassword = txtPassword.Text

        If (strCorrectionUserID = "" Or strCorrectionUserPassword = "") Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbOKOnly + vbInformation)
            Exit Sub
        End If
        ' When the driver path is chosen, TrackCorrectionRequestByChrome reads the text boxes
        ' again itself instead of using the locals checked above.
        If strWebbrowser <> "" Then
            TrackCorrectionRequestByChrome()
        Else

            On Error Resume Next
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()


            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/corrdownload.xhtml")
            ' IsBusy can clear before the document is ready, so ReadyState is also waited on.
            ' Neither loop has a timeout or a check that the form is still visible.
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

            ' The page's loginForm must contain userId, psw and tanpan elements. Any missing
            ' element is skipped under Resume Next.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strCorrectionUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strCorrectionUserPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
        End If
Exit_Handler:
        Exit Sub
Err_Handler:
        ' Resume clears the pending error and leaves without informing the user.
        Resume Exit_Handler
    End Sub


    ''' <summary>
    ''' Same driver sequence as TrackCorrectionRequestByChrome for the page of corrections ready for
    ''' submission. Here Try/Finally ensures DisposeForDriver runs on every exit.
    ''' </summary>
    Public Sub CorrectionReadyForSubmissionByChrome()
        Dim objChrome As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        Try
            objChrome.Navigate("https://www.tdscpc.gov.in/app/ded/correadysub.xhtml")
            objChrome.PerformsendKeysById("userId", txtUserID.Text)
            objChrome.PerformsendKeysById("psw", txtPassword.Text)
            objChrome.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
            ' The loop waits until the driver's address contains the target page's address,
            ' pumping UI events on each pass.
            While Not objChrome.Url().Contains("https://www.tdscpc.gov.in/app/ded/correadysub.xhtml")
                ' An empty address ends the method through Exit Sub. The Finally block still
                ' disposes the driver.
                If objChrome.Url() = "" Then
                    Exit Sub
                End If
                Application.DoEvents()
            End While
        Finally
            ' This runs after a normal finish, the empty-address exit, or an exception from any
            ' driver call.
            objChrome.DisposeForDriver(strWebbrowser)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the page of corrections ready for submission, after the same licence and credential
    ''' checks as the other correction handlers.
    ''' </summary>
    Private Sub lblCorrectionReadyForSubmission_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCorrectionReadyForSubmission.LinkClicked
        Dim strCorrectionUserID As String
        Dim strCorrectionUserPassword As String

        On Error GoTo Err_Handler


        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Northwind Software Services - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If


        blnTANRegistration = False

        strCorrectionUserID = txtUserID.Text
        strCorrectionUserPassword = txtPassword.Text

        If (strCorrectionUserID = "" Or strCorrectionUserPassword = "") Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbOKOnly + vbInformation)
            Exit Sub
        End If

        If strWebbrowser <> "" Then
            CorrectionReadyForSubmissionByChrome()
        Else

            ' Resume Next applies only inside the embedded-browser branch. The driver branch above
            ' still reports to Err_Handler.
            On Error Resume Next
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()

            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/correadysub.xhtml")

            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            ' The loop keeps waiting until the document reaches Complete, however long the page
            ' takes.
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strCorrectionUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strCorrectionUserPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text

        End If
Exit_Handler:
        Exit Sub
Err_Handler:
        ' Errors end the click silently, in the same way as the other non-request handlers.
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Opens the saved correction statements page through the driver, with the same fill, wait and
    ''' Finally-dispose steps as CorrectionReadyForSubmissionByChrome.
    ''' </summary>
    Public Sub ViewedSavedStatementByChrome()
        Dim objChrome As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        Try
            objChrome.Navigate("https://www.tdscpc.gov.in/app/ded/savedcorrstmt.xhtml")
            objChrome.PerformsendKeysById("userId", txtUserID.Text)
            objChrome.PerformsendKeysById("psw", txtPassword.Text)
            objChrome.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
            While Not objChrome.Url().Contains("https://www.tdscpc.gov.in/app/ded/savedcorrstmt.xhtml")
                If objChrome.Url() = "" Then
                    ' Returning here still runs the Finally block, so the driver is released even
                    ' when its address comes back empty.
                    Exit Sub
                End If
                Application.DoEvents()
            End While
        Finally
            objChrome.DisposeForDriver(strWebbrowser)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the saved correction statements page, using the same licence gate, credential check
    ''' and browser choice as the other correction handlers.
    ''' </summary>
    Private Sub lblViewedSavedStatement_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblViewedSavedStatement.LinkClicked
        Dim strCorrectionUserID As String
        Dim strCorrectionUserPassword As String

        On Error GoTo Err_Handler
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Northwind Software Services - 0100-5550100", MsgBoxStyle.Information)

            Exit Sub
        End If

        blnTANRegistration = False

        strCorrectionUserID = txtUserID.Text
        strCorrectionUserPassword = txtPassword.Text

        If (strCorrectionUserID = "" Or strCorrectionUserPassword = "") Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", vbOKOnly + vbInformation)
            Exit Sub
        End If

        If strWebbrowser <> "" Then
            ViewedSavedStatementByChrome()
        Else
            ' After this switch, a failure in Show, Navigate or the form fill is skipped. The user
            ' is left with whatever the browser form shows.
            On Error Resume Next
            frmWebTDSCPC.Show()
            frmWebTDSCPC.BringToFront()


            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/savedcorrstmt.xhtml")
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

            ' The user ID and password are taken from the locals checked above. The TAN is read
            ' from frmAssesseeIndex at this point.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strCorrectionUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strCorrectionUserPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text

        End If
Exit_Handler:
        Exit Sub
Err_Handler:
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Spaces in these document addresses are written as %20, so the whole address reaches explorer
    ''' as one command-line argument rather than being split at each space.
    ''' </summary>
    Private Sub lblDeductorRegTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDeductorRegTutorial.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20Deductor%20Registration%20and%20Login.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' No licence check and errors are ignored, as with the other tutorial links. Only the document
    ''' address differs.
    ''' </summary>
    Private Sub lblDeductorDownloadForm16Tutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDeductorDownloadForm16Tutorial.LinkClicked
        On Error Resume Next

        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20Download%20Form%2016.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lblTaxPayerRegTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTaxPayerRegTutorial.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20Tax%20Payer%20Registration%20and%20Login.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lblDeductorForgotUserIDTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDeductorForgotUserIDTutorial.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20Deductor%20Forgot%20User%20Id.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lblDeductorDownloadForm16ATutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDeductorDownloadForm16ATutorial.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20Download%20Form%2016A.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lblDeductorForgotPasswordPassWord_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDeductorForgotPasswordPassWord.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20Deductor%20Forgot%20Password.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' The tutorial handlers differ only in the address they pass to explorer.
    ''' </summary>
    Private Sub lblDeductorTracesPDFGenerationTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDeductorTracesPDFGenerationTutorial.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20TRACES%20PDF%20Generation%20Utility.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lblDeductorDownloadNSDLConsolidateFile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDeductorDownloadNSDLConsolidateFile.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20Download%20NSDL%20Conso%20File.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lblRefundGuide_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblRefundGuide.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20Refund.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lblTaxPayerForgotPassword_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTaxPayerForgotPassword.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/docs/e-Tutorial%20-%20Tax%20Payer%20Forgot%20Password.pdf"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Opens the portal's FAQ page through explorer in the same way as the tutorial documents.
    ''' </summary>
    Private Sub lblCommonFAQ_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCommonFAQ.LinkClicked
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in/en/top-faq.html"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Opens the portal's home page. No Handles clause ties this method to a control in the code
    ''' shown.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        On Error Resume Next
        Dim FilePath As String
        FilePath = "explorer https://www.tdscpc.gov.in"
        Shell(FilePath, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Logs into the portal's general login page as a taxpayer, using this form's taxpayer ID and
    ''' password fields rather than the deductor ones. Unlike the other driver methods, it has no
    ''' wait loop and calls DisposeForDriver right after the last field is filled.
    ''' </summary>
    Public Sub TaxPayerLoginByChrome()
        Dim objChrome As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        objChrome.Navigate("https://www.tdscpc.gov.in/app/login.xhtml")
        ' The taxpayer radio button is clicked before any field is filled, so the taxpayer option
        ' is already selected when the ID, password and PAN are entered.
        objChrome.PerformRadioClickById("tpay")
        objChrome.PerformsendKeysById("userId", txtTaxpayerID.Text)
        objChrome.PerformsendKeysById("psw", txtTaxPayerPassword.Text)
        ' The tanpan field takes the PAN from frmAssesseeIndex, as the built-in taxpayer login
        ' does, not from the taxpayer fields on this form.
        objChrome.PerformsendKeysById("tanpan", frmAssesseeIndex.txtPAN.Text)
        ' This call is reached only if every earlier driver call returned without throwing, since
        ' there is no Try/Finally here.
        objChrome.DisposeForDriver(strWebbrowser)
    End Sub

End Class
