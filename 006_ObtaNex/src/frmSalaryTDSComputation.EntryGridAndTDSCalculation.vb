' Handles the salary TDS entry grid and challan verification for this form. Edits and combo
' choices in sprEntry feed CalculateTDS or CalculateTDSRounded, chosen by TaxPro_TDS.blnRoundTDS.
' Both split the total tax in cell (1,3) into basic tax, surcharge and cess in cells (2,3) to
' (4,3). Choosing a deductee at cell (2,1) fills the PAN, branch, sex, DOB and verification cells
' from dtPAN and colours the PAN cell to show its status. Enter and Tab move through a fixed cell
' order ending at (1,5), which opens a Y/N save prompt answered in txtSave. Challan verification
' reads a chosen CSI file and marks each checked challan row as matched or unmatched.
Imports System.Runtime.InteropServices
Imports RestSharp
Imports Newtonsoft.Json

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves focus forward after a combo closes: (2,1) goes to (3,1), (0,3) to (1,3) and (0,5) to
    ''' (1,5). sprEntry_KeyDown does not handle these combo cells, so this handler completes the
    ''' navigation order.
    ''' </summary>
    Private Sub sprEntry_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp
        On Error GoTo err_Renamed
        ' While blnShowTransaction is True, grid events change nothing, so the cell values already
        ' shown stay as they are.
        If blnShowTransaction Then Exit Sub
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 2
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                End Select

            Case 3
                Select Case e.Row
                    Case 0
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                End Select
            Case 5
                Select Case e.Row
                    Case 0
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                End Select

        End Select
ErrorHandlerExit:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : sprEntry_ComboCloseUp " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrorHandlerExit
    End Sub

    ''' <summary>
    ''' Cell (2,1) picks a deductee, refills the deductee cells and recomputes tax. Other column-1
    ''' combos and any row-4 combo refresh only the reason and certificate. Combos at (0,5) and
    ''' (0,3) only recompute tax.
    ''' </summary>
    Private Sub sprEntry_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        On Error GoTo err_Renamed
        If blnShowTransaction Then Exit Sub
        If e.Column = 1 And e.Row = 2 Then
            Dim lngID As Long
            ' Val turns a non-numeric or empty editor value into 0. That skips the lookup, but the
            ' reason refresh and tax recalculation below still run.
            lngID = Val(sprEntry_Sheet1.Cells(2, 1).Editor.GetEditorValue)
            If lngID > 0 Then
                ' Each field below runs the same ID filter again and reads the first matching row.
                ' A DBNull field becomes an empty string before it is written to the grid.
                If dtPAN.Select("ID=" & lngID.ToString).Length > 0 Then
                    sprEntry_Sheet1.Cells(2, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0)("PAN")), "", dtPAN.Select("ID=" & lngID.ToString)(0)("PAN"))
                    sprEntry_Sheet1.Cells(4, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0)("Branch")), "", dtPAN.Select("ID=" & lngID.ToString)(0)("Branch"))
                    sprEntry_Sheet1.Cells(3, 7).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0)("Sex")), "", dtPAN.Select("ID=" & lngID.ToString)(0)("Sex"))
                    sprEntry_Sheet1.Cells(4, 7).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0)("DOB")), "", dtPAN.Select("ID=" & lngID.ToString)(0)("DOB"))
                    ' DeducteeID is copied into (3,1) only when it is numeric. Otherwise (3,1)
                    ' keeps its previous text.
                    If IsNumeric(IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0)("DeducteeID")), "", dtPAN.Select("ID=" & lngID.ToString)(0)("DeducteeID"))) Then _
                    sprEntry_Sheet1.Cells(3, 1).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0)("DeducteeID")), "", dtPAN.Select("ID=" & lngID.ToString)(0)("DeducteeID"))
                    ' The verified flag in (3,5) is overwritten only for Original returns or Add
                    ' mode. In other cases its existing value drives the PAN checks below.
                    If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                        sprEntry_Sheet1.Cells(3, 5).Text = IIf(Val(IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0)("PANVerified")), "", dtPAN.Select("ID=" & lngID.ToString)(0)("PANVerified"))) = 1, "Y", "N")
                    End If
                    Dim strPANRemark As String
                    strPANRemark = sprEntry_Sheet1.Cells(2, 5).Text
                    ' The PAN cell is classified in order. A placeholder remark or an empty PAN
                    ' gets the partial-match colour and the higher-rate reason. A flag of N or
                    ' empty goes through the format and existence checks. A flag of Y gets the
                    ' match colour and the reason is cleared.
                    If strPANRemark = "PANAPPLIED" Or strPANRemark = "PANINVALID" Or strPANRemark = "PANNOTAVBL" Or strPANRemark = "" Then
                        If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                            sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                            sprEntry_Sheet1.Cells(0, 5).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                        End If
                    ElseIf sprEntry_Sheet1.Cells(3, 5).Text = "N" Or sprEntry_Sheet1.Cells(3, 5).Text = "" Then
                        If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                            ' When CheckPan accepts the PAN but chkValidatePAN is unchecked, the
                            ' colour, flag and reason all stay unchanged.
                            If CheckPan(sprEntry_Sheet1.Cells(2, 5).Text.Trim.ToUpper) = False Then
                                sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                            Else
                                If chkValidatePAN.Checked Then
                                    ' A PAN confirmed by CheckPANExist is marked verified: the
                                    ' flag becomes Y, the reason in (0,5) is cleared and the match
                                    ' colour is set.
                                    If Not PANValidation.CheckPANExist(sprEntry_Sheet1.Cells(2, 5).Text.Trim.ToUpper) Then
                                        sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                                    Else
                                        sprEntry_Sheet1.Cells(3, 5).Text = "Y"
                                        sprEntry_Sheet1.Cells(0, 5).Text = ""
                                        sprEntry_Sheet1.Cells(2, 5).BackColor = lblMatch.BackColor
                                    End If
                                End If
                            End If
                        End If
                    ElseIf sprEntry_Sheet1.Cells(3, 5).Text = "Y" Then
                        If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                            sprEntry_Sheet1.Cells(0, 5).Text = ""
                            sprEntry_Sheet1.Cells(2, 5).BackColor = lblMatch.BackColor
                        End If
                    End If

                Else
                    ' The ID has no dtPAN row. PAN and branch are cleared and the higher-rate
                    ' reason is set, while sex, DOB, DeducteeID and the flag keep their earlier
                    ' values.
                    sprEntry_Sheet1.Cells(2, 5).Text = ""
                    sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                    sprEntry_Sheet1.Cells(0, 5).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                    sprEntry_Sheet1.Cells(4, 5).Text = ""
                End If
            End If
            ' Runs for every deductee choice, whether or not a row was found, so the reason and
            ' tax split always follow the current selection.
            PopulateReasonCertificateNo()
            If TaxPro_TDS.blnRoundTDS Then
                CalculateTDSRounded()
            Else
                CalculateTDS()
            End If
        ElseIf e.Column = 1 Or e.Row = 4 Then
            PopulateReasonCertificateNo()
        ElseIf e.Column = 5 And e.Row = 0 Then
            If TaxPro_TDS.blnRoundTDS Then
                CalculateTDSRounded()
            Else
                CalculateTDS()
            End If
        ElseIf e.Column = 3 And e.Row = 0 Then
            If TaxPro_TDS.blnRoundTDS Then
                CalculateTDSRounded()
            Else
                CalculateTDS()
            End If
        End If
