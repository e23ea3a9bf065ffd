' Click handlers for the assessee index form, each opening a return-entry window or a shortcut for
' the assessee shown on this form. The Form 27EQ handlers check module permission first when
' password security is on and the user is not Admin. They then create a child window in the same
' MDI parent and copy in the assessee number and old assessee number. Next they show it, set the
' quarter to Q3 or Q4 with return type "Revised", and call LoadFormData. The twenty-four Form 24G
' handlers do the same for each month, once as "Original" and once as "Revised", with no
' permission check and no explicit load. The function-key labels and picture links forward to menu
' handlers on MDIParent1 or launch an external page through Shell.
Imports System.Drawing.Printing
Imports System.Math
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports MySql.Data.MySqlClient

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens Form 27EQ for Q3 as a revised return. What the user gets depends on the permission
    ''' string for module "27EQ": full access, a refusal message, or a read-only window with its
    ''' action buttons and grids locked.
    ''' </summary>
    Private Sub lbl27EQ3R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl27EQ3R.Click
        ' The permission lookup applies only when security is enabled and the access level is
        ' anything other than exactly "Admin". In every other case the Else branch opens the form
        ' with no restriction.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String
            strModulePermission = ""
            ' The variable is cleared to an empty string first, so an empty result from
            ' GetModulePermission falls into the same refusal branch as "No".
            strModulePermission = GetModulePermission("27EQ")
            ' There are exactly four outcomes. "Yes" gives a full window, "No" and the empty
            ' string give a message only, "Read Only" gives a locked window, and any other string
            ' reaches Case Else, which opens the full window just as "Yes" does.
            Select Case strModulePermission
                Case "Yes"
                    Dim objMasterForm As Form
                    objMasterForm = New frmForm27EQ
                    ' The flag is raised before the window is attached and shown. Any code in the
                    ' child that runs during Show therefore sees blnDirectLoad as True.
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    ' Setting MdiParent to this form's own parent makes the new window a sibling
                    ' of the index form inside the same MDI container, not a child of the index
                    ' form.
                    objMasterForm.MdiParent = Me.MdiParent
                    ' Both assessee labels are filled before Show, so the child window already
                    ' carries the assessee identity when its load-time code runs.
                    CType(objMasterForm, frmForm27EQ).lblAssesseeNo.Text = lnAssesseeNo
                    CType(objMasterForm, frmForm27EQ).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMasterForm.Show()
                    ' The flag is raised again after Show. It stays True while the quarter and
                    ' return-type combos are written, even if something during Show changed it.
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    ' "Q3" and "Revised" are written as combo text after the window is visible.
                    ' This handler differs from lbl27EQ4R_Click only in this quarter string.
                    CType(objMasterForm, frmForm27EQ).cboQuarter.Text = "Q3"
                    CType(objMasterForm, frmForm27EQ).cboReturnType.Text = "Revised"
                    ' The flag is lowered only once both combos hold their final values, and just
                    ' before the explicit load. Keep this order if steps are added or moved.
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = False
                    ' LoadFormData is called directly, once the assessee labels, quarter and
                    ' return type are all in place. The data it loads therefore matches the Q3
                    ' revised selection.
                    CType(objMasterForm, frmForm27EQ).LoadFormData()
                    objMasterForm.BringToFront()
                Case "No"
                    MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                ' An empty permission string is treated exactly like "No": the user gets a message
                ' and no window is created.
                Case ""
                    MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                ' The read-only path first builds and loads the window exactly as the "Yes" path
                ' does. It then locks the controls that could change, import, export, print or
                ' file data.
                Case "Read Only"
                    Dim objMasterForm As Form
                    objMasterForm = New frmForm27EQ
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    objMasterForm.MdiParent = Me.MdiParent
                    CType(objMasterForm, frmForm27EQ).lblAssesseeNo.Text = lnAssesseeNo
                    CType(objMasterForm, frmForm27EQ).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMasterForm.Show()
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    CType(objMasterForm, frmForm27EQ).cboQuarter.Text = "Q3"
                    CType(objMasterForm, frmForm27EQ).cboReturnType.Text = "Revised"
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = False
                    CType(objMasterForm, frmForm27EQ).LoadFormData()
                    objMasterForm.BringToFront()

                    ' The buttons are disabled after LoadFormData and BringToFront have run. The
                    ' Enabled state left here is therefore what the user sees, whatever loading
                    ' did to these buttons. A new action button added to frmForm27EQ must also be
                    ' added to this list, or it stays usable in read-only mode.
                    CType(objMasterForm, frmForm27EQ).btnCalculateInterest.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnCalculateInterest2.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnCopyAddress.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnDeducteeMaster.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnDownloadChallan.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnDownloadChallanIE.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnDownloadConsolidateFile.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnDummyEntry.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnETDS.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnExportChallanExcel.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnExportInterest.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnExportTDSExcel.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnFillFromChallan.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnFillFromMaster.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnForm27A.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnImportChallanExcel.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnImportTDSExcel.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnImportTextFile.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnOpenError.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnPreview.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnPreviewPrintChallan.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnPreviewPrintInterest.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnPreviewTDS.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnPrint.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnRefreshTotal.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnSave.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnTDSRemoveSplChar.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnValidateData.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnVerifyChallan.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnVerifyPAN.Enabled = False

                    ' Putting both spread sheets in ReadOnly operation mode stops cell editing in
                    ' the challan and TDS grids. Without it, the disabled buttons alone would
                    ' still leave the grids editable.
                    CType(objMasterForm, frmForm27EQ).sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                    CType(objMasterForm, frmForm27EQ).sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                    ' From here to the end of the handler, any runtime error is skipped. That
                    ' covers only the two context-menu assignments that follow.
                    On Error Resume Next
                    ' Clearing both grids' context menus removes the right-click route to grid
                    ' commands that the disabled buttons do not cover.
                    CType(objMasterForm, frmForm27EQ).sprChallan.ContextMenu = Nothing
                    CType(objMasterForm, frmForm27EQ).sprTDS.ContextMenu = Nothing
                ' Any permission value other than the four listed, such as different spelling or
                ' casing, gets the same full-access window as "Yes".
                Case Else
                    Dim objMasterForm As Form
                    objMasterForm = New frmForm27EQ
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    objMasterForm.MdiParent = Me.MdiParent
                    CType(objMasterForm, frmForm27EQ).lblAssesseeNo.Text = lnAssesseeNo
                    CType(objMasterForm, frmForm27EQ).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMasterForm.Show()
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    CType(objMasterForm, frmForm27EQ).cboQuarter.Text = "Q3"
                    CType(objMasterForm, frmForm27EQ).cboReturnType.Text = "Revised"
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = False
                    CType(objMasterForm, frmForm27EQ).LoadFormData()
                    objMasterForm.BringToFront()
            End Select
        Else
            ' Bypass path, used when security is off or the user is Admin. It follows the same
            ' flag, show, combo and load sequence through a variable typed as frmForm27EQ, so no
            ' casts are needed.
            Dim frm27EQ As New frmForm27EQ
            frm27EQ.blnDirectLoad = True
            frm27EQ.MdiParent = Me.MdiParent
            frm27EQ.lblAssesseeNo.Text = lnAssesseeNo
            frm27EQ.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            frm27EQ.Show()
            frm27EQ.blnDirectLoad = True
            frm27EQ.cboQuarter.Text = "Q3"
            frm27EQ.cboReturnType.Text = "Revised"
            frm27EQ.blnDirectLoad = False
            frm27EQ.LoadFormData()
            frm27EQ.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Same flow as lbl27EQ3R_Click, but for the Q4 revised return. Each branch writes "Q4" instead
    ''' of "Q3", and the read-only branch disables the same set of controls.
    ''' </summary>
    Private Sub lbl27EQ4R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl27EQ4R.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String
            strModulePermission = ""
            ' The module key is "27EQ", as in the Q3 handler, so both quarters share one
            ' permission setting.
            strModulePermission = GetModulePermission("27EQ")
            Select Case strModulePermission
                Case "Yes"
                    Dim objMasterForm As Form
                    objMasterForm = New frmForm27EQ
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    objMasterForm.MdiParent = Me.MdiParent
                    CType(objMasterForm, frmForm27EQ).lblAssesseeNo.Text = lnAssesseeNo
                    CType(objMasterForm, frmForm27EQ).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMasterForm.Show()
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    CType(objMasterForm, frmForm27EQ).cboQuarter.Text = "Q4"
                    CType(objMasterForm, frmForm27EQ).cboReturnType.Text = "Revised"
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = False
                    CType(objMasterForm, frmForm27EQ).LoadFormData()
                    objMasterForm.BringToFront()
                Case "No"
                    MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Case ""
                    MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                ' A read-only user gets the loaded Q4 window first. Its buttons and grids are
                ' locked only afterwards.
                Case "Read Only"
                    Dim objMasterForm As Form
                    objMasterForm = New frmForm27EQ
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    objMasterForm.MdiParent = Me.MdiParent
                    CType(objMasterForm, frmForm27EQ).lblAssesseeNo.Text = lnAssesseeNo
                    CType(objMasterForm, frmForm27EQ).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMasterForm.Show()
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    CType(objMasterForm, frmForm27EQ).cboQuarter.Text = "Q4"
                    CType(objMasterForm, frmForm27EQ).cboReturnType.Text = "Revised"
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = False
                    CType(objMasterForm, frmForm27EQ).LoadFormData()
                    objMasterForm.BringToFront()

                    CType(objMasterForm, frmForm27EQ).btnCalculateInterest.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnCalculateInterest2.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnCopyAddress.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnDeducteeMaster.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnDownloadChallan.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnDownloadChallanIE.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnDownloadConsolidateFile.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnDummyEntry.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnETDS.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnExportChallanExcel.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnExportInterest.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnExportTDSExcel.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnFillFromChallan.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnFillFromMaster.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnForm27A.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnImportChallanExcel.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnImportTDSExcel.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnImportTextFile.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnOpenError.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnPreview.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnPreviewPrintChallan.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnPreviewPrintInterest.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnPreviewTDS.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnPrint.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnRefreshTotal.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnSave.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnTDSRemoveSplChar.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnValidateData.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnVerifyChallan.Enabled = False
                    CType(objMasterForm, frmForm27EQ).btnVerifyPAN.Enabled = False

                    ' Read-only mode is applied to both grids before the error-tolerant section. A
                    ' failure on these two lines is therefore not suppressed.
                    CType(objMasterForm, frmForm27EQ).sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                    CType(objMasterForm, frmForm27EQ).sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                    ' Errors from here to the end of the handler are ignored. This affects only
                    ' the two context-menu lines below.
                    On Error Resume Next
                    CType(objMasterForm, frmForm27EQ).sprChallan.ContextMenu = Nothing
                    CType(objMasterForm, frmForm27EQ).sprTDS.ContextMenu = Nothing
                Case Else
                    Dim objMasterForm As Form
                    objMasterForm = New frmForm27EQ
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    objMasterForm.MdiParent = Me.MdiParent
                    CType(objMasterForm, frmForm27EQ).lblAssesseeNo.Text = lnAssesseeNo
                    CType(objMasterForm, frmForm27EQ).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    objMasterForm.Show()
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
                    CType(objMasterForm, frmForm27EQ).cboQuarter.Text = "Q4"
                    CType(objMasterForm, frmForm27EQ).cboReturnType.Text = "Revised"
                    CType(objMasterForm, frmForm27EQ).blnDirectLoad = False
                    CType(objMasterForm, frmForm27EQ).LoadFormData()
                    objMasterForm.BringToFront()
            End Select
        Else
            ' The bypass path here holds the window in a Form variable and casts each time. The
            ' steps and their order are the same as the typed-variable version in the Q3 handler.
            Dim objMasterForm As Form
            objMasterForm = New frmForm27EQ
            CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
            objMasterForm.MdiParent = Me.MdiParent
            CType(objMasterForm, frmForm27EQ).lblAssesseeNo.Text = lnAssesseeNo
            CType(objMasterForm, frmForm27EQ).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            objMasterForm.Show()
            CType(objMasterForm, frmForm27EQ).blnDirectLoad = True
            CType(objMasterForm, frmForm27EQ).cboQuarter.Text = "Q4"
            CType(objMasterForm, frmForm27EQ).cboReturnType.Text = "Revised"
            CType(objMasterForm, frmForm27EQ).blnDirectLoad = False
            CType(objMasterForm, frmForm27EQ).LoadFormData()
            objMasterForm.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Opens Form 24G for April as an original return. No permission check applies, and security
    ''' settings make no difference to this handler.
    ''' </summary>
    Private Sub lbl24GApr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GApr.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        ' Unlike the 27EQ handlers, blnDirectLoad is set True once and never lowered here, and
        ' LoadFormData is not called. The month and return-type combos are written while the flag
        ' is still True.
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        ' Assessee number and old assessee number are copied into the child's labels before Show,
        ' so they are set before its load-time code runs.
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        ' The window must exist and be shown before the month and return-type combos are written.
        ' The combo text set afterwards is what the user sees.
        objMasterForm.Show()
        ' Each 24G handler differs only in the month string, "Apr" through "Mar", and in the
        ' return-type string. The month text must match an entry the child's combo understands.
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Apr"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for May. Same steps as lbl24GApr_Click with the month set to "May".
    ''' </summary>
    Private Sub lbl24GMay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GMay.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "May"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for June. Same flow as the April handler, with month "Jun".
    ''' </summary>
    Private Sub lbl24GJun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GJun.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Jun"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for July. Same flow as the April handler, with month "Jul".
    ''' </summary>
    Private Sub lbl24GJul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GJul.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Jul"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for August. Same flow as the April handler, with month "Aug".
    ''' </summary>
    Private Sub lbl24GAug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GAug.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Aug"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for September. Same flow as the April handler, with month "Sep".
    ''' </summary>
    Private Sub lbl24GSep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GSep.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Sep"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for October. Same flow as the April handler, with month "Oct".
    ''' </summary>
    Private Sub lbl24GOct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GOct.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Oct"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for November. Same flow as the April handler, with month "Nov".
    ''' </summary>
    Private Sub lbl24GNov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GNov.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Nov"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for December. Same flow as the April handler, with month "Dec".
    ''' </summary>
    Private Sub lbl24GDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GDec.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Dec"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for January. The month list follows the April-to-March financial-year
    ''' order used by these labels.
    ''' </summary>
    Private Sub lbl24GJan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GJan.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Jan"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for February. Same flow as the April handler, with month "Feb".
    ''' </summary>
    Private Sub lbl24GFeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GFeb.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Feb"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Original 24G return for March, the last month in the April-to-March sequence of
    ''' original-return labels.
    ''' </summary>
    Private Sub lbl24GMar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GMar.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Mar"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Original"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' First of the twelve revised 24G handlers. It matches lbl24GApr_Click except that the return
    ''' type is written as "Revised" instead of "Original".
    ''' </summary>
    Private Sub lbl24GRApr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRApr.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Apr"
        ' "Revised" is the only difference from the original-return handler for the same month.
        ' Changing this string is what separates the two label rows.
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Revised 24G return for May. Same steps as the revised April handler, with month "May".
    ''' </summary>
    Private Sub lbl24GRMay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRMay.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "May"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Revised 24G return for June. Same steps as the revised April handler, with month "Jun".
    ''' </summary>
    Private Sub lbl24GRJun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRJun.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Jun"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Revised 24G return for July. Same steps as the revised April handler, with month "Jul".
    ''' </summary>
    Private Sub lbl24GRJul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRJul.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Jul"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Revised 24G return for August. Same steps as the revised April handler, with month "Aug".
    ''' </summary>
    Private Sub lbl24GRAug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRAug.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Aug"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Revised 24G return for September. Same steps as the revised April handler, with month "Sep".
    ''' </summary>
    Private Sub lbl24GRSep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRSep.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Sep"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Revised 24G return for October. Same steps as the revised April handler, with month "Oct".
    ''' </summary>
    Private Sub lbl24GROct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GROct.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Oct"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Revised 24G return for November. Same steps as the revised April handler, with month "Nov".
    ''' </summary>
    Private Sub lbl24GRNov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRNov.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Nov"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Revised 24G return for December. Same steps as the revised April handler, with month "Dec".
    ''' </summary>
    Private Sub lbl24GRDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRDec.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Dec"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Revised 24G return for January. Same steps as the revised April handler, with month "Jan".
    ''' </summary>
    Private Sub lbl24GRJan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRJan.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Jan"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Revised 24G return for February. Same steps as the revised April handler, with month "Feb".
    ''' </summary>
    Private Sub lbl24GRFeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRFeb.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Feb"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Revised 24G return for March, closing the April-to-March row of revised-return labels.
    ''' </summary>
    Private Sub lbl24GRMar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24GRMar.Click
        Dim objMasterForm As Form
        objMasterForm = New frmForm24G
        CType(objMasterForm, frmForm24G).blnDirectLoad = True
        objMasterForm.MdiParent = Me.MdiParent
        CType(objMasterForm, frmForm24G).lblAssesseeNo.Text = lnAssesseeNo
        CType(objMasterForm, frmForm24G).lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
        objMasterForm.Show()
        CType(objMasterForm, frmForm24G).cboMonth.Text = "Mar"
        CType(objMasterForm, frmForm24G).cboReturnType.Text = "Revised"
        objMasterForm.BringToFront()

    End Sub

    ''' <summary>
    ''' One handler serves both the normal help picture and its mouse-over picture, so clicking
    ''' either image opens the same help presentation.
    ''' </summary>
    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click, picHelpMouseOver.Click
        ' If Shell fails, for example because the shell cannot be started, the error is skipped
        ' and nothing is reported to the user.
        On Error Resume Next
        ' Passing the web address as an argument to explorer lets the Windows shell open it with
        ' whatever handler is registered. vbMaximizedFocus asks for a maximized, focused window.
        Shell("explorer https://products.vendor.example/Temp/TaxPro%20e-TDS%20Professional.pps", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' F1 to F12 are clickable labels, and each simply forwards the event to an existing handler.
    ''' This keeps one implementation per action, whether it is reached from a menu or from this
    ''' form. F1 uses the MDIParent1 menu handler.
    ''' </summary>
    Private Sub lblF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF1.Click
        MDIParent1.NSDLQuickLinksToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' F2 forwards to the corresponding MDIParent1 menu handler, passing the original sender and
    ''' event arguments unchanged.
    ''' </summary>
    Private Sub lblF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF2.Click
        MDIParent1.TDSCPCQuickLinksToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' F3 reuses this form's own master-picture click handler rather than a menu handler on the
    ''' parent.
    ''' </summary>
    Private Sub lblF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF3.Click
        picMaster_Click(sender, e)
    End Sub

    ''' <summary>
    ''' F4 opens reports through the parent form's menu handler.
    ''' </summary>
    Private Sub lblF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF4.Click
        MDIParent1.ReportsToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' F5 forwards to the parent's Form 24Q menu handler. The handler name refers to a specific
    ''' financial year, and this label always calls that one.
    ''' </summary>
    Private Sub lblF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF5.Click
        MDIParent1.Form24QNewFY201819ToolStripMenuItem7_Click(sender, e)
    End Sub

    ''' <summary>
    ''' F6 forwards to the parent's Form 26Q menu handler.
    ''' </summary>
    Private Sub lblF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF6.Click
        MDIParent1.Form26QToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' F7 forwards to the parent's Form 27EQ menu handler. This path does not preset a quarter,
    ''' unlike the 27EQ labels above.
    ''' </summary>
    Private Sub lblF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF7.Click
        MDIParent1.Form27EQToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' F8 forwards to the parent's Form 24G menu handler, with no month or return type preset.
    ''' </summary>
    Private Sub lblF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF8.Click
        MDIParent1.Form24GToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' F9 picks one of four Form 16 menu handlers from two inputs: the selected financial year and
    ''' blnETDSStandard.
    ''' </summary>
    Private Sub lblF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF9.Click
        ' Years are compared as strings, character by character. "2019-2020" is at least
        ' "2018-2019" because the fourth characters compare '9' to '8', so it takes the newer-year
        ' branch. "2017-2018" is less and takes the older branch.
        If cboFY.Text >= "2018-2019" Then
            ' Within each year group, blnETDSStandard True selects the software-generated Form 16
            ' handler, and False selects the TRACES-based one.
            If blnETDSStandard = True Then
                MDIParent1.Form16FY1819ToolStripMenuItem7_Click(sender, e)
            Else
                MDIParent1.Form16TRACESFY1819ToolStripMenuItem_Click(sender, e)
            End If
        Else


            ' Years before "2018-2019" use the older pair of handlers, chosen by the same
            ' blnETDSStandard flag.
            If blnETDSStandard = True Then
                MDIParent1.Form16SoftwareToolStripMenuItem7_Click(sender, e)
            Else
                MDIParent1.Form16TRACESToolStripMenuItem_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' F10 forwards to the parent's Form 16A software menu handler, with no year or edition check.
    ''' </summary>
    Private Sub lblF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF10.Click
        MDIParent1.Form16ASoftwareToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' F11 forwards to the parent's challan-cum-return 26QB menu handler.
    ''' </summary>
    Private Sub lblF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF11.Click
        MDIParent1.ChallancumReturn26QBToolStripMenuItem_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Opens a social-media page through the shell. Any launch error is skipped silently.
    ''' </summary>
    Private Sub picFaceBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFaceBook.Click
        On Error Resume Next
        Shell("explorer https://www.facebook.com/vendorpage", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' Launches a browser executable at a fixed install path with the page address as its argument.
    ''' If that executable is absent, Shell raises an error, and On Error Resume Next swallows it.
    ''' </summary>
    Private Sub picGTalk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picGTalk.Click
        On Error Resume Next
        Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE   https://plus.google.com/000000000000000000000/posts?hl=en", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' Link label handler that opens a document describing validation-utility changes through the
    ''' shell. Failures are ignored.
    ''' </summary>
    Private Sub lnkFVUChanges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFVUChanges.LinkClicked
        On Error Resume Next
        Shell("explorer   https://products.vendor.example/Temp/New%20FVU%20Features.pdf", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' Link label handler that opens an updates document through the shell. Errors are skipped, so
    ''' a failed launch gives no message.
    ''' </summary>
    Private Sub lnkNewVersionChanges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewVersionChanges.LinkClicked
        On Error Resume Next
        Shell("explorer https://products.vendor.example/temp/TaxPro%20e-TDS%202015%20Updates.pdf", vbMaximizedFocus)
    End Sub


    ''' <summary>
    ''' F12 reuses this form's own About picture handler instead of a parent menu item.
    ''' </summary>
    Private Sub lblF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF12.Click
        picAbout_Click(sender, e)
    End Sub


End Class
