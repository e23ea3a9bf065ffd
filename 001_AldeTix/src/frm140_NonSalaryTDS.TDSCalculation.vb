' Recomputes the TDS figures on the entry grid whenever a deductee, section, date, amount or
' surcharge cell changes, and handles the save prompt, the return-type switch and creation of a
' section-customisation table. The combo and edit handlers read grid cells, look up the deductee
' in dtPAN, fetch a rate through GetTDSTCSRate and then call either CalculateTDS or
' CalculateTDSRounded, picked by blnRoundTDS. Both calculators read the same cells and split the
' tax into net, surcharge and cess cells, so any layout change must be applied to both. The
' handlers exit early while blnShowTransaction or blnFormLoad is set, so loading a transaction or
' the form does not start a recalculation.
Imports FarPoint.Win.Spread.CellType
Imports Syncfusion.DocToPDFConverter
Imports System.Data.SqlClient

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    Private Sub sprEntry_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        ' Returns while a stored transaction is being shown, so loading its cells does not
        ' overwrite the saved rate or amounts.
        If blnShowTransaction Then Exit Sub
        Dim NewTDSRate As Double
        Dim l_blnIsTransporter As Boolean
        Dim l_blnIs194H As Boolean
        Dim l_blnIs194Q As Boolean
        Dim l_dblTotalPaidAmt As Double

        ' Row 4 is caught here before the next ElseIf, so the second branch only runs for row 3.
        If e.Column = 1 And (e.Row = 2 Or e.Row = 4) Then
            Dim l_PID As Long

            ' Val turns a blank or non-numeric editor value into 0, which skips the lookup below.
            l_PID = Val(sprEntry_Sheet1.Cells(2, 1).Editor.GetEditorValue())
            If l_PID > 0 Then
                If dtPAN.Select("ID=" & l_PID.ToString).Length > 0 Then

                    ' Each deductee field is copied from the first dtPAN row with that ID, and
                    ' DBNull becomes an empty string.
                    sprEntry_Sheet1.Cells(4, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & l_PID.ToString)(0).Item("PAN")), "", dtPAN.Select("ID=" & l_PID.ToString)(0).Item("PAN"))
                    sprEntry_Sheet1.Cells(2, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & l_PID.ToString)(0).Item("Status")), "", dtPAN.Select("ID=" & l_PID.ToString)(0).Item("Status"))
                    sprEntry_Sheet1.Cells(3, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & l_PID.ToString)(0).Item("ResStatus")), "", dtPAN.Select("ID=" & l_PID.ToString)(0).Item("ResStatus"))
                    sprEntry_Sheet1.Cells(5, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & l_PID.ToString)(0).Item("Branch")), "", dtPAN.Select("ID=" & l_PID.ToString)(0).Item("Branch"))

                    If (cboReturnType.Text = "Original") Or (cboUpdationMode.Text = "Add") Then
                        ' Only a stored PANVerified of 1 gives "Y", and the flag is only refreshed
                        ' for an Original return or Add mode, so revisions keep the value already
                        ' in the cell.
                        sprEntry_Sheet1.Cells(3, 7).Text = IIf(Val(IIf(IsDBNull(dtPAN.Select("ID=" & l_PID.ToString)(0).Item("PANVerified")), "", dtPAN.Select("ID=" & l_PID.ToString)(0).Item("PANVerified"))) = 1, "Y", "N")
                    End If

                    ' Cell (4, 2) feeds the "Surcharge" test in the calculators, so only a foreign
                    ' company may change it.
                    If sprEntry_Sheet1.Cells(2, 5).Text = "Foreign Company" Then
                        sprEntry_Sheet1.Cells(4, 2).Locked = False
                    Else
                        sprEntry_Sheet1.Cells(4, 2).Locked = True
                    End If

                    Select Case sprEntry_Sheet1.Cells(4, 5).Text
                        ' Placeholder PAN values and a blank PAN all take the higher-rate reason
                        ' "C".
                        Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                            If (cboReturnType.Text = "Original") Or (cboUpdationMode.Text = "Add") Then
                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                                sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"

                            End If
                            ' Cell (1, 7) gets "1" when the status contains "Company" and "2"
                            ' otherwise; a blank status leaves the cell as it was.
                            If sprEntry_Sheet1.Cells(2, 5).Text = "" Then

                            ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("Company") Then
                                sprEntry_Sheet1.Cells(1, 7).Text = "1"
                            Else
                                sprEntry_Sheet1.Cells(1, 7).Text = "2"
                            End If

                            ' Skips the format and existence checks, which need a real PAN.
                            GoTo ExitErrLine
                        Case Else
                            ' Only an unverified PAN is checked: first its format, then, if
                            ' chkValidatePAN is ticked, whether it exists.
                            If sprEntry_Sheet1.Cells(3, 7).Text = "N" Or sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                                If (cboReturnType.Text = "Original") Or (cboUpdationMode.Text = "Add") Then
                                    If Not CheckPan(sprEntry_Sheet1.Cells(4, 5).Text.Trim.ToUpper) Then
                                        sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                                    Else
                                        If chkValidatePAN.Checked Then
                                            If Not PANValidation.CheckPANExist(sprEntry_Sheet1.Cells(4, 5).Text.Trim.ToUpper) Then
                                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                                            Else
                                                sprEntry_Sheet1.Cells(3, 7).Text = "Y"
                                                ' A confirmed PAN removes a "C" reason but leaves
                                                ' any other reason code alone.
                                                If sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then sprEntry_Sheet1.Cells(1, 3).Text = ""
                                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                If sprEntry_Sheet1.Cells(3, 7).Text = "Y" And ((cboReturnType.Text = "Original") Or (cboUpdationMode.Text = "Add")) Then
                                    sprEntry_Sheet1.Cells(1, 3).Text = ""
                                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                                End If
                            End If

                            ' For a PAN of at least 10 characters, the fourth character (index 3)
                            ' being "C" sets cell (1, 7) to "1", otherwise "2". This can overwrite
                            ' the value set from the status above.
                            If sprEntry_Sheet1.Cells(4, 5).Text.Length >= 10 Then
                                If sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1) = "C" Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "1"
                                Else
                                    sprEntry_Sheet1.Cells(1, 7).Text = "2"
                                End If
                            End If
                    End Select
