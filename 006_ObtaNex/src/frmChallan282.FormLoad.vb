' Prepares the challan entry form for the current assessee. On load it copies identity and address
' details from frmAssesseeIndex, fills the assessment-year, bank-name and payment-bank lists,
' clears the challan fields and restores the saved print margins. FillCombo binds the payment-bank
' combo to rows of TDS_ChallanBankMaster and raises blnFillCombo while it does so, so the
' selection handler ignores the events that binding fires. Afterwards, picking a bank copies its
' BSR code and name into text boxes. Choosing an assessment year sets the financial-year and cess
' captions, and the two small buttons swap to the index form's foreground image on hover.
Partial Public Class frmChallan282
    Inherits System.Windows.Forms.Form

    Private Sub cboAY_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAY.SelectedIndexChanged
        If cboAY.SelectedIndex >= 0 Then
            ' The financial year ends in the year the assessment year starts. For example,
            ' "2020-2021" gives Val("2020") - 1 = 2019, so the label reads "2019-2020".
            lblFY.Text = (Val(cboAY.Text.Substring(0, 4)) - 1).ToString + "-" + cboAY.Text.Substring(0, 4)
        Else
            lblFY.Text = ""
        End If
        ' This is a plain string comparison, which works because every year is a fixed-width
        ' "yyyy-yyyy" value. It still runs when nothing is selected, and empty text sorts below
        ' "2019-2020", so the older caption is shown.
        If cboAY.Text >= "2019-2020" Then
            ' The doubled ampersand makes the label show one "&" rather than treat it as a
            ' mnemonic marker.
            lblCess.Text = "Health && Education Cess"
        Else
            lblCess.Text = "Education Cess"
        End If
    End Sub
    Private Sub frmChallan282_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lft, top As Int16
        ' Any failure below jumps to ER, shows a message and resumes at EX, so the remaining load
        ' steps are skipped.
        On Error GoTo ER
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        ' The year list is filled before FillMaster sets cboAY.Text, so that text can match an
        ' entry.
        cboAY.Items.AddRange(TaxPro_TDS.strChallanAY)
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        FillMaster()
        ResetChallan()
        LoadList()
        ' lft and top go to GetMargin and are then shown as the left and top margins.
        GetMargin("Challan282", lft, top)
        txtLeft.Text = lft
        txtTop.Text = top

        Dim i As Integer
        ' Column 2 of each non-empty row on the index form's bank sheet becomes a cheque bank
        ' choice.
        For i = 0 To frmAssesseeIndex.sprBank_Sheet1.NonEmptyRowCount - 1
            cboBankName.Items.Add(frmAssesseeIndex.sprBank_Sheet1.Cells(i, 2).Text)
        Next
        CheckChallanBankMasterTable()
        FillCombo()
        ' The flag is cleared only after the margin boxes have been filled.
        blnMarginChange = False

        Me.Text = Me.Text + "- " + strAssesseeName
EX:
        Exit Sub
ER:
        MsgBox("Error at frmChallan282 : frmChallan281_Load" + vbCrLf + Err.Description, MsgBoxStyle.Information)
        Resume EX
    End Sub
    Private Sub FillMaster()
        ' A failing assignment is skipped and the rest still run.
        On Error Resume Next
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtName.Text = strAssesseeName
        txtAddress1.Text = frmAssesseeIndex.txtFlat.Text
        txtAddress2.Text = frmAssesseeIndex.txtPremises.Text
        txtAddress3.Text = frmAssesseeIndex.txtRoad.Text
        txtAddress4.Text = frmAssesseeIndex.txtArea.Text
        txtAddress5.Text = frmAssesseeIndex.txtCity.Text + ", Dist: " + frmAssesseeIndex.txtDistrict.Text
        txtPin.Text = frmAssesseeIndex.mskPIN.Text
        cboState.Text = frmAssesseeIndex.cboState.Text
        txtPhone.Text = frmAssesseeIndex.txtSTD1.Text + "-" + frmAssesseeIndex.txtPhone1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtMobile.Text = frmAssesseeIndex.txtMobile1.Text
        ' The assessment year follows the financial year. For example, if cboFY ends in "2024",
        ' cboAY becomes "2024-2025".
        cboAY.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & (Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1)
    End Sub
    Private Sub FillCombo()
        On Error GoTo ER

        blnFillCombo = True
        Dim strQuery As String = "Select BSRCODE,BankBranchName From TDS_ChallanBankMaster"
        Dim dtb As DataTable
        dtb = GetTable(strQuery)
        If dtb.Rows.Count > 0 Then
            cboPaymentBank.DisplayMember = "BankBranchName"
            cboPaymentBank.ValueMember = "BSRCODE"
            ' The display and value members are set before the data source. Binding can select the
            ' first row, so the next line clears the selection. An empty table leaves any earlier
            ' binding in place.
            cboPaymentBank.DataSource = dtb

            cboPaymentBank.SelectedIndex = -1
        End If
EX:
        ' EX is reached on both success and error, so the guard flag is always lowered.
        blnFillCombo = False
        Exit Sub
ER:
        MsgBox("Error at frmChallan282 : Fillcombo " + vbCrLf + Err.Description, MsgBoxStyle.Information)
        Resume EX

    End Sub
    Private Sub cboPaymentBank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPaymentBank.SelectedIndexChanged
        If cboPaymentBank.SelectedIndex = -1 Then Return

        If blnFillCombo Then Return
        ' During binding the text can read as the row type's name rather than a bank name.
        If cboPaymentBank.Text = "System.Data.DataRowView" Then Return
        If cboPaymentBank.Text <> "" Then
            ' Each item is a bound row, and index 0 is BSRCODE because of the column order in
            ' FillCombo's query.
            txtBSRCode.Text = cboPaymentBank.Items(cboPaymentBank.SelectedIndex)(0).ToString
            txtPaymentBank.Text = cboPaymentBank.Text
        End If
    End Sub
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        FillCombo()
    End Sub
    Private Sub btnBankMaster_Click(sender As Object, e As EventArgs) Handles btnBankMaster.Click
        frmBankMaster.Show()
        frmBankMaster.BringToFront()
    End Sub
    Private Sub btnRefresh_MouseHover(sender As Object, e As EventArgs) Handles btnRefresh.MouseHover
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnRefresh_MouseLeave(sender As Object, e As EventArgs) Handles btnRefresh.MouseLeave
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnBankMaster_MouseHover(sender As Object, e As EventArgs) Handles btnBankMaster.MouseHover
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnBankMaster_MouseLeave(sender As Object, e As EventArgs) Handles btnBankMaster.MouseLeave
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub ResetChallan()
        lblChallanID.Text = -1
        txtIncomeTax.Text = ""
        txtSurcharge.Text = ""
        txtEduCess.Text = ""
        txtInterest.Text = ""
        txtPenalty.Text = ""
        txtOther.Text = ""
        txtChequeNo.Text = ""
        ' Resetting to the mask placeholders leaves the date empty.
        mskChequeDate.Text = "__/__/____"
        cboBankName.SelectedIndex = -1
        cboPaymentBank.SelectedIndex = -1
        txtPaymentBank.Text = ""
        txtBSRCode.Text = ""
        mskPaymentDate.Text = "__/__/____"
        txtChallanNo.Text = ""
        ' The challan date defaults to today, in the same dd/MM/yyyy layout as the masks.
        mskChallanDate.Text = Date.Today.ToString("dd/MM/yyyy")
    End Sub
End Class
