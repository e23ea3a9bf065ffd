' Written from the fields that frmChallan281's designer parts declare (none holds an InitializeComponent):
' every control the code reaches, by its name, captioned as the printed challan reads; the buttons
' along the bottom, the rest in the window. The quarter list holds Q1 to Q4; state and residential
' status hold the client list's items, whose text Load copies.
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
        Me.Label11 = New System.Windows.Forms.Label With {.Name = "Label11", .Text = "Town / City / District", .AutoSize = True}
        Me.txtName = New System.Windows.Forms.TextBox With {.Name = "txtName", .Width = 160}
        Me.cboAY = New System.Windows.Forms.ComboBox With {.Name = "cboAY", .Width = 160}
        Me.txtPAN = New System.Windows.Forms.TextBox With {.Name = "txtPAN", .Width = 160}
        Me.txtTAN = New System.Windows.Forms.TextBox With {.Name = "txtTAN", .Width = 160}
        Me.Label10 = New System.Windows.Forms.Label With {.Name = "Label10", .Text = "Area / Locality", .AutoSize = True}
        Me.Label9 = New System.Windows.Forms.Label With {.Name = "Label9", .Text = "Road / Street / Lane", .AutoSize = True}
        Me.Label8 = New System.Windows.Forms.Label With {.Name = "Label8", .Text = "Name of Premises / Building", .AutoSize = True}
        Me.Label7 = New System.Windows.Forms.Label With {.Name = "Label7", .Text = "Flat / Door / Block No.", .AutoSize = True}
        Me.Panel2 = New System.Windows.Forms.Panel With {.Name = "Panel2", .Size = New System.Drawing.Size(10, 10)}
        Me.radNonCompany = New System.Windows.Forms.RadioButton With {.Name = "radNonCompany", .Text = "(0021) Non-Company Deductees", .AutoSize = True}
        Me.radCompany = New System.Windows.Forms.RadioButton With {.Name = "radCompany", .Text = "(0020) Company Deductees", .AutoSize = True}
        Me.Label6 = New System.Windows.Forms.Label With {.Name = "Label6", .Text = "State", .AutoSize = True}
        Me.Label5 = New System.Windows.Forms.Label With {.Name = "Label5", .Text = "Full Name", .AutoSize = True}
        Me.Label4 = New System.Windows.Forms.Label With {.Name = "Label4", .Text = "Assessment Year", .AutoSize = True}
        Me.Label1 = New System.Windows.Forms.Label With {.Name = "Label1", .Text = "Tax Deduction Account No. (TAN)", .AutoSize = True}
        Me.Label2 = New System.Windows.Forms.Label With {.Name = "Label2", .Text = "Permanent Account No. (PAN)", .AutoSize = True}
        Me.lblChallanID = New System.Windows.Forms.Label With {.Name = "lblChallanID", .Text = "lblChallanID", .AutoSize = True, .Visible = False}
        Me.lblAssesseeNo = New System.Windows.Forms.Label With {.Name = "lblAssesseeNo", .Text = "lblAssesseeNo", .AutoSize = True, .Visible = False}
        Me.Label3 = New System.Windows.Forms.Label With {.Name = "Label3", .Text = "PIN", .AutoSize = True}
        Me.cboChallanList = New System.Windows.Forms.ComboBox With {.Name = "cboChallanList", .Width = 160}
        Me.GroupBox1 = New System.Windows.Forms.GroupBox With {.Name = "GroupBox1", .Text = "Print Margins", .Size = New System.Drawing.Size(600, 56)}
        Me.txtTop = New System.Windows.Forms.TextBox With {.Name = "txtTop", .Width = 160}
        Me.txtLeft = New System.Windows.Forms.TextBox With {.Name = "txtLeft", .Width = 160}
        Me.Label37 = New System.Windows.Forms.Label With {.Name = "Label37", .Text = "Top Margin (mm)", .AutoSize = True}
        Me.Label36 = New System.Windows.Forms.Label With {.Name = "Label36", .Text = "Left Margin (mm)", .AutoSize = True}
        Me.btnEPaymentWeb = New System.Windows.Forms.Button With {.Name = "btnEPaymentWeb", .Text = "e-Payment", .Size = New System.Drawing.Size(110, 28)}
        Me.chkSelectALL = New System.Windows.Forms.CheckBox With {.Name = "chkSelectALL", .Text = "Select All", .AutoSize = True}
        Me.sprList = New FarPoint.Win.Spread.FpSpread With {.Name = "sprList", .Size = New System.Drawing.Size(1000, 540)}
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.btnCustomize = New System.Windows.Forms.Button With {.Name = "btnCustomize", .Text = "Customize", .Size = New System.Drawing.Size(110, 28)}
        Me.btnCancelCustomList = New System.Windows.Forms.Button With {.Name = "btnCancelCustomList", .Text = "Cancel", .Size = New System.Drawing.Size(110, 28)}
        Me.btnSaveCustomeList = New System.Windows.Forms.Button With {.Name = "btnSaveCustomeList", .Text = "Save List", .Size = New System.Drawing.Size(110, 28)}
        Me.chkHideBarcode = New System.Windows.Forms.CheckBox With {.Name = "chkHideBarcode", .Text = "Hide Barcode", .AutoSize = True}
        Me.btnRefresh = New System.Windows.Forms.Button With {.Name = "btnRefresh", .Text = "Refresh", .Size = New System.Drawing.Size(110, 28)}
        Me.btnBankMaster = New System.Windows.Forms.Button With {.Name = "btnBankMaster", .Text = "Bank Master", .Size = New System.Drawing.Size(110, 28)}
        Me.txtPaymentBank = New System.Windows.Forms.TextBox With {.Name = "txtPaymentBank", .Width = 160}
        Me.Label38 = New System.Windows.Forms.Label With {.Name = "Label38", .Text = "Bank Branch", .AutoSize = True}
        Me.pnlCustomList = New System.Windows.Forms.Panel With {.Name = "pnlCustomList", .Size = New System.Drawing.Size(10, 10), .Visible = False}
        Me.Label22 = New System.Windows.Forms.Label With {.Name = "Label22", .Text = "Challan", .AutoSize = True}
        Me.cboResStatus = New System.Windows.Forms.ComboBox With {.Name = "cboResStatus", .Width = 160}
        Me.Label82 = New System.Windows.Forms.Label With {.Name = "Label82", .Text = "Residential Status", .AutoSize = True}
        Me.Panel1 = New System.Windows.Forms.Panel With {.Name = "Panel1", .Size = New System.Drawing.Size(10, 10)}
        Me.Panel8 = New System.Windows.Forms.Panel With {.Name = "Panel8", .Size = New System.Drawing.Size(10, 10)}
        Me.btnClose = New System.Windows.Forms.Button With {.Name = "btnClose", .Text = "Close", .Size = New System.Drawing.Size(110, 28)}
        Me.btnPrintCheque = New System.Windows.Forms.Button With {.Name = "btnPrintCheque", .Text = "Print Cheque", .Size = New System.Drawing.Size(110, 28)}
        Me.btnDelete = New System.Windows.Forms.Button With {.Name = "btnDelete", .Text = "Delete", .Size = New System.Drawing.Size(110, 28)}
        Me.btnPrint = New System.Windows.Forms.Button With {.Name = "btnPrint", .Text = "Print", .Size = New System.Drawing.Size(110, 28)}
        Me.btnPreview = New System.Windows.Forms.Button With {.Name = "btnPreview", .Text = "Preview", .Size = New System.Drawing.Size(110, 28)}
        Me.btnSave = New System.Windows.Forms.Button With {.Name = "btnSave", .Text = "Save", .Size = New System.Drawing.Size(110, 28)}
        Me.btnNew = New System.Windows.Forms.Button With {.Name = "btnNew", .Text = "New", .Size = New System.Drawing.Size(110, 28)}
        Me.Panel7 = New System.Windows.Forms.Panel With {.Name = "Panel7", .Size = New System.Drawing.Size(10, 10)}
        Me.txtChallanNo = New System.Windows.Forms.TextBox With {.Name = "txtChallanNo", .Width = 160}
        Me.Label35 = New System.Windows.Forms.Label With {.Name = "Label35", .Text = "Challan Serial No.", .AutoSize = True}
        Me.mskPaymentDate = New System.Windows.Forms.MaskedTextBox With {.Name = "mskPaymentDate", .Width = 160}
        Me.Label34 = New System.Windows.Forms.Label With {.Name = "Label34", .Text = "Date of Payment", .AutoSize = True}
        Me.txtBSRCode = New System.Windows.Forms.TextBox With {.Name = "txtBSRCode", .Width = 160}
        Me.Label33 = New System.Windows.Forms.Label With {.Name = "Label33", .Text = "BSR Code", .AutoSize = True}
        Me.cboPaymentBank = New System.Windows.Forms.ComboBox With {.Name = "cboPaymentBank", .Width = 160}
        Me.Label32 = New System.Windows.Forms.Label With {.Name = "Label32", .Text = "Bank", .AutoSize = True}
        Me.Label31 = New System.Windows.Forms.Label With {.Name = "Label31", .Text = "Details of Payments", .Size = New System.Drawing.Size(1060, 20)}
        Me.Panel6 = New System.Windows.Forms.Panel With {.Name = "Panel6", .Size = New System.Drawing.Size(10, 10)}
        Me.mskChallanDate = New System.Windows.Forms.MaskedTextBox With {.Name = "mskChallanDate", .Width = 160}
        Me.mskChequeDate = New System.Windows.Forms.MaskedTextBox With {.Name = "mskChequeDate", .Width = 160}
        Me.cboBankName = New System.Windows.Forms.ComboBox With {.Name = "cboBankName", .Width = 160}
        Me.txtChequeNo = New System.Windows.Forms.TextBox With {.Name = "txtChequeNo", .Width = 160}
        Me.Label30 = New System.Windows.Forms.Label With {.Name = "Label30", .Text = "Drawn on Bank", .AutoSize = True}
        Me.Label29 = New System.Windows.Forms.Label With {.Name = "Label29", .Text = "Cheque / DD Date", .AutoSize = True}
        Me.Label28 = New System.Windows.Forms.Label With {.Name = "Label28", .Text = "Cheque / DD No.", .AutoSize = True}
        Me.Label27 = New System.Windows.Forms.Label With {.Name = "Label27", .Text = "Challan Date", .AutoSize = True}
        Me.Panel5 = New System.Windows.Forms.Panel With {.Name = "Panel5", .Size = New System.Drawing.Size(10, 10)}
        Me.Label26 = New System.Windows.Forms.Label With {.Name = "Label26", .Text = "Total", .AutoSize = True}
        Me.Label25 = New System.Windows.Forms.Label With {.Name = "Label25", .Text = "Others", .AutoSize = True}
        Me.Label24 = New System.Windows.Forms.Label With {.Name = "Label24", .Text = "Penalty", .AutoSize = True}
        Me.Label23 = New System.Windows.Forms.Label With {.Name = "Label23", .Text = "Interest", .AutoSize = True}
        Me.lblCess = New System.Windows.Forms.Label With {.Name = "lblCess", .Text = "Health & Education Cess", .AutoSize = True}
        Me.Label21 = New System.Windows.Forms.Label With {.Name = "Label21", .Text = "Surcharge", .AutoSize = True}
        Me.Label20 = New System.Windows.Forms.Label With {.Name = "Label20", .Text = "Fee under section 234E", .AutoSize = True}
        Me.Label19 = New System.Windows.Forms.Label With {.Name = "Label19", .Text = "Income Tax", .AutoSize = True}
        Me.txtTotal = New System.Windows.Forms.TextBox With {.Name = "txtTotal", .Width = 160}
        Me.txtOther = New System.Windows.Forms.TextBox With {.Name = "txtOther", .Width = 160}
        Me.txtPenalty = New System.Windows.Forms.TextBox With {.Name = "txtPenalty", .Width = 160}
        Me.txtInterest = New System.Windows.Forms.TextBox With {.Name = "txtInterest", .Width = 160}
        Me.txtEduCess = New System.Windows.Forms.TextBox With {.Name = "txtEduCess", .Width = 160}
        Me.txtSurcharge = New System.Windows.Forms.TextBox With {.Name = "txtSurcharge", .Width = 160}
        Me.txtFees = New System.Windows.Forms.TextBox With {.Name = "txtFees", .Width = 160}
        Me.txtIncomeTax = New System.Windows.Forms.TextBox With {.Name = "txtIncomeTax", .Width = 160}
        Me.Label18 = New System.Windows.Forms.Label With {.Name = "Label18", .Text = "Type of Payment", .AutoSize = True}
        Me.Label17 = New System.Windows.Forms.Label With {.Name = "Label17", .Text = "Tax Applicable", .AutoSize = True}
        Me.Panel4 = New System.Windows.Forms.Panel With {.Name = "Panel4", .Size = New System.Drawing.Size(10, 10)}
        Me.radRegularAssessment = New System.Windows.Forms.RadioButton With {.Name = "radRegularAssessment", .Text = "(400) TDS/TCS Regular Assessment (Raised by I.T. Deptt.)", .AutoSize = True}
        Me.radTaxPayer = New System.Windows.Forms.RadioButton With {.Name = "radTaxPayer", .Text = "(200) TDS/TCS Payable by Taxpayer", .AutoSize = True}
        Me.cboQuarter = New System.Windows.Forms.ComboBox With {.Name = "cboQuarter", .Width = 160}
        Me.Label16 = New System.Windows.Forms.Label With {.Name = "Label16", .Text = "Quarter", .AutoSize = True}
        Me.cboNatureOfPayment = New System.Windows.Forms.ComboBox With {.Name = "cboNatureOfPayment", .Width = 160}
        Me.Label15 = New System.Windows.Forms.Label With {.Name = "Label15", .Text = "Nature of Payment", .AutoSize = True}
        Me.Panel3 = New System.Windows.Forms.Panel With {.Name = "Panel3", .Size = New System.Drawing.Size(10, 10)}
        Me.txtEmail = New System.Windows.Forms.TextBox With {.Name = "txtEmail", .Width = 160}
        Me.Label14 = New System.Windows.Forms.Label With {.Name = "Label14", .Text = "Email", .AutoSize = True}
        Me.txtMobile = New System.Windows.Forms.TextBox With {.Name = "txtMobile", .Width = 160}
        Me.Label13 = New System.Windows.Forms.Label With {.Name = "Label13", .Text = "Mobile No.", .AutoSize = True}
        Me.txtPhone = New System.Windows.Forms.TextBox With {.Name = "txtPhone", .Width = 160}
        Me.Label12 = New System.Windows.Forms.Label With {.Name = "Label12", .Text = "Tel. No.", .AutoSize = True}
        Me.cboQuarter.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cboResStatus.Items.AddRange(New Object() {"Resident", "Non-Resident", "R-NOR"})
        Me.sprList.Sheets.Add(Me.sprList_Sheet1)
        ' The natures of payment (section codes of the returns 138, 140, 143 and 144) that the
        ' custom list ticks and the nature list offers; each text begins and ends with its code,
        ' which the challan saves (first four characters) and the custom list keeps (last four).
        Me.sprList_Sheet1.ColumnCount = 2
        Me.sprList_Sheet1.RowCount = 86
        Me.sprList_Sheet1.Columns.Get(0).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.sprList_Sheet1.Columns.Get(0).Label = "Select"
        Me.sprList_Sheet1.Columns.Get(0).Width = 50.0!
        Me.sprList_Sheet1.Columns.Get(1).Label = "Nature of Payment"
        Me.sprList_Sheet1.Columns.Get(1).Width = 900.0!
        Me.sprList_Sheet1.Cells.Get(0, 1).Value = "1001 - Payment to Government employees other than Union Government employees - 1001"
        Me.sprList_Sheet1.Cells.Get(1, 1).Value = "1002 - Payment to employees other than Government employees - 1002"
        Me.sprList_Sheet1.Cells.Get(2, 1).Value = "1003 - Payment to Indian Government employees - 1003"
        Me.sprList_Sheet1.Cells.Get(3, 1).Value = "1004 - Any payment of accumulated balance due to an employee - 1004"
        Me.sprList_Sheet1.Cells.Get(4, 1).Value = "1005 - Commission or brokerage insurance - 1005"
        Me.sprList_Sheet1.Cells.Get(5, 1).Value = "1006 - Commission or brokerage others - 1006"
        Me.sprList_Sheet1.Cells.Get(6, 1).Value = "1008 - Rent on machinery etc.specified person - 1008"
        Me.sprList_Sheet1.Cells.Get(7, 1).Value = "1009 - Rent other than machinery etc.specified person - 1009"
        Me.sprList_Sheet1.Cells.Get(8, 1).Value = "1011 - Payment under JDA agreement - 1011"
        Me.sprList_Sheet1.Cells.Get(9, 1).Value = "1012 - Compensation on acquisition of immovable property - 1012"
        Me.sprList_Sheet1.Cells.Get(10, 1).Value = "1013 - Income from units of Mutual Fund - 1013"
        Me.sprList_Sheet1.Cells.Get(11, 1).Value = "1014 - Interest from business trust - 1014"
        Me.sprList_Sheet1.Cells.Get(12, 1).Value = "1015 - Dividend from business trust - 1015"
        Me.sprList_Sheet1.Cells.Get(13, 1).Value = "1016 - Certain income in the form of Renting from units of a business trust being a real estate investment trust to a resident unit holder - 1016"
        Me.sprList_Sheet1.Cells.Get(14, 1).Value = "1017 - Income from investment fund - 1017"
        Me.sprList_Sheet1.Cells.Get(15, 1).Value = "1018 - Income from securitisation trust - 1018"
        Me.sprList_Sheet1.Cells.Get(16, 1).Value = "1019 - Interest on securities 193 - 1019"
        Me.sprList_Sheet1.Cells.Get(17, 1).Value = "1020 - Interest other than securities (senior citizen) - 1020"
        Me.sprList_Sheet1.Cells.Get(18, 1).Value = "1021 - Interest other than securities (others) - 1021"
        Me.sprList_Sheet1.Cells.Get(19, 1).Value = "1022 - Any income being interest other than interest on securities - 1022"
        Me.sprList_Sheet1.Cells.Get(20, 1).Value = "1023 - Contract payment (Individual/HUF) - 1023"
        Me.sprList_Sheet1.Cells.Get(21, 1).Value = "1024 - Contract payment (Others) - 1024"
        Me.sprList_Sheet1.Cells.Get(22, 1).Value = "1026 - Fees for technical services / royalty - 1026"
        Me.sprList_Sheet1.Cells.Get(23, 1).Value = "1027 - Any sum by way (a)fees for professional services or (b)any sum referred to in section 26(2)(h) - 1027"
        Me.sprList_Sheet1.Cells.Get(24, 1).Value = "1028 - Any sum by way of remuneration or fees or commission by whatever name called other than those on which tax is deductible under section 392 to a director of a company - 1028"
        Me.sprList_Sheet1.Cells.Get(25, 1).Value = "1029 - Dividend 194 - 1029"
        Me.sprList_Sheet1.Cells.Get(26, 1).Value = "1030 - Any sum under a life insurance policy,including the sum allocated as bonus on such policy,other than the amount not includible in the total income under Schedule II [Table: Sl. No.2] - 1030"
        Me.sprList_Sheet1.Cells.Get(27, 1).Value = "1031 - Any sum for purchase of any goods - 1031"
        Me.sprList_Sheet1.Cells.Get(28, 1).Value = "1032 - Payment to Specified Senior Citizen - 1032"
        Me.sprList_Sheet1.Cells.Get(29, 1).Value = "1033 - Any benefit or perquisite,whether convertible into money or not,arising from business or the exercise of a profession of any resident - 1033"
        Me.sprList_Sheet1.Cells.Get(30, 1).Value = "1034 - Any benefit Or perquisite,whether In cash Or In kind Or partly In cash And partly In kind,whether convertible into money Or Not,arising from business Or the exercise Of a profession Of any resident - 1034"
        Me.sprList_Sheet1.Cells.Get(31, 1).Value = "1035 - Sale of goods or provision of services by an e commerce participant,facilitated by an e commerce operator through its digital or electronic facility or platform any e commerce operator - 1035"
        Me.sprList_Sheet1.Cells.Get(32, 1).Value = "1037 - Any sum by way of consideration for transfer of a virtual digital asset by other than Individual or Hindu Undivided Family - 1037"
        Me.sprList_Sheet1.Cells.Get(33, 1).Value = "1038 - Any sum by way of consideration, whether in cash or in kind or partly in cash and partly in kind,for transfer of a virtual digital asset - 1038"
        Me.sprList_Sheet1.Cells.Get(34, 1).Value = "1039 - Any income referred to in section 211 - 1039"
        Me.sprList_Sheet1.Cells.Get(35, 1).Value = "1040 - Interest on foreign currency loan / long-term infrastructure bond / approved long-term bond - 1040"
        Me.sprList_Sheet1.Cells.Get(36, 1).Value = "1041 - Interest on rupee denominated bond (before 1 July 2023) - 1041"
        Me.sprList_Sheet1.Cells.Get(37, 1).Value = "1042 - Interest on long-term bond / rupee bond listed in IFSC (1 Apr 2020 to 30 Jun 2023) - 1042"
        Me.sprList_Sheet1.Cells.Get(38, 1).Value = "1043 - Interest on long-term bond / rupee bond listed in IFSC (on or after 1 July 2023) - 1043"
        Me.sprList_Sheet1.Cells.Get(39, 1).Value = "1044 - Any income by way of interest - 1044"
        Me.sprList_Sheet1.Cells.Get(40, 1).Value = "1045 - Distributed income u/s 223 (Schedule V Sl. 3.B(a)) - 1045"
        Me.sprList_Sheet1.Cells.Get(41, 1).Value = "1046 - Distributed income u/s 223 (Schedule V Sl. 3.B(b)) - 1046"
        Me.sprList_Sheet1.Cells.Get(42, 1).Value = "1047 - Distributed income u/s 223 (Schedule V Sl. 4) - 1047"
        Me.sprList_Sheet1.Cells.Get(43, 1).Value = "1048 - Income in respect of units of investment fund (other than exempt portion) - 1048"
        Me.sprList_Sheet1.Cells.Get(44, 1).Value = "1049 - Income from securitisation trust u/s 221 - 1049"
        Me.sprList_Sheet1.Cells.Get(45, 1).Value = "1050 - Income from specified Mutual Fund units / specified company - 1050"
        Me.sprList_Sheet1.Cells.Get(46, 1).Value = "1051 - Income in respect of units u/s 208 - 1051"
        Me.sprList_Sheet1.Cells.Get(47, 1).Value = "1052 - Long-term capital gains on transfer of units u/s 208 - 1052"
        Me.sprList_Sheet1.Cells.Get(48, 1).Value = "1053 - Interest / dividend on bonds or GDR u/s 209 - 1053"
        Me.sprList_Sheet1.Cells.Get(49, 1).Value = "1054 - LTCG on transfer of bonds or GDR u/s 209 - 1054"
        Me.sprList_Sheet1.Cells.Get(50, 1).Value = "1055 - Income in respect of securities u/s 210(1) - 1055"
        Me.sprList_Sheet1.Cells.Get(51, 1).Value = "1056 - Income in respect of securities u/s 210(1) - 1056"
        Me.sprList_Sheet1.Cells.Get(52, 1).Value = "1057 - Other interest or sum (other than salaries) - 1057"
        Me.sprList_Sheet1.Cells.Get(53, 1).Value = "1058 - Winnings from lottery, crossword, card game, gambling, betting (other than online game) - 1058"
        Me.sprList_Sheet1.Cells.Get(54, 1).Value = "1059 - Winnings (in kind/insufficient cash with tax paid before release) - 1059"
        Me.sprList_Sheet1.Cells.Get(55, 1).Value = "1060 - Winnings from online game - 1060"
        Me.sprList_Sheet1.Cells.Get(56, 1).Value = "1061 - Online game winnings (in kind/insufficient cash with tax paid before release) - 1061"
        Me.sprList_Sheet1.Cells.Get(57, 1).Value = "1062 - Winnings from horse race - 1062"
        Me.sprList_Sheet1.Cells.Get(58, 1).Value = "1063 - Commission/remuneration/prize on lottery tickets - 1063"
        Me.sprList_Sheet1.Cells.Get(59, 1).Value = "1064 - Cash payment by bank/post office/co-op society to co-op society - 1064"
        Me.sprList_Sheet1.Cells.Get(60, 1).Value = "1065 - Cash payment by bank/post office/co-op society to other persons - 1065"
        Me.sprList_Sheet1.Cells.Get(61, 1).Value = "1066 - Amount referred to in section 80CCA(2)(a) - 1066"
        Me.sprList_Sheet1.Cells.Get(62, 1).Value = "1067 - Salary/commission/bonus/interest - 1067"
        Me.sprList_Sheet1.Cells.Get(63, 1).Value = "1068 - Sale of alcoholic liquor for human consumption - 1068"
        Me.sprList_Sheet1.Cells.Get(64, 1).Value = "1069 - Sale of tendu leaves - 1069"
        Me.sprList_Sheet1.Cells.Get(65, 1).Value = "1070 - Sale of timber obtained under a forest lease - 1070"
        Me.sprList_Sheet1.Cells.Get(66, 1).Value = "1071 - Sale of timber obtained by any mode other than a forest lease - 1071"
        Me.sprList_Sheet1.Cells.Get(67, 1).Value = "1072 - Sale of any other forest produce (not being timber or tendu leaves) obtained under a forest lease - 1072"
        Me.sprList_Sheet1.Cells.Get(68, 1).Value = "1073 - Sale of scrap - 1073"
        Me.sprList_Sheet1.Cells.Get(69, 1).Value = "1074 - Sale of minerals, being coal or lignite or iron ore - 1074"
        Me.sprList_Sheet1.Cells.Get(70, 1).Value = "1075 - Sale consideration exceeding threshold limit in case of sale of motor vehicle - 1075"
        Me.sprList_Sheet1.Cells.Get(71, 1).Value = "1076 - Sale consideration exceeding threshold limit in case of sale of wrist watch - 1076"
        Me.sprList_Sheet1.Cells.Get(72, 1).Value = "1077 - Sale consideration exceeding threshold limit in case of sale of art piece such as antiques, painting, sculpture - 1077"
        Me.sprList_Sheet1.Cells.Get(73, 1).Value = "1078 - Sale consideration exceeding threshold limit in case of sale of collectibles such as coin, stamp - 1078"
        Me.sprList_Sheet1.Cells.Get(74, 1).Value = "1079 - Sale consideration exceeding threshold limit in case of sale of yacht, rowing boat, canoe, helicopter - 1079"
        Me.sprList_Sheet1.Cells.Get(75, 1).Value = "1080 - Sale consideration exceeding threshold limit in case of sale of pair of sunglasses - 1080"
        Me.sprList_Sheet1.Cells.Get(76, 1).Value = "1081 - Sale consideration exceeding threshold limit in case of sale of bag such as handbag, purse - 1081"
        Me.sprList_Sheet1.Cells.Get(77, 1).Value = "1082 - Sale consideration exceeding threshold limit in case of sale of pair of shoes - 1082"
        Me.sprList_Sheet1.Cells.Get(78, 1).Value = "1083 - Sale consideration exceeding threshold limit in case of sale of sportswear and equipment such as golf kit, ski-wear - 1083"
        Me.sprList_Sheet1.Cells.Get(79, 1).Value = "1084 - Sale consideration exceeding threshold limit in case of sale of home theatre system - 1084"
        Me.sprList_Sheet1.Cells.Get(80, 1).Value = "1085 - Sale consideration exceeding threshold limit in case of sale of horse for horse racing in race clubs and horse for polo - 1085"
        Me.sprList_Sheet1.Cells.Get(81, 1).Value = "1086 - Remittance under the Liberalised Remittance Scheme of an amount or aggregate of the amounts exceeding threshold limit for purposes of education or medical treatment - 1086"
        Me.sprList_Sheet1.Cells.Get(82, 1).Value = "1087 - Remittance under the Liberalised Remittance Scheme of an amount or aggregate of the amounts exceeding threshold limit for purposes other than education or medical treatment - 1087"
        Me.sprList_Sheet1.Cells.Get(83, 1).Value = "1090 - Use of parking lot for the purpose of business, excluding mining and quarrying of mineral oil (including petroleum and natural gas) - 1090"
        Me.sprList_Sheet1.Cells.Get(84, 1).Value = "1091 - Use of toll plaza for the purpose of business, excluding mining and quarrying of mineral oil (including petroleum and natural gas) - 1091"
        Me.sprList_Sheet1.Cells.Get(85, 1).Value = "1092 - Use of mine or quarry for the purpose of business,excluding mining and quarrying of mineral oil (including petroleum and natural gas) - 1092"
        ' Each caption stands before its box, in the order of the printed challan: the deductor, the tax
        ' and type of payment, the amounts, the cheque and the bank's receipt. The custom list of natures
        ' opens over the form (Customize).
        Me.GroupBox1.Controls.Add(Flow(Pair(Me.Label36, Me.txtLeft), Pair(Me.Label37, Me.txtTop)))
        Me.pnlCustomList.Controls.Add(Flow(Me.chkSelectALL, Me.btnSaveCustomeList, Me.btnCancelCustomList, Me.sprList))
        Dim buttons As FlowLayoutPanel = Flow(Me.btnNew, Me.btnSave, Me.btnPreview, Me.btnPrint, Me.btnDelete, Me.btnPrintCheque, Me.btnEPaymentWeb, Me.btnCustomize, Me.btnBankMaster, Me.btnRefresh, Me.btnClose, Me.chkHideBarcode, Me.GroupBox1)
        buttons.Dock = DockStyle.Bottom
        buttons.Height = 110
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlCustomList, Flow(Pair(Me.Label1, Me.txtTAN), Pair(Me.Label2, Me.txtPAN), Pair(Me.Label4, Me.cboAY), Pair(Me.Label5, Me.txtName), Pair(Me.Label7, Me.txtAddress1), Pair(Me.Label8, Me.txtAddress2), Pair(Me.Label9, Me.txtAddress3), Pair(Me.Label10, Me.txtAddress4), Pair(Me.Label11, Me.txtAddress5), Pair(Me.Label3, Me.txtPin), Pair(Me.Label6, Me.cboState), Pair(Me.Label12, Me.txtPhone), Pair(Me.Label13, Me.txtMobile), Pair(Me.Label14, Me.txtEmail), Pair(Me.Label82, Me.cboResStatus), Pair(Me.Label15, Me.cboNatureOfPayment), Pair(Me.Label16, Me.cboQuarter), Pair(Me.Label17, Me.radCompany, Me.radNonCompany), Pair(Me.Label18, Me.radTaxPayer, Me.radRegularAssessment), Me.Label31, Pair(Me.Label19, Me.txtIncomeTax), Pair(Me.Label21, Me.txtSurcharge), Pair(Me.lblCess, Me.txtEduCess), Pair(Me.Label23, Me.txtInterest), Pair(Me.Label24, Me.txtPenalty), Pair(Me.Label25, Me.txtOther), Pair(Me.Label20, Me.txtFees), Pair(Me.Label26, Me.txtTotal), Pair(Me.Label27, Me.mskChallanDate), Pair(Me.Label28, Me.txtChequeNo), Pair(Me.Label29, Me.mskChequeDate), Pair(Me.Label30, Me.cboBankName), Pair(Me.Label32, Me.cboPaymentBank), Pair(Me.Label38, Me.txtPaymentBank), Pair(Me.Label33, Me.txtBSRCode), Pair(Me.Label34, Me.mskPaymentDate), Pair(Me.Label35, Me.txtChallanNo), Pair(Me.Label22, Me.cboChallanList), Me.lblChallanID, Me.lblAssesseeNo), buttons})
        Me.ClientSize = New System.Drawing.Size(1100, 650)
        Me.Name = "frmChallan281"
    End Sub

    ''' <summary>
    ''' Controls flow in argument order and wrap; the panel fills its parent unless the caller
    ''' resets Dock, as Pair and the bottom button row do.
    ''' </summary>
    Private Function Flow(ParamArray items() As System.Windows.Forms.Control) As System.Windows.Forms.FlowLayoutPanel
        Dim panel As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill}
        panel.Controls.AddRange(items)
        Return panel
    End Function

    ' The two radio buttons of one choice (deductee type, minor head) in a panel of their own, so
    ' that each pair is a group apart.
    Private Function Pair(ParamArray items() As System.Windows.Forms.Control) As System.Windows.Forms.FlowLayoutPanel
        Dim panel As System.Windows.Forms.FlowLayoutPanel = Flow(items)
        ' Undocked and auto-sized, each pair shrinks to its own controls and wraps as one unit,
        ' keeping a caption beside its box.
        panel.Dock = System.Windows.Forms.DockStyle.None
        panel.AutoSize = True
        Return panel
    End Function
End Class