ExitErrLine:
                Else
                    ' An ID with no dtPAN row clears the deductee fields and falls back to the
                    ' higher-rate reason with type "2".
                    sprEntry_Sheet1.Cells(4, 5).Text = ""
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                    sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                    sprEntry_Sheet1.Cells(2, 5).Text = ""
                    sprEntry_Sheet1.Cells(3, 5).Text = ""
                    sprEntry_Sheet1.Cells(5, 5).Text = ""
                    sprEntry_Sheet1.Cells(1, 7).Text = "2"
                End If
            End If

            ' Only this exact section text sets the transporter flag passed to the rate lookup.
            If sprEntry_Sheet1.Cells(3, 1).Text = "Payment of contractors and sub contractors for Transporter u/s -194C" Then
                l_blnIsTransporter = True
            End If

            ' The lookup is given the financial year, the section code in (5, 7), the PAN, the
            ' first letter of the reason code, cell (2, 3) and the current rate cell, and its
            ' result is taken from NewTDSRate.
            GetTDSTCSRate(lblFY.Text, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(4, 5).Text, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), NewTDSRate, "", l_blnIsTransporter, "", "", l_blnIs194H, l_blnIs194Q, l_dblTotalPaidAmt, "", "", sprEntry_Sheet1.Cells(0, 1).Text)
            PopulateReasonCertificateNo()
            ' A revised return with a "C" reason keeps the rate already entered and skips the
            ' lookup's result.
            If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then
            Else
                sprEntry_Sheet1.Cells(5, 1).Text = Math.Round(NewTDSRate, 4)

                If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) Then
                    ' Inside a fixed date window the rate is cut to three quarters, e.g. 10
                    ' becomes 7.5, rounded to 3 places rather than 4.
                    If CDate(sprEntry_Sheet1.Cells(1, 1).Text) >= CDate("14/05/2020") And CDate(sprEntry_Sheet1.Cells(1, 1).Text) <= CDate("31/03/2021") Then
                        sprEntry_Sheet1.Cells(5, 1).Text = Math.Round(NewTDSRate * 0.75, 3)
                    End If
                End If
            End If
            ' The tax is recomputed after the rate cell changes, so the amounts match the new
            ' rate.
            If blnRoundTDS Then
                CalculateTDSRounded()
            Else
                CalculateTDS()
            End If
        ElseIf e.Column = 1 And (e.Row = 3 Or e.Row = 4) Then
            If sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue().ToString.Length > 0 Then
                ' The section code is the first four characters of the selected item's editor
                ' value, not of its shown text.
                sprEntry_Sheet1.Cells(5, 7).Text = Strings.Left(sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue().ToString, 4)
            Else
                sprEntry_Sheet1.Cells(5, 7).Text = ""
            End If

            ' Both transporter sections set the "T" reason, but only the first sets
            ' l_blnIsTransporter. Any other section clears the reason, including a "C" reason set
            ' earlier.
            If sprEntry_Sheet1.Cells(3, 1).Text = "Payment of contractors and sub contractors for Transporter u/s -194C" Then
                l_blnIsTransporter = True
                sprEntry_Sheet1.Cells(1, 3).Text = "T - In case of Transporter transaction and valid PAN is provided"
            ElseIf sprEntry_Sheet1.Cells(3, 1).Text = "Payment of contractors and sub contractors for Transporter owns > 10 Goods Carriages u/s -194C" Then
                sprEntry_Sheet1.Cells(1, 3).Text = "T - In case of Transporter transaction and valid PAN is provided"
            Else
                sprEntry_Sheet1.Cells(1, 3).Text = ""
            End If

            GetTDSTCSRate(lblFY.Text, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(4, 5).Text, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), NewTDSRate, "", l_blnIsTransporter, "", "", l_blnIs194H, l_blnIs194Q, l_dblTotalPaidAmt, "", "", sprEntry_Sheet1.Cells(0, 1).Text)
            If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then
            Else
                sprEntry_Sheet1.Cells(5, 1).Text = Math.Round(NewTDSRate, 4)

                If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) Then
                    If CDate(sprEntry_Sheet1.Cells(1, 1).Text) >= CDate("14/05/2020") And CDate(sprEntry_Sheet1.Cells(1, 1).Text) <= CDate("31/03/2021") Then
                        sprEntry_Sheet1.Cells(5, 1).Text = Math.Round(NewTDSRate * 0.75, 3)
                    End If
                End If
            End If
            If blnRoundTDS Then
                CalculateTDSRounded()
            Else
                CalculateTDS()
            End If
            ' Here the reason and certificate fields are refreshed after the recalculation, the
            ' reverse of the order used in the deductee branch.
            PopulateReasonCertificateNo()
        ElseIf e.Column = 2 And e.Row = 4 Then
            ' Row 4 of column 2 is the surcharge cell, which only a foreign company can unlock.
            If blnRoundTDS Then
                CalculateTDSRounded()
            Else
                CalculateTDS()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Computes the TDS rounded to 2 decimals from the rate in (4, 1) and the amount, writes it to
    ''' (0, 5), and splits it into net (3, 3), surcharge (4, 3) and cess (5, 3). Example: a rate of
    ''' 2 on 50000 gives 1000.
    ''' </summary>
    Private Sub CalculateTDS()
        Dim l_AmtPaid As Double
        Dim l_TDSRate As Double
        Dim l_TDSAmt As Double
        Dim l_dblNetAmt As Double
        Dim l_dblSurchargeAmount As Double

        Dim l_strCompanyType As String
        l_strCompanyType = sprEntry_Sheet1.Cells(2, 5).Text

        l_TDSRate = Val(sprEntry_Sheet1.Cells(4, 1).Value)

        ' The amount in (0, 3) is used when it is filled; the value in (5, 1) is used only when
        ' (0, 3) is blank.
        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            l_AmtPaid = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            l_AmtPaid = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        End If

        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then
            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round((l_TDSRate * l_AmtPaid / 100), 2)
            l_TDSAmt = Math.Round((l_TDSRate * l_AmtPaid / 100), 2)

            ' Without a foreign company the whole TDS is net, with no surcharge or cess.
            If l_strCompanyType <> "Foreign Company" Then
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(l_TDSAmt, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            ElseIf l_strCompanyType = "Foreign Company" Then
                ' Net is recovered so that net plus 2% surcharge plus 4% cess on both rebuilds the
                ' TDS. Example: 1060.8 gives net 1000, surcharge 20 and cess 40.8.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(l_TDSAmt / 106.08 * 100, 2)
                l_dblNetAmt = Math.Round(l_TDSAmt / 106.08 * 100, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(l_dblNetAmt * 0.02, 2)
                l_dblSurchargeAmount = Math.Round(l_dblNetAmt * 0.02, 2)
                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 2)
            Else
                ' Example for this split: 1144 gives net 1000, surcharge 100 (10%) and cess 44 (4%
                ' of 1100).
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(l_TDSAmt / 114.4 * 100, 2)
                l_dblNetAmt = Math.Round(l_TDSAmt / 114.4 * 100, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(l_dblNetAmt * 0.1, 2)
                l_dblSurchargeAmount = Math.Round(l_dblNetAmt * 0.1, 2)
                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 2)
            End If
        Else
            If l_strCompanyType <> "Foreign Company" Then
                sprEntry_Sheet1.Cells(0, 5).Value = Math.Round((l_TDSRate * l_AmtPaid / 100), 2)
                l_TDSAmt = Math.Round((l_TDSRate * l_AmtPaid / 100), 2)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(l_TDSAmt, 2)
                l_dblNetAmt = Math.Round(l_TDSAmt, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            Else
                sprEntry_Sheet1.Cells(0, 5).Value = Math.Round((l_TDSRate * l_AmtPaid / 100), 2)
                l_TDSAmt = Math.Round((l_TDSRate * l_AmtPaid / 100), 2)
                ' No surcharge applies here, and l_dblSurchargeAmount is still 0, so the cess is
                ' 4% of net. Example: 104 gives net 100 and cess 4.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(l_TDSAmt / 104 * 100, 2)
                l_dblNetAmt = Math.Round(l_TDSAmt / 104 * 100, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same split as CalculateTDS but every figure is rounded to whole units, and the cess takes
    ''' the rounding difference so that net, surcharge and cess add up to the TDS. Math.Round uses
    ''' banker's rounding here, so a .5 goes to the even whole number.
    ''' </summary>
    Private Sub CalculateTDSRounded()
        Dim l_TDSRate As Double
        Dim l_AmtPaid As Double
        Dim l_TDSAmt As Double
        Dim l_dblNetAmt As Double
        Dim l_dblSurchargeAmount As Double
        Dim l_strCompanyType As String
        l_strCompanyType = sprEntry_Sheet1.Cells(2, 5).Text

        l_TDSRate = Val(sprEntry_Sheet1.Cells(4, 1).Value)
        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            l_AmtPaid = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            l_AmtPaid = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        End If
        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then
            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round((l_TDSRate * l_AmtPaid / 100), 0)
            l_TDSAmt = Math.Round((l_TDSRate * l_AmtPaid / 100), 0)

            If l_strCompanyType <> "Foreign Company" Then
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(l_TDSAmt, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            ElseIf l_strCompanyType = "Foreign Company" Then
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(l_TDSAmt / 106.08 * 100, 0)
                l_dblNetAmt = Math.Round(l_TDSAmt / 106.08 * 100, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(l_dblNetAmt * 0.02, 0)
                ' The surcharge used for the cess is rounded to whole units, as the cell
                ' shows it.
                l_dblSurchargeAmount = Math.Round(l_dblNetAmt * 0.02, 0)
                ' Both adjustment branches reduce to cess = TDS - net - surcharge. Example: TDS
                ' 500 gives net 471, surcharge 9 and a rounded cess of 19, a total of 499, so the
                ' cess becomes 20.
                If ((l_dblNetAmt + l_dblSurchargeAmount + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)) <> l_TDSAmt) Then
                    If (l_dblNetAmt + l_dblSurchargeAmount + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0) >= l_TDSAmt) Then
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0) - ((l_dblNetAmt + l_dblSurchargeAmount + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)) - l_TDSAmt)
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0) + (l_TDSAmt - (l_dblNetAmt + l_dblSurchargeAmount + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)))
                    End If
                Else
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)
                End If
            Else
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(l_TDSAmt / 114.4 * 100, 0)
                l_dblNetAmt = Math.Round(l_TDSAmt / 114.4 * 100, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(l_dblNetAmt * 0.1, 0)
                l_dblSurchargeAmount = Math.Round(l_dblNetAmt * 0.1, 0)
                ' This value is replaced by the balancing check below whenever the parts do not
                ' add up to the TDS.
                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)
                If ((l_dblNetAmt + l_dblSurchargeAmount + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)) <> l_TDSAmt) Then
                    If (l_dblNetAmt + l_dblSurchargeAmount + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0) >= l_TDSAmt) Then
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0) - ((l_dblNetAmt + l_dblSurchargeAmount + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)) - l_TDSAmt)
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0) + (l_TDSAmt - (l_dblNetAmt + l_dblSurchargeAmount + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)))
                    End If
                Else
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)
                End If
            End If
        Else
            If l_strCompanyType <> "Foreign Company" Then
                sprEntry_Sheet1.Cells(0, 5).Value = Math.Round((l_TDSRate * l_AmtPaid / 100), 0)
                l_TDSAmt = Math.Round((l_TDSRate * l_AmtPaid / 100), 0)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(l_TDSAmt, 0)
                l_dblNetAmt = Math.Round(l_TDSAmt, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            Else
                sprEntry_Sheet1.Cells(0, 5).Value = Math.Round((l_TDSRate * l_AmtPaid / 100), 0)
                ' The shown tax and the value split below are both rounded to whole units.
                l_TDSAmt = Math.Round((l_TDSRate * l_AmtPaid / 100), 0)
                ' Example: TDS 50 gives net round(48.08) = 48 and cess round(1.92) = 2, which add
                ' up to 50; when they differ, the cess is set to TDS minus net.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(l_TDSAmt / 104 * 100, 0)
                l_dblNetAmt = Math.Round(l_TDSAmt / 104 * 100, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                If ((l_dblNetAmt + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)) <> l_TDSAmt) Then
                    If (l_dblNetAmt + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0) >= l_TDSAmt) Then
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0) - ((l_dblNetAmt + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)) - l_TDSAmt)
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0) + (l_TDSAmt - (l_dblNetAmt + Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)))
                    End If
                Else
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((l_dblNetAmt + l_dblSurchargeAmount) * 0.04, 0)
                End If
            End If
        End If
    End Sub

    Private Sub sprEntry_KeyDown(sender As Object, e As KeyEventArgs) Handles sprEntry.KeyDown

    End Sub

    ''' <summary>
    ''' Recalculates after typed edits in the amount, rate and date cells and then refreshes the
    ''' flag in (6, 3).
    ''' </summary>
    Private Sub sprEntry_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.EditChange
        If blnShowTransaction Then Exit Sub
        With sprEntry_Sheet1
            Select Case e.Column
                Case 1
                    Select Case e.Row
                        Case 0
                            If cboReturnType.Text = "Original" Then
                                ' In an Original return the value typed in row 0 is copied into
                                ' row 1 of the same column, and the certificate details are
                                ' refreshed after it.
                                .Cells(1, e.Column).Text = .Cells(0, e.Column).Text
                                PopulateReasonCertificateNo()
                            End If
                        Case 3, 4, 5
                            If blnRoundTDS Then
                                CalculateTDSRounded()
                            Else
                                CalculateTDS()
                            End If
                    End Select
                Case 3
                    Select Case e.Row
                        Case 0, 1
                            If blnRoundTDS Then
                                CalculateTDSRounded()
                            Else
                                CalculateTDS()
                            End If
                    End Select
            End Select

            ' This runs after every edit, whatever cell changed: (6, 3) is "Y" only while the net
            ' tax in (3, 3) is above zero.
            If Val(.Cells(3, 3).Value) > 0 Then
                .Cells(6, 3).Text = "Y"
            Else
                .Cells(6, 3).Text = "N"
            End If
        End With
    End Sub

    Private Sub txtSave_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSave.KeyDown
        ' "Y" saves through the F5 handler before closing the prompt; "N" and Escape close it
        ' without saving, and any other key leaves it open.
        If e.KeyCode = Keys.Y Then
            btnF5_Click(sender, e)
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        ElseIf e.KeyCode = Keys.N Or e.KeyCode = Keys.Escape Then
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        End If
    End Sub

    Private Sub cboReturnType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReturnType.SelectedIndexChanged
        ' Skipped during form load, so the reload below does not run before the form has finished
        ' setting up.
        If blnFormLoad Then Exit Sub
        ' An Original return hides the columns and fields used only for corrections and shows the
        ' previous-period acknowledgement instead; any other type does the reverse.
        If cboReturnType.Text = "Original" Then
            sprTransDetails_Sheet1.Columns(1).Visible = False
            sprChallan_Sheet1.Columns(2).Visible = False

            lblOriginalReceiptNo.Visible = False
            txtOrgReceiptNo.Visible = False
            lblPreviousReceiptNo.Visible = False
            txtPreviousReceiptNo.Visible = False
            txtConsolidateHash.Visible = False
            lblConsolidateHash.Visible = False
            lbllUpdationMode.Visible = False
            cboUpdationMode.Visible = False

            lblPreviousPeriodAck.Visible = True
            txtPreviousAckNo.Visible = True
        Else
            sprChallan_Sheet1.Columns(2).Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True

            lblOriginalReceiptNo.Visible = True
            txtOrgReceiptNo.Visible = True
            lblPreviousReceiptNo.Visible = True
            txtPreviousReceiptNo.Visible = True
            txtConsolidateHash.Visible = True
            lblConsolidateHash.Visible = True
            lbllUpdationMode.Visible = True
            cboUpdationMode.Visible = True

            lblPreviousPeriodAck.Visible = False
            txtPreviousAckNo.Visible = False
        End If
        ' Deductor, challan and transaction data are reloaded in this order after the layout
        ' changes, so they are shown with the new return type's columns.
        LoadDeductorInfo()
        LoadChallanDetails()

        LoadAllTransaction(False)
    End Sub

    ''' <summary>
    ''' Makes sure the TDSForm140_CustomizeSection table exists, using a catalogue check on SQL
    ''' Server and CREATE TABLE IF NOT EXISTS on MySQL, so calling it again does not create a second
    ''' table.
    ''' </summary>
    Private Sub CheckCustomizeSectionTable()
        CheckDatabaseConnection()
        Dim l_strSQL As String
        Dim l_strTableName As String
        l_strTableName = "TDSForm140_CustomizeSection"
        If blnIsMySql = False Then
            l_strSQL = "Select * from sys.Tables where name ='" & l_strTableName & "'"
            Dim l_sdrReader As SqlDataReader
            l_sdrReader = Connect.GetReader(l_strSQL)
            ' The reader is closed on both paths, so it is no longer open when the CREATE
            ' statement runs.
            If l_sdrReader.HasRows = True Then
                l_sdrReader.Close()
            Else
                l_sdrReader.Close()
                l_strSQL = "CREATE TABLE [dbo].[" & l_strTableName & "](" & _
                        "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                        "[AssesseeNo] [bigint] NULL," & _
                        "[SectionCode] [nvarchar](5) NULL," & _
                        "[FormType] [nvarchar](10) NULL," & _
                        "CONSTRAINT [PK_TDSForm140_CustomizeSection] PRIMARY KEY CLUSTERED" & _
                        "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                        ") ON [PRIMARY]"
                Connect.RunSql(l_strSQL)
            End If
        Else
            l_strSQL = "CREATE TABLE  IF NOT EXISTS " & l_strTableName & _
                "(ID bigint NOT NULL AUTO_INCREMENT," & _
                "AssesseeNo bigint NULL," & _
                "SectionCode nvarchar(5) NULL," & _
                "FormType nvarchar(10) NULL ," & _
                "PRIMARY KEY (`ID`));"
            Connect.RunSql(l_strSQL)
        End If
    End Sub
End Class
