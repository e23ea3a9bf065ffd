' The form came without its layout code: the plainest layout with the controls its code uses,
' one after another in a scrolling panel (tab pages stay empty; menu items stand outside any strip).
Partial Class frmITR1

    Friend WithEvents pnlLayout As System.Windows.Forms.FlowLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtAadhaar = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboAadhaar = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.grpNotice = New System.Windows.Forms.GroupBox()
        Me.mskNoticeDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.grpRevised = New System.Windows.Forms.GroupBox()
        Me.mskDateOfOriginalReturn = New System.Windows.Forms.MaskedTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtOriginalReceiptNo = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtTaxAfterRebate = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtRebate87A = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtTaxPayableOnTotalIncome = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtTaxableIncome = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtTotalDeduction = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtNoOfBankAccount = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.txtExemptIncome = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txtRefund = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.txtTotalPayable = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.txtTotalTaxesPaid = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.txtTotalTDSClaimed = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtTotalSATax = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtTotalAdvTax = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtTotalTaxAndInterest = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txt234C = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txt234B = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txt234A = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txtTaxAfterRelief = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtRelief = New System.Windows.Forms.TextBox()
        Me.txtTotalTaxSCCess = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.txtCess = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtSurcharge = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.txtTotalTDS1 = New System.Windows.Forms.TextBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.sprTDS1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprTDS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.txtSATotal = New System.Windows.Forms.TextBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.txtAdvTotal = New System.Windows.Forms.TextBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.sprIT = New FarPoint.Win.Spread.FpSpread()
        Me.sprIT_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.sprBA = New FarPoint.Win.Spread.FpSpread()
        Me.sprBA_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtTRPAmtPaid = New System.Windows.Forms.TextBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.txtTRPPin = New System.Windows.Forms.TextBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.txtTRPName = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.txtSonDaughter = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.txtVerName = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.sprTDS2 = New FarPoint.Win.Spread.FpSpread()
        Me.sprTDS2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtTotalTDS2 = New System.Windows.Forms.TextBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.btnFillFromMaster = New System.Windows.Forms.Button()
        Me.txtOtherExempt = New System.Windows.Forms.TextBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.txtAgriExempt = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboResStatus = New System.Windows.Forms.ComboBox()
        Me.txtSpousePAN = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txt80U = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txt80TTA = New System.Windows.Forms.TextBox()
        Me.txt80QQB = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txt80RRB = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txt80GGC = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txt80GGA = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txt80GG = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txt80G = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txt80EE = New System.Windows.Forms.TextBox()
        Me.lbl80EE = New System.Windows.Forms.Label()
        Me.txt80E = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txt80DDB = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txt80DD = New System.Windows.Forms.TextBox()
        Me.txt80D = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txt80CCG = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txt80CCD2 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txt80CCD1 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txt80CCC = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txt80C = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtGrossTotalIncome = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtOtherIncome = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtHPIncome = New System.Windows.Forms.TextBox()
        Me.radLetOut = New System.Windows.Forms.RadioButton()
        Me.radSelfOccupied = New System.Windows.Forms.RadioButton()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtSalIncome = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnNonEReturnAck = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblAY = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboReturnType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtRoad = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPremises = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtFlat = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtWard = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.mskDOB = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboSex = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cboTaxStatus = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboEmployerCategory = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtMobile2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtMobile1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtSTD = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.cbo5A = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboRetCode = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStripScheduleTDS2 = New System.Windows.Forms.ContextMenuStrip()
        Me.DeleteRowToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintSheetToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripScheduleTDS1 = New System.Windows.Forms.ContextMenuStrip()
        Me.DeleteRowToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintSheetToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripScheduleIT = New System.Windows.Forms.ContextMenuStrip()
        Me.DeleteRowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintSheetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripScheduleBA = New System.Windows.Forms.ContextMenuStrip()
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.txt80CCD1B = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtTotalTCSClaimed = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txtTotalTCS = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.sprTCS = New FarPoint.Win.Spread.FpSpread()
        Me.sprTCS_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtAssetLiability = New System.Windows.Forms.TextBox()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.txtTotalAsset = New System.Windows.Forms.TextBox()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.txtVehicles = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.txtJewellery = New System.Windows.Forms.TextBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.txtCashInHand = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.txtBuilding = New System.Windows.Forms.TextBox()
        Me.txtLand = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.ContextMenuStripTCS = New System.Windows.Forms.ContextMenuStrip()
        Me.DeleteRowToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintSheetToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        Me.Label25.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.Label36.AutoSize = True
        Me.Label36.Name = "Label36"
        Me.txtAadhaar.Name = "txtAadhaar"
        Me.Label35.AutoSize = True
        Me.Label35.Name = "Label35"
        Me.cboAadhaar.Name = "cboAadhaar"
        Me.Label34.AutoSize = True
        Me.Label34.Name = "Label34"
        Me.grpNotice.Name = "grpNotice"
        Me.mskNoticeDate.Name = "mskNoticeDate"
        Me.Label33.AutoSize = True
        Me.Label33.Name = "Label33"
        Me.grpRevised.Name = "grpRevised"
        Me.mskDateOfOriginalReturn.Name = "mskDateOfOriginalReturn"
        Me.Label32.AutoSize = True
        Me.Label32.Name = "Label32"
        Me.txtOriginalReceiptNo.Name = "txtOriginalReceiptNo"
        Me.Label31.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.txtTaxAfterRebate.Name = "txtTaxAfterRebate"
        Me.Label75.AutoSize = True
        Me.Label75.Name = "Label75"
        Me.Label74.AutoSize = True
        Me.Label74.Name = "Label74"
        Me.txtRebate87A.Name = "txtRebate87A"
        Me.Label73.AutoSize = True
        Me.Label73.Name = "Label73"
        Me.txtTaxPayableOnTotalIncome.Name = "txtTaxPayableOnTotalIncome"
        Me.Label72.AutoSize = True
        Me.Label72.Name = "Label72"
        Me.Label71.AutoSize = True
        Me.Label71.Name = "Label71"
        Me.Label70.AutoSize = True
        Me.Label70.Name = "Label70"
        Me.txtTaxableIncome.Name = "txtTaxableIncome"
        Me.Label69.AutoSize = True
        Me.Label69.Name = "Label69"
        Me.Label68.AutoSize = True
        Me.Label68.Name = "Label68"
        Me.txtTotalDeduction.Name = "txtTotalDeduction"
        Me.Label66.AutoSize = True
        Me.Label66.Name = "Label66"
        Me.Label65.AutoSize = True
        Me.Label65.Name = "Label65"
        Me.txtNoOfBankAccount.Name = "txtNoOfBankAccount"
        Me.Label106.AutoSize = True
        Me.Label106.Name = "Label106"
        Me.Label105.AutoSize = True
        Me.Label105.Name = "Label105"
        Me.txtExemptIncome.Name = "txtExemptIncome"
        Me.Label104.AutoSize = True
        Me.Label104.Name = "Label104"
        Me.Label103.AutoSize = True
        Me.Label103.Name = "Label103"
        Me.txtRefund.Name = "txtRefund"
        Me.Label98.AutoSize = True
        Me.Label98.Name = "Label98"
        Me.Label97.AutoSize = True
        Me.Label97.Name = "Label97"
        Me.txtTotalPayable.Name = "txtTotalPayable"
        Me.Label96.AutoSize = True
        Me.Label96.Name = "Label96"
        Me.Label95.AutoSize = True
        Me.Label95.Name = "Label95"
        Me.txtTotalTaxesPaid.Name = "txtTotalTaxesPaid"
        Me.Label94.AutoSize = True
        Me.Label94.Name = "Label94"
        Me.Label93.AutoSize = True
        Me.Label93.Name = "Label93"
        Me.txtTotalTDSClaimed.Name = "txtTotalTDSClaimed"
        Me.Label92.AutoSize = True
        Me.Label92.Name = "Label92"
        Me.txtTotalSATax.Name = "txtTotalSATax"
        Me.Label91.AutoSize = True
        Me.Label91.Name = "Label91"
        Me.txtTotalAdvTax.Name = "txtTotalAdvTax"
        Me.Label90.AutoSize = True
        Me.Label90.Name = "Label90"
        Me.txtTotalTaxAndInterest.Name = "txtTotalTaxAndInterest"
        Me.Label89.AutoSize = True
        Me.Label89.Name = "Label89"
        Me.Label88.AutoSize = True
        Me.Label88.Name = "Label88"
        Me.txt234C.Name = "txt234C"
        Me.Label87.AutoSize = True
        Me.Label87.Name = "Label87"
        Me.txt234B.Name = "txt234B"
        Me.Label86.AutoSize = True
        Me.Label86.Name = "Label86"
        Me.txt234A.Name = "txt234A"
        Me.Label85.AutoSize = True
        Me.Label85.Name = "Label85"
        Me.txtTaxAfterRelief.Name = "txtTaxAfterRelief"
        Me.Label84.AutoSize = True
        Me.Label84.Name = "Label84"
        Me.Label80.AutoSize = True
        Me.Label80.Name = "Label80"
        Me.txtRelief.Name = "txtRelief"
        Me.txtTotalTaxSCCess.Name = "txtTotalTaxSCCess"
        Me.Label83.AutoSize = True
        Me.Label83.Name = "Label83"
        Me.Label82.AutoSize = True
        Me.Label82.Name = "Label82"
        Me.Label81.AutoSize = True
        Me.Label81.Name = "Label81"
        Me.txtCess.Name = "txtCess"
        Me.Label79.AutoSize = True
        Me.Label79.Name = "Label79"
        Me.Label78.AutoSize = True
        Me.Label78.Name = "Label78"
        Me.txtSurcharge.Name = "txtSurcharge"
        Me.Label77.AutoSize = True
        Me.Label77.Name = "Label77"
        Me.Label76.AutoSize = True
        Me.Label76.Name = "Label76"
        Me.Label121.AutoSize = True
        Me.Label121.Name = "Label121"
        Me.txtTotalTDS1.Name = "txtTotalTDS1"
        Me.Label120.AutoSize = True
        Me.Label120.Name = "Label120"
        Me.sprTDS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTDS1_Sheet1})
        Me.sprTDS1.Size = New System.Drawing.Size(900, 220)
        Me.sprTDS1.Name = "sprTDS1"
        Me.sprTDS1_Sheet1.ColumnCount = 5
        Me.sprTDS1_Sheet1.DataAutoHeadings = False
        Me.sprTDS1_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprTDS1_Sheet1.Columns.Get(1).Label = "TAN of the Employer"
        Me.sprTDS1_Sheet1.Columns.Get(2).Label = "Name of the Employer"
        Me.sprTDS1_Sheet1.Columns.Get(3).Label = "Income chargeable under Salaries"
        Me.sprTDS1_Sheet1.Columns.Get(4).Label = "Total tax deducted"
        Me.sprTDS1_Sheet1.Columns.Get(0).Visible = False
        Me.Label119.AutoSize = True
        Me.Label119.Name = "Label119"
        Me.txtSATotal.Name = "txtSATotal"
        Me.Label118.AutoSize = True
        Me.Label118.Name = "Label118"
        Me.txtAdvTotal.Name = "txtAdvTotal"
        Me.Label117.AutoSize = True
        Me.Label117.Name = "Label117"
        Me.sprIT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIT_Sheet1})
        Me.sprIT.Size = New System.Drawing.Size(900, 220)
        Me.sprIT.Name = "sprIT"
        Me.sprIT_Sheet1.ColumnCount = 6
        Me.sprIT_Sheet1.DataAutoHeadings = False
        Me.sprIT_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprIT_Sheet1.Columns.Get(1).Label = "Type of Payment"
        Me.sprIT_Sheet1.Columns.Get(2).Label = "BSR Code"
        Me.sprIT_Sheet1.Columns.Get(3).Label = "Date of Deposit"
        Me.sprIT_Sheet1.Columns.Get(4).Label = "Serial Number of Challan"
        Me.sprIT_Sheet1.Columns.Get(5).Label = "Tax Paid"
        Me.sprIT_Sheet1.Columns.Get(0).Visible = False
        Dim PaymentCellType As New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        PaymentCellType.Items = New String() {"Adv. Tax", "SA Tax"}
        Me.sprIT_Sheet1.Columns.Get(1).CellType = PaymentCellType
        Me.sprIT_Sheet1.Columns.Get(2).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprIT_Sheet1.Columns.Get(4).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Label116.AutoSize = True
        Me.Label116.Name = "Label116"
        Me.sprBA.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBA_Sheet1})
        Me.sprBA.Size = New System.Drawing.Size(900, 220)
        Me.sprBA.Name = "sprBA"
        Me.sprBA_Sheet1.ColumnCount = 8
        Me.sprBA_Sheet1.DataAutoHeadings = False
        Me.sprBA_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprBA_Sheet1.Columns.Get(1).Label = "IFSC Code"
        Me.sprBA_Sheet1.Columns.Get(2).Label = "Name of the Bank"
        Me.sprBA_Sheet1.Columns.Get(3).Label = "Name of the Joint Holder"
        Me.sprBA_Sheet1.Columns.Get(4).Label = "Account Number"
        Me.sprBA_Sheet1.Columns.Get(5).Label = "Account Balance"
        Me.sprBA_Sheet1.Columns.Get(6).Label = "Type of Account"
        Me.sprBA_Sheet1.Columns.Get(7).Label = "Refund to this Account"
        Me.sprBA_Sheet1.Columns.Get(0).Visible = False
        Me.sprBA_Sheet1.Columns.Get(7).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.txtTRPAmtPaid.Name = "txtTRPAmtPaid"
        Me.Label115.AutoSize = True
        Me.Label115.Name = "Label115"
        Me.txtTRPPin.Name = "txtTRPPin"
        Me.Label114.AutoSize = True
        Me.Label114.Name = "Label114"
        Me.txtTRPName.Name = "txtTRPName"
        Me.Label113.AutoSize = True
        Me.Label113.Name = "Label113"
        Me.Label112.AutoSize = True
        Me.Label112.Name = "Label112"
        Me.mskDate.Name = "mskDate"
        Me.Label111.AutoSize = True
        Me.Label111.Name = "Label111"
        Me.txtPlace.Name = "txtPlace"
        Me.Label110.AutoSize = True
        Me.Label110.Name = "Label110"
        Me.txtSonDaughter.Name = "txtSonDaughter"
        Me.Label109.AutoSize = True
        Me.Label109.Name = "Label109"
        Me.txtVerName.Name = "txtVerName"
        Me.Label108.AutoSize = True
        Me.Label108.Name = "Label108"
        Me.Label107.AutoSize = True
        Me.Label107.Name = "Label107"
        Me.sprTDS2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTDS2_Sheet1})
        Me.sprTDS2.Size = New System.Drawing.Size(900, 220)
        Me.sprTDS2.Name = "sprTDS2"
        Me.sprTDS2_Sheet1.ColumnCount = 8
        Me.sprTDS2_Sheet1.DataAutoHeadings = False
        Me.sprTDS2_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprTDS2_Sheet1.Columns.Get(1).Label = "TAN of the Deductor"
        Me.sprTDS2_Sheet1.Columns.Get(2).Label = "Name of the Deductor"
        Me.sprTDS2_Sheet1.Columns.Get(3).Label = "Unique TDS Certificate Number"
        Me.sprTDS2_Sheet1.Columns.Get(4).Label = "Deducted Year"
        Me.sprTDS2_Sheet1.Columns.Get(5).Label = "Tax Deducted"
        Me.sprTDS2_Sheet1.Columns.Get(6).Label = "Amount claimed this year"
        Me.sprTDS2_Sheet1.Columns.Get(7).Label = "Amount claimed in the hands of spouse"
        Me.sprTDS2_Sheet1.Columns.Get(0).Visible = False
        Me.txtTotalTDS2.Name = "txtTotalTDS2"
        Me.Label122.AutoSize = True
        Me.Label122.Name = "Label122"
        Me.btnFillFromMaster.Text = "FillFromMaster"
        Me.btnFillFromMaster.Name = "btnFillFromMaster"
        Me.txtOtherExempt.Name = "txtOtherExempt"
        Me.Label124.AutoSize = True
        Me.Label124.Name = "Label124"
        Me.Label123.AutoSize = True
        Me.Label123.Name = "Label123"
        Me.txtAgriExempt.Name = "txtAgriExempt"
        Me.Label28.AutoSize = True
        Me.Label28.Name = "Label28"
        Me.cboResStatus.Items.AddRange(New Object() {"Resident", "Non-Resident", "R-NOR"})
        Me.cboResStatus.Name = "cboResStatus"
        Me.txtSpousePAN.Name = "txtSpousePAN"
        Me.Label30.AutoSize = True
        Me.Label30.Name = "Label30"
        Me.txt80U.Name = "txt80U"
        Me.Label64.AutoSize = True
        Me.Label64.Name = "Label64"
        Me.txt80TTA.Name = "txt80TTA"
        Me.txt80QQB.Name = "txt80QQB"
        Me.Label63.AutoSize = True
        Me.Label63.Name = "Label63"
        Me.Label62.AutoSize = True
        Me.Label62.Name = "Label62"
        Me.txt80RRB.Name = "txt80RRB"
        Me.Label61.AutoSize = True
        Me.Label61.Name = "Label61"
        Me.txt80GGC.Name = "txt80GGC"
        Me.Label60.AutoSize = True
        Me.Label60.Name = "Label60"
        Me.txt80GGA.Name = "txt80GGA"
        Me.Label59.AutoSize = True
        Me.Label59.Name = "Label59"
        Me.txt80GG.Name = "txt80GG"
        Me.Label58.AutoSize = True
        Me.Label58.Name = "Label58"
        Me.txt80G.Name = "txt80G"
        Me.Label57.AutoSize = True
        Me.Label57.Name = "Label57"
        Me.txt80EE.Name = "txt80EE"
        Me.lbl80EE.AutoSize = True
        Me.lbl80EE.Name = "lbl80EE"
        Me.txt80E.Name = "txt80E"
        Me.Label55.AutoSize = True
        Me.Label55.Name = "Label55"
        Me.txt80DDB.Name = "txt80DDB"
        Me.Label54.AutoSize = True
        Me.Label54.Name = "Label54"
        Me.txt80DD.Name = "txt80DD"
        Me.txt80D.Name = "txt80D"
        Me.Label53.AutoSize = True
        Me.Label53.Name = "Label53"
        Me.Label52.AutoSize = True
        Me.Label52.Name = "Label52"
        Me.txt80CCG.Name = "txt80CCG"
        Me.Label51.AutoSize = True
        Me.Label51.Name = "Label51"
        Me.txt80CCD2.Name = "txt80CCD2"
        Me.Label50.AutoSize = True
        Me.Label50.Name = "Label50"
        Me.txt80CCD1.Name = "txt80CCD1"
        Me.Label49.AutoSize = True
        Me.Label49.Name = "Label49"
        Me.txt80CCC.Name = "txt80CCC"
        Me.Label48.AutoSize = True
        Me.Label48.Name = "Label48"
        Me.txt80C.Name = "txt80C"
        Me.Label47.AutoSize = True
        Me.Label47.Name = "Label47"
        Me.Label46.AutoSize = True
        Me.Label46.Name = "Label46"
        Me.txtGrossTotalIncome.Name = "txtGrossTotalIncome"
        Me.Label45.AutoSize = True
        Me.Label45.Name = "Label45"
        Me.Label44.AutoSize = True
        Me.Label44.Name = "Label44"
        Me.txtOtherIncome.Name = "txtOtherIncome"
        Me.Label43.AutoSize = True
        Me.Label43.Name = "Label43"
        Me.Label42.AutoSize = True
        Me.Label42.Name = "Label42"
        Me.Label41.AutoSize = True
        Me.Label41.Name = "Label41"
        Me.Label40.AutoSize = True
        Me.Label40.Name = "Label40"
        Me.txtHPIncome.Name = "txtHPIncome"
        Me.radLetOut.Text = "LetOut"
        Me.radLetOut.AutoSize = True
        Me.radLetOut.Name = "radLetOut"
        Me.radSelfOccupied.Text = "SelfOccupied"
        Me.radSelfOccupied.AutoSize = True
        Me.radSelfOccupied.Name = "radSelfOccupied"
        Me.Label39.AutoSize = True
        Me.Label39.Name = "Label39"
        Me.txtSalIncome.Name = "txtSalIncome"
        Me.Label38.AutoSize = True
        Me.Label38.Name = "Label38"
        Me.Label37.AutoSize = True
        Me.Label37.Name = "Label37"
        Me.Panel1.Name = "Panel1"
        Me.Panel2.Name = "Panel2"
        Me.btnSave.Text = "Save"
        Me.btnSave.Name = "btnSave"
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.Name = "btnPreview"
        Me.btnNonEReturnAck.Text = "NonEReturnAck"
        Me.btnNonEReturnAck.Name = "btnNonEReturnAck"
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAY.AutoSize = True
        Me.lblAY.Name = "lblAY"
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboReturnType.Name = "cboReturnType"
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label17.AutoSize = True
        Me.Label17.Name = "Label17"
        Me.txtCity.Name = "txtCity"
        Me.Label16.AutoSize = True
        Me.Label16.Name = "Label16"
        Me.txtArea.Name = "txtArea"
        Me.Label15.AutoSize = True
        Me.Label15.Name = "Label15"
        Me.txtRoad.Name = "txtRoad"
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.txtPremises.Name = "txtPremises"
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.txtFlat.Name = "txtFlat"
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.txtWard.Name = "txtWard"
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.mskDOB.Name = "mskDOB"
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.cboSex.Items.AddRange(New Object() {"Male", "Female"})
        Me.cboSex.Name = "cboSex"
        Me.Label9.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.txtPAN.Name = "txtPAN"
        Me.Label8.AutoSize = True
        Me.Label8.Name = "Label8"
        Me.txtLastName.Name = "txtLastName"
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.Label6.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.txtFirstName.Name = "txtFirstName"
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.Label27.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.cboTaxStatus.Name = "cboTaxStatus"
        Me.Label26.AutoSize = True
        Me.Label26.Name = "Label26"
        Me.cboEmployerCategory.Name = "cboEmployerCategory"
        Me.Label24.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.txtMobile2.Name = "txtMobile2"
        Me.Label23.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.txtMobile1.Name = "txtMobile1"
        Me.Label22.AutoSize = True
        Me.Label22.Name = "Label22"
        Me.txtPhone.Name = "txtPhone"
        Me.txtSTD.Name = "txtSTD"
        Me.Label21.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.txtEmail.Name = "txtEmail"
        Me.Label20.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.txtPIN.Name = "txtPIN"
        Me.Label19.AutoSize = True
        Me.Label19.Name = "Label19"
        Me.txtCountry.Name = "txtCountry"
        Me.Label18.AutoSize = True
        Me.Label18.Name = "Label18"
        Me.cboState.Name = "cboState"
        Me.cbo5A.Name = "cbo5A"
        Me.Label29.AutoSize = True
        Me.Label29.Name = "Label29"
        Me.cboRetCode.Items.AddRange(New Object() {"11 - 139(1)", "12 - 139(4)", "13 - 142(1)", "14 - 148", "15 - 153A", "16 - 153C", "17 - 139(5)", "18 - 139(9)"})
        Me.cboRetCode.Name = "cboRetCode"
        Me.Label99.AutoSize = True
        Me.Label99.Name = "Label99"
        Me.txt80CCD1B.Name = "txt80CCD1B"
        Me.Label56.AutoSize = True
        Me.Label56.Name = "Label56"
        Me.Label67.AutoSize = True
        Me.Label67.Name = "Label67"
        Me.txtTotalTCSClaimed.Name = "txtTotalTCSClaimed"
        Me.Label101.AutoSize = True
        Me.Label101.Name = "Label101"
        Me.txtTotalTCS.Name = "txtTotalTCS"
        Me.Label100.AutoSize = True
        Me.Label100.Name = "Label100"
        Me.sprTCS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTCS_Sheet1})
        Me.sprTCS.Size = New System.Drawing.Size(900, 220)
        Me.sprTCS.Name = "sprTCS"
        Me.sprTCS_Sheet1.ColumnCount = 6
        Me.sprTCS_Sheet1.DataAutoHeadings = False
        Me.sprTCS_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprTCS_Sheet1.Columns.Get(1).Label = "TAN of the Collector"
        Me.sprTCS_Sheet1.Columns.Get(2).Label = "Name of the Collector"
        Me.sprTCS_Sheet1.Columns.Get(3).Label = "Tax Collected"
        Me.sprTCS_Sheet1.Columns.Get(4).Label = "Amount claimed this year"
        Me.sprTCS_Sheet1.Columns.Get(5).Label = "Amount claimed in the hands of spouse"
        Me.sprTCS_Sheet1.Columns.Get(0).Visible = False
        Me.txtAssetLiability.Name = "txtAssetLiability"
        Me.Label135.AutoSize = True
        Me.Label135.Name = "Label135"
        Me.txtTotalAsset.Name = "txtTotalAsset"
        Me.Label134.AutoSize = True
        Me.Label134.Name = "Label134"
        Me.txtVehicles.Name = "txtVehicles"
        Me.Label133.AutoSize = True
        Me.Label133.Name = "Label133"
        Me.txtJewellery.Name = "txtJewellery"
        Me.Label132.AutoSize = True
        Me.Label132.Name = "Label132"
        Me.txtCashInHand.Name = "txtCashInHand"
        Me.Label131.AutoSize = True
        Me.Label131.Name = "Label131"
        Me.Label130.AutoSize = True
        Me.Label130.Name = "Label130"
        Me.txtBuilding.Name = "txtBuilding"
        Me.txtLand.Name = "txtLand"
        Me.Label129.AutoSize = True
        Me.Label129.Name = "Label129"
        Me.Label128.AutoSize = True
        Me.Label128.Name = "Label128"
        Me.Label127.AutoSize = True
        Me.Label127.Name = "Label127"
        Me.Label126.AutoSize = True
        Me.Label126.Name = "Label126"
        Me.Label125.AutoSize = True
        Me.Label125.Name = "Label125"
        Me.Label102.AutoSize = True
        Me.Label102.Name = "Label102"
        Me.pnlLayout.Controls.Add(Me.Label25)
        Me.pnlLayout.Controls.Add(Me.Label36)
        Me.pnlLayout.Controls.Add(Me.txtAadhaar)
        Me.pnlLayout.Controls.Add(Me.Label35)
        Me.pnlLayout.Controls.Add(Me.cboAadhaar)
        Me.pnlLayout.Controls.Add(Me.Label34)
        Me.pnlLayout.Controls.Add(Me.mskNoticeDate)
        Me.pnlLayout.Controls.Add(Me.Label33)
        Me.pnlLayout.Controls.Add(Me.mskDateOfOriginalReturn)
        Me.pnlLayout.Controls.Add(Me.Label32)
        Me.pnlLayout.Controls.Add(Me.txtOriginalReceiptNo)
        Me.pnlLayout.Controls.Add(Me.Label31)
        Me.pnlLayout.Controls.Add(Me.txtTaxAfterRebate)
        Me.pnlLayout.Controls.Add(Me.Label75)
        Me.pnlLayout.Controls.Add(Me.Label74)
        Me.pnlLayout.Controls.Add(Me.txtRebate87A)
        Me.pnlLayout.Controls.Add(Me.Label73)
        Me.pnlLayout.Controls.Add(Me.txtTaxPayableOnTotalIncome)
        Me.pnlLayout.Controls.Add(Me.Label72)
        Me.pnlLayout.Controls.Add(Me.Label71)
        Me.pnlLayout.Controls.Add(Me.Label70)
        Me.pnlLayout.Controls.Add(Me.txtTaxableIncome)
        Me.pnlLayout.Controls.Add(Me.Label69)
        Me.pnlLayout.Controls.Add(Me.Label68)
        Me.pnlLayout.Controls.Add(Me.txtTotalDeduction)
        Me.pnlLayout.Controls.Add(Me.Label66)
        Me.pnlLayout.Controls.Add(Me.Label65)
        Me.pnlLayout.Controls.Add(Me.txtNoOfBankAccount)
        Me.pnlLayout.Controls.Add(Me.Label106)
        Me.pnlLayout.Controls.Add(Me.Label105)
        Me.pnlLayout.Controls.Add(Me.txtExemptIncome)
        Me.pnlLayout.Controls.Add(Me.Label104)
        Me.pnlLayout.Controls.Add(Me.Label103)
        Me.pnlLayout.Controls.Add(Me.txtRefund)
        Me.pnlLayout.Controls.Add(Me.Label98)
        Me.pnlLayout.Controls.Add(Me.Label97)
        Me.pnlLayout.Controls.Add(Me.txtTotalPayable)
        Me.pnlLayout.Controls.Add(Me.Label96)
        Me.pnlLayout.Controls.Add(Me.Label95)
        Me.pnlLayout.Controls.Add(Me.txtTotalTaxesPaid)
        Me.pnlLayout.Controls.Add(Me.Label94)
        Me.pnlLayout.Controls.Add(Me.Label93)
        Me.pnlLayout.Controls.Add(Me.txtTotalTDSClaimed)
        Me.pnlLayout.Controls.Add(Me.Label92)
        Me.pnlLayout.Controls.Add(Me.txtTotalSATax)
        Me.pnlLayout.Controls.Add(Me.Label91)
        Me.pnlLayout.Controls.Add(Me.txtTotalAdvTax)
        Me.pnlLayout.Controls.Add(Me.Label90)
        Me.pnlLayout.Controls.Add(Me.txtTotalTaxAndInterest)
        Me.pnlLayout.Controls.Add(Me.Label89)
        Me.pnlLayout.Controls.Add(Me.Label88)
        Me.pnlLayout.Controls.Add(Me.txt234C)
        Me.pnlLayout.Controls.Add(Me.Label87)
        Me.pnlLayout.Controls.Add(Me.txt234B)
        Me.pnlLayout.Controls.Add(Me.Label86)
        Me.pnlLayout.Controls.Add(Me.txt234A)
        Me.pnlLayout.Controls.Add(Me.Label85)
        Me.pnlLayout.Controls.Add(Me.txtTaxAfterRelief)
        Me.pnlLayout.Controls.Add(Me.Label84)
        Me.pnlLayout.Controls.Add(Me.Label80)
        Me.pnlLayout.Controls.Add(Me.txtRelief)
        Me.pnlLayout.Controls.Add(Me.txtTotalTaxSCCess)
        Me.pnlLayout.Controls.Add(Me.Label83)
        Me.pnlLayout.Controls.Add(Me.Label82)
        Me.pnlLayout.Controls.Add(Me.Label81)
        Me.pnlLayout.Controls.Add(Me.txtCess)
        Me.pnlLayout.Controls.Add(Me.Label79)
        Me.pnlLayout.Controls.Add(Me.Label78)
        Me.pnlLayout.Controls.Add(Me.txtSurcharge)
        Me.pnlLayout.Controls.Add(Me.Label77)
        Me.pnlLayout.Controls.Add(Me.Label76)
        Me.pnlLayout.Controls.Add(Me.Label121)
        Me.pnlLayout.Controls.Add(Me.txtTotalTDS1)
        Me.pnlLayout.Controls.Add(Me.Label120)
        Me.pnlLayout.Controls.Add(Me.sprTDS1)
        Me.pnlLayout.Controls.Add(Me.Label119)
        Me.pnlLayout.Controls.Add(Me.txtSATotal)
        Me.pnlLayout.Controls.Add(Me.Label118)
        Me.pnlLayout.Controls.Add(Me.txtAdvTotal)
        Me.pnlLayout.Controls.Add(Me.Label117)
        Me.pnlLayout.Controls.Add(Me.sprIT)
        Me.pnlLayout.Controls.Add(Me.Label116)
        Me.pnlLayout.Controls.Add(Me.sprBA)
        Me.pnlLayout.Controls.Add(Me.txtTRPAmtPaid)
        Me.pnlLayout.Controls.Add(Me.Label115)
        Me.pnlLayout.Controls.Add(Me.txtTRPPin)
        Me.pnlLayout.Controls.Add(Me.Label114)
        Me.pnlLayout.Controls.Add(Me.txtTRPName)
        Me.pnlLayout.Controls.Add(Me.Label113)
        Me.pnlLayout.Controls.Add(Me.Label112)
        Me.pnlLayout.Controls.Add(Me.mskDate)
        Me.pnlLayout.Controls.Add(Me.Label111)
        Me.pnlLayout.Controls.Add(Me.txtPlace)
        Me.pnlLayout.Controls.Add(Me.Label110)
        Me.pnlLayout.Controls.Add(Me.txtSonDaughter)
        Me.pnlLayout.Controls.Add(Me.Label109)
        Me.pnlLayout.Controls.Add(Me.txtVerName)
        Me.pnlLayout.Controls.Add(Me.Label108)
        Me.pnlLayout.Controls.Add(Me.Label107)
        Me.pnlLayout.Controls.Add(Me.sprTDS2)
        Me.pnlLayout.Controls.Add(Me.txtTotalTDS2)
        Me.pnlLayout.Controls.Add(Me.Label122)
        Me.pnlLayout.Controls.Add(Me.btnFillFromMaster)
        Me.pnlLayout.Controls.Add(Me.txtOtherExempt)
        Me.pnlLayout.Controls.Add(Me.Label124)
        Me.pnlLayout.Controls.Add(Me.Label123)
        Me.pnlLayout.Controls.Add(Me.txtAgriExempt)
        Me.pnlLayout.Controls.Add(Me.Label28)
        Me.pnlLayout.Controls.Add(Me.cboResStatus)
        Me.pnlLayout.Controls.Add(Me.txtSpousePAN)
        Me.pnlLayout.Controls.Add(Me.Label30)
        Me.pnlLayout.Controls.Add(Me.txt80U)
        Me.pnlLayout.Controls.Add(Me.Label64)
        Me.pnlLayout.Controls.Add(Me.txt80TTA)
        Me.pnlLayout.Controls.Add(Me.txt80QQB)
        Me.pnlLayout.Controls.Add(Me.Label63)
        Me.pnlLayout.Controls.Add(Me.Label62)
        Me.pnlLayout.Controls.Add(Me.txt80RRB)
        Me.pnlLayout.Controls.Add(Me.Label61)
        Me.pnlLayout.Controls.Add(Me.txt80GGC)
        Me.pnlLayout.Controls.Add(Me.Label60)
        Me.pnlLayout.Controls.Add(Me.txt80GGA)
        Me.pnlLayout.Controls.Add(Me.Label59)
        Me.pnlLayout.Controls.Add(Me.txt80GG)
        Me.pnlLayout.Controls.Add(Me.Label58)
        Me.pnlLayout.Controls.Add(Me.txt80G)
        Me.pnlLayout.Controls.Add(Me.Label57)
        Me.pnlLayout.Controls.Add(Me.txt80EE)
        Me.pnlLayout.Controls.Add(Me.lbl80EE)
        Me.pnlLayout.Controls.Add(Me.txt80E)
        Me.pnlLayout.Controls.Add(Me.Label55)
        Me.pnlLayout.Controls.Add(Me.txt80DDB)
        Me.pnlLayout.Controls.Add(Me.Label54)
        Me.pnlLayout.Controls.Add(Me.txt80DD)
        Me.pnlLayout.Controls.Add(Me.txt80D)
        Me.pnlLayout.Controls.Add(Me.Label53)
        Me.pnlLayout.Controls.Add(Me.Label52)
        Me.pnlLayout.Controls.Add(Me.txt80CCG)
        Me.pnlLayout.Controls.Add(Me.Label51)
        Me.pnlLayout.Controls.Add(Me.txt80CCD2)
        Me.pnlLayout.Controls.Add(Me.Label50)
        Me.pnlLayout.Controls.Add(Me.txt80CCD1)
        Me.pnlLayout.Controls.Add(Me.Label49)
        Me.pnlLayout.Controls.Add(Me.txt80CCC)
        Me.pnlLayout.Controls.Add(Me.Label48)
        Me.pnlLayout.Controls.Add(Me.txt80C)
        Me.pnlLayout.Controls.Add(Me.Label47)
        Me.pnlLayout.Controls.Add(Me.Label46)
        Me.pnlLayout.Controls.Add(Me.txtGrossTotalIncome)
        Me.pnlLayout.Controls.Add(Me.Label45)
        Me.pnlLayout.Controls.Add(Me.Label44)
        Me.pnlLayout.Controls.Add(Me.txtOtherIncome)
        Me.pnlLayout.Controls.Add(Me.Label43)
        Me.pnlLayout.Controls.Add(Me.Label42)
        Me.pnlLayout.Controls.Add(Me.Label41)
        Me.pnlLayout.Controls.Add(Me.Label40)
        Me.pnlLayout.Controls.Add(Me.txtHPIncome)
        Me.pnlLayout.Controls.Add(Me.radLetOut)
        Me.pnlLayout.Controls.Add(Me.radSelfOccupied)
        Me.pnlLayout.Controls.Add(Me.Label39)
        Me.pnlLayout.Controls.Add(Me.txtSalIncome)
        Me.pnlLayout.Controls.Add(Me.Label38)
        Me.pnlLayout.Controls.Add(Me.Label37)
        Me.pnlLayout.Controls.Add(Me.btnSave)
        Me.pnlLayout.Controls.Add(Me.btnPreview)
        Me.pnlLayout.Controls.Add(Me.btnNonEReturnAck)
        Me.pnlLayout.Controls.Add(Me.btnClose)
        Me.pnlLayout.Controls.Add(Me.lblAssesseeNo)
        Me.pnlLayout.Controls.Add(Me.lblAY)
        Me.pnlLayout.Controls.Add(Me.Label2)
        Me.pnlLayout.Controls.Add(Me.Label3)
        Me.pnlLayout.Controls.Add(Me.Label1)
        Me.pnlLayout.Controls.Add(Me.cboReturnType)
        Me.pnlLayout.Controls.Add(Me.Label4)
        Me.pnlLayout.Controls.Add(Me.Label17)
        Me.pnlLayout.Controls.Add(Me.txtCity)
        Me.pnlLayout.Controls.Add(Me.Label16)
        Me.pnlLayout.Controls.Add(Me.txtArea)
        Me.pnlLayout.Controls.Add(Me.Label15)
        Me.pnlLayout.Controls.Add(Me.txtRoad)
        Me.pnlLayout.Controls.Add(Me.Label14)
        Me.pnlLayout.Controls.Add(Me.txtPremises)
        Me.pnlLayout.Controls.Add(Me.Label13)
        Me.pnlLayout.Controls.Add(Me.txtFlat)
        Me.pnlLayout.Controls.Add(Me.Label12)
        Me.pnlLayout.Controls.Add(Me.txtWard)
        Me.pnlLayout.Controls.Add(Me.Label11)
        Me.pnlLayout.Controls.Add(Me.mskDOB)
        Me.pnlLayout.Controls.Add(Me.Label10)
        Me.pnlLayout.Controls.Add(Me.cboSex)
        Me.pnlLayout.Controls.Add(Me.Label9)
        Me.pnlLayout.Controls.Add(Me.txtPAN)
        Me.pnlLayout.Controls.Add(Me.Label8)
        Me.pnlLayout.Controls.Add(Me.txtLastName)
        Me.pnlLayout.Controls.Add(Me.Label7)
        Me.pnlLayout.Controls.Add(Me.txtMiddleName)
        Me.pnlLayout.Controls.Add(Me.Label6)
        Me.pnlLayout.Controls.Add(Me.txtFirstName)
        Me.pnlLayout.Controls.Add(Me.Label5)
        Me.pnlLayout.Controls.Add(Me.Label27)
        Me.pnlLayout.Controls.Add(Me.cboTaxStatus)
        Me.pnlLayout.Controls.Add(Me.Label26)
        Me.pnlLayout.Controls.Add(Me.cboEmployerCategory)
        Me.pnlLayout.Controls.Add(Me.Label24)
        Me.pnlLayout.Controls.Add(Me.txtMobile2)
        Me.pnlLayout.Controls.Add(Me.Label23)
        Me.pnlLayout.Controls.Add(Me.txtMobile1)
        Me.pnlLayout.Controls.Add(Me.Label22)
        Me.pnlLayout.Controls.Add(Me.txtPhone)
        Me.pnlLayout.Controls.Add(Me.txtSTD)
        Me.pnlLayout.Controls.Add(Me.Label21)
        Me.pnlLayout.Controls.Add(Me.txtEmail)
        Me.pnlLayout.Controls.Add(Me.Label20)
        Me.pnlLayout.Controls.Add(Me.txtPIN)
        Me.pnlLayout.Controls.Add(Me.Label19)
        Me.pnlLayout.Controls.Add(Me.txtCountry)
        Me.pnlLayout.Controls.Add(Me.Label18)
        Me.pnlLayout.Controls.Add(Me.cboState)
        Me.pnlLayout.Controls.Add(Me.cbo5A)
        Me.pnlLayout.Controls.Add(Me.Label29)
        Me.pnlLayout.Controls.Add(Me.cboRetCode)
        Me.pnlLayout.Controls.Add(Me.Label99)
        Me.pnlLayout.Controls.Add(Me.txt80CCD1B)
        Me.pnlLayout.Controls.Add(Me.Label56)
        Me.pnlLayout.Controls.Add(Me.Label67)
        Me.pnlLayout.Controls.Add(Me.txtTotalTCSClaimed)
        Me.pnlLayout.Controls.Add(Me.Label101)
        Me.pnlLayout.Controls.Add(Me.txtTotalTCS)
        Me.pnlLayout.Controls.Add(Me.Label100)
        Me.pnlLayout.Controls.Add(Me.sprTCS)
        Me.pnlLayout.Controls.Add(Me.txtAssetLiability)
        Me.pnlLayout.Controls.Add(Me.Label135)
        Me.pnlLayout.Controls.Add(Me.txtTotalAsset)
        Me.pnlLayout.Controls.Add(Me.Label134)
        Me.pnlLayout.Controls.Add(Me.txtVehicles)
        Me.pnlLayout.Controls.Add(Me.Label133)
        Me.pnlLayout.Controls.Add(Me.txtJewellery)
        Me.pnlLayout.Controls.Add(Me.Label132)
        Me.pnlLayout.Controls.Add(Me.txtCashInHand)
        Me.pnlLayout.Controls.Add(Me.Label131)
        Me.pnlLayout.Controls.Add(Me.Label130)
        Me.pnlLayout.Controls.Add(Me.txtBuilding)
        Me.pnlLayout.Controls.Add(Me.txtLand)
        Me.pnlLayout.Controls.Add(Me.Label129)
        Me.pnlLayout.Controls.Add(Me.Label128)
        Me.pnlLayout.Controls.Add(Me.Label127)
        Me.pnlLayout.Controls.Add(Me.Label126)
        Me.pnlLayout.Controls.Add(Me.Label125)
        Me.pnlLayout.Controls.Add(Me.Label102)
        Me.pnlLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLayout.AutoScroll = True
        Me.pnlLayout.Name = "pnlLayout"
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.pnlLayout)
        Me.Name = "frmITR1"
        Me.Text = "ITR 1"
        Me.ResumeLayout(False)
    End Sub

End Class
