' Recomputes the TDS rate and tax on the sprEntry grid whenever certain combo cells change.
' Picking a deductee in row 2 copies PAN, status, residential status and branch from dtPAN, judges
' the PAN, and sets the deductee code and reason cells. Picking a nature of payment in row 3 sets
' the section code and the reason instead. Both paths then fetch a rate through
' GetTDSTCSRateFY1819 or GetTDSTCSRate, write it to the rate cell, and call CalculateTDS or
' CalculateTDSRounded. CalculateTDS splits the resulting tax into three cells. All state is shared
' through cells of sprEntry_Sheet1.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only three combo edits do anything: row 2 column 1 (deductee), row 3 column 1 (nature of
    ''' payment) and row 4 column 2 (surcharge choice). Any runtime error jumps to L2, shows its
    ''' description and leaves through L1.
    ''' </summary>
    Private Sub sprEntry_ComboSelChange(sender As Object, e As EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        On Error GoTo L2
        Dim strStatus As String
        Dim CVal As Double
        Dim ID As Long
        ' While blnShowTransaction is set, combo changes cause no recalculation, so cells filled
        ' from a stored transaction keep their values.
        If blnShowTransaction Then
            Exit Sub
        End If
        If e.Column = 1 And e.Row = 2 Then
            ' Val turns the selected editor value into the deductee ID. A zero or non-numeric
            ' value skips the lookup, but rate and tax are still recomputed below.
            ID = Val(sprEntry_Sheet1.Cells(2, 1).Editor.GetEditorValue)
            If ID > 0 Then
                If dtPAN.Select("ID=" & ID.ToString()).Length > 0 Then

                    ' Each cell is taken from the first dtPAN row with this ID. DBNull becomes an
                    ' empty string so the Text assignment gets a string.
                    sprEntry_Sheet1.Cells(4, 5).Text = IIf((IsDBNull(dtPAN.Select("ID=" & ID.ToString())(0).Item("PAN"))), "", dtPAN.Select("ID=" & ID.ToString())(0).Item("PAN"))
                    sprEntry_Sheet1.Cells(2, 5).Text = IIf((IsDBNull(dtPAN.Select("ID=" & ID.ToString())(0).Item("Status"))), "", dtPAN.Select("ID=" & ID.ToString())(0).Item("Status"))
                    sprEntry_Sheet1.Cells(3, 5).Text = IIf((IsDBNull(dtPAN.Select("ID=" & ID.ToString())(0).Item("ResStatus"))), "", dtPAN.Select("ID=" & ID.ToString())(0).Item("ResStatus"))
                    sprEntry_Sheet1.Cells(5, 5).Text = IIf((IsDBNull(dtPAN.Select("ID=" & ID.ToString())(0).Item("Branch"))), "", dtPAN.Select("ID=" & ID.ToString())(0).Item("Branch"))
                    ' The PAN-verified flag is copied from dtPAN only for an original return or
                    ' Add mode. Otherwise the flag already in the row is kept.
                    If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                        sprEntry_Sheet1.Cells(3, 7).Text = IIf((Val(IIf((IsDBNull(dtPAN.Select("ID=" & ID.ToString())(0).Item("PANVerified"))), "", dtPAN.Select("ID=" & ID.ToString())(0).Item("PANVerified")))) = 1, "Y", "N")
                    End If
                    ' Only a "Foreign Company" status unlocks the surcharge cell at row 4 column
                    ' 2; every other status locks it.
                    If sprEntry_Sheet1.Cells(2, 5).Text = "Foreign Company" Then
                        sprEntry_Sheet1.Cells(4, 2).Locked = False
                    Else
                        sprEntry_Sheet1.Cells(4, 2).Locked = True
                    End If
                    strStatus = sprEntry_Sheet1.Cells(4, 5).Text
                    Select Case strStatus
                        ' These placeholder texts and an empty PAN mean there is no usable PAN. In
                        ' original or Add mode the cell gets the partial-match colour and reason C
                        ' is set, and the rate lookup later reads that reason through its first
                        ' letter.
                        Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                            If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMatch.BackColor
                                sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                            End If
                            ' With no status, the deductee code in row 1 column 7 is left as it
                            ' was. A status containing "Company" gives 1, and any other status
                            ' gives 2.
                            If sprEntry_Sheet1.Cells(2, 5).Text = "" Then

                            Else
                                If sprEntry_Sheet1.Cells(2, 5).Text.Contains("Company") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "1" 'Company
                                Else
                                    sprEntry_Sheet1.Cells(1, 7).Text = "2" 'Individual/HUF
                                End If
                            End If
                        Case Else
                            ' An unverified PAN is first checked by CheckPan, and a failing one is
                            ' only coloured. A passing one drops a leftover reason C. If
                            ' chkValidatePAN is ticked, it is then looked up through
                            ' PANValidation.CheckPANExist and marked "Y" with the match colour on
                            ' success.
                            If sprEntry_Sheet1.Cells(3, 7).Text = "N" Or sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                                If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                    If Not (CheckPan(sprEntry_Sheet1.Cells(4, 5).Text.Trim.ToUpper)) Then
                                        sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMatch.BackColor
                                    Else
                                        If sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then sprEntry_Sheet1.Cells(1, 3).Text = ""
                                        If chkValidatePAN.Checked Then
                                            If Not PANValidation.CheckPANExist(sprEntry_Sheet1.Cells(4, 5).Text.Trim.ToUpper) Then
                                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMatch.BackColor
                                            Else
                                                sprEntry_Sheet1.Cells(3, 7).Text = "Y"
                                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' An already verified PAN clears the reason and gets the match
                                ' colour, again only for an original return or Add mode.
                                If sprEntry_Sheet1.Cells(3, 7).Text = "Y" And (cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add") Then
                                    sprEntry_Sheet1.Cells(1, 3).Text = ""
                                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                                End If
                            End If
                            ' For a PAN of at least 10 characters, a fourth character of "C" gives
                            ' code 1 and any other character gives 2. Shorter text keeps the code
                            ' set earlier, and the length check keeps Substring from failing.
                            If sprEntry_Sheet1.Cells(4, 5).Text.Length >= 10 Then
                                If sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1) = "C" Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "1" 'Company
                                Else
                                    sprEntry_Sheet1.Cells(1, 7).Text = "2" 'Individual/HUF
                                End If
                            End If
                    End Select
                Else
                    ' An ID missing from dtPAN clears every deductee cell and treats the row as an
                    ' individual without a PAN. Reason C is set so the lookup applies the higher
                    ' rate.
                    sprEntry_Sheet1.Cells(4, 5).Text = ""
                    sprEntry_Sheet1.Cells(3, 7).Text = ""
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMatch.BackColor
                    sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                    sprEntry_Sheet1.Cells(2, 5).Text = ""
                    sprEntry_Sheet1.Cells(3, 5).Text = ""
                    sprEntry_Sheet1.Cells(5, 5).Text = ""
                    sprEntry_Sheet1.Cells(1, 7).Text = "2" 'Individual/HUF
                End If
            End If
            Dim blnTCSTransaction As Boolean
            ' Only this exact nature-of-payment text sets the transporter flag passed to the rate
            ' lookup.
            If sprEntry_Sheet1.Cells(3, 1).Text = "Payment of contractors and sub contractors for Transporter u/s -194C" Then
                blnTCSTransaction = True
            End If

            ' Financial years are compared as text, which orders "YYYY-YYYY" values by their
            ' starting year. For example, "2019-2020" selects GetTDSTCSRateFY1819 and "2017-2018"
            ' selects GetTDSTCSRate. CVal is not assigned anywhere else in this method, and it is
            ' what gets written to the rate cell below.
            If lblFY.Text >= "2018-2019" Then
                GetTDSTCSRateFY1819(lblFY.Text, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(4, 5).Text, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), CVal, "", blnTCSTransaction, "", "", False, False, 0, "", "", sprEntry_Sheet1.Cells(0, 1).Text)
            Else
                GetTDSTCSRate(lblFY.Text, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(4, 5).Text, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), CVal, "", blnTCSTransaction, "", "", False, False, 0, "", "", sprEntry_Sheet1.Cells(0, 1).Text)
            End If
            ' In this branch the reason and certificate cells are populated before the rate cell
            ' is overwritten.
            PopulateReasonCertificateNo()
            ' For a revised return with reason C, the rate cell keeps its stored value instead of
            ' the looked-up one, though tax is still recomputed from it.
            If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then
            Else
                ' The looked-up rate is stored to 4 decimals. For transaction dates from
                ' 14/05/2020 to 31/03/2021 inclusive, it is replaced by 75% of that rate to 3
                ' decimals, so a CVal of 2 becomes 1.5. IsDate keeps a blank or invalid date away
                ' from CDate.
                sprEntry_Sheet1.Cells(5, 1).Text = Math.Round(CVal, 4)
                If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) Then
                    If CDate(sprEntry_Sheet1.Cells(1, 1).Text) >= CDate("14/05/2020") And CDate(sprEntry_Sheet1.Cells(1, 1).Text) <= CDate("31/03/2021") Then
                        sprEntry_Sheet1.Cells(5, 1).Text = Math.Round((CVal * 0.75), 3)
                    End If
                End If
            End If
            ' blnRoundTDS selects which routine turns amount and rate into the tax cells.
            If blnRoundTDS Then
                CalculateTDSRounded()
            Else
                CalculateTDS()
            End If
        ElseIf e.Column = 1 And e.Row = 3 Then
            ' The section code in row 5 column 7 is the first three characters of the chosen
            ' value, and a blank choice clears it.
            If sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue.ToString.Length > 0 Then
                sprEntry_Sheet1.Cells(5, 7).Text = Strings.Left(sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue.ToString, 3)
            Else
                sprEntry_Sheet1.Cells(5, 7).Text = ""
            End If
            Dim blnTCSTransaction As Boolean
            ' Both transporter texts set reason T, but only the first sets the transporter flag.
            ' Any other nature clears the reason, including a C set earlier by the deductee
            ' branch.
            If sprEntry_Sheet1.Cells(3, 1).Text = "Payment of contractors and sub contractors for Transporter u/s -194C" Then
                blnTCSTransaction = True
                sprEntry_Sheet1.Cells(1, 3).Text = "T - In case of Transporter transaction and valid PAN is provided"
            ElseIf sprEntry_Sheet1.Cells(3, 1).Text = "Payment of contractors and sub contractors for Transporter owns > 10 Goods Carriages u/s -194C" Then
                sprEntry_Sheet1.Cells(1, 3).Text = "T - In case of Transporter transaction and valid PAN is provided"
            Else
                sprEntry_Sheet1.Cells(1, 3).Text = ""
            End If
            If lblFY.Text >= "2018-2019" Then
                GetTDSTCSRateFY1819(lblFY.Text, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(4, 5).Text, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), CVal, "", blnTCSTransaction, "", "", False, False, 0, "", "", sprEntry_Sheet1.Cells(0, 1).Text)
            Else
                GetTDSTCSRate(lblFY.Text, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(4, 5).Text, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), CVal, "", blnTCSTransaction, "", "", False, False, 0, "", "", sprEntry_Sheet1.Cells(0, 1).Text)
            End If
            ' Same rule as the deductee branch: a revised return with reason C keeps its stored
            ' rate, and the date window applies the 75% rate.
            If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then
            Else
                sprEntry_Sheet1.Cells(5, 1).Text = Math.Round(CVal, 4)
                If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) Then
                    If CDate(sprEntry_Sheet1.Cells(1, 1).Text) >= CDate("14/05/2020") And CDate(sprEntry_Sheet1.Cells(1, 1).Text) <= CDate("31/03/2021") Then
                        sprEntry_Sheet1.Cells(5, 1).Text = Math.Round((CVal * 0.75), 3)
                    End If
                End If
            End If
            If blnRoundTDS Then
                CalculateTDSRounded()
            Else
                CalculateTDS()
            End If

            ' Here the reason and certificate cells are populated after the tax is recomputed,
            ' unlike in the deductee branch.
            Call PopulateReasonCertificateNo()

        ElseIf e.Column = 2 And e.Row = 4 Then
            ' Changing the surcharge combo only recomputes tax from the current amount and rate.
            If blnRoundTDS Then
                CalculateTDSRounded()
            Else
                CalculateTDS()
            End If
        End If
L1:
        Exit Sub

L2:
        MsgBox("Error at frmNonSalaryTDS : sprEntry_ComboSelChange " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L1

    End Sub

    ''' <summary>
    ''' Turns the amount in row 4 column 1 and a rate into a total tax in row 0 column 5, then
    ''' splits that total across rows 3, 4 and 5 of column 3. The split only differs from
    ''' "everything in row 3" when the status is Foreign Company.
    ''' </summary>
    Private Sub CalculateTDS()
        On Error GoTo L1
        Dim dblTDSBaseRate As Double
        Dim dblTDSPercentage As Double
        Dim dblTDSSurcharge As Double
        Dim dblTDSEduCess As Double
        Dim strDeducteeStatus As String

        strDeducteeStatus = sprEntry_Sheet1.Cells(2, 5).Text

        dblTDSBaseRate = Val(sprEntry_Sheet1.Cells(4, 1).Value)
        ' A non-empty value in row 0 column 3 overrides the looked-up rate in row 5 column 1.
        If Not sprEntry_Sheet1.Cells(0, 3).Text = "" Then
            dblTDSPercentage = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            dblTDSPercentage = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        End If

        ' The total is rounded to 2 decimals, so an amount of 100000 at rate 2 gives 2000.
        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then
            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTDSBaseRate * dblTDSPercentage / 100, 2)
            dblTDSSurcharge = Math.Round(dblTDSBaseRate * dblTDSPercentage / 100, 2)
            If strDeducteeStatus <> "Foreign Company" Then
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTDSSurcharge, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            ElseIf strDeducteeStatus = "Foreign Company" Then
                If lblFY.Text >= "2018-2019" Then

                    sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblTDSSurcharge / 106.08) * 100, 2)
                    dblTDSBaseRate = Math.Round((dblTDSSurcharge / 106.08) * 100, 2)
                    sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTDSBaseRate * (2 / 100), 2)
                    dblTDSEduCess = Math.Round(dblTDSBaseRate * (2 / 100), 2)
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTDSBaseRate + dblTDSEduCess) * (4 / 100)), 2)
                Else
                    sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblTDSSurcharge / 105.06) * 100, 2)
                    dblTDSBaseRate = Math.Round((dblTDSSurcharge / 105.06) * 100, 2)
                    sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTDSBaseRate * (2 / 100), 2)
                    dblTDSEduCess = Math.Round(dblTDSBaseRate * (2 / 100), 2)
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTDSBaseRate + dblTDSEduCess) * (3 / 100)), 2)

                End If
            Else
                If lblFY.Text >= "2018-2019" Then
                    sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblTDSSurcharge / 114.4) * 100, 2)
                    dblTDSBaseRate = Math.Round((dblTDSSurcharge / 114.4) * 100, 2)
                    sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTDSBaseRate * (10 / 100), 2)
                    dblTDSEduCess = Math.Round(dblTDSBaseRate * (10 / 100), 2)
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTDSBaseRate + dblTDSEduCess) * (4 / 100)), 2)
                Else
                    sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblTDSSurcharge / 113.3) * 100, 2)
                    dblTDSBaseRate = Math.Round((dblTDSSurcharge / 113.3) * 100, 2)
                    sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTDSBaseRate * (10 / 100), 2)
                    dblTDSEduCess = Math.Round(dblTDSBaseRate * (10 / 100), 2)
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTDSBaseRate + dblTDSEduCess) * (3 / 100)), 2)
                End If
            End If


        Else
            ' Without surcharge, a non-foreign deductee has the whole tax in row 3 and zeros in
            ' rows 4 and 5.
            If strDeducteeStatus <> "Foreign Company" Then
                sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTDSBaseRate * dblTDSPercentage / 100, 2)
                dblTDSSurcharge = Math.Round(dblTDSBaseRate * dblTDSPercentage / 100, 2)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTDSSurcharge, 2)
                dblTDSBaseRate = Math.Round(dblTDSSurcharge, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            Else
                ' A foreign company without surcharge treats the total as base plus 4%, so 1040
                ' splits into 1000, 0 and 40. dblTDSEduCess is still 0 here, so the percentage
                ' applies to the base alone. Before 2018-2019 the divisor is 103 and the rate is
                ' 3%.
                If lblFY.Text >= "2018-2019" Then
                    sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTDSBaseRate * dblTDSPercentage / 100, 2)
                    dblTDSSurcharge = Math.Round(dblTDSBaseRate * dblTDSPercentage / 100, 2)
                    sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTDSSurcharge / 104 * 100, 2)
                    dblTDSBaseRate = Math.Round(dblTDSSurcharge / 104 * 100, 2)
                    sprEntry_Sheet1.Cells(4, 3).Value = 0
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTDSBaseRate + dblTDSEduCess) * (4 / 100)), 2)
                Else
                    sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTDSBaseRate * dblTDSPercentage / 100, 2)
                    dblTDSSurcharge = Math.Round(dblTDSBaseRate * dblTDSPercentage / 100, 2)
                    sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTDSSurcharge / 103 * 100, 2)
                    dblTDSBaseRate = Math.Round(dblTDSSurcharge / 103 * 100, 2)
                    sprEntry_Sheet1.Cells(4, 3).Value = 0
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTDSBaseRate + dblTDSEduCess) * (3 / 100)), 2)
                End If
            End If
        End If
L0:
        Exit Sub

' An error shows its description and resumes at L0, so cells written before the error keep their
' new values.
L1:
        MsgBox("frmTDSTransactionEntry - CalculateTDS : " & Err.Description, MsgBoxStyle.OkOnly)
        Resume L0


    End Sub




End Class
