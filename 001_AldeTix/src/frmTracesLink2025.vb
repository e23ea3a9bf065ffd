' Offers a panel of links for the TDS portal: each link either raises one public flag on this form
' and brings up the shared frmWebView2 window, or launches a download address or a quick-links
' form. Every handler first checks the license and stops with a message when the demo has expired.
' On load the form copies the TAN and portal password from frmAssesseeIndex into its credential
' boxes, whose editability and masking follow the show-password check box. Changing any of four
' combo boxes rebuilds a suggested file password in txtPwd from the TAN, the TAN allotment date
' and the chosen form, quarter and year.
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.Web.WebView2.WinForms
Public Class frmTracesLink2025

    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    ''' <summary>
    ''' Most of these flags are set True by a single link handler just before frmWebView2 is shown,
    ''' and they are public so that other forms can read them. Nothing in this class sets any of
    ''' them back to False, so after several clicks more than one can be True at once.
    ''' </summary>
    Public blnFileForm As Boolean = False
    Public blnViewFiledForm As Boolean = False
    Public blnFileTDSTCS As Boolean = False
    Public blnRefundReq As Boolean = False
    Public blnNonFile As Boolean = False
    Public blnLowerTDS As Boolean = False
    Public blnPANVer As Boolean = False
    Public blnViewCert As Boolean = False
    Public blnTDSTCSCredit As Boolean = False
    Public blnDefault As Boolean = False
    Public blnOltasChallan As Boolean = False
    Public blnChallanStatus As Boolean = False
    Public blneProceedings As Boolean = False
    Public blnWorklist As Boolean = False
    Public blnDownloadCertificate As Boolean = False
    Public blntbr As Boolean = False
    Public blnForm16 As Boolean = False
    Public blnPANList As Boolean = False
    Public blnJRFile As Boolean = False
    Public blnConsoFile As Boolean = False
    Public blnPDFUti As Boolean = False
    Public blnDeductorLogin As Boolean = False
    Public blnTaxPayerLogin As Boolean = False
    Public blnPAOLogin As Boolean = False
    Public blnchildCert As Boolean = False

    Private Sub frmTracesLink2025_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Appends the assessee name to the title set in the designer; strAssesseeName is read only
        ' at load, so a later change of assessee does not update the caption.
        Me.Text = Me.Text & " " & strAssesseeName
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        ' If the box is already unchecked in the designer, this assignment raises no
        ' CheckedChanged event, so the fields keep the ReadOnly and PasswordChar values set in the
        ' designer.
        Chkshowpwd.Checked = False
        ' Credentials are copied once, when the form loads; edits made afterwards in
        ' frmAssesseeIndex reach these boxes only when the form is loaded again.
        txtUsername.Text = frmAssesseeIndex.txtTAN.Text
        txtPassword.Text = frmAssesseeIndex.txtTRACESPassword.Text
    End Sub
    Private Sub DownloadConsoFile_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DownloadConsoFile.LinkClicked
        ' Any error in this handler, including in showing frmWebView2, is reported to the user
        ' in a message.
        On Error GoTo ShowFailed
        ' Same license gate as every other handler here: an expired demo shows the notice and
        ' leaves the flag unset and the window unopened.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        ' The flag is raised before Show, so it is already True by the time frmWebView2 is created
        ' or activated.
        blnConsoFile = True
        ' frmWebView2 is the default form instance, so repeated clicks reuse one window until it
        ' is closed, and a new instance is created after that.
        frmWebView2.Show()
        frmWebView2.BringToFront()
        ' Without this exit the successful path would run on into the ShowFailed label and display
        ' an empty error message.
        Exit Sub
ShowFailed:
        MsgBox(Err.Description, vbExclamation)
    End Sub

    ''' <summary>
    ''' One handler serves all four combo boxes, so the password is rebuilt whenever the file type,
    ''' form, quarter or year changes.
    ''' </summary>
    Private Sub cboFT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFT.SelectedIndexChanged, cboTY.SelectedIndexChanged, CboForm.SelectedIndexChanged, CboQ.SelectedIndexChanged
        ' Clearing first means that a stale password never survives an invalid allotment date or a
        ' file type with no matching branch, such as SelectedIndex -1.
        txtPwd.Text = ""
        If cboFT.SelectedIndex = 0 Then 'Conso File
            ' The allotment date comes from a masked text box; if it is blank or unparseable,
            ' txtPwd stays empty and the user is sent back to the Assessee Index.
            If Not IsDate(Trim(frmAssesseeIndex.mskTAD.Text)) Then
                ShowErrorMessage("Please enter TAN Allotment Date in Assessee Index.")
                Exit Sub
            End If
            ' The date is formatted as day, month and two-digit year, followed by the trimmed
            ' form, quarter and year texts. A date that parses to 15 April 2010, with those three
            ' texts A, B and C, gives "150410ABC". CDate parses using the current culture.
            txtPwd.Text = CDate(Trim(frmAssesseeIndex.mskTAD.Text)).ToString("ddMMyy") + Trim(CboForm.Text) + Trim(CboQ.Text) + Trim(cboTY.Text)
        End If
        If cboFT.SelectedIndex = 1 Then 'JR Report
            ' The TAN text is used untrimmed here, while the three combo texts are trimmed; for a
            ' TAN T and texts A, B and C the result is "JR_TABC".
            txtPwd.Text = "JR_" + frmAssesseeIndex.txtTAN.Text + Trim(CboForm.Text) + Trim(CboQ.Text) + Trim(cboTY.Text)
        End If
        If cboFT.SelectedIndex = 2 Then
            txtPwd.Text = frmAssesseeIndex.txtTAN.Text
        End If
    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        ' Unlike the Conso File link, errors here are ignored silently, so a failure to open the
        ' window gives the user no message.
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        ' Shows the window without raising any flag, so whatever flags earlier clicks left True
        ' are still set.
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub FileFormandStatement_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles FileFormandStatement.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnFileForm = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub ViewFiledFormandStatement_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ViewFiledFormandStatement.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnViewFiledForm = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub FileTDSTCSFormStatement_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles FileTDSTCSFormStatement.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnFileTDSTCS = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub FileRequestforRefund_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles FileRequestforRefund.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnRefundReq = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub RaiseTrackrequestforOLTASChallanCorrection_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles RaiseTrackrequestforOLTASChallanCorrection.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnOltasChallan = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub CheckChallanBINStatus_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CheckChallanBINStatus.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnChallanStatus = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub eProceedings_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles eProceedings.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blneProceedings = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub Worklist_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Worklist.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnWorklist = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    ''' <summary>
    ''' Checked makes both credential boxes editable and shows the password, with the glyph in red;
    ''' unchecked locks both boxes, masks the password with asterisks and turns the glyph black.
    ''' </summary>
    Private Sub Chkshowpwd_CheckedChanged(sender As Object, e As EventArgs) Handles Chkshowpwd.CheckedChanged
        If Chkshowpwd.Checked = True Then
            txtUsername.ReadOnly = False
            txtPassword.ReadOnly = False
            txtPassword.PasswordChar = ""
            Chkshowpwd.Text = "👁"
            Chkshowpwd.ForeColor = Color.Red
        Else
            txtUsername.ReadOnly = True
            txtPassword.ReadOnly = True
            txtPassword.PasswordChar = "*"
            Chkshowpwd.Text = "🕳"
            Chkshowpwd.ForeColor = Color.Black
        End If
    End Sub

    Private Sub LinkDeductor_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkDeductor.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        ' The three login links differ from the portal-page links only in which flag they raise
        ' before the shared window is shown.
        blnDeductorLogin = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub LinkTaxPayer_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkTaxPayer.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnTaxPayerLogin = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub LinkPAO_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkPAO.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnPAOLogin = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub DeclarationforNonFilingofStatement_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeclarationforNonFilingofStatement.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnNonFile = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub ViewDefaultSummary_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ViewDefaultSummary.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnDefault = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub ViewLowerNoDeductioCollectionCertificate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ViewLowerNoDeductioCollectionCertificate.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnViewCert = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub DeclarationtoDepositeLowerTDS_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeclarationtoDepositeLowerTDS.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnLowerTDS = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub PANVerification_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles PANVerification.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnPANVer = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub ViewTDSTCSCredit_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ViewTDSTCSCredit.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnTDSTCSCredit = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub LowerNoDeductionCollectionCertificate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LowerNoDeductionCollectionCertificate.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnDownloadCertificate = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub ListofPANErrors_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ListofPANErrors.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnPANList = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub TransactionBasedReport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles TransactionBasedReport.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blntbr = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub ChildCertificate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        ' This handler declares no Handles clause, so it runs only if it is attached to a control
        ' somewhere else.
        blnchildCert = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub DownloadJustificationReport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DownloadJustificationReport.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnJRFile = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub DownloadTDSTCSCerificate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DownloadTDSTCSCerificate.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        blnForm16 = True
        frmWebView2.Show()
        frmWebView2.BringToFront()
    End Sub

    Private Sub PDFGenerationUtility_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles PDFGenerationUtility.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        ' Shell starts explorer with the address as its argument, which hands the download to the
        ' system's default handler. The returned process id is discarded, and because of Resume
        ' Next a failure to start is ignored.
        Shell("explorer https://products.vendor.example/Temp/TRACESPDFUtility.zip", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub LinkPerq_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkPerq.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        ' Same launch pattern as the PDF utility link, with a different archive address.
        Shell("explorer https://products.vendor.example/Temp/VC_redist.x64.zip", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub LinkDSC_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkDSC.LinkClicked
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        ' Same launch pattern again; this address points at the portal's own utilities area rather
        ' than the vendor's server.
        Shell("explorer https://traces.tdscpc.gov.in/preloginwebserverfiles/files/Traces/Content/English/Utilities/Docs/DSC_Utility.zip", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub btnChromelog_Click(sender As Object, e As EventArgs) Handles btnChromelog.Click
        On Error Resume Next
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." + vbNewLine + "Contact Sample Software Co. - 0000-1234567", vbInformation)
            Exit Sub
        End If
        ' The assessee number is written into the default quick-links instance before Show, so the
        ' label already holds it when that form's Load runs.
        frmTDSCPCQuickLinks.lblAssesseeNo.Text = lnAssesseeNo
        frmTDSCPCQuickLinks.Show()
        frmTDSCPCQuickLinks.BringToFront()
    End Sub
End Class
