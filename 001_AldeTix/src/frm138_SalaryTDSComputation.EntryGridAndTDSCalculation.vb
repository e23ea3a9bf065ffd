' Drives the salary TDS entry grid and the challan checks of this form. Combo and edit events on
' the entry grid look up the chosen deductee in dtPAN, colour the PAN cell by how far it checks
' out, and split the entered gross amount into basic, TDS and cess. Challan rows are checked one
' by one against a chosen CSI file and marked M or U. A separate routine drives Internet Explorer
' to prefill the online challan status form with the TAN and a date range taken from the challan
' grid.
Option Strict Off
Option Explicit On
Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After a combo closes in one of three fixed cells, the active cell moves down one row so
    ''' entry continues downward. The cells are row 2 of column 1 and row 0 of columns 3 and 5. A
    ''' combo anywhere else leaves focus where it is.
    ''' </summary>
    Private Sub sprEntry_ComboCloseUp(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp
        ' Each grid handler here returns at once while blnShowTransaction is True, so nothing is
        ' looked up or recalculated while it is set.
        If blnShowTransaction Then
            Exit Sub
        End If

        Select Case e.Column
            Case 1
                'PAN
                Select Case e.Row
                    Case 2
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                End Select
            Case 3
                'Deductee Type
                Select Case e.Row
                    Case 0
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                End Select

            Case 5
                'Amount 
                Select Case e.Row
                    Case 0
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                End Select
        End Select
    End Sub
    Private Sub sprEntry_ComboSelChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        If blnShowTransaction Then
            Exit Sub
        End If
        Dim lngID As Long
        ' The deductee combo sits at row 2 of column 1, and its editor value is taken as the ID of
        ' a dtPAN row.
        If e.Column = 1 And e.Row = 2 Then
            'PAN
            lngID = Val(sprEntry_Sheet1.Cells(2, 1).Editor.GetEditorValue)
            If lngID > 0 Then
                ' If no dtPAN row has that ID, the Else branch clears the PAN and branch cells and
                ' marks the row as lacking a PAN. An ID of zero or less skips both branches and
                ' only refreshes the reason and certificate fields.
                If dtPAN.Select("ID=" & lngID.ToString).Length > 0 Then
                    sprEntry_Sheet1.Cells(2, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("PAN")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("PAN"))
                    sprEntry_Sheet1.Cells(4, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("Branch")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("Branch"))
                    sprEntry_Sheet1.Cells(3, 7).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("Sex")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("Sex"))
                    sprEntry_Sheet1.Cells(4, 7).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("DOB")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("DOB"))
                    ' DeducteeID is copied only when it is numeric, so a null or text value leaves
                    ' the deductee type cell unchanged.
                    If IsNumeric(IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("DeducteeID")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("DeducteeID"))) Then
                        sprEntry_Sheet1.Cells(3, 1).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("DeducteeID")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("DeducteeID"))
                    End If

                    ' The verified flag is written only for original returns or Add-mode updates.
                    ' A stored value of 1 gives "Y"; anything else, null included, gives "N".
                    If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                        sprEntry_Sheet1.Cells(3, 5).Text = IIf(Val(IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("PANVerified")), "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("PANVerified"))) = 1, "Y", "N")
                    End If


                    Select Case sprEntry_Sheet1.Cells(2, 5).Text
                        ' Placeholder PAN texts and an empty PAN are coloured as a partial match,
                        ' and row 0 of column 5 receives reason code C.
                        Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                            If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                                sprEntry_Sheet1.Cells(0, 5).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                            End If
                        Case Else
                            ' A PAN not yet flagged "Y" is checked for format with CheckPan. Only
                            ' when chkValidatePAN is ticked is it also checked for existence with
                            ' CheckPANExist. Passing both sets the flag to Y, clears the reason
                            ' code and colours the cell as matched. A well-formed PAN with the
                            ' online check off keeps its current colour and flag.
                            If sprEntry_Sheet1.Cells(3, 5).Text = "N" Or sprEntry_Sheet1.Cells(3, 5).Text = "" Then
                                If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                    If TaxPro_TDS.CheckPan(sprEntry_Sheet1.Cells(2, 5).Text.Trim.ToUpper) = False Then
                                        sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                                    Else
                                        If chkValidatePAN.Checked Then
                                            If PANValidation.CheckPANExist(sprEntry_Sheet1.Cells(2, 5).Text.Trim.ToUpper) = False Then
                                                sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                                            Else
                                                sprEntry_Sheet1.Cells(3, 5).Text = "Y"
                                                sprEntry_Sheet1.Cells(0, 5).Text = ""
                                                sprEntry_Sheet1.Cells(2, 5).BackColor = lblMatch.BackColor
                                            End If
                                        End If
                                    End If
                                End If


                            ElseIf sprEntry_Sheet1.Cells(3, 5).Text = "Y" And (cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add") Then
                                sprEntry_Sheet1.Cells(0, 5).Text = ""
                                sprEntry_Sheet1.Cells(2, 5).BackColor = lblMatch.BackColor
                            End If

                    End Select
                Else
                    sprEntry_Sheet1.Cells(2, 5).Text = ""
                    sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                    sprEntry_Sheet1.Cells(0, 5).Text = "C-In case of deduction of tax at higher rate due to non-availability of PAN"
                    sprEntry_Sheet1.Cells(4, 5).Text = ""
                End If
            End If
            ' PopulateReasonCertificateNo runs after every change of the deductee combo, whether
            ' or not a matching row was found.
            PopulateReasonCertificateNo()
        ElseIf e.Column = 1 Or e.Row = 4 Then
            ' This branch is reached for any other combo in column 1, or for any combo in row 4 of
            ' another column, because the test uses Or.
            PopulateReasonCertificateNo()

        ElseIf e.Column = 5 And e.Row = 0 Then
            'PAN of the Deductee available
        ElseIf e.Column = 3 And e.Row = 0 Then
            'Circular/Notification No.
        End If
    End Sub

    Private Sub sprEntry_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sprEntry.KeyDown

    End Sub

    ''' <summary>
    ''' This key handler answers the save prompt. Y runs the F5 button handler before hiding the
    ''' prompt. N or Escape only hides it. In both cases the entry grid is re-enabled, and any other
    ''' key is ignored.
    ''' </summary>
    Private Sub txtSave_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSave.KeyDown
        Dim eventKeyCode As Short = eventArgs.KeyCode

        If eventKeyCode = System.Windows.Forms.Keys.Y Then
            btnF5_Click(eventSender, eventArgs)
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        ElseIf eventKeyCode = System.Windows.Forms.Keys.N Or eventKeyCode = System.Windows.Forms.Keys.Escape Then
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        End If

    End Sub

    Private Sub sprEntry_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.EditChange
        If blnShowTransaction Then
            Exit Sub
        End If

        Select Case e.Column
            Case 1
                'PAN

                Select Case e.Row
                    ' For original returns, text typed in row 0 of column 1 is mirrored into row 1
                    ' before the reason and certificate fields are refreshed.
                    Case 0
                        If cboReturnType.Text = "Original" Then
                            sprEntry_Sheet1.Cells(1, e.Column).Text = sprEntry_Sheet1.Cells(0, e.Column).Text
                            PopulateReasonCertificateNo()
                        End If
                End Select

            Case 3
                Select Case e.Row
                    ' Any edit in rows 0 to 4 of column 3 recomputes the split.
                    ' TaxPro_TDS.blnRoundTDS chooses whole-unit rounding over two decimals.
                    Case 0 To 4
                        If TaxPro_TDS.blnRoundTDS Then
                            CalculateTDSRounded()
                        Else
                            CalculateTDS()
                        End If
                End Select

        End Select
        ' Row 6 of column 3 is set to "Y" when the gross amount in row 1 is positive. This runs
        ' after every edit that passes the blnShowTransaction check.
        If Val(sprEntry_Sheet1.Cells(1, 3).Value) > 0 Then
            sprEntry_Sheet1.Cells(6, 3).Text = "Y"
        Else
            sprEntry_Sheet1.Cells(6, 3).Text = "N"
        End If
    End Sub

    ''' <summary>
    ''' Splits the gross in row 1 of column 3 into basic (row 2), TDS (row 3) and cess (row 4),
    ''' keyed on the Yes/No text in row 0. Any other text leaves those cells untouched.
    ''' </summary>
    Private Sub CalculateTDS()
        Dim curAmount As Double = 0
        Dim curTotalAmount As Double = 0
        Dim curBasicAmount As Double = 0
        Dim curTDSAmount As Double = 0
        Dim curECessAmount As Double = 0
        If sprEntry_Sheet1.Cells(0, 3).Text = "Yes" Then
            curAmount = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 2)
            curTotalAmount = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 2)
            ' With "Yes", the gross is basic plus 10% TDS plus 4% cess on both, which is 114.4% of
            ' basic. For example, 11440 splits into 10000, 1000 and 440.
            curBasicAmount = Math.Round(curTotalAmount / 114.4 * 100, 2)
            curTDSAmount = Math.Round(curBasicAmount * 0.1, 2)
            curECessAmount = Math.Round((curBasicAmount + curTDSAmount) * 0.04, 2)
            sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(curBasicAmount, 2)
            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(curTDSAmount, 2)
            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(curECessAmount, 2)
        ElseIf sprEntry_Sheet1.Cells(0, 3).Text = "No" Then
            curAmount = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 2)
            curTotalAmount = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 2)
            ' With "No", there is no TDS and the gross is basic plus 4% cess. For example, 10400
            ' gives 10000 and 400.
            curBasicAmount = Math.Round(curTotalAmount / 104 * 100, 2)
            curTDSAmount = 0
            curECessAmount = Math.Round((curBasicAmount + curTDSAmount) * 0.04, 2)
            ' Any rounding gap between basic plus cess and the gross is added to basic, so the
            ' cells sum back to the gross. The "Yes" branch has no such step.
            If (curBasicAmount + curECessAmount) <> curTotalAmount Then
                curBasicAmount = curBasicAmount + curTotalAmount - (curBasicAmount + curECessAmount)
            End If
            sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(curBasicAmount, 2)
            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(curTDSAmount, 2)
            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(curECessAmount, 2)
        End If

    End Sub
    ''' <summary>
    ''' Same split as CalculateTDS, rounded to whole units. Math.Round sends exact halves to the
    ''' even neighbour.
    ''' </summary>
    Private Sub CalculateTDSRounded()
        Dim curAmount As Double = 0
        Dim curTotalAmount As Double = 0
        Dim curBasicAmount As Double = 0
        Dim curTDSAmount As Double = 0
        Dim curECessAmount As Double = 0
        If sprEntry_Sheet1.Cells(0, 3).Text = "Yes" Then
            curAmount = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 0)
            curTotalAmount = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 0)
            ' Example with "Yes" and a gross of 1000: 874.13 rounds to 874, TDS 87.4 rounds to 87,
            ' and cess on 961 is 38.44, which rounds to 38. The parts total 999.
            curBasicAmount = Math.Round(curTotalAmount / 114.4 * 100, 0)
            curTDSAmount = Math.Round(curBasicAmount * 0.1, 0)
            curECessAmount = Math.Round((curBasicAmount + curTDSAmount) * 0.04, 0)
            sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(curBasicAmount, 0)
            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(curTDSAmount, 0)
            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(curECessAmount, 0)
        ElseIf sprEntry_Sheet1.Cells(0, 3).Text = "No" Then
            curAmount = Math.Round(Val(sprEntry_Sheet1.Cells(5, 1).Value), 0)
            curTotalAmount = Math.Round(Val(sprEntry_Sheet1.Cells(1, 3).Value), 0)
            curBasicAmount = Math.Round(curTotalAmount / 104 * 100, 0)
            curTDSAmount = 0
            curECessAmount = Math.Round((curBasicAmount + curTDSAmount) * 0.04, 0)
            ' Example with "No" and a gross of 13: 12.5 rounds to 12, and cess of 0.48 rounds to
            ' 0. Their sum of 12 differs from 13, so basic becomes 12 + 13 - 12 = 13.
            If (curBasicAmount + curECessAmount) <> curTotalAmount Then
                curBasicAmount = curBasicAmount + curTotalAmount - (curBasicAmount + curECessAmount)
            End If
            sprEntry_Sheet1.Cells(2, 3).Value = Math.Round(curBasicAmount, 0)
            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(curTDSAmount, 0)
            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(curECessAmount, 0)
        End If

    End Sub
    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


