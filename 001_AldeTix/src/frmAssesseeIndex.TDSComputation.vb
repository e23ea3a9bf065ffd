' Opens one of four computation windows (non-salary TDS, salary TDS, TCS or non-resident) for the
' current assessee when the button is pressed. It acts only when the selected financial year is
' 2026-2027 or later. The window is chosen by whichever option button is both checked and enabled.
' Every path runs the same gate: when blnEnablePasswordSecurity is on and strAccessLevel is not
' "Admin", GetModulePermission decides whether the window opens fully, opens locked down, or stays
' closed. The chosen window is made a child of this form's MdiParent, given the assessee numbers
' through its lblAssesseeNo and lblOldAssesseeNo labels, then shown and brought to the front.
Imports System.ComponentModel
Imports iTextSharp.text.pdf
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing happens unless cboFY.Text compares as greater than or equal to "2026-2027". The test
    ''' is a string comparison, so for texts in the same yyyy-yyyy form it orders by year:
    ''' "2025-2026" fails with no message, while "2027-2028" passes. Of the four option checks, the
    ''' first one that is both Checked and Enabled wins, in the order non-salary, salary, TCS,
    ''' non-resident. If none qualifies, the click does nothing. Each check joins its two tests with
    ''' And, so both sides are always evaluated.
    ''' </summary>
    Private Sub btnTDSComputation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTDSComputation.Click

        'Checks the form's security

        If cboFY.Text >= "2026-2027" Then

            'Non-Salary Computation
            If optNonSal.Checked = True And optNonSal.Enabled = True Then

                ' Permission is consulted only when password security is switched on. With it off,
                ' the Else at the end of this branch opens the window with no checks.
                If blnEnablePasswordSecurity = True Then

                    ' A user whose access level is exactly "Admin" skips the permission lookup and
                    ' gets the fully usable window from the inner Else.
                    If strAccessLevel <> "Admin" Then

                        Dim strModulePermission As String = ""

                        ' The module name passed here is this branch's key. The result is matched
                        ' against "Yes", "No", "" and "Read Only". Any other returned value falls
                        ' through to the final Else and opens the window fully, just like "Yes".
                        strModulePermission = GetModulePermission("Non-Salary Computation")

                        If strModulePermission = "Yes" Then

                            ' This opening sequence is repeated in every branch. MdiParent is set
                            ' before Show so the window appears inside the same MDI container as
                            ' this form. The two labels are filled before Show so they already
                            ' hold the assessee numbers when Show raises the form's Load event on
                            ' its first display.
                            frm140_NonSalaryTDS.MdiParent = Me.MdiParent
                            ' The numeric assessee number travels as label text, so the window
                            ' receives its string form; for example, 125 arrives as "125".
                            frm140_NonSalaryTDS.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm140_NonSalaryTDS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm140_NonSalaryTDS.Show()
                            ' BringToFront after Show places the window in front of the other MDI
                            ' children.
                            frm140_NonSalaryTDS.BringToFront()

                        ElseIf strModulePermission = "No" OrElse strModulePermission = "" Then

                            ' An empty result is refused the same way as "No". Exit Sub leaves
                            ' before the window is touched, so nothing is opened or changed.
                            MsgBox("You don't have permission for Non-Salary Computation. " & "Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                            Exit Sub

                        ElseIf strModulePermission = "Read Only" Then

                            ' Read-only access opens the window first and restricts it afterwards.
                            ' The disabling below therefore runs after the form's Load event has
                            ' run on a first showing.
                            frm140_NonSalaryTDS.MdiParent = Me.MdiParent
                            frm140_NonSalaryTDS.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm140_NonSalaryTDS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm140_NonSalaryTDS.Show()
                            frm140_NonSalaryTDS.BringToFront()

                            ' The buttons disabled here differ per window. This list also includes
                            ' btnAddToMaster and btnImportExcel, and sprImport is locked below. A
                            ' button added to frm140_NonSalaryTDS stays usable in read-only mode
                            ' until it is added to this list.
                            frm140_NonSalaryTDS.btnAddToMaster.Enabled = False
                            frm140_NonSalaryTDS.btnDownloadChallan.Enabled = False
                            frm140_NonSalaryTDS.btnF1.Enabled = False
                            frm140_NonSalaryTDS.btnF10.Enabled = False
                            frm140_NonSalaryTDS.btnF11.Enabled = False
                            frm140_NonSalaryTDS.btnF12.Enabled = False
                            frm140_NonSalaryTDS.btnF2.Enabled = False
                            frm140_NonSalaryTDS.btnF3.Enabled = False
                            frm140_NonSalaryTDS.btnF4.Enabled = False
                            frm140_NonSalaryTDS.btnF5.Enabled = False
                            frm140_NonSalaryTDS.btnF6.Enabled = False
                            frm140_NonSalaryTDS.btnF7.Enabled = False
                            frm140_NonSalaryTDS.btnF8.Enabled = False
                            frm140_NonSalaryTDS.btnF9.Enabled = False
                            frm140_NonSalaryTDS.btnImportExcel.Enabled = False
                            frm140_NonSalaryTDS.btnImportTextFile.Enabled = False
                            frm140_NonSalaryTDS.btnOk.Enabled = False
                            frm140_NonSalaryTDS.btnOkDeductor.Enabled = False
                            frm140_NonSalaryTDS.btnReports.Enabled = False
                            frm140_NonSalaryTDS.btnSave.Enabled = False
                            frm140_NonSalaryTDS.btnSaveDeductee.Enabled = False
                            frm140_NonSalaryTDS.btnVerifyChallan.Enabled = False

                            ' Setting each sheet's OperationMode to ReadOnly stops the user
                            ' editing cells in these grids.
                            frm140_NonSalaryTDS.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frm140_NonSalaryTDS.sprEntry_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frm140_NonSalaryTDS.sprImport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frm140_NonSalaryTDS.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                            ' From here to the end of the procedure, any runtime error is skipped
                            ' and execution continues with the next statement. A failure clearing
                            ' one context menu therefore does not stop the others. The button and
                            ' sheet changes above run before this handler is active, so an error
                            ' there is not skipped.
                            On Error Resume Next

                            ' Removing each grid's ContextMenu leaves it with no right-click menu,
                            ' closing off whatever that menu offered while in read-only mode.
                            frm140_NonSalaryTDS.sprChallan.ContextMenu = Nothing
                            frm140_NonSalaryTDS.sprEntry.ContextMenu = Nothing
                            frm140_NonSalaryTDS.sprImport.ContextMenu = Nothing
                            frm140_NonSalaryTDS.sprTransDetails.ContextMenu = Nothing
                        Else

                            ' Reached when the permission is none of the tested values. The window
                            ' opens with full access, as for "Yes".
                            frm140_NonSalaryTDS.MdiParent = Me.MdiParent
                            frm140_NonSalaryTDS.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm140_NonSalaryTDS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm140_NonSalaryTDS.Show()
                            frm140_NonSalaryTDS.BringToFront()
                        End If
                    Else

                        ' Admin users get the full window without any permission lookup.
                        frm140_NonSalaryTDS.MdiParent = Me.MdiParent
                        frm140_NonSalaryTDS.lblAssesseeNo.Text = lnAssesseeNo.ToString
                        frm140_NonSalaryTDS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frm140_NonSalaryTDS.Show()
                        frm140_NonSalaryTDS.BringToFront()
                    End If
                Else

                    ' Password security is off, so everyone gets the window with full access.
                    frm140_NonSalaryTDS.MdiParent = Me.MdiParent
                    frm140_NonSalaryTDS.lblAssesseeNo.Text = lnAssesseeNo.ToString
                    frm140_NonSalaryTDS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frm140_NonSalaryTDS.Show()
                    frm140_NonSalaryTDS.BringToFront()
                End If

                'Salary Computation
            ElseIf optSal.Checked = True And optSal.Enabled = True Then

                ' The salary branch has the same gate and the same four outcomes as the non-salary
                ' one. Its module key is "Salary Computation" and its window is
                ' frm138_SalaryTDSComputation.
                If blnEnablePasswordSecurity = True Then

                    If strAccessLevel <> "Admin" Then

                        Dim strModulePermission As String = ""

                        strModulePermission = GetModulePermission("Salary Computation")

                        ' "Yes" opens the salary window fully, using the same sequence and
                        ' ordering as the non-salary branch.
                        If strModulePermission = "Yes" Then

                            frm138_SalaryTDSComputation.MdiParent = Me.MdiParent
                            frm138_SalaryTDSComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm138_SalaryTDSComputation.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm138_SalaryTDSComputation.Show()
                            frm138_SalaryTDSComputation.BringToFront()

                        ElseIf strModulePermission = "No" OrElse strModulePermission = "" Then

                            MsgBox("You don't have permission for Salary Computation. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                            ' The refusal ends the click here, so no salary window is opened or
                            ' changed.
                            Exit Sub

                        ElseIf strModulePermission = "Read Only" Then

                            ' Read-only: shown first, then restricted, so the changes below come
                            ' after the window's first Load.
                            frm138_SalaryTDSComputation.MdiParent = Me.MdiParent
                            frm138_SalaryTDSComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm138_SalaryTDSComputation.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm138_SalaryTDSComputation.Show()
                            frm138_SalaryTDSComputation.BringToFront()

                            ' This list disables btnSalaryAnnexure but does not touch btnOk. The
                            ' lock-down also covers only three grids, since no import grid is
                            ' locked here.
                            frm138_SalaryTDSComputation.btnDownloadChallan.Enabled = False
                            frm138_SalaryTDSComputation.btnF1.Enabled = False
                            frm138_SalaryTDSComputation.btnF10.Enabled = False
                            frm138_SalaryTDSComputation.btnF11.Enabled = False
                            frm138_SalaryTDSComputation.btnF12.Enabled = False
                            frm138_SalaryTDSComputation.btnF2.Enabled = False
                            frm138_SalaryTDSComputation.btnF3.Enabled = False
                            frm138_SalaryTDSComputation.btnF4.Enabled = False
                            frm138_SalaryTDSComputation.btnF5.Enabled = False
                            frm138_SalaryTDSComputation.btnF6.Enabled = False
                            frm138_SalaryTDSComputation.btnF7.Enabled = False
                            frm138_SalaryTDSComputation.btnF8.Enabled = False
                            frm138_SalaryTDSComputation.btnF9.Enabled = False
                            frm138_SalaryTDSComputation.btnImportTextFile.Enabled = False
                            frm138_SalaryTDSComputation.btnOkDeductor.Enabled = False
                            frm138_SalaryTDSComputation.btnReports.Enabled = False
                            frm138_SalaryTDSComputation.btnSalaryAnnexure.Enabled = False
                            frm138_SalaryTDSComputation.btnSave.Enabled = False
                            frm138_SalaryTDSComputation.btnSaveDeductee.Enabled = False
                            frm138_SalaryTDSComputation.btnVerifyChallan.Enabled = False

                            ' These three sheets are the only grids made read-only on the salary
                            ' window. Any further grid on it remains editable.
                            frm138_SalaryTDSComputation.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frm138_SalaryTDSComputation.sprEntry_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frm138_SalaryTDSComputation.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                            ' Errors from here on are skipped, covering the three context-menu
                            ' clears below.
                            On Error Resume Next

                            frm138_SalaryTDSComputation.sprChallan.ContextMenu = Nothing
                            frm138_SalaryTDSComputation.sprEntry.ContextMenu = Nothing
                            frm138_SalaryTDSComputation.sprTransDetails.ContextMenu = Nothing

                        Else

                            ' Unrecognised permission value: full access, as for "Yes".
                            frm138_SalaryTDSComputation.MdiParent = Me.MdiParent
                            frm138_SalaryTDSComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm138_SalaryTDSComputation.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm138_SalaryTDSComputation.Show()
                            frm138_SalaryTDSComputation.BringToFront()
                        End If
                    Else

                        ' Admin path for salary: opened with full access, without a lookup.
                        frm138_SalaryTDSComputation.MdiParent = Me.MdiParent
                        frm138_SalaryTDSComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString
                        frm138_SalaryTDSComputation.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frm138_SalaryTDSComputation.Show()
                        frm138_SalaryTDSComputation.BringToFront()

                    End If
                Else

                    ' With security off, the salary window opens fully.
                    frm138_SalaryTDSComputation.MdiParent = Me.MdiParent
                    frm138_SalaryTDSComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString
                    frm138_SalaryTDSComputation.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frm138_SalaryTDSComputation.Show()
                    frm138_SalaryTDSComputation.BringToFront()
                End If

                'TCS Computation
            ElseIf optTCS.Checked = True And optTCS.Enabled = True Then

                ' The TCS branch repeats the same gate with "TCS Computation" as the key and
                ' frm143_NonSalaryTCS as the window.
                If blnEnablePasswordSecurity = True Then

                    If strAccessLevel <> "Admin" Then

                        Dim strModulePermission As String = ""

                        strModulePermission = GetModulePermission("TCS Computation")

                        If strModulePermission = "Yes" Then

                            ' "Yes" opens the TCS window fully.
                            frm143_NonSalaryTCS.MdiParent = Me.MdiParent
                            frm143_NonSalaryTCS.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm143_NonSalaryTCS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm143_NonSalaryTCS.Show()
                            frm143_NonSalaryTCS.BringToFront()

                        ElseIf strModulePermission = "No" OrElse strModulePermission = "" Then

                            MsgBox("You don't have permission for TCS Computation. " & "Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                            ' Refused, so the procedure ends before the TCS window is touched.
                            Exit Sub

                        ElseIf strModulePermission = "Read Only" Then

                            ' Read-only: shown first so Load has run, then restricted below.
                            frm143_NonSalaryTCS.MdiParent = Me.MdiParent
                            frm143_NonSalaryTCS.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm143_NonSalaryTCS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm143_NonSalaryTCS.Show()
                            frm143_NonSalaryTCS.BringToFront()

                            ' The TCS list matches the non-salary one except that it has no
                            ' btnAddToMaster or btnImportExcel. New action buttons on this window
                            ' must be added here to be locked.
                            frm143_NonSalaryTCS.btnDownloadChallan.Enabled = False
                            frm143_NonSalaryTCS.btnF1.Enabled = False
                            frm143_NonSalaryTCS.btnF10.Enabled = False
                            frm143_NonSalaryTCS.btnF11.Enabled = False
                            frm143_NonSalaryTCS.btnF12.Enabled = False
                            frm143_NonSalaryTCS.btnF2.Enabled = False
                            frm143_NonSalaryTCS.btnF3.Enabled = False
                            frm143_NonSalaryTCS.btnF4.Enabled = False
                            frm143_NonSalaryTCS.btnF5.Enabled = False
                            frm143_NonSalaryTCS.btnF6.Enabled = False
                            frm143_NonSalaryTCS.btnF7.Enabled = False
                            frm143_NonSalaryTCS.btnF8.Enabled = False
                            frm143_NonSalaryTCS.btnF9.Enabled = False
                            frm143_NonSalaryTCS.btnImportTextFile.Enabled = False
                            frm143_NonSalaryTCS.btnOk.Enabled = False
                            frm143_NonSalaryTCS.btnOkDeductor.Enabled = False
                            frm143_NonSalaryTCS.btnReports.Enabled = False
                            frm143_NonSalaryTCS.btnSave.Enabled = False
                            frm143_NonSalaryTCS.btnSaveDeductee.Enabled = False
                            frm143_NonSalaryTCS.btnVerifyChallan.Enabled = False

                            ' Three sheets are locked: challan, entry and transaction details.
                            frm143_NonSalaryTCS.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frm143_NonSalaryTCS.sprEntry_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frm143_NonSalaryTCS.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                            ' Errors in the context-menu clears below are skipped so that all
                            ' three are attempted.
                            On Error Resume Next

                            frm143_NonSalaryTCS.sprChallan.ContextMenu = Nothing
                            frm143_NonSalaryTCS.sprEntry.ContextMenu = Nothing
                            frm143_NonSalaryTCS.sprTransDetails.ContextMenu = Nothing
                        Else

                            ' Unrecognised permission value for TCS: opened with full access.
                            frm143_NonSalaryTCS.MdiParent = Me.MdiParent
                            frm143_NonSalaryTCS.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm143_NonSalaryTCS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm143_NonSalaryTCS.Show()
                            frm143_NonSalaryTCS.BringToFront()
                        End If
                    Else

                        ' Admin path for TCS: opened with full access.
                        frm143_NonSalaryTCS.MdiParent = Me.MdiParent
                        frm143_NonSalaryTCS.lblAssesseeNo.Text = lnAssesseeNo.ToString
                        frm143_NonSalaryTCS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frm143_NonSalaryTCS.Show()
                        frm143_NonSalaryTCS.BringToFront()
                    End If
                Else

                    ' With security off, the TCS window opens fully.
                    frm143_NonSalaryTCS.MdiParent = Me.MdiParent
                    frm143_NonSalaryTCS.lblAssesseeNo.Text = lnAssesseeNo.ToString
                    frm143_NonSalaryTCS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frm143_NonSalaryTCS.Show()
                    frm143_NonSalaryTCS.BringToFront()
                End If

            ElseIf optNonRes.Checked = True And optNonRes.Enabled = True Then

                ' The non-resident branch is last in the chain, so it runs only when none of the
                ' three options above is both checked and enabled. Its key is "Non-Residence
                ' Computation".
                If blnEnablePasswordSecurity = True Then

                    If strAccessLevel <> "Admin" Then

                        Dim strModulePermission As String = ""

                        strModulePermission = GetModulePermission("Non-Residence Computation")

                        If strModulePermission = "Yes" Then

                            ' "Yes" opens the non-resident window fully.
                            frm144_NonSalaryNonResidence.MdiParent = Me.MdiParent
                            frm144_NonSalaryNonResidence.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm144_NonSalaryNonResidence.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm144_NonSalaryNonResidence.Show()
                            frm144_NonSalaryNonResidence.BringToFront()

                        ElseIf strModulePermission = "No" OrElse strModulePermission = "" Then

                            MsgBox("You don't have permission for Non-Residence Computation. " & "Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                            ' Refused, so the non-resident window is never opened.
                            Exit Sub

                        ElseIf strModulePermission = "Read Only" Then

                            ' Read-only: opened first, then locked down below.
                            frm144_NonSalaryNonResidence.MdiParent = Me.MdiParent
                            frm144_NonSalaryNonResidence.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm144_NonSalaryNonResidence.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm144_NonSalaryNonResidence.Show()
                            frm144_NonSalaryNonResidence.BringToFront()

                            ' The button list is the same as the TCS one. What sets this window
                            ' apart is its extra grid, handled below.
                            frm144_NonSalaryNonResidence.btnDownloadChallan.Enabled = False
                            frm144_NonSalaryNonResidence.btnF1.Enabled = False
                            frm144_NonSalaryNonResidence.btnF10.Enabled = False
                            frm144_NonSalaryNonResidence.btnF11.Enabled = False
                            frm144_NonSalaryNonResidence.btnF12.Enabled = False
                            frm144_NonSalaryNonResidence.btnF2.Enabled = False
                            frm144_NonSalaryNonResidence.btnF3.Enabled = False
                            frm144_NonSalaryNonResidence.btnF4.Enabled = False
                            frm144_NonSalaryNonResidence.btnF5.Enabled = False
                            frm144_NonSalaryNonResidence.btnF6.Enabled = False
                            frm144_NonSalaryNonResidence.btnF7.Enabled = False
                            frm144_NonSalaryNonResidence.btnF8.Enabled = False
                            frm144_NonSalaryNonResidence.btnF9.Enabled = False
                            frm144_NonSalaryNonResidence.btnImportTextFile.Enabled = False
                            frm144_NonSalaryNonResidence.btnOk.Enabled = False
                            frm144_NonSalaryNonResidence.btnOkDeductor.Enabled = False
                            frm144_NonSalaryNonResidence.btnReports.Enabled = False
                            frm144_NonSalaryNonResidence.btnSave.Enabled = False
                            frm144_NonSalaryNonResidence.btnSaveDeductee.Enabled = False
                            frm144_NonSalaryNonResidence.btnVerifyChallan.Enabled = False

                            frm144_NonSalaryNonResidence.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            ' Only this window has sprCustomize, which is set to ReadOnly here and
                            ' also loses its context menu below. It is the fourth grid locked on
                            ' this window.
                            frm144_NonSalaryNonResidence.sprCustomize_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frm144_NonSalaryNonResidence.sprEntry_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frm144_NonSalaryNonResidence.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                            ' Errors are skipped from here to the end of the procedure, covering
                            ' all four context-menu clears.
                            On Error Resume Next

                            frm144_NonSalaryNonResidence.sprChallan.ContextMenu = Nothing
                            frm144_NonSalaryNonResidence.sprCustomize.ContextMenu = Nothing
                            frm144_NonSalaryNonResidence.sprEntry.ContextMenu = Nothing
                            frm144_NonSalaryNonResidence.sprTransDetails.ContextMenu = Nothing
                        Else

                            ' Unrecognised permission value for the non-resident window: full
                            ' access, as for "Yes".
                            frm144_NonSalaryNonResidence.MdiParent = Me.MdiParent
                            frm144_NonSalaryNonResidence.lblAssesseeNo.Text = lnAssesseeNo.ToString
                            frm144_NonSalaryNonResidence.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frm144_NonSalaryNonResidence.Show()
                            frm144_NonSalaryNonResidence.BringToFront()
                        End If
                    Else

                        ' Admin path for the non-resident window: full access without a lookup.
                        frm144_NonSalaryNonResidence.MdiParent = Me.MdiParent
                        frm144_NonSalaryNonResidence.lblAssesseeNo.Text = lnAssesseeNo.ToString
                        frm144_NonSalaryNonResidence.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frm144_NonSalaryNonResidence.Show()
                        frm144_NonSalaryNonResidence.BringToFront()
                    End If
                Else

                    ' With security off, the non-resident window opens with full access for
                    ' everyone.
                    frm144_NonSalaryNonResidence.MdiParent = Me.MdiParent
                    frm144_NonSalaryNonResidence.lblAssesseeNo.Text = lnAssesseeNo.ToString
                    frm144_NonSalaryNonResidence.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frm144_NonSalaryNonResidence.Show()
                    frm144_NonSalaryNonResidence.BringToFront()
                End If

            End If
        End If

    End Sub

End Class
