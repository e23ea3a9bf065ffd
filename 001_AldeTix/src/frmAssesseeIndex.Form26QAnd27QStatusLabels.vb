' These handlers open the quarterly Form 26Q and Form 27Q screens for the current assessee, copy
' the deductor's contact details into the PR fields, and let Delete clear the PR state. Each of
' the 16 status labels calls one of two helpers with a quarter code (Q1 to Q4) and a return type
' ("Original" or "Revised"). Each helper checks the selected tax year, then the user's module
' permission, and opens a new MDI child form. That child is preloaded with the assessee numbers,
' quarter and return type before its data is loaded.
Option Explicit On

Imports System.Data.OleDb

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows frmPreview. No Handles clause is attached here, so it runs only if wired up elsewhere.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmPreview.Show()
    End Sub

    ''' <summary>
    ''' The eight 26Q labels differ only in their arguments: lbl26Qn passes "Qn" with "Original",
    ''' and lbl26QnR passes "Qn" with "Revised".
    ''' </summary>
    Private Sub lbl26Q1_Click(sender As Object, e As EventArgs) Handles lbl26Q1.Click
        'Form 26Q
        EnableTDSForm14026Q("Q1", "Original")
    End Sub

    ''' <summary>
    ''' Opens a new frmForm140_26Q window on every call, even if one is already open. Permission
    ''' results give four outcomes: "Yes" and unrecognised values open it editable, "No" or empty
    ''' refuse it, and "Read Only" opens it with editing disabled.
    ''' </summary>
    Private Sub EnableTDSForm14026Q(strQuater As String, strReturnFormType As String)
        ' This is a string comparison, not a date check. "2025-2026" sorts below "2026-2027" and
        ' is rejected, while "2027-2028" passes. An empty selection also sorts below and is
        ' rejected.
        If cboFY.Text >= "2026-2027" Then
        Else
            MessageBox.Show("Kindly select the License Tax Year")
            Exit Sub
        End If
        ' Admin users, and every user when password security is off, skip the permission lookup
        ' and fall through to the editable branch.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String
            strModulePermission = ""
            ' Module permission is looked up by form code. The branches below test for the exact
            ' strings "Yes", "No", "" and "Read Only".
            strModulePermission = GetModulePermission("26Q")
            If strModulePermission = "Yes" Then
                Dim frm As New frmForm140_26Q
                With frm
                    ' The flag is set before the form is attached and shown. It is set again after
                    ' Show, stays true while the quarter and return type combos are filled, and is
                    ' cleared just before LoadFormData is called.
                    .blnDirectLoad = True
                    .MdiParent = Me.MdiParent
                    .lblAssesseeNo.Text = lnAssesseeNo
                    .lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    .Show()
                    .blnDirectLoad = True
                    .cboQuarter.Text = strQuater
                    .cboReturnType.Text = strReturnFormType
                    .blnDirectLoad = False
                    ' Data is loaded explicitly only after the assessee number, quarter and return
                    ' type are in place, because those values identify which return to load.
                    .LoadFormData()
                    .BringToFront()
                End With
            ElseIf strModulePermission = "No" Or strModulePermission = "" Then
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                Dim frm As New frmForm140_26Q
                With frm
                    .blnDirectLoad = True
                    .MdiParent = Me.MdiParent
                    .lblAssesseeNo.Text = lnAssesseeNo
                    .lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    .Show()
                    .blnDirectLoad = True
                    .cboQuarter.Text = strQuater
                    .cboReturnType.Text = strReturnFormType
                    .blnDirectLoad = False
                    .LoadFormData()
                    .BringToFront()
                    ' Read-only mode is applied after the data has loaded. It disables import,
                    ' save and challan verification and locks the challan sheet, but the form
                    ' itself stays open for viewing.
                    .btnImportTextFile.Enabled = False
                    .btnSave.Enabled = False
                    .btnVerifyChallan.Enabled = False
                    .sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' From here to the end of the sub, any runtime error is skipped, so a failure
                    ' while clearing the spread's context menu does not interrupt the routine.
                    On Error Resume Next
                    .sprChallan.ContextMenu = Nothing
                End With
            Else
                Dim frm As New frmForm140_26Q
                With frm
                    .blnDirectLoad = True
                    .MdiParent = Me.MdiParent
                    .lblAssesseeNo.Text = lnAssesseeNo
                    .lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    .Show()
                    .blnDirectLoad = True
                    .cboQuarter.Text = strQuater
                    .cboReturnType.Text = strReturnFormType
                    .blnDirectLoad = False
                    .LoadFormData()
                    .BringToFront()
                End With
            End If
        Else
            Dim frm As New frmForm140_26Q
            With frm
                .blnDirectLoad = True
                .MdiParent = Me.MdiParent
                .lblAssesseeNo.Text = lnAssesseeNo
                .lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                .Show()
                .blnDirectLoad = True
                .cboQuarter.Text = strQuater
                .cboReturnType.Text = strReturnFormType
                .blnDirectLoad = False
                .LoadFormData()
                .BringToFront()
            End With
        End If
    End Sub

    Private Sub lbl26Q2_Click(sender As Object, e As EventArgs) Handles lbl26Q2.Click
        'Form 26Q
        EnableTDSForm14026Q("Q2", "Original")
    End Sub

    Private Sub lbl26Q3_Click(sender As Object, e As EventArgs) Handles lbl26Q3.Click
        'Form 26Q
        EnableTDSForm14026Q("Q3", "Original")
    End Sub

    Private Sub lbl26Q4_Click(sender As Object, e As EventArgs) Handles lbl26Q4.Click
        'Form 26Q
        EnableTDSForm14026Q("Q4", "Original")
    End Sub

    Private Sub lbl26Q1R_Click(sender As Object, e As EventArgs) Handles lbl26Q1R.Click
        'Form 26Q
        EnableTDSForm14026Q("Q1", "Revised")
    End Sub

    Private Sub lbl26Q2R_Click(sender As Object, e As EventArgs) Handles lbl26Q2R.Click
        'Form 26Q
        EnableTDSForm14026Q("Q2", "Revised")
    End Sub

    Private Sub lbl26Q3R_Click(sender As Object, e As EventArgs) Handles lbl26Q3R.Click
        'Form 26Q
        EnableTDSForm14026Q("Q3", "Revised")
    End Sub

    Private Sub lbl26Q4R_Click(sender As Object, e As EventArgs) Handles lbl26Q4R.Click
        'Form 26Q
        EnableTDSForm14026Q("Q4", "Revised")
    End Sub

    ''' <summary>
    ''' Copies the deductor's address, phone, mobile and email fields into the matching PR fields,
    ''' overwriting whatever they held.
    ''' </summary>
    Private Sub btnCopyFromDeductor_Click(sender As Object, e As EventArgs) Handles btnCopyFromDeductor.Click
        ' Name, father's name and PAN are copied only when the status is exactly "Individual". For
        ' any other status those three PR fields keep their current values.
        If cboStatus.Text = "Individual" Then
            Me.txtPRNAme.Text = strAssesseeName
            Me.txtPRFatherName.Text = Me.txtFatherName.Text
            Me.txtPRPAN.Text = Me.txtPAN.Text
        End If
        Me.txtPRMobileNo.Text = Me.txtMobile1.Text
        Me.txtPRFlat.Text = Me.txtFlat.Text
        Me.txtPRPremises.Text = Me.txtPremises.Text
        Me.txtPRRoad.Text = Me.txtRoad.Text
        Me.txtPRArea.Text = Me.txtArea.Text
        Me.txtPRCity.Text = Me.txtCity.Text
        Me.cboPRState.Text = Me.cboState.Text
        ' The PIN is taken from the masked PIN box's Text, so what gets copied depends on that
        ' control's text format settings.
        Me.txtPRPIN.Text = Me.mskPIN.Text
        Me.txtPRStd.Text = Me.txtSTD1.Text
        Me.txtPRPhone.Text = Me.txtPhone1.Text
        Me.txtPRAltStd.Text = Me.txtSTD2.Text
        Me.txtPRAltPhone.Text = Me.txtPhone2.Text
        Me.txtPREmail1.Text = Me.txtEmail1.Text
        Me.txtPREmail2.Text = Me.txtEmail2.Text
    End Sub

    Private Sub lbl27Q1_Click(sender As Object, e As EventArgs) Handles lbl27Q1.Click
        'Form 27Q
        EnabledTDSForm27Q("Q1", "Original")
    End Sub

    ''' <summary>
    ''' Mirrors the 26Q helper step for step, using frmForm144_27Q and the "27Q" permission code.
    ''' </summary>
    Private Sub EnabledTDSForm27Q(strQuater As String, strReturnFormType As String)
        If cboFY.Text >= "2026-2027" Then
        Else
            MessageBox.Show("Kindly select the License Tax Year")
            Exit Sub
        End If
        ' As in the 26Q path, admins and users with password security turned off get the editable
        ' form without a permission lookup.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String
            strModulePermission = ""
            strModulePermission = GetModulePermission("27Q")
            If strModulePermission = "Yes" Then
                Dim frm As New frmForm144_27Q
                With frm
                    .blnDirectLoad = True
                    .MdiParent = Me.MdiParent
                    .lblAssesseeNo.Text = lnAssesseeNo
                    .lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    .Show()
                    .blnDirectLoad = True
                    .cboQuarter.Text = strQuater
                    .cboReturnType.Text = strReturnFormType
                    .blnDirectLoad = False
                    .LoadFormData()
                    .BringToFront()
                End With
            ElseIf strModulePermission = "No" Or strModulePermission = "" Then
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                Dim frm As New frmForm144_27Q
                With frm
                    .blnDirectLoad = True
                    .MdiParent = Me.MdiParent
                    .lblAssesseeNo.Text = lnAssesseeNo
                    .lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    .Show()
                    .blnDirectLoad = True
                    .cboQuarter.Text = strQuater
                    .cboReturnType.Text = strReturnFormType
                    .blnDirectLoad = False
                    .LoadFormData()
                    .BringToFront()
                    ' Unlike the 26Q read-only branch, this one also disables challan download, so
                    ' four buttons are turned off instead of three.
                    .btnDownloadChallan.Enabled = False
                    .btnImportTextFile.Enabled = False
                    .btnSave.Enabled = False
                    .btnVerifyChallan.Enabled = False
                    .sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' Errors from this point to the end of the sub are skipped, so a failure while
                    ' removing the challan context menu is ignored.
                    On Error Resume Next
                    .sprChallan.ContextMenu = Nothing
                End With
            Else
                Dim frm As New frmForm144_27Q
                With frm
                    .blnDirectLoad = True
                    .MdiParent = Me.MdiParent
                    .lblAssesseeNo.Text = lnAssesseeNo
                    .lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    .Show()
                    .blnDirectLoad = True
                    .cboQuarter.Text = strQuater
                    .cboReturnType.Text = strReturnFormType
                    .blnDirectLoad = False
                    .LoadFormData()
                    .BringToFront()
                End With
            End If
        Else
            Dim frm As New frmForm144_27Q
            With frm
                .blnDirectLoad = True
                .MdiParent = Me.MdiParent
                .lblAssesseeNo.Text = lnAssesseeNo
                .lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                .Show()
                .blnDirectLoad = True
                .cboQuarter.Text = strQuater
                .cboReturnType.Text = strReturnFormType
                .blnDirectLoad = False
                .LoadFormData()
                .BringToFront()
            End With
        End If
    End Sub

    Private Sub lbl27Q2_Click(sender As Object, e As EventArgs) Handles lbl27Q2.Click
        'Form 27Q
        EnabledTDSForm27Q("Q2", "Original")
    End Sub

    Private Sub lbl27Q3_Click(sender As Object, e As EventArgs) Handles lbl27Q3.Click
        'Form 27Q
        EnabledTDSForm27Q("Q3", "Original")
    End Sub

    Private Sub lbl27Q4_Click(sender As Object, e As EventArgs) Handles lbl27Q4.Click
        'Form 27Q
        EnabledTDSForm27Q("Q4", "Original")
    End Sub

    Private Sub lbl27Q1R_Click(sender As Object, e As EventArgs) Handles lbl27Q1R.Click
        'Form 27Q
        EnabledTDSForm27Q("Q1", "Revised")
    End Sub

    Private Sub lbl27Q2R_Click(sender As Object, e As EventArgs) Handles lbl27Q2R.Click
        'Form 27Q
        EnabledTDSForm27Q("Q2", "Revised")
    End Sub

    Private Sub lbl27Q3R_Click(sender As Object, e As EventArgs) Handles lbl27Q3R.Click
        'Form 27Q
        EnabledTDSForm27Q("Q3", "Revised")
    End Sub

    Private Sub lbl27Q4R_Click(sender As Object, e As EventArgs) Handles lbl27Q4R.Click
        'Form 27Q
        EnabledTDSForm27Q("Q4", "Revised")
    End Sub

    ''' <summary>
    ''' Pressing Delete in the PR state combo clears its selection. Setting SelectedIndex to -1
    ''' deselects the item, so the state can be left blank.
    ''' </summary>
    Private Sub cboPRState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPRState.KeyDown
        If e.KeyCode = Keys.Delete Then
            Me.cboPRState.SelectedIndex = -1
        End If
    End Sub

End Class
