' Part of the TCS return form that turns the split records of an imported return file into form
' data and keeps the on-screen deductor details in step. ReadBatchHeader fills the deductor and
' responsible-person controls from a batch header record. ReadChallanDetails turns each challan
' record into a new row of the caller's challan table. Both pick some field positions by return
' type, shifting them by one when cboReturnType is "Revised" or strTypeOfFile is "Consolidate".
' FillFromMaster copies the same controls from the assessee index form, and the deductor panel
' buttons show, save or hide them, while the challan and section selectors reload transactions
' unless the shared blnFormLoad flag is set.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one challan row from an already split record and appends it to dtChallan. The caller
    ''' owns the table, and it must hold every column named here. If an error occurs before the
    ''' PendingBalance step, the handler shows a message and the row is never added.
    ''' </summary>
    Private Sub ReadChallanDetails(ByVal FVUFields() As String, ByRef dtChallan As DataTable)
        On Error GoTo ErrorHandler
        ' Lets the window repaint and handle input between records, so the status text below stays
        ' current during a long import.
        System.Windows.Forms.Application.DoEvents()
        Dim row As DataRow
        row = dtChallan.NewRow
        ' Shows the record counter one-based; lnChallanRecordNo is only read here, never changed.
        lblStatus.Text = "Importing Challan:" & (lnChallanRecordNo + 1).ToString
        row("AssesseeNo") = Val(lblAssesseeNo.Text)
        row("FY") = lblFY.Text
        row("Quarter") = cboQuarter.Text
        row("ReturnType") = cboReturnType.Text
        row("FormType") = "27EQ"

        row("ChallanMatchStatus") = Trim(FVUFields(8))
        row("UpdationMode") = ""
        row("TDSSection") = ""
        ' Val reads the leading number and gives 0 for blank or non-numeric text, so empty amount
        ' fields store zero instead of raising an error.
        row("TDS") = Val(FVUFields(21))
        row("Surcharge") = Val(FVUFields(22))
        row("EduCess") = Val(FVUFields(23))
        row("Interest") = Val(FVUFields(24))
        row("Other") = Val(FVUFields(25))

        row("BSRCode") = FVUFields(15)
        ' Turns an eight-character ddmmyyyy field into dd/mm/yyyy, e.g. "15042023" gives "15" &
        ' "/" & "04" & "/" & "2023" = "15/04/2023". The same text fills both date columns.
        row("DateOfDeposit") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
        row("ChallanDate") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
        ' Keeps only the last five characters of the challan number field, e.g. "0012345" becomes
        ' "12345".
        row("ChallanNo") = Microsoft.VisualBasic.Right(FVUFields(11), 5)
        ' Any value other than Y or N leaves the mode column unset.
        If FVUFields(36) = "Y" Then
            row("ModeOfDeposite") = "Book Adjustment"
        ElseIf FVUFields(36) = "N" Then
            row("ModeOfDeposite") = "Challan"
        End If

        row("Interest2") = Val(FVUFields(33))
        row("Other2") = Val(FVUFields(34))
        ' From here on, a failing statement is skipped and the next one runs. A record that ends
        ' early still gets its row added, just without the later values.
        On Error Resume Next
        row("PendingBalance") = Val(FVUFields(37))
        ' Revised and consolidated records carry the fee and minor head one position later (39 and
        ' 40 instead of 38 and 39). The length checks keep the minor head from being read past a
        ' short record, and a code other than 200 or 400 leaves MinorHead unset.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            row("Fees") = Val(FVUFields(39))
            If FVUFields.Length > 40 AndAlso FVUFields(40) = "200" Then
                row("MinorHead") = "200 - TDS payable by taxpayer"
            ElseIf FVUFields.Length > 40 AndAlso FVUFields(40) = "400" Then
                row("MinorHead") = "400 - TDS regular assessment (Raised by I. T, Dept.)"
            End If
        Else
            row("Fees") = Val(FVUFields(38))
            If FVUFields.Length > 39 AndAlso FVUFields(39) = "200" Then
                row("MinorHead") = "200 - TDS payable by taxpayer"
            ElseIf FVUFields.Length > 39 AndAlso FVUFields(39) = "400" Then
                row("MinorHead") = "400 - TDS regular assessment (Raised by I. T, Dept.)"
            End If
        End If
        ' Only revised returns fill the Last* columns, which copy the bank code, challan number,
        ' amount and date from the same fields used for the current values.
        If cboReturnType.Text = "Revised" Then
            row("LastBSRCode") = FVUFields(15)
            row("LastChallanNo") = Microsoft.VisualBasic.Right(FVUFields(11), 5)
            row("LastTotalTaxDeposited") = Val(FVUFields(26))
            row("LastDateOfDeposit") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
        End If

        row("TotalTaxDeposited") = Val(FVUFields(26))
        row("MajorHead") = ""


        ' Reached both on the normal path and after any statements skipped under Resume Next; only
        ' errors raised before that switch prevent this add.
        dtChallan.Rows.Add(row)
exitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmNonSalaryTCS - ReadChallanDetails :" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exitHandler
    End Sub

    ''' <summary>
    ''' Gives the reason cell (row 1, column 3) of the entry sheet a drop-down whose choices grow
    ''' with the financial year shown in lblFY.
    ''' </summary>
    Private Sub FillReason()
        On Error GoTo ErrorHandler

        Dim ComboBoxCT As New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        ' Typing a single character jumps to the first item starting with it.
        ComboBoxCT.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        ComboBoxCT.ListWidth = 0
        ComboBoxCT.MaxDrop = 20
        ComboBoxCT.ListAlignment = FarPoint.Win.ListAlignment.Left
        ' Uses a text comparison, which orders correctly because each year label has the fixed
        ' yyyy-yyyy form. For example, "2021-2022" fails the first test and passes the second,
        ' giving the nine codes A to I. Later years get ten codes, 2017-2018 up to 2019-2020 get
        ' three, and earlier years get two.
        If lblFY.Text >= "2023-2024" Then
            ComboBoxCT.Items = New String() {"A - In case of lower collection as per section 206C (9)", "B - Non collection as per section 206C (1A)", "C - In case of deduction of tax at higher rate due to non-availability of PAN", _
                                             "D - if no collection is on account of the first proviso to sub-section (1G) of section 206C.Also this is applicable for collection code 206C-P. (Applicable for the statements pertains to FY 2020-21 and Q3 onwards only)", "E - if no collection is on account of the fourth proviso to sub-section (1G) of section 206C", _
                                             "F - if no collection is on account clause (i) or clause (ii) of the fifth proviso to sub-section (1G) or in view of notification issued under the clause (ii)", "G - if no collection is on account of the second proviso to sub-section (IH) of section 206C", _
                                             "H - if no collection is on account of sub-clause (A) or sub-clause (B) or sub-clause (C), or in view of notification issued under sub-clause (c), of clause (a) of the Explanation", "I - if collection is at a higher rate in view of section 206CCA", _
                                             "J - If no collection or lower collection is in view of notification issued under sub-section (12) of section 206C (Applicable for statements pertains to FY 2024-25 and Q3 onwards)"}
        ElseIf lblFY.Text >= "2020-2021" Then
            ComboBoxCT.Items = New String() {"A - In case of lower collection as per section 206C (9)", "B - Non collection as per section 206C (1A)", "C - In case of deduction of tax at higher rate due to non-availability of PAN", _
                                             "D - if no collection is on account of the first proviso to sub-section (1G) of section 206C", "E - if no collection is on account of the fourth proviso to sub-section (1G) of section 206C", _
                                             "F - if no collection is on account clause (i) or clause (ii) of the fifth proviso to sub-section (1G) or in view of notification issued under the clause (ii)", "G - if no collection is on account of the second proviso to sub-section (IH) of section 206C", _
                                             "H - if no collection is on account of sub-clause (A) or sub-clause (B) or sub-clause (C), or in view of notification issued under sub-clause (c), of clause (a) of the Explanation", "I - if collection is at a higher rate in view of section 206CCA"}
        ElseIf lblFY.Text >= "2017-2018" Then
            ComboBoxCT.Items = New String() {"A - In case of lower collection as per section 206C (9)", "B - Non collection as per section 206C (1A)", "C - In case of deduction of tax at higher rate due to non-availability of PAN"}
        Else
            ComboBoxCT.Items = New String() {"A - In case of lower collection as per section 206C (9)", "B - Non collection as per section 206C (1A)"}
        End If

        ' Only this single cell receives the list; the assignment does not touch any other cell.
        sprEntry_Sheet1.Cells.Item(1, 3).CellType = ComboBoxCT
exitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("frmForm27EQ-LoadReasonList")

        Resume exitHandler
    End Sub

    ''' <summary>
    ''' Copies the deductor, responsible-person, government-office and contact details from the
    ''' assessee index form into this form's fields, overwriting what is there. That form's controls
    ''' must already hold the master data when this runs.
    ''' </summary>
    Private Sub FillFromMaster()
        On Error GoTo ErrorHandler
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtTANRegNo.Text = frmAssesseeIndex.txtTANRegNo.Text
        txtDeductorName.Text = strAssesseeName
        txtBranch.Text = frmAssesseeIndex.txtBranchName.Text
        ' Address lines longer than 25 characters are cut to their first 25. The deductor city is
        ' copied whole, while the responsible person's city below is cut the same way.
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
        ' Replaces the old state name UTTARANCHAL with UTTARAKHAND. An empty source state clears
        ' the selection, so no value from an earlier fill stays behind.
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
        ' An empty source type clears the selection instead of keeping an earlier choice.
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

        txtMinistryOther.Text = frmAssesseeIndex.txtOtherName.Text.Trim
        ' Unlike the other two state fields, this one is trimmed before the checks, so a padded
        ' name still maps and an all-space value still clears.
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
exitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmNonSalaryTCS : FillFromMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exitHandler

    End Sub

    ''' <summary>
    ''' Hides the deductor panel without saving; any edits stay in its controls.
    ''' </summary>
    Private Sub btnCancelDeductor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelDeductor.Click
        grpDeductorInfo.Visible = False

    End Sub
    ''' <summary>
    ''' Saves first and hides the panel afterwards, so the saved data is taken from the panel's
    ''' current values.
    ''' </summary>
    Private Sub btnOkDeductor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkDeductor.Click
        SaveDeductorInfo()
        grpDeductorInfo.Visible = False
    End Sub
    ''' <summary>
    ''' Raises the deductor panel above its sibling controls, places it at a fixed position and size
    ''' over the form, and then shows it.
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
    ''' Fills the deductor, responsible-person and government-office controls from the split batch
    ''' header record, replacing whatever FillFromMaster or the user had entered.
    ''' </summary>
    Private Sub ReadBatchHeader(ByVal FVUFields() As String)
        On Error GoTo ErrorHandler
        lblStatus.Text = "Please Wait Loading Deductor Info"
        txtPAN.Text = FVUFields(14)

        ' Builds the year label from a six-character field, e.g. "202324" gives "2023" & "-20" &
        ' "24" = "2023-2024". This yyyy-yyyy form is what FillReason and the period checks below
        ' compare against.
        lblFY.Text = Microsoft.VisualBasic.Left(FVUFields(16), 4) & "-20" & Microsoft.VisualBasic.Right(FVUFields(16), 2)
        ' Set only while the quarter is assigned, so handlers that test blnFormLoad, such as the
        ' challan and section handlers below, return without reloading transactions.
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
        cboState.Text = CStr(DecodeState(FVUFields(25)))
        txtPIN.Text = FVUFields(26)
        txtEmail.Text = FVUFields(27)
        txtSTD.Text = FVUFields(28)
        txtPhone.Text = FVUFields(29)
        ' Any value other than Y counts as No; the same rule applies to the responsible person's
        ' address flag below.
        If FVUFields(30) = "Y" Then
            cboAddressChange.Text = "Yes"
        Else
            cboAddressChange.Text = "No"
        End If
        ' An empty decode leaves both deductor type combos as they were, yet the last-type combo
        ' is shown either way.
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
        cboPRState.Text = CStr(DecodeState(FVUFields(39)))
        txtPRPIN.Text = FVUFields(40)
        txtPREmail.Text = FVUFields(41)
        ' The mobile number sits at position 47 for revised or consolidated records and at 42
        ' otherwise. The STD and phone fields right after use the same positions in both cases.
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
        ' Positions 7 and 8 go to the receipt boxes only for revised returns. For other types,
        ' position 8 fills the previous acknowledgement box further down instead.
        If cboReturnType.Text = "Revised" Then
            txtOrgReceiptNo.Text = FVUFields(7)
            txtPreviousReceiptNo.Text = FVUFields(8)
        End If
        txtPAORegNo.Text = FVUFields(59)
        txtDDORegNo.Text = FVUFields(60)
        txtPAOCode.Text = FVUFields(54)
        txtDDOCode.Text = FVUFields(55)
        txtMinistryOther.Text = FVUFields(57)
        cboMinistryState.Text = CStr(DecodeState(FVUFields(53)))
        ' Subtracts one from the decoded one-based ministry number to get the list index. A
        ' decoded 0 gives -1, which clears the selection.
        cboMinistry.SelectedIndex = DecodeMinistryName(FVUFields(56)) - 1

        ' Errors are skipped from here on, so a header with fewer fields leaves the remaining
        ' boxes unchanged instead of stopping the import.
        On Error Resume Next
        ' A 12-character value is taken as the TAN registration number; a value of any other
        ' length goes to the responsible person's PAN.
        If (FVUFields(58).ToString.Length) = 12 Then
            txtTANRegNo.Text = FVUFields(58)
        Else
            txtPRPAN.Text = FVUFields(58)
        End If
        ' Alternate contacts and the AIN start one position later (62) in revised or consolidated
        ' headers than in others (61).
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


exitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmNonSalaryTCS - ReadBatchHeader" & vbCrLf & Err.Description)
        Resume exitHandler

    End Sub

    ''' <summary>
    ''' Reloads transactions when the challan choice changes, unless blnFormLoad is set. The flag
    ''' passed on is False only when the period boxes hold exactly the standard range for the
    ''' selected quarter index, and True for any other range.
    ''' </summary>
    Private Sub cboChallanID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanID.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Dim blnIncludeAllMonths As Boolean
        ' Index 0 is the whole year and 1 to 4 are the quarters, with January to March using the
        ' later year of lblFY. For example, with "2023-2024" and index 4, the exact range is
        ' 01/01/2024 to 31/03/2024. Any other index leaves the flag at its default of False.
        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnIncludeAllMonths = False
                Else
                    blnIncludeAllMonths = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnIncludeAllMonths = False
                Else
                    blnIncludeAllMonths = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnIncludeAllMonths = False
                Else
                    blnIncludeAllMonths = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnIncludeAllMonths = False
                Else
                    blnIncludeAllMonths = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnIncludeAllMonths = False
                Else
                    blnIncludeAllMonths = True
                End If

        End Select
        LoadAllTransaction(blnIncludeAllMonths)
    End Sub

    ''' <summary>
    ''' Runs the same period check as the challan handler when the section changes; the two copies
    ''' must be edited together to stay in step.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Dim blnIncludeAllMonths As Boolean
        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnIncludeAllMonths = False
                Else
                    blnIncludeAllMonths = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnIncludeAllMonths = False
                Else
                    blnIncludeAllMonths = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnIncludeAllMonths = False
                Else
                    blnIncludeAllMonths = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnIncludeAllMonths = False
                Else
                    blnIncludeAllMonths = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnIncludeAllMonths = False
                Else
                    blnIncludeAllMonths = True
                End If

        End Select
        LoadAllTransaction(blnIncludeAllMonths)
    End Sub

    ''' <summary>
    ''' Saving is left entirely to SaveChallanDetails; this handler adds no checks of its own.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChallanDetails()
    End Sub

End Class
