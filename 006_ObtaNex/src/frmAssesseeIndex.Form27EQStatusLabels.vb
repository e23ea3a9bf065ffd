' These click handlers on the assessee index each open the Form 27EQ window for one fixed quarter
' and return type: Q2, Q3 or Q4 with Original, or Q1 or Q2 with Revised. When password security is
' on and the user is not "Admin", the permission string for "27EQ" decides the outcome. The form
' may open with full access, a refusal message may be shown instead, or the form may open
' read-only. In every other case the window opens with full access. Each open follows the same
' order of steps: create a new frmForm27EQ, attach it to this form's MDI parent, copy the assessee
' numbers, and show it. It then sets the quarter and return type while blnDirectLoad is True,
' clears the flag, and calls LoadFormData. The read-only variant runs that same sequence and only
' afterwards disables the action buttons, locks both spread sheets and removes their context
' menus.
Imports FarPoint.Win.Spread
Imports System.Data.OleDb
Imports System.Web.UI
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the window on quarter Q2 with return type Original. For example, a non-admin user with
    ''' security on and permission "Read Only" gets the Q2 Original data loaded and then locked,
    ''' while an "Admin" user skips the lookup and goes straight to the Else branch with full
    ''' access.
    ''' </summary>
    Private Sub lbl27EQ2_Click(sender As Object, e As EventArgs) Handles lbl27EQ2.Click
        ' The permission lookup runs only when security is enabled and the access level is any
        ' string other than exactly "Admin". In every other case control falls to the unrestricted
        ' open in the Else branch.
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strResult As String = ""

            ' The result is matched literally below. Only the exact values "Yes", "No", "Read
            ' Only" or an empty string reach their named branches; anything else goes to Case
            ' Else.
            strResult = GetModulePermission("27EQ")
            ' An unrecognised permission string falls to Case Else and opens the form with the
            ' same full access as "Yes". Only "No" or an empty result keeps the window closed.
            Select Case strResult
                Case "Yes"
                    ' A new instance is created on every click, so clicking the label twice opens
                    ' two separate 27EQ windows for the same assessee.
                    Dim objMain As New frmForm27EQ
                    ' blnDirectLoad is raised before anything else touches the new form, so it is
                    ' already True when the form is attached and first shown.
                    objMain.blnDirectLoad = True
                    ' Setting MdiParent before Show makes the window open as a child inside the
                    ' same MDI container as this index form, rather than as a separate top-level
                    ' window.
                    objMain.MdiParent = Me.MdiParent
                    ' Both assessee numbers are copied into the target's labels before Show, so
                    ' they are in place from the form's first display onward.
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    ' The flag is set True again right before the two combo values change, so it
                    ' stays True across both assignments. It is lowered only once quarter and
                    ' return type are both in place.
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q2"
                    objMain.cboReturnType.Text = "Original"
                    ' The flag is lowered before LoadFormData, so the explicit load runs with it
                    ' False and with the combos already fixed at Q2 and Original.
                    objMain.blnDirectLoad = False
                    ' Loading is triggered once, explicitly, after all inputs it depends on in
                    ' this handler have been set. BringToFront then raises the window above other
                    ' MDI children.
                    objMain.LoadFormData()
                    objMain.BringToFront()
                ' An empty permission string is treated the same as "No". Because VB string
                ' comparison treats Nothing as equal to "", a Nothing result also lands here, and
                ' no window is created.
                Case "No", ""
                    MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Case "Read Only"
                    ' The read-only branch repeats the full open sequence first, so the user sees
                    ' the same Q2 Original data that the "Yes" branch would load before anything
                    ' is locked.
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q2"
                    objMain.cboReturnType.Text = "Original"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
                    ' The buttons are disabled only after LoadFormData and BringToFront have run,
                    ' so these disabled states are the last ones this handler applies to them.
                    ' This covers every action button the branch touches, from interest
                    ' calculation through saving and verification.
                    objMain.btnCalculateInterest.Enabled = False
                    objMain.btnCalculateInterest2.Enabled = False
                    objMain.btnCopyAddress.Enabled = False
                    objMain.btnDeducteeMaster.Enabled = False
                    objMain.btnDownloadChallan.Enabled = False
                    objMain.btnDownloadChallanIE.Enabled = False
                    objMain.btnDownloadConsolidateFile.Enabled = False
                    objMain.btnDummyEntry.Enabled = False
                    objMain.btnETDS.Enabled = False
                    objMain.btnExportChallanExcel.Enabled = False
                    objMain.btnExportInterest.Enabled = False
                    objMain.btnExportTDSExcel.Enabled = False
                    objMain.btnFillFromChallan.Enabled = False
                    objMain.btnFillFromMaster.Enabled = False
                    objMain.btnForm27A.Enabled = False
                    objMain.btnImportChallanExcel.Enabled = False
                    objMain.btnImportTDSExcel.Enabled = False
                    objMain.btnImportTextFile.Enabled = False
                    objMain.btnOpenError.Enabled = False
                    objMain.btnPreview.Enabled = False
                    objMain.btnPreviewPrintChallan.Enabled = False
                    objMain.btnPreviewPrintInterest.Enabled = False
                    objMain.btnPreviewTDS.Enabled = False
                    objMain.btnPrint.Enabled = False
                    objMain.btnRefreshTotal.Enabled = False
                    objMain.btnSave.Enabled = False
                    objMain.btnTDSRemoveSplChar.Enabled = False
                    objMain.btnValidateData.Enabled = False
                    objMain.btnVerifyChallan.Enabled = False
                    objMain.btnVerifyPAN.Enabled = False
                    ' Read-only operation mode on both sheets stops cell editing in the challan
                    ' and TDS grids. This covers direct data entry, which the disabled buttons
                    ' alone would not prevent.
                    objMain.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                    objMain.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                    'Block cut, copy, paste option
                    On Error Resume Next
                    ' From the On Error statement to the end of the handler, a runtime error is
                    ' skipped and the next statement runs. So if clearing the first context menu
                    ' fails, the second assignment is still attempted and the user sees no error.
                    objMain.sprChallan.ContextMenu = Nothing
                    objMain.sprTDS.ContextMenu = Nothing
                ' Any permission value other than the three listed gets the same full open
                ' sequence as "Yes", with no buttons disabled.
                Case Else
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q2"
                    objMain.cboReturnType.Text = "Original"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()

            End Select
        Else
            ' This branch is reached when security is off or the user is "Admin". No permission
            ' lookup is made, and the form always opens with full access on Q2 Original.
            Dim objMain As New frmForm27EQ
            objMain.blnDirectLoad = True
            objMain.MdiParent = Me.MdiParent
            objMain.lblAssesseeNo.Text = lnAssesseeNo
            objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            objMain.Show()
            objMain.blnDirectLoad = True
            objMain.cboQuarter.Text = "Q2"
            objMain.cboReturnType.Text = "Original"
            objMain.blnDirectLoad = False
            objMain.LoadFormData()
            objMain.BringToFront()
        End If
    End Sub


    ''' <summary>
    ''' Same flow as the Q2 handler, with the quarter fixed at Q3 and return type Original in every
    ''' branch that opens the form.
    ''' </summary>
    Private Sub lbl27EQ3_Click(sender As Object, e As EventArgs) Handles lbl27EQ3.Click
        ' As before, only a non-admin user under password security is checked; all others go to
        ' the Else branch.
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strResult As String = ""
            ' The module key is the same "27EQ" for every quarter, so one permission governs all
            ' of these labels.
            strResult = GetModulePermission("27EQ")
            Select Case strResult
                Case "Yes"
                    ' Each accepted click builds its own window, so separate Q3 and Q2 windows can
                    ' be open at the same time.
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    ' Q3 is written while blnDirectLoad is True. The load two lines later
                    ' therefore reads Q3 Original as its selection.
                    objMain.cboQuarter.Text = "Q3"
                    objMain.cboReturnType.Text = "Original"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
                ' A "No" or empty result shows the message and returns without creating a form
                ' object.
                Case "No", ""
                    MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Case "Read Only"
                    ' Opens exactly as in the "Yes" branch before locking. The Q3 Original data is
                    ' loaded first, and the controls are restricted afterwards.
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q3"
                    objMain.cboReturnType.Text = "Original"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
                    ' Disabling follows the load, so the window briefly shows its loaded state
                    ' before the listed buttons are turned off.
                    objMain.btnCalculateInterest.Enabled = False
                    objMain.btnCalculateInterest2.Enabled = False
                    objMain.btnCopyAddress.Enabled = False
                    objMain.btnDeducteeMaster.Enabled = False
                    objMain.btnDownloadChallan.Enabled = False
                    objMain.btnDownloadChallanIE.Enabled = False
                    objMain.btnDownloadConsolidateFile.Enabled = False
                    objMain.btnDummyEntry.Enabled = False
                    objMain.btnETDS.Enabled = False
                    objMain.btnExportChallanExcel.Enabled = False
                    objMain.btnExportInterest.Enabled = False
                    objMain.btnExportTDSExcel.Enabled = False
                    objMain.btnFillFromChallan.Enabled = False
                    objMain.btnFillFromMaster.Enabled = False
                    objMain.btnForm27A.Enabled = False
                    objMain.btnImportChallanExcel.Enabled = False
                    objMain.btnImportTDSExcel.Enabled = False
                    objMain.btnImportTextFile.Enabled = False
                    objMain.btnOpenError.Enabled = False
                    objMain.btnPreview.Enabled = False
                    objMain.btnPreviewPrintChallan.Enabled = False
                    objMain.btnPreviewPrintInterest.Enabled = False
                    objMain.btnPreviewTDS.Enabled = False
                    objMain.btnPrint.Enabled = False
                    objMain.btnRefreshTotal.Enabled = False
                    objMain.btnSave.Enabled = False
                    objMain.btnTDSRemoveSplChar.Enabled = False
                    objMain.btnValidateData.Enabled = False
                    objMain.btnVerifyChallan.Enabled = False
                    objMain.btnVerifyPAN.Enabled = False
                    ' Locking is applied per sheet object rather than per control, so both the
                    ' challan and TDS sheets are set separately.
                    objMain.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                    objMain.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                    'Block cut, copy, paste option
                    On Error Resume Next
                    ' Resume Next is active here, so the TDS context menu is cleared even if
                    ' clearing the challan menu raised an error.
                    objMain.sprChallan.ContextMenu = Nothing
                    objMain.sprTDS.ContextMenu = Nothing
                ' An unlisted permission value opens Q3 Original with full access.
                Case Else
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q3"
                    objMain.cboReturnType.Text = "Original"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
            End Select
        Else
            ' Security off or an "Admin" user gives an unconditional full-access open on Q3
            ' Original.
            Dim objMain As New frmForm27EQ
            objMain.blnDirectLoad = True
            objMain.MdiParent = Me.MdiParent
            objMain.lblAssesseeNo.Text = lnAssesseeNo
            objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            objMain.Show()
            objMain.blnDirectLoad = True
            objMain.cboQuarter.Text = "Q3"
            objMain.cboReturnType.Text = "Original"
            objMain.blnDirectLoad = False
            objMain.LoadFormData()
            objMain.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Opens quarter Q4 with return type Original. Its structure matches the Q2 and Q3 handlers
    ''' line for line.
    ''' </summary>
    Private Sub lbl27EQ4_Click(sender As Object, e As EventArgs) Handles lbl27EQ4.Click
        ' Permission is looked up only for a non-admin user with security enabled.
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strResult As String = ""
            strResult = GetModulePermission("27EQ")
            Select Case strResult
                Case "Yes"
                    ' The "Yes" path runs the plain open sequence for Q4 Original with nothing
                    ' disabled.
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    ' The quarter must be assigned while the flag is True and before LoadFormData.
                    ' Otherwise the load would run without Q4 selected.
                    objMain.cboQuarter.Text = "Q4"
                    objMain.cboReturnType.Text = "Original"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
                ' Refusal path: the message is shown, and no window is opened.
                Case "No", ""
                    MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Case "Read Only"
                    ' The read-only path loads Q4 Original in full before the restrictions below
                    ' are applied.
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q4"
                    objMain.cboReturnType.Text = "Original"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
                    ' Every button this branch turns off is set after the load, so the load itself
                    ' runs with the buttons in their normal state.
                    objMain.btnCalculateInterest.Enabled = False
                    objMain.btnCalculateInterest2.Enabled = False
                    objMain.btnCopyAddress.Enabled = False
                    objMain.btnDeducteeMaster.Enabled = False
                    objMain.btnDownloadChallan.Enabled = False
                    objMain.btnDownloadChallanIE.Enabled = False
                    objMain.btnDownloadConsolidateFile.Enabled = False
                    objMain.btnDummyEntry.Enabled = False
                    objMain.btnETDS.Enabled = False
                    objMain.btnExportChallanExcel.Enabled = False
                    objMain.btnExportInterest.Enabled = False
                    objMain.btnExportTDSExcel.Enabled = False
                    objMain.btnFillFromChallan.Enabled = False
                    objMain.btnFillFromMaster.Enabled = False
                    objMain.btnForm27A.Enabled = False
                    objMain.btnImportChallanExcel.Enabled = False
                    objMain.btnImportTDSExcel.Enabled = False
                    objMain.btnImportTextFile.Enabled = False
                    objMain.btnOpenError.Enabled = False
                    objMain.btnPreview.Enabled = False
                    objMain.btnPreviewPrintChallan.Enabled = False
                    objMain.btnPreviewPrintInterest.Enabled = False
                    objMain.btnPreviewTDS.Enabled = False
                    objMain.btnPrint.Enabled = False
                    objMain.btnRefreshTotal.Enabled = False
                    objMain.btnSave.Enabled = False
                    objMain.btnTDSRemoveSplChar.Enabled = False
                    objMain.btnValidateData.Enabled = False
                    objMain.btnVerifyChallan.Enabled = False
                    objMain.btnVerifyPAN.Enabled = False
                    ' Cell editing in both grids is blocked by switching each sheet to read-only
                    ' operation mode.
                    objMain.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                    objMain.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                    'Block cut, copy, paste option
                    On Error Resume Next
                    ' Errors here are suppressed by the preceding Resume Next, which stays in
                    ' effect until the handler exits.
                    objMain.sprChallan.ContextMenu = Nothing
                    objMain.sprTDS.ContextMenu = Nothing
                ' Values other than "Yes", "No", "Read Only" and the empty string open Q4 Original
                ' with full access.
                Case Else
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q4"
                    objMain.cboReturnType.Text = "Original"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
            End Select
        Else
            ' Without a security check, Q4 Original opens with full access.
            Dim objMain As New frmForm27EQ
            objMain.blnDirectLoad = True
            objMain.MdiParent = Me.MdiParent
            objMain.lblAssesseeNo.Text = lnAssesseeNo
            objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            objMain.Show()
            objMain.blnDirectLoad = True
            objMain.cboQuarter.Text = "Q4"
            objMain.cboReturnType.Text = "Original"
            objMain.blnDirectLoad = False
            objMain.LoadFormData()
            objMain.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Opens quarter Q1 with return type Revised. It differs from the Original handlers only in the
    ''' return type string written to cboReturnType.
    ''' </summary>
    Private Sub lbl27EQ1R_Click(sender As Object, e As EventArgs) Handles lbl27EQ1R.Click
        ' Same gate as the Original handlers: only non-admin users under security reach the
        ' permission lookup.
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strResult As String = ""
            strResult = GetModulePermission("27EQ")
            Select Case strResult
                Case "Yes"
                    ' A fresh form is created for the Q1 Revised view on each accepted click.
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q1"
                    ' Writing "Revised" here, while blnDirectLoad is still True, means the single
                    ' LoadFormData call below uses Q1 with the Revised return type. For example,
                    ' the user sees the Q1 Revised entry rather than Q1 Original.
                    objMain.cboReturnType.Text = "Revised"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
                ' No form is created when permission is "No" or empty.
                Case "No", ""
                    MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Case "Read Only"
                    ' The read-only open loads Q1 Revised first, exactly as the "Yes" branch does.
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q1"
                    objMain.cboReturnType.Text = "Revised"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
                    ' The Revised view in read-only mode has the same set of buttons disabled as
                    ' the Original views.
                    objMain.btnCalculateInterest.Enabled = False
                    objMain.btnCalculateInterest2.Enabled = False
                    objMain.btnCopyAddress.Enabled = False
                    objMain.btnDeducteeMaster.Enabled = False
                    objMain.btnDownloadChallan.Enabled = False
                    objMain.btnDownloadChallanIE.Enabled = False
                    objMain.btnDownloadConsolidateFile.Enabled = False
                    objMain.btnDummyEntry.Enabled = False
                    objMain.btnETDS.Enabled = False
                    objMain.btnExportChallanExcel.Enabled = False
                    objMain.btnExportInterest.Enabled = False
                    objMain.btnExportTDSExcel.Enabled = False
                    objMain.btnFillFromChallan.Enabled = False
                    objMain.btnFillFromMaster.Enabled = False
                    objMain.btnForm27A.Enabled = False
                    objMain.btnImportChallanExcel.Enabled = False
                    objMain.btnImportTDSExcel.Enabled = False
                    objMain.btnImportTextFile.Enabled = False
                    objMain.btnOpenError.Enabled = False
                    objMain.btnPreview.Enabled = False
                    objMain.btnPreviewPrintChallan.Enabled = False
                    objMain.btnPreviewPrintInterest.Enabled = False
                    objMain.btnPreviewTDS.Enabled = False
                    objMain.btnPrint.Enabled = False
                    objMain.btnRefreshTotal.Enabled = False
                    objMain.btnSave.Enabled = False
                    objMain.btnTDSRemoveSplChar.Enabled = False
                    objMain.btnValidateData.Enabled = False
                    objMain.btnVerifyChallan.Enabled = False
                    objMain.btnVerifyPAN.Enabled = False
                    ' Both sheets are made non-editable after the load has filled them.
                    objMain.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                    objMain.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                    'Block cut, copy, paste option
                    On Error Resume Next
                    ' Removing the context menus runs under Resume Next, so a failure on either
                    ' line does not stop the handler.
                    objMain.sprChallan.ContextMenu = Nothing
                    objMain.sprTDS.ContextMenu = Nothing
                ' Any other permission string opens Q1 Revised with full access.
                Case Else
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q1"
                    objMain.cboReturnType.Text = "Revised"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
            End Select
        Else
            ' Security is off or the user is "Admin", so Q1 Revised opens unrestricted.
            Dim objMain As New frmForm27EQ
            objMain.blnDirectLoad = True
            objMain.MdiParent = Me.MdiParent
            objMain.lblAssesseeNo.Text = lnAssesseeNo
            objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            objMain.Show()
            objMain.blnDirectLoad = True
            objMain.cboQuarter.Text = "Q1"
            objMain.cboReturnType.Text = "Revised"
            objMain.blnDirectLoad = False
            objMain.LoadFormData()
            objMain.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Opens quarter Q2 with return type Revised, pairing the Q2 quarter of the first handler with
    ''' the Revised return type.
    ''' </summary>
    Private Sub lbl27EQ2R_Click(sender As Object, e As EventArgs) Handles lbl27EQ2R.Click
        ' The lookup is skipped for "Admin" and whenever password security is disabled.
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strResult As String = ""
            strResult = GetModulePermission("27EQ")
            Select Case strResult
                Case "Yes"
                    ' The "Yes" result gives a full-access window on Q2 Revised.
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q2"
                    ' Both combo values are set under the raised flag, so the load sees Q2 and
                    ' Revised together rather than one at a time.
                    objMain.cboReturnType.Text = "Revised"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
                ' A refused or empty permission leaves no window open and only shows the message.
                Case "No", ""
                    MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Case "Read Only"
                    ' Read-only also starts from the full load of Q2 Revised before restrictions
                    ' apply.
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q2"
                    objMain.cboReturnType.Text = "Revised"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
                    ' Disabling comes last in this branch, after the window has been loaded and
                    ' brought to the front.
                    objMain.btnCalculateInterest.Enabled = False
                    objMain.btnCalculateInterest2.Enabled = False
                    objMain.btnCopyAddress.Enabled = False
                    objMain.btnDeducteeMaster.Enabled = False
                    objMain.btnDownloadChallan.Enabled = False
                    objMain.btnDownloadChallanIE.Enabled = False
                    objMain.btnDownloadConsolidateFile.Enabled = False
                    objMain.btnDummyEntry.Enabled = False
                    objMain.btnETDS.Enabled = False
                    objMain.btnExportChallanExcel.Enabled = False
                    objMain.btnExportInterest.Enabled = False
                    objMain.btnExportTDSExcel.Enabled = False
                    objMain.btnFillFromChallan.Enabled = False
                    objMain.btnFillFromMaster.Enabled = False
                    objMain.btnForm27A.Enabled = False
                    objMain.btnImportChallanExcel.Enabled = False
                    objMain.btnImportTDSExcel.Enabled = False
                    objMain.btnImportTextFile.Enabled = False
                    objMain.btnOpenError.Enabled = False
                    objMain.btnPreview.Enabled = False
                    objMain.btnPreviewPrintChallan.Enabled = False
                    objMain.btnPreviewPrintInterest.Enabled = False
                    objMain.btnPreviewTDS.Enabled = False
                    objMain.btnPrint.Enabled = False
                    objMain.btnRefreshTotal.Enabled = False
                    objMain.btnSave.Enabled = False
                    objMain.btnTDSRemoveSplChar.Enabled = False
                    objMain.btnValidateData.Enabled = False
                    objMain.btnVerifyChallan.Enabled = False
                    objMain.btnVerifyPAN.Enabled = False
                    ' The challan and TDS sheets are locked individually, which blocks editing in
                    ' both grids of this window.
                    objMain.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                    objMain.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                    'Block cut, copy, paste option
                    On Error Resume Next
                    ' Under Resume Next, both context-menu removals are attempted even if the
                    ' first one fails.
                    objMain.sprChallan.ContextMenu = Nothing
                    objMain.sprTDS.ContextMenu = Nothing
                ' Unrecognised permission values open Q2 Revised with full access, the same as
                ' "Yes".
                Case Else
                    Dim objMain As New frmForm27EQ
                    objMain.blnDirectLoad = True
                    objMain.MdiParent = Me.MdiParent
                    objMain.lblAssesseeNo.Text = lnAssesseeNo
                    objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMain.Show()
                    objMain.blnDirectLoad = True
                    objMain.cboQuarter.Text = "Q2"
                    objMain.cboReturnType.Text = "Revised"
                    objMain.blnDirectLoad = False
                    objMain.LoadFormData()
                    objMain.BringToFront()
            End Select
        Else
            ' Admins, and every user when security is off, get an unrestricted Q2 Revised window.
            Dim objMain As New frmForm27EQ
            objMain.blnDirectLoad = True
            objMain.MdiParent = Me.MdiParent
            objMain.lblAssesseeNo.Text = lnAssesseeNo
            objMain.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            objMain.Show()
            objMain.blnDirectLoad = True
            objMain.cboQuarter.Text = "Q2"
            objMain.cboReturnType.Text = "Revised"
            objMain.blnDirectLoad = False
            objMain.LoadFormData()
            objMain.BringToFront()
        End If
    End Sub
End Class
