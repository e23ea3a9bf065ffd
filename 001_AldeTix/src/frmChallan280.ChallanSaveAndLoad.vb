' Saves and reloads one TDS_Challan row for this form, and keeps the payment-type options and
' installment box in step. SaveChallan and LoadChallan both find the row by the numeric ChallanID
' held in lblChallanID. Picking an entry in cboChallanList sets that label and reloads the form. A
' save that inserts a row rebuilds the list and selects its last entry, which reloads that row
' through the same path. The payment-type radio handlers write the shared strTypeOFPayment field,
' which SaveChallan stores as MinorHead and LoadChallan turns back into a checked option. Reads
' and updates go through Connect, while deletes and the connection check go through DataGateway.
Imports System.Data.OleDb

Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the form into the row whose ChallanID is in lblChallanID, or into a new row when none
    ''' matches. Any error is logged and reported, and control resumes at EndHere so the wait cursor
    ''' is reset on both paths.
    ''' </summary>
    Private Sub SaveChallan()
        On Error GoTo Err_Handler
        Me.Cursor = Cursors.WaitCursor

        Dim sqlCommand As String
        Dim objChallan As DataRow
        Dim dsChallan As DataTable
        Dim blnAddChallan As Boolean

        blnAddChallan = False
        ' Val turns the label text into a number, so a blank label queries ChallanID 0.
        sqlCommand = "Select * From TDS_Challan  Where ChallanID=" & Val(lblChallanID.Text)
        dsChallan = Connect.GetTable(sqlCommand)


        If dsChallan.Rows.Count = 0 Then
            ' The new row is only created here, not yet attached; it is added to the table further
            ' down once its columns are filled.
            objChallan = dsChallan.NewRow
        Else
            objChallan = dsChallan.Rows(0)
        End If

        objChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
        objChallan("AY") = cboAY.Text
        ' ChallanNo is fixed at "280" for every row written here, and the columns this form does
        ' not collect get fixed values below.
        objChallan("ChallanNo") = "280"
        ' The challan date is read day first, as the box shows it, and stored as a date whatever
        ' the machine's date order. When it does not parse, the column is left untouched, so an
        ' existing row keeps its old value.
        Dim dtChallanDate As Date
        If Date.TryParseExact(mskChallanDate.Text, "dd/MM/yyyy", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, dtChallanDate) Then
            objChallan("ChallanDate") = dtChallanDate
        End If
        objChallan("InstallmentNo") = Val(txtInstallmentNo.Text)
        ' The corporation-tax option stores "0020" and any other state stores "0021"; LoadChallan
        ' maps "0020" back to that option.
        objChallan("MajorHead") = IIf(radCorporationTax.Checked, "0020", "0021")
        objChallan("NatureOfPayment") = ""
        objChallan("IncomeTax") = Val(txtIncomeTax.Text)
        objChallan("Surcharge") = Val(txtSurcharge.Text)
        objChallan("Interest") = Val(txtInterest.Text)
        objChallan("Penalty") = Val(txtPenalty.Text)
        objChallan("Fees") = 0
        objChallan("Other") = Val(txtOther.Text)
        objChallan("Total") = Val(txtTotal.Text)
        objChallan("ChqNo") = txtChequeNo.Text
        ' A blank mask such as __/__/____ is not a date, so the column keeps its old value; a
        ' parsed date is stored as day-first text rather than as a Date, unlike ChallanDate.
        If IsDate(mskChequeDate.Text) Then
            objChallan("ChqDate") = CDate(mskChequeDate.Text).ToString("dd/MM/yyyy")
        End If
        objChallan("DrawnOnBank") = cboBankName.Text
        If IsDate(mskPaymentDate.Text) Then
            objChallan("DateOfPayment") = CDate(mskPaymentDate.Text).ToString("dd/MM/yyyy")
        End If
        objChallan("BankBranchName") = txtPaymentBank.Text
        objChallan("BSRCode") = txtBSRCode.Text
        objChallan("ChallanSrNo") = txtChallanNo.Text
        objChallan("EducationCess") = Val(txtEduCess.Text)
        ' strTypeOFPayment holds whatever the last payment-type handler that ran put there.
        objChallan("MinorHead") = strTypeOFPayment
        objChallan("Quarter") = ""
        objChallan("TransferVoucherNo") = ""
        objChallan("ModeOfDeposit") = "C"
        objChallan("ChallanType") = "Manual"

        ' Only the new row is added; an existing row already belongs to the table, and adding it a
        ' second time would raise an error.
        If dsChallan.Rows.Count = 0 Then
            dsChallan.Rows.Add(objChallan)
            blnAddChallan = True
        End If

        Connect.UpdateDataSet(sqlCommand, dsChallan)

        ' After an insert the list is rebuilt and its last entry selected. Setting SelectedIndex
        ' fires cboChallanList_SelectedIndexChanged, which reads the ChallanID from that entry and
        ' reloads the form through LoadChallan.
        If blnAddChallan = True Then
            LoadList()
            cboChallanList.SelectedIndex = cboChallanList.Items.Count - 1
        End If

EndHere:

        Me.Cursor = Cursors.Default
        blnAddChallan = False

        Exit Sub
Err_Handler:
        ClsError.LogError("frmChallan280- SaveChallan :")
        ClsError.ReportErrors()
        Resume EndHere
    End Sub

    ''' <summary>
    ''' Unlike the other payment-type handlers here, this one enables the installment box and fills
    ''' it from the challan date.
    ''' </summary>
    Private Sub radAdvTax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAdvTax.CheckedChanged
        strTypeOFPayment = "100"
        Me.txtInstallmentNo.Enabled = True
        SetAdvTaxInstallmentNo()
    End Sub
    ''' <summary>
    ''' Derives the installment number from the challan date's day and month. The bands depend on
    ''' whether the status chosen on frmAssesseeIndex is Private Company or Public Company.
    ''' Companies get five bands, the last starting on day 16 of month 3; others get four, the first
    ''' running from month 4 through day 15 of month 9. Example: day 20 of month 6 gives 2 for a
    ''' company and 1 otherwise.
    ''' </summary>
    Private Sub SetAdvTaxInstallmentNo()
        Dim ucInstallmentNo As Byte
        Dim intChallanDay As Integer
        Dim intChallanMonth As Integer
        On Error GoTo Err_Handler
        Me.Cursor = Cursors.WaitCursor
        ' IsDate and CDate read the mask in the machine's date order, unlike the day-first parse
        ' in SaveChallan; text that is not a date sets the box to 0.
        If IsDate(mskChallanDate.Text) Then
            intChallanDay = CDate(mskChallanDate.Text).Day
            intChallanMonth = CDate(mskChallanDate.Text).Month
            If frmAssesseeIndex.cboStatus.Text = "Private Company" Or frmAssesseeIndex.cboStatus.Text = "Public Company" Then
                If intChallanMonth = 4 Or intChallanMonth = 5 Or (intChallanMonth = 6 And intChallanDay <= 15) Then
                    ucInstallmentNo = 1
                ElseIf (intChallanMonth = 6 And intChallanDay > 15) Or intChallanMonth = 7 Or intChallanMonth = 8 Or (intChallanMonth = 9 And intChallanDay <= 15) Then
                    ucInstallmentNo = 2
                ElseIf (intChallanMonth = 9 And intChallanDay > 15) Or intChallanMonth = 10 Or intChallanMonth = 11 Or (intChallanMonth = 12 And intChallanDay <= 15) Then
                    ucInstallmentNo = 3
                ElseIf (intChallanMonth = 12 And intChallanDay > 15) Or intChallanMonth = 1 Or intChallanMonth = 2 Or (intChallanMonth = 3 And intChallanDay <= 15) Then
                    ucInstallmentNo = 4
                ElseIf intChallanMonth = 3 And intChallanDay > 15 Then
                    ucInstallmentNo = 5
                End If
            Else

                If intChallanMonth = 4 Or intChallanMonth = 5 Or intChallanMonth = 6 Or intChallanMonth = 7 Or intChallanMonth = 8 Or (intChallanMonth = 9 And intChallanDay <= 15) Then
                    ucInstallmentNo = 1
                ElseIf (intChallanMonth = 9 And intChallanDay > 15) Or intChallanMonth = 10 Or intChallanMonth = 11 Or (intChallanMonth = 12 And intChallanDay <= 15) Then
                    ucInstallmentNo = 2
                ElseIf (intChallanMonth = 12 And intChallanDay > 15) Or intChallanMonth = 1 Or intChallanMonth = 2 Or (intChallanMonth = 3 And intChallanDay <= 15) Then
                    ucInstallmentNo = 3
                ElseIf intChallanMonth = 3 And intChallanDay > 15 Then
                    ucInstallmentNo = 4
                End If
            End If

            ' Every day and month falls into one band of either branch, so once the date parses
            ' the Byte's default of 0 is always replaced.
            txtInstallmentNo.Text = ucInstallmentNo
            txtInstallmentNo.Focus()
        Else
            txtInstallmentNo.Text = "0"
        End If

