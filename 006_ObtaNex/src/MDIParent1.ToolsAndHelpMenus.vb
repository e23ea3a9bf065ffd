' Handles the main MDI window's tools and help menu commands, plus the customer-number link label.
' Most handlers use the same gate. When password security is on and the user is not an Admin,
' GetModulePermission is asked about a module name, and its answer picks the branch: "No" or an
' empty answer shows a refusal, "Read Only" opens the form and then locks its editing controls,
' and "Yes" or any other answer opens it fully. Child forms are created fresh, parented to this
' window and given the current assessee number before Show. Other items open web addresses, run a
' backup utility or drive an Internet Explorer login.
Imports RestSharp 
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports MySql.Data.MySqlClient
Imports System.Xml.Serialization
Imports HtmlAgilityPack
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Parsing
Imports ICSharpCode.SharpZipLib
Imports SHDocVw
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports System.Web
Imports System.Web.Services
Imports System.Web.Mail
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Threading.Thread
Imports System.Security
Imports Microsoft.Win32
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a new certificate window under the "Certificate" permission module. Every branch that
    ''' opens it builds a separate frmForm16TRACES, so each click adds another child window rather
    ''' than reusing one.
    ''' </summary>
    Public Sub Form16TRACESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form16TRACESToolStripMenuItem.Click
        ' The permission lookup runs only when security is on and the user is not an Admin.
        ' Otherwise the form opens with every control enabled.
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strUserPermission As String = ""
                strUserPermission = GetModulePermission("Certificate")
                ' The answer is matched as exact text, so a value with different casing or extra
                ' spaces matches none of the named cases and falls to Case Else, which grants full
                ' access.
                Select Case strUserPermission
                    Case "Yes"
                        Dim objFrm As New frmForm16TRACES
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                    ' An empty answer is denied the same way as an explicit "No", so a module with
                    ' no stored setting stays closed to non-Admin users.
                    Case "No", ""
                        MsgBox("You don't have permission for TDS/TCS Certificate. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    ' The form is shown first and only then are its buttons disabled. The buttons
                    ' can be reached because the form's controls exist once it is constructed.
                    ' Import, fill, delete, export, preview and save are all turned off.
                    Case "Read Only"
                        Dim objFrm As New frmForm16TRACES
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                        objFrm.btnDeleteAll.Enabled = False
                        objFrm.btnDeleteSelected.Enabled = False
                        objFrm.btnExportCertificate.Enabled = False
                        objFrm.btnFillPartBAll.Enabled = False
                        objFrm.btnFillPartBSelected.Enabled = False
                        objFrm.btnImportFile.Enabled = False
                        objFrm.btnPreview.Enabled = False
                        objFrm.btnSave.Enabled = False
                    ' An answer that is neither "Yes", "No", empty nor "Read Only" opens the form
                    ' with full access, the same as "Yes".
                    Case Else
                        Dim objFrm As New frmForm16TRACES
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                End Select 
            Else
                    ' Admin users skip the permission lookup entirely.
                    Dim objFrm As New frmForm16TRACES
                    objFrm.MdiParent = Me
                    objFrm.lblAssesseeNo.Text = lnAssesseeNo
                    objFrm.Show()
                    objFrm.BringToFront()
                End If
        Else
            ' With password security off, no lookup is made and everyone gets the full form.
            Dim objFrm As New frmForm16TRACES
            objFrm.MdiParent = Me
            objFrm.lblAssesseeNo.Text = lnAssesseeNo
            objFrm.Show()
            objFrm.BringToFront()
        End If
    End Sub
 
    ''' <summary>
    ''' Opens the settings form through its default instance instead of a new object, so repeated
    ''' clicks bring the already-open window forward rather than creating a second copy. It is not
    ''' given an MDI parent, so it opens as a separate top-level window.
    ''' </summary>
    Private Sub ApplicationSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicationSettingToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strUserPermission As String = ""
                strUserPermission = GetModulePermission("Application Setting")
                Select Case strUserPermission
                    Case "Yes"
                        frmApplicationSetting.Show()
                        frmApplicationSetting.BringToFront()
                    Case "No", ""
                        MsgBox("You don't have permission for Application/Database Setting. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                        Exit Sub
                    ' Read-only users can view the settings but cannot confirm them, build the
                    ' database list or browse for a path. The shared-path text box is made
                    ' read-only rather than disabled, so its text can still be selected.
                    Case "Read Only"
                        frmApplicationSetting.Show()
                        frmApplicationSetting.BringToFront()
                        frmApplicationSetting.btnOk.Enabled = False
                        frmApplicationSetting.btnCreateDatabaseList.Enabled = False
                        frmApplicationSetting.btnBrowse.Enabled = False
                        frmApplicationSetting.txtSharedPath.ReadOnly = True
                    Case Else
                        frmApplicationSetting.Show()
                        frmApplicationSetting.BringToFront()
                End Select
            Else
                frmApplicationSetting.Show()
                frmApplicationSetting.BringToFront()
            End If
        Else
            frmApplicationSetting.Show()
            frmApplicationSetting.BringToFront()
        End If
    End Sub 
    ''' <summary>
    ''' Checks the "License Product Details" permission. The only visible effect is the refusal
    ''' message for a "No" or empty answer; every other branch, including Admin and security off,
    ''' ends without further action.
    ''' </summary>
    Private Sub LicenseProductToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseProductToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strUserPermission As String = ""
                strUserPermission = GetModulePermission("License Product Details")
                Select Case strUserPermission
                    Case "Yes"
                    ' Exit Sub here leaves early, but the remaining branches also reach End Sub
                    ' with nothing else to run.
                    Case "No", ""
                        MsgBox("You don't have permission for License Product Details. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                        Exit Sub
                    Case "Read Only"
                    Case Else
                End Select
            Else
            End If
        Else
        End If
    End Sub
  
    ''' <summary>
    ''' Shows the renewal form modally through its default instance, so the call blocks until that
    ''' dialog closes. BringToFront runs only after it has closed.
    ''' </summary>
    Private Sub RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem.Click
        frmRenewalDetails.ShowDialog()
        frmRenewalDetails.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows the About box modally. The menu item it handles has a different name from this method;
    ''' the Handles clause is what wires them together.
    ''' </summary>
    Private Sub AboutGalreRenETDSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutTaxProETDSToolStripMenuItem.Click
        frmAboutBox.ShowDialog()
        frmAboutBox.BringToFront()
    End Sub

    ''' <summary>
    ''' Passes a web address to explorer through Shell so the system opens it. On Error Resume Next
    ''' makes any failure to start the process silent, with no message to the user.
    ''' </summary>
    Private Sub GalreRenBranchesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaxProBranchesToolStripMenuItem.Click
        On Error Resume Next
        Shell("explorer http://products.vendor.example/GalreRen/ContactUs.aspx", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Opens an online document about validation-utility changes the same way, with errors
    ''' suppressed.
    ''' </summary>
    Private Sub WhatsNewInFVUFVUChangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatsNewInFVUFVUChangesToolStripMenuItem.Click
        On Error Resume Next
        Shell("explorer   https://products.vendor.example/Temp/New%20FVU%20Features.pdf", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Opens the online updates document for the new version through explorer, with errors
    ''' suppressed.
    ''' </summary>
    Private Sub WhatsNewInNewVersionNewEnhancementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatsNewInNewVersionNewEnhancementsToolStripMenuItem.Click
        On Error Resume Next
        Shell("explorer http://products.vendor.example/Updates/GalreRen%20e-TDS%202015%20Updates.pdf", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Starts the download of the Excel template archive by handing its address to explorer,
    ''' leaving the download to the browser.
    ''' </summary>
    Private Sub DownloadLatestTDSExcelTemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadLatestTDSExcelTemplateToolStripMenuItem.Click
        On Error Resume Next
        Shell("explorer https://products.vendor.example/Temp/TDSTemplate.zip", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Ends the whole application so a separate backup utility can run. The user must confirm
    ''' first; answering No leaves everything untouched.
    ''' </summary>
    Private Sub BackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackupToolStripMenuItem.Click
        Dim intRest As Integer
        intRest = MsgBox("You need to close GalreRen e-TDS Software before starting Backup & Restore Utility.Click Yes to close application Or No to run  backup at later time.", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
        ' MsgBox returns vbNo or vbYes here because the YesNo style was requested. Only vbNo
        ' cancels.
        If intRest = vbNo Then
            Exit Sub
        End If
        ' Closes the shared database connection before launching the utility, so the backup runs
        ' while this program holds no open connection.
        cnTPTDS.Close()
        ' The utility is started with the "BackUp" argument only if its exe sits in the startup
        ' folder. The End statement after this block terminates the process either way, so if the
        ' exe is missing the application simply closes.
        If File.Exists(Application.StartupPath & "\VelteLor.exe") Then
            Shell(Application.StartupPath & "\VelteLor.exe BackUp", AppWinStyle.NormalFocus)
        End If
        End
    End Sub

    ''' <summary>
    ''' Opens the TAN application form under the "TAN Form" permission module, using the same gate
    ''' as the other form handlers.
    ''' </summary>
    Private Sub TANFormToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TANFormToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strUserPermission As String = ""
                strUserPermission = GetModulePermission("TAN Form")
                Select Case strUserPermission
                    Case "Yes"
                        Dim objFrm As New frmForm49B
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                    Case "No", ""
                        MsgBox("You don't have permission for TAN Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                        Exit Sub
                    ' Read-only access disables new, delete, save, preview, print and filling from
                    ' the assessee index, leaving the form for viewing only.
                    Case "Read Only"
                        Dim objFrm As New frmForm49B
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                        objFrm.btnDeleteForm.Enabled = False
                        objFrm.btnFillFromAssesseeIndex.Enabled = False
                        objFrm.btnNew.Enabled = False
                        objFrm.btnPreview.Enabled = False
                        objFrm.btnPrint.Enabled = False
                        objFrm.btnSave.Enabled = False
                    Case Else
                        Dim objFrm As New frmForm49B
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                End Select
            Else
                Dim objFrm As New frmForm49B
                objFrm.MdiParent = Me
                objFrm.lblAssesseeNo.Text = lnAssesseeNo
                objFrm.Show()
                objFrm.BringToFront()
            End If
        Else
            Dim objFrm As New frmForm49B
            objFrm.MdiParent = Me
            objFrm.lblAssesseeNo.Text = lnAssesseeNo
            objFrm.Show()
            objFrm.BringToFront()
        End If
    End Sub
     
    ''' <summary>
    ''' Opens the older Form 15G screen under the shared "Other TDS Form" permission, so this item
    ''' and the Form 15H item are always allowed or denied together.
    ''' </summary>
    Private Sub Form15GOldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form15GOldToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strUserPermission As String = ""
                strUserPermission = GetModulePermission("Other TDS Form")
                Select Case strUserPermission
                    Case "Yes"
                        Dim objFrm As New FrmForm15GOld
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                    Case "No", ""
                        MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                        Exit Sub
                    Case "Read Only"
                        Dim objFrm As New FrmForm15GOld
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                        objFrm.btnDeleteForm.Enabled = False
                        objFrm.btnNew.Enabled = False
                        objFrm.btnPreview.Enabled = False
                        objFrm.btnPrint.Enabled = False
                        objFrm.btnSave.Enabled = False
                        ' Read-only mode also locks the five spread sheets (accounts, securities,
                        ' shares, sums, units) through the FarPoint OperationMode, which disables
                        ' editing cells directly in the grids.
                        objFrm.SprAccount_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        objFrm.sprSecurities_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        objFrm.sprShares_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        objFrm.sprSums_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        objFrm.sprUnits_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        ' Error suppression is turned on only here, so failures while clearing the
                        ' grids' context menus are skipped. Errors in the earlier lines of this
                        ' branch still propagate.
                        On Error Resume Next
                        ' Removing each grid's context menu takes away right-click commands that
                        ' could otherwise bypass the read-only setting.
                        objFrm.SprAccount.ContextMenu = Nothing
                        objFrm.sprSecurities.ContextMenu = Nothing
                        objFrm.sprShares.ContextMenu = Nothing
                        objFrm.sprSums.ContextMenu = Nothing
                        objFrm.sprUnits.ContextMenu = Nothing
                    Case Else
                        Dim objFrm As New FrmForm15GOld
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                End Select
            Else
                Dim objFrm As New FrmForm15GOld
                objFrm.MdiParent = Me
                objFrm.lblAssesseeNo.Text = lnAssesseeNo
                objFrm.Show()
                objFrm.BringToFront()
            End If
        Else
            Dim objFrm As New FrmForm15GOld
            objFrm.MdiParent = Me
            objFrm.lblAssesseeNo.Text = lnAssesseeNo
            objFrm.Show()
            objFrm.BringToFront()
        End If

    End Sub
     
    ''' <summary>
    ''' Logs the user into the online license page by driving an Internet Explorer window. It fills
    ''' in the customer number shown in this label and, when known, the saved password. All errors
    ''' in this handler are suppressed, so a failed step is skipped and the code after it still
    ''' runs.
    ''' </summary>
    Private Sub lblTPCRN_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTPCRN.LinkClicked
        On Error Resume Next
        ' The password is read from the current user's registry under the value name "TPW", with
        ' an empty string as the default when it is absent.
        Dim strPass As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\GalreRen Forms", "TPW", "")
        ' The prompt appears only when no password is stored. Once one is saved, later clicks
        ' never ask again.
        If strPass = "" Then
            ' InputBox returns an empty string when the user cancels. The empty case is handled
            ' below by filling in only the customer number.
            strPass = InputBox("Please enter Password for your GalreRen Customer Relationship Number (TPCRN)", "GalreRen Customer Login")
            Dim intRes As Integer
            ' The answer is requested even if the entered password is empty. Choosing Yes then
            ' stores an empty value, which the check above treats as no password.
            intRes = MsgBox("Do you want to remember this password for next time?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If intRes = vbYes Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Chartered Information System\GalreRen Forms", "TPW", strPass)
            End If
        End If

        On Error Resume Next
        Cursor = Cursors.WaitCursor
        ' Creates a new Internet Explorer COM instance on each click, shows it and places it at
        ' the screen origin with the same size as this window.
        Dim ie As InternetExplorer = New SHDocVw.InternetExplorerClass
        ie.Visible = True
        ie.Left = 0 : ie.Top = 0 : ie.Width = Me.Width : ie.Height = Me.Height
        ie.Navigate("https://products.vendor.example/onlineCRM/LicenseManagement.aspx")
        ' The handler busy-waits in two stages: first until the browser is no longer busy, then
        ' until the document reports READYSTATE_COMPLETE. DoEvents keeps this window responsive
        ' meanwhile. The form fields accessed below exist only after the page has fully loaded.
        Do While ie.Busy
            Application.DoEvents()
        Loop
        Do Until ie.ReadyState = tagREADYSTATE.READYSTATE_COMPLETE
            Application.DoEvents()
        Loop
        ' Takes the last ten characters of the trimmed label text as the customer number. Len
        ' equals 10 only when the trimmed text has at least ten characters. For example, "TPCRN:
        ' 1234567890" gives "1234567890", while "TP 123" gives a six-character result and nothing
        ' is filled in.
        If Len(Microsoft.VisualBasic.Right(Trim(lblTPCRN.Text), 10)) = 10 Then
            ' With a password, both fields are filled and the page's submit button is clicked so
            ' the login completes automatically. The field names are the server-side control IDs
            ' of the page's form1.
            If strPass <> "" Then
                ie.Document.Forms("form1").elements("ctl00$ContentPlaceHolder1$txtClientTPCRN").value = Microsoft.VisualBasic.Right(Trim(lblTPCRN.Text), 10)
                ie.Document.Forms("form1").elements("ctl00$ContentPlaceHolder1$txtClientPassword").value = strPass
                ie.Document.Forms("form1").elements("ctl00$ContentPlaceHolder1$btnClientSubmit").click()
            Else
                ' Without a password, only the number is filled and the page waits for the user to
                ' type the password.
                ie.Document.Forms("form1").elements("ctl00$ContentPlaceHolder1$txtClientTPCRN").value = Microsoft.VisualBasic.Right(Trim(lblTPCRN.Text), 10)
            End If
        End If
        ' The cursor is restored even after a failure in the steps above, because error
        ' suppression lets execution continue to this line.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the older Form 15H screen, gated by the same "Other TDS Form" permission as Form 15G.
    ''' Its grids carry the spr15H prefix instead.
    ''' </summary>
    Private Sub Form15HOldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form15HOldToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strUserPermission As String = ""
                ' This shares its permission module with Form 15G, so changing that module's
                ' setting affects both menu items.
                strUserPermission = GetModulePermission("Other TDS Form")
                Select Case strUserPermission
                    Case "Yes"
                        Dim objFrm As New frmForm15HOld
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                    Case "No", ""
                        MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                        Exit Sub
                    Case "Read Only"
                        Dim objFrm As New frmForm15HOld
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                        objFrm.btnDeleteForm.Enabled = False
                        objFrm.btnNew.Enabled = False
                        objFrm.btnPreview.Enabled = False
                        objFrm.btnPrint.Enabled = False
                        objFrm.btnSave.Enabled = False
                        objFrm.spr15HAccount_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        objFrm.spr15HSecurities_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        objFrm.spr15HShares_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        objFrm.spr15HSums_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        objFrm.spr15HUnits_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        ' As in the Form 15G handler, errors are suppressed only from here on,
                        ' around clearing the five grids' context menus.
                        On Error Resume Next
                        objFrm.spr15HAccount.ContextMenu = Nothing
                        objFrm.spr15HSecurities.ContextMenu = Nothing
                        objFrm.spr15HShares.ContextMenu = Nothing
                        objFrm.spr15HSums.ContextMenu = Nothing
                        objFrm.spr15HUnits.ContextMenu = Nothing
                    Case Else
                        Dim objFrm As New frmForm15HOld
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.Show()
                        objFrm.BringToFront()
                End Select
            Else
                Dim objFrm As New frmForm15HOld
                objFrm.MdiParent = Me
                objFrm.lblAssesseeNo.Text = lnAssesseeNo
                objFrm.Show()
                objFrm.BringToFront()
            End If
        Else
            Dim objFrm As New frmForm15HOld
            objFrm.MdiParent = Me
            objFrm.lblAssesseeNo.Text = lnAssesseeNo
            objFrm.Show()
            objFrm.BringToFront()
        End If
    End Sub

 
    ''' <summary>
    ''' Opens the AIR return form under the "AIR Return" permission. Unlike the other form handlers,
    ''' every opening branch also copies the old assessee number from the assessee index form.
    ''' </summary>
    Private Sub AIRReturnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuSFTAIRReturnToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strUserPermission As String = ""
                strUserPermission = GetModulePermission("AIR Return")
                Select Case strUserPermission
                    Case "Yes"
                        Dim objFrm As New frmForm61A
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        ' Reads the label through frmAssesseeIndex's default instance, so the
                        ' value is whatever that instance currently shows. If the index form has
                        ' not been opened yet, accessing it creates a new instance and supplies
                        ' that label's initial text.
                        objFrm.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                        objFrm.Show()
                        objFrm.BringToFront()
                    Case "No", ""
                        MsgBox("You don't have permission for AIR Return Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                        Exit Sub
                    Case "Read Only"
                        Dim objFrm As New frmForm61A
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                        objFrm.Show()
                        objFrm.BringToFront()
                        objFrm.btnExportExcel.Enabled = False
                        objFrm.btnExportToExcelError.Enabled = False
                        objFrm.btnFind.Enabled = False
                        objFrm.btnGenerateEAIR.Enabled = False
                        objFrm.btnImportExcel.Enabled = False
                        objFrm.btnImportTextFile.Enabled = False
                        objFrm.btnNilReturn.Enabled = False
                        objFrm.btnOpenExcelTemplate.Enabled = False
                        objFrm.btnPreview.Enabled = False
                        objFrm.btnPreviewPrint.Enabled = False
                        objFrm.btnPreviewPrintError.Enabled = False
                        objFrm.btnPrint.Enabled = False
                        objFrm.btnRefreshTotal.Enabled = False
                        objFrm.btnRemoveSpecialCharacter.Enabled = False
                        objFrm.btnSave.Enabled = False
                        objFrm.btnValidateData.Enabled = False
                        objFrm.btnVerifyPAN.Enabled = False

                        ' Besides disabling every action button (import, export, validate,
                        ' generate, print and the rest), read-only access locks the transaction
                        ' grid against cell editing.
                        objFrm.sprTranDetail_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        ' Error suppression covers only the context-menu removal that follows, and
                        ' it stays in effect until the handler returns.
                        On Error Resume Next
                        objFrm.sprTranDetail.ContextMenu = Nothing
                    Case Else
                        Dim objFrm As New frmForm61A
                        objFrm.MdiParent = Me
                        objFrm.lblAssesseeNo.Text = lnAssesseeNo
                        objFrm.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                        objFrm.Show()
                        objFrm.BringToFront()
                End Select
            Else
                Dim objFrm As New frmForm61A
                objFrm.MdiParent = Me
                objFrm.lblAssesseeNo.Text = lnAssesseeNo
                objFrm.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                objFrm.Show()
                objFrm.BringToFront()
            End If
        Else
            Dim objFrm As New frmForm61A
            objFrm.MdiParent = Me
            objFrm.lblAssesseeNo.Text = lnAssesseeNo
            objFrm.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
            objFrm.Show()
            objFrm.BringToFront()
        End If
    End Sub
 
End Class