ErrorHandlerExit:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : sprEntry_ComboSelChange " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrorHandlerExit
    End Sub
    Private Sub sprEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEntry.KeyDown
        On Error GoTo err_Renamed
        ' Other keys fall through untouched. Combo cells skipped here are advanced by
        ' sprEntry_ComboCloseUp instead.
        If e.KeyCode = Windows.Forms.Keys.Enter Or e.KeyCode = Windows.Forms.Keys.Tab Then
            Select Case sprEntry_Sheet1.ActiveColumnIndex
                Case 1
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 0, 1
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        ' After DeducteeID in (3,1), row 4 is skipped and focus jumps to (5,1).
                        ' From (5,1) it moves to the tax column at (1,3).
                        Case 3
                            sprEntry_Sheet1.SetActiveCell(5, 1)
                        Case 5
                            sprEntry_Sheet1.SetActiveCell(1, 3)
                    End Select
                Case 3
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 1
                            sprEntry_Sheet1.SetActiveCell(0, 5)
                        Case 2, 3, 4
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 5
                            ' The last tax row jumps to (0,5), so focus enters the next column at
                            ' its top cell.
                            sprEntry_Sheet1.SetActiveCell(0, 5)
                    End Select
                Case 5
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 1
                            ' The save prompt has a fixed size and position. The grid is disabled
                            ' so keystrokes go to txtSave until Y, N or Escape re-enables it.
                            grpSaveTransaction.Visible = True
                            grpSaveTransaction.Left = 333
                            grpSaveTransaction.Top = 80
                            grpSaveTransaction.Width = 240
                            grpSaveTransaction.Height = 90
                            grpSaveTransaction.BringToFront()
                            sprEntry.Enabled = False
                            txtSave.Text = ""
                            grpSaveTransaction.Focus()
                            txtSave.Focus()
                    End Select

            End Select
        End If
