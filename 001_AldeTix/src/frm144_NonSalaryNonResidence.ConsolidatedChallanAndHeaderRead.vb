' Turns parsed records of a return file, or the assessee master form, into this form's data.
' ReadChallanDetails maps one challan record's field array to a new row of a caller-supplied
' challan DataTable. ReadBatchHeader fills the deductor and responsible-person controls from a
' batch header record, and FillFromMaster fills the same controls from frmAssesseeIndex instead.
' The deductor group box is shown by btnF1 and hidden by OK, which saves first, or by Cancel. The
' challan and section combo handlers decide whether the period fields cover exactly the selected
' quarter and then reload transactions; they do nothing while the shared blnFormLoad flag is True.
Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FVUFields is zero-based and must hold at least 23 entries, because indices 7 to 22 are read
    ''' directly. dtChallan must already contain every column named below.
    ''' </summary>
    Private Sub ReadChallanDetails(ByVal FVUFields() As String, ByRef dtChallan As DataTable)
        ' Lets pending paint messages run, so the status label below stays current while the
        ' caller loops over many records.
        Application.DoEvents()

        Dim drChallan As DataRow
        drChallan = dtChallan.NewRow()
        ' Addition binds tighter than &, so the number is computed first: a record counter of 0
        ' shows "Importing Challan:1". The counter itself is not advanced here.
        lblStatus.Text = "Importing Challan:" & lnChallanRecordNo + 1

        ' Val gives 0 for empty or non-numeric text, so a blank assessee label still yields a
        ' number.
        drChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
        drChallan("FY") = lblFY.Text
        drChallan("Quarter") = cboQuarter.Text
        drChallan("ReturnType") = cboReturnType.Text
        drChallan("FormType") = "144"
        ' These status columns start empty; nothing in this routine fills them later.
        drChallan("ChallanMatchStatus") = ""
        drChallan("UpdationMode") = ""
        drChallan("TDSSection") = ""

        ' Amounts go through Val, so "1500.00" becomes 1500 and a blank field becomes 0 rather
        ' than raising an error.
        drChallan("TDS") = Val(FVUFields(7))
        drChallan("Interest") = Val(FVUFields(8))
        drChallan("Fees") = Val(FVUFields(9))
        drChallan("Other") = Val(FVUFields(10))
        drChallan("TotalTaxDeposited") = Val(FVUFields(11))
        ' Only the codes "B" and "C" are mapped to a mode name; any other code, including blank,
        ' stores an empty string.
        If FVUFields(12) = "B" Then
            drChallan("ModeOfDeposite") = "Book Adjustment"
        ElseIf FVUFields(12) = "C" Then
            drChallan("ModeOfDeposite") = "Challan"
        Else
            drChallan("ModeOfDeposite") = ""
        End If
        drChallan("BSRCode") = FVUFields(14)
        ' Keeps only the last five characters of the challan number field; a shorter value is
        ' stored whole.
        drChallan("ChallanNo") = Microsoft.VisualBasic.Right(FVUFields(16), 5)
        ' Field 18 holds the date as ddmmyyyy, so "15062023" becomes "15/06/2023". The same value
        ' goes into ChallanDate on the next line.
        drChallan("DateOfDeposit") = Microsoft.VisualBasic.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(18), 4)
        drChallan("ChallanDate") = Microsoft.VisualBasic.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(18), 4)

        ' Only codes 200, 400 and 100 are mapped; any other code leaves MinorHead unassigned on
        ' the new row.
        If FVUFields(22) = "200" Then
            drChallan("MinorHead") = "200 - TDS payable by taxpayer"
        ElseIf FVUFields(22) = "400" Then
            drChallan("MinorHead") = "400 - TDS regular assessment (Raised by I. T, Dept.)"
        ElseIf FVUFields(22) = "100" Then
            drChallan("MinorHead") = "100 - Advance Tax"
        End If
        drChallan("MajorHead") = ""
        ' The row is added only after every column is set, so an exception above leaves the table
        ' without a partial row.
        dtChallan.Rows.Add(drChallan)
    End Sub

    ''' <summary>
    ''' Reads the controls of the frmAssesseeIndex form instance, so that form must already hold the
    ''' chosen assessee's data.
    ''' </summary>
    Private Sub FillFromMaster()
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtTANRegNo.Text = frmAssesseeIndex.txtTANRegNo.Text
        txtDeductorName.Text = strAssesseeName
        txtBranch.Text = frmAssesseeIndex.txtBranchName.Text
        ' Address lines are cut to their first 25 characters; a 30-character flat text keeps
        ' characters 1 to 25. The deductor city is copied without this limit, but the responsible
        ' person's city is cut.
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
        ' An empty master state clears the selection with index -1 instead of setting empty text.
        ' "UTTARANCHAL" is renamed to "UTTARAKHAND" before assignment.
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
        ' The STD field is always set to "91", and the phone field takes the master's first mobile
        ' number.
        txtSTD.Text = "91"
        txtPhone.Text = frmAssesseeIndex.txtMobile1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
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
        txtPREmail.Text = frmAssesseeIndex.txtPREmail1.Text

        If frmAssesseeIndex.cboMinistryName.Text <> "" Then
            cboMinistry.Text = frmAssesseeIndex.cboMinistryName.Text
        Else
            cboMinistry.SelectedIndex = -1
        End If
        txtMinistryOther.Text = frmAssesseeIndex.txtOtherName.Text.Trim()
        ' Unlike the other state checks, this one trims the master value before comparing and
        ' copying it.
        If frmAssesseeIndex.cboStateName.Text.Trim() <> "" Then
            If frmAssesseeIndex.cboStateName.Text.Trim() = "UTTARANCHAL" Then
                cboMinistryState.Text = "UTTARAKHAND"
            Else
                cboMinistryState.Text = frmAssesseeIndex.cboStateName.Text.Trim()
            End If
        Else
            cboMinistryState.SelectedIndex = -1
        End If


        txtAIN.Text = frmAssesseeIndex.txtAIN.Text
        txtPRPAN.Text = frmAssesseeIndex.txtPRPAN.Text
    End Sub

    Private Sub btnCancelDeductor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelDeductor.Click
        grpDeductorInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Saves before hiding, so the details entered in the group box are stored before it
    ''' disappears.
    ''' </summary>
    Private Sub btnOkDeductor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkDeductor.Click
        SaveDeductorInfo()
        grpDeductorInfo.Visible = False
    End Sub


    ''' <summary>
    ''' Places the group box at a fixed position and size over the form before showing it on top.
    ''' </summary>
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 25
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True
    End Sub

    ''' <summary>
    ''' Field indices follow the batch header layout; everything before the On Error line below has
    ''' no handler in this routine, so an error there goes to the caller.
    ''' </summary>
    Private Sub ReadBatchHeader(ByVal FVUFields() As String)
        lblStatus.Text = "Please Wait Loading Deductor Info"
        txtPAN.Text = FVUFields(14)
        ' Field 16 holds the year as yyyyyy; "202324" gives "2023" and "24", producing
        ' "2023-2024".
        lblFY.Text = Microsoft.VisualBasic.Left(FVUFields(16), 4) & "-20" & Microsoft.VisualBasic.Right(FVUFields(16), 2)

        ' The flag stays True while the quarter text is set, so the selection handlers that check
        ' blnFormLoad exit early. It is reset right after.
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
        ' The deductor type is set only when the code decodes to non-empty text, but the last-type
        ' combo is made visible in every case.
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
        txtPRCountry.Text = FVUFields(42)
        txtPRSTD.Text = FVUFields(43)
        txtPRPhone.Text = FVUFields(44)

        ' From here on, an error shows a message naming this routine, and Resume Next continues
        ' after the failing statement.
        On Error GoTo Err1
        ' Receipt numbers are read only when cboReturnType already reads "Revised", so the return
        ' type must be set before this call.
        If cboReturnType.Text = "Revised" Then
            txtOrgReceiptNo.Text = FVUFields(7)
            txtPreviousReceiptNo.Text = FVUFields(8)
        End If


        txtMinistryOther.Text = FVUFields(57)
        cboMinistryState.Text = DecodeState(FVUFields(53))
        ' DecodeMinistryName's result is used directly as a list index, not as display text.
        cboMinistry.SelectedIndex = DecodeMinistryName(FVUFields(56))
        ' Replaces the Err1 handler: errors in the remaining statements are skipped with no
        ' message.
        On Error Resume Next
        ' A 12-character value is taken as the TAN registration number; any other length goes to
        ' the responsible person's PAN.
        If FVUFields(58).ToString.Length = 12 Then
            txtTANRegNo.Text = FVUFields(58)
        Else
            txtPRPAN.Text = FVUFields(58)
        End If


        txtAIN.Text = FVUFields(67)
        ' Field 8 is copied here for every return type, not only for revised returns.
        txtPreviousAckNo.Text = FVUFields(8)
        ' Leaves before the Err1 label, so the error message is not reached on normal completion.
        Exit Sub
Err1:

        MsgBox("Error at frm144_NonSalaryNonResidence - ReadBatchHeader" & vbCrLf & Err.Description)
        Resume Next

    End Sub


    ''' <summary>
    ''' Index 0 means the whole year. With lblFY "2023-2024", index 0 expects 01/04/2023 to
    ''' 31/03/2024, index 1 expects 01/04/2023 to 30/06/2023, and index 4 expects 01/01/2024 to
    ''' 31/03/2024. An exact match passes False, any other period passes True, and an index outside
    ''' 0 to 4 leaves the default False.
    ''' </summary>
    Private Sub cboChallanID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanID.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Dim blnAllTrans As Boolean
        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnAllTrans = False
                Else
                    blnAllTrans = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnAllTrans = False
                Else
                    blnAllTrans = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnAllTrans = False
                Else
                    blnAllTrans = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnAllTrans = False
                Else
                    blnAllTrans = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnAllTrans = False
                Else
                    blnAllTrans = True
                End If
        End Select
        LoadAllTransaction(blnAllTrans)
    End Sub


    ''' <summary>
    ''' Uses the same period test as the challan handler, so a change to one must also be made in
    ''' the other.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Dim blnAllTrans As Boolean
        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnAllTrans = False
                Else
                    blnAllTrans = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnAllTrans = False
                Else
                    blnAllTrans = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnAllTrans = False
                Else
                    blnAllTrans = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnAllTrans = False
                Else
                    blnAllTrans = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnAllTrans = False
                Else
                    blnAllTrans = True
                End If
        End Select
        LoadAllTransaction(blnAllTrans)
    End Sub

    ''' <summary>
    ''' The actual saving is done in SaveChallanDetails.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChallanDetails()
    End Sub
End Class
