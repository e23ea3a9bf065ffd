' The form came without its layout code: the plainest layout with the controls its code uses,
' one after another in a scrolling panel (tab pages stay empty; menu items stand outside any strip).
Partial Class FrmForm15GOld

    Friend WithEvents pnlLayout As System.Windows.Forms.FlowLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtEstimatedTotalIncomeFromSources = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtJurisdictional = New System.Windows.Forms.TextBox()
        Me.txtETotalIncome = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.chkShedule5 = New System.Windows.Forms.CheckBox()
        Me.chkShedule2 = New System.Windows.Forms.CheckBox()
        Me.chkShedule3 = New System.Windows.Forms.CheckBox()
        Me.chkShedule4 = New System.Windows.Forms.CheckBox()
        Me.chkShedule1 = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboSchedule = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.frScheduleI = New System.Windows.Forms.GroupBox()
        Me.sprShares = New FarPoint.Win.Spread.FpSpread()
        Me.sprShares_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtFaceValueTotal = New System.Windows.Forms.TextBox()
        Me.cmdPrintSchedule1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtAssessementYear2 = New System.Windows.Forms.TextBox()
        Me.txtPreviousyear = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtAssessementyearD = New System.Windows.Forms.TextBox()
        Me.txtEndingYear = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txtplace = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtNameOfPerson = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label52 = New Windows.Forms.Label()
        Me.cmbStatus2 = New Windows.Forms.ComboBox()
        Me.Label54 = New Windows.Forms.Label()
        Me.txtEmail2 = New Windows.Forms.TextBox()
        Me.Label53 = New Windows.Forms.Label()
        Me.txtAmountOfIncome = New Windows.Forms.TextBox()
        Me.Label55 = New Windows.Forms.Label()
        Me.txtPanOfPerson = New Windows.Forms.TextBox()
        Me.Label56 = New Windows.Forms.Label()
        Me.txtmobile2 = New Windows.Forms.TextBox()
        Me.Label60 = New Windows.Forms.Label()
        Me.Label59 = New Windows.Forms.Label()
        Me.txtSTD2 = New Windows.Forms.TextBox()
        Me.txtTelephone2 = New Windows.Forms.TextBox()
        Me.Label58 = New Windows.Forms.Label()
        Me.txtTANOfPerson = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtperiod = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtDateofdeclaration = New System.Windows.Forms.MaskedTextBox()
        Me.txtcom2 = New System.Windows.Forms.TextBox()
        Me.txtaccountnumber = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtDate2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtplace2 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtdateofdeclaration2 = New System.Windows.Forms.MaskedTextBox()
        Me.txtDateofIncomecredited = New System.Windows.Forms.MaskedTextBox()
        Me.frScheduleIII = New System.Windows.Forms.GroupBox()
        Me.txtSumsAmtTotal = New System.Windows.Forms.TextBox()
        Me.cmdPrintSchedule3 = New System.Windows.Forms.Button()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.sprSums = New FarPoint.Win.Spread.FpSpread()
        Me.sprSums_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.frScheduleIV = New System.Windows.Forms.GroupBox()
        Me.txtUnitsIncomeTotal = New System.Windows.Forms.TextBox()
        Me.cmdPrintSchedule4 = New System.Windows.Forms.Button()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.sprUnits = New FarPoint.Win.Spread.FpSpread()
        Me.sprUnits_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.frScheduleII = New System.Windows.Forms.GroupBox()
        Me.txtSecuritiesAmtTotal = New System.Windows.Forms.TextBox()
        Me.cmdPrintSchedule2 = New System.Windows.Forms.Button()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.sprSecurities = New FarPoint.Win.Spread.FpSpread()
        Me.sprSecurities_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.frScheduleV = New System.Windows.Forms.GroupBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.SprAccount = New FarPoint.Win.Spread.FpSpread()
        Me.SprAccount_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtAccountsAmtTotal = New System.Windows.Forms.TextBox()
        Me.cmdPrintSchedule5 = New System.Windows.Forms.Button()
        Me.lblID = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label1 = New Label()
        Me.Label106 = New Label()
        Me.Label3 = New Label()
        Me.chkPrintSchedule = New CheckBox()
        Me.chkCorporate = New CheckBox()
        Me.Label4 = New Label()
        Me.cboSavedList = New ComboBox()
        Me.optDeducteDetails = New RadioButton()
        Me.optAssesseeIndex = New RadioButton()
        Me.tab15G = New TabControl()
        Me.TabPage1 = New TabPage()
        Me.TabPage2 = New TabPage()
        Me.TabPage3 = New TabPage()
        Me.Label5 = New Label()
        Me.txtPAN = New TextBox()
        Me.Label6 = New Label()
        Me.txtPIN = New TextBox()
        Me.Label10 = New Label()
        Me.txtEmail = New TextBox()
        Me.Label9 = New Label()
        Me.txtFlat = New TextBox()
        Me.Label8 = New Label()
        Me.txtArea = New TextBox()
        Me.Label7 = New Label()
        Me.cmbStatus = New ComboBox()
        Me.txtPresentWard = New TextBox()
        Me.Label11 = New Label()
        Me.Label12 = New Label()
        Me.txtNameOfBusiness = New TextBox()
        Me.Label13 = New Label()
        Me.txtWard = New TextBox()
        Me.Label14 = New Label()
        Me.cmbState = New ComboBox()
        Me.txtLastAssessement = New TextBox()
        Me.Label15 = New Label()
        Me.Label16 = New Label()
        Me.txtSTD = New TextBox()
        Me.Label17 = New Label()
        Me.txtMobile = New TextBox()
        Me.Label18 = New Label()
        Me.txtCity = New TextBox()
        Me.Label19 = New Label()
        Me.txtTelephone = New TextBox()
        Me.Label20 = New Label()
        Me.txtPremises = New TextBox()
        Me.Label21 = New Label()
        Me.txtRoad = New TextBox()
        Me.Label22 = New Label()
        Me.txtresi = New TextBox()
        Me.Label23 = New Label()
        Me.Label29 = New Label()
        Me.txtPAONo = New TextBox()
        Me.txtPRangeCode = New TextBox()
        Me.txtPAOType = New TextBox()
        Me.txtPAOCode = New TextBox()
        Me.Label28 = New Label()
        Me.txtAONo = New TextBox()
        Me.txtRangeCode = New TextBox()
        Me.txtAOType = New TextBox()
        Me.txtAOCode = New TextBox()
        Me.Label24 = New Label()
        Me.Label25 = New Label()
        Me.Label26 = New Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDeleteForm = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cboNameOfAssessee = New System.Windows.Forms.ComboBox()
        Me.lblAY = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNameOfAssessee = New System.Windows.Forms.TextBox()
        Me.Label82 = New Label()
        Me.pnlLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        Me.Label27.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.txtEstimatedTotalIncomeFromSources.Name = "txtEstimatedTotalIncomeFromSources"
        Me.Label30.AutoSize = True
        Me.Label30.Name = "Label30"
        Me.txtJurisdictional.Name = "txtJurisdictional"
        Me.txtETotalIncome.Name = "txtETotalIncome"
        Me.Label31.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.chkShedule5.Text = "Shedule5"
        Me.chkShedule5.AutoSize = True
        Me.chkShedule5.Name = "chkShedule5"
        Me.chkShedule2.Text = "Shedule2"
        Me.chkShedule2.AutoSize = True
        Me.chkShedule2.Name = "chkShedule2"
        Me.chkShedule3.Text = "Shedule3"
        Me.chkShedule3.AutoSize = True
        Me.chkShedule3.Name = "chkShedule3"
        Me.chkShedule4.Text = "Shedule4"
        Me.chkShedule4.AutoSize = True
        Me.chkShedule4.Name = "chkShedule4"
        Me.chkShedule1.Text = "Shedule1"
        Me.chkShedule1.AutoSize = True
        Me.chkShedule1.Name = "chkShedule1"
        Me.Label32.AutoSize = True
        Me.Label32.Name = "Label32"
        Me.Label37.AutoSize = True
        Me.Label37.Name = "Label37"
        Me.Label36.AutoSize = True
        Me.Label36.Name = "Label36"
        Me.Label35.AutoSize = True
        Me.Label35.Name = "Label35"
        Me.Label34.AutoSize = True
        Me.Label34.Name = "Label34"
        Me.Label33.AutoSize = True
        Me.Label33.Name = "Label33"
        Me.cboSchedule.Items.AddRange(New Object() {"Schedule I", "Schedule II", "Schedule III", "Schedule IV", "Schedule V"})
        Me.cboSchedule.Name = "cboSchedule"
        Me.Label38.AutoSize = True
        Me.Label38.Name = "Label38"
        Me.frScheduleI.Name = "frScheduleI"
        Me.sprShares.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprShares_Sheet1})
        Me.sprShares.Size = New System.Drawing.Size(900, 220)
        Me.sprShares.Name = "sprShares"
        Me.Label39.AutoSize = True
        Me.Label39.Name = "Label39"
        Me.txtFaceValueTotal.Name = "txtFaceValueTotal"
        Me.cmdPrintSchedule1.Text = "PrintSchedule1"
        Me.cmdPrintSchedule1.Name = "cmdPrintSchedule1"
        Me.GroupBox2.Name = "GroupBox2"
        Me.txtName.Name = "txtName"
        Me.Label40.AutoSize = True
        Me.Label40.Name = "Label40"
        Me.Label44.AutoSize = True
        Me.Label44.Name = "Label44"
        Me.Label43.AutoSize = True
        Me.Label43.Name = "Label43"
        Me.Label42.AutoSize = True
        Me.Label42.Name = "Label42"
        Me.Label41.AutoSize = True
        Me.Label41.Name = "Label41"
        Me.Label49.AutoSize = True
        Me.Label49.Name = "Label49"
        Me.txtAssessementYear2.Name = "txtAssessementYear2"
        Me.txtPreviousyear.Name = "txtPreviousyear"
        Me.Label48.AutoSize = True
        Me.Label48.Name = "Label48"
        Me.Label47.AutoSize = True
        Me.Label47.Name = "Label47"
        Me.Label46.AutoSize = True
        Me.Label46.Name = "Label46"
        Me.Label45.AutoSize = True
        Me.Label45.Name = "Label45"
        Me.txtAssessementyearD.Name = "txtAssessementyearD"
        Me.txtEndingYear.Name = "txtEndingYear"
        Me.txtDate.Name = "txtDate"
        Me.Label101.AutoSize = True
        Me.Label101.Name = "Label101"
        Me.txtplace.Name = "txtplace"
        Me.Label102.AutoSize = True
        Me.Label102.Name = "Label102"
        Me.Label50.AutoSize = True
        Me.Label50.Name = "Label50"
        Me.Label51.AutoSize = True
        Me.Label51.Name = "Label51"
        Me.txtNameOfPerson.Name = "txtNameOfPerson"
        Me.txtAddress.Name = "txtAddress"
        Me.Label52.AutoSize = True
        Me.Label52.Name = "Label52"
        Me.cmbStatus2.Name = "cmbStatus2"
        Me.Label54.AutoSize = True
        Me.Label54.Name = "Label54"
        Me.txtEmail2.Name = "txtEmail2"
        Me.Label53.AutoSize = True
        Me.Label53.Name = "Label53"
        Me.txtAmountOfIncome.Name = "txtAmountOfIncome"
        Me.Label55.AutoSize = True
        Me.Label55.Name = "Label55"
        Me.txtPanOfPerson.Name = "txtPanOfPerson"
        Me.Label56.AutoSize = True
        Me.Label56.Name = "Label56"
        Me.txtmobile2.Name = "txtmobile2"
        Me.Label60.AutoSize = True
        Me.Label60.Name = "Label60"
        Me.Label59.AutoSize = True
        Me.Label59.Name = "Label59"
        Me.txtSTD2.Name = "txtSTD2"
        Me.txtTelephone2.Name = "txtTelephone2"
        Me.Label58.AutoSize = True
        Me.Label58.Name = "Label58"
        Me.txtTANOfPerson.Name = "txtTANOfPerson"
        Me.Label57.AutoSize = True
        Me.Label57.Name = "Label57"
        Me.txtperiod.Name = "txtperiod"
        Me.Label61.AutoSize = True
        Me.Label61.Name = "Label61"
        Me.txtDateofdeclaration.Name = "txtDateofdeclaration"
        Me.txtcom2.Name = "txtcom2"
        Me.txtaccountnumber.Name = "txtaccountnumber"
        Me.Label65.AutoSize = True
        Me.Label65.Name = "Label65"
        Me.Label64.AutoSize = True
        Me.Label64.Name = "Label64"
        Me.Label63.AutoSize = True
        Me.Label63.Name = "Label63"
        Me.Label62.AutoSize = True
        Me.Label62.Name = "Label62"
        Me.Label75.AutoSize = True
        Me.Label75.Name = "Label75"
        Me.Label74.AutoSize = True
        Me.Label74.Name = "Label74"
        Me.Label73.AutoSize = True
        Me.Label73.Name = "Label73"
        Me.Label72.AutoSize = True
        Me.Label72.Name = "Label72"
        Me.Label70.AutoSize = True
        Me.Label70.Name = "Label70"
        Me.Label69.AutoSize = True
        Me.Label69.Name = "Label69"
        Me.Label68.AutoSize = True
        Me.Label68.Name = "Label68"
        Me.txtDate2.Name = "txtDate2"
        Me.Label66.AutoSize = True
        Me.Label66.Name = "Label66"
        Me.txtplace2.Name = "txtplace2"
        Me.Label67.AutoSize = True
        Me.Label67.Name = "Label67"
        Me.Label76.AutoSize = True
        Me.Label76.Name = "Label76"
        Me.txtdateofdeclaration2.Name = "txtdateofdeclaration2"
        Me.txtDateofIncomecredited.Name = "txtDateofIncomecredited"
        Me.frScheduleIII.Name = "frScheduleIII"
        Me.txtSumsAmtTotal.Name = "txtSumsAmtTotal"
        Me.cmdPrintSchedule3.Text = "PrintSchedule3"
        Me.cmdPrintSchedule3.Name = "cmdPrintSchedule3"
        Me.Label71.AutoSize = True
        Me.Label71.Name = "Label71"
        Me.sprSums.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSums_Sheet1})
        Me.sprSums.Size = New System.Drawing.Size(900, 220)
        Me.sprSums.Name = "sprSums"
        Me.Label77.AutoSize = True
        Me.Label77.Name = "Label77"
        Me.frScheduleIV.Name = "frScheduleIV"
        Me.txtUnitsIncomeTotal.Name = "txtUnitsIncomeTotal"
        Me.cmdPrintSchedule4.Text = "PrintSchedule4"
        Me.cmdPrintSchedule4.Name = "cmdPrintSchedule4"
        Me.Label78.AutoSize = True
        Me.Label78.Name = "Label78"
        Me.sprUnits.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprUnits_Sheet1})
        Me.sprUnits.Size = New System.Drawing.Size(900, 220)
        Me.sprUnits.Name = "sprUnits"
        Me.frScheduleII.Name = "frScheduleII"
        Me.txtSecuritiesAmtTotal.Name = "txtSecuritiesAmtTotal"
        Me.cmdPrintSchedule2.Text = "PrintSchedule2"
        Me.cmdPrintSchedule2.Name = "cmdPrintSchedule2"
        Me.Label79.AutoSize = True
        Me.Label79.Name = "Label79"
        Me.sprSecurities.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSecurities_Sheet1})
        Me.sprSecurities.Size = New System.Drawing.Size(900, 220)
        Me.sprSecurities.Name = "sprSecurities"
        Me.frScheduleV.Name = "frScheduleV"
        Me.Label80.AutoSize = True
        Me.Label80.Name = "Label80"
        Me.SprAccount.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprAccount_Sheet1})
        Me.SprAccount.Size = New System.Drawing.Size(900, 220)
        Me.SprAccount.Name = "SprAccount"
        Me.txtAccountsAmtTotal.Name = "txtAccountsAmtTotal"
        Me.cmdPrintSchedule5.Text = "PrintSchedule5"
        Me.cmdPrintSchedule5.Name = "cmdPrintSchedule5"
        Me.lblID.AutoSize = True
        Me.lblID.Name = "lblID"
        Me.Panel1.Name = "Panel1"
        Me.GroupBox1.Name = "GroupBox1"
        Me.txtTop.Name = "txtTop"
        Me.txtLeft.Name = "txtLeft"
        Me.Label81.AutoSize = True
        Me.Label81.Name = "Label81"
        Me.Label88.AutoSize = True
        Me.Label88.Name = "Label88"
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblFY.AutoSize = True
        Me.lblFY.Name = "lblFY"
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label106.AutoSize = True
        Me.Label106.Name = "Label106"
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.chkPrintSchedule.Text = "PrintSchedule"
        Me.chkPrintSchedule.AutoSize = True
        Me.chkPrintSchedule.Name = "chkPrintSchedule"
        Me.chkCorporate.Text = "Corporate"
        Me.chkCorporate.AutoSize = True
        Me.chkCorporate.Name = "chkCorporate"
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.cboSavedList.Name = "cboSavedList"
        Me.optDeducteDetails.Text = "DeducteDetails"
        Me.optDeducteDetails.AutoSize = True
        Me.optDeducteDetails.Name = "optDeducteDetails"
        Me.optAssesseeIndex.Text = "AssesseeIndex"
        Me.optAssesseeIndex.AutoSize = True
        Me.optAssesseeIndex.Name = "optAssesseeIndex"
        Me.tab15G.Size = New System.Drawing.Size(900, 40)
        Me.tab15G.Name = "tab15G"
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage3.Name = "TabPage3"
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.txtPAN.Name = "txtPAN"
        Me.Label6.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.txtPIN.Name = "txtPIN"
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.txtEmail.Name = "txtEmail"
        Me.Label9.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.txtFlat.Name = "txtFlat"
        Me.Label8.AutoSize = True
        Me.Label8.Name = "Label8"
        Me.txtArea.Name = "txtArea"
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.cmbStatus.Name = "cmbStatus"
        Me.txtPresentWard.Name = "txtPresentWard"
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.txtNameOfBusiness.Name = "txtNameOfBusiness"
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.txtWard.Name = "txtWard"
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.cmbState.Name = "cmbState"
        Me.txtLastAssessement.Name = "txtLastAssessement"
        Me.Label15.AutoSize = True
        Me.Label15.Name = "Label15"
        Me.Label16.AutoSize = True
        Me.Label16.Name = "Label16"
        Me.txtSTD.Name = "txtSTD"
        Me.Label17.AutoSize = True
        Me.Label17.Name = "Label17"
        Me.txtMobile.Name = "txtMobile"
        Me.Label18.AutoSize = True
        Me.Label18.Name = "Label18"
        Me.txtCity.Name = "txtCity"
        Me.Label19.AutoSize = True
        Me.Label19.Name = "Label19"
        Me.txtTelephone.Name = "txtTelephone"
        Me.Label20.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.txtPremises.Name = "txtPremises"
        Me.Label21.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.txtRoad.Name = "txtRoad"
        Me.Label22.AutoSize = True
        Me.Label22.Name = "Label22"
        Me.txtresi.Name = "txtresi"
        Me.Label23.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.Label29.AutoSize = True
        Me.Label29.Name = "Label29"
        Me.txtPAONo.Name = "txtPAONo"
        Me.txtPRangeCode.Name = "txtPRangeCode"
        Me.txtPAOType.Name = "txtPAOType"
        Me.txtPAOCode.Name = "txtPAOCode"
        Me.Label28.AutoSize = True
        Me.Label28.Name = "Label28"
        Me.txtAONo.Name = "txtAONo"
        Me.txtRangeCode.Name = "txtRangeCode"
        Me.txtAOType.Name = "txtAOType"
        Me.txtAOCode.Name = "txtAOCode"
        Me.Label24.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.Label25.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.Label26.AutoSize = True
        Me.Label26.Name = "Label26"
        Me.btnNew.Text = "New"
        Me.btnNew.Name = "btnNew"
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.btnDeleteForm.Text = "DeleteForm"
        Me.btnDeleteForm.Name = "btnDeleteForm"
        Me.btnPrint.Text = "Print"
        Me.btnPrint.Name = "btnPrint"
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.Name = "btnPreview"
        Me.btnSave.Text = "Save"
        Me.btnSave.Name = "btnSave"
        Me.cboNameOfAssessee.Name = "cboNameOfAssessee"
        Me.lblAY.AutoSize = True
        Me.lblAY.Name = "lblAY"
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.txtNameOfAssessee.Name = "txtNameOfAssessee"
        Me.Label82.AutoSize = True
        Me.Label82.Name = "Label82"
        Me.tab15G.Controls.Add(Me.TabPage1)
        Me.tab15G.Controls.Add(Me.TabPage2)
        Me.tab15G.Controls.Add(Me.TabPage3)
        Me.pnlLayout.Controls.Add(Me.Label27)
        Me.pnlLayout.Controls.Add(Me.txtEstimatedTotalIncomeFromSources)
        Me.pnlLayout.Controls.Add(Me.Label30)
        Me.pnlLayout.Controls.Add(Me.txtJurisdictional)
        Me.pnlLayout.Controls.Add(Me.txtETotalIncome)
        Me.pnlLayout.Controls.Add(Me.Label31)
        Me.pnlLayout.Controls.Add(Me.chkShedule5)
        Me.pnlLayout.Controls.Add(Me.chkShedule2)
        Me.pnlLayout.Controls.Add(Me.chkShedule3)
        Me.pnlLayout.Controls.Add(Me.chkShedule4)
        Me.pnlLayout.Controls.Add(Me.chkShedule1)
        Me.pnlLayout.Controls.Add(Me.Label32)
        Me.pnlLayout.Controls.Add(Me.Label37)
        Me.pnlLayout.Controls.Add(Me.Label36)
        Me.pnlLayout.Controls.Add(Me.Label35)
        Me.pnlLayout.Controls.Add(Me.Label34)
        Me.pnlLayout.Controls.Add(Me.Label33)
        Me.pnlLayout.Controls.Add(Me.cboSchedule)
        Me.pnlLayout.Controls.Add(Me.Label38)
        Me.pnlLayout.Controls.Add(Me.sprShares)
        Me.pnlLayout.Controls.Add(Me.Label39)
        Me.pnlLayout.Controls.Add(Me.txtFaceValueTotal)
        Me.pnlLayout.Controls.Add(Me.cmdPrintSchedule1)
        Me.pnlLayout.Controls.Add(Me.txtName)
        Me.pnlLayout.Controls.Add(Me.Label40)
        Me.pnlLayout.Controls.Add(Me.Label44)
        Me.pnlLayout.Controls.Add(Me.Label43)
        Me.pnlLayout.Controls.Add(Me.Label42)
        Me.pnlLayout.Controls.Add(Me.Label41)
        Me.pnlLayout.Controls.Add(Me.Label49)
        Me.pnlLayout.Controls.Add(Me.txtAssessementYear2)
        Me.pnlLayout.Controls.Add(Me.txtPreviousyear)
        Me.pnlLayout.Controls.Add(Me.Label48)
        Me.pnlLayout.Controls.Add(Me.Label47)
        Me.pnlLayout.Controls.Add(Me.Label46)
        Me.pnlLayout.Controls.Add(Me.Label45)
        Me.pnlLayout.Controls.Add(Me.txtAssessementyearD)
        Me.pnlLayout.Controls.Add(Me.txtEndingYear)
        Me.pnlLayout.Controls.Add(Me.txtDate)
        Me.pnlLayout.Controls.Add(Me.Label101)
        Me.pnlLayout.Controls.Add(Me.txtplace)
        Me.pnlLayout.Controls.Add(Me.Label102)
        Me.pnlLayout.Controls.Add(Me.Label50)
        Me.pnlLayout.Controls.Add(Me.Label51)
        Me.pnlLayout.Controls.Add(Me.txtNameOfPerson)
        Me.pnlLayout.Controls.Add(Me.txtAddress)
        Me.pnlLayout.Controls.Add(Me.Label52)
        Me.pnlLayout.Controls.Add(Me.cmbStatus2)
        Me.pnlLayout.Controls.Add(Me.Label54)
        Me.pnlLayout.Controls.Add(Me.txtEmail2)
        Me.pnlLayout.Controls.Add(Me.Label53)
        Me.pnlLayout.Controls.Add(Me.txtAmountOfIncome)
        Me.pnlLayout.Controls.Add(Me.Label55)
        Me.pnlLayout.Controls.Add(Me.txtPanOfPerson)
        Me.pnlLayout.Controls.Add(Me.Label56)
        Me.pnlLayout.Controls.Add(Me.txtmobile2)
        Me.pnlLayout.Controls.Add(Me.Label60)
        Me.pnlLayout.Controls.Add(Me.Label59)
        Me.pnlLayout.Controls.Add(Me.txtSTD2)
        Me.pnlLayout.Controls.Add(Me.txtTelephone2)
        Me.pnlLayout.Controls.Add(Me.Label58)
        Me.pnlLayout.Controls.Add(Me.txtTANOfPerson)
        Me.pnlLayout.Controls.Add(Me.Label57)
        Me.pnlLayout.Controls.Add(Me.txtperiod)
        Me.pnlLayout.Controls.Add(Me.Label61)
        Me.pnlLayout.Controls.Add(Me.txtDateofdeclaration)
        Me.pnlLayout.Controls.Add(Me.txtcom2)
        Me.pnlLayout.Controls.Add(Me.txtaccountnumber)
        Me.pnlLayout.Controls.Add(Me.Label65)
        Me.pnlLayout.Controls.Add(Me.Label64)
        Me.pnlLayout.Controls.Add(Me.Label63)
        Me.pnlLayout.Controls.Add(Me.Label62)
        Me.pnlLayout.Controls.Add(Me.Label75)
        Me.pnlLayout.Controls.Add(Me.Label74)
        Me.pnlLayout.Controls.Add(Me.Label73)
        Me.pnlLayout.Controls.Add(Me.Label72)
        Me.pnlLayout.Controls.Add(Me.Label70)
        Me.pnlLayout.Controls.Add(Me.Label69)
        Me.pnlLayout.Controls.Add(Me.Label68)
        Me.pnlLayout.Controls.Add(Me.txtDate2)
        Me.pnlLayout.Controls.Add(Me.Label66)
        Me.pnlLayout.Controls.Add(Me.txtplace2)
        Me.pnlLayout.Controls.Add(Me.Label67)
        Me.pnlLayout.Controls.Add(Me.Label76)
        Me.pnlLayout.Controls.Add(Me.txtdateofdeclaration2)
        Me.pnlLayout.Controls.Add(Me.txtDateofIncomecredited)
        Me.pnlLayout.Controls.Add(Me.txtSumsAmtTotal)
        Me.pnlLayout.Controls.Add(Me.cmdPrintSchedule3)
        Me.pnlLayout.Controls.Add(Me.Label71)
        Me.pnlLayout.Controls.Add(Me.sprSums)
        Me.pnlLayout.Controls.Add(Me.Label77)
        Me.pnlLayout.Controls.Add(Me.txtUnitsIncomeTotal)
        Me.pnlLayout.Controls.Add(Me.cmdPrintSchedule4)
        Me.pnlLayout.Controls.Add(Me.Label78)
        Me.pnlLayout.Controls.Add(Me.sprUnits)
        Me.pnlLayout.Controls.Add(Me.txtSecuritiesAmtTotal)
        Me.pnlLayout.Controls.Add(Me.cmdPrintSchedule2)
        Me.pnlLayout.Controls.Add(Me.Label79)
        Me.pnlLayout.Controls.Add(Me.sprSecurities)
        Me.pnlLayout.Controls.Add(Me.Label80)
        Me.pnlLayout.Controls.Add(Me.SprAccount)
        Me.pnlLayout.Controls.Add(Me.txtAccountsAmtTotal)
        Me.pnlLayout.Controls.Add(Me.cmdPrintSchedule5)
        Me.pnlLayout.Controls.Add(Me.lblID)
        Me.pnlLayout.Controls.Add(Me.txtTop)
        Me.pnlLayout.Controls.Add(Me.txtLeft)
        Me.pnlLayout.Controls.Add(Me.Label81)
        Me.pnlLayout.Controls.Add(Me.Label88)
        Me.pnlLayout.Controls.Add(Me.lblAssesseeNo)
        Me.pnlLayout.Controls.Add(Me.lblFY)
        Me.pnlLayout.Controls.Add(Me.Label1)
        Me.pnlLayout.Controls.Add(Me.Label106)
        Me.pnlLayout.Controls.Add(Me.Label3)
        Me.pnlLayout.Controls.Add(Me.chkPrintSchedule)
        Me.pnlLayout.Controls.Add(Me.chkCorporate)
        Me.pnlLayout.Controls.Add(Me.Label4)
        Me.pnlLayout.Controls.Add(Me.cboSavedList)
        Me.pnlLayout.Controls.Add(Me.optDeducteDetails)
        Me.pnlLayout.Controls.Add(Me.optAssesseeIndex)
        Me.pnlLayout.Controls.Add(Me.tab15G)
        Me.pnlLayout.Controls.Add(Me.Label5)
        Me.pnlLayout.Controls.Add(Me.txtPAN)
        Me.pnlLayout.Controls.Add(Me.Label6)
        Me.pnlLayout.Controls.Add(Me.txtPIN)
        Me.pnlLayout.Controls.Add(Me.Label10)
        Me.pnlLayout.Controls.Add(Me.txtEmail)
        Me.pnlLayout.Controls.Add(Me.Label9)
        Me.pnlLayout.Controls.Add(Me.txtFlat)
        Me.pnlLayout.Controls.Add(Me.Label8)
        Me.pnlLayout.Controls.Add(Me.txtArea)
        Me.pnlLayout.Controls.Add(Me.Label7)
        Me.pnlLayout.Controls.Add(Me.cmbStatus)
        Me.pnlLayout.Controls.Add(Me.txtPresentWard)
        Me.pnlLayout.Controls.Add(Me.Label11)
        Me.pnlLayout.Controls.Add(Me.Label12)
        Me.pnlLayout.Controls.Add(Me.txtNameOfBusiness)
        Me.pnlLayout.Controls.Add(Me.Label13)
        Me.pnlLayout.Controls.Add(Me.txtWard)
        Me.pnlLayout.Controls.Add(Me.Label14)
        Me.pnlLayout.Controls.Add(Me.cmbState)
        Me.pnlLayout.Controls.Add(Me.txtLastAssessement)
        Me.pnlLayout.Controls.Add(Me.Label15)
        Me.pnlLayout.Controls.Add(Me.Label16)
        Me.pnlLayout.Controls.Add(Me.txtSTD)
        Me.pnlLayout.Controls.Add(Me.Label17)
        Me.pnlLayout.Controls.Add(Me.txtMobile)
        Me.pnlLayout.Controls.Add(Me.Label18)
        Me.pnlLayout.Controls.Add(Me.txtCity)
        Me.pnlLayout.Controls.Add(Me.Label19)
        Me.pnlLayout.Controls.Add(Me.txtTelephone)
        Me.pnlLayout.Controls.Add(Me.Label20)
        Me.pnlLayout.Controls.Add(Me.txtPremises)
        Me.pnlLayout.Controls.Add(Me.Label21)
        Me.pnlLayout.Controls.Add(Me.txtRoad)
        Me.pnlLayout.Controls.Add(Me.Label22)
        Me.pnlLayout.Controls.Add(Me.txtresi)
        Me.pnlLayout.Controls.Add(Me.Label23)
        Me.pnlLayout.Controls.Add(Me.Label29)
        Me.pnlLayout.Controls.Add(Me.txtPAONo)
        Me.pnlLayout.Controls.Add(Me.txtPRangeCode)
        Me.pnlLayout.Controls.Add(Me.txtPAOType)
        Me.pnlLayout.Controls.Add(Me.txtPAOCode)
        Me.pnlLayout.Controls.Add(Me.Label28)
        Me.pnlLayout.Controls.Add(Me.txtAONo)
        Me.pnlLayout.Controls.Add(Me.txtRangeCode)
        Me.pnlLayout.Controls.Add(Me.txtAOType)
        Me.pnlLayout.Controls.Add(Me.txtAOCode)
        Me.pnlLayout.Controls.Add(Me.Label24)
        Me.pnlLayout.Controls.Add(Me.Label25)
        Me.pnlLayout.Controls.Add(Me.Label26)
        Me.pnlLayout.Controls.Add(Me.btnNew)
        Me.pnlLayout.Controls.Add(Me.btnClose)
        Me.pnlLayout.Controls.Add(Me.btnDeleteForm)
        Me.pnlLayout.Controls.Add(Me.btnPrint)
        Me.pnlLayout.Controls.Add(Me.btnPreview)
        Me.pnlLayout.Controls.Add(Me.btnSave)
        Me.pnlLayout.Controls.Add(Me.cboNameOfAssessee)
        Me.pnlLayout.Controls.Add(Me.lblAY)
        Me.pnlLayout.Controls.Add(Me.Label2)
        Me.pnlLayout.Controls.Add(Me.txtNameOfAssessee)
        Me.pnlLayout.Controls.Add(Me.Label82)
        Me.pnlLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLayout.AutoScroll = True
        Me.pnlLayout.Name = "pnlLayout"
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.pnlLayout)
        Me.Name = "FrmForm15GOld"
        Me.Text = "Form 15G (Old)"
        Me.ResumeLayout(False)
    End Sub

End Class
