' Written from the fields that frmChallan281's designer parts declare (none holds an InitializeComponent):
' every control the code reaches, by its name; the buttons along the bottom, the rest in the window.
Partial Class frmChallan281

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cboState = New System.Windows.Forms.ComboBox With {.Name = "cboState", .Width = 160}
        Me.txtPin = New System.Windows.Forms.TextBox With {.Name = "txtPin", .Width = 160}
        Me.txtAddress5 = New System.Windows.Forms.TextBox With {.Name = "txtAddress5", .Width = 160}
        Me.txtAddress4 = New System.Windows.Forms.TextBox With {.Name = "txtAddress4", .Width = 160}
        Me.txtAddress3 = New System.Windows.Forms.TextBox With {.Name = "txtAddress3", .Width = 160}
        Me.txtAddress2 = New System.Windows.Forms.TextBox With {.Name = "txtAddress2", .Width = 160}
        Me.txtAddress1 = New System.Windows.Forms.TextBox With {.Name = "txtAddress1", .Width = 160}
        Me.Label11 = New System.Windows.Forms.Label With {.Name = "Label11", .Text = "Label11", .AutoSize = True}
        Me.txtName = New System.Windows.Forms.TextBox With {.Name = "txtName", .Width = 160}
        Me.cboAY = New System.Windows.Forms.ComboBox With {.Name = "cboAY", .Width = 160}
        Me.txtPAN = New System.Windows.Forms.TextBox With {.Name = "txtPAN", .Width = 160}
        Me.txtTAN = New System.Windows.Forms.TextBox With {.Name = "txtTAN", .Width = 160}
        Me.Label10 = New System.Windows.Forms.Label With {.Name = "Label10", .Text = "Label10", .AutoSize = True}
        Me.Label9 = New System.Windows.Forms.Label With {.Name = "Label9", .Text = "Label9", .AutoSize = True}
        Me.Label8 = New System.Windows.Forms.Label With {.Name = "Label8", .Text = "Label8", .AutoSize = True}
        Me.Label7 = New System.Windows.Forms.Label With {.Name = "Label7", .Text = "Label7", .AutoSize = True}
        Me.Panel2 = New System.Windows.Forms.Panel With {.Name = "Panel2", .Size = New System.Drawing.Size(10, 10)}
        Me.radNonCompany = New System.Windows.Forms.RadioButton With {.Name = "radNonCompany", .Text = "radNonCompany", .AutoSize = True}
        Me.radCompany = New System.Windows.Forms.RadioButton With {.Name = "radCompany", .Text = "radCompany", .AutoSize = True}
        Me.Label6 = New System.Windows.Forms.Label With {.Name = "Label6", .Text = "Label6", .AutoSize = True}
        Me.Label5 = New System.Windows.Forms.Label With {.Name = "Label5", .Text = "Label5", .AutoSize = True}
        Me.Label4 = New System.Windows.Forms.Label With {.Name = "Label4", .Text = "Label4", .AutoSize = True}
        Me.Label1 = New System.Windows.Forms.Label With {.Name = "Label1", .Text = "Label1", .AutoSize = True}
        Me.Label2 = New System.Windows.Forms.Label With {.Name = "Label2", .Text = "Label2", .AutoSize = True}
        Me.lblChallanID = New System.Windows.Forms.Label With {.Name = "lblChallanID", .Text = "lblChallanID", .AutoSize = True}
        Me.lblAssesseeNo = New System.Windows.Forms.Label With {.Name = "lblAssesseeNo", .Text = "lblAssesseeNo", .AutoSize = True}
        Me.Label3 = New System.Windows.Forms.Label With {.Name = "Label3", .Text = "Label3", .AutoSize = True}
        Me.cboChallanList = New System.Windows.Forms.ComboBox With {.Name = "cboChallanList", .Width = 160}
        Me.GroupBox1 = New System.Windows.Forms.GroupBox With {.Name = "GroupBox1", .Size = New System.Drawing.Size(10, 10)}
        Me.txtTop = New System.Windows.Forms.TextBox With {.Name = "txtTop", .Width = 160}
        Me.txtLeft = New System.Windows.Forms.TextBox With {.Name = "txtLeft", .Width = 160}
        Me.Label37 = New System.Windows.Forms.Label With {.Name = "Label37", .Text = "Label37", .AutoSize = True}
        Me.Label36 = New System.Windows.Forms.Label With {.Name = "Label36", .Text = "Label36", .AutoSize = True}
        Me.btnEPaymentWeb = New System.Windows.Forms.Button With {.Name = "btnEPaymentWeb", .Text = "EPaymentWeb", .Size = New System.Drawing.Size(110, 28)}
        Me.chkSelectALL = New System.Windows.Forms.CheckBox With {.Name = "chkSelectALL", .Text = "chkSelectALL", .AutoSize = True}
        Me.sprList = New FarPoint.Win.Spread.FpSpread With {.Name = "sprList", .Size = New System.Drawing.Size(600, 300)}
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.btnCustomize = New System.Windows.Forms.Button With {.Name = "btnCustomize", .Text = "Customize", .Size = New System.Drawing.Size(110, 28)}
        Me.btnCancelCustomList = New System.Windows.Forms.Button With {.Name = "btnCancelCustomList", .Text = "CancelCustomList", .Size = New System.Drawing.Size(110, 28)}
        Me.btnSaveCustomeList = New System.Windows.Forms.Button With {.Name = "btnSaveCustomeList", .Text = "SaveCustomeList", .Size = New System.Drawing.Size(110, 28)}
        Me.chkHideBarcode = New System.Windows.Forms.CheckBox With {.Name = "chkHideBarcode", .Text = "chkHideBarcode", .AutoSize = True}
        Me.btnRefresh = New System.Windows.Forms.Button With {.Name = "btnRefresh", .Text = "Refresh", .Size = New System.Drawing.Size(110, 28)}
        Me.btnBankMaster = New System.Windows.Forms.Button With {.Name = "btnBankMaster", .Text = "BankMaster", .Size = New System.Drawing.Size(110, 28)}
        Me.txtPaymentBank = New System.Windows.Forms.TextBox With {.Name = "txtPaymentBank", .Width = 160}
        Me.Label38 = New System.Windows.Forms.Label With {.Name = "Label38", .Text = "Label38", .AutoSize = True}
        Me.pnlCustomList = New System.Windows.Forms.Panel With {.Name = "pnlCustomList", .Size = New System.Drawing.Size(10, 10)}
        Me.Label22 = New System.Windows.Forms.Label With {.Name = "Label22", .Text = "Label22", .AutoSize = True}
        Me.cboResStatus = New System.Windows.Forms.ComboBox With {.Name = "cboResStatus", .Width = 160}
        Me.Label82 = New System.Windows.Forms.Label With {.Name = "Label82", .Text = "Label82", .AutoSize = True}
        Me.Panel1 = New System.Windows.Forms.Panel With {.Name = "Panel1", .Size = New System.Drawing.Size(10, 10)}
        Me.Panel8 = New System.Windows.Forms.Panel With {.Name = "Panel8", .Size = New System.Drawing.Size(10, 10)}
        Me.btnClose = New System.Windows.Forms.Button With {.Name = "btnClose", .Text = "Close", .Size = New System.Drawing.Size(110, 28)}
        Me.btnPrintCheque = New System.Windows.Forms.Button With {.Name = "btnPrintCheque", .Text = "PrintCheque", .Size = New System.Drawing.Size(110, 28)}
        Me.btnDelete = New System.Windows.Forms.Button With {.Name = "btnDelete", .Text = "Delete", .Size = New System.Drawing.Size(110, 28)}
        Me.btnPrint = New System.Windows.Forms.Button With {.Name = "btnPrint", .Text = "Print", .Size = New System.Drawing.Size(110, 28)}
        Me.btnPreview = New System.Windows.Forms.Button With {.Name = "btnPreview", .Text = "Preview", .Size = New System.Drawing.Size(110, 28)}
        Me.btnSave = New System.Windows.Forms.Button With {.Name = "btnSave", .Text = "Save", .Size = New System.Drawing.Size(110, 28)}
        Me.btnNew = New System.Windows.Forms.Button With {.Name = "btnNew", .Text = "New", .Size = New System.Drawing.Size(110, 28)}
        Me.Panel7 = New System.Windows.Forms.Panel With {.Name = "Panel7", .Size = New System.Drawing.Size(10, 10)}
        Me.txtChallanNo = New System.Windows.Forms.TextBox With {.Name = "txtChallanNo", .Width = 160}
        Me.Label35 = New System.Windows.Forms.Label With {.Name = "Label35", .Text = "Label35", .AutoSize = True}
        Me.mskPaymentDate = New System.Windows.Forms.MaskedTextBox With {.Name = "mskPaymentDate", .Width = 160}
        Me.Label34 = New System.Windows.Forms.Label With {.Name = "Label34", .Text = "Label34", .AutoSize = True}
        Me.txtBSRCode = New System.Windows.Forms.TextBox With {.Name = "txtBSRCode", .Width = 160}
        Me.Label33 = New System.Windows.Forms.Label With {.Name = "Label33", .Text = "Label33", .AutoSize = True}
        Me.cboPaymentBank = New System.Windows.Forms.ComboBox With {.Name = "cboPaymentBank", .Width = 160}
        Me.Label32 = New System.Windows.Forms.Label With {.Name = "Label32", .Text = "Label32", .AutoSize = True}
        Me.Label31 = New System.Windows.Forms.Label With {.Name = "Label31", .Text = "Label31", .AutoSize = True}
        Me.Panel6 = New System.Windows.Forms.Panel With {.Name = "Panel6", .Size = New System.Drawing.Size(10, 10)}
        Me.mskChallanDate = New System.Windows.Forms.MaskedTextBox With {.Name = "mskChallanDate", .Width = 160}
        Me.mskChequeDate = New System.Windows.Forms.MaskedTextBox With {.Name = "mskChequeDate", .Width = 160}
        Me.cboBankName = New System.Windows.Forms.ComboBox With {.Name = "cboBankName", .Width = 160}
        Me.txtChequeNo = New System.Windows.Forms.TextBox With {.Name = "txtChequeNo", .Width = 160}
        Me.Label30 = New System.Windows.Forms.Label With {.Name = "Label30", .Text = "Label30", .AutoSize = True}
        Me.Label29 = New System.Windows.Forms.Label With {.Name = "Label29", .Text = "Label29", .AutoSize = True}
        Me.Label28 = New System.Windows.Forms.Label With {.Name = "Label28", .Text = "Label28", .AutoSize = True}
        Me.Label27 = New System.Windows.Forms.Label With {.Name = "Label27", .Text = "Label27", .AutoSize = True}
        Me.Panel5 = New System.Windows.Forms.Panel With {.Name = "Panel5", .Size = New System.Drawing.Size(10, 10)}
        Me.Label26 = New System.Windows.Forms.Label With {.Name = "Label26", .Text = "Label26", .AutoSize = True}
        Me.Label25 = New System.Windows.Forms.Label With {.Name = "Label25", .Text = "Label25", .AutoSize = True}
        Me.Label24 = New System.Windows.Forms.Label With {.Name = "Label24", .Text = "Label24", .AutoSize = True}
        Me.Label23 = New System.Windows.Forms.Label With {.Name = "Label23", .Text = "Label23", .AutoSize = True}
        Me.lblCess = New System.Windows.Forms.Label With {.Name = "lblCess", .Text = "lblCess", .AutoSize = True}
        Me.Label21 = New System.Windows.Forms.Label With {.Name = "Label21", .Text = "Label21", .AutoSize = True}
        Me.Label20 = New System.Windows.Forms.Label With {.Name = "Label20", .Text = "Label20", .AutoSize = True}
        Me.Label19 = New System.Windows.Forms.Label With {.Name = "Label19", .Text = "Label19", .AutoSize = True}
        Me.txtTotal = New System.Windows.Forms.TextBox With {.Name = "txtTotal", .Width = 160}
        Me.txtOther = New System.Windows.Forms.TextBox With {.Name = "txtOther", .Width = 160}
        Me.txtPenalty = New System.Windows.Forms.TextBox With {.Name = "txtPenalty", .Width = 160}
        Me.txtInterest = New System.Windows.Forms.TextBox With {.Name = "txtInterest", .Width = 160}
        Me.txtEduCess = New System.Windows.Forms.TextBox With {.Name = "txtEduCess", .Width = 160}
        Me.txtSurcharge = New System.Windows.Forms.TextBox With {.Name = "txtSurcharge", .Width = 160}
        Me.txtFees = New System.Windows.Forms.TextBox With {.Name = "txtFees", .Width = 160}
        Me.txtIncomeTax = New System.Windows.Forms.TextBox With {.Name = "txtIncomeTax", .Width = 160}
        Me.Label18 = New System.Windows.Forms.Label With {.Name = "Label18", .Text = "Label18", .AutoSize = True}
        Me.Label17 = New System.Windows.Forms.Label With {.Name = "Label17", .Text = "Label17", .AutoSize = True}
        Me.Panel4 = New System.Windows.Forms.Panel With {.Name = "Panel4", .Size = New System.Drawing.Size(10, 10)}
        Me.radRegularAssessment = New System.Windows.Forms.RadioButton With {.Name = "radRegularAssessment", .Text = "radRegularAssessment", .AutoSize = True}
        Me.radTaxPayer = New System.Windows.Forms.RadioButton With {.Name = "radTaxPayer", .Text = "radTaxPayer", .AutoSize = True}
        Me.cboQuarter = New System.Windows.Forms.ComboBox With {.Name = "cboQuarter", .Width = 160}
        Me.Label16 = New System.Windows.Forms.Label With {.Name = "Label16", .Text = "Label16", .AutoSize = True}
        Me.cboNatureOfPayment = New System.Windows.Forms.ComboBox With {.Name = "cboNatureOfPayment", .Width = 160}
        Me.Label15 = New System.Windows.Forms.Label With {.Name = "Label15", .Text = "Label15", .AutoSize = True}
        Me.Panel3 = New System.Windows.Forms.Panel With {.Name = "Panel3", .Size = New System.Drawing.Size(10, 10)}
        Me.txtEmail = New System.Windows.Forms.TextBox With {.Name = "txtEmail", .Width = 160}
        Me.Label14 = New System.Windows.Forms.Label With {.Name = "Label14", .Text = "Label14", .AutoSize = True}
        Me.txtMobile = New System.Windows.Forms.TextBox With {.Name = "txtMobile", .Width = 160}
        Me.Label13 = New System.Windows.Forms.Label With {.Name = "Label13", .Text = "Label13", .AutoSize = True}
        Me.txtPhone = New System.Windows.Forms.TextBox With {.Name = "txtPhone", .Width = 160}
        Me.Label12 = New System.Windows.Forms.Label With {.Name = "Label12", .Text = "Label12", .AutoSize = True}
        Me.sprList.Sheets.Add(Me.sprList_Sheet1)
        Dim buttons As FlowLayoutPanel = Flow(Pair(Me.radNonCompany, Me.radCompany), Me.btnEPaymentWeb, Me.btnCustomize, Me.btnCancelCustomList, Me.btnSaveCustomeList, Me.btnRefresh, Me.btnBankMaster, Me.btnClose, Me.btnPrintCheque, Me.btnDelete, Me.btnPrint, Me.btnPreview, Me.btnSave, Me.btnNew, Pair(Me.radRegularAssessment, Me.radTaxPayer))
        buttons.Dock = DockStyle.Bottom
        buttons.Height = 70
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Flow(Me.cboState, Me.txtPin, Me.txtAddress5, Me.txtAddress4, Me.txtAddress3, Me.txtAddress2, Me.txtAddress1, Me.Label11, Me.txtName, Me.cboAY, Me.txtPAN, Me.txtTAN, Me.Label10, Me.Label9, Me.Label8, Me.Label7, Me.Label6, Me.Label5, Me.Label4, Me.Label1, Me.Label2, Me.lblChallanID, Me.lblAssesseeNo, Me.Label3, Me.cboChallanList, Me.txtTop, Me.txtLeft, Me.Label37, Me.Label36, Me.chkSelectALL, Me.sprList, Me.chkHideBarcode, Me.txtPaymentBank, Me.Label38, Me.Label22, Me.cboResStatus, Me.Label82, Me.txtChallanNo, Me.Label35, Me.mskPaymentDate, Me.Label34, Me.txtBSRCode, Me.Label33, Me.cboPaymentBank, Me.Label32, Me.Label31, Me.mskChallanDate, Me.mskChequeDate, Me.cboBankName, Me.txtChequeNo, Me.Label30, Me.Label29, Me.Label28, Me.Label27, Me.Label26, Me.Label25, Me.Label24, Me.Label23, Me.lblCess, Me.Label21, Me.Label20, Me.Label19, Me.txtTotal, Me.txtOther, Me.txtPenalty, Me.txtInterest, Me.txtEduCess, Me.txtSurcharge, Me.txtFees, Me.txtIncomeTax, Me.Label18, Me.Label17, Me.cboQuarter, Me.Label16, Me.cboNatureOfPayment, Me.Label15, Me.txtEmail, Me.Label14, Me.txtMobile, Me.Label13, Me.txtPhone, Me.Label12), buttons})
        Me.ClientSize = New System.Drawing.Size(1100, 650)
        Me.Name = "frmChallan281"
    End Sub

    Private Function Flow(ParamArray items() As System.Windows.Forms.Control) As System.Windows.Forms.FlowLayoutPanel
        Dim panel As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill}
        panel.Controls.AddRange(items)
        Return panel
    End Function

    ' The two radio buttons of one choice (deductee type, minor head) in a panel of their own, so
    ' that each pair is a group apart.
    Private Function Pair(ParamArray items() As System.Windows.Forms.Control) As System.Windows.Forms.FlowLayoutPanel
        Dim panel As System.Windows.Forms.FlowLayoutPanel = Flow(items)
        panel.Dock = System.Windows.Forms.DockStyle.None
        panel.AutoSize = True
        Return panel
    End Function
End Class