ErrorHandlerExit:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : sprEntry_KeyDown " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrorHandlerExit
    End Sub
    ''' <summary>
    ''' Y saves through btnF5_Click and then closes the prompt. N or Escape closes it without
    ''' saving, and any other key leaves it open. If btnF5_Click raises an error, the message is
    ''' shown and the jump to the exit label skips the lines that hide the prompt and re-enable the
    ''' grid.
    ''' </summary>
    Private Sub txtSave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSave.KeyDown
        On Error GoTo err_Renamed
        If e.KeyCode = Windows.Forms.Keys.Y Then
            btnF5_Click(sender, e)
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        ElseIf e.KeyCode = Windows.Forms.Keys.N Or e.KeyCode = Windows.Forms.Keys.Escape Then
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        End If
ErrorHandlerExit:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : txtSave_KeyDown " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrorHandlerExit
    End Sub
 
    ''' <summary>
    ''' Editing (0,1) on an Original return copies the value into (1,1) and refreshes the reason and
    ''' certificate. Editing column 3, rows 0 to 4, recomputes the tax split on each edit change.
    ''' </summary>
    Private Sub sprEntry_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.EditChange
        On Error GoTo err_Renamed
        If blnShowTransaction Then Exit Sub
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 0
                        If cboReturnType.Text = "Original" Then
                            sprEntry_Sheet1.Cells(1, e.Column).Text = sprEntry_Sheet1.Cells(0, e.Column).Text
                            PopulateReasonCertificateNo()
                        End If
                End Select
            Case 3
                Select Case e.Row
                    Case 0, 1, 2, 3, 4
                        If TaxPro_TDS.blnRoundTDS Then
                            CalculateTDSRounded()
                        Else
                            CalculateTDS()
                        End If
                End Select
        End Select
