' The form came without its layout code: the plainest layout with the controls its code uses,
' one after another in a scrolling panel (tab pages stay empty; menu items stand outside any strip).
Partial Class FrmForm15G

    Friend WithEvents pnlLayout As System.Windows.Forms.FlowLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtNameOfPerson = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtEmail2 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtAmountOfIncomePaid = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtPanOfPerson = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtMobile2 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtSTD2 = New System.Windows.Forms.TextBox()
        Me.txtTelephone2 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtTANOfPerson = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtDateOfDeclarationReceived = New System.Windows.Forms.MaskedTextBox()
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
        Me.txtPlace2 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtDateofIncomeCredited = New System.Windows.Forms.MaskedTextBox()
        Me.lblID = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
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
        Me.Label82 = New System.Windows.Forms.Label()
        Me.sprIncome = New FarPoint.Win.Spread.FpSpread()
        Me.sprIncome_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtForm15GAgrIncome = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkPrintSchedule = New System.Windows.Forms.CheckBox()
        Me.chkCorporate = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboSavedList = New System.Windows.Forms.ComboBox()
        Me.optDeducteDetails = New System.Windows.Forms.RadioButton()
        Me.optAssesseeIndex = New System.Windows.Forms.RadioButton()
        Me.tab15G = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFlat = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.txtPY = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtSTD = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtPremises = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtRoad = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtResStatus = New System.Windows.Forms.TextBox()
        Me.txtEstimatedIncomeForDeclaration = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtAssessementYear2 = New System.Windows.Forms.TextBox()
        Me.txtPreviousYear = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtAssessementyearD = New System.Windows.Forms.TextBox()
        Me.txtEndingYear = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtTotalNoOfForm15G = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEstimatedTotalIncomeOfPY = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLatestAY = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.cboAssessedToTax = New System.Windows.Forms.ComboBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtUINo = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip()
        Me.PreviewPrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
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
        Me.txtEmail2.Name = "txtEmail2"
        Me.Label53.AutoSize = True
        Me.Label53.Name = "Label53"
        Me.txtAmountOfIncomePaid.Name = "txtAmountOfIncomePaid"
        Me.Label55.AutoSize = True
        Me.Label55.Name = "Label55"
        Me.txtPanOfPerson.Name = "txtPanOfPerson"
        Me.Label56.AutoSize = True
        Me.Label56.Name = "Label56"
        Me.txtMobile2.Name = "txtMobile2"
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
        Me.txtDateOfDeclarationReceived.Name = "txtDateOfDeclarationReceived"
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
        Me.txtPlace2.Name = "txtPlace2"
        Me.Label67.AutoSize = True
        Me.Label67.Name = "Label67"
        Me.txtDateofIncomeCredited.Name = "txtDateofIncomeCredited"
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
        Me.sprIncome.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIncome_Sheet1})
        Me.sprIncome.Size = New System.Drawing.Size(900, 220)
        Me.sprIncome.Name = "sprIncome"
        Me.Label24.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.txtForm15GAgrIncome.Name = "txtForm15GAgrIncome"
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
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.cboState.Name = "cboState"
        Me.txtPY.Name = "txtPY"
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
        Me.txtResStatus.Name = "txtResStatus"
        Me.txtEstimatedIncomeForDeclaration.Name = "txtEstimatedIncomeForDeclaration"
        Me.Label30.AutoSize = True
        Me.Label30.Name = "Label30"
        Me.Label32.AutoSize = True
        Me.Label32.Name = "Label32"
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
        Me.txtPreviousYear.Name = "txtPreviousYear"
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
        Me.txtPlace.Name = "txtPlace"
        Me.Label23.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.txtTotalNoOfForm15G.Name = "txtTotalNoOfForm15G"
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.txtEstimatedTotalIncomeOfPY.Name = "txtEstimatedTotalIncomeOfPY"
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.txtLatestAY.Name = "txtLatestAY"
        Me.Label84.AutoSize = True
        Me.Label84.Name = "Label84"
        Me.cboAssessedToTax.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboAssessedToTax.Name = "cboAssessedToTax"
        Me.Label83.AutoSize = True
        Me.Label83.Name = "Label83"
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Name = "CheckBox1"
        Me.Label33.AutoSize = True
        Me.Label33.Name = "Label33"
        Me.Label31.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.Label29.AutoSize = True
        Me.Label29.Name = "Label29"
        Me.Label28.AutoSize = True
        Me.Label28.Name = "Label28"
        Me.Label27.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.Label26.AutoSize = True
        Me.Label26.Name = "Label26"
        Me.txtUINo.Name = "txtUINo"
        Me.Label25.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.tab15G.Controls.Add(Me.TabPage1)
        Me.tab15G.Controls.Add(Me.TabPage2)
        Me.tab15G.Controls.Add(Me.TabPage3)
        Me.pnlLayout.Controls.Add(Me.Label102)
        Me.pnlLayout.Controls.Add(Me.Label50)
        Me.pnlLayout.Controls.Add(Me.Label51)
        Me.pnlLayout.Controls.Add(Me.txtNameOfPerson)
        Me.pnlLayout.Controls.Add(Me.txtAddress)
        Me.pnlLayout.Controls.Add(Me.Label52)
        Me.pnlLayout.Controls.Add(Me.txtEmail2)
        Me.pnlLayout.Controls.Add(Me.Label53)
        Me.pnlLayout.Controls.Add(Me.txtAmountOfIncomePaid)
        Me.pnlLayout.Controls.Add(Me.Label55)
        Me.pnlLayout.Controls.Add(Me.txtPanOfPerson)
        Me.pnlLayout.Controls.Add(Me.Label56)
        Me.pnlLayout.Controls.Add(Me.txtMobile2)
        Me.pnlLayout.Controls.Add(Me.Label60)
        Me.pnlLayout.Controls.Add(Me.Label59)
        Me.pnlLayout.Controls.Add(Me.txtSTD2)
        Me.pnlLayout.Controls.Add(Me.txtTelephone2)
        Me.pnlLayout.Controls.Add(Me.Label58)
        Me.pnlLayout.Controls.Add(Me.txtTANOfPerson)
        Me.pnlLayout.Controls.Add(Me.Label57)
        Me.pnlLayout.Controls.Add(Me.txtDateOfDeclarationReceived)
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
        Me.pnlLayout.Controls.Add(Me.txtPlace2)
        Me.pnlLayout.Controls.Add(Me.Label67)
        Me.pnlLayout.Controls.Add(Me.txtDateofIncomeCredited)
        Me.pnlLayout.Controls.Add(Me.lblID)
        Me.pnlLayout.Controls.Add(Me.txtTop)
        Me.pnlLayout.Controls.Add(Me.txtLeft)
        Me.pnlLayout.Controls.Add(Me.Label81)
        Me.pnlLayout.Controls.Add(Me.Label88)
        Me.pnlLayout.Controls.Add(Me.lblAssesseeNo)
        Me.pnlLayout.Controls.Add(Me.lblFY)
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
        Me.pnlLayout.Controls.Add(Me.sprIncome)
        Me.pnlLayout.Controls.Add(Me.Label24)
        Me.pnlLayout.Controls.Add(Me.txtForm15GAgrIncome)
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
        Me.pnlLayout.Controls.Add(Me.Label12)
        Me.pnlLayout.Controls.Add(Me.cboState)
        Me.pnlLayout.Controls.Add(Me.txtPY)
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
        Me.pnlLayout.Controls.Add(Me.txtResStatus)
        Me.pnlLayout.Controls.Add(Me.txtEstimatedIncomeForDeclaration)
        Me.pnlLayout.Controls.Add(Me.Label30)
        Me.pnlLayout.Controls.Add(Me.Label32)
        Me.pnlLayout.Controls.Add(Me.txtName)
        Me.pnlLayout.Controls.Add(Me.Label40)
        Me.pnlLayout.Controls.Add(Me.Label44)
        Me.pnlLayout.Controls.Add(Me.Label43)
        Me.pnlLayout.Controls.Add(Me.Label42)
        Me.pnlLayout.Controls.Add(Me.Label41)
        Me.pnlLayout.Controls.Add(Me.Label49)
        Me.pnlLayout.Controls.Add(Me.txtAssessementYear2)
        Me.pnlLayout.Controls.Add(Me.txtPreviousYear)
        Me.pnlLayout.Controls.Add(Me.Label48)
        Me.pnlLayout.Controls.Add(Me.Label47)
        Me.pnlLayout.Controls.Add(Me.Label46)
        Me.pnlLayout.Controls.Add(Me.Label45)
        Me.pnlLayout.Controls.Add(Me.txtAssessementyearD)
        Me.pnlLayout.Controls.Add(Me.txtEndingYear)
        Me.pnlLayout.Controls.Add(Me.txtDate)
        Me.pnlLayout.Controls.Add(Me.Label101)
        Me.pnlLayout.Controls.Add(Me.txtPlace)
        Me.pnlLayout.Controls.Add(Me.Label23)
        Me.pnlLayout.Controls.Add(Me.txtTotalNoOfForm15G)
        Me.pnlLayout.Controls.Add(Me.Label14)
        Me.pnlLayout.Controls.Add(Me.Label13)
        Me.pnlLayout.Controls.Add(Me.txtEstimatedTotalIncomeOfPY)
        Me.pnlLayout.Controls.Add(Me.Label11)
        Me.pnlLayout.Controls.Add(Me.txtLatestAY)
        Me.pnlLayout.Controls.Add(Me.Label84)
        Me.pnlLayout.Controls.Add(Me.cboAssessedToTax)
        Me.pnlLayout.Controls.Add(Me.Label83)
        Me.pnlLayout.Controls.Add(Me.CheckBox1)
        Me.pnlLayout.Controls.Add(Me.Label33)
        Me.pnlLayout.Controls.Add(Me.Label31)
        Me.pnlLayout.Controls.Add(Me.Label29)
        Me.pnlLayout.Controls.Add(Me.Label28)
        Me.pnlLayout.Controls.Add(Me.Label27)
        Me.pnlLayout.Controls.Add(Me.Label26)
        Me.pnlLayout.Controls.Add(Me.txtUINo)
        Me.pnlLayout.Controls.Add(Me.Label25)
        Me.pnlLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLayout.AutoScroll = True
        Me.pnlLayout.Name = "pnlLayout"
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.pnlLayout)
        Me.Name = "FrmForm15G"
        Me.Text = "Form 15G"
        Me.ResumeLayout(False)
    End Sub

End Class