#Region "Challan Verification"
    Private Sub btnVerifyChallan_Click(sender As Object, e As EventArgs) Handles btnVerifyChallan.Click
        Dim strCINPath As String
        ' An expired demo licence stops the check before any file is asked for.
        If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            [MsgBox]("Your Demo Version Expired. Contact Example Software Services Pvt. Ltd. 0000-000000", [MsgBoxStyle].Information)
            Exit Sub
        End If

        Dim o As New OpenFileDialog
        o.Filter = "Challam Files (*.csi)| *.csi"
        o.FilterIndex = 1
        ' Cancelling the dialog leaves FileName empty. MarkUnmatchChallan then returns at once
        ' with blnTrue still False, so no success message appears.
        o.ShowDialog()
        strCINPath = o.FileName
        Dim blnTrue As Boolean
        MarkUnmatchChallan(strCINPath, blnTrue)
        ' CheckTANName receives the chosen path even when it is empty.
        CheckTANName(strCINPath, False)
        If blnTrue = True Then
            [MsgBox]("Challan Validation Successful. All Challans are valid against the CSI file given", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Checks every challan row against the CSI file at strCINPath. Each checked row gets "M" or
    ''' "U" in column 0 and the matching row colour. blnSuccessful is set to True only when no
    ''' checked row failed.
    ''' </summary>
    Public Sub MarkUnmatchChallan(strCINPath As String, Optional ByRef blnSuccessful As Boolean = False)
        If strCINPath = "" Then Exit Sub

        Dim strFilePath As String = strCINPath
        Dim lngMissingChallan As Long = 0

        Dim curValue As Double
        Dim strCIN, strBSR, strDate, strChallanSrNo As String
        Dim strTrans As String
        ' NonEmptyRowCount bounds the loop, so rows after the last filled one are never read.
        For intCounter As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            Dim blnVerified As Boolean = False
            curValue = Val(sprChallan_Sheet1.Cells(intCounter, 10).Value)
            strCIN = sprChallan_Sheet1.Cells(intCounter, 11).Text
            strBSR = sprChallan_Sheet1.Cells(intCounter, 12).Text
            strChallanSrNo = sprChallan_Sheet1.Cells(intCounter, 13).Text
            ' A date cell in column 14 that is not a date gives "". The ddMMyyyy text is what
            ' CheckChallan receives.
            strDate = If(IsDate(sprChallan_Sheet1.Cells(intCounter, 14).Text), CDate(sprChallan_Sheet1.Cells(intCounter, 14).Text).ToString("ddMMyyyy"), "")
            strTrans = sprChallan_Sheet1.Cells(intCounter, 2).Text
            ' Only rows whose CIN text in column 11 starts with "C" are checked. Other rows keep
            ' their mark and colour.
            If Strings.Left(strCIN, 1) = "C" Then
                If cboReturnType.Text = "Original" Then
                    ' The TAN comes from frmAssesseeIndex. BSR code, ddMMyyyy date, serial number
                    ' and amount come from the row; the CIN text itself is not passed.
                    blnVerified = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, strFilePath, strBSR, strDate, strChallanSrNo, curValue)
                    If blnVerified Then
                        sprChallan_Sheet1.Rows(intCounter).BackColor = lblMatch.BackColor
                        sprChallan_Sheet1.Cells(intCounter, 0).Text = "M"
                    Else
                        lngMissingChallan = lngMissingChallan + 1
                        sprChallan_Sheet1.Rows(intCounter).BackColor = lblUnmatch.BackColor
                        sprChallan_Sheet1.Cells(intCounter, 0).Text = "U"
                    End If
                Else
                    ' For returns that are not original, only rows whose transaction text is ADD
                    ' or UPDATE, ignoring case and spaces, are checked again.
                    If Trim(UCase(strTrans)) = "ADD" Or Trim(UCase(strTrans)) = "UPDATE" Then
                        blnVerified = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, strFilePath, strBSR, strDate, strChallanSrNo, curValue)
                        sprChallan_Sheet1.Rows(intCounter).BackColor = lblUnmatch.BackColor
                        If blnVerified Then
                            sprChallan_Sheet1.Cells(intCounter, 0).Text = "M"
                            sprChallan_Sheet1.Rows(intCounter).BackColor = lblMatch.BackColor
                        Else
                            lngMissingChallan = lngMissingChallan + 1
                            sprChallan_Sheet1.Cells(intCounter, 0).Text = "U"
                            sprChallan_Sheet1.Rows(intCounter).BackColor = lblUnmatch.BackColor
                        End If
                    End If
                End If
            Else
                'Nothing to Verify
            End If

        Next

        ' A pass in which no row was checked also counts as successful.
        If lngMissingChallan > 0 Then
            [MsgBox](lngMissingChallan & " Challan in your Challan Details not matches with Challan CSI File. Please check it.")
        Else
            blnSuccessful = True
        End If
        ' timerChallan is switched off after any pass that got past the empty-path check.
        timerChallan.Enabled = False
    End Sub

#End Region
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveChallanDetails()
    End Sub


    ''' <summary>
    ''' An error anywhere in this routine stops it and is reported.
    ''' </summary>
    Private Sub DownLoadCINFileIE()
        On Error GoTo ErrHandler
        ' Automates an Internet Explorer window through SHDocVw and sizes it to this form.
        Dim IE As New SHDocVw.InternetExplorerClass
        With IE
            .Left = 0
            .Top = 0
        End With
        Dim URL As String = "https://tin.tin.nsdl.com/oltas/index.html"
        Dim flags As Long = 0
        Dim TargetFrameName As String = ""
        Dim headers As String = "Content-Type: application/x-www-form-urlencoded" & vbNewLine

        With IE
            .Visible = True
            .AddressBar = False
            .Width = Me.Width
            .Height = Me.Height
            .Visible = True
            .Navigate(URL, flags, TargetFrameName, "", headers)
            ' Each wait loop spins until the page finishes loading. Calling DoEvents inside it
            ' keeps this form responding meanwhile.
            While .Busy
                System.Windows.Forms.Application.DoEvents()
            End While
            While Not .ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
                System.Windows.Forms.Application.DoEvents()
            End While

            ' Pressing the submit element of form4 on the start page brings up the TAN query form,
            ' whose fields are filled next.
            .Document.Forms("form4").elements("submit").Click()
            While .Busy
                System.Windows.Forms.Application.DoEvents()
            End While
            While Not .ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            End While
            .Document.getElementById("TAN_NO").value = frmAssesseeIndex.txtTAN.Text.ToString
            Dim d1 As Date
            Dim d2 As Date
            ' The year is read from the first four characters of lblFY.
            d1 = CDate("01/04/" & Strings.Left(lblFY.Text, 4))
            d2 = Today
            Dim d3 As Date
            Dim strFromDate As String
            Dim strToDate As String
            Dim T As Integer
            T = 1
            ' The scan sets the to-date to the latest challan date, or today if later. The first
            ' dated row sets the from-date to one year before today, and later rows pull it back
            ' to the earliest challan date. For example, challans dated 3 and 14 months ago give a
            ' range from the older challan's date up to today.
            For intCounter As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                If cboReturnType.Text = "Revised" Then
                    ' For revised returns, only rows that have transaction text in column 2 take
                    ' part.
                    If sprChallan_Sheet1.Cells(intCounter, 2).Text <> "" Then
                        If IsDate(sprChallan_Sheet1.Cells(intCounter, 14).Text) Then

                            d3 = CDate(sprChallan_Sheet1.Cells(intCounter, 14).Text)
                            If T = 1 Then
                                d1 = d2.AddYears(-1)
                            End If
                            If d3 > d2 Then
                                d2 = d3
                            End If
                            If d1 > d3 Then
                                d1 = d3
                            End If
                            T = T + 1
                        End If
                    End If
                Else
                    If IsDate(sprChallan_Sheet1.Cells(intCounter, 14).Text) Then

                        d3 = CDate(sprChallan_Sheet1.Cells(intCounter, 14).Text)
                        If T = 1 Then
                            d1 = d2.AddYears(-1)
                        End If
                        If d3 > d2 Then
                            d2 = d3
                        End If
                        If d1 > d3 Then
                            d1 = d3
                        End If
                        T = T + 1
                    End If

                End If

            Next
            ' The range starts at the from-date worked out above (one year before the to-date
            ' when no challan is dated) and ends on the to-date.
            strFromDate = If(T = 1, d2.AddYears(-1), d1).ToString("dd/MM/yyyy")
            strToDate = d2.ToString("dd/MM/yyyy")
            ' Both dates are built as dd/MM/yyyy, so characters 1-2 are the day, 4-5 the month and
            ' the last four the year.
            .Document.getElementById("TAN_FROM_DT_DD").Value = Strings.Left(strFromDate, 2)
            .Document.getElementById("TAN_FROM_DT_MM").Value = Mid(strFromDate, 4, 2)
            .Document.getElementById("TAN_FROM_DT_YY").Value = Strings.Right(strFromDate, 4)
            .Document.getElementById("TAN_TO_DT_DD").Value = Strings.Left(strToDate, 2)
            .Document.getElementById("TAN_TO_DT_MM").Value = Mid(strToDate, 4, 2)
            .Document.getElementById("TAN_TO_DT_YY").Value = Strings.Right(strToDate, 4)

            ' The download button is only enabled here; this routine never presses it.
            .Document.getElementById("DOWLOADFILE").disabled = False

        End With
ExitSub:
        Exit Sub
ErrHandler:
        ' Any error names this routine and shows Err.Description, then leaves through ExitSub.
        [MsgBox]("frm138_SalaryTDSComputation- DownLoadCINFileIE() : " & vbNewLine & Err.Description)
        Resume ExitSub
    End Sub

End Class
