' Five label click handlers each open a new Form 27Q child window for the current assessee, fixed
' to one quarter and return type: Q3 and Q4 Original, and Q1, Q2 and Q3 Revised. Each handler
' reads the shared blnEnablePasswordSecurity and strAccessLevel values. When security is on and
' the user is not "Admin", the string from GetModulePermission("27Q") chooses full access, refusal
' or a read-only window. Every opened window gets lnAssesseeNo and this form's old assessee number
' before Show. blnDirectLoad is held True while the quarter and return type are written, then
' cleared before one explicit LoadFormData call.
Imports FarPoint.Win.Spread
Imports Syncfusion.DocToPDFConverter
Imports System.Math
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.xml
Imports iTextSharp.text.pdf
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the Q3 Original window. Trace for a user whose strAccessLevel is "Admin": the outer
    ''' test is False whatever blnEnablePasswordSecurity holds, so the lookup is skipped and the
    ''' outer Else opens the form with every control usable.
    ''' </summary>
    Private Sub lbl27Q3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl27Q3.Click
        Dim strPermission As String = ""
        ' Both operands of And are evaluated. Only security switched on together with a level
        ' other than "Admin" leads to the permission lookup.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            ' The string returned for module "27Q" picks the branch. "Yes" opens normally, "No" or
            ' an empty result refuses, "Read Only" opens a locked window, and any other text falls
            ' to the last Else.
            strPermission = GetModulePermission("27Q")
            If strPermission = "Yes" Then
                ' A new frmForm27Q is built on every click, so two clicks give two independent
                ' windows. The flag is raised before Show, so it is already True when Show raises
                ' the form's Load event.
                Dim frm27Q As New frmForm27Q
                frm27Q.blnDirectLoad = True
                ' Taking this form's MdiParent makes the new window a sibling inside the same MDI
                ' container.
                frm27Q.MdiParent = Me.MdiParent
                ' Both assessee numbers are written before Show, so they are already on the labels
                ' when the form's load-time code runs.
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q.Show()
                ' The flag is raised again after Show, so it is True while the quarter and return
                ' type are written, whatever Show's load handling left in it.
                frm27Q.blnDirectLoad = True
                frm27Q.cboQuarter.Text = "Q3"
                frm27Q.cboReturnType.Text = "Original"
                ' The flag is cleared only once both combos hold Q3 and Original. LoadFormData is
                ' then called explicitly, so loading uses that final pair.
                frm27Q.blnDirectLoad = False
                frm27Q.LoadFormData()
                frm27Q.BringToFront()
            ElseIf strPermission = "No" OrElse strPermission = "" Then
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                ' Returning at once leaves no window opened.
                Exit Sub
            ElseIf strPermission = "Read Only" Then
                ' The read-only window is opened with exactly the same sequence as the full-access
                ' one; the lockdown follows after loading.
                Dim frm27Q1 As New frmForm27Q
                frm27Q1.blnDirectLoad = True
                frm27Q1.MdiParent = Me.MdiParent
                frm27Q1.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q1.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q1.Show()
                frm27Q1.blnDirectLoad = True
                frm27Q1.cboQuarter.Text = "Q3"
                frm27Q1.cboReturnType.Text = "Original"
                frm27Q1.blnDirectLoad = False
                frm27Q1.LoadFormData()
                frm27Q1.BringToFront()
                ' All of these buttons are disabled only after LoadFormData and BringToFront, so
                ' any Enabled value set during loading is overwritten. A button later added to
                ' frmForm27Q stays usable in read-only mode unless it is listed here and in the
                ' other four handlers.
                frm27Q1.btnCalculateInterest.Enabled = False
                frm27Q1.btnCalculateInterest2.Enabled = False
                frm27Q1.btnCopyAddress.Enabled = False
                frm27Q1.btnDeducteeMaster.Enabled = False
                frm27Q1.btnDownloadChallan.Enabled = False
                frm27Q1.btnDownloadChallanIE.Enabled = False
                frm27Q1.btnDownloadConsolidateFile.Enabled = False
                frm27Q1.btnDummyEntry.Enabled = False
                frm27Q1.btnETDS.Enabled = False
                frm27Q1.btnExportChallanExcel.Enabled = False
                frm27Q1.btnExportInterest.Enabled = False
                frm27Q1.btnExportTDSExcel.Enabled = False
                frm27Q1.btnFillFromChallan.Enabled = False
                frm27Q1.btnFillFromMaster.Enabled = False
                frm27Q1.btnForm27A.Enabled = False
                frm27Q1.btnImportChallanExcel.Enabled = False
                frm27Q1.btnImportTDSExcel.Enabled = False
                frm27Q1.btnImportTextFile.Enabled = False
                frm27Q1.btnOpenError.Enabled = False
                frm27Q1.btnPreview.Enabled = False
                frm27Q1.btnPreviewPrintChallan.Enabled = False
                frm27Q1.btnPreviewPrintInterest.Enabled = False
                frm27Q1.btnPreviewTDS.Enabled = False
                frm27Q1.btnPrint.Enabled = False
                frm27Q1.btnRefreshTotal.Enabled = False
                frm27Q1.btnSave.Enabled = False
                frm27Q1.btnTDSRemoveSplChar.Enabled = False
                frm27Q1.btnValidateData.Enabled = False
                frm27Q1.btnVerifyChallan.Enabled = False
                frm27Q1.btnVerifyPAN.Enabled = False
                ' ReadOnly operation mode on the two FarPoint sheets stops cell editing in the
                ' challan and TDS grids, which disabling buttons does not cover.
                frm27Q1.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                frm27Q1.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                ' From this statement on, unstructured error handling resumes after any runtime
                ' error. A failure while clearing either menu is skipped and the click still
                ' completes.
                On Error Resume Next
                ' Setting ContextMenu to Nothing removes the right-click menu from each grid.
                frm27Q1.sprChallan.ContextMenu = Nothing
                frm27Q1.sprTDS.ContextMenu = Nothing
            Else
                Dim frm27Q As New frmForm27Q
                frm27Q.blnDirectLoad = True
                frm27Q.MdiParent = Me.MdiParent
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.blnDirectLoad = True
                frm27Q.cboQuarter.Text = "Q3"
                frm27Q.cboReturnType.Text = "Original"
                frm27Q.blnDirectLoad = False
                frm27Q.LoadFormData()
                frm27Q.BringToFront()
            End If
        Else
            ' Reached when security is off or the user is "Admin"; the form opens with full access
            ' and no permission lookup.
            Dim frm27Q As New frmForm27Q
            frm27Q.blnDirectLoad = True
            frm27Q.MdiParent = Me.MdiParent
            frm27Q.lblAssesseeNo.Text = lnAssesseeNo
            frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            frm27Q.Show()
            frm27Q.blnDirectLoad = True
            frm27Q.cboQuarter.Text = "Q3"
            frm27Q.cboReturnType.Text = "Original"
            frm27Q.blnDirectLoad = False
            frm27Q.LoadFormData()
            frm27Q.BringToFront()
        End If


    End Sub
    ''' <summary>
    ''' Opens the Q4 Original window through the same three-way permission flow as the Q3 handler.
    ''' The two differ only in the quarter text, so any change to the rules or the locked-control
    ''' list has to be made in all five handlers.
    ''' </summary>
    Private Sub lbl27Q4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl27Q4.Click
        Dim strPermission As String = ""
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            ' Called only for non-Admin users with security on. For instance, a result of "Read
            ' Only" sends control to the branch that locks the Q4 window.
            strPermission = GetModulePermission("27Q")
            If strPermission = "Yes" Then
                Dim frm27Q As New frmForm27Q
                frm27Q.blnDirectLoad = True
                frm27Q.MdiParent = Me.MdiParent
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.blnDirectLoad = True
                frm27Q.cboQuarter.Text = "Q4"
                frm27Q.cboReturnType.Text = "Original"
                ' Clearing the flag before LoadFormData mirrors the Q3 handler: the load sees Q4
                ' and Original already selected.
                frm27Q.blnDirectLoad = False
                frm27Q.LoadFormData()
                frm27Q.BringToFront()
            ElseIf strPermission = "No" OrElse strPermission = "" Then
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermission = "Read Only" Then
                Dim frm27Q1 As New frmForm27Q
                frm27Q1.blnDirectLoad = True
                frm27Q1.MdiParent = Me.MdiParent
                frm27Q1.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q1.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q1.Show()
                frm27Q1.blnDirectLoad = True
                frm27Q1.cboQuarter.Text = "Q4"
                frm27Q1.cboReturnType.Text = "Original"
                frm27Q1.blnDirectLoad = False
                frm27Q1.LoadFormData()
                frm27Q1.BringToFront()
                ' The thirty buttons disabled here match the list in the Q3 handler one for one.
                ' Keeping them identical keeps read-only users equally restricted on every
                ' quarter.
                frm27Q1.btnCalculateInterest.Enabled = False
                frm27Q1.btnCalculateInterest2.Enabled = False
                frm27Q1.btnCopyAddress.Enabled = False
                frm27Q1.btnDeducteeMaster.Enabled = False
                frm27Q1.btnDownloadChallan.Enabled = False
                frm27Q1.btnDownloadChallanIE.Enabled = False
                frm27Q1.btnDownloadConsolidateFile.Enabled = False
                frm27Q1.btnDummyEntry.Enabled = False
                frm27Q1.btnETDS.Enabled = False
                frm27Q1.btnExportChallanExcel.Enabled = False
                frm27Q1.btnExportInterest.Enabled = False
                frm27Q1.btnExportTDSExcel.Enabled = False
                frm27Q1.btnFillFromChallan.Enabled = False
                frm27Q1.btnFillFromMaster.Enabled = False
                frm27Q1.btnForm27A.Enabled = False
                frm27Q1.btnImportChallanExcel.Enabled = False
                frm27Q1.btnImportTDSExcel.Enabled = False
                frm27Q1.btnImportTextFile.Enabled = False
                frm27Q1.btnOpenError.Enabled = False
                frm27Q1.btnPreview.Enabled = False
                frm27Q1.btnPreviewPrintChallan.Enabled = False
                frm27Q1.btnPreviewPrintInterest.Enabled = False
                frm27Q1.btnPreviewTDS.Enabled = False
                frm27Q1.btnPrint.Enabled = False
                frm27Q1.btnRefreshTotal.Enabled = False
                frm27Q1.btnSave.Enabled = False
                frm27Q1.btnTDSRemoveSplChar.Enabled = False
                frm27Q1.btnValidateData.Enabled = False
                frm27Q1.btnVerifyChallan.Enabled = False
                frm27Q1.btnVerifyPAN.Enabled = False
                ' Grid editing is blocked through the sheets, while the buttons above block the
                ' form-level actions.
                frm27Q1.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                frm27Q1.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                ' On Error Resume Next stays in force until the handler ends, which is right after
                ' the two context-menu assignments.
                On Error Resume Next
                frm27Q1.sprChallan.ContextMenu = Nothing
                frm27Q1.sprTDS.ContextMenu = Nothing
            Else
                ' Fallback for unrecognised permission text: the same full-access Q4 window as the
                ' "Yes" branch.
                Dim frm27Q As New frmForm27Q
                frm27Q.blnDirectLoad = True
                frm27Q.MdiParent = Me.MdiParent
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.blnDirectLoad = True
                frm27Q.cboQuarter.Text = "Q4"
                frm27Q.cboReturnType.Text = "Original"
                frm27Q.blnDirectLoad = False
                frm27Q.LoadFormData()
                frm27Q.BringToFront()
            End If
        Else
            ' Security off or Admin: the Q4 window opens without consulting GetModulePermission.
            Dim frm27Q As New frmForm27Q
            frm27Q.blnDirectLoad = True
            frm27Q.MdiParent = Me.MdiParent
            frm27Q.lblAssesseeNo.Text = lnAssesseeNo
            frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            frm27Q.Show()
            frm27Q.blnDirectLoad = True
            frm27Q.cboQuarter.Text = "Q4"
            frm27Q.cboReturnType.Text = "Original"
            frm27Q.blnDirectLoad = False
            frm27Q.LoadFormData()
            frm27Q.BringToFront()
        End If

    End Sub
    ''' <summary>
    ''' Opens quarter Q1 with return type Revised instead of Original. Otherwise its branches,
    ''' opening order and read-only lockdown follow the Q3 handler line for line.
    ''' </summary>
    Private Sub lbl27Q1R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl27Q1R.Click
        Dim strPermission As String = ""
        ' Example: with blnEnablePasswordSecurity True and strAccessLevel "User", the test is True
        ' and the Q1 Revised window depends on the permission string. With
        ' blnEnablePasswordSecurity False, the test is False whatever the level.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            strPermission = GetModulePermission("27Q")
            If strPermission = "Yes" Then
                Dim frm27Q As New frmForm27Q
                frm27Q.blnDirectLoad = True
                frm27Q.MdiParent = Me.MdiParent
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.blnDirectLoad = True
                frm27Q.cboQuarter.Text = "Q1"
                ' Writing "Revised" here is what separates this handler from an Original-return
                ' one. The flag stays True during this write and is cleared on the next line.
                frm27Q.cboReturnType.Text = "Revised"
                frm27Q.blnDirectLoad = False
                frm27Q.LoadFormData()
                frm27Q.BringToFront()
            ElseIf strPermission = "No" OrElse strPermission = "" Then
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermission = "Read Only" Then
                ' The read-only window is kept in its own local, frm27Q1, and goes through the
                ' same open-and-load steps before the lockdown below.
                Dim frm27Q1 As New frmForm27Q
                frm27Q1.blnDirectLoad = True
                frm27Q1.MdiParent = Me.MdiParent
                frm27Q1.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q1.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q1.Show()
                frm27Q1.blnDirectLoad = True
                frm27Q1.cboQuarter.Text = "Q1"
                frm27Q1.cboReturnType.Text = "Revised"
                frm27Q1.blnDirectLoad = False
                frm27Q1.LoadFormData()
                frm27Q1.BringToFront()
                ' Disabling starts only after the Q1 Revised data is loaded, so the window shows
                ' its data but none of these actions can be started.
                frm27Q1.btnCalculateInterest.Enabled = False
                frm27Q1.btnCalculateInterest2.Enabled = False
                frm27Q1.btnCopyAddress.Enabled = False
                frm27Q1.btnDeducteeMaster.Enabled = False
                frm27Q1.btnDownloadChallan.Enabled = False
                frm27Q1.btnDownloadChallanIE.Enabled = False
                frm27Q1.btnDownloadConsolidateFile.Enabled = False
                frm27Q1.btnDummyEntry.Enabled = False
                frm27Q1.btnETDS.Enabled = False
                frm27Q1.btnExportChallanExcel.Enabled = False
                frm27Q1.btnExportInterest.Enabled = False
                frm27Q1.btnExportTDSExcel.Enabled = False
                frm27Q1.btnFillFromChallan.Enabled = False
                frm27Q1.btnFillFromMaster.Enabled = False
                frm27Q1.btnForm27A.Enabled = False
                frm27Q1.btnImportChallanExcel.Enabled = False
                frm27Q1.btnImportTDSExcel.Enabled = False
                frm27Q1.btnImportTextFile.Enabled = False
                frm27Q1.btnOpenError.Enabled = False
                frm27Q1.btnPreview.Enabled = False
                frm27Q1.btnPreviewPrintChallan.Enabled = False
                frm27Q1.btnPreviewPrintInterest.Enabled = False
                frm27Q1.btnPreviewTDS.Enabled = False
                frm27Q1.btnPrint.Enabled = False
                frm27Q1.btnRefreshTotal.Enabled = False
                frm27Q1.btnSave.Enabled = False
                frm27Q1.btnTDSRemoveSplChar.Enabled = False
                frm27Q1.btnValidateData.Enabled = False
                frm27Q1.btnVerifyChallan.Enabled = False
                frm27Q1.btnVerifyPAN.Enabled = False
                ' Both grids become read-only at the sheet level, covering direct cell edits.
                frm27Q1.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                frm27Q1.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                ' Errors from the two assignments below are skipped rather than raised to the
                ' caller.
                On Error Resume Next
                frm27Q1.sprChallan.ContextMenu = Nothing
                frm27Q1.sprTDS.ContextMenu = Nothing
            Else
                ' Unmatched permission text opens the Q1 Revised window with full access, the same
                ' as "Yes".
                Dim frm27Q As New frmForm27Q
                frm27Q.blnDirectLoad = True
                frm27Q.MdiParent = Me.MdiParent
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.blnDirectLoad = True
                frm27Q.cboQuarter.Text = "Q1"
                frm27Q.cboReturnType.Text = "Revised"
                frm27Q.blnDirectLoad = False
                frm27Q.LoadFormData()
                frm27Q.BringToFront()
            End If
        Else
            ' No permission check here: security is off or the user is Admin.
            Dim frm27Q As New frmForm27Q
            frm27Q.blnDirectLoad = True
            frm27Q.MdiParent = Me.MdiParent
            frm27Q.lblAssesseeNo.Text = lnAssesseeNo
            frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            frm27Q.Show()
            frm27Q.blnDirectLoad = True
            frm27Q.cboQuarter.Text = "Q1"
            frm27Q.cboReturnType.Text = "Revised"
            frm27Q.blnDirectLoad = False
            frm27Q.LoadFormData()
            frm27Q.BringToFront()
        End If


    End Sub
    ''' <summary>
    ''' Opens quarter Q2 as a Revised return. Apart from the quarter and return-type strings, it
    ''' repeats the Q3 Original handler's flow.
    ''' </summary>
    Private Sub lbl27Q2R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl27Q2R.Click
        Dim strPermission As String = ""
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            ' Example: if this returns "Read Only", the Q2 Revised window opens and is loaded. It
            ' then has its thirty buttons disabled and both grids made read-only.
            strPermission = GetModulePermission("27Q")
            If strPermission = "Yes" Then
                Dim frm27Q As New frmForm27Q
                frm27Q.blnDirectLoad = True
                frm27Q.MdiParent = Me.MdiParent
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.blnDirectLoad = True
                ' The quarter is written before the return type, both while the flag is raised,
                ' matching the order used in every handler here.
                frm27Q.cboQuarter.Text = "Q2"
                frm27Q.cboReturnType.Text = "Revised"
                frm27Q.blnDirectLoad = False
                frm27Q.LoadFormData()
                frm27Q.BringToFront()
            ElseIf strPermission = "No" OrElse strPermission = "" Then
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermission = "Read Only" Then
                Dim frm27Q1 As New frmForm27Q
                frm27Q1.blnDirectLoad = True
                frm27Q1.MdiParent = Me.MdiParent
                frm27Q1.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q1.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q1.Show()
                frm27Q1.blnDirectLoad = True
                frm27Q1.cboQuarter.Text = "Q2"
                frm27Q1.cboReturnType.Text = "Revised"
                frm27Q1.blnDirectLoad = False
                ' Loading precedes the lockdown, so the grids are filled before their sheets are
                ' switched to read-only.
                frm27Q1.LoadFormData()
                frm27Q1.BringToFront()
                ' In the full-access branches none of these buttons is touched, so their state
                ' there comes from frmForm27Q itself.
                frm27Q1.btnCalculateInterest.Enabled = False
                frm27Q1.btnCalculateInterest2.Enabled = False
                frm27Q1.btnCopyAddress.Enabled = False
                frm27Q1.btnDeducteeMaster.Enabled = False
                frm27Q1.btnDownloadChallan.Enabled = False
                frm27Q1.btnDownloadChallanIE.Enabled = False
                frm27Q1.btnDownloadConsolidateFile.Enabled = False
                frm27Q1.btnDummyEntry.Enabled = False
                frm27Q1.btnETDS.Enabled = False
                frm27Q1.btnExportChallanExcel.Enabled = False
                frm27Q1.btnExportInterest.Enabled = False
                frm27Q1.btnExportTDSExcel.Enabled = False
                frm27Q1.btnFillFromChallan.Enabled = False
                frm27Q1.btnFillFromMaster.Enabled = False
                frm27Q1.btnForm27A.Enabled = False
                frm27Q1.btnImportChallanExcel.Enabled = False
                frm27Q1.btnImportTDSExcel.Enabled = False
                frm27Q1.btnImportTextFile.Enabled = False
                frm27Q1.btnOpenError.Enabled = False
                frm27Q1.btnPreview.Enabled = False
                frm27Q1.btnPreviewPrintChallan.Enabled = False
                frm27Q1.btnPreviewPrintInterest.Enabled = False
                frm27Q1.btnPreviewTDS.Enabled = False
                frm27Q1.btnPrint.Enabled = False
                frm27Q1.btnRefreshTotal.Enabled = False
                frm27Q1.btnSave.Enabled = False
                frm27Q1.btnTDSRemoveSplChar.Enabled = False
                frm27Q1.btnValidateData.Enabled = False
                frm27Q1.btnVerifyChallan.Enabled = False
                frm27Q1.btnVerifyPAN.Enabled = False
                ' Sheet-level read-only mode is applied to both grids, challan and TDS, so cell
                ' contents cannot be changed by the user.
                frm27Q1.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                frm27Q1.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                ' Error suppression is switched on only for the last two statements of this
                ' branch, since the handler ends right after them.
                On Error Resume Next
                frm27Q1.sprChallan.ContextMenu = Nothing
                frm27Q1.sprTDS.ContextMenu = Nothing
            Else
                ' Fallback for any other permission text: the Q2 Revised window opens with
                ' everything enabled.
                Dim frm27Q As New frmForm27Q
                frm27Q.blnDirectLoad = True
                frm27Q.MdiParent = Me.MdiParent
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.blnDirectLoad = True
                frm27Q.cboQuarter.Text = "Q2"
                frm27Q.cboReturnType.Text = "Revised"
                frm27Q.blnDirectLoad = False
                frm27Q.LoadFormData()
                frm27Q.BringToFront()
            End If
        Else
            ' Security off or Admin access skips the lookup and opens Q2 Revised directly.
            Dim frm27Q As New frmForm27Q
            frm27Q.blnDirectLoad = True
            frm27Q.MdiParent = Me.MdiParent
            frm27Q.lblAssesseeNo.Text = lnAssesseeNo
            frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            frm27Q.Show()
            frm27Q.blnDirectLoad = True
            frm27Q.cboQuarter.Text = "Q2"
            frm27Q.cboReturnType.Text = "Revised"
            frm27Q.blnDirectLoad = False
            frm27Q.LoadFormData()
            frm27Q.BringToFront()
        End If

    End Sub
    ''' <summary>
    ''' Opens quarter Q3 as a Revised return, the counterpart of the Q3 Original handler at the top.
    ''' Only the return-type string differs between them.
    ''' </summary>
    Private Sub lbl27Q3R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl27Q3R.Click
        Dim strPermission As String = ""
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            ' The same module key "27Q" is used by all five handlers, so one permission setting
            ' governs every quarter and return type here.
            strPermission = GetModulePermission("27Q")
            If strPermission = "Yes" Then
                Dim frm27Q As New frmForm27Q
                frm27Q.blnDirectLoad = True
                frm27Q.MdiParent = Me.MdiParent
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.blnDirectLoad = True
                ' Quarter "Q3" with "Revised" is written under the raised flag, then the flag is
                ' cleared for the explicit load.
                frm27Q.cboQuarter.Text = "Q3"
                frm27Q.cboReturnType.Text = "Revised"
                frm27Q.blnDirectLoad = False
                frm27Q.LoadFormData()
                frm27Q.BringToFront()
            ElseIf strPermission = "No" OrElse strPermission = "" Then
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermission = "Read Only" Then
                ' Read-only Q3 Revised window: it is opened and loaded like the full-access one,
                ' then restricted.
                Dim frm27Q1 As New frmForm27Q
                frm27Q1.blnDirectLoad = True
                frm27Q1.MdiParent = Me.MdiParent
                frm27Q1.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q1.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q1.Show()
                frm27Q1.blnDirectLoad = True
                frm27Q1.cboQuarter.Text = "Q3"
                frm27Q1.cboReturnType.Text = "Revised"
                frm27Q1.blnDirectLoad = False
                frm27Q1.LoadFormData()
                frm27Q1.BringToFront()
                ' The restriction list here must stay in step with the other four handlers. A
                ' button missing from it would remain usable by read-only users for Q3 Revised
                ' only.
                frm27Q1.btnCalculateInterest.Enabled = False
                frm27Q1.btnCalculateInterest2.Enabled = False
                frm27Q1.btnCopyAddress.Enabled = False
                frm27Q1.btnDeducteeMaster.Enabled = False
                frm27Q1.btnDownloadChallan.Enabled = False
                frm27Q1.btnDownloadChallanIE.Enabled = False
                frm27Q1.btnDownloadConsolidateFile.Enabled = False
                frm27Q1.btnDummyEntry.Enabled = False
                frm27Q1.btnETDS.Enabled = False
                frm27Q1.btnExportChallanExcel.Enabled = False
                frm27Q1.btnExportInterest.Enabled = False
                frm27Q1.btnExportTDSExcel.Enabled = False
                frm27Q1.btnFillFromChallan.Enabled = False
                frm27Q1.btnFillFromMaster.Enabled = False
                frm27Q1.btnForm27A.Enabled = False
                frm27Q1.btnImportChallanExcel.Enabled = False
                frm27Q1.btnImportTDSExcel.Enabled = False
                frm27Q1.btnImportTextFile.Enabled = False
                frm27Q1.btnOpenError.Enabled = False
                frm27Q1.btnPreview.Enabled = False
                frm27Q1.btnPreviewPrintChallan.Enabled = False
                frm27Q1.btnPreviewPrintInterest.Enabled = False
                frm27Q1.btnPreviewTDS.Enabled = False
                frm27Q1.btnPrint.Enabled = False
                frm27Q1.btnRefreshTotal.Enabled = False
                frm27Q1.btnSave.Enabled = False
                frm27Q1.btnTDSRemoveSplChar.Enabled = False
                frm27Q1.btnValidateData.Enabled = False
                frm27Q1.btnVerifyChallan.Enabled = False
                frm27Q1.btnVerifyPAN.Enabled = False
                ' Grid editing is switched off after the data is loaded into both sheets.
                frm27Q1.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                frm27Q1.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                ' Runtime errors in the remaining two lines are resumed past until the handler
                ' exits.
                On Error Resume Next
                frm27Q1.sprChallan.ContextMenu = Nothing
                frm27Q1.sprTDS.ContextMenu = Nothing
            Else
                ' Permission text other than the four recognised values opens Q3 Revised with full
                ' access.
                Dim frm27Q As New frmForm27Q
                frm27Q.blnDirectLoad = True
                frm27Q.MdiParent = Me.MdiParent
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.blnDirectLoad = True
                frm27Q.cboQuarter.Text = "Q3"
                frm27Q.cboReturnType.Text = "Revised"
                frm27Q.blnDirectLoad = False
                frm27Q.LoadFormData()
                frm27Q.BringToFront()
            End If
        Else
            ' Security off or Admin user: Q3 Revised opens with full access and no lookup.
            Dim frm27Q As New frmForm27Q
            frm27Q.blnDirectLoad = True
            frm27Q.MdiParent = Me.MdiParent
            frm27Q.lblAssesseeNo.Text = lnAssesseeNo
            frm27Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            frm27Q.Show()
            frm27Q.blnDirectLoad = True
            frm27Q.cboQuarter.Text = "Q3"
            frm27Q.cboReturnType.Text = "Revised"
            frm27Q.blnDirectLoad = False
            frm27Q.LoadFormData()
            frm27Q.BringToFront()
        End If

    End Sub
End Class
