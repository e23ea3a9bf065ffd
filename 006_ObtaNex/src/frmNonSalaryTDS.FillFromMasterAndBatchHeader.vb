' Fills the deductor and responsible-person fields of the TDS form from either the assessee master
' form or a split batch header record, and handles the deductor panel buttons, the challan and
' section combos and the save button. FillFromMaster copies controls from frmAssesseeIndex,
' cutting several address lines to 25 characters and showing "UTTARANCHAL" as "UTTARAKHAND".
' ReadBatchHeader places array fields into controls by fixed index, with part of the layout
' shifted for Revised or Consolidate files. The challan and section handlers compare the period
' dates with the selected quarter before calling LoadAllTransaction, and do nothing while
' blnFormLoad is set. Most methods catch errors, show a message box and leave.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System
Imports System.Data.SqlClient
Imports HtmlAgilityPack
Imports System.Double

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the controls of the frmAssesseeIndex default instance directly, so that form's fields
    ''' must already hold the master data. The deductor name comes from strAssesseeName, not from a
    ''' control on that form.
    ''' </summary>
    Private Sub FillFromMaster()
        On Error GoTo ErrPart

        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtTANRegNo.Text = frmAssesseeIndex.txtTANRegNo.Text
        txtDeductorName.Text = strAssesseeName
        txtBranch.Text = frmAssesseeIndex.txtBranchName.Text
        ' Flat, premises, road and area keep only their first 25 characters, so a 30-character
        ' flat text loses its last 5. Deductor city is copied whole, while the responsible
        ' person's city below is cut the same way.
        If frmAssesseeIndex.txtFlat.Text.Length > 25 Then
            txtFlatNo.Text = frmAssesseeIndex.txtFlat.Text.Substring(0, 25)
        Else
            txtFlatNo.Text = frmAssesseeIndex.txtFlat.Text
        End If
        If frmAssesseeIndex.txtPremises.Text.Length > 25 Then
            txtPremise.Text = frmAssesseeIndex.txtPremises.Text.Substring(0, 25)
        Else
            txtPremise.Text = frmAssesseeIndex.txtPremises.Text
        End If
        If frmAssesseeIndex.txtRoad.Text.Length > 25 Then
            txtRoad.Text = frmAssesseeIndex.txtRoad.Text.Substring(0, 25)
        Else
            txtRoad.Text = frmAssesseeIndex.txtRoad.Text
        End If
        If frmAssesseeIndex.txtArea.Text.Length > 25 Then
            txtArea.Text = frmAssesseeIndex.txtArea.Text.Substring(0, 25)
        Else
            txtArea.Text = frmAssesseeIndex.txtArea.Text
        End If
        txtCity.Text = frmAssesseeIndex.txtCity.Text
        ' An empty master state clears the selection with SelectedIndex -1, so no earlier state
        ' stays shown. A non-empty value is assigned as Text, with the old name mapped to the new
        ' one.
        If frmAssesseeIndex.cboState.Text <> "" Then
            If frmAssesseeIndex.cboState.Text = "UTTARANCHAL" Then
                cboState.Text = "UTTARAKHAND"
            Else
                cboState.Text = frmAssesseeIndex.cboState.Text
            End If
        Else
            cboState.SelectedIndex = -1
        End If
        txtPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtSTD.Text = frmAssesseeIndex.txtSTD1.Text
        txtPhone.Text = frmAssesseeIndex.txtPhone1.Text
        txtAltSTD.Text = frmAssesseeIndex.txtSTD2.Text
        txtAltPhone.Text = frmAssesseeIndex.txtPhone2.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtAltEmail.Text = frmAssesseeIndex.txtEmail2.Text
        ' Deductor type follows the same rule: blank in the master clears the selection instead of
        ' leaving the previous one.
        If frmAssesseeIndex.cboDeductorType.Text <> "" Then
            cboDeductorType.Text = frmAssesseeIndex.cboDeductorType.Text
        Else
            cboDeductorType.SelectedIndex = -1
        End If

        txtPRName.Text = frmAssesseeIndex.txtPRNAme.Text
        txtPRDesignation.Text = frmAssesseeIndex.txtPRDesignation.Text
        If frmAssesseeIndex.txtPRFlat.Text.Length > 25 Then
            txtPRFlat.Text = frmAssesseeIndex.txtPRFlat.Text.Substring(0, 25)
        Else
            txtPRFlat.Text = frmAssesseeIndex.txtPRFlat.Text
        End If
        If frmAssesseeIndex.txtPRPremises.Text.Length > 25 Then
            txtPRPremise.Text = frmAssesseeIndex.txtPRPremises.Text.Substring(0, 25)
        Else
            txtPRPremise.Text = frmAssesseeIndex.txtPRPremises.Text
        End If
        If frmAssesseeIndex.txtPRRoad.Text.Length > 25 Then
            txtPRRoad.Text = frmAssesseeIndex.txtPRRoad.Text.Substring(0, 25)
        Else
            txtPRRoad.Text = frmAssesseeIndex.txtPRRoad.Text
        End If
        If frmAssesseeIndex.txtPRArea.Text.Length > 25 Then
            txtPRArea.Text = frmAssesseeIndex.txtPRArea.Text.Substring(0, 25)
        Else
            txtPRArea.Text = frmAssesseeIndex.txtPRArea.Text
        End If
        If frmAssesseeIndex.txtPRCity.Text.Length > 25 Then
            txtPRTown.Text = frmAssesseeIndex.txtPRCity.Text.Substring(0, 25)
        Else
            txtPRTown.Text = frmAssesseeIndex.txtPRCity.Text
        End If
        If frmAssesseeIndex.cboPRState.Text <> "" Then
            If frmAssesseeIndex.cboPRState.Text = "UTTARANCHAL" Then
                cboPRState.Text = "UTTARAKHAND"
            Else
                cboPRState.Text = frmAssesseeIndex.cboPRState.Text
            End If
        Else
            cboPRState.SelectedIndex = -1
        End If
        txtPRPIN.Text = frmAssesseeIndex.txtPRPIN.Text
        txtPRSTD.Text = frmAssesseeIndex.txtPRStd.Text
        txtPRPhone.Text = frmAssesseeIndex.txtPRPhone.Text
        txtPRAltSTD.Text = frmAssesseeIndex.txtPRAltStd.Text
        txtPRAltPhone.Text = frmAssesseeIndex.txtPRAltPhone.Text
        txtPREmail.Text = frmAssesseeIndex.txtPREmail1.Text
        txtPRAltEmail.Text = frmAssesseeIndex.txtPREmail2.Text
        txtPAOCode.Text = frmAssesseeIndex.txtPAOCode.Text
        txtDDOCode.Text = frmAssesseeIndex.txtDDOCode.Text
        txtPAORegNo.Text = frmAssesseeIndex.txtPAORegNo.Text
        txtDDORegNo.Text = frmAssesseeIndex.txtDDORegNo.Text
        If frmAssesseeIndex.cboMinistryName.Text <> "" Then
            cboMinistry.Text = frmAssesseeIndex.cboMinistryName.Text
        Else
            cboMinistry.SelectedIndex = -1
        End If
        ' The ministry state is compared and copied after Trim, so a value padded with spaces
        ' still matches "UTTARANCHAL" or counts as empty.
        txtMinistryOther.Text = frmAssesseeIndex.txtOtherName.Text.Trim
        If frmAssesseeIndex.cboStateName.Text.Trim <> "" Then
            If frmAssesseeIndex.cboStateName.Text.Trim = "UTTARANCHAL" Then
                cboMinistryState.Text = "UTTARAKHAND"
            Else
                cboMinistryState.Text = frmAssesseeIndex.cboStateName.Text.Trim
            End If
        Else
            cboMinistryState.SelectedIndex = -1
        End If
        txtAIN.Text = frmAssesseeIndex.txtAIN.Text
        txtPRMobileNo.Text = frmAssesseeIndex.txtPRMobileNo.Text
        txtPRPAN.Text = frmAssesseeIndex.txtPRPAN.Text

ExitPart:
        Exit Sub
ErrPart:
        ' Fields set before the failing line keep their new values; the ones after it are not
        ' filled.
        MsgBox("Error at frmNonSalaryTDS : FillFromMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub

    ''' <summary>
    ''' Only hides the panel; edited values stay in the controls and are not saved.
    ''' </summary>
    Private Sub btnCancelDeductor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelDeductor.Click
        grpDeductorInfo.Visible = False

    End Sub

    ''' <summary>
    ''' If SaveDeductorInfo lets an error reach this handler, the jump to ErrHandler skips hiding
    ''' the panel, so it stays open for correction.
    ''' </summary>
    Private Sub btnOkDeductor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkDeductor.Click
        On Error GoTo ErrHandler
        Call SaveDeductorInfo()
        grpDeductorInfo.Visible = False

