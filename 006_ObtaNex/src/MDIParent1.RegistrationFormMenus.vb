' Menu click handlers on the MDI parent open registration, certificate and application child
' forms, each gated by the same permission scheme. Every handler first makes its form an MDI
' child. When blnEnablePasswordSecurity is True and strAccessLevel is not "Admin", it asks
' GetModulePermission about a module name and branches on the returned string. "Yes" and any
' unrecognised value open the form normally, "No" or an empty string show a message and return,
' and "Read Only" opens the form and then disables its editing buttons, plus, on forms with
' FarPoint Spread grids, makes the sheets read-only and clears their context menus. When the check
' is skipped, the form opens with full access.
Imports FarPoint.Win.Spread

Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens frmForm13 under the "Other TDS Form" module; its read-only branch locks more than any
    ''' other handler here: eight buttons, twenty sheets and twenty grid context menus.
    ''' </summary>
    Private Sub Form13ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Form13ToolStripMenuItem.Click
        ' MdiParent is assigned before the permission check, so it is set even on the path that
        ' refuses access and exits.
        frmForm13.MdiParent = Me
        ' VB's And evaluates both operands, and the check runs only when security is on and the
        ' level is not exactly "Admin"; for example, a strAccessLevel of "Admin" goes straight to
        ' the Else branch and opens the form unrestricted.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then

            Dim strPermissionStatus As String
            strPermissionStatus = ""

            ' The returned string is matched literally against the Case values below, so the
            ' module name must match what GetModulePermission looks up.
            strPermissionStatus = GetModulePermission("Other TDS Form")

            Select Case strPermissionStatus

                ' Full access: lnAssesseeNo goes into the label and the form is shown and raised
                ' with nothing disabled.
                Case "Yes"
                    With frmForm13
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With


                ' An empty result is treated like an explicit "No": the user is told and the
                ' handler returns without showing the form.
                Case "No", ""
                    MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of " & _
                                "e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub

                ' The label is filled before Show, so it already holds the number when the form's
                ' Load event first runs; the controls are locked after Show, on the instance just
                ' displayed.
                Case "Read Only"
                    With frmForm13
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                        .btnPreview.Enabled = False
                        .btnPreviewAnnexureI.Enabled = False
                        .btnPreviewAnnexureIA.Enabled = False
                        .btnPreviewAnnexureII.Enabled = False
                        .btnPrint.Enabled = False
                        .btnSave.Enabled = False
                        .Button1.Enabled = False
                        .Button2.Enabled = False

                        ' OperationMode.ReadOnly on a FarPoint sheet stops cell editing; a sheet
                        ' left out of this list keeps whatever mode the form gave it.
                        .sprAnnIA_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprContract_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprDividends_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprFees_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprImmovableProperty_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprInsurenceIII_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprIntOnSecurities_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprLotteryCommission_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprNotInsuranceCommission_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprOtherInterest_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprPointIX_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprPointV_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprPointVI_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprPointVII_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprPointVIII_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprRent_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprSalari_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprTCSScheduleI_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprTCSScheduleII_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprUnits_Sheet1.OperationMode = OperationMode.ReadOnly

                        ' On Error Resume Next stays active for the rest of the procedure, so if
                        ' clearing one grid's ContextMenu throws, that line is skipped and the
                        ' remaining assignments still run.
                        On Error Resume Next
                        ' Setting ContextMenu to Nothing removes each grid's right-click menu, so
                        ' its menu commands are no longer reachable in read-only mode.
                        .sprAnnIA.ContextMenu = Nothing
                        .sprContract.ContextMenu = Nothing
                        .sprDividends.ContextMenu = Nothing
                        .sprFees.ContextMenu = Nothing
                        .sprImmovableProperty.ContextMenu = Nothing
                        .sprInsurenceIII.ContextMenu = Nothing
                        .sprIntOnSecurities.ContextMenu = Nothing
                        .sprLotteryCommission.ContextMenu = Nothing
                        .sprNotInsuranceCommission.ContextMenu = Nothing
                        .sprOtherInterest.ContextMenu = Nothing
                        .sprPointIX.ContextMenu = Nothing
                        .sprPointV.ContextMenu = Nothing
                        .sprPointVI.ContextMenu = Nothing
                        .sprPointVII.ContextMenu = Nothing
                        .sprPointVIII.ContextMenu = Nothing
                        .sprRent.ContextMenu = Nothing
                        .sprSalari.ContextMenu = Nothing
                        .sprTCSScheduleI.ContextMenu = Nothing
                        .sprTCSScheduleII.ContextMenu = Nothing
                        .sprUnits.ContextMenu = Nothing
                    End With

                ' Any other returned string gets full access, the same as "Yes"; a new permission
                ' value needs its own Case to be handled differently.
                Case Else
                    With frmForm13
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With
            End Select

        Else
            ' Security is off or the user is "Admin": the form opens with no permission lookup at
            ' all.
            With frmForm13
                .lblAssesseeNo.Text = lnAssesseeNo
                .Show()
                .BringToFront()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Same flow for frmForm16 under the "Certificate" module; this handler is Public, unlike the
    ''' others, so other code can invoke it directly.
    ''' </summary>
    Public Sub Form16SoftwareToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Form16SoftwareToolStripMenuItem7.Click
        ' As in the other handlers, the MDI parent is set before the lookup, including when access
        ' is then refused.
        frmForm16.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then

            Dim strPermissionStatus As String
            strPermissionStatus = ""

            strPermissionStatus = GetModulePermission("Certificate")

            Select Case strPermissionStatus

                Case "Yes"
                    With frmForm16
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With


                ' No access or an empty answer: message and early return, with the form never
                ' shown.
                Case "No", ""
                    MsgBox("You don't have permission for TDS/TCS Certificate. Contact your Admin User of " & _
                                "e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub

                ' Read-only here only disables eight buttons; this handler sets no sheet to
                ' read-only and clears no context menu.
                Case "Read Only"
                    With frmForm16
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()

                        .btnAutoFillReceiptNo.Enabled = False
                        .btnDeleteAll.Enabled = False
                        .btnDeleteSelected.Enabled = False
                        .btnExportCertificate.Enabled = False
                        .btnGenerateCertificate.Enabled = False
                        .btnNew.Enabled = False
                        .btnPreview.Enabled = False
                        .btnSave.Enabled = False

                    End With

                ' Unrecognised permission values open the certificate form with full access.
                Case Else
                    With frmForm16
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With
            End Select

        Else
            ' Without the permission check the form opens with every button enabled.
            With frmForm16
                .lblAssesseeNo.Text = lnAssesseeNo
                .Show()
                .BringToFront()
            End With

        End If


    End Sub

    ''' <summary>
    ''' Opens frmForm11AFirmRegisteration under "Other Form", the same module name the next two
    ''' handlers check, so one permission setting governs all three forms.
    ''' </summary>
    Private Sub Form11AToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Form11AToolStripMenuItem.Click
        frmForm11AFirmRegisteration.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then

            Dim strPermissionStatus As String
            strPermissionStatus = ""

            ' A single lookup result decides the mode for this form; nothing else in the handler
            ' consults the permission again.
            strPermissionStatus = GetModulePermission("Other Form")

            Select Case strPermissionStatus

                Case "Yes"
                    With frmForm11AFirmRegisteration
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With


                ' Refusal message and return; the form stays hidden.
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of " & _
                                "e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub

                ' Read-only disables three buttons, then locks two sheets and clears their grids'
                ' context menus.
                Case "Read Only"
                    With frmForm11AFirmRegisteration
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                        .btnPreview.Enabled = False
                        .btnPrint.Enabled = False
                        .btnSave.Enabled = False

                        .sprPerticularAppointment_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprPerticularsOfFirm_Sheet1.OperationMode = OperationMode.ReadOnly

                        ' From here to the end of the handler, errors are ignored, so a failing
                        ' ContextMenu assignment does not stop the next one.
                        On Error Resume Next

                        .sprPerticularAppointment.ContextMenu = Nothing
                        .sprPerticularsOfFirm.ContextMenu = Nothing

                    End With

                ' Any other value falls back to full access.
                Case Else
                    With frmForm11AFirmRegisteration
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With
            End Select

        Else
            With frmForm11AFirmRegisteration
                .lblAssesseeNo.Text = lnAssesseeNo
                .Show()
                .BringToFront()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Opens FormNo11FirmRegisteration, also under the "Other Form" module, following the same
    ''' branches as the handler above.
    ''' </summary>
    Private Sub Form11ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Form11ToolStripMenuItem.Click
        FormNo11FirmRegisteration.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then

            Dim strPermissionStatus As String
            strPermissionStatus = ""

            strPermissionStatus = GetModulePermission("Other Form")

            Select Case strPermissionStatus

                Case "Yes"
                    With FormNo11FirmRegisteration
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With


                ' Empty or "No" permission shows the message and exits before the form appears.
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of " & _
                                "e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub

                ' Read-only here disables three buttons and locks a single sheet and its grid's
                ' context menu.
                Case "Read Only"
                    With FormNo11FirmRegisteration
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                        .btnPreview.Enabled = False
                        .btnPrint.Enabled = False
                        .btnSave.Enabled = False

                        .sprPerticularsOfFirm_Sheet1.OperationMode = OperationMode.ReadOnly

                        ' Error suppression covers only the remaining ContextMenu line and the
                        ' rest of the procedure.
                        On Error Resume Next


                        .sprPerticularsOfFirm.ContextMenu = Nothing

                    End With

                ' Unmatched permission strings get the full-access path.
                Case Else
                    With FormNo11FirmRegisteration
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With
            End Select

        Else
            ' Security disabled or Admin user: unrestricted open.
            With FormNo11FirmRegisteration
                .lblAssesseeNo.Text = lnAssesseeNo
                .Show()
                .BringToFront()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Opens frmRegistrationOfFirm under "Other Form", sharing its permission with the two Form 11
    ''' handlers above.
    ''' </summary>
    Private Sub FormRegistrationOFFirm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormRegistrationOFFirm.Click
        frmRegistrationOfFirm.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then

            Dim strPermissionStatus As String
            strPermissionStatus = ""

            strPermissionStatus = GetModulePermission("Other Form")

            Select Case strPermissionStatus

                Case "Yes"
                    With frmRegistrationOfFirm
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With


                ' Access refused: message and return.
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of " & _
                                "e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub

                ' Read-only disables three buttons and locks the two sheets whose grids then lose
                ' their context menus.
                Case "Read Only"
                    With frmRegistrationOfFirm
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                        .btnPreview.Enabled = False
                        .btnPrint.Enabled = False
                        .btnSave.Enabled = False

                        .sprMinor_Sheet1.OperationMode = OperationMode.ReadOnly
                        .sprPartners_Sheet1.OperationMode = OperationMode.ReadOnly

                        ' Errors from the two ContextMenu assignments below are skipped rather
                        ' than raised.
                        On Error Resume Next


                        .sprMinor.ContextMenu = Nothing
                        .sprPartners.ContextMenu = Nothing

                    End With

                ' Other values open the form with full access.
                Case Else
                    With frmRegistrationOfFirm
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With
            End Select

        Else
            ' No permission lookup: full access.
            With frmRegistrationOfFirm
                .lblAssesseeNo.Text = lnAssesseeNo
                .Show()
                .BringToFront()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Opens frmFormAIN under the "AIN Application Form" module.
    ''' </summary>
    Private Sub AINApplicationToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AINApplicationToolStripMenuItem7.Click
        frmFormAIN.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then

            Dim strPermissionStatus As String
            strPermissionStatus = ""

            strPermissionStatus = GetModulePermission("AIN Application Form")

            Select Case strPermissionStatus

                Case "Yes"
                    With frmFormAIN
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With


                ' Empty or "No" result blocks the form with a message.
                Case "No", ""
                    MsgBox("You don't have permission for AIN Application Form. Contact your Admin User of " & _
                                "e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub

                ' Read-only disables five buttons, including btnFillFromMaster, and changes no
                ' grid, so no On Error statement is needed in this branch.
                Case "Read Only"
                    With frmFormAIN
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()

                        .btnFillFromMaster.Enabled = False
                        .btnInstructionAndFOrm.Enabled = False
                        .btnPreview.Enabled = False
                        .btnPrint.Enabled = False
                        .btnSave.Enabled = False

                    End With

                ' Unrecognised permission strings open the AIN form with full access.
                Case Else
                    With frmFormAIN
                        .lblAssesseeNo.Text = lnAssesseeNo
                        .Show()
                        .BringToFront()
                    End With
            End Select

        Else
            ' Security off or Admin user: the form opens with all buttons enabled.
            With frmFormAIN
                .lblAssesseeNo.Text = lnAssesseeNo
                .Show()
                .BringToFront()
            End With

        End If


    End Sub

End Class
