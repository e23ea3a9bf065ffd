' Written from the grid's layout and the models in Form 140 and Form 143 (no file of this form
' held them): choosing a deductee in the entry grid fills its PAN, status, residential status,
' branch, PAN flag and deductee code from the deductee list (dtPAN); choosing the nature of
' payment fills the section code; both then take the rate and compute the tax. Closing a list
' moves to the next input cell.
Partial Public Class frm144_NonSalaryNonResidence

    ''' <summary>
    ''' Only closing a list in column 1 rows 2 or 3, or column 3 row 1, moves the active cell one
    ''' row down in the same column. The move is taken from the active row, not from e.Row. Nothing
    ''' moves while a transaction is being shown.
    ''' </summary>
    Private Sub sprEntry_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp
        If blnShowTransaction Then Exit Sub
        If e.Column = 1 AndAlso (e.Row = 2 Or e.Row = 3) Then
            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
        ElseIf e.Column = 3 AndAlso e.Row = 1 Then
            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
        End If
    End Sub

    Private Sub sprEntry_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        ' dblRate receives the rate from GetTDSTCSRate further down.
        Dim dblRate As Double, blnNoSC As Boolean
        ' Any runtime error jumps to L2, which shows the message and leaves through L1.
        On Error GoTo L2
        If blnShowTransaction Then Exit Sub

        If e.Column = 1 And e.Row = 2 Then
            ' Val gives 0 for an empty or non-numeric selection. That value takes the Else branch,
            ' which clears the deductee cells.
            Dim myID As Long = Val(sprEntry_Sheet1.Cells(2, 1).Editor.GetEditorValue)
            If myID > 0 AndAlso dtPAN.Select("ID=" & myID.ToString).Length > 0 Then
                Dim row As DataRow = dtPAN.Select("ID=" & myID.ToString)(0)
                ' DBNull values become "" so each cell always gets text.
                sprEntry_Sheet1.Cells(3, 5).Text = IIf(IsDBNull(row("PAN")), "", row("PAN"))
                sprEntry_Sheet1.Cells(5, 7).Text = IIf(IsDBNull(row("Status")), "", row("Status"))
                sprEntry_Sheet1.Cells(6, 7).Text = IIf(IsDBNull(row("ResStatus")), "", row("ResStatus"))
                sprEntry_Sheet1.Cells(7, 7).Text = IIf(IsDBNull(row("Branch")), "", row("Branch"))
                ' The PAN flag is set only for an original return or in Add mode. Otherwise the
                ' flag already in the cell is kept.
                If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                    sprEntry_Sheet1.Cells(3, 7).Text = IIf(Val(IIf(IsDBNull(row("PANVerified")), "", row("PANVerified"))) = 1, "Y", "N")
                End If
                ' A placeholder or empty PAN counts as no usable PAN. The cell is highlighted and,
                ' when the return type or mode allows, the reason is set to C.
                Select Case sprEntry_Sheet1.Cells(3, 5).Text
                    Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                        If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                            sprEntry_Sheet1.Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                            sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                        End If
                        If sprEntry_Sheet1.Cells(5, 7).Text <> "" Then
                            ' The deductee code is "1" when the status contains "Company" and "2"
                            ' otherwise. For example, "Domestic Company" gives "1".
                            sprEntry_Sheet1.Cells(1, 7).Text = IIf(sprEntry_Sheet1.Cells(5, 7).Text.Contains("Company"), "1", "2")
                        End If
                    Case Else
                        ' An unverified PAN is checked with CheckPan. If it passes, a C reason is
                        ' cleared. If it fails, the cell is highlighted. If it passes and
                        ' chkValidatePAN is ticked, CheckPANExist decides between the highlight
                        ' colour and a "Y" flag with the match colour.
                        If sprEntry_Sheet1.Cells(3, 7).Text = "N" Or sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                            If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                If CheckPan(sprEntry_Sheet1.Cells(3, 5).Text.Trim.ToUpper) AndAlso sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then sprEntry_Sheet1.Cells(1, 3).Text = ""
                                If Not CheckPan(sprEntry_Sheet1.Cells(3, 5).Text.Trim.ToUpper) Then
                                    sprEntry_Sheet1.Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                                ElseIf chkValidatePAN.Checked Then
                                    If Not PANValidation.CheckPANExist(sprEntry_Sheet1.Cells(3, 5).Text.Trim.ToUpper) Then
                                        sprEntry_Sheet1.Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                                    Else
                                        sprEntry_Sheet1.Cells(3, 7).Text = "Y"
                                        sprEntry_Sheet1.Cells(3, 5).BackColor = lblMatch.BackColor
                                    End If
                                End If
                            End If
                        ElseIf sprEntry_Sheet1.Cells(3, 7).Text = "Y" And (cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add") Then
                            sprEntry_Sheet1.Cells(1, 3).Text = ""
                            sprEntry_Sheet1.Cells(3, 5).BackColor = lblMatch.BackColor
                        End If
                        ' The length check keeps Substring in range. The fourth character decides
                        ' the code, so "ABCCD1234E" gives "1".
                        If sprEntry_Sheet1.Cells(3, 5).Text.Length >= 10 Then
                            sprEntry_Sheet1.Cells(1, 7).Text = IIf(sprEntry_Sheet1.Cells(3, 5).Text.Substring(3, 1) = "C", "1", "2")
                        End If
                End Select
            Else
                ' With no matching deductee, every filled cell is cleared, the reason becomes C
                ' and the code becomes "2".
                sprEntry_Sheet1.Cells(3, 5).Text = ""
                sprEntry_Sheet1.Cells(3, 7).Text = ""
                sprEntry_Sheet1.Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                sprEntry_Sheet1.Cells(5, 7).Text = ""
                sprEntry_Sheet1.Cells(6, 7).Text = ""
                sprEntry_Sheet1.Cells(7, 7).Text = ""
                sprEntry_Sheet1.Cells(1, 7).Text = "2"
            End If
        ElseIf e.Column = 1 And e.Row = 3 Then
            ' The section code is the first four characters of the editor value. For example,
            ' "ABCD-xyz" gives "ABCD".
            sprEntry_Sheet1.Cells(1, 9).Text = Strings.Left(sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue().ToString, 4)
            sprEntry_Sheet1.Cells(1, 3).Text = ""
        Else
            ' Other lists leave the rate and the tax untouched.
            Exit Sub
        End If
        ' The rate lookup, the tax and the totals as the grid's amount cell runs them (sprEntry_EditChange).
        blnSC = False
        blnEC = False
        dblSCRate = 0
        GetTDSTCSRate(lblFY.Text, sprEntry_Sheet1.Cells(1, 9).Text, sprEntry_Sheet1.Cells(3, 5).Text.Trim, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text.Trim, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblRate, "", blnNoSC, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(6, 7).Text, blnEC, blnSC, dblSCRate, "27Q", sprEntry_Sheet1.Cells(3, 1).Text.Trim, sprEntry_Sheet1.Cells(0, 1).Text)
        PopulateReasonCertificateNo()
        ' On a revised return with reason C, the rate cell keeps its value. Otherwise the rate is
        ' rounded to four places, so 20.60123 becomes "20.6012".
        If Not (cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C")) Then
            sprEntry_Sheet1.Cells(7, 1).Text = CStr(Math.Round(dblRate, 4))
        End If
        If blnRoundTDS Then
            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
        Else
            CalculateTDS(blnEC, blnSC, dblSCRate)
        End If
        ' The total of column 3 rows 3–5 goes to row 6. The amount less that total goes to row 7.
        ' For example, 10000 with parts 1000, 0 and 40 gives 1040 and 8960.
        sprEntry_Sheet1.Cells(6, 3).Value = Val(sprEntry_Sheet1.Cells(3, 3).Value) + Val(sprEntry_Sheet1.Cells(4, 3).Value) + Val(sprEntry_Sheet1.Cells(5, 3).Value)
        sprEntry_Sheet1.Cells(7, 3).Value = Val(sprEntry_Sheet1.Cells(5, 1).Value) - Val(sprEntry_Sheet1.Cells(6, 3).Value)
        ' The flag is "Y" only when row 3 of column 3 holds a positive value.
        If Val(sprEntry_Sheet1.Cells(3, 3).Value) > 0 Then
            sprEntry_Sheet1.Cells(2, 11).Text = "Y"
        Else
            sprEntry_Sheet1.Cells(2, 11).Text = "N"
        End If
L1:
        Exit Sub
L2:
        MsgBox("frm144_NonSalaryNonResidence - sprEntry_ComboSelChange : " & Err.Description)
        ' Resume clears the error state and exits through L1.
        Resume L1
    End Sub
End Class