ErrorHandlerExit:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : sprEntry_EditChange " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrorHandlerExit
    End Sub
    ''' <summary>
    ''' Splits the total tax in (1,3) into basic tax, surcharge and cess, each rounded to 2
    ''' decimals. The branch depends on (0,3) being exactly "Yes" or "No"; any other text leaves
    ''' cells (2,3) to (4,3) unchanged.
    ''' </summary>
    Private Sub CalculateTDS()
        On Error GoTo err_Renamed
        Dim dblIncome, dblTax, dblBasicTax, dblSurcharge, dblEduCess As Double
        dblIncome = 0
        dblTax = 0
        dblBasicTax = 0
        dblSurcharge = 0
        If sprEntry_Sheet1.Cells(0, 3).Text = "Yes" Then
            ' The year is compared as text. A label in the same format at or after "2018-2019"
            ' takes the 4% cess rates, and an earlier one takes 3%.
            If lblFY.Text >= "2018-2019" Then
                dblIncome = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 2)
                dblTax = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 2)
                ' 114.4 equals 100 × 1.10 × 1.04, so this division undoes the 10% surcharge and
                ' the 4% cess. Example: tax 1144 gives basic 1000, surcharge 100 and cess 44,
                ' which add back to 1144.
                dblBasicTax = Math.Round(dblTax / 114.4 * 100, 2)
                dblSurcharge = Math.Round(dblBasicTax * (10 / 100), 2)
                dblEduCess = Math.Round((dblBasicTax + dblSurcharge) * (4 / 100), 2)
                sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(dblBasicTax, 2)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblSurcharge, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblEduCess, 2)

            Else
                dblIncome = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 2)
                dblTax = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 2)
                ' 113.3 equals 100 × 1.10 × 1.03. Example: tax 1133 gives basic 1000, surcharge
                ' 100 and cess 33.
                dblBasicTax = Math.Round(dblTax / 113.3 * 100, 2)
                dblSurcharge = Math.Round(dblBasicTax * (10 / 100), 2)
                dblEduCess = Math.Round((dblBasicTax + dblSurcharge) * (3 / 100), 2)
                sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(dblBasicTax, 2)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblSurcharge, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblEduCess, 2)
            End If


        ElseIf sprEntry_Sheet1.Cells(0, 3).Text = "No" Then
            If lblFY.Text >= "2018-2019" Then
                dblIncome = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 2)
                dblTax = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 2)
                ' No surcharge in this branch, and 104 equals 100 × 1.04. Example: tax 1040 gives
                ' basic 1000 and cess 40.
                dblBasicTax = Math.Round(dblTax / 104 * 100, 2)
                dblSurcharge = 0
                dblEduCess = Math.Round((dblBasicTax + dblSurcharge) * (4 / 100), 2)
                ' Any rounding gap between basic plus cess and the entered tax is added to basic,
                ' so the written parts always sum to dblTax. Only the "No" branches do this.
                If dblBasicTax + dblEduCess <> dblTax Then
                    dblBasicTax = dblBasicTax + dblTax - (dblBasicTax + dblEduCess)
                End If
                sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(dblBasicTax, 2)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblSurcharge, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblEduCess, 2)
            Else
                dblIncome = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 2)
                dblTax = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 2)
                ' 103 equals 100 × 1.03. Example: tax 1030 gives basic 1000 and cess 30, and the
                ' check below then finds no gap.
                dblBasicTax = Math.Round(dblTax / 103 * 100, 2)
                dblSurcharge = 0
                dblEduCess = Math.Round((dblBasicTax + dblSurcharge) * (3 / 100), 2)
                If dblBasicTax + dblEduCess <> dblTax Then
                    dblBasicTax = dblBasicTax + dblTax - (dblBasicTax + dblEduCess)
                End If
                sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(dblBasicTax, 2)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblSurcharge, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblEduCess, 2)

            End If
        End If
ErrorHandlerExit:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : CalculateTDS " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrorHandlerExit
    End Sub
    ''' <summary>
    ''' Same split as CalculateTDS, but the input tax and every part are rounded to whole units.
    ''' </summary>
    Private Sub CalculateTDSRounded()
        On Error GoTo err_Renamed
        Dim dblIncome, dblTax, dblBasicTax, dblSurcharge, dblEduCess As Double
        dblIncome = 0
        dblTax = 0
        dblBasicTax = 0
        dblSurcharge = 0
        If sprEntry_Sheet1.Cells(0, 3).Text = "Yes" Then
            If lblFY.Text >= "2018-2019" Then
                dblIncome = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 0)
                dblTax = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 0)
                ' Example: tax 500 gives 500 / 1.144 = 437.06, rounded to basic 437. Surcharge is
                ' 43.7, rounded to 44. Cess is 481 × 0.04 = 19.24, rounded to 19. The parts 437 +
                ' 44 + 19 add up to 500.
                dblBasicTax = Math.Round(dblTax / 114.4 * 100, 0)
                dblSurcharge = Math.Round(dblBasicTax * (10 / 100), 0)
                dblEduCess = Math.Round((dblBasicTax + dblSurcharge) * (4 / 100), 0)
                sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(dblBasicTax, 0)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblSurcharge, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblEduCess, 0)
            Else
                dblIncome = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 0)
                dblTax = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 0)
                dblBasicTax = Math.Round(dblTax / 113.3 * 100, 0)
                dblSurcharge = Math.Round(dblBasicTax * (10 / 100), 0)
                dblEduCess = Math.Round((dblBasicTax + dblSurcharge) * (3 / 100), 0)
                sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(dblBasicTax, 0)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblSurcharge, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblEduCess, 0)
            End If
        ElseIf sprEntry_Sheet1.Cells(0, 3).Text = "No" Then
            If lblFY.Text >= "2018-2019" Then
                dblIncome = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 0)
                dblTax = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 0)
                dblBasicTax = Math.Round(dblTax / 104 * 100, 0)
                dblSurcharge = 0
                dblEduCess = Math.Round((dblBasicTax + dblSurcharge) * (4 / 100), 0)
                ' Math.Round uses banker's rounding by default. Example: tax 13 gives basic 12.5,
                ' rounded to 12, and cess 0.48, rounded to 0. The sum 12 differs from 13, so basic
                ' is raised to 13 with cess 0.
                If dblBasicTax + dblEduCess <> dblTax Then
                    dblBasicTax = dblBasicTax + dblTax - (dblBasicTax + dblEduCess)
                End If
                sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(dblBasicTax, 0)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblSurcharge, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblEduCess, 0)
            Else
                dblIncome = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 0)
                dblTax = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 0)
                dblBasicTax = Math.Round(dblTax / 103 * 100, 0)
                dblSurcharge = 0
                dblEduCess = Math.Round((dblBasicTax + dblSurcharge) * (3 / 100), 0)
                If dblBasicTax + dblEduCess <> dblTax Then
                    dblBasicTax = dblBasicTax + dblTax - (dblBasicTax + dblEduCess)
                End If
                sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(dblBasicTax, 0)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblSurcharge, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblEduCess, 0)
            End If
        End If