ExitPart:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmNonSalaryTDS : btnOkDeductor_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub

    ''' <summary>
    ''' BringToFront puts the panel above the other controls, and the fixed bounds make it cover
    ''' most of the form each time it opens.
    ''' </summary>
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        On Error GoTo ErrHandler

        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 25
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True

ExitPart:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmNonSalaryTDS : btnF1_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub

    ''' <summary>
    ''' FVUFields must be the batch header already split into fields, indexed from 0. Each control
    ''' reads a fixed position.
    ''' </summary>
    Private Sub ReadBatchHeader(ByVal FVUFields() As String)
        Dim PrPosChange As Integer
        On Error GoTo ErrHandler

        lblStatus.Text = "Please Wait Loading Deductor Info"

        PrPosChange = 45

        txtPAN.Text = FVUFields(14)
        ' Builds the year label from field 16, for example "201617" gives "2016" & "-20" & "17" =
        ' "2016-2017". The period checks in the combo handlers depend on this "yyyy-yyyy" shape.
        lblFY.Text = Microsoft.VisualBasic.Left(FVUFields(16), 4) & "-20" & Microsoft.VisualBasic.Right(FVUFields(16), 2)
        ' While the flag is True, handlers that test blnFormLoad, such as the challan and section
        ' handlers below, exit at once. Setting the quarter therefore does not reload transactions
        ' from them.
        blnFormLoad = True
        cboQuarter.Text = FVUFields(17)
        blnFormLoad = False
        txtDeductorName.Text = FVUFields(18)
        txtBranch.Text = FVUFields(19)
        txtFlatNo.Text = FVUFields(20)
        txtPremise.Text = FVUFields(21)
        txtRoad.Text = FVUFields(22)
        txtArea.Text = FVUFields(23)
        txtCity.Text = FVUFields(24)
        ' The state is stored as a code in the record and is shown through DecodeState.
        cboState.Text = DecodeState(FVUFields(25))
        txtPIN.Text = FVUFields(26)
        txtEmail.Text = FVUFields(27)
        txtSTD.Text = FVUFields(28)
        txtPhone.Text = FVUFields(29)

        ' Only an exact "Y" shows "Yes"; blank or any other value shows "No". The flag at
        ' PrPosChange uses the same rule.
        If FVUFields(30) = "Y" Then
            cboAddressChange.Text = "Yes"
        Else
            cboAddressChange.Text = "No"
        End If
        ' When DecodeDeductorType returns an empty string, both combos keep their earlier values.
        ' The last-type combo is made visible either way.
        If DecodeDeductorType(FVUFields(31)) <> "" Then
            cboDeductorType.Text = DecodeDeductorType(FVUFields(31))
            cboLastDeductorType.Text = DecodeDeductorType(FVUFields(31))
        End If
        cboLastDeductorType.Visible = True
        txtPRName.Text = FVUFields(32)
        txtPRDesignation.Text = FVUFields(33)
        txtPRFlat.Text = FVUFields(34)
        txtPRPremise.Text = FVUFields(35)
        txtPRRoad.Text = FVUFields(36)
        txtPRArea.Text = FVUFields(37)
        txtPRTown.Text = FVUFields(38)
        cboPRState.Text = DecodeState(FVUFields(39))
        txtPRPIN.Text = FVUFields(40)
        txtPREmail.Text = FVUFields(41)

        '22/02/2016     'Phone ka position change In new version
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            txtPRMobileNo.Text = FVUFields(47)
        Else
            txtPRMobileNo.Text = FVUFields(42)
        End If

        txtPRSTD.Text = FVUFields(43)

        txtPRPhone.Text = FVUFields(44)
        If FVUFields(PrPosChange) = "Y" Then
            cboPRChangeINAddress.Text = "Yes"
        Else
            cboPRChangeINAddress.Text = "No"
        End If

        ' Receipt numbers are read only for Revised returns. Otherwise field 8 goes to
        ' txtPreviousAckNo in the alternate-contact block below.
        If cboReturnType.Text = "Revised" Then
            txtOrgReceiptNo.Text = FVUFields(7)
            txtPreviousReceiptNo.Text = FVUFields(8)
        End If
        txtPAORegNo.Text = FVUFields(59)
        txtDDORegNo.Text = FVUFields(60)
        txtPAOCode.Text = FVUFields(54)
        txtDDOCode.Text = FVUFields(55)
        txtMinistryOther.Text = FVUFields(57)
        cboMinistryState.Text = DecodeState(FVUFields(53))
        ' The decoded ministry number is turned into a combo index by subtracting 1, so 1 selects
        ' the first item and 0 gives -1, which clears the selection.
        cboMinistry.SelectedIndex = DecodeMinistryName(FVUFields(56)) - 1
        ' From here on, errors skip to the next statement instead of reaching ErrHandler. A record
        ' too short for the indexes below leaves those controls unchanged and shows no message.
        On Error Resume Next
        ' A 12-character value in field 58 is treated as the TAN registration number; any other
        ' length goes to the responsible person's PAN.
        If FVUFields(58).ToString.Length = 12 Then
            txtTANRegNo.Text = FVUFields(58)
        Else
            txtPRPAN.Text = FVUFields(58)
        End If
        '22/02/2016 New return alternate STD & Phone no. position change hai 
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            txtAltSTD.Text = FVUFields(62)
            txtAltPhone.Text = FVUFields(63)
            txtAltEmail.Text = FVUFields(64)
            txtPRAltSTD.Text = FVUFields(65)
            txtPRAltPhone.Text = FVUFields(66)
            txtPRAltEmail.Text = FVUFields(67)
            txtAIN.Text = FVUFields(68)
        Else
            txtAltSTD.Text = FVUFields(61)
            txtAltPhone.Text = FVUFields(62)
            txtAltEmail.Text = FVUFields(63)
            txtPRAltSTD.Text = FVUFields(64)
            txtPRAltPhone.Text = FVUFields(65)
            txtPRAltEmail.Text = FVUFields(66)
            txtAIN.Text = FVUFields(67)
            txtPreviousAckNo.Text = FVUFields(8)
        End If

