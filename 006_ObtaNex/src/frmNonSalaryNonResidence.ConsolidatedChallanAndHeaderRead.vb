' Reads the split fields of an imported return file into this form and into a challan table, and
' keeps the deductor details panel in step. ReadBatchHeader copies one header record into the
' deductor and responsible-person controls. ReadChallanDetails turns each challan record into a
' new row of the DataTable the caller passes in. Both read later fields one position further along
' when the return type is "Revised" or strTypeOfFile is "Consolidate". FillFromMaster copies the
' same details from frmAssesseeIndex instead, and the combo handlers reload transactions with a
' flag telling whether the entered period differs from the selected quarter's standard range.
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Math

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one challan row from a split record and appends it to dtChallan; the table object is
    ''' not replaced, so ByRef has no effect on the caller's reference.
    ''' </summary>
    Private Sub ReadChallanDetails(ByVal FVUFields() As String, ByRef dtChallan As DataTable)
        Dim drChallan As DataRow

        ' Lets pending window messages run, so the status text set for the previous record gets
        ' painted while a long import loops.
        Application.DoEvents()

        drChallan = dtChallan.NewRow

        ' Shows a one-based count; lnChallanRecordNo is only read here, so the caller must advance
        ' it between records.
        lblStatus.Text = "Importing Challan:" & (lnChallanRecordNo + 1).ToString

        ' Val turns non-numeric label text into 0 instead of raising an error.
        drChallan.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        drChallan.Item("FY") = lblFY.Text
        drChallan.Item("Quarter") = cboQuarter.Text
        drChallan.Item("ReturnType") = cboReturnType.Text
        drChallan.Item("FormType") = "27Q"
        drChallan.Item("ChallanMatchStatus") = Trim(FVUFields(8))
        drChallan.Item("UpdationMode") = ""
        drChallan.Item("TDSSection") = ""
        drChallan.Item("TDS") = Val(FVUFields(21))
        drChallan.Item("Surcharge") = Val(FVUFields(22))
        drChallan.Item("EduCess") = Val(FVUFields(23))
        drChallan.Item("Interest") = Val(FVUFields(24))
        drChallan.Item("Other") = Val(FVUFields(25))
        drChallan.Item("BSRCode") = FVUFields(15)
        ' Field 17 is taken as eight characters ddmmyyyy and rebuilt as dd/mm/yyyy, so "ddmmyyyy"
        ' becomes "dd/mm/yyyy"; ChallanDate gets the same value.
        drChallan.Item("DateOfDeposit") = Strings.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Strings.Right(FVUFields(17), 4)
        drChallan.Item("ChallanDate") = Strings.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Strings.Right(FVUFields(17), 4)
        ' Keeps only the last five characters, so "00012345" is stored as "12345".
        drChallan.Item("ChallanNo") = Strings.Right(FVUFields(11), 5)
        ' Any value other than "Y" or "N" leaves ModeOfDeposite unset.
        If FVUFields(36) = "Y" Then
            drChallan.Item("ModeOfDeposite") = "Book Adjustment"
        ElseIf FVUFields(36) = "N" Then
            drChallan.Item("ModeOfDeposite") = "Challan"
        End If
        drChallan.Item("Interest2") = Val(FVUFields(33))
        drChallan.Item("Other2") = Val(FVUFields(34))
        ' From here on, a failing statement is skipped and the next one runs, so a record too
        ' short for index 37, 38 or 39 still reaches Rows.Add with those columns left unset.
        On Error Resume Next
        drChallan.Item("PendingBalance") = Val(FVUFields(37))
        ' For revised or consolidated files, Fees is read from field 39 and the minor head from
        ' field 40; otherwise each comes one index earlier. The Length test with AndAlso
        ' short-circuits, so a short record leaves MinorHead unset instead of indexing past the
        ' end.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            drChallan.Item("Fees") = Val(FVUFields(39))
            If FVUFields.Length > 40 AndAlso FVUFields(40) = "200" Then
                drChallan.Item("MinorHead") = "200 - TDS payable by taxpayer"
            ElseIf FVUFields.Length > 40 AndAlso FVUFields(40) = "400" Then
                drChallan.Item("MinorHead") = "400 - TDS regular assessment (Raised by I. T, Dept.)"
            End If

        Else
            drChallan.Item("Fees") = Val(FVUFields(38))
            If FVUFields.Length > 39 AndAlso FVUFields(39) = "200" Then
                drChallan.Item("MinorHead") = "200 - TDS payable by taxpayer"
            ElseIf FVUFields.Length > 39 AndAlso FVUFields(39) = "400" Then
                drChallan.Item("MinorHead") = "400 - TDS regular assessment (Raised by I. T, Dept.)"
            End If
        End If

        ' Only "Revised" fills the Last columns, and it copies the same fields used for the
        ' current values, so both sets start out equal.
        If cboReturnType.Text = "Revised" Then
            drChallan.Item("LastBSRCode") = FVUFields(15)
            drChallan.Item("LastChallanNo") = Strings.Right(FVUFields(11), 5)
            drChallan.Item("LastTotalTaxDeposited") = Val(FVUFields(26))
            drChallan.Item("LastDateOfDeposit") = Strings.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Strings.Right(FVUFields(17), 4)
        End If
        drChallan.Item("TotalTaxDeposited") = Val(FVUFields(26))
        drChallan.Item("MajorHead") = ""

        dtChallan.Rows.Add(drChallan)

