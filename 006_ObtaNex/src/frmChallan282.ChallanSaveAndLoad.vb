' Handles the buttons and list selection of the 282 challan form. It loads a TDS_Challan row into
' the controls, writes the controls back to that row, deletes it, and builds a Crystal report for
' print or preview. lblChallanID carries the selected row's ID through these steps: choosing a
' list entry sets it and calls LoadChallan, saving uses it to choose between update and insert,
' and delete uses it as the key. Print and preview share ReportToView, which Populate282 fills
' after the report file is loaded.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmChallan282
    Inherits System.Windows.Forms.Form

    Private Sub btnEPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPayment.Click
        ' An expired demo only gets a message; every other license type goes on to WebEPayment.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & _
                   "Pleasse contact Example Softworks Pvt. Ltd. " & vbCrLf & _
                   "PhNo. (000) 5550100 Fax: (000) 5550101", MsgBoxStyle.Exclamation)
        Else
            WebEPayment()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim strSQL As String
        ' Val of a blank or non-numeric label is 0, so an unsaved challan is never deleted.
        If Val(lblChallanID.Text) > 0 Then
            strSQL = "Delete From TDS_Challan Where ChallanID=" & CLng(Val(lblChallanID.Text))
            RunSql(strSQL)
            MsgBox("Challan Deleted", MsgBoxStyle.Information)
            ' Reloads the list so the deleted challan no longer appears in it.
            LoadList()
        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ResetChallan()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Only a licensed install whose product is ETDS_STANDARD and whose blnETDSStandard flag is
        ' False is stopped here; demo licenses and other products pass through.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        Dim pm As New PageMargins
        ' The new margins are saved once per change, and the flag is cleared so later prints do
        ' not save them again.
        If blnMarginChange Then
            AddUpdateMargin("Challan282", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ReportToView = Nothing
        ' A fresh ReportDocument is loaded each time, and Populate282 must run after Load because
        ' it fills the report that was just loaded.
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Challan282.rpt")
        Populate282()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' Each margin box is scaled by 56.7; for example, 10 in txtLeft gives a left margin of
        ' 567.
        pm.leftMargin = Val(txtLeft.Text) * 56.7
        pm.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(pm)
        frmPrint.Show()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' SaveChallan has its own handler, so this one only reports errors that escape it; Resume
        ' L0 then leaves the sub.
        On Error GoTo L1
        SaveChallan()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmChallan282 : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub LoadChallan()
        On Error GoTo L15

        Dim strSQL As String, dt As DataTable

        Dim MinorHead As Double
        ' A blank label gives ID 0, which matches no row, so the Else branch clears the form for a
        ' new challan.
        strSQL = "Select * From TDS_Challan  Where ChallanID=" & CLng(Val(lblChallanID.Text))
        dt = GetTable(strSQL)

        If dt.Rows.Count > 0 Then
            ' A null date becomes an empty string through ToString, fails IsDate, and shows the
            ' empty mask.
            If IsDate(dt.Rows(0).Item("ChallanDate").ToString) Then

                mskChallanDate.Text = CDate(IIf(IsDBNull(dt.Rows(0).Item("ChallanDate")), "", dt.Rows(0).Item("ChallanDate"))).ToString("dd/MM/yyyy")
            Else
                mskChallanDate.Text = "__/__/____"
            End If

            ' A null MajorHead becomes "", and a code that no Case matches leaves the radio
            ' buttons as they were.
            Select Case CStr(IIf(IsDBNull(dt.Rows(0).Item("MajorHead")), "", dt.Rows(0).Item("MajorHead")))

                Case "0023"
                    radHotelTax.Checked = True

                Case "0024"
                    radInterestTax.Checked = True

                Case "0028"
                    radExpenditureTax.Checked = True

                Case "0034"
                    radSecTranTax.Checked = True

                Case "0031"
                    radEstateDuty.Checked = True

                Case "0032"
                    radWealthTax.Checked = True

                Case "0033"
                    radGiftTax.Checked = True
            End Select

            ' A null amount shows as "0" here, while the no-row branch below leaves the boxes
            ' empty.
            txtIncomeTax.Text = Val(IIf(IsDBNull(dt.Rows(0).Item("IncomeTax")), 0, dt.Rows(0).Item("IncomeTax")))
            txtSurcharge.Text = Val(IIf(IsDBNull(dt.Rows(0).Item("Surcharge")), 0, dt.Rows(0).Item("Surcharge")))
            txtEduCess.Text = Val(IIf(IsDBNull(dt.Rows(0).Item("EducationCess")), 0, dt.Rows(0).Item("EducationCess")))
            txtInterest.Text = Val(IIf(IsDBNull(dt.Rows(0).Item("Interest")), 0, dt.Rows(0).Item("Interest")))
            txtPenalty.Text = Val(IIf(IsDBNull(dt.Rows(0).Item("Penalty")), 0, dt.Rows(0).Item("Penalty")))
            txtOther.Text = Val(IIf(IsDBNull(dt.Rows(0).Item("Other")), 0, dt.Rows(0).Item("Other")))
            txtTotal.Text = Val(IIf(IsDBNull(dt.Rows(0).Item("Total")), 0, dt.Rows(0).Item("Total")))

            txtChequeNo.Text = IIf(IsDBNull(dt.Rows(0).Item("ChqNo")), "", dt.Rows(0).Item("ChqNo"))
            ' SaveChallan stores ChqDate as dd/MM/yyyy text; CDate reads it back using the current
            ' culture before it is formatted again.
            If IsDate(IIf(IsDBNull(dt.Rows(0).Item("ChqDate")), "", dt.Rows(0).Item("ChqDate"))) Then
                mskChequeDate.Text = CDate(IIf(IsDBNull(dt.Rows(0).Item("ChqDate")), "", dt.Rows(0).Item("ChqDate"))).ToString("dd/MM/yyyy")
            Else
                mskChequeDate.Text = "__/__/____"
            End If
            ' A blank bank clears the combo selection instead of setting empty text.
            If IIf(IsDBNull(dt.Rows(0).Item("DrawnOnBank")), "", dt.Rows(0).Item("DrawnOnBank")) <> "" Then
                cboBankName.Text = IIf(IsDBNull(dt.Rows(0).Item("DrawnOnBank")), "", dt.Rows(0).Item("DrawnOnBank"))
            Else
                cboBankName.SelectedIndex = -1
            End If
            If IsDate(IIf(IsDBNull(dt.Rows(0).Item("DateOfPayment")), "", dt.Rows(0).Item("DateOfPayment"))) Then

                mskPaymentDate.Text = CDate(IIf(IsDBNull(dt.Rows(0).Item("DateOfPayment")), "", dt.Rows(0).Item("DateOfPayment"))).ToString("dd/MM/yyyy")
            Else
                mskPaymentDate.Text = "__/__/____"
            End If
            txtPaymentBank.Text = IIf(IsDBNull(dt.Rows(0).Item("BankBranchName")), "", dt.Rows(0).Item("BankBranchName"))
            txtBSRCode.Text = IIf(IsDBNull(dt.Rows(0).Item("BSRCode")), "", dt.Rows(0).Item("BSRCode"))
            txtChallanNo.Text = IIf(IsDBNull(dt.Rows(0).Item("ChallanSrNo")), "", dt.Rows(0).Item("ChallanSrNo"))

            ' Val of "" is 0, which matches no Case, so the payment-type radios and the
            ' installment box stay untouched.
            MinorHead = Val(IIf(IsDBNull(dt.Rows(0).Item("MinorHead")), "", dt.Rows(0).Item("MinorHead")))
            Select Case MinorHead
                Case 100
                    radAdvTax.Checked = True
                    ' The installment number is kept only for code 100; codes 300 and 400 blank
                    ' it.
                    txtInstallmentNo.Text = Val(IIf(IsDBNull(dt.Rows(0).Item("InstallmentNo")), 0, dt.Rows(0).Item("InstallmentNo")))
                Case 300
                    radSATax.Checked = True
                    txtInstallmentNo.Text = ""
                Case 400
                    radRegularAssmtTax.Checked = True
                    txtInstallmentNo.Text = ""
            End Select

        Else
            ' With no matching row, the form defaults to today's date and empty fields;
            ' cboPaymentBank is cleared only in this branch.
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

L14:
        Exit Sub
L15:
        MsgBox("Error at frmChallan282 : LoadChallan " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L14
    End Sub

    Private Sub SaveChallan()
        On Error GoTo L1

        Dim strSQL As String
        Dim dr As DataRow
        Dim dt As DataTable
        Dim blnNew As Boolean = False

        ' The connection is checked before the row is read and written back.
        CheckDatabaseConnection()

        strSQL = "Select * From TDS_Challan  Where ChallanID=" & CLng(Val(lblChallanID.Text))
        dt = GetTable(strSQL)
        ' A missing row gets a detached new row, which is added to the table further down, after
        ' all its fields are set.
        If dt.Rows.Count = 0 Then
            dr = dt.NewRow
        Else
            dr = dt.Rows(0)
        End If

        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)

        dr.Item("AY") = cboAY.Text

        ' Every row saved by this form gets the fixed value "282" as its ChallanNo.
        dr.Item("ChallanNo") = "282"

        ' The challan date is read day first and stored as a date, whatever the machine's date
        ' order. A blank or invalid date leaves the stored column unchanged.
        Dim dtChallanDate As Date
        If Date.TryParseExact(mskChallanDate.Text, "d/M/yyyy", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, dtChallanDate) Then
            dr.Item("ChallanDate") = dtChallanDate
        End If

        ' Val of a blank box is 0, so any payment type other than an installment payment stores 0.
        dr.Item("InstallmentNo") = Val(txtInstallmentNo.Text)

        Dim strMajorHead As String = ""
        ' These checks are independent, so if several radios are checked the last one wins; if
        ' none is checked, MajorHead is stored as "".
        If radHotelTax.Checked Then
            strMajorHead = "0023"
        End If
        If radInterestTax.Checked Then
            strMajorHead = "0024"
        End If
        If radExpenditureTax.Checked Then
            strMajorHead = "0028"
        End If
        If radSecTranTax.Checked Then
            strMajorHead = "0034"
        End If
        If radEstateDuty.Checked Then
            strMajorHead = "0031"
        End If
        If radWealthTax.Checked Then
            strMajorHead = "0032"
        End If
        If radGiftTax.Checked Then
            strMajorHead = "0033"
        End If


        dr.Item("MajorHead") = strMajorHead
        dr.Item("NatureOfPayment") = ""
        dr.Item("IncomeTax") = Val(txtIncomeTax.Text)
        dr.Item("Surcharge") = Val(txtSurcharge.Text)
        dr.Item("Interest") = Val(txtInterest.Text)
        dr.Item("Penalty") = Val(txtPenalty.Text)
        dr.Item("Fees") = 0
        dr.Item("Other") = Val(txtOther.Text)
        dr.Item("Total") = Val(txtTotal.Text)

        dr.Item("ChqNo") = txtChequeNo.Text
        ' Cheque and payment dates are stored as dd/MM/yyyy text, unlike the challan date. An
        ' invalid entry leaves the stored value unchanged.
        If IsDate(mskChequeDate.Text) Then
            dr.Item("ChqDate") = CDate(mskChequeDate.Text).ToString("dd/MM/yyyy")
        End If

        dr.Item("DrawnOnBank") = cboBankName.Text

        If IsDate(mskPaymentDate.Text) Then
            dr.Item("DateOfPayment") = CDate(mskPaymentDate.Text).ToString("dd/MM/yyyy")
        End If

        dr.Item("BankBranchName") = txtPaymentBank.Text

        dr.Item("BSRCode") = txtBSRCode.Text
        dr.Item("ChallanSrNo") = txtChallanNo.Text
        dr.Item("EducationCess") = Val(txtEduCess.Text)

        ' MinorHead is taken from strTypeOFPayment rather than from a control on this form;
        ' LoadChallan only recognises 100, 300 and 400 when it reads it back.
        dr.Item("MinorHead") = strTypeOFPayment
        dr.Item("Quarter") = ""
        dr.Item("TransferVoucherNo") = ""
        dr.Item("ModeOfDeposit") = "C"
        dr.Item("ChallanType") = "Manual"
        ' The new row is added before UpdateDataSet, which writes the table using the same SELECT
        ' statement.
        If dt.Rows.Count = 0 Then
            dt.Rows.Add(dr)
            blnNew = True
        End If
        UpdateDataSet(strSQL, dt)
        If blnNew Then
            LoadList()
            ' After an insert the list is reloaded and its last entry is selected, so the new
            ' challan is treated as the last item.
            cboChallanList.SelectedIndex = cboChallanList.Items.Count - 1
        End If
L0:
        ' Both success and the error path through Resume arrive here.
        blnNew = False
        Exit Sub
L1:
        MsgBox("frmChallan282- SaveChallan :" & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub cboChallanList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanList.SelectedIndexChanged
        ' Split replaces this array, so its declared size has no effect.
        Dim strValues(5) As String
        If cboChallanList.SelectedIndex <> -1 Then
            strValues = Split(cboChallanList.Text, "|")
            ' The ID is the fourth pipe-separated part of the entry; for example, "A | B | C | 17"
            ' gives "17".
            lblChallanID.Text = strValues(3).Trim
            LoadChallan()
        End If
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim pm As New PageMargins
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange Then
            AddUpdateMargin("Challan282", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        ' Unlike printing, preview closes and disposes any earlier report before it loads a new
        ' one.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Challan282.rpt")
        Populate282()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        pm.leftMargin = Val(txtLeft.Text) * 56.7
        pm.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(pm)

        ' The viewer is given the filled report before the preview form is shown.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView

        frmPreview.Show()
L0:
        Exit Sub
L1:
        ' The message names CheckTDSTable, but it reports any error raised in this preview
        ' handler.
        MsgBox("Error at btnPreview_Click : CheckTDSTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
