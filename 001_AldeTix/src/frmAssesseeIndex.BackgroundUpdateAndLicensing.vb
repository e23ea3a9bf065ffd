' Runs the background work of the assessee index form and applies the license and FY rules around
' its financial-year combo. The three BackgroundWorkers handled here split the load. bgLicensing's
' completion fills the license status, product and TPCRN labels on MDIParent1. bgUpdate builds the
' tools object and checks for updates, then its completion shows messages and applies or lifts a
' license block. bgRenewal picks an FY to renew, and its completion records the renewal in
' LicenseProducts. Shared state such as LicenseFY, LicenseType, LicenseProduct and LicenseTPCRN is
' read and rewritten here and copied into MDIParent1 labels, while the other handlers limit online
' filing and TAN registration to FY "2026-2027" and give the entry boxes a common focus look.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only read in this class: when True, bgRenewal_RunWorkerCompleted writes the renewal to
    ''' LicenseProducts and updates the FY labels; when False that handler does nothing.
    ''' </summary>
    Dim blnRenewalDoneAndPresent As Boolean = False
    ''' <summary>
    ''' Machine name that the renewal insert stores, after EncryptString, in the PCName column of
    ''' LicenseProducts.
    ''' </summary>
    Dim strFileClientPCName As String = ""
    ''' <summary>
    ''' Flag value that the renewal insert stores, after EncryptString, in the UnlimitedClientFlag
    ''' column.
    ''' </summary>
    Dim strFileUnlimitedClientFlag As String = ""

    ''' <summary>
    ''' InitializeComponent must run first so that the designer controls used by every handler below
    ''' exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs on each FY change. It reloads the selected assessee's details, then applies the license
    ''' limits to the chosen FY, and ends with lstList_Click so the view reflects whatever FY
    ''' survives those checks.
    ''' </summary>
    Private Sub cboFY_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        ' With no assessees loaded there is nothing to reload, so both detail loaders are skipped.
        If lstList.Items.Count > 0 Then
            LoadReturnFileDetails()
            LoadDataStatusOfAssessee()
        End If
        ' A licensed copy is pushed back to LicenseFY; if the text still compares later than it,
        ' the user is offered the renewal form and the selection is cleared on either answer.
        If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then
            Me.cboFY.Text = TaxPro_TDS.LicenseFY
            If Me.cboFY.Text > TaxPro_TDS.LicenseFY Then
                If MsgBox("License for FY " & Me.cboFY.Text & " not found in your License Details. Do you want to view Renewal Details?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    frmRenewalDetailsNew.Show()
                    frmRenewalDetailsNew.BringToFront()
                    Me.cboFY.SelectedIndex = -1
                Else
                    Me.cboFY.SelectedIndex = -1
                End If
            End If
        End If
        ' Free and Demo copies are told apart only by the status label text set in
        ' bgLicensing_RunWorkerCompleted.
        If MDIParent1.lblLicenseStatus.Text = "Free Version" Or MDIParent1.lblLicenseStatus.Text = "Demo Version" Then
            ' Plain string comparison orders FYs correctly because both sides use the yyyy-yyyy
            ' form: "2025-2026" sorts below "2026-2027" and is reset, while "2027-2028" passes.
            If (Me.cboFY.Text) < "2026-2027" Then
                ShowMessage("In the Demo or Free Version, you can work for current FY onwards only. For purchase license version, contact JalviDexs Private Limited at 0000-1234567.")
                Me.cboFY.Text = "2026-2027"
            End If
        End If
        lstList_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Toggling the TAN check rebuilds the assessee list, then reapplies the current group filter
    ''' only if the rebuilt list has entries.
    ''' </summary>
    Private Sub chkTAN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTAN.CheckedChanged
        Call LoadAssesseeList()
        If lstList.Items.Count > 0 Then
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Picks the FY to renew from the first two combo items and passes it to DoRenewal. Standard
    ''' keeps a comma-separated LicenseFY list and tests membership with Contains; other products
    ''' hold a single FY and compare with &lt;&gt;.
    ''' </summary>
    Private Sub bgRenewal_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgRenewal.DoWork
        ' An error, such as the combo having fewer than two items, moves on to the next statement
        ' instead of faulting the worker.
        On Error Resume Next
        If LicenseProduct = License_Product.ETDS_STANDARD Then
            ' Standard example: items "2026-2027","2025-2026" with LicenseFY "2024-2025" renews
            ' "2025-2026"; if the list already has "2025-2026" or "2019-2020", item 0 is renewed
            ' when it is missing.
            If LicenseFY.Contains(Me.cboFY.Items.Item(1).ToString) = False And LicenseFY.Contains("2019-2020") = False Then
                DoRenewal(Me.cboFY.Items.Item(1).ToString)
            Else
                If LicenseFY.Contains(Me.cboFY.Items.Item(0).ToString) = False Then
                    DoRenewal(Me.cboFY.Items.Item(0).ToString)
                End If
            End If
        Else
            ' Other products: with items "2026-2027","2025-2026", LicenseFY "2024-2025" renews
            ' "2025-2026", LicenseFY "2025-2026" renews "2026-2027", and LicenseFY equal to item 0
            ' renews nothing.
            If LicenseFY <> Me.cboFY.Items.Item(0).ToString Then
                If LicenseFY <> Me.cboFY.Items.Item(1).ToString Then
                    DoRenewal(Me.cboFY.Items.Item(1).ToString)
                Else
                    If LicenseFY <> Me.cboFY.Items.Item(0).ToString Then
                        DoRenewal(Me.cboFY.Items.Item(0).ToString)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves a finished renewal. The product label picks an insert of a new LicenseProducts row for
    ''' Standard or an update of the product name for Professional and Corporate; any other label
    ''' writes nothing.
    ''' </summary>
    Private Sub bgRenewal_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgRenewal.RunWorkerCompleted
        ' Any failure jumps to L2 and abandons the database write and the label updates part-way.
        On Error GoTo L2
        Dim strSql As String
        If blnRenewalDoneAndPresent = True Then
            Select Case MDIParent1.lblLicenseProduct.Text
                ' The case body is empty, so execution leaves the Select and falls into the insert
                ' below.
                Case Is = "TaxPro e-TDS Standard", Is = "TaxPro e-TDS"
                Case Is = "TaxPro e-TDS Professional", Is = "TaxPro e-TDS Corporate"
                    GoTo L0
                Case Else
                    GoTo L1
            End Select
            ' Location, product name, PC name and unlimited-client flag are stored encrypted,
            ' while TPCRN is stored as given.
            strSql = "Insert Into LicenseProducts (TPCRN,Location,ProductName,PCName,UnlimitedClientFlag)" & _
                    " Values (@TPCRN,@Location,@ProductName,@PCName,@UnlimitedClientFlag)"
            Dim cmdSQL As New SqlClient.SqlCommand(strSql, cnTPTDS)
            cmdSQL.Parameters.AddWithValue("@TPCRN", LicenseTPCRN)
            cmdSQL.Parameters.AddWithValue("@Location", EncryptString(strLicenseLocation))
            cmdSQL.Parameters.AddWithValue("@ProductName", EncryptString(strFileProductName))
            cmdSQL.Parameters.AddWithValue("@PCName", EncryptString(strFileClientPCName))
            cmdSQL.Parameters.AddWithValue("@UnlimitedClientFlag", EncryptString(strFileUnlimitedClientFlag))
            cmdSQL.ExecuteNonQuery()
            MsgBox("Dear Valued Client, Your TaxPro e-TDS License for F.Y. " & LinceneFYChecked & " is done and activated")
            ' Standard licenses collect FYs, so the new one is appended, e.g. "2025-2026" becomes
            ' "2025-2026,2026-2027" in both the label and LicenseFY.
            MDIParent1.lblLicenseFY.Text = MDIParent1.lblLicenseFY.Text & "," & LinceneFYChecked
            LicenseFY = LicenseFY & "," & LinceneFYChecked
            lnRenewalRequest.Visible = False
            ' Jumps past the update branch so a Standard renewal never also runs the L0
            ' statements.
            GoTo L1
L0:
            ' Finds the row by encrypted TPCRN and Location; LicenseFY is then replaced outright
            ' because these products hold one FY at a time.
            strSql = "Update [LicenseProducts] Set ProductName=@ProductName" & _
               " Where TPCRN=@TPCRN And Location=@Location"
            Dim cmdSQLLP As New SqlClient.SqlCommand(strSql, cnTPTDS)
            cmdSQLLP.Parameters.AddWithValue("@ProductName", EncryptString(strFileProductName))
            cmdSQLLP.Parameters.AddWithValue("@TPCRN", EncryptString(LicenseTPCRN))
            cmdSQLLP.Parameters.AddWithValue("@Location", EncryptString(strLicenseLocation))
            cmdSQLLP.ExecuteNonQuery()
            MsgBox("Dear Valued Client, Your " & MDIParent1.lblLicenseProduct.Text & " License for F.Y. " & LinceneFYChecked & " is done and activated")
            MDIParent1.lblLicenseFY.Text = LinceneFYChecked
            LicenseFY = LinceneFYChecked
            lnRenewalRequest.Visible = False
L1:
        End If
L2:
    End Sub

    ''' <summary>
    ''' Empty; all licensing display work happens in the completed handler, using values already
    ''' held in shared state.
    ''' </summary>
    Private Sub bgLicensing_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgLicensing.DoWork
    End Sub
    ''' <summary>
    ''' Maps LicenseType to the status label and expiry visibility. A licensed copy hides expiry. An
    ''' expired demo shows "Free Version" without expiry when blnETDSStandard is set, and "Demo
    ''' Expired" with expiry otherwise. Any other type shows expiry with "Free Version" or "Demo
    ''' Version".
    ''' </summary>
    Private Sub bgLicensing_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgLicensing.RunWorkerCompleted
        If LicenseType = License_Type.LIC_VERSION Then
            MDIParent1.lblLicenseStatus.Text = "License Version"
            MDIParent1.lblExpire.Visible = False
            MDIParent1.lblExpiryDate.Visible = False
        ElseIf LicenseType = License_Type.DEMO_EXPIRED Then
            If blnETDSStandard = True Then
                MDIParent1.lblLicenseStatus.Text = "Free Version"
                MDIParent1.lblExpire.Visible = False
                MDIParent1.lblExpiryDate.Visible = False
            Else
                MDIParent1.lblLicenseStatus.Text = "Demo Expired"
                MDIParent1.lblExpire.Visible = True
                MDIParent1.lblExpiryDate.Visible = True
            End If
        Else
            If blnETDSStandard = True Then
                MDIParent1.lblLicenseStatus.Text = "Free Version"
            Else
                MDIParent1.lblLicenseStatus.Text = "Demo Version"
            End If
            MDIParent1.lblExpire.Visible = True
            MDIParent1.lblExpiryDate.Visible = True
        End If
        bgLicensing.Dispose()
        If LicenseProduct.ToString <> "" Then
            ' Maps the product enum to the product label and TPCRN text; any unlisted value shows
            ' "Not Available" and "TPCRN : Demo".
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS"
                    MDIParent1.lblTPCRN.Text = "TPCRN : " & LicenseTPCRN
                Case License_Product.ETDS_PROFESSIONAL
                    MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS Professional"
                    MDIParent1.lblTPCRN.Text = "TPCRN : " & LicenseTPCRN
                Case License_Product.ETDS_CORPORATE
                    MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS Corporate"
                    MDIParent1.lblTPCRN.Text = "TPCRN : " & LicenseTPCRN
                Case Else
                    MDIParent1.lblLicenseProduct.Text = "Not Available"
                    MDIParent1.lblTPCRN.Text = "TPCRN : Demo"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs off the UI thread: builds the shared TaxProUtility object, reporting a construction
    ''' failure in a message box, then checks for a newer version only when blnUpdateSW is set.
    ''' </summary>
    Private Sub bgUpdate_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgUpdate.DoWork
        Try
            TaxProUtility = New TPITTDSTools.TaxProTools("sales@vendor.example", "TPETDS", "YOUR_APP_KEY")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        If blnUpdateSW = True Then
            clsAutoUpdate.CheckForUpdate()
        End If
    End Sub
    ''' <summary>
    ''' Back on the UI thread after the update check. It fills the banner messages, starts the
    ''' scroller, applies or lifts a license block, then shows any popup and update dialogs.
    ''' </summary>
    Private Sub bgUpdate_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgUpdate.RunWorkerCompleted
        Dim strSql As String
        ' A default message takes priority over the update message.
        If strDefaultMsg <> "" Then
            lblMsg.Text = strDefaultMsg
        Else
            lblMsg.Text = strUpdateMsg
        End If
        ' The scroll position starts at the form's width, and Timerscroll ticks every 10 ms.
        currentPosition = Me.Width
        Timerscroll.Interval = 10
        Timerscroll.Start()
        lblscrolltext.Text = ScrollingMsg
        ' Message rotation is turned on only when there is text to rotate.
        If lblMsg.Text <> "" Then
            Application.DoEvents()
            timRotateText.Enabled = True
            Application.DoEvents()
        End If

        ' String.Contains throws on Nothing, so a missing TPCRN becomes "" before the block checks
        ' use it.
        If LicenseTPCRN Is Nothing Then LicenseTPCRN = ""
        ' A new block applies only to a licensed copy that is not already blocked, and only when a
        ' block list was received; every other case goes to the Else path, which decides whether
        ' an existing block is lifted.
        If strBlockLicenseTPCRN <> "" And LicenseType = License_Type.LIC_VERSION And blnLicenseBlocked = False Then
            ' The "" guard matters because every string contains "", which would otherwise block
            ' any copy without a TPCRN.
            If strBlockLicenseTPCRN.Contains(LicenseTPCRN) = True And LicenseTPCRN <> "" Then
                blnLicenseBlocked = True
                ' There is no WHERE clause, so LBStatus is set on every LicenseDetails row.
                strSql = "Update LicenseDetails Set LBStatus = 1"
                Call Connect.RunSql(strSql)
                If LicenseProduct = License_Product.ETDS_STANDARD Then
                    ' These Replace calls chain: "2019-2020" becomes "2018-2019" and then
                    ' "2017-2018", and "2018-2019" also ends as "2017-2018"; LicenseAY "2020"
                    ' likewise ends as "2018".
                    LicenseFY = LicenseFY.Replace("2019-2020", "2018-2019")
                    LicenseFY = LicenseFY.Replace("2018-2019", "2017-2018")
                    LicenseAY = LicenseAY.Replace("2020", "2019")
                    LicenseAY = LicenseAY.Replace("2019", "2018")
                    MDIParent1.lblLicenseFY.Text = LicenseFY
                Else
                    ' Moves a single FY back one year: "2026-2027" gives Val("2026") - 1 = 2025,
                    ' so the result is "2025-2026"; an AY of "2027" becomes 2026.
                    LicenseFY = Val(LicenseFY.Substring(0, 4)) - 1 & "-" & LicenseFY.Substring(0, 4)
                    LicenseAY = Val(LicenseAY) - 1
                    MDIParent1.lblLicenseFY.Text = LicenseFY
                End If
            End If
        Else
            ' This is also reached when the block list is empty: "".Contains of a non-empty TPCRN
            ' is False, so an existing block is lifted.
            If blnLicenseBlocked = True And strBlockLicenseTPCRN.Contains(LicenseTPCRN) = False Then
                blnLicenseBlocked = False
                strSql = "Update LicenseDetails Set LBStatus = 0"
                Call Connect.RunSql(strSql)
                If LicenseProduct = License_Product.ETDS_STANDARD Then
                    ' The forward Replace calls chain the same way: "2017-2018" becomes
                    ' "2018-2019" and then "2019-2020", and "2018" in LicenseAY ends as "2020".
                    LicenseFY = LicenseFY.Replace("2017-2018", "2018-2019")
                    LicenseFY = LicenseFY.Replace("2018-2019", "2019-2020")
                    LicenseAY = LicenseAY.Replace("2018", "2019")
                    LicenseAY = LicenseAY.Replace("2019", "2020")
                Else
                    ' + binds tighter than &, so "2025-2026" becomes "2026" & "-" & 2027, which
                    ' gives "2026-2027".
                    LicenseFY = LicenseFY.Substring(5) & "-" & Val(LicenseFY.Substring(5)) + 1
                    LicenseAY = Val(LicenseAY) + 1
                End If
                MDIParent1.lblLicenseFY.Text = LicenseFY
                MsgBox("Your License has been Activated for FY." & LicenseFY)
            End If
        End If
        ' This warning appears on every run while blocked, not only when the block is first
        ' applied.
        If blnLicenseBlocked = True Then
            MsgBox("Your License blocked for Current FY. You can work only upto previous FY. Contact JalviDexs Private Limited", MsgBoxStyle.Critical)
        End If
        bgUpdate.Dispose()

        ' From here on, errors are ignored, so a failing dialog does not stop the next one.
        On Error Resume Next
        ' The popup needs both a message and a link.
        If String.IsNullOrEmpty(PopupMsg) = False And String.IsNullOrEmpty(PopupLink) = False Then
            frmPopup.ShowDialog()
            frmPopup.BringToFront()
        End If
        ' The update dialog appears only when update checks are on and at least one link,
        ' description or message was received.
        If blnUpdateSW = True And (strDefaultLink <> "" Or strDefaultLinkDescription <> "" Or strDefaultMsg <> "" Or strUpdateMsg <> "") Then
            frmUpdate.ShowDialog()
            frmUpdate.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Creates a desktop shortcut to the program's executable through the WScript.Shell COM object
    ''' with late binding. It then stores ShortcutFY = "Yes" in the application settings whether or
    ''' not a shortcut was made.
    ''' </summary>
    Private Sub CreateShortcutOnDesktop()
        Dim WshShell As Object
        WshShell = CreateObject("WScript.Shell")
        Dim MyShortcut As Object
        Dim strProgramFilesx86 As String = Environment.GetEnvironmentVariable("PUBLIC") & "\Desktop"
        Dim ShortcutName As String = "TaxPro e-TDS"
        ' This overwrites the public desktop path, so the shortcut goes to the current user's
        ' desktop.
        strProgramFilesx86 = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dim Shortcutname1 As String = "TaxPro e-TDS"

        Dim ShortcutLocation As String = strProgramFilesx86 & "\" & Shortcutname1 & ".lnk"

        ' An existing .lnk with the same name is left untouched.
        If Not File.Exists(ShortcutLocation) Then
            MyShortcut = WshShell.CreateShortcut(strProgramFilesx86 & "\" & Shortcutname1 & ".lnk")
            MyShortcut.TargetPath = WshShell.ExpandEnvironmentStrings(Application.StartupPath & "\TaxPro e-TDS.exe")
            MyShortcut.WorkingDirectory = WshShell.ExpandEnvironmentStrings(Application.StartupPath)
            ' WshShortcut window style 3 opens the program maximised.
            MyShortcut.WindowStyle = 3
            MyShortcut.IconLocation = WshShell.ExpandEnvironmentStrings(Application.StartupPath & "\TaxPro e-TDS.ico")
            MyShortcut.Save()

        End If
        AddUpdateApplicationSetting("ShortcutFY", "Yes")
    End Sub
    ''' <summary>
    ''' Opens the renewal details form with errors ignored, then restores the default cursor.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnRenewalRequest.LinkClicked
        On Error Resume Next
        Dim strTP As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\TaxPro Forms", "TPW", "")
        frmRenewalDetailsNew.Show()
        frmRenewalDetailsNew.BringToFront()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Online upload opens only for FY "2026-2027"; any other FY gets a prompt instead.
    ''' </summary>
    Private Sub lnkOnlineFiling_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOnlineFiling.LinkClicked
        If Me.cboFY.Text = "2026-2027" Then
            frmOnlineUpload.Show()
            frmOnlineUpload.BringToFront()
        Else
            MessageBox.Show("Please select the License Tax Year.")
        End If
    End Sub
    ''' <summary>
    ''' Shows the DSC group in place of six other detail groups, which it hides, and gives it a
    ''' fixed position and size.
    ''' </summary>
    Private Sub optDSC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDSC.CheckedChanged
        grpDSC.BringToFront()
        grpAuthorizePerson.Visible = False
        grpBank.Visible = False
        grpGovt.Visible = False
        grpLogin.Visible = False
        grpCIT.Visible = False
        grpReturnStatus.Visible = False

        grpDSC.Visible = True
        grpDSC.Left = 1
        grpDSC.Top = 380

        grpDSC.Width = 671
        Dim intGRPHeight As Integer = 159
        grpDSC.Height = intGRPHeight
        grpDSC.BringToFront()
    End Sub
    ''' <summary>
    ''' Each entry box below follows one pattern: select all on Enter, a white background on focus
    ''' when editable, and a pale lavender (242,236,255) background on Leave.
    ''' </summary>
    Private Sub txtDesignation_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesignation.Enter
        txtDesignation.SelectAll()
    End Sub
    Private Sub txtDesignationOfDSCHolder_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesignationOfDSCHolder.Enter
        txtDesignationOfDSCHolder.SelectAll()
    End Sub
    Private Sub txtDSCSerialNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDSCSerialNo.Enter
        txtDSCSerialNo.SelectAll()
    End Sub
    Private Sub txtNameOfAuthoritySignatory_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameOfAuthoritySignatory.Enter
        txtNameOfAuthoritySignatory.SelectAll()
    End Sub
    Private Sub txtNameOfDSC_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameOfDSC.Enter
        txtNameOfDSC.SelectAll()
    End Sub
    Private Sub txtDesignation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.GotFocus
        If txtDesignation.ReadOnly = False Then txtDesignation.BackColor = Color.White
    End Sub
    Private Sub txtDesignationOfDSCHolder_GotFocus(sender As Object, e As System.EventArgs) Handles txtDesignationOfDSCHolder.GotFocus
        If txtDesignationOfDSCHolder.ReadOnly = False Then txtDesignationOfDSCHolder.BackColor = Color.White
    End Sub
    Private Sub txtDSCSerialNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDSCSerialNo.GotFocus
        If txtDSCSerialNo.ReadOnly = False Then txtDSCSerialNo.BackColor = Color.White
    End Sub
    Private Sub txtNameOfAuthoritySignatory_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameOfAuthoritySignatory.GotFocus
        If txtNameOfAuthoritySignatory.ReadOnly = False Then txtNameOfAuthoritySignatory.BackColor = Color.White
    End Sub
    Private Sub txtNameOfDSC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameOfDSC.GotFocus
        If txtNameOfDSC.ReadOnly = False Then txtNameOfDSC.BackColor = Color.White
    End Sub
    Private Sub txtDesignation_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesignation.Leave
        txtDesignation.BackColor = Color.FromArgb(242, 236, 255)
    End Sub
    Private Sub txtDesignationOfDSCHolder_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesignationOfDSCHolder.Leave
        txtDesignationOfDSCHolder.BackColor = Color.FromArgb(242, 236, 255)
    End Sub
    Private Sub txtDSCSerialNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDSCSerialNo.Leave
        txtDSCSerialNo.BackColor = Color.FromArgb(242, 236, 255)
    End Sub
    Private Sub txtNameOfAuthoritySignatory_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameOfAuthoritySignatory.Leave
        txtNameOfAuthoritySignatory.BackColor = Color.FromArgb(242, 236, 255)
    End Sub
    Private Sub txtNameOfDSC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameOfDSC.Leave
        txtNameOfDSC.BackColor = Color.FromArgb(242, 236, 255)
    End Sub
    Private Sub txtUserID_Enter(sender As Object, e As EventArgs) Handles txtUserID.Enter
        txtUserID.SelectAll()
    End Sub
    Private Sub txtUserID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserID.GotFocus
        If txtUserID.ReadOnly = False Then
            txtUserID.BackColor = Color.White
        End If
    End Sub
    Private Sub txtUserID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserID.Leave
        txtUserID.BackColor = Color.FromArgb(242, 236, 255)
    End Sub
    Private Sub txtDeductorEfilingOtherFormPassword_Enter(sender As Object, e As EventArgs) Handles txtDeductorEfilingOtherFormPassword.Enter
        txtDeductorEfilingOtherFormPassword.SelectAll()
    End Sub
    Private Sub txtDeductorEfilingOtherFormPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeductorEfilingOtherFormPassword.GotFocus
        If txtDeductorEfilingOtherFormPassword.ReadOnly = False Then txtDeductorEfilingOtherFormPassword.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Leaving this box also copies its text into txtITDPwd, so both password fields hold the same
    ''' value.
    ''' </summary>
    Private Sub txtDeductorEfilingOtherFormPassword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeductorEfilingOtherFormPassword.Leave
        txtDeductorEfilingOtherFormPassword.BackColor = Color.FromArgb(242, 236, 255)
        txtITDPwd.Text = txtDeductorEfilingOtherFormPassword.Text
    End Sub
    ''' <summary>
    ''' Registration works only for FY "2026-2027" and only when no other-form password is stored,
    ''' since a stored password is taken to mean the deductor is already registered.
    ''' </summary>
    Private Sub lnkRegisterTAN_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRegisterTAN.LinkClicked
        If Me.cboFY.Text = "2026-2027" Then
            If txtDeductorEfilingOtherFormPassword.Text = "" Then
                ' An expired demo gets a notice instead of the portal redirect.
                If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
                    MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & _
                           "This feature available only with License Version" & vbCrLf & _
                           "Pleasse contact JalviDexs Pvt. Ltd. " & vbCrLf & _
                           "PhNo. (0000) 1234567 Fax: (0000) 1234568", MsgBoxStyle.Exclamation)
                Else
                    MsgBox("This will redirect you to Income Tax India e-Filing website on Registration Link. Software is linking you to the link provided by income tax e-Filing portal and only populating the required data so that user no need to type it. In case of any error on website you are requested to contact helpdesk of that respective website. ")
                    ' With a TRACES password saved, registration starts at once; otherwise the
                    ' user is asked first, and answering No does nothing.
                    If txtTRACESPassword.Text <> "" Then
                        RegistrationThroughTRACESLogin()
                    Else
                        If MsgBox("Are you already registered with TRACES?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            RegistrationThroughTRACESLogin()
                        End If
                    End If
                End If
            Else
                MsgBox("This deductor might be already register as password for uploading other form is present in login details.")
            End If
        Else
            MessageBox.Show("Please select the License Tax Year.")
        End If
    End Sub
End Class