ExitPart:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmNonSalaryTDS - ReadBatchHeader" & vbCrLf & Err.Description)
        Resume ExitPart

    End Sub

    ''' <summary>
    ''' The period counts as full only when both masked dates equal the quarter's exact bounds. With
    ''' lblFY "2016-2017", index 1 expects 01/04/2016 to 30/06/2016, index 4 expects 01/01/2017 to
    ''' 31/03/2017, and index 0 expects the whole year 01/04/2016 to 31/03/2017. Any other text
    ''' gives blnPartial = True.
    ''' </summary>
    Private Sub cboChallanID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanID.SelectedIndexChanged
        Dim blnPartial As Boolean
        On Error GoTo ErrHandler
        If blnFormLoad Then Exit Sub

        ' A SelectedIndex outside 0 to 4, including -1, matches no case, so blnPartial stays
        ' False.
        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnPartial = False
                Else
                    blnPartial = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnPartial = False
                Else
                    blnPartial = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnPartial = False
                Else
                    blnPartial = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnPartial = False
                Else
                    blnPartial = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnPartial = False
                Else
                    blnPartial = True
                End If
        End Select

        Call LoadAllTransaction(blnPartial)

ExitPart:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmNonSalaryTDS : cboChallanID_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub

    ''' <summary>
    ''' Uses the same quarter and period test as the challan handler. A change to the quarter bounds
    ''' must be made in both handlers to keep them matching.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged
        Dim blnPartial As Boolean

        On Error GoTo ErrHandler
        If blnFormLoad Then Exit Sub


        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnPartial = False
                Else
                    blnPartial = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnPartial = False
                Else
                    blnPartial = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnPartial = False
                Else
                    blnPartial = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnPartial = False
                Else
                    blnPartial = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnPartial = False
                Else
                    blnPartial = True
                End If
        End Select

        Call LoadAllTransaction(blnPartial)

ExitPart:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmNonSalaryTDS : cboSection_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub

    ''' <summary>
    ''' Saving is left to SaveChallanDetails; any error that reaches this handler is shown and
    ''' nothing more is done.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo ErrHandler

        Call SaveChallanDetails()

ExitPart:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmNonSalaryTDS : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub

End Class