ExitPart:
        Exit Sub

ErrPart:
        MsgBox("Error at frmNonSalaryNonResidence - ReadChallanDetails :" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub

    ''' <summary>
    ''' Fills the deductor panel from the controls of frmAssesseeIndex and strAssesseeName rather
    ''' than from an imported file.
    ''' </summary>
    Private Sub FillFromMaster()
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text

        txtTANRegNo.Text = frmAssesseeIndex.txtTANRegNo.Text
        txtDeductorName.Text = strAssesseeName
        txtBranch.Text = frmAssesseeIndex.txtBranchName.Text
        ' Address lines longer than 25 characters keep their first 25, so a 30-character flat
        ' entry loses its last 5; txtCity below is copied without this limit.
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
        If frmAssesseeIndex.cboState.Text <> "" Then
            ' The older state name "UTTARANCHAL" is mapped to "UTTARAKHAND"; an empty source
            ' clears the selection with SelectedIndex -1 instead of assigning empty text.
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
        ' Unlike the deductor city, the responsible person's city is clipped to 25 characters.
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

        ' Both ministry values are trimmed before they are tested or assigned.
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
    End Sub


    ''' <summary>
    ''' Hides the deductor panel without saving its edits.
    ''' </summary>
    Private Sub btnCancelDeductor_Click(sender As Object, e As EventArgs) Handles btnCancelDeductor.Click
        grpDeductorInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Saves first, then hides, so edits reach SaveDeductorInfo while the panel is still filled.
    ''' </summary>
    Private Sub btnOkDeductor_Click(sender As Object, e As EventArgs) Handles btnOkDeductor.Click
        SaveDeductorInfo()
        grpDeductorInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Brings the panel in front of the other controls and pins it to a fixed position and size
    ''' before it becomes visible.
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
    ''' Copies one header record's fields into the deductor, responsible-person and ministry
    ''' controls; field indexes past 41 depend on the return type.
    ''' </summary>
    Private Sub ReadBatchHeader(ByVal FVUFields() As String)
        lblStatus.Text = "Please Wait Loading Deductor Info"

        txtPAN.Text = FVUFields(14)
        ' Field 16 is read as a six-character year code, so "YYYYyy" becomes "YYYY-20yy" in lblFY.
        lblFY.Text = "" & Strings.Left(FVUFields(16), 4) & "-20" & Strings.Right(FVUFields(16), 2)
        ' blnFormLoad is set around the quarter change so handlers that test it, such as the two
        ' combo handlers below, return at once instead of reloading transactions.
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
        If FVUFields(30) = "Y" Then
            cboAddressChange.Text = "Yes"
        Else
            cboAddressChange.Text = "No"
        End If
        ' A code that decodes to an empty string leaves both deductor type combos unchanged, yet
        ' the second combo is shown either way.
        If (DecodeDeductorType(FVUFields(31))) <> "" Then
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
        ' The mobile number sits at field 47 for revised or consolidated files and at 42
        ' otherwise.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            txtPRMobileNo.Text = FVUFields(47)
        Else
            txtPRMobileNo.Text = FVUFields(42)
        End If

        txtPRSTD.Text = FVUFields(43)
        txtPRPhone.Text = FVUFields(44)
        If FVUFields(45) = "Y" Then
            cboPRChangeINAddress.Text = "Yes"
        Else
            cboPRChangeINAddress.Text = "No"
        End If

        ' Receipt numbers from fields 7 and 8 are taken only for "Revised"; the else branch
        ' further down puts field 8 into txtPreviousAckNo instead.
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
        ' The decoded ministry number is treated as one-based, so a result of 1 selects the first
        ' item and 0 clears the selection.
        cboMinistry.SelectedIndex = DecodeMinistryName(FVUFields(56)) - 1
        ' Any failing statement after this point is skipped, so a record too short for the fields
        ' read below leaves those controls unchanged.
        On Error Resume Next
        ' A 12-character field 58 goes to the TAN registration box; any other length goes to the
        ' responsible person's PAN.
        If FVUFields(58).ToString.Length = 12 Then
            txtTANRegNo.Text = FVUFields(58)
        Else
            txtPRPAN.Text = FVUFields(58)
        End If

        ' Revised or consolidated files carry the alternate contacts and AIN one field later than
        ' other files.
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

ErrPart:
        MsgBox("Error at frmNonSalaryNonResidence - ReadBatchHeader" & vbCrLf & Err.Description)
        Resume ExitPart
    End Sub


    ''' <summary>
    ''' Works out whether the entered period differs from the standard range of the selected quarter
    ''' and reloads transactions with that flag; nothing runs while blnFormLoad is set.
    ''' </summary>
    Private Sub cboChallanID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChallanID.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Dim blnClear As Boolean
        ' Index 0 stands for the whole year, from 01/04 of the first year in lblFY to 31/03 of the
        ' second, and indexes 1 to 4 for the four quarters. lblFY is read as "YYYY-YYYY" through
        ' its left and right four characters. Any other index leaves blnClear False.
        If cboQuarter.SelectedIndex = 0 Then
            If (mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)) And (mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)) Then
                blnClear = False
            Else
                blnClear = True
            End If
        ElseIf cboQuarter.SelectedIndex = 1 Then
            If (mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)) And (mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4)) Then
                blnClear = False
            Else
                blnClear = True
            End If
        ElseIf cboQuarter.SelectedIndex = 2 Then
            If (mskPeriodFrom.Text = "01/07/" & Strings.Left(lblFY.Text, 4)) And (mskPeriodTo.Text = "30/09/" & Strings.Left(lblFY.Text, 4)) Then
                blnClear = False
            Else
                blnClear = True
            End If
        ElseIf cboQuarter.SelectedIndex = 3 Then
            If (mskPeriodFrom.Text = "01/10/" & Strings.Left(lblFY.Text, 4)) And (mskPeriodTo.Text = "31/12/" & Strings.Left(lblFY.Text, 4)) Then
                blnClear = False
            Else
                blnClear = True
            End If
        ElseIf cboQuarter.SelectedIndex = 4 Then
            If (mskPeriodFrom.Text = "01/01/" & Strings.Right(lblFY.Text, 4)) And (mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)) Then
                blnClear = False
            Else
                blnClear = True
            End If
        End If
        LoadAllTransaction(blnClear)
    End Sub

    ''' <summary>
    ''' Applies the same period check as the challan handler, so a section change reloads
    ''' transactions with the same flag.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSection.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Dim blnClear As Boolean
        If cboQuarter.SelectedIndex = 0 Then
            If (mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)) And (mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)) Then
                blnClear = False
            Else
                blnClear = True
            End If
        ElseIf cboQuarter.SelectedIndex = 1 Then
            If (mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)) And (mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4)) Then
                blnClear = False
            Else
                blnClear = True
            End If
        ElseIf cboQuarter.SelectedIndex = 2 Then
            If (mskPeriodFrom.Text = "01/07/" & Strings.Left(lblFY.Text, 4)) And (mskPeriodTo.Text = "30/09/" & Strings.Left(lblFY.Text, 4)) Then
                blnClear = False
            Else
                blnClear = True
            End If
        ElseIf cboQuarter.SelectedIndex = 3 Then
            If (mskPeriodFrom.Text = "01/10/" & Strings.Left(lblFY.Text, 4)) And (mskPeriodTo.Text = "31/12/" & Strings.Left(lblFY.Text, 4)) Then
                blnClear = False
            Else
                blnClear = True
            End If
        ElseIf cboQuarter.SelectedIndex = 4 Then
            If (mskPeriodFrom.Text = "01/01/" & Strings.Right(lblFY.Text, 4)) And (mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)) Then
                blnClear = False
            Else
                blnClear = True
            End If
        End If
        LoadAllTransaction(blnClear)
    End Sub

    ''' <summary>
    ''' Saving is left entirely to SaveChallanDetails.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveChallanDetails()

    End Sub
End Class
