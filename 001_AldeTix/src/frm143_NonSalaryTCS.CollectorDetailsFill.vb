' Fills the collector and deductor fields of the non-salary TCS form, either from the assessee
' master form or from a split batch-header record, and handles the buttons that show, hide and
' save the deductor group box. FillFromMaster copies values from frmAssesseeIndex, cutting address
' lines to 25 characters and mapping the state UTTARANCHAL to UTTARAKHAND. ReadBatchHeader reads
' fixed positions of a field array. The shared flag blnFormLoad is raised around the quarter
' assignment, and the challan and section handlers here return at once while it is True. Outside
' of loading, those handlers check whether the entered period matches the standard range for the
' chosen quarter and pass the result to LoadAllTransaction.
Imports System
Imports Microsoft.Win32
Imports TPITTDSTools

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the open frmAssesseeIndex form's controls directly. Any runtime error jumps to
    ''' ErrPart, shows the description and resumes at ExitPart, so fields after the failing line
    ''' keep their previous values.
    ''' </summary>
    Private Sub FillFromMaster()
        On Error GoTo ErrPart
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtDeductorName.Text = strAssesseeName
        txtBranch.Text = frmAssesseeIndex.txtBranchName.Text
        ' Each address line is cut to its first 25 characters; for example, a 30-character flat
        ' entry keeps characters 1 to 25. The deductor city is copied whole, while the responsible
        ' person's city below is cut.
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
        ' An empty source state clears the selection with SelectedIndex -1 instead of assigning
        ' empty text. The old name UTTARANCHAL is stored as UTTARAKHAND.
        If Not frmAssesseeIndex.cboState.Text = "" Then
            If frmAssesseeIndex.cboState.Text = "UTTARANCHAL" Then
                cboState.Text = "UTTARAKHAND"
            Else
                cboState.Text = frmAssesseeIndex.cboState.Text
            End If
        Else
            cboState.SelectedIndex = -1
        End If

        txtPIN.Text = frmAssesseeIndex.mskPIN.Text
        ' The STD field is fixed to "91" and the phone field takes the first mobile number, not a
        ' landline.
        txtSTD.Text = "91"
        txtPhone.Text = frmAssesseeIndex.txtMobile1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        If Not frmAssesseeIndex.cboDeductorType.Text = "" Then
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
        If Not frmAssesseeIndex.cboPRState.Text = "" Then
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
        txtPREmail.Text = frmAssesseeIndex.txtPREmail1.Text

        If Not frmAssesseeIndex.cboMinistryName.Text = "" Then
            cboMinistry.Text = frmAssesseeIndex.cboMinistryName.Text
        Else
            cboMinistry.SelectedIndex = -1
        End If

        txtMinistryOther.Text = frmAssesseeIndex.txtOtherName.Text.Trim

        ' This state check trims the source text first, unlike the two state checks above, so a
        ' value made only of spaces also clears the selection.
        If Not frmAssesseeIndex.cboStateName.Text.Trim = "" Then
            If frmAssesseeIndex.cboStateName.Text.Trim = "UTTARANCHAL" Then
                cboMinistryState.Text = "UTTARAKHAND"
            Else
                cboMinistryState.Text = frmAssesseeIndex.cboStateName.Text.Trim
            End If
        Else
            cboMinistryState.SelectedIndex = -1
        End If

        txtAIN.Text = frmAssesseeIndex.txtAIN.Text
        txtPRPAN.Text = frmAssesseeIndex.txtPRPAN.Text
ExitPart:
        Exit Sub
' Shared error exit: shows the method name and error description, then resumes at ExitPart so the
' sub ends normally.
ErrPart:
        MsgBox("Error at frm143_NonSalaryTCS : FillFromMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Hides the group box without saving; whatever was typed stays in the controls.
    ''' </summary>
    Private Sub btnCancelDeductor_Click(sender As Object, e As EventArgs) Handles btnCancelDeductor.Click
        grpDeductorInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Saves before hiding, so an error inside SaveDeductorInfo still lets the box close
    ''' afterwards.
    ''' </summary>
    Private Sub btnOkDeductor_Click(sender As Object, e As EventArgs) Handles btnOkDeductor.Click
        SaveDeductorInfo()
        grpDeductorInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Places the deductor group box at fixed bounds over the form and brings it to the front
    ''' before showing it.
    ''' </summary>
    Private Sub btnF1_Click(sender As Object, e As EventArgs) Handles btnF1.Click
        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 25
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True
    End Sub

    ''' <summary>
    ''' FVUFields is a zero-based array of header values, and every control is mapped to a fixed
    ''' index. Errors up to the On Error Resume Next below go to ErrPart. Errors after it are
    ''' skipped silently.
    ''' </summary>
    Private Sub ReadBatchHeader(ByVal FVUFields() As String)
        On Error GoTo ErrPart
        lblStatus.Text = "Please Wait Loading Deductor Info"
        txtPAN.Text = FVUFields(14)
        ' The year label is built from the first four and last two characters of field 16. For
        ' example, "201920" becomes "2019-2020", which the period checks below read as start year
        ' 2019 and end year 2020.
        lblFY.Text = Microsoft.VisualBasic.Left(FVUFields(16), 4) & "-20" & Microsoft.VisualBasic.Right(FVUFields(16), 2)
        ' The flag is raised only while the quarter is set, so handlers that test it ignore this
        ' programmatic change.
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
        cboState.Text = DecodeState(FVUFields(25))
        txtPIN.Text = FVUFields(26)
        txtEmail.Text = FVUFields(27)
        txtSTD.Text = FVUFields(28)
        txtPhone.Text = FVUFields(29)
        ' An empty decoded type leaves both combo boxes as they were. The last-type box is shown
        ' either way.
        If Not DecodeDeductorType(FVUFields(31)) = "" Then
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
        txtPRCountry.Text = FVUFields(42)
        txtPRSTD.Text = FVUFields(43)
        txtPRPhone.Text = FVUFields(44)
        If cboReturnType.Text = "Revised" Then
            'Below Fields Available only in case of Revised
            txtOrgReceiptNo.Text = FVUFields(7)
            txtPreviousReceiptNo.Text = FVUFields(8)
        End If
        txtMinistryOther.Text = FVUFields(57)
        cboMinistryState.Text = DecodeState(FVUFields(53))
        ' The decoded ministry value is used directly as a list index, so a value outside the
        ' list's range raises an error that goes to ErrPart.
        cboMinistry.SelectedIndex = DecodeMinistryName(FVUFields(56))
        ' From here on, errors are ignored. A header with fewer than 59 or 68 fields leaves the PR
        ' PAN or AIN unchanged instead of showing a message.
        On Error Resume Next
        txtPRPAN.Text = FVUFields(58)
        txtAIN.Text = FVUFields(67)

        ' Field 8 goes to the previous acknowledgement number whatever the return type is, unlike
        ' the revised-only assignment above.
        txtPreviousAckNo.Text = FVUFields(8)

ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frm143_NonSalaryTCS - ReadBatchHeader" & vbCrLf & Err.Description)
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Marks the period as changed unless the From and To dates equal the standard range for the
    ''' quarter index. With lblFY "2019-2020", index 0 expects 01/04/2019 to 31/03/2020, indexes 1
    ''' to 3 use 2019 for both dates, and index 4 expects 01/01/2020 to 31/03/2020. Any other index,
    ''' such as -1, leaves the flag False.
    ''' </summary>
    Private Sub cboChallanID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChallanID.SelectedIndexChanged
        If blnFormLoad Then Exit Sub
        Dim blnChangedPeriod As Boolean
        ' The comparison is exact text, so a date typed in a different format or with spaces
        ' counts as a changed period.
        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnChangedPeriod = False
                Else
                    blnChangedPeriod = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnChangedPeriod = False
                Else
                    blnChangedPeriod = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnChangedPeriod = False
                Else
                    blnChangedPeriod = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnChangedPeriod = False
                Else
                    blnChangedPeriod = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnChangedPeriod = False
                Else
                    blnChangedPeriod = True
                End If
        End Select
        LoadAllTransaction(blnChangedPeriod)
    End Sub

    ''' <summary>
    ''' Repeats the period test of the challan handler word for word; a change to one must be made
    ''' in both so that reloads stay consistent.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSection.SelectedIndexChanged
        If blnFormLoad Then Exit Sub
        Dim blnChangedPeriod As Boolean
        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnChangedPeriod = False
                Else
                    blnChangedPeriod = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnChangedPeriod = False
                Else
                    blnChangedPeriod = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnChangedPeriod = False
                Else
                    blnChangedPeriod = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnChangedPeriod = False
                Else
                    blnChangedPeriod = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnChangedPeriod = False
                Else
                    blnChangedPeriod = True
                End If
        End Select
        LoadAllTransaction(blnChangedPeriod)
    End Sub

    ''' <summary>
    ''' Saving the challan details is left entirely to SaveChallanDetails; the deductor group box's
    ''' values are saved separately through its OK button.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveChallanDetails()
    End Sub
End Class
