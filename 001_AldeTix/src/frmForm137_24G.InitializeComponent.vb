' Written from the fields that frmForm137_24G's designer parts declare (none holds an
' InitializeComponent): the Form 137 (24G) monthly statement window - month and return type on top,
' the statement's tabs (deductor and accounts officer, person responsible, transfer voucher
' details, statement summary and validation) and the buttons below. The grids take the columns
' the code reads; the month and return type lists are the ones the code selects from.
Partial Class frmForm137_24G

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel With {.Name = "Panel1", .Height = 44}
        Me.txtPreviousReceiptNo = New System.Windows.Forms.TextBox With {.Name = "txtPreviousReceiptNo", .Width = 160}
        Me.txtOriginalReceiptNo = New System.Windows.Forms.TextBox With {.Name = "txtOriginalReceiptNo", .Width = 160}
        Me.Label1 = New System.Windows.Forms.Label With {.Name = "Label1", .Text = "Label1", .AutoSize = True}
        Me.Label3 = New System.Windows.Forms.Label With {.Name = "Label3", .Text = "Label3", .AutoSize = True}
        Me.cboMonth = New System.Windows.Forms.ComboBox With {.Name = "cboMonth", .Width = 160}
        Me.Label7 = New System.Windows.Forms.Label With {.Name = "Label7", .Text = "Label7", .AutoSize = True}
        Me.Label5 = New System.Windows.Forms.Label With {.Name = "Label5", .Text = "Label5", .AutoSize = True}
        Me.cboReturnType = New System.Windows.Forms.ComboBox With {.Name = "cboReturnType", .Width = 160}
        Me.Label6 = New System.Windows.Forms.Label With {.Name = "Label6", .Text = "Label6", .AutoSize = True}
        Me.grpRevised = New System.Windows.Forms.GroupBox With {.Name = "grpRevised", .Text = "Revised", .Size = New System.Drawing.Size(1100, 40)}
        Me.cboCorrectionType = New System.Windows.Forms.ComboBox With {.Name = "cboCorrectionType", .Width = 160}
        Me.Label12 = New System.Windows.Forms.Label With {.Name = "Label12", .Text = "Label12", .AutoSize = True}
        Me.Label11 = New System.Windows.Forms.Label With {.Name = "Label11", .Text = "Label11", .AutoSize = True}
        Me.Label2 = New System.Windows.Forms.Label With {.Name = "Label2", .Text = "Label2", .AutoSize = True}
        Me.lblMonth = New System.Windows.Forms.Label With {.Name = "lblMonth", .Text = "lblMonth", .AutoSize = True}
        Me.Panel2 = New System.Windows.Forms.Panel With {.Name = "Panel2", .Height = 44}
        Me.tab24G = New System.Windows.Forms.TabControl With {.Name = "tab24G", .Dock = System.Windows.Forms.DockStyle.Fill}
        Me.TabPage1 = New System.Windows.Forms.TabPage With {.Name = "TabPage1", .Text = "TabPage1"}
        Me.grpVerification = New System.Windows.Forms.TabPage With {.Name = "grpVerification", .Text = "grpVerification"}
        Me.grpAODetails = New System.Windows.Forms.GroupBox With {.Name = "grpAODetails", .Text = "AODetails", .Size = New System.Drawing.Size(1100, 40)}
        Me.TabPage3 = New System.Windows.Forms.TabPage With {.Name = "TabPage3", .Text = "TabPage3"}
        Me.TabPage4 = New System.Windows.Forms.TabPage With {.Name = "TabPage4", .Text = "TabPage4"}
        Me.txtAIN = New System.Windows.Forms.TextBox With {.Name = "txtAIN", .Width = 160}
        Me.Label10 = New System.Windows.Forms.Label With {.Name = "Label10", .Text = "Label10", .AutoSize = True}
        Me.cboState = New System.Windows.Forms.ComboBox With {.Name = "cboState", .Width = 160}
        Me.Label18 = New System.Windows.Forms.Label With {.Name = "Label18", .Text = "Label18", .AutoSize = True}
        Me.txtCity = New System.Windows.Forms.TextBox With {.Name = "txtCity", .Width = 160}
        Me.Label19 = New System.Windows.Forms.Label With {.Name = "Label19", .Text = "Label19", .AutoSize = True}
        Me.txtAddress4 = New System.Windows.Forms.TextBox With {.Name = "txtAddress4", .Width = 160}
        Me.Label16 = New System.Windows.Forms.Label With {.Name = "Label16", .Text = "Label16", .AutoSize = True}
        Me.txtAddress3 = New System.Windows.Forms.TextBox With {.Name = "txtAddress3", .Width = 160}
        Me.Label17 = New System.Windows.Forms.Label With {.Name = "Label17", .Text = "Label17", .AutoSize = True}
        Me.txtAddress2 = New System.Windows.Forms.TextBox With {.Name = "txtAddress2", .Width = 160}
        Me.Label15 = New System.Windows.Forms.Label With {.Name = "Label15", .Text = "Label15", .AutoSize = True}
        Me.txtAddress1 = New System.Windows.Forms.TextBox With {.Name = "txtAddress1", .Width = 160}
        Me.Label14 = New System.Windows.Forms.Label With {.Name = "Label14", .Text = "Label14", .AutoSize = True}
        Me.Label13 = New System.Windows.Forms.Label With {.Name = "Label13", .Text = "Label13", .AutoSize = True}
        Me.txtAccountantName = New System.Windows.Forms.TextBox With {.Name = "txtAccountantName", .Width = 160}
        Me.Label9 = New System.Windows.Forms.Label With {.Name = "Label9", .Text = "Label9", .AutoSize = True}
        Me.txtPAORegistrationNo = New System.Windows.Forms.TextBox With {.Name = "txtPAORegistrationNo", .Width = 160}
        Me.Label4 = New System.Windows.Forms.Label With {.Name = "Label4", .Text = "Label4", .AutoSize = True}
        Me.txtAOPhone = New System.Windows.Forms.TextBox With {.Name = "txtAOPhone", .Width = 160}
        Me.txtAOSTD = New System.Windows.Forms.TextBox With {.Name = "txtAOSTD", .Width = 160}
        Me.Label21 = New System.Windows.Forms.Label With {.Name = "Label21", .Text = "Label21", .AutoSize = True}
        Me.txtPIN = New System.Windows.Forms.TextBox With {.Name = "txtPIN", .Width = 160}
        Me.Label20 = New System.Windows.Forms.Label With {.Name = "Label20", .Text = "Label20", .AutoSize = True}
        Me.txtEmail = New System.Windows.Forms.TextBox With {.Name = "txtEmail", .Width = 160}
        Me.Label22 = New System.Windows.Forms.Label With {.Name = "Label22", .Text = "Label22", .AutoSize = True}
        Me.grpPersonResponsible = New System.Windows.Forms.GroupBox With {.Name = "grpPersonResponsible", .Text = "PersonResponsible", .Size = New System.Drawing.Size(1100, 40)}
        Me.Label36 = New System.Windows.Forms.Label With {.Name = "Label36", .Text = "Label36", .AutoSize = True}
        Me.txtPREmail = New System.Windows.Forms.TextBox With {.Name = "txtPREmail", .Width = 160}
        Me.Label23 = New System.Windows.Forms.Label With {.Name = "Label23", .Text = "Label23", .AutoSize = True}
        Me.txtPRPhone = New System.Windows.Forms.TextBox With {.Name = "txtPRPhone", .Width = 160}
        Me.txtPRSTD = New System.Windows.Forms.TextBox With {.Name = "txtPRSTD", .Width = 160}
        Me.Label24 = New System.Windows.Forms.Label With {.Name = "Label24", .Text = "Label24", .AutoSize = True}
        Me.txtPRPin = New System.Windows.Forms.TextBox With {.Name = "txtPRPin", .Width = 160}
        Me.Label25 = New System.Windows.Forms.Label With {.Name = "Label25", .Text = "Label25", .AutoSize = True}
        Me.cboPRState = New System.Windows.Forms.ComboBox With {.Name = "cboPRState", .Width = 160}
        Me.Label26 = New System.Windows.Forms.Label With {.Name = "Label26", .Text = "Label26", .AutoSize = True}
        Me.txtPRCity = New System.Windows.Forms.TextBox With {.Name = "txtPRCity", .Width = 160}
        Me.Label27 = New System.Windows.Forms.Label With {.Name = "Label27", .Text = "Label27", .AutoSize = True}
        Me.txtPRAddress4 = New System.Windows.Forms.TextBox With {.Name = "txtPRAddress4", .Width = 160}
        Me.Label28 = New System.Windows.Forms.Label With {.Name = "Label28", .Text = "Label28", .AutoSize = True}
        Me.txtPRAddress3 = New System.Windows.Forms.TextBox With {.Name = "txtPRAddress3", .Width = 160}
        Me.Label29 = New System.Windows.Forms.Label With {.Name = "Label29", .Text = "Label29", .AutoSize = True}
        Me.txtPRAddress2 = New System.Windows.Forms.TextBox With {.Name = "txtPRAddress2", .Width = 160}
        Me.Label30 = New System.Windows.Forms.Label With {.Name = "Label30", .Text = "Label30", .AutoSize = True}
        Me.txtPRAddress1 = New System.Windows.Forms.TextBox With {.Name = "txtPRAddress1", .Width = 160}
        Me.Label31 = New System.Windows.Forms.Label With {.Name = "Label31", .Text = "Label31", .AutoSize = True}
        Me.txtPRDesignation = New System.Windows.Forms.TextBox With {.Name = "txtPRDesignation", .Width = 160}
        Me.Label34 = New System.Windows.Forms.Label With {.Name = "Label34", .Text = "Label34", .AutoSize = True}
        Me.txtPRName = New System.Windows.Forms.TextBox With {.Name = "txtPRName", .Width = 160}
        Me.Label35 = New System.Windows.Forms.Label With {.Name = "Label35", .Text = "Label35", .AutoSize = True}
        Me.grpTypeOfStatement = New System.Windows.Forms.GroupBox With {.Name = "grpTypeOfStatement", .Text = "TypeOfStatement", .Size = New System.Drawing.Size(1100, 40)}
        Me.Label32 = New System.Windows.Forms.Label With {.Name = "Label32", .Text = "Label32", .AutoSize = True}
        Me.txtProvisionalReceiptNo = New System.Windows.Forms.TextBox With {.Name = "txtProvisionalReceiptNo", .Width = 160}
        Me.Label40 = New System.Windows.Forms.Label With {.Name = "Label40", .Text = "Label40", .AutoSize = True}
        Me.chkReturnFiledEarlier1 = New System.Windows.Forms.CheckBox With {.Name = "chkReturnFiledEarlier1", .Text = "chkReturnFiledEarlier1", .AutoSize = True}
        Me.chkReturnFiledEarlier0 = New System.Windows.Forms.CheckBox With {.Name = "chkReturnFiledEarlier0", .Text = "chkReturnFiledEarlier0", .AutoSize = True}
        Me.grpCategoryOfDeductor = New System.Windows.Forms.GroupBox With {.Name = "grpCategoryOfDeductor", .Text = "CategoryOfDeductor", .Size = New System.Drawing.Size(1100, 40)}
        Me.cboSubMinistry = New System.Windows.Forms.ComboBox With {.Name = "cboSubMinistry", .Width = 160}
        Me.cboMinistry = New System.Windows.Forms.ComboBox With {.Name = "cboMinistry", .Width = 160}
        Me.cboDeductorState = New System.Windows.Forms.ComboBox With {.Name = "cboDeductorState", .Width = 160}
        Me.cboLastCategory = New System.Windows.Forms.ComboBox With {.Name = "cboLastCategory", .Width = 160}
        Me.cboCategory = New System.Windows.Forms.ComboBox With {.Name = "cboCategory", .Width = 160}
        Me.Label42 = New System.Windows.Forms.Label With {.Name = "Label42", .Text = "Label42", .AutoSize = True}
        Me.Label41 = New System.Windows.Forms.Label With {.Name = "Label41", .Text = "Label41", .AutoSize = True}
        Me.Label39 = New System.Windows.Forms.Label With {.Name = "Label39", .Text = "Label39", .AutoSize = True}
        Me.Label38 = New System.Windows.Forms.Label With {.Name = "Label38", .Text = "Label38", .AutoSize = True}
        Me.Label33 = New System.Windows.Forms.Label With {.Name = "Label33", .Text = "Label33", .AutoSize = True}
        Me.Label37 = New System.Windows.Forms.Label With {.Name = "Label37", .Text = "Label37", .AutoSize = True}
        Me.txtSubMinistryNameOther = New System.Windows.Forms.TextBox With {.Name = "txtSubMinistryNameOther", .Width = 160}
        Me.grpVer = New System.Windows.Forms.GroupBox With {.Name = "grpVer", .Text = "Ver", .Size = New System.Drawing.Size(1100, 40)}
        Me.txtPlace = New System.Windows.Forms.TextBox With {.Name = "txtPlace", .Width = 160}
        Me.Label45 = New System.Windows.Forms.Label With {.Name = "Label45", .Text = "Label45", .AutoSize = True}
        Me.Label43 = New System.Windows.Forms.Label With {.Name = "Label43", .Text = "Label43", .AutoSize = True}
        Me.txtVerName = New System.Windows.Forms.TextBox With {.Name = "txtVerName", .Width = 160}
        Me.Label44 = New System.Windows.Forms.Label With {.Name = "Label44", .Text = "Label44", .AutoSize = True}
        Me.mskDate = New System.Windows.Forms.MaskedTextBox With {.Name = "mskDate", .Width = 160}
        Me.Label46 = New System.Windows.Forms.Label With {.Name = "Label46", .Text = "Label46", .AutoSize = True}
        Me.grpTransferVoucherDetails = New System.Windows.Forms.GroupBox With {.Name = "grpTransferVoucherDetails", .Text = "TransferVoucherDetails", .Size = New System.Drawing.Size(1100, 40)}
        Me.cmdPrintTable = New System.Windows.Forms.Button With {.Name = "cmdPrintTable", .Text = "PrintTable", .Size = New System.Drawing.Size(120, 28)}
        Me.cmdExport = New System.Windows.Forms.Button With {.Name = "cmdExport", .Text = "Export", .Size = New System.Drawing.Size(120, 28)}
        Me.sprDDODetails = New FarPoint.Win.Spread.FpSpread With {.Name = "sprDDODetails", .Size = New System.Drawing.Size(1100, 300)}
        Me.sprDDODetails_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.grpStatementSummary = New System.Windows.Forms.GroupBox With {.Name = "grpStatementSummary", .Text = "StatementSummary", .Size = New System.Drawing.Size(1100, 40)}
        Me.Label51 = New System.Windows.Forms.Label With {.Name = "Label51", .Text = "Label51", .AutoSize = True}
        Me.txtDDOUpdated = New System.Windows.Forms.TextBox With {.Name = "txtDDOUpdated", .Width = 160}
        Me.txtTotalTDSReported = New System.Windows.Forms.TextBox With {.Name = "txtTotalTDSReported", .Width = 160}
        Me.Label52 = New System.Windows.Forms.Label With {.Name = "Label52", .Text = "Label52", .AutoSize = True}
        Me.Label53 = New System.Windows.Forms.Label With {.Name = "Label53", .Text = "Label53", .AutoSize = True}
        Me.txtNoOfItem5 = New System.Windows.Forms.TextBox With {.Name = "txtNoOfItem5", .Width = 160}
        Me.txtDDODeleted = New System.Windows.Forms.TextBox With {.Name = "txtDDODeleted", .Width = 160}
        Me.Label47 = New System.Windows.Forms.Label With {.Name = "Label47", .Text = "Label47", .AutoSize = True}
        Me.Label50 = New System.Windows.Forms.Label With {.Name = "Label50", .Text = "Label50", .AutoSize = True}
        Me.txtDDOAdded = New System.Windows.Forms.TextBox With {.Name = "txtDDOAdded", .Width = 160}
        Me.txtTotalTDSRemitted = New System.Windows.Forms.TextBox With {.Name = "txtTotalTDSRemitted", .Width = 160}
        Me.Label48 = New System.Windows.Forms.Label With {.Name = "Label48", .Text = "Label48", .AutoSize = True}
        Me.Label49 = New System.Windows.Forms.Label With {.Name = "Label49", .Text = "Label49", .AutoSize = True}
        Me.txtCountOfDDO = New System.Windows.Forms.TextBox With {.Name = "txtCountOfDDO", .Width = 160}
        Me.sprNotes = New FarPoint.Win.Spread.FpSpread With {.Name = "sprNotes", .Size = New System.Drawing.Size(1100, 300)}
        Me.sprNotes_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.sprDDODetailsRevised = New FarPoint.Win.Spread.FpSpread With {.Name = "sprDDODetailsRevised", .Size = New System.Drawing.Size(1100, 300)}
        Me.sprDDODetailsRevised_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.Label54 = New System.Windows.Forms.Label With {.Name = "Label54", .Text = "Label54", .AutoSize = True}
        Me.lblMonthEnding = New System.Windows.Forms.Label With {.Name = "lblMonthEnding", .Text = "lblMonthEnding", .AutoSize = True}
        Me.lblFY = New System.Windows.Forms.Label With {.Name = "lblFY", .Text = "lblFY", .AutoSize = True}
        Me.Label8 = New System.Windows.Forms.Label With {.Name = "Label8", .Text = "Label8", .AutoSize = True}
        Me.btnSave = New System.Windows.Forms.Button With {.Name = "btnSave", .Text = "Save", .Size = New System.Drawing.Size(120, 28)}
        Me.btnCreateFile = New System.Windows.Forms.Button With {.Name = "btnCreateFile", .Text = "CreateFile", .Size = New System.Drawing.Size(120, 28)}
        Me.btnOpenValidationUtility = New System.Windows.Forms.Button With {.Name = "btnOpenValidationUtility", .Text = "OpenValidationUtility", .Size = New System.Drawing.Size(120, 28)}
        Me.btnClose = New System.Windows.Forms.Button With {.Name = "btnClose", .Text = "Close", .Size = New System.Drawing.Size(120, 28)}
        Me.btnImportTextFile = New System.Windows.Forms.Button With {.Name = "btnImportTextFile", .Text = "ImportTextFile", .Size = New System.Drawing.Size(120, 28)}
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label With {.Name = "lblOldAssesseeNo", .Text = "lblOldAssesseeNo", .AutoSize = True}
        Me.lblAssesseeNo = New System.Windows.Forms.Label With {.Name = "lblAssesseeNo", .Text = "lblAssesseeNo", .AutoSize = True}
        Me.ContextMenuStripOriginal = New System.Windows.Forms.ContextMenuStrip(Me.components) With {.Name = "ContextMenuStripOriginal"}
        Me.InsertRowSingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "InsertRowSingleToolStripMenuItem", .Text = "InsertRowSingle"}
        Me.InsertBulkRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "InsertBulkRowToolStripMenuItem", .Text = "InsertBulkRow"}
        Me.DeleteRowSingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "DeleteRowSingleToolStripMenuItem", .Text = "DeleteRowSingle"}
        Me.DeleteRowBulkGiveRageOfRowsToBeDeletedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "DeleteRowBulkGiveRageOfRowsToBeDeletedToolStripMenuItem", .Text = "DeleteRowBulkGiveRageOfRowsToBeDeleted"}
        Me.ContextMenuStripRevised = New System.Windows.Forms.ContextMenuStrip(Me.components) With {.Name = "ContextMenuStripRevised"}
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "DeleteRowToolStripMenuItem", .Text = "DeleteRow"}
        Me.InsertBulkRowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem With {.Name = "InsertBulkRowToolStripMenuItem1", .Text = "InsertBulkRow1"}
        Me.btnVerifyPAN = New System.Windows.Forms.Button With {.Name = "btnVerifyPAN", .Text = "VerifyPAN", .Size = New System.Drawing.Size(120, 28)}
        Me.btnFillFromMaster = New System.Windows.Forms.Button With {.Name = "btnFillFromMaster", .Text = "FillFromMaster", .Size = New System.Drawing.Size(120, 28)}
        Me.txtPRMobileNo = New System.Windows.Forms.TextBox With {.Name = "txtPRMobileNo", .Width = 160}
        Me.Label59 = New System.Windows.Forms.Label With {.Name = "Label59", .Text = "Label59", .AutoSize = True}
        Me.CboPRCountry = New System.Windows.Forms.ComboBox With {.Name = "CboPRCountry", .Width = 160}
        Me.msktxtAOTAN = New System.Windows.Forms.MaskedTextBox With {.Name = "msktxtAOTAN", .Width = 160}
        Me.Label55 = New System.Windows.Forms.Label With {.Name = "Label55", .Text = "Label55", .AutoSize = True}
        Me.msktxtSplTAN = New System.Windows.Forms.MaskedTextBox With {.Name = "msktxtSplTAN", .Width = 160}
        Me.txtAGCode = New System.Windows.Forms.TextBox With {.Name = "txtAGCode", .Width = 160}
        Me.Label58 = New System.Windows.Forms.Label With {.Name = "Label58", .Text = "Label58", .AutoSize = True}
        Me.Label57 = New System.Windows.Forms.Label With {.Name = "Label57", .Text = "Label57", .AutoSize = True}
        Me.txtPRMName = New System.Windows.Forms.TextBox With {.Name = "txtPRMName", .Width = 160}
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPRFName = New System.Windows.Forms.TextBox With {.Name = "txtPRFName", .Width = 160}
        Me.Label56 = New System.Windows.Forms.Label With {.Name = "Label56", .Text = "Label56", .AutoSize = True}
        Me.CboAOCountry = New System.Windows.Forms.ComboBox With {.Name = "CboAOCountry", .Width = 160}
        Me.Label60 = New System.Windows.Forms.Label With {.Name = "Label60", .Text = "Label60", .AutoSize = True}
        Me.TabPage2 = New System.Windows.Forms.TabPage With {.Name = "TabPage2", .Text = "TabPage2"}
        Me.sprValidation = New FarPoint.Win.Spread.FpSpread With {.Name = "sprValidation", .Size = New System.Drawing.Size(1100, 300)}
        Me.sprValidation_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.sprDDODetails.Sheets.Add(Me.sprDDODetails_Sheet1)
        Me.sprDDODetails_Sheet1.ColumnCount = 17
        Me.sprDDODetails_Sheet1.RowCount = 15
        Me.sprDDODetailsRevised.Sheets.Add(Me.sprDDODetailsRevised_Sheet1)
        Me.sprDDODetailsRevised_Sheet1.ColumnCount = 27
        Me.sprDDODetailsRevised_Sheet1.RowCount = 15
        Me.sprNotes.Sheets.Add(Me.sprNotes_Sheet1)
        Me.sprNotes_Sheet1.ColumnCount = 2
        Me.sprNotes_Sheet1.RowCount = 15
        Me.sprValidation.Sheets.Add(Me.sprValidation_Sheet1)
        Me.sprValidation_Sheet1.ColumnCount = 2
        Me.sprValidation_Sheet1.RowCount = 15
        Me.cboMonth.Items.AddRange(New Object() {"Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec", "Jan", "Feb", "Mar"})
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboCategory.Items.AddRange(New Object() {"Central Government", "State Government"})
        Me.cboLastCategory.Items.AddRange(New Object() {"Central Government", "State Government"})
        Me.ContextMenuStripOriginal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertRowSingleToolStripMenuItem, Me.InsertBulkRowToolStripMenuItem, Me.DeleteRowSingleToolStripMenuItem, Me.DeleteRowBulkGiveRageOfRowsToBeDeletedToolStripMenuItem})
        Me.ContextMenuStripRevised.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem, Me.InsertBulkRowToolStripMenuItem1})
        Me.sprDDODetails.ContextMenuStrip = Me.ContextMenuStripOriginal
        Me.sprDDODetailsRevised.ContextMenuStrip = Me.ContextMenuStripRevised
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Controls.Add(Flow(Me.Label2, Me.lblMonth, Me.cboMonth, Me.Label5, Me.cboReturnType, Me.Label54, Me.lblMonthEnding, Me.Label8, Me.lblFY, Me.lblAssesseeNo, Me.lblOldAssesseeNo))
        Me.Panel2.Controls.Add(Flow(Me.btnSave, Me.btnCreateFile, Me.btnOpenValidationUtility, Me.btnClose, Me.btnImportTextFile))
        Me.tab24G.TabPages.AddRange(New System.Windows.Forms.TabPage() {Me.TabPage1, Me.grpVerification, Me.TabPage3, Me.TabPage4, Me.TabPage2})
        Me.TabPage1.Controls.Add(Flow(Me.txtPreviousReceiptNo, Me.txtOriginalReceiptNo, Me.Label1, Me.Label3, Me.Label7, Me.Label6, Me.cboCorrectionType, Me.Label12, Me.Label11, Me.txtAIN, Me.Label10, Me.cboState, Me.Label18, Me.txtCity, Me.Label19, Me.txtAddress4, Me.Label16, Me.txtAddress3, Me.Label17, Me.txtAddress2, Me.Label15, Me.txtAddress1, Me.Label14, Me.Label13, Me.txtAccountantName, Me.Label9, Me.txtPAORegistrationNo, Me.Label4, Me.txtAOPhone, Me.txtAOSTD, Me.Label21, Me.txtPIN, Me.Label20, Me.txtEmail, Me.Label22, Me.Label36, Me.txtPREmail, Me.Label23, Me.txtPRPhone, Me.txtPRSTD, Me.Label24, Me.txtPRPin, Me.Label25, Me.cboPRState, Me.Label26, Me.txtPRCity, Me.Label27, Me.txtPRAddress4, Me.Label28, Me.txtPRAddress3, Me.Label29, Me.txtPRAddress2, Me.Label30, Me.txtPRAddress1, Me.Label31, Me.txtPRDesignation, Me.Label34, Me.txtPRName, Me.Label35, Me.Label32, Me.txtProvisionalReceiptNo, Me.Label40, Me.chkReturnFiledEarlier1, Me.chkReturnFiledEarlier0, Me.cboSubMinistry, Me.cboMinistry, Me.cboDeductorState, Me.cboLastCategory, Me.cboCategory, Me.Label42, Me.Label41, Me.Label39, Me.Label38, Me.Label33, Me.Label37, Me.txtSubMinistryNameOther, Me.txtPlace, Me.Label45, Me.Label43, Me.txtVerName, Me.Label44, Me.mskDate, Me.Label46, Me.cmdPrintTable, Me.cmdExport, Me.Label51, Me.txtDDOUpdated, Me.txtTotalTDSReported, Me.Label52, Me.Label53, Me.txtNoOfItem5, Me.txtDDODeleted, Me.Label47, Me.Label50, Me.txtDDOAdded, Me.txtTotalTDSRemitted, Me.Label48, Me.Label49, Me.txtCountOfDDO, Me.btnVerifyPAN, Me.btnFillFromMaster, Me.txtPRMobileNo, Me.Label59, Me.CboPRCountry, Me.msktxtAOTAN, Me.Label55, Me.msktxtSplTAN, Me.txtAGCode, Me.Label58, Me.Label57, Me.txtPRMName, Me.txtPRFName, Me.Label56, Me.CboAOCountry, Me.Label60))
        Me.grpVerification.Controls.Add(Flow(Me.grpRevised, Me.grpAODetails, Me.grpPersonResponsible, Me.grpTypeOfStatement, Me.grpCategoryOfDeductor, Me.grpVer, Me.grpTransferVoucherDetails, Me.grpStatementSummary))
        Me.TabPage3.Controls.Add(Flow(Me.sprDDODetails, Me.sprDDODetailsRevised, Me.sprNotes))
        Me.TabPage4.Controls.Add(Flow(Me.sprValidation))
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.tab24G, Me.Panel2, Me.Panel1})
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Name = "frmForm137_24G"
        Me.Text = "Form 137 (24G) "
    End Sub

    Private Function Flow(ParamArray items() As System.Windows.Forms.Control) As System.Windows.Forms.FlowLayoutPanel
        Dim panel As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill}
        panel.Controls.AddRange(items)
        Return panel
    End Function
End Class
