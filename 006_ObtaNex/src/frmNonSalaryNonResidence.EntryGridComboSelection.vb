' Handles combo selections in the sprEntry grid and keeps the dependent cells and tax figures in
' step. Picking an ID in row 2, column 1 copies that ID's tax ID, contact, address and status from
' dtPAN into the grid. It then colours and flags the tax ID, sets a reason and a type code, looks
' up the rate and recalculates. Picking in row 3 copies a three-character code into cell (1,9) and
' runs the same lookup and recalculation. The row 4, column 2 combo rebuilds blnEC, blnSC and
' dblSCRate from the grid, with no lookup, and hands them to CalculateTDS or CalculateTDSRounded.
Imports ObtaNex.PANValidation
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Branches on the cell whose combo changed; selections in any other cell are ignored. Each
    ''' branch ends in a TDS recalculation, so the shared flags must be settled before that call.
    ''' </summary>
    Private Sub sprEntry_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        ' Only gets a value through the rate lookup calls below; if neither runs a value into it,
        ' cell (7,1) is written as 0.
        Dim dblTDSPer As Double

        ' While blnShowTransaction is True, no cell is filled and no lookup or recalculation runs
        ' for a combo change.
        If blnShowTransaction = True Then Exit Sub
        'on change of name updates all panwise fields from customer master
        If e.Column = 1 And e.Row = 2 Then
            ' Val turns a blank or non-numeric editor value into 0, which skips the master fill
            ' but still reaches the rate lookup at the end of this branch.
            Dim lEmpID As Long = Val(sprEntry_Sheet1.Cells(2, 1).Editor.GetEditorValue())
            If lEmpID > 0 Then
                ' The filter matches rows on the numeric ID; each field below reads the first
                ' matching row, and no match goes to the Else branch that clears the fields.
                If dtPAN.Select("ID=" + lEmpID.ToString()).Length > 0 Then

                    ' IIf maps a DBNull column to an empty string so the cell text is never set
                    ' from DBNull; the same pattern repeats for each field.
                    sprEntry_Sheet1.Cells(3, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" + lEmpID.ToString())(0)("PAN")), "", dtPAN.Select("ID=" + lEmpID.ToString())(0)("PAN"))
                    sprEntry_Sheet1.Cells(5, 7).Text = IIf(IsDBNull(dtPAN.Select("ID=" + lEmpID.ToString())(0)("Status")), "", dtPAN.Select("ID=" + lEmpID.ToString())(0)("Status"))
                    sprEntry_Sheet1.Cells(6, 7).Text = IIf(IsDBNull(dtPAN.Select("ID=" + lEmpID.ToString())(0)("ResStatus")), "", dtPAN.Select("ID=" + lEmpID.ToString())(0)("ResStatus"))
                    sprEntry_Sheet1.Cells(7, 7).Text = IIf(IsDBNull(dtPAN.Select("ID=" + lEmpID.ToString())(0)("Branch")), "", dtPAN.Select("ID=" + lEmpID.ToString())(0)("Branch"))
                    sprEntry_Sheet1.Cells(4, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" + lEmpID.ToString())(0)("EmailID")), "", dtPAN.Select("ID=" + lEmpID.ToString())(0)("EmailID"))
                    sprEntry_Sheet1.Cells(5, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" + lEmpID.ToString())(0)("ContactNo")), "", dtPAN.Select("ID=" + lEmpID.ToString())(0)("ContactNo"))
                    sprEntry_Sheet1.Cells(7, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" + lEmpID.ToString())(0)("TIN")), "", dtPAN.Select("ID=" + lEmpID.ToString())(0)("TIN"))
                    ' Address1, Address2 and Address3 are joined with ", ", skipping empty parts,
                    ' and PIN is added with ", PIN -"; for example "A", "", "C" and "123456" give
                    ' "A, C, PIN -123456". If every address part is empty, the PIN stands alone
                    ' without the prefix.
                    Dim strAddress As String = ""
                    strAddress = dtPAN.Select("ID=" + lEmpID.ToString())(0)("Address1").ToString
                    If strAddress = "" Then
                        strAddress = dtPAN.Select("ID=" + lEmpID.ToString())(0)("Address2").ToString
                    Else
                        If dtPAN.Select("ID=" + lEmpID.ToString())(0)("Address2").ToString <> "" Then
                            strAddress = strAddress + ", " + dtPAN.Select("ID=" + lEmpID.ToString())(0)("Address2").ToString

                        End If
                    End If
                    If strAddress = "" Then
                        strAddress = dtPAN.Select("ID=" + lEmpID.ToString())(0)("Address3").ToString
                    Else
                        If dtPAN.Select("ID=" + lEmpID.ToString())(0)("Address3").ToString <> "" Then
                            strAddress = strAddress + ", " + dtPAN.Select("ID=" + lEmpID.ToString())(0)("Address3").ToString
                        End If
                    End If
                    If strAddress = "" Then
                        strAddress = dtPAN.Select("ID=" + lEmpID.ToString())(0)("PIN").ToString
                    Else
                        If dtPAN.Select("ID=" + lEmpID.ToString())(0)("PIN").ToString <> "" Then
                            strAddress = strAddress + ", PIN -" + dtPAN.Select("ID=" + lEmpID.ToString())(0)("PIN").ToString
                        End If
                    End If
                    sprEntry_Sheet1.Cells(6, 5).Text = strAddress
                    ' The verification flag is refreshed only for an Original return or Add mode;
                    ' otherwise the flag already in cell (3,7) is kept.
                    If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                        ' Val of the empty string from a null column is 0, so a missing
                        ' PANVerified gives "N", and only a value of 1 gives "Y".
                        sprEntry_Sheet1.Cells(3, 7).Text = IIf(Val(IIf(IsDBNull(dtPAN.Select("ID=" + lEmpID.ToString())(0)("PANVerified")), "", dtPAN.Select("ID=" + lEmpID.ToString())(0)("PANVerified"))) = 1, "Y", "N")

                    End If
                    ' Cell (4,2) is the surcharge combo handled by the last branch below; it can
                    ' be changed by hand only when the status is "Foreign Company".
                    If sprEntry_Sheet1.Cells(5, 7).Text = "Foreign Company" Then
                        sprEntry_Sheet1.Cells(4, 2).Locked = False
                    Else
                        sprEntry_Sheet1.Cells(4, 2).Locked = True
                    End If
                    'end of adding code on 23/08/2023
                    Select Case sprEntry_Sheet1.Cells(3, 5).Text
                        ' These placeholder values and an empty tax ID are treated as no tax ID
                        ' available. In Original or Add mode they get the partial-match colour and
                        ' the "C" higher-rate reason.
                        Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                            If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                ' Colours come from the legend labels lblPartialMAtch and
                                ' lblMatch, so changing those labels changes the grid colours too.
                                sprEntry_Sheet1.Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                                sprEntry_Sheet1.Cells(1, 3).Text = "C-In case of deduction of tax at higher rate due to non-availability of PAN"
                            End If
                            ' With no status, the type code in cell (1,7) is left as it was.
                            If sprEntry_Sheet1.Cells(5, 7).Text = "" Then
                            ElseIf lblFY.Text >= "2023-2024" Then
                                'code for reason if PAN 04-05-2023
                                If sprEntry_Sheet1.Cells(5, 7).Text.Contains("Company") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "1"
                                ElseIf sprEntry_Sheet1.Cells(5, 7).Text.Contains("Individual") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "2"
                                ElseIf sprEntry_Sheet1.Cells(5, 7).Text.Contains("HUF") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "3"
                                ElseIf sprEntry_Sheet1.Cells(5, 7).Text.Contains("AOP") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "4"
                                ElseIf sprEntry_Sheet1.Cells(5, 7).Text.Contains("Society") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "6"
                                ElseIf sprEntry_Sheet1.Cells(5, 7).Text.Contains("Firm") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "7"
                                ElseIf sprEntry_Sheet1.Cells(5, 7).Text.Contains("BOI") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "8"
                                ElseIf sprEntry_Sheet1.Cells(5, 7).Text.Contains("Artificial Juridical Person") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "9"
                                Else
                                    sprEntry_Sheet1.Cells(1, 7).Text = "10"
                                End If
                            Else
                                'code for reason if PAN 04-05-2023
                                If sprEntry_Sheet1.Cells(5, 7).Text.Contains("Company") Then
                                    ' Before the 2023-2024 label, only two codes are used: "1" for
                                    ' a status containing "Company" and "2" for everything else.
                                    sprEntry_Sheet1.Cells(1, 7).Text = "1"
                                Else
                                    sprEntry_Sheet1.Cells(1, 7).Text = "2"
                                End If

                            End If
                        Case Else
                            ' A tax ID that is not yet verified is checked for format with
                            ' CheckPan first. Only a format pass clears an existing "C" reason
                            ' and, when chkValidatePAN is checked, goes on to the CheckPANExist
                            ' lookup.
                            If sprEntry_Sheet1.Cells(3, 7).Text = "N" Or sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                                If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                    If CheckPan(sprEntry_Sheet1.Cells(3, 5).Text.Trim.ToUpper) = False Then
                                        sprEntry_Sheet1.Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                                    Else
                                        If sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then sprEntry_Sheet1.Cells(1, 3).Text = ""
                                        ' With chkValidatePAN unchecked, a tax ID that passes the
                                        ' format check keeps its "N" or empty flag and its current
                                        ' colour.
                                        If chkValidatePAN.Checked = True Then
                                            If CheckPANExist(sprEntry_Sheet1.Cells(3, 5).Text.Trim.ToUpper) = False Then
                                                sprEntry_Sheet1.Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                                            Else
                                                ' A successful existence check marks the tax ID
                                                ' verified, clears any reason and applies the match
                                                ' colour.
                                                sprEntry_Sheet1.Cells(3, 7).Text = "Y"
                                                sprEntry_Sheet1.Cells(1, 3).Text = ""
                                                sprEntry_Sheet1.Cells(3, 5).BackColor = lblMatch.BackColor
                                            End If
                                        End If
                                    End If
                                End If
                            ElseIf sprEntry_Sheet1.Cells(3, 7).Text = "Y" And (cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add") Then
                                'clear unballowcated 195 x,xa,pf reasons on 28/08/2023
                                sprEntry_Sheet1.Cells(1, 3).Text = ""
                                sprEntry_Sheet1.Cells(3, 5).BackColor = lblMatch.BackColor

                            End If
                            ' The length guard keeps Substring(3, 1) from throwing on a short
                            ' value. That call reads the fourth character.
                            If sprEntry_Sheet1.Cells(3, 5).Text.Length >= 10 Then
                                If lblFY.Text >= "2023-2024" Then
                                    ' The fourth character maps to the same codes as the
                                    ' status-text branch above; for example "C" gives "1", as a
                                    ' status containing "Company" does, and "P" gives "2". There
                                    ' is no case here for code "6".
                                    Select Case sprEntry_Sheet1.Cells(3, 5).Text.Substring(3, 1)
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
                                    Select Case sprEntry_Sheet1.Cells(3, 5).Text.Substring(3, 1)
                                        Case "C"
                                            sprEntry_Sheet1.Cells(1, 7).Text = "1"
                                        Case Else
                                            sprEntry_Sheet1.Cells(1, 7).Text = "2"
                                    End Select
                                End If
                            End If
                    End Select
                Else
                    ' The chosen ID has no row in the master. The tax ID, contact and status fields are
                    ' cleared, the higher-rate reason is set, and the type code falls back to "2".
                    sprEntry_Sheet1.Cells(3, 5).Text = ""
                    sprEntry_Sheet1.Cells(4, 5).Text = ""
                    sprEntry_Sheet1.Cells(5, 5).Text = ""
                    sprEntry_Sheet1.Cells(6, 5).Text = ""
                    sprEntry_Sheet1.Cells(7, 5).Text = ""
                    sprEntry_Sheet1.Cells(3, 7).Text = ""
                    sprEntry_Sheet1.Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                    sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                    sprEntry_Sheet1.Cells(5, 7).Text = "" 'Residential status
                    sprEntry_Sheet1.Cells(6, 7).Text = ""
                    sprEntry_Sheet1.Cells(7, 7).Text = ""
                    sprEntry_Sheet1.Cells(1, 7).Text = "2"
                End If
            End If

            ' The flags are cleared before the lookup so that values from an earlier selection do
            ' not carry into this one.
            blnEC = False
            blnSC = False
            dblSCRate = 0

            ' The FY1819 variant is used for "2018-2019" and later labels. Both calls take the
            ' first three characters of cell (1,9), the trimmed tax ID and the first letter of the
            ' reason in cell (1,3). They also take the value in cell (5,1), both status cells and
            ' the fixed "27Q".
            If lblFY.Text >= "2018-2019" Then
                GetTDSTCSRateFY1819(lblFY.Text, Strings.Left(sprEntry_Sheet1.Cells(1, 9).Text, 3), sprEntry_Sheet1.Cells(3, 5).Text.Trim, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text.Trim, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblTDSPer, "", False, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(6, 7).Text, blnEC, blnSC, dblSCRate, "27Q", sprEntry_Sheet1.Cells(3, 1).Text.Trim, sprEntry_Sheet1.Cells(0, 1).Text)
            Else
                GetTDSTCSRate(lblFY.Text, Strings.Left(sprEntry_Sheet1.Cells(1, 9).Text, 3), sprEntry_Sheet1.Cells(3, 5).Text.Trim, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text.Trim, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblTDSPer, "", False, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(6, 7).Text, blnEC, blnSC, dblSCRate, "27Q", sprEntry_Sheet1.Cells(3, 1).Text.Trim, sprEntry_Sheet1.Cells(0, 1).Text)
            End If
            ' Runs after the lookup, so it sees the reason and tax ID set above.
            PopulateReasonCertificateNo()
            ' The same surcharge rate goes to cell (2,9) in both branches, so it is 0 whenever
            ' blnSC stays False and dblSCRate is left at 0. The leading spaces in the text are
            ' trimmed off where the row 4 branch reads it.
            If blnSC = True Then
                sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                sprEntry_Sheet1.Cells(2, 9).Value = dblSCRate
            Else
                sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                sprEntry_Sheet1.Cells(2, 9).Value = dblSCRate

            End If
            ' The empty Then branch leaves the rate in cell (7,1) untouched for a Revised return
            ' whose reason starts with "C".
            If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then
            Else
                ' The rate is rounded to four decimals, so 10.123456 is shown as 10.1235.
                sprEntry_Sheet1.Cells(7, 1).Text = Math.Round(dblTDSPer, 4)
            End If
            ' blnRoundTDS chooses between the rounded and plain calculation; both get the flags
            ' produced by the lookup above.
            If blnRoundTDS = True Then
                CalculateTDSRounded(blnEC, blnSC, dblSCRate)
            Else
                CalculateTDS(blnEC, blnSC, dblSCRate)
            End If

        ElseIf e.Column = 1 And e.Row = 3 Then

            ' The first three characters of the selected value go into cell (1,9), which is what
            ' the rate lookup reads as its first code argument.
            If sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue().ToString().Length > 0 Then
                sprEntry_Sheet1.Cells(1, 9).Text = Strings.Left(sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue().ToString(), 3)
            Else
                sprEntry_Sheet1.Cells(1, 9).Text = ""
            End If


            blnEC = False
            blnSC = False
            dblSCRate = 0

            If lblFY.Text >= "2018-2019" Then
                GetTDSTCSRateFY1819(lblFY.Text, Strings.Left(sprEntry_Sheet1.Cells(1, 9).Text, 3), sprEntry_Sheet1.Cells(3, 5).Text.Trim, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text.Trim, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblTDSPer, "", False, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(6, 7).Text, blnEC, blnSC, dblSCRate, "27Q", sprEntry_Sheet1.Cells(3, 1).Text.Trim, sprEntry_Sheet1.Cells(0, 1).Text)
            Else
                GetTDSTCSRate(lblFY.Text, Strings.Left(sprEntry_Sheet1.Cells(1, 9).Text, 3), sprEntry_Sheet1.Cells(3, 5).Text.Trim, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text.Trim, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblTDSPer, "", False, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(6, 7).Text, blnEC, blnSC, dblSCRate, "27Q", sprEntry_Sheet1.Cells(3, 1).Text.Trim, sprEntry_Sheet1.Cells(0, 1).Text)
            End If

            ' In a revised return with a higher-rate "C" reason, the rate already entered is kept.
            If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then
            Else
                sprEntry_Sheet1.Cells(7, 1).Text = Math.Round(dblTDSPer, 4)
            End If
            If blnSC = True Then
                sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                sprEntry_Sheet1.Cells(2, 9).Value = dblSCRate
            Else
                sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                sprEntry_Sheet1.Cells(2, 9).Value = dblSCRate

            End If
            ' Unlike the row 2 branch, the reason and certificate fill runs here after the rate
            ' and surcharge cells are written.
            PopulateReasonCertificateNo()

            If blnRoundTDS = True Then
                CalculateTDSRounded(blnEC, blnSC, dblSCRate)
            Else
                CalculateTDS(blnEC, blnSC, dblSCRate)
            End If
        ElseIf e.Column = 2 And e.Row = 4 Then
            'SBTC,05-04-2023,on selection of 194nso RG scheme w.e.f 01-04-2023 and forign companies as deductee
            If sprEntry_Sheet1.Cells(4, 2).Text.Trim() = "Surcharge" Then
                blnSC = True
                blnEC = True
            Else
                blnSC = False
                ' Without surcharge, blnEC depends only on whether cell (5,3) holds a positive
                ' value.
                If Val(sprEntry_Sheet1.Cells(5, 3).Value) > 0 Then
                    blnEC = True
                Else
                    blnEC = False
                End If

            End If
            ' The rate is read back from cell (2,9) rather than from a lookup, so any value typed
            ' there is the one used.
            dblSCRate = Val(sprEntry_Sheet1.Cells(2, 9).Value)
            ' This branch reads the flag through the TaxPro_TDS qualifier, while the other
            ' branches read blnRoundTDS unqualified.
            If TaxPro_TDS.blnRoundTDS = True Then
                CalculateTDSRounded(blnEC, blnSC, dblSCRate)
            Else
                CalculateTDS(blnEC, blnSC, dblSCRate)
            End If
        End If
    End Sub
End Class
