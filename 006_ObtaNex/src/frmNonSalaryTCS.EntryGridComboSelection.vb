' Reacts to combo selections in the entry grid and keeps the dependent cells and the computed rate
' in step. Picking a party in row 2 does several things in turn: it copies that party's PAN,
' status, residential status and branch from dtPAN, checks and colours the PAN, sets the reason
' text and a type code, then looks up a rate. Picking a code in row 3 copies it to cell (5,7) and
' repeats the rate lookup, while changing the row 4 surcharge combo only resets the surcharge
' flags. Every path ends in CalculateTDSRounded or CalculateTDS, chosen by blnRoundTDS. The
' form-level blnEC, blnSC and dblSCRate carry the surcharge state from the lookup to that
' calculation.
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the cell whose combo changed: row 2 column 1, row 3 column 1, or row 4 column
    ''' 2; a change anywhere else does nothing. Any runtime error jumps to ErrPart and leaves, so
    ''' cells already written before the error keep their new values.
    ''' </summary>
    Private Sub sprEntry_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        Dim dblCurTDS As Double
        Dim blnMarriedFemale As Boolean
        Dim blnAddtionlCondition As Boolean
        Dim lngID As Long
        On Error GoTo ErrPart

        ' When blnShowTransaction is True the handler returns at once, leaving every cell, flag
        ' and amount as it was.
        If blnShowTransaction = True Then Exit Sub
        If (e.Column = 1 And e.Row = 2) = True Then
            ' Val turns the editor value into a number, so a blank or non-numeric choice gives 0.
            ' That skips the party lookup but still runs the rate lookup and recalculation below.
            lngID = Val(sprEntry_Sheet1.Cells(2, 1).Editor.GetEditorValue)
            If lngID > 0 Then
                ' When the ID has no row in dtPAN, the Else branch clears the party cells and
                ' treats the PAN as missing.
                If dtPAN.Select("ID=" & lngID.ToString).Length > 0 Then
                    ' Each field repeats the same Select on dtPAN; a DBNull value becomes an empty
                    ' string, so later text tests see "" rather than a null.
                    sprEntry_Sheet1.Cells(4, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("PAN")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("PAN"))
                    sprEntry_Sheet1.Cells(2, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("Status")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("Status"))
                    sprEntry_Sheet1.Cells(3, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("ResStatus")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("ResStatus"))
                    sprEntry_Sheet1.Cells(5, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("Branch")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("Branch"))
                    ' The verified flag is refreshed from dtPAN only for an original return or in
                    ' Add mode, otherwise (3,7) keeps its value. A PANVerified of 1 gives "Y";
                    ' anything else, including null, gives "N".
                    If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                        sprEntry_Sheet1.Cells(3, 7).Text = IIf(Val(IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("PANVerified")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("PANVerified"))) = 1, "Y", "N")
                    End If
                    ' The surcharge combo in (4,2) is editable only when the status is exactly
                    ' "Foreign Company".
                    If sprEntry_Sheet1.Cells(2, 5).Text = "Foreign Company" Then
                        sprEntry_Sheet1.Cells(4, 2).Locked = False
                    Else
                        sprEntry_Sheet1.Cells(4, 2).Locked = True
                    End If

                    ' The three placeholder words and an empty PAN are handled as no PAN; any
                    ' other text is handled as a real PAN to be checked.
                    Select Case sprEntry_Sheet1.Cells(4, 5).Text
                        Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                            If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                ' lblPartialMAtch's back colour marks the PAN cell as unconfirmed,
                                ' and lblMatch's colour marks it as confirmed.
                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                                ' lblFY.Text is compared as a string; with the same "yyyy-yyyy"
                                ' form this orders by the first year, e.g. "2019-2020" >=
                                ' "2017-2018" is True.
                                If lblFY.Text >= "2017-2018" Then
                                    sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                                End If
                            End If
                            ' With no PAN, the type code in (1,7) comes from the status text
                            ' instead; an empty status leaves (1,7) unchanged.
                            If sprEntry_Sheet1.Cells(2, 5).Text = "" Then
                            Else
                                If lblFY.Text >= "2023-2024" Then
                                    ' From 2023-2024 the first matching word wins in this order,
                                    ' so a status containing both "Company" and "Firm" gets "1",
                                    ' and no match gives "10". Before that year only "Company"
                                    ' versus everything else is distinguished.
                                    If sprEntry_Sheet1.Cells(2, 5).Text.Contains("Company") Then
                                        sprEntry_Sheet1.Cells(1, 7).Text = "1"
                                    ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("Individual") Then
                                        sprEntry_Sheet1.Cells(1, 7).Text = "2"
                                    ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("HUF") Then
                                        sprEntry_Sheet1.Cells(1, 7).Text = "3"
                                    ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("AOP") Then
                                        sprEntry_Sheet1.Cells(1, 7).Text = "4"
                                    ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("Society") Then
                                        sprEntry_Sheet1.Cells(1, 7).Text = "6"
                                    ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("Firm") Then
                                        sprEntry_Sheet1.Cells(1, 7).Text = "7"
                                    ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("BOI") Then
                                        sprEntry_Sheet1.Cells(1, 7).Text = "8"
                                    ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("Artificial Juridical Person") Then
                                        sprEntry_Sheet1.Cells(1, 7).Text = "9"
                                    Else
                                        sprEntry_Sheet1.Cells(1, 7).Text = "10"
                                    End If
                                Else
                                    If sprEntry_Sheet1.Cells(2, 5).Text.Contains("Company") Then
                                        sprEntry_Sheet1.Cells(1, 7).Text = "1"
                                    Else
                                        sprEntry_Sheet1.Cells(1, 7).Text = "2"
                                    End If
                                End If
                            End If
                        Case Else
                            ' An unverified PAN ("N" or blank) is checked for format with
                            ' CheckPan, and then for existence with PANValidation.CheckPANExist
                            ' only if chkValidatePAN is ticked. Only a PAN passing both checks
                            ' becomes "Y" and is coloured as matched; a valid format with the box
                            ' unticked leaves the colour as it was. A valid format also clears a
                            ' reason starting with "C".
                            If sprEntry_Sheet1.Cells(3, 7).Text = "N" Or sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                                If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                    If CheckPan(sprEntry_Sheet1.Cells(4, 5).Text.Trim.ToUpper) = False Then
                                        sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                                    Else
                                        If sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then sprEntry_Sheet1.Cells(1, 3).Text = ""
                                        If chkValidatePAN.Checked = True Then
                                            If PANValidation.CheckPANExist(sprEntry_Sheet1.Cells(4, 5).Text.Trim.ToUpper) = False Then
                                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                                            Else
                                                sprEntry_Sheet1.Cells(3, 7).Text = "Y"
                                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' An already verified PAN clears the reason and is coloured as
                                ' matched, again only for an original return or Add mode.
                                If sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                                    If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                        sprEntry_Sheet1.Cells(1, 3).Text = ""
                                        sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                                    End If
                                End If
                            End If

                            ' For a PAN of at least 10 characters, the fourth character (index 3)
                            ' sets the type code, e.g. "ABCPX1234Z" has "P" and gives "2" from
                            ' 2023-2024. Unlisted letters give "10", before 2023-2024 only "C"
                            ' gives "1", and a shorter PAN leaves (1,7) unchanged.
                            If sprEntry_Sheet1.Cells(4, 5).Text.Length >= 10 Then
                                If lblFY.Text >= "2023-2024" Then
                                    Select Case sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1)
                                        Case "C"
                                            sprEntry_Sheet1.Cells(1, 7).Text = "1"
                                        Case "P"
                                            sprEntry_Sheet1.Cells(1, 7).Text = "2"
                                        Case "H"
                                            sprEntry_Sheet1.Cells(1, 7).Text = "3"
                                        Case "A"
                                            sprEntry_Sheet1.Cells(1, 7).Text = "4"
                                        Case "F"
                                            sprEntry_Sheet1.Cells(1, 7).Text = "7"
                                        Case "B"
                                            sprEntry_Sheet1.Cells(1, 7).Text = "8"
                                        Case "J"
                                            sprEntry_Sheet1.Cells(1, 7).Text = "9"
                                        Case Else
                                            sprEntry_Sheet1.Cells(1, 7).Text = "10"
                                    End Select
                                Else
                                    If sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1) = "C" Then
                                        sprEntry_Sheet1.Cells(1, 7).Text = "1"
                                    Else
                                        sprEntry_Sheet1.Cells(1, 7).Text = "2"
                                    End If
                                End If
                            End If
                    End Select
                Else
                    ' For an unknown ID the party cells are cleared, the PAN is shown as
                    ' unconfirmed and the type code is reset to "2". From 2017-2018 the "C" reason
                    ' is filled in, just as for a missing PAN.
                    sprEntry_Sheet1.Cells(4, 5).Text = ""
                    sprEntry_Sheet1.Cells(3, 7).Text = ""
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                    If lblFY.Text >= "2017-2018" Then
                        sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                    Else
                        sprEntry_Sheet1.Cells(1, 3).Text = ""
                    End If
                    sprEntry_Sheet1.Cells(2, 5).Text = ""
                    sprEntry_Sheet1.Cells(3, 5).Text = ""
                    sprEntry_Sheet1.Cells(5, 5).Text = ""
                    sprEntry_Sheet1.Cells(1, 7).Text = "2"
                End If
            End If
            ' From 2018-2019 the FY1819 variant is used. The lookup receives the last character of
            ' the code in (5,7), the PAN and the first letter of the reason, among other grid
            ' values. dblCurTDS is read after the call and assigned nowhere else in this method.
            If lblFY.Text >= "2018-2019" Then
                GetTDSTCSRateFY1819(lblFY.Text, Microsoft.VisualBasic.Right(sprEntry_Sheet1.Cells(5, 7).Text, 1), sprEntry_Sheet1.Cells(4, 5).Text, Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblCurTDS, "", blnMarriedFemale, sprEntry_Sheet1.Cells(2, 5).Text, sprEntry_Sheet1.Cells(3, 5).Text, blnEC, blnSC, dblSCRate, "27EQ", "", sprEntry_Sheet1.Cells(0, 1).Text)
            Else
                GetTDSTCSRate(lblFY.Text, Microsoft.VisualBasic.Right(sprEntry_Sheet1.Cells(5, 7).Text, 1), sprEntry_Sheet1.Cells(4, 5).Text, Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblCurTDS, "", blnMarriedFemale, sprEntry_Sheet1.Cells(2, 5).Text, sprEntry_Sheet1.Cells(3, 5).Text, blnEC, blnSC, dblSCRate, "27EQ", "", sprEntry_Sheet1.Cells(0, 1).Text)
            End If
            ' From 2017-2018 the note on the rate cell is set whenever the PAN is missing or a
            ' placeholder, and cleared otherwise, so it follows the current PAN on each change.
            If lblFY.Text >= "2017-2018" And (sprEntry_Sheet1.Cells(4, 5).Text = "PANAPPLIED" Or sprEntry_Sheet1.Cells(4, 5).Text = "PANINVALID" Or sprEntry_Sheet1.Cells(4, 5).Text = "PANNOTAVBL" Or sprEntry_Sheet1.Cells(4, 5).Text = "") Then
                sprEntry_Sheet1.Cells(6, 1).Note = "Refer Section 206CC w.e.f. 01/04/2017"
            Else
                sprEntry_Sheet1.Cells(6, 1).Note = ""
            End If
            ' Runs after the reason and PAN cells have been set above.
            PopulateReasonCertificateNo()
            ' Both branches write dblSCRate to (1,9); only the label in (4,2) depends on blnSC.
            ' The leading spaces are part of the text, which the row 4 branch trims before
            ' comparing.
            If blnSC Then
                sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                sprEntry_Sheet1.Cells(1, 9).Value = dblSCRate
            Else
                sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                sprEntry_Sheet1.Cells(1, 9).Value = dblSCRate
            End If
            ' For a revised return whose reason starts with "C", the rate cell keeps its current
            ' value. Otherwise the looked-up rate is written rounded to 4 places.
            If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then
            Else
                sprEntry_Sheet1.Cells(6, 1).Text = Math.Round(dblCurTDS, 4)
                ' The reduction is tried only when (1,1) holds a date and the code is not "6CO";
                ' otherwise the 4-place rate stays.
                If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) = True And sprEntry_Sheet1.Cells(5, 7).Text <> "6CO" Then
                    ' The reduced-rate window is inclusive at both ends. Inside it the rate, except
                    ' for code "6CO", becomes 75% of the looked-up rate, rounded to 3 places, e.g. 1 -> 0.75 and
                    ' 0.075 -> 0.05625 -> 0.056.
                    If sprEntry_Sheet1.Cells(1, 1).Text >= CDate("14/05/2020") And sprEntry_Sheet1.Cells(1, 1).Text <= CDate("31/03/2021") Then
                        sprEntry_Sheet1.Cells(6, 1).Text = Math.Round(dblCurTDS * 0.75, 3)
                    End If
                End If
            End If
            ' blnRoundTDS only selects which calculation runs; both receive the same surcharge
            ' state.
            If blnRoundTDS = True Then
                CalculateTDSRounded(blnEC, blnSC, dblSCRate)
            Else
                CalculateTDS(blnEC, blnSC, dblSCRate)
            End If

        ElseIf (e.Column = 1 And e.Row = 3) = True Then
            ' The code chosen in (3,1) is copied as text into (5,7), whose last character the rate
            ' lookup uses; an empty choice clears it.
            If sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue.ToString.Length > 0 Then
                sprEntry_Sheet1.Cells(5, 7).Text = sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue.ToString
            Else
                sprEntry_Sheet1.Cells(5, 7).Text = ""
            End If
            ' Clearing the reason first means the lookup below receives an empty reason letter.
            sprEntry_Sheet1.Cells(1, 3).Text = ""
            If lblFY.Text >= "2018-2019" Then
                ' Same lookup as in the party branch, with blnAddtionlCondition in the slot where
                ' that branch passes blnMarriedFemale; neither is read afterwards here.
                GetTDSTCSRateFY1819(lblFY.Text, Microsoft.VisualBasic.Right(sprEntry_Sheet1.Cells(5, 7).Text, 1), sprEntry_Sheet1.Cells(4, 5).Text, Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblCurTDS, "", blnAddtionlCondition, sprEntry_Sheet1.Cells(2, 5).Text, sprEntry_Sheet1.Cells(3, 5).Text, blnEC, blnSC, dblSCRate, "27EQ", "", sprEntry_Sheet1.Cells(0, 1).Text)
            Else
                GetTDSTCSRate(lblFY.Text, Microsoft.VisualBasic.Right(sprEntry_Sheet1.Cells(5, 7).Text, 1), sprEntry_Sheet1.Cells(4, 5).Text, Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblCurTDS, "", blnAddtionlCondition, sprEntry_Sheet1.Cells(2, 5).Text, sprEntry_Sheet1.Cells(3, 5).Text, blnEC, blnSC, dblSCRate, "27EQ", "", sprEntry_Sheet1.Cells(0, 1).Text)
            End If
            If lblFY.Text >= "2017-2018" And (sprEntry_Sheet1.Cells(4, 5).Text = "PANAPPLIED" Or sprEntry_Sheet1.Cells(4, 5).Text = "PANINVALID" Or sprEntry_Sheet1.Cells(4, 5).Text = "PANNOTAVBL" Or sprEntry_Sheet1.Cells(4, 5).Text = "") Then
                sprEntry_Sheet1.Cells(6, 1).Note = "Refer Section 206CC w.e.f. 01/04/2017"
            Else
                sprEntry_Sheet1.Cells(6, 1).Note = ""
            End If
            If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then
            Else
                sprEntry_Sheet1.Cells(6, 1).Text = Math.Round(dblCurTDS, 4)
                ' The empty Case "6CO" keeps the 4-place rate, while every other code goes through
                ' the dated 75% reduction.
                Select Case sprEntry_Sheet1.Cells(5, 7).Text
                    Case "6CO"
                    Case Else
                        If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) = True Then
                            If sprEntry_Sheet1.Cells(1, 1).Text >= CDate("14/05/2020") And sprEntry_Sheet1.Cells(1, 1).Text <= CDate("31/03/2021") Then
                                sprEntry_Sheet1.Cells(6, 1).Text = Math.Round(dblCurTDS * 0.75, 3)
                            End If
                        End If
                End Select
            End If
            If blnSC Then
                sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
            Else
                sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
            End If
            ' Unlike the party branch, PopulateReasonCertificateNo runs here after the surcharge
            ' cells are written.
            sprEntry_Sheet1.Cells(1, 9).Value = dblSCRate
            PopulateReasonCertificateNo()
            If blnRoundTDS = True Then
                CalculateTDSRounded(blnEC, blnSC, dblSCRate)
            Else
                CalculateTDS(blnEC, blnSC, dblSCRate)
            End If
        ElseIf (e.Column = 2 And e.Row = 4) = True Then
            ' The label is trimmed, so "   Surcharge" matches. Choosing surcharge sets both flags;
            ' otherwise blnEC follows whether (5,3) holds a positive number, so 0 or blank gives
            ' False.
            If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then
                blnSC = True
                blnEC = True
            Else
                blnSC = False
                If Val(sprEntry_Sheet1.Cells(5, 3).Value) > 0 Then
                    blnEC = True
                Else
                    blnEC = False
                End If
            End If
            ' The rate is read back from (1,9) without a new lookup, so any value now in that cell
            ' is used.
            dblSCRate = Val(sprEntry_Sheet1.Cells(1, 9).Value)
            If blnRoundTDS = True Then
                CalculateTDSRounded(blnEC, blnSC, dblSCRate)
            Else
                CalculateTDS(blnEC, blnSC, dblSCRate)
            End If
        End If
ExitPart:
        Exit Sub
ErrPart:
        ' The message names the form and handler; Resume ExitPart clears the error and leaves
        ' without retrying.
        MsgBox("frmNonSalaryTCS - sprEntry_ComboSelChange : " & Err.Description)
        Resume ExitPart
    End Sub

End Class
