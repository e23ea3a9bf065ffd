' The form came without its layout code: the plainest layout with the controls its code uses,
' one after another in a scrolling panel (tab pages stay empty; menu items stand outside any strip).
Partial Class frmChallan286

    Friend WithEvents pnlLayout As System.Windows.Forms.FlowLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboChallanList = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnEPayment = New System.Windows.Forms.Button()
        Me.btnPrintCheque = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblChallanID = New System.Windows.Forms.Label()
        Me.radOtherTaxes = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.txtPin = New System.Windows.Forms.TextBox()
        Me.txtAddress5 = New System.Windows.Forms.TextBox()
        Me.txtAddress4 = New System.Windows.Forms.TextBox()
        Me.txtAddress3 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.cboAY = New System.Windows.Forms.ComboBox()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.radOther = New System.Windows.Forms.RadioButton()
        Me.radCompany = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkPANBarCode = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtPenalty = New System.Windows.Forms.TextBox()
        Me.txtSurcharge = New System.Windows.Forms.TextBox()
        Me.txtIncomeTax = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtChallanNo = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.mskPaymentDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtBSRCode = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboPaymentBank = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.mskChallanDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskChequeDate = New System.Windows.Forms.MaskedTextBox()
        Me.cboBankName = New System.Windows.Forms.ComboBox()
        Me.txtChequeNo = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnEPaymentWeb = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPaymentBank = New System.Windows.Forms.TextBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnBankMaster = New System.Windows.Forms.Button()
        Me.btnEPaymentChrome = New System.Windows.Forms.Button()
        Me.pnlLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        Me.Panel1.Name = "Panel1"
        Me.Panel8.Name = "Panel8"
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.cboChallanList.Name = "cboChallanList"
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.btnEPayment.Text = "EPayment"
        Me.btnEPayment.Name = "btnEPayment"
        Me.btnPrintCheque.Text = "PrintCheque"
        Me.btnPrintCheque.Name = "btnPrintCheque"
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.Name = "btnDelete"
        Me.btnPrint.Text = "Print"
        Me.btnPrint.Name = "btnPrint"
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.Name = "btnPreview"
        Me.btnSave.Text = "Save"
        Me.btnSave.Name = "btnSave"
        Me.btnNew.Text = "New"
        Me.btnNew.Name = "btnNew"
        Me.Panel2.Name = "Panel2"
        Me.GroupBox1.Name = "GroupBox1"
        Me.txtTop.Name = "txtTop"
        Me.txtLeft.Name = "txtLeft"
        Me.Label37.AutoSize = True
        Me.Label37.Name = "Label37"
        Me.Label36.AutoSize = True
        Me.Label36.Name = "Label36"
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblChallanID.AutoSize = True
        Me.lblChallanID.Name = "lblChallanID"
        Me.radOtherTaxes.Text = "OtherTaxes"
        Me.radOtherTaxes.AutoSize = True
        Me.radOtherTaxes.Name = "radOtherTaxes"
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Panel3.Name = "Panel3"
        Me.txtEmail.Name = "txtEmail"
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.txtMobile.Name = "txtMobile"
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.txtPhone.Name = "txtPhone"
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.cboState.Name = "cboState"
        Me.txtPin.Name = "txtPin"
        Me.txtAddress5.Name = "txtAddress5"
        Me.txtAddress4.Name = "txtAddress4"
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress1.Name = "txtAddress1"
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.txtName.Name = "txtName"
        Me.cboAY.Name = "cboAY"
        Me.txtPAN.Name = "txtPAN"
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label9.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.Label8.AutoSize = True
        Me.Label8.Name = "Label8"
        Me.Panel4.Name = "Panel4"
        Me.radOther.Text = "Other"
        Me.radOther.AutoSize = True
        Me.radOther.Name = "radOther"
        Me.radCompany.Text = "Company"
        Me.radCompany.AutoSize = True
        Me.radCompany.Name = "radCompany"
        Me.Label6.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.chkPANBarCode.Text = "PANBarCode"
        Me.chkPANBarCode.AutoSize = True
        Me.chkPANBarCode.Name = "chkPANBarCode"
        Me.Panel5.Name = "Panel5"
        Me.Label26.AutoSize = True
        Me.Label26.Name = "Label26"
        Me.Label24.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.Label21.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.Label19.AutoSize = True
        Me.Label19.Name = "Label19"
        Me.txtTotal.Name = "txtTotal"
        Me.txtPenalty.Name = "txtPenalty"
        Me.txtSurcharge.Name = "txtSurcharge"
        Me.txtIncomeTax.Name = "txtIncomeTax"
        Me.Label18.AutoSize = True
        Me.Label18.Name = "Label18"
        Me.Label17.AutoSize = True
        Me.Label17.Name = "Label17"
        Me.Panel7.Name = "Panel7"
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.Label35.AutoSize = True
        Me.Label35.Name = "Label35"
        Me.mskPaymentDate.Name = "mskPaymentDate"
        Me.Label34.AutoSize = True
        Me.Label34.Name = "Label34"
        Me.txtBSRCode.Name = "txtBSRCode"
        Me.Label33.AutoSize = True
        Me.Label33.Name = "Label33"
        Me.cboPaymentBank.Name = "cboPaymentBank"
        Me.Label32.AutoSize = True
        Me.Label32.Name = "Label32"
        Me.Label31.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.Panel6.Name = "Panel6"
        Me.mskChallanDate.Name = "mskChallanDate"
        Me.mskChequeDate.Name = "mskChequeDate"
        Me.cboBankName.Name = "cboBankName"
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.Label30.AutoSize = True
        Me.Label30.Name = "Label30"
        Me.Label29.AutoSize = True
        Me.Label29.Name = "Label29"
        Me.Label28.AutoSize = True
        Me.Label28.Name = "Label28"
        Me.Label27.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.btnEPaymentWeb.Text = "EPaymentWeb"
        Me.btnEPaymentWeb.Name = "btnEPaymentWeb"
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.txtPaymentBank.Name = "txtPaymentBank"
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnBankMaster.Text = "BankMaster"
        Me.btnBankMaster.Name = "btnBankMaster"
        Me.btnEPaymentChrome.Text = "EPaymentChrome"
        Me.btnEPaymentChrome.Name = "btnEPaymentChrome"
        Me.pnlLayout.Controls.Add(Me.Label3)
        Me.pnlLayout.Controls.Add(Me.cboChallanList)
        Me.pnlLayout.Controls.Add(Me.btnClose)
        Me.pnlLayout.Controls.Add(Me.btnEPayment)
        Me.pnlLayout.Controls.Add(Me.btnPrintCheque)
        Me.pnlLayout.Controls.Add(Me.btnDelete)
        Me.pnlLayout.Controls.Add(Me.btnPrint)
        Me.pnlLayout.Controls.Add(Me.btnPreview)
        Me.pnlLayout.Controls.Add(Me.btnSave)
        Me.pnlLayout.Controls.Add(Me.btnNew)
        Me.pnlLayout.Controls.Add(Me.txtTop)
        Me.pnlLayout.Controls.Add(Me.txtLeft)
        Me.pnlLayout.Controls.Add(Me.Label37)
        Me.pnlLayout.Controls.Add(Me.Label36)
        Me.pnlLayout.Controls.Add(Me.lblAssesseeNo)
        Me.pnlLayout.Controls.Add(Me.lblChallanID)
        Me.pnlLayout.Controls.Add(Me.radOtherTaxes)
        Me.pnlLayout.Controls.Add(Me.Label5)
        Me.pnlLayout.Controls.Add(Me.Label4)
        Me.pnlLayout.Controls.Add(Me.Label2)
        Me.pnlLayout.Controls.Add(Me.txtEmail)
        Me.pnlLayout.Controls.Add(Me.Label14)
        Me.pnlLayout.Controls.Add(Me.txtMobile)
        Me.pnlLayout.Controls.Add(Me.Label13)
        Me.pnlLayout.Controls.Add(Me.txtPhone)
        Me.pnlLayout.Controls.Add(Me.Label12)
        Me.pnlLayout.Controls.Add(Me.cboState)
        Me.pnlLayout.Controls.Add(Me.txtPin)
        Me.pnlLayout.Controls.Add(Me.txtAddress5)
        Me.pnlLayout.Controls.Add(Me.txtAddress4)
        Me.pnlLayout.Controls.Add(Me.txtAddress3)
        Me.pnlLayout.Controls.Add(Me.txtAddress2)
        Me.pnlLayout.Controls.Add(Me.txtAddress1)
        Me.pnlLayout.Controls.Add(Me.Label11)
        Me.pnlLayout.Controls.Add(Me.txtName)
        Me.pnlLayout.Controls.Add(Me.cboAY)
        Me.pnlLayout.Controls.Add(Me.txtPAN)
        Me.pnlLayout.Controls.Add(Me.Label10)
        Me.pnlLayout.Controls.Add(Me.Label9)
        Me.pnlLayout.Controls.Add(Me.Label8)
        Me.pnlLayout.Controls.Add(Me.radOther)
        Me.pnlLayout.Controls.Add(Me.radCompany)
        Me.pnlLayout.Controls.Add(Me.Label6)
        Me.pnlLayout.Controls.Add(Me.chkPANBarCode)
        Me.pnlLayout.Controls.Add(Me.Label26)
        Me.pnlLayout.Controls.Add(Me.Label24)
        Me.pnlLayout.Controls.Add(Me.Label21)
        Me.pnlLayout.Controls.Add(Me.Label19)
        Me.pnlLayout.Controls.Add(Me.txtTotal)
        Me.pnlLayout.Controls.Add(Me.txtPenalty)
        Me.pnlLayout.Controls.Add(Me.txtSurcharge)
        Me.pnlLayout.Controls.Add(Me.txtIncomeTax)
        Me.pnlLayout.Controls.Add(Me.Label18)
        Me.pnlLayout.Controls.Add(Me.Label17)
        Me.pnlLayout.Controls.Add(Me.txtChallanNo)
        Me.pnlLayout.Controls.Add(Me.Label35)
        Me.pnlLayout.Controls.Add(Me.mskPaymentDate)
        Me.pnlLayout.Controls.Add(Me.Label34)
        Me.pnlLayout.Controls.Add(Me.txtBSRCode)
        Me.pnlLayout.Controls.Add(Me.Label33)
        Me.pnlLayout.Controls.Add(Me.cboPaymentBank)
        Me.pnlLayout.Controls.Add(Me.Label32)
        Me.pnlLayout.Controls.Add(Me.Label31)
        Me.pnlLayout.Controls.Add(Me.mskChallanDate)
        Me.pnlLayout.Controls.Add(Me.mskChequeDate)
        Me.pnlLayout.Controls.Add(Me.cboBankName)
        Me.pnlLayout.Controls.Add(Me.txtChequeNo)
        Me.pnlLayout.Controls.Add(Me.Label30)
        Me.pnlLayout.Controls.Add(Me.Label29)
        Me.pnlLayout.Controls.Add(Me.Label28)
        Me.pnlLayout.Controls.Add(Me.Label27)
        Me.pnlLayout.Controls.Add(Me.btnEPaymentWeb)
        Me.pnlLayout.Controls.Add(Me.Label7)
        Me.pnlLayout.Controls.Add(Me.txtPaymentBank)
        Me.pnlLayout.Controls.Add(Me.btnRefresh)
        Me.pnlLayout.Controls.Add(Me.btnBankMaster)
        Me.pnlLayout.Controls.Add(Me.btnEPaymentChrome)
        Me.pnlLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLayout.AutoScroll = True
        Me.pnlLayout.Name = "pnlLayout"
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.pnlLayout)
        Me.Name = "frmChallan286"
        Me.Text = "Challan 286"
        Me.ResumeLayout(False)
    End Sub

End Class