Exit_Err_Handler:
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        MsgBox("Error at frmChallan280 : SetAdvTaxInstallmentNo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Handler
    End Sub

    ''' <summary>
    ''' Payment types without installments clear and disable the box, so SaveChallan's Val of the
    ''' empty text stores 0.
    ''' </summary>
    Private Sub radSATax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSATax.CheckedChanged
        strTypeOFPayment = "300"
        Me.txtInstallmentNo.Enabled = False
        txtInstallmentNo.Text = ""

    End Sub

    Private Sub radRegularAssmtTax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radRegularAssmtTax.CheckedChanged
        strTypeOFPayment = "400"
        Me.txtInstallmentNo.Enabled = False
        txtInstallmentNo.Text = ""

    End Sub

    Private Sub radSurtax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSurtax.CheckedChanged
        strTypeOFPayment = "102"
        Me.txtInstallmentNo.Enabled = False
        txtInstallmentNo.Text = ""

    End Sub

    Private Sub radDomesticCompTax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDomesticCompTax.CheckedChanged
        strTypeOFPayment = "106"
        Me.txtInstallmentNo.Enabled = False
        txtInstallmentNo.Text = ""

    End Sub

    Private Sub radUnitHoldersTax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radUnitHoldersTax.CheckedChanged
        strTypeOFPayment = "107"
        Me.txtInstallmentNo.Enabled = False
        txtInstallmentNo.Text = ""

    End Sub

    ''' <summary>
    ''' The entry text must hold at least four fields separated by |; the fourth, trimmed, is taken
    ''' as the ChallanID. A SelectedIndex of -1, as when the selection is cleared, is ignored.
    ''' </summary>
    Private Sub cboChallanList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanList.SelectedIndexChanged
        Dim astr(5) As String

        If cboChallanList.SelectedIndex = -1 Then Exit Sub

        astr = Split(cboChallanList.Text, "|")

        lblChallanID.Text = astr(3).Trim

        LoadChallan()

    End Sub
   
    ''' <summary>
    ''' Deletes only when the label holds a positive ChallanID, then rebuilds the list; the label
    ''' and the form fields keep their values.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Val(lblChallanID.Text) > 0 Then
            Dim sqlCommand As String = "Delete From TDS_Challan Where ChallanID=" & Val(lblChallanID.Text)

            DataGateway.ExecuteQueryMaster(sqlCommand)

            MsgBox("Challan Deleted", MsgBoxStyle.Information)

            LoadList()
        End If
    End Sub

    ''' <summary>
    ''' Fills the form from the row named by lblChallanID, or resets the entry fields with today's
    ''' challan date when no row matches. Null columns become empty text or 0 before use. IIf
    ''' evaluates both of its branches, so the DBNull check picks the value but does not prevent the
    ''' column from being read.
    ''' </summary>
    Private Sub LoadChallan()

        On Error GoTo Err_Handler
        Me.Cursor = Cursors.WaitCursor

        Call DataGateway.CheckDatabaseConnection()


        Dim sqlCommand As String
        Dim objChallan As DataRow
        Dim dsChallan As DataTable

        sqlCommand = "Select * From TDS_Challan  Where ChallanID=" & Val(lblChallanID.Text)
        dsChallan = Connect.GetTable(sqlCommand)
        If dsChallan.Rows.Count > 0 Then

            ' A null date becomes empty text, which IsDate rejects, so the mask shows its blank
            ' placeholder.
            If IsDate(IIf(IsDBNull(dsChallan.Rows(0)("ChallanDate")), "", dsChallan.Rows(0)("ChallanDate"))) Then
                mskChallanDate.Text = CDate(IIf(IsDBNull(dsChallan.Rows(0)("ChallanDate")), "", dsChallan.Rows(0)("ChallanDate"))).ToString("dd/MM/yyyy")
            Else
                mskChallanDate.Text = "__/__/____"
            End If

            ' Any value other than "0020", null included, selects the income-tax option.
            If IIf(IsDBNull(dsChallan.Rows(0)("MajorHead")), "", dsChallan.Rows(0)("MajorHead")) = "0020" Then
                radCorporationTax.Checked = True
            Else
                radIncomeTax.Checked = True
            End If

            txtIncomeTax.Text = Val(IIf(IsDBNull(dsChallan.Rows(0)("IncomeTax")), 0, dsChallan.Rows(0)("IncomeTax")))
            txtSurcharge.Text = Val(IIf(IsDBNull(dsChallan.Rows(0)("Surcharge")), 0, dsChallan.Rows(0)("Surcharge")))
            txtEduCess.Text = Val(IIf(IsDBNull(dsChallan.Rows(0)("EducationCess")), 0, dsChallan.Rows(0)("EducationCess")))
            txtInterest.Text = Val(IIf(IsDBNull(dsChallan.Rows(0)("Interest")), 0, dsChallan.Rows(0)("Interest")))
            txtPenalty.Text = Val(IIf(IsDBNull(dsChallan.Rows(0)("Penalty")), 0, dsChallan.Rows(0)("Penalty")))
            txtOther.Text = Val(IIf(IsDBNull(dsChallan.Rows(0)("Other")), 0, dsChallan.Rows(0)("Other")))
            txtTotal.Text = Val(IIf(IsDBNull(dsChallan.Rows(0)("Total")), 0, dsChallan.Rows(0)("Total")))
            txtChequeNo.Text = IIf(IsDBNull(dsChallan.Rows(0)("ChqNo")), "", dsChallan.Rows(0)("ChqNo"))
            If IsDate(IIf(IsDBNull(dsChallan.Rows(0)("ChqDate")), "", dsChallan.Rows(0)("ChqDate"))) Then
                mskChequeDate.Text = CDate(IIf(IsDBNull(dsChallan.Rows(0)("ChqDate")), "", dsChallan.Rows(0)("ChqDate"))).ToString("dd/MM/yyyy")
            Else
                mskChequeDate.Text = "__/__/____"
            End If

            If IIf(IsDBNull(dsChallan.Rows(0)("DrawnOnBank")), "", dsChallan.Rows(0)("DrawnOnBank")) <> "" Then
                cboBankName.Text = IIf(IsDBNull(dsChallan.Rows(0)("DrawnOnBank")), "", dsChallan.Rows(0)("DrawnOnBank"))
            Else
                cboBankName.SelectedIndex = -1
            End If

            If IsDate(IIf(IsDBNull(dsChallan.Rows(0)("DateOfPayment")), "", dsChallan.Rows(0)("DateOfPayment"))) Then
                mskPaymentDate.Text = CDate(IIf(IsDBNull(dsChallan.Rows(0)("DateOfPayment")), "", dsChallan.Rows(0)("DateOfPayment"))).ToString("dd/MM/yyyy")
            Else
                mskPaymentDate.Text = "__/__/____"
            End If
            txtPaymentBank.Text = IIf(IsDBNull(dsChallan.Rows(0)("BankBranchName")), "", dsChallan.Rows(0)("BankBranchName"))
            txtBSRCode.Text = IIf(IsDBNull(dsChallan.Rows(0)("BSRCode")), "", dsChallan.Rows(0)("BSRCode"))
            ' ToString turns a null ChallanSrNo into empty text without needing the IIf wrapper.
            txtChallanNo.Text = dsChallan.Rows(0)("ChallanSrNo").ToString

            ' Checking radAdvTax when it was not already checked runs radAdvTax_CheckedChanged.
            ' That handler sets strTypeOFPayment and computes an installment from the date loaded
            ' above, so the stored InstallmentNo is written afterwards to replace it. A MinorHead
            ' that matches no case leaves the options and installment box as they were.
            Select Case dsChallan.Rows(0)("MinorHead").ToString
                Case 100
                    radAdvTax.Checked = True
                    txtInstallmentNo.Text = Val(IIf(IsDBNull(dsChallan.Rows(0)("InstallmentNo")), 0, dsChallan.Rows(0)("InstallmentNo")))
                Case 300
                    radSATax.Checked = True
                    txtInstallmentNo.Text = ""
                Case 400
                    radRegularAssmtTax.Checked = True
                    txtInstallmentNo.Text = ""
                Case 102
                    radSurtax.Checked = True
                    txtInstallmentNo.Text = ""
                Case 110
                    rdoSecAdjTax.Checked = True
                    txtInstallmentNo.Text = ""
                Case 111
                    rdoAccTax.Checked = True
                    txtInstallmentNo.Text = ""
                Case 106
                    radDomesticCompTax.Checked = True
                    txtInstallmentNo.Text = ""
                Case 107
                    radUnitHoldersTax.Checked = True
                    txtInstallmentNo.Text = ""
                Case 500
                    rdoOthRec.Checked = True
                    txtInstallmentNo.Text = ""
            End Select
        Else
            ' No row matched, so the fields are reset for a new challan; the payment-type options,
            ' cboAY and lblChallanID keep their current values.
            mskChallanDate.Text = Date.Today.ToString("dd/MM/yyyy")
            txtIncomeTax.Text = ""
            txtSurcharge.Text = ""
            txtEduCess.Text = ""
            txtInterest.Text = ""
            txtPenalty.Text = ""
            txtOther.Text = ""
            txtTotal.Text = ""
            txtChequeNo.Text = ""
            mskChequeDate.Text = "__/__/____"
            cboBankName.SelectedIndex = -1
            mskPaymentDate.Text = "__/__/____"
            cboPaymentBank.SelectedIndex = -1
            txtPaymentBank.Text = ""
            txtBSRCode.Text = ""
            txtChallanNo.Text = ""

        End If

' Normal completion and the error path both end here, so the wait cursor is restored either way.
Exit_Err_Handler:

        Me.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        ' Errors are shown to the user here rather than logged as in SaveChallan.
        MsgBox("Error at frmChallan280 : LoadChallan " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Handler

    End Sub

    ''' <summary>
    ''' Nothing here saves the current entries before the form closes.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