ErrorHandlerExit:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : CalculateTDSRounded " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrorHandlerExit
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A DEMO_EXPIRED license stops verification before any file is chosen. Otherwise the chosen
    ''' CSI path goes to MarkUnmatchChallan and then CheckTANName. chkBox comes back True only when
    ''' no checked row is unmatched. Errors here end the handler without a message.
    ''' </summary>
    Private Sub btnVerifyChallan_Click(sender As Object, e As EventArgs) Handles btnVerifyChallan.Click
        Dim strCINPath As String
        Dim chkBox As Boolean

        On Error GoTo err_Renamed
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Example Software Ltd, Sampletown. 555-0100, 555-0199", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim OFD As New OpenFileDialog()

        OFD.Filter = "Challam Files (*.csi)| *.csi"
        OFD.FilterIndex = 1
        ' The dialog result is not read. On cancel, FileName is empty, so MarkUnmatchChallan
        ' returns at once, chkBox stays False and no success message appears, but CheckTANName
        ' still runs with the empty path.
        OFD.ShowDialog()

        strCINPath = OFD.FileName

        MarkUnmatchChallan(strCINPath, chkBox)
        CheckTANName(strCINPath, False)
        If chkBox Then
            MsgBox("Challan Validation Successful. All Challans are valid against the CSI file given", MsgBoxStyle.Information)
        End If


ErrorHandlerExit:
        Exit Sub

err_Renamed:
        Resume ErrorHandlerExit
    End Sub

    ''' <summary>
    ''' Walks the non-empty challan rows and checks only rows whose column-11 text starts with "C".
    ''' Each is sent to PAN.CheckChallan with the TAN from frmAssesseeIndex, collection number,
    ''' ddMMyyyy date, verification number and total amount. Column 0 gets "M" or "U" and the row
    ''' gets the matching colour.
    ''' </summary>
    Sub MarkUnmatchChallan(ByVal strCINPath As String, Optional ByRef blnSuccessful As Boolean = False)
        ' An empty path returns before the error handler is set and before timerChallan is
        ' disabled at the exit label.
        If strCINPath = "" Then Exit Sub
        On Error GoTo err_Renamed
        Dim chrPath As String
        Dim lngUnMatch As Long = 0
        Dim dblTotalAmount As Double
        Dim strBSRCode As String, strChallanCollNo As String, strVerificationNo As String, strChallanDate As String
        Dim lngI As Integer
        Dim strType As String

        chrPath = strCINPath
        For lngI = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            Dim blnMatch As Boolean = False
            dblTotalAmount = Val(sprChallan_Sheet1.Cells(lngI, 10).Value)
            strBSRCode = sprChallan_Sheet1.Cells(lngI, 11).Text
            strChallanCollNo = sprChallan_Sheet1.Cells(lngI, 12).Text
            strVerificationNo = sprChallan_Sheet1.Cells(lngI, 13).Text
            strType = sprChallan_Sheet1.Cells(lngI, 2).Text
            If Microsoft.VisualBasic.Left(strBSRCode, 1) = "C" Then
                ' On a checked row, a date that CDate cannot parse raises an error, which ends the
                ' loop. Later rows stay unchecked and blnSuccessful stays False.
                strChallanDate = CDate(sprChallan_Sheet1.Cells(lngI, 14).Text).ToString("ddMMyyyy")
                ' Original returns check every "C" row. Correction returns check only rows whose
                ' column-2 type is ADD or UPDATE, and other rows keep their earlier mark and
                ' colour.
                If (cboReturnType.Text = "Original") Then
                    blnMatch = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, chrPath, strChallanCollNo, strChallanDate, strVerificationNo, dblTotalAmount)
                    If blnMatch = True Then
                        sprChallan_Sheet1.Rows(lngI).BackColor = lblMatch.BackColor
                        sprChallan_Sheet1.Cells(lngI, 0).Text = "M"
                    Else
                        lngUnMatch = lngUnMatch + 1
                        sprChallan_Sheet1.Rows(lngI).BackColor = lblUnmatch.BackColor
                        sprChallan_Sheet1.Cells(lngI, 0).Text = "U"
                    End If
                ElseIf Trim(UCase(strType)) = "ADD" Or Trim(UCase(strType)) = "UPDATE" Then
                    blnMatch = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, chrPath, strChallanCollNo, strChallanDate, strVerificationNo, dblTotalAmount)
                    ' The unmatched colour is set first and replaced on a match, so the final
                    ' result is the same as in the Original branch.
                    sprChallan_Sheet1.Rows(lngI).BackColor = lblUnmatch.BackColor
                    If blnMatch = True Then
                        sprChallan_Sheet1.Cells(lngI, 0).Text = "M"
                        sprChallan_Sheet1.Rows(lngI).BackColor = lblMatch.BackColor
                    Else
                        lngUnMatch = lngUnMatch + 1
                        sprChallan_Sheet1.Cells(lngI, 0).Text = "U"
                        sprChallan_Sheet1.Rows(lngI).BackColor = lblUnmatch.BackColor
                    End If
                End If
            End If

        Next

        ' blnSuccessful becomes True only with zero unmatched rows. That includes the case where
        ' no row was checked at all, for example when no column-11 text starts with "C".
        If lngUnMatch > 0 Then
            MsgBox(lngUnMatch & " Challan in your Challan Details not matches with Challan CSI File. Please check it.")
        Else
            blnSuccessful = True
        End If
ErrorHandlerExit:
        ' Every exit through this label disables timerChallan, whether the method finished
        ' normally or came from the error handler.
        timerChallan.Enabled = False
        Exit Sub
err_Renamed:
        MsgBox("frmSalaryTDSComputation - MarkUnmatchChallan :" & vbCrLf & Err.Description)
        Resume ErrorHandlerExit
    End Sub

    ''' <summary>
    ''' Saving challans is handed to SaveChallanDetails unchanged, without any verification step
    ''' first.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveChallanDetails()
    End Sub

End Class
