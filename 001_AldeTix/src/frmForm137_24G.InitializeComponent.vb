' Written from the fields that frmForm137_24G's designer parts declare (none holds an
' InitializeComponent): the Form 137 (24G) monthly statement window - month and return type on top,
' the statement's tabs (AO-Resp details, other details, the transfer vouchers with the statement
' summary, the error list, notes) and the buttons below. The grids take the columns the code reads;
' the lists take the items the code selects from and encodes: states as EncodeState reads them,
' countries as EncodeCountryName, ministries in the order of their codes (index + 1), sub-ministries
' as GetSubMinistryCode with "Others" last, the category as the statement's check compares it.
Partial Class frmForm137_24G

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel With {.Name = "Panel1", .Height = 44}
        Me.txtPreviousReceiptNo = New System.Windows.Forms.TextBox With {.Name = "txtPreviousReceiptNo", .Width = 160}
        Me.txtOriginalReceiptNo = New System.Windows.Forms.TextBox With {.Name = "txtOriginalReceiptNo", .Width = 160}
        Me.Label1 = New System.Windows.Forms.Label With {.Name = "Label1", .Text = "Receipt No. of Previous Statement", .AutoSize = True}
        Me.Label3 = New System.Windows.Forms.Label With {.Name = "Label3", .Text = "Receipt No. of Original Statement", .AutoSize = True}
        Me.cboMonth = New System.Windows.Forms.ComboBox With {.Name = "cboMonth", .Width = 160}
        Me.Label7 = New System.Windows.Forms.Label With {.Name = "Label7", .Text = "Correction Type", .AutoSize = True}
        Me.Label5 = New System.Windows.Forms.Label With {.Name = "Label5", .Text = "Return Type", .AutoSize = True}
        Me.cboReturnType = New System.Windows.Forms.ComboBox With {.Name = "cboReturnType", .Width = 160}
        Me.Label6 = New System.Windows.Forms.Label With {.Name = "Label6", .Text = "Telephone No.", .AutoSize = True}
        Me.grpRevised = New System.Windows.Forms.GroupBox With {.Name = "grpRevised", .Text = "Revised Statement", .Size = New System.Drawing.Size(1100, 70)}
        Me.cboCorrectionType = New System.Windows.Forms.ComboBox With {.Name = "cboCorrectionType", .Width = 160}
        Me.Label12 = New System.Windows.Forms.Label With {.Name = "Label12", .Text = "AG / Pr. CCA Code", .AutoSize = True}
        Me.Label11 = New System.Windows.Forms.Label With {.Name = "Label11", .Text = "Right-click the grid to insert or delete rows.", .AutoSize = True}
        Me.Label2 = New System.Windows.Forms.Label With {.Name = "Label2", .Text = "Month", .AutoSize = True}
        Me.lblMonth = New System.Windows.Forms.Label With {.Name = "lblMonth", .Text = "lblMonth", .AutoSize = True}
        Me.Panel2 = New System.Windows.Forms.Panel With {.Name = "Panel2", .Height = 44}
        Me.tab24G = New System.Windows.Forms.TabControl With {.Name = "tab24G", .Dock = System.Windows.Forms.DockStyle.Fill}
        Me.TabPage1 = New System.Windows.Forms.TabPage With {.Name = "TabPage1", .Text = "AO-Resp Details"}
        Me.grpVerification = New System.Windows.Forms.TabPage With {.Name = "grpVerification", .Text = "Other Details"}
        Me.grpAODetails = New System.Windows.Forms.GroupBox With {.Name = "grpAODetails", .Text = "Accounts Office Details", .Size = New System.Drawing.Size(1100, 230)}
        Me.TabPage3 = New System.Windows.Forms.TabPage With {.Name = "TabPage3", .Text = "Transaction Detail Record"}
        Me.TabPage4 = New System.Windows.Forms.TabPage With {.Name = "TabPage4", .Text = "Error List"}
        Me.txtAIN = New System.Windows.Forms.TextBox With {.Name = "txtAIN", .Width = 160}
        Me.Label10 = New System.Windows.Forms.Label With {.Name = "Label10", .Text = "Accounts Office Identification No. (AIN)", .AutoSize = True}
        Me.cboState = New System.Windows.Forms.ComboBox With {.Name = "cboState", .Width = 160}
        Me.Label18 = New System.Windows.Forms.Label With {.Name = "Label18", .Text = "State", .AutoSize = True}
        Me.txtCity = New System.Windows.Forms.TextBox With {.Name = "txtCity", .Width = 160}
        Me.Label19 = New System.Windows.Forms.Label With {.Name = "Label19", .Text = "Town / City / District", .AutoSize = True}
        Me.txtAddress4 = New System.Windows.Forms.TextBox With {.Name = "txtAddress4", .Width = 160}
        Me.Label16 = New System.Windows.Forms.Label With {.Name = "Label16", .Text = "Area / Locality", .AutoSize = True}
        Me.txtAddress3 = New System.Windows.Forms.TextBox With {.Name = "txtAddress3", .Width = 160}
        Me.Label17 = New System.Windows.Forms.Label With {.Name = "Label17", .Text = "Road / Street / Lane", .AutoSize = True}
        Me.txtAddress2 = New System.Windows.Forms.TextBox With {.Name = "txtAddress2", .Width = 160}
        Me.Label15 = New System.Windows.Forms.Label With {.Name = "Label15", .Text = "Name of Premises / Building", .AutoSize = True}
        Me.txtAddress1 = New System.Windows.Forms.TextBox With {.Name = "txtAddress1", .Width = 160}
        Me.Label14 = New System.Windows.Forms.Label With {.Name = "Label14", .Text = "Flat / Door / Block No.", .AutoSize = True}
        Me.Label13 = New System.Windows.Forms.Label With {.Name = "Label13", .Text = "Name of Accounts Officer", .AutoSize = True}
        Me.txtAccountantName = New System.Windows.Forms.TextBox With {.Name = "txtAccountantName", .Width = 160}
        Me.Label9 = New System.Windows.Forms.Label With {.Name = "Label9", .Text = "PAO Registration No.", .AutoSize = True}
        Me.txtPAORegistrationNo = New System.Windows.Forms.TextBox With {.Name = "txtPAORegistrationNo", .Width = 160}
        Me.Label4 = New System.Windows.Forms.Label With {.Name = "Label4", .Text = "Telephone No.", .AutoSize = True}
        Me.txtAOPhone = New System.Windows.Forms.TextBox With {.Name = "txtAOPhone", .Width = 160}
        Me.txtAOSTD = New System.Windows.Forms.TextBox With {.Name = "txtAOSTD", .Width = 160}
        Me.Label21 = New System.Windows.Forms.Label With {.Name = "Label21", .Text = "STD Code", .AutoSize = True}
        Me.txtPIN = New System.Windows.Forms.TextBox With {.Name = "txtPIN", .Width = 160}
        Me.Label20 = New System.Windows.Forms.Label With {.Name = "Label20", .Text = "PIN Code", .AutoSize = True}
        Me.txtEmail = New System.Windows.Forms.TextBox With {.Name = "txtEmail", .Width = 160}
        Me.Label22 = New System.Windows.Forms.Label With {.Name = "Label22", .Text = "Email", .AutoSize = True}
        Me.grpPersonResponsible = New System.Windows.Forms.GroupBox With {.Name = "grpPersonResponsible", .Text = "Person Responsible", .Size = New System.Drawing.Size(1100, 230)}
        Me.Label36 = New System.Windows.Forms.Label With {.Name = "Label36", .Text = "Country", .AutoSize = True}
        Me.txtPREmail = New System.Windows.Forms.TextBox With {.Name = "txtPREmail", .Width = 160}
        Me.Label23 = New System.Windows.Forms.Label With {.Name = "Label23", .Text = "Email", .AutoSize = True}
        Me.txtPRPhone = New System.Windows.Forms.TextBox With {.Name = "txtPRPhone", .Width = 160}
        Me.txtPRSTD = New System.Windows.Forms.TextBox With {.Name = "txtPRSTD", .Width = 160}
        Me.Label24 = New System.Windows.Forms.Label With {.Name = "Label24", .Text = "STD Code", .AutoSize = True}
        Me.txtPRPin = New System.Windows.Forms.TextBox With {.Name = "txtPRPin", .Width = 160}
        Me.Label25 = New System.Windows.Forms.Label With {.Name = "Label25", .Text = "PIN Code", .AutoSize = True}
        Me.cboPRState = New System.Windows.Forms.ComboBox With {.Name = "cboPRState", .Width = 160}
        Me.Label26 = New System.Windows.Forms.Label With {.Name = "Label26", .Text = "State", .AutoSize = True}
        Me.txtPRCity = New System.Windows.Forms.TextBox With {.Name = "txtPRCity", .Width = 160}
        Me.Label27 = New System.Windows.Forms.Label With {.Name = "Label27", .Text = "Town / City / District", .AutoSize = True}
        Me.txtPRAddress4 = New System.Windows.Forms.TextBox With {.Name = "txtPRAddress4", .Width = 160}
        Me.Label28 = New System.Windows.Forms.Label With {.Name = "Label28", .Text = "Area / Locality", .AutoSize = True}
        Me.txtPRAddress3 = New System.Windows.Forms.TextBox With {.Name = "txtPRAddress3", .Width = 160}
        Me.Label29 = New System.Windows.Forms.Label With {.Name = "Label29", .Text = "Road / Street / Lane", .AutoSize = True}
        Me.txtPRAddress2 = New System.Windows.Forms.TextBox With {.Name = "txtPRAddress2", .Width = 160}
        Me.Label30 = New System.Windows.Forms.Label With {.Name = "Label30", .Text = "Name of Premises / Building", .AutoSize = True}
        Me.txtPRAddress1 = New System.Windows.Forms.TextBox With {.Name = "txtPRAddress1", .Width = 160}
        Me.Label31 = New System.Windows.Forms.Label With {.Name = "Label31", .Text = "Flat / Door / Block No.", .AutoSize = True}
        Me.txtPRDesignation = New System.Windows.Forms.TextBox With {.Name = "txtPRDesignation", .Width = 160}
        Me.Label34 = New System.Windows.Forms.Label With {.Name = "Label34", .Text = "Designation", .AutoSize = True}
        Me.txtPRName = New System.Windows.Forms.TextBox With {.Name = "txtPRName", .Width = 160}
        Me.Label35 = New System.Windows.Forms.Label With {.Name = "Label35", .Text = "Name", .AutoSize = True}
        Me.grpTypeOfStatement = New System.Windows.Forms.GroupBox With {.Name = "grpTypeOfStatement", .Text = "Type of Statement", .Size = New System.Drawing.Size(1100, 70)}
        Me.Label32 = New System.Windows.Forms.Label With {.Name = "Label32", .Text = "Provisional Receipt No.", .AutoSize = True}
        Me.txtProvisionalReceiptNo = New System.Windows.Forms.TextBox With {.Name = "txtProvisionalReceiptNo", .Width = 160}
        Me.Label40 = New System.Windows.Forms.Label With {.Name = "Label40", .Text = "Statement filed earlier for this month?", .AutoSize = True}
        Me.chkReturnFiledEarlier1 = New System.Windows.Forms.CheckBox With {.Name = "chkReturnFiledEarlier1", .Text = "No", .AutoSize = True}
        Me.chkReturnFiledEarlier0 = New System.Windows.Forms.CheckBox With {.Name = "chkReturnFiledEarlier0", .Text = "Yes", .AutoSize = True}
        Me.grpCategoryOfDeductor = New System.Windows.Forms.GroupBox With {.Name = "grpCategoryOfDeductor", .Text = "Category of Deductor", .Size = New System.Drawing.Size(1100, 110)}
        Me.cboSubMinistry = New System.Windows.Forms.ComboBox With {.Name = "cboSubMinistry", .Width = 160}
        Me.cboMinistry = New System.Windows.Forms.ComboBox With {.Name = "cboMinistry", .Width = 160}
        Me.cboDeductorState = New System.Windows.Forms.ComboBox With {.Name = "cboDeductorState", .Width = 160}
        Me.cboLastCategory = New System.Windows.Forms.ComboBox With {.Name = "cboLastCategory", .Width = 160}
        Me.cboCategory = New System.Windows.Forms.ComboBox With {.Name = "cboCategory", .Width = 160}
        Me.Label42 = New System.Windows.Forms.Label With {.Name = "Label42", .Text = "Other Sub Ministry Name", .AutoSize = True}
        Me.Label41 = New System.Windows.Forms.Label With {.Name = "Label41", .Text = "Sub Ministry / Department Name", .AutoSize = True}
        Me.Label39 = New System.Windows.Forms.Label With {.Name = "Label39", .Text = "Ministry / Department Name", .AutoSize = True}
        Me.Label38 = New System.Windows.Forms.Label With {.Name = "Label38", .Text = "State Name", .AutoSize = True}
        Me.Label33 = New System.Windows.Forms.Label With {.Name = "Label33", .Text = "Category in Previous Statement", .AutoSize = True}
        Me.Label37 = New System.Windows.Forms.Label With {.Name = "Label37", .Text = "Category of Deductor", .AutoSize = True}
        Me.txtSubMinistryNameOther = New System.Windows.Forms.TextBox With {.Name = "txtSubMinistryNameOther", .Width = 160}
        Me.grpVer = New System.Windows.Forms.GroupBox With {.Name = "grpVer", .Text = "Verification", .Size = New System.Drawing.Size(1100, 110)}
        Me.txtPlace = New System.Windows.Forms.TextBox With {.Name = "txtPlace", .Width = 160}
        Me.Label45 = New System.Windows.Forms.Label With {.Name = "Label45", .Text = "Place", .AutoSize = True}
        Me.Label43 = New System.Windows.Forms.Label With {.Name = "Label43", .Text = "Name", .AutoSize = True}
        Me.txtVerName = New System.Windows.Forms.TextBox With {.Name = "txtVerName", .Width = 160}
        Me.Label44 = New System.Windows.Forms.Label With {.Name = "Label44", .Text = "Date", .AutoSize = True}
        Me.mskDate = New System.Windows.Forms.MaskedTextBox With {.Name = "mskDate", .Width = 160}
        Me.Label46 = New System.Windows.Forms.Label With {.Name = "Label46", .Text = "I hereby certify that all the particulars furnished above are correct and complete.", .AutoSize = True}
        Me.grpTransferVoucherDetails = New System.Windows.Forms.GroupBox With {.Name = "grpTransferVoucherDetails", .Text = "Transfer Voucher Details", .Size = New System.Drawing.Size(1100, 720)}
        Me.cmdPrintTable = New System.Windows.Forms.Button With {.Name = "cmdPrintTable", .Text = "Print Table", .Size = New System.Drawing.Size(120, 28)}
        Me.cmdExport = New System.Windows.Forms.Button With {.Name = "cmdExport", .Text = "Export", .Size = New System.Drawing.Size(120, 28)}
        Me.sprDDODetails = New FarPoint.Win.Spread.FpSpread With {.Name = "sprDDODetails", .Size = New System.Drawing.Size(1100, 300)}
        Me.sprDDODetails_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.grpStatementSummary = New System.Windows.Forms.GroupBox With {.Name = "grpStatementSummary", .Text = "Statement Summary", .Size = New System.Drawing.Size(1100, 110)}
        Me.Label51 = New System.Windows.Forms.Label With {.Name = "Label51", .Text = "DDO Records Updated", .AutoSize = True}
        Me.txtDDOUpdated = New System.Windows.Forms.TextBox With {.Name = "txtDDOUpdated", .Width = 160}
        Me.txtTotalTDSReported = New System.Windows.Forms.TextBox With {.Name = "txtTotalTDSReported", .Width = 160}
        Me.Label52 = New System.Windows.Forms.Label With {.Name = "Label52", .Text = "Total TDS/TCS Reported", .AutoSize = True}
        Me.Label53 = New System.Windows.Forms.Label With {.Name = "Label53", .Text = "Number of Entries", .AutoSize = True}
        Me.txtNoOfItem5 = New System.Windows.Forms.TextBox With {.Name = "txtNoOfItem5", .Width = 160}
        Me.txtDDODeleted = New System.Windows.Forms.TextBox With {.Name = "txtDDODeleted", .Width = 160}
        Me.Label47 = New System.Windows.Forms.Label With {.Name = "Label47", .Text = "DDO Records Deleted", .AutoSize = True}
        Me.Label50 = New System.Windows.Forms.Label With {.Name = "Label50", .Text = "DDO Records Added", .AutoSize = True}
        Me.txtDDOAdded = New System.Windows.Forms.TextBox With {.Name = "txtDDOAdded", .Width = 160}
        Me.txtTotalTDSRemitted = New System.Windows.Forms.TextBox With {.Name = "txtTotalTDSRemitted", .Width = 160}
        Me.Label48 = New System.Windows.Forms.Label With {.Name = "Label48", .Text = "Total TDS/TCS Remitted", .AutoSize = True}
        Me.Label49 = New System.Windows.Forms.Label With {.Name = "Label49", .Text = "Count of DDO Records", .AutoSize = True}
        Me.txtCountOfDDO = New System.Windows.Forms.TextBox With {.Name = "txtCountOfDDO", .Width = 160}
        Me.sprNotes = New FarPoint.Win.Spread.FpSpread With {.Name = "sprNotes", .Size = New System.Drawing.Size(1100, 300)}
        Me.sprNotes_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.sprDDODetailsRevised = New FarPoint.Win.Spread.FpSpread With {.Name = "sprDDODetailsRevised", .Size = New System.Drawing.Size(1100, 300)}
        Me.sprDDODetailsRevised_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.Label54 = New System.Windows.Forms.Label With {.Name = "Label54", .Text = "Month Ending", .AutoSize = True}
        Me.lblMonthEnding = New System.Windows.Forms.Label With {.Name = "lblMonthEnding", .Text = "lblMonthEnding", .AutoSize = True}
        Me.lblFY = New System.Windows.Forms.Label With {.Name = "lblFY", .Text = "lblFY", .AutoSize = True}
        Me.Label8 = New System.Windows.Forms.Label With {.Name = "Label8", .Text = "Financial Year", .AutoSize = True}
        Me.btnSave = New System.Windows.Forms.Button With {.Name = "btnSave", .Text = "Save", .Size = New System.Drawing.Size(120, 28)}
        Me.btnCreateFile = New System.Windows.Forms.Button With {.Name = "btnCreateFile", .Text = "Create File", .Size = New System.Drawing.Size(120, 28)}
        Me.btnOpenValidationUtility = New System.Windows.Forms.Button With {.Name = "btnOpenValidationUtility", .Text = "Validation Utility", .Size = New System.Drawing.Size(120, 28)}
        Me.btnClose = New System.Windows.Forms.Button With {.Name = "btnClose", .Text = "Close", .Size = New System.Drawing.Size(120, 28)}
        Me.btnImportTextFile = New System.Windows.Forms.Button With {.Name = "btnImportTextFile", .Text = "Import Text File", .Size = New System.Drawing.Size(120, 28)}
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label With {.Name = "lblOldAssesseeNo", .Text = "lblOldAssesseeNo", .AutoSize = True, .Visible = False}
        Me.lblAssesseeNo = New System.Windows.Forms.Label With {.Name = "lblAssesseeNo", .Text = "lblAssesseeNo", .AutoSize = True, .Visible = False}
        Me.ContextMenuStripOriginal = New System.Windows.Forms.ContextMenuStrip(Me.components) With {.Name = "ContextMenuStripOriginal"}
        Me.InsertRowSingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "InsertRowSingleToolStripMenuItem", .Text = "Insert Row"}
        Me.InsertBulkRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "InsertBulkRowToolStripMenuItem", .Text = "Insert Rows"}
        Me.DeleteRowSingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "DeleteRowSingleToolStripMenuItem", .Text = "Delete Row"}
        Me.DeleteRowBulkGiveRageOfRowsToBeDeletedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "DeleteRowBulkGiveRageOfRowsToBeDeletedToolStripMenuItem", .Text = "Delete Rows (give the range)"}
        Me.ContextMenuStripRevised = New System.Windows.Forms.ContextMenuStrip(Me.components) With {.Name = "ContextMenuStripRevised"}
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "DeleteRowToolStripMenuItem", .Text = "Delete Row"}
        Me.InsertBulkRowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem With {.Name = "InsertBulkRowToolStripMenuItem1", .Text = "Insert Rows"}
        Me.btnVerifyPAN = New System.Windows.Forms.Button With {.Name = "btnVerifyPAN", .Text = "Verify TAN", .Size = New System.Drawing.Size(120, 28)}
        Me.btnFillFromMaster = New System.Windows.Forms.Button With {.Name = "btnFillFromMaster", .Text = "Fill from Master", .Size = New System.Drawing.Size(120, 28)}
        Me.txtPRMobileNo = New System.Windows.Forms.TextBox With {.Name = "txtPRMobileNo", .Width = 160}
        Me.Label59 = New System.Windows.Forms.Label With {.Name = "Label59", .Text = "Mobile No.", .AutoSize = True}
        Me.CboPRCountry = New System.Windows.Forms.ComboBox With {.Name = "CboPRCountry", .Width = 160}
        Me.msktxtAOTAN = New System.Windows.Forms.MaskedTextBox With {.Name = "msktxtAOTAN", .Width = 160}
        Me.Label55 = New System.Windows.Forms.Label With {.Name = "Label55", .Text = "TAN of Accounts Officer", .AutoSize = True}
        Me.msktxtSplTAN = New System.Windows.Forms.MaskedTextBox With {.Name = "msktxtSplTAN", .Width = 160}
        Me.txtAGCode = New System.Windows.Forms.TextBox With {.Name = "txtAGCode", .Width = 160}
        Me.Label58 = New System.Windows.Forms.Label With {.Name = "Label58", .Text = "Special TAN", .AutoSize = True}
        Me.Label57 = New System.Windows.Forms.Label With {.Name = "Label57", .Text = "Middle Name", .AutoSize = True}
        Me.txtPRMName = New System.Windows.Forms.TextBox With {.Name = "txtPRMName", .Width = 160}
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPRFName = New System.Windows.Forms.TextBox With {.Name = "txtPRFName", .Width = 160}
        Me.Label56 = New System.Windows.Forms.Label With {.Name = "Label56", .Text = "First Name", .AutoSize = True}
        Me.CboAOCountry = New System.Windows.Forms.ComboBox With {.Name = "CboAOCountry", .Width = 160}
        Me.Label60 = New System.Windows.Forms.Label With {.Name = "Label60", .Text = "Country", .AutoSize = True}
        Me.TabPage2 = New System.Windows.Forms.TabPage With {.Name = "TabPage2", .Text = "Notes"}
        Me.sprValidation = New FarPoint.Win.Spread.FpSpread With {.Name = "sprValidation", .Size = New System.Drawing.Size(1100, 300)}
        Me.sprValidation_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.sprDDODetails.Sheets.Add(Me.sprDDODetails_Sheet1)
        Me.sprDDODetails_Sheet1.ColumnCount = 17
        Me.sprDDODetails_Sheet1.RowCount = 15
        Me.sprDDODetailsRevised.Sheets.Add(Me.sprDDODetailsRevised_Sheet1)
        Me.sprDDODetailsRevised_Sheet1.ColumnCount = 27
        Me.sprDDODetailsRevised_Sheet1.RowCount = 15
        ' The nature of deduction is picked from the four texts the code saves, checks and writes to the file.
        Dim NatureCellType As New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        NatureCellType.Items = New String() {"Form 138 (Salary - 24Q)", "Form 140 (Non-Salary - 26Q)", "Form 144 (Non-Resident - 27Q)", "Form 143 (TCS - 27EQ)"}
        Me.sprDDODetails_Sheet1.Columns.Get(0).CellType = NatureCellType
        Me.sprDDODetails_Sheet1.Columns.Get(0).Width = 200.0!
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(10).CellType = NatureCellType
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(10).Width = 200.0!
        Me.sprDDODetails_Sheet1.Columns.Get(1).Width = 90.0!
        Me.sprDDODetails_Sheet1.Columns.Get(2).Width = 130.0!
        Me.sprDDODetails_Sheet1.Columns.Get(4).Width = 100.0!
        Me.sprDDODetails_Sheet1.Columns.Get(5).Width = 200.0!
        Me.sprDDODetails_Sheet1.Columns.Get(14).Width = 100.0!
        Me.sprDDODetails_Sheet1.Columns.Get(15).Width = 110.0!
        Me.sprDDODetails_Sheet1.Columns.Get(16).Width = 80.0!
        Me.sprDDODetails_Sheet1.Columns.Get(0).Label = "Form Type / Nature of Deduction"
        Me.sprDDODetails_Sheet1.Columns.Get(1).Label = "DDO Mapping"
        Me.sprDDODetails_Sheet1.Columns.Get(2).Label = "DDO Registration No."
        Me.sprDDODetails_Sheet1.Columns.Get(3).Label = "DDO Code"
        Me.sprDDODetails_Sheet1.Columns.Get(4).Label = "TAN of DDO"
        Me.sprDDODetails_Sheet1.Columns.Get(5).Label = "Name of DDO"
        Me.sprDDODetails_Sheet1.Columns.Get(6).Label = "Address 1"
        Me.sprDDODetails_Sheet1.Columns.Get(7).Label = "Address 2"
        Me.sprDDODetails_Sheet1.Columns.Get(8).Label = "Address 3"
        Me.sprDDODetails_Sheet1.Columns.Get(9).Label = "Address 4"
        Me.sprDDODetails_Sheet1.Columns.Get(10).Label = "City"
        Me.sprDDODetails_Sheet1.Columns.Get(11).Label = "State"
        Me.sprDDODetails_Sheet1.Columns.Get(12).Label = "PIN Code"
        Me.sprDDODetails_Sheet1.Columns.Get(13).Label = "Email"
        Me.sprDDODetails_Sheet1.Columns.Get(14).Label = "Tax Deducted"
        Me.sprDDODetails_Sheet1.Columns.Get(15).Label = "TDS/TCS Remitted"
        Me.sprDDODetails_Sheet1.Columns.Get(16).Label = "TAN Verified"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(0).Label = "Sr. No."
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(1).Label = "Revision Mode"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(2).Label = "Last TAN of DDO"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(3).Label = "TAN of DDO"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(4).Label = "Name of DDO"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(5).Label = "Last DDO Registration No."
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(6).Label = "DDO Registration No."
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(7).Label = "Last DDO Code"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(8).Label = "DDO Code"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(9).Label = "Last Nature of Deduction"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(10).Label = "Form Type / Nature of Deduction"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(11).Label = "DDO Mapping"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(12).Label = "Address 1"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(13).Label = "Address 2"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(14).Label = "Address 3"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(15).Label = "Address 4"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(16).Label = "City"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(17).Label = "State"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(18).Label = "PIN Code"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(19).Label = "Email"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(20).Label = "Last Tax Deducted"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(21).Label = "Tax Deducted"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(22).Label = "Change in Tax Deducted"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(23).Label = "Last TDS/TCS Remitted"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(24).Label = "TDS/TCS Remitted"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(25).Label = "Change in TDS/TCS Remitted"
        Me.sprDDODetailsRevised_Sheet1.Columns.Get(26).Label = "TAN Verified"
        Me.sprNotes.Sheets.Add(Me.sprNotes_Sheet1)
        Me.sprNotes_Sheet1.ColumnCount = 2
        Me.sprNotes_Sheet1.RowCount = 15
        Me.sprValidation.Sheets.Add(Me.sprValidation_Sheet1)
        Me.sprValidation_Sheet1.ColumnCount = 2
        Me.sprValidation_Sheet1.RowCount = 15
        Me.sprValidation_Sheet1.Columns.Get(0).Label = "Error"
        Me.sprValidation_Sheet1.Columns.Get(0).Width = 1000.0!
        Me.sprValidation_Sheet1.Columns.Get(1).Visible = False
        Me.cboMonth.Items.AddRange(New Object() {"Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec", "Jan", "Feb", "Mar"})
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboCategory.Items.AddRange(New Object() {"Central Govt.", "State Govt."})
        Dim states As Object() = {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"}
        Me.cboState.Items.AddRange(states)
        Me.cboPRState.Items.AddRange(states)
        Me.cboDeductorState.Items.AddRange(states)
        Dim countries As Object() = {"AFGHANISTAN", "AKROTIRI", "ALBANIA", "ALGERIA", "AMERICAN SAMOA", "ANDORRA", "ANGOLA", "ANGUILLA", "ANTARCTICA", "ANTIGUA AND BARBUDA", "ARGENTINA", "ARMENIA", "ARUBA", "ASHMORE AND CARTIER ISLANDS", "AUSTRALIA", "AUSTRIA", "AZERBAIJAN", "BAHRAIN", "BAILIWICK OF GUERNSEY", "BAILIWICK OF JERSEY", "BAKER ISLAND", "BANGLADESH", "BARBADOS", "BELARUS", "BELGIUM", "BELIZE", "BENIN PORTO", "BERMUDA", "BHUTAN", "BOLIVIA", "BOSNIAAND HERZEGOVINA", "BOTSWANA", "BOUVET ISLAND", "BRAZIL", "BRITISH INDIAN OCEAN TERRITORY", "BRUNEI", "BULGARIA", "BURKINA FASO", "BURUNDI", "CAMBODIA", "CAMEROON", "CANADA", "CAPE VERDE", "CAYMAN ISLANDS", "CENTRAL AFRICAN REPUBLIC", "CHAD", "CHILE", "CHINA", "CHRISTMAS ISLAND", "CLIPPERTON ISLAND", "COCOS (KEELING) ISLANDS", "COLOMBIA", "COMMONWEALTH OF PUERTO RICO", "COMMONWEALTH OF THE NORTHERN MARIANA ISLANDS", "COMOROS", "CONGO,DEMOCRATIC REPUBLIC OF THE", "CONGO,REPUBLIC OF THE", "COOK ISLANDS", "CORAL SEA ISLANDS", "CORAL SEA ISLANDS TERRITORY", "COSTA RICA", "COTE D'IVOIRE", "CROATIA", "CUBA", "CYPRUS", "CZECH REPUBLIC", "DENMARK", "DEPARTMENTAL COLLECTIVITY OF MAYOTTE", "DHEKELIA", "DJIBOUTI", "DOMINICA", "DOMINICAN REPUBLIC", "EAST TIMOR (TIMORLASTE)", "ECUADOR", "EGYPT", "ELSALVADOR", "EQUATORIAL GUINEA", "ERITREA", "ESTONIA", "ETHIOPIA", "FALKLAND ISLANDS (ISLAS MALVINAS)", "FAROE ISLANDS", "FIJI", "FINLAND", "FRANCE", "FRENCH GUIANA", "FRENCH POLYNESIA", "FRENCH SOUTHERN ISLANDS", "GABON", "GEORGIA", "GERMANY", "GEURNSEY", "GHANA", "GIBRALTAR", "GREECE", "GREENLAND", "GRENADA", "GUADELOUPE", "GUAM", "GUATEMALA", "GUERNSEY", "GUINEA", "GUINEABISSAU", "GUYANA", "HAITI", "HEARD ISLAND AND MCDONALD ISLANDS", "HONDURAS", "HONG KONG", "HOWLAND ISLAND", "HUNGARY", "ICELAND", "INDIA", "INDONESIA", "IRAN", "IRAQ", "IRELAND", "ISLE OF MAN", "ISRAEL", "ITALY", "JAMAICA", "JAN MAYEN", "JAPAN", "JARVIS ISLAND", "JERSEY", "JOHNSTON ATOLL", "JORDAN", "KAZAKHSTAN", "KENYA", "KINGMAN REEF", "KIRIBATI", "KOREA, NORTH", "KOREA, SOUTH", "KOSOVO", "KUWAIT", "KYRGYZSTAN", "LAOS", "LATVIA", "LEBANON", "LESOTHO", "LIBERIA", "LIBYA", "LIECHTENSTEIN", "LITHUANIA", "LUXEMBOURG", "MACAU", "MACEDONIA", "MADAGASCAR", "MALAWI", "MALAYSIA", "MALAYSIA (LABUAN)", "MALDIVES", "MALI", "MALTA", "MARSHALLISLANDS", "MARTINIQUE", "MAURITANIA", "MAURITIUS", "MAYOTTE", "UNITED MEXICAN STATES", "MICRONESIA, FEDERATED STATES OF", "MIDWAY ISLANDS", "MOLDOVA", "MONACO", "MONGOLIA", "MONTENEGRO", "MONTSERRAT", "MOROCCO", "MOZAMBIQUE", "MYANMAR (BURMA)", "NAMIBIA", "NAURU", "NAVASSA ISLAND", "NEPAL", "NETHERLANDS", "NETHERLANDS ANTILLES", "NEW CALEDONIA", "NEWZEALAND", "NICARAGUA", "NIGER", "NIGERIA", "NIUE", "NORFOLK ISLAND", "NORTHERN MARIANA ISLANDS", "NORWAY", "OMAN", "PAKISTAN", "PALAU", "PALMYRA ATOLL", "PANAMA", "PAPUA NEW GUINEA", "PARACEL ISLANDS", "PARAGUAY", "PERU", "PHILIPPINES", "PITCAIRN ISLANDS", "PITCAIRN, HENDERSON, DUCIE, AND OENO ISLANDS", "POLAND", "PORTUGAL", "PUERTO RICO", "QATAR", "REUNION", "ROMANIA", "RUSSIA", "RWANDA", "SAINT BARTHELEMY", "SAINT HELENA", "SAINT KITTS AND NEVIS", "SAINT LUCIA", "SAINT MARTIN", "SAINT PIERRE AND MIQUELON", "SAINT VINCENT AND THE GRENADINES", "SAMOA", "SANMARINO", "SAO TOME AND PRINCIPE", "SAUDI ARABIA", "SENEGAL", "SERBIA", "SEYCHELLES", "SIERRA LEONE", "SINGAPORE", "SLOVAKIA", "SLOVENIA", "SOLOMON ISLANDS", "SOMALIA", "SOUTH AFRICA", "SOUTH GEORGIA AND SOUTH SANDWICH ISLANDS", "SPRATLY ISLANDS", "SPAIN", "SRI LANKA", "ST. VINCENT & GRENADINES", "SUDAN", "SURINAME", "SVALBARD", "SWAZILAND", "SWEDEN", "SWITZERLAND", "SYRIA", "TAIWAN", "TAJIKISTAN", "TANZANIA", "TERRITORIAL COLLECTIVITY OF ST. PIERRE & MIQUELON", "TERRITORY OF AMERICAN SAMOA", "TERRITORY OF ASHMORE AND CARTIER ISLANDS", "TERRITORY OF CHRISTMAS ISLAND", "TERRITORY OF COCOS (KEELING) ISLANDS", "TERRITORY OF GUAM", "TERRITORY OF HEARD ISLAND & MCDONALD ISLANDS", "TERRITORY OF NORFOLK ISLAND", "THAILAND", "THE BAHAMAS", "THE GAMBIA", "TOGO", "TOKELAU", "TONGA", "TRINIDAD AND TOBAGO", "TUNISIA", "TURKEY", "TURKMENISTAN", "TURKS AND CAICOS ISLANDS", "TUVALU", "UGANDA", "UKRAINE", "UNITED ARAB EMIRATES", "UNITED KINGDOM", "UNITED STATES VIRGIN ISLANDS", "UNITED STATES OF AMERICA", "URUGUAY", "UZBEKISTAN", "VANUATU", "VATICAN CITY (HOLYSEE)", "VENEZUELA", "VIETNAM", "VIRGIN ISLANDS, BRITISH", "VIRGIN ISLANDS, U.S.", "WAKE ISLAND", "WALLIS AND FUTUNA", "WESTERN SAHARA", "YEMEN", "ZAMBIA", "ZIMBABWE", "COMBODIA", "CONGO", "IVORY COAST", "WEST INDIES", "BRITISH VIRGIN ISLANDS"}
        Me.CboAOCountry.Items.AddRange(countries)
        Me.CboPRCountry.Items.AddRange(countries)
        Me.cboMinistry.Items.AddRange(New Object() {"1-Civil", "2-Railway", "3-Defence", "4-Telecommunication", "5-Post"})
        Me.cboSubMinistry.Items.AddRange(New Object() {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals & Petrochemicals", "Civil Aviation & Tourism", "Coal", "Consumer Affairs, Food & Public Distribution", "Commerce & Textiles", "Environment & Forest and Ministry of Earth Science", "External affairs and Overseas Indian affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", "Controller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", "Home Affairs and development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions", "Petroleum and Natural Gas", "Planning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", "Rural Development and Panchayati Raj", "Science and Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", "D/o of Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Povery Alleviation", "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha Secretariat", "Election Commision", " Andaman and Nicobar Islands Administration", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshwadeep", "Pondicherry Administration", "Pay and Account Officers (Audit)", "Non-conventional energy sources", "Government of NCT of Delhi", "Others"})
        Me.cboCorrectionType.Items.AddRange(New Object() {"M - Modification", "X - Cancellation"})
        Me.cboLastCategory.Items.AddRange(New Object() {"Central Government", "State Government"})
        Me.ContextMenuStripOriginal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertRowSingleToolStripMenuItem, Me.InsertBulkRowToolStripMenuItem, Me.DeleteRowSingleToolStripMenuItem, Me.DeleteRowBulkGiveRageOfRowsToBeDeletedToolStripMenuItem})
        Me.ContextMenuStripRevised.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem, Me.InsertBulkRowToolStripMenuItem1})
        Me.sprDDODetails.ContextMenuStrip = Me.ContextMenuStripOriginal
        Me.sprDDODetailsRevised.ContextMenuStrip = Me.ContextMenuStripRevised
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Controls.Add(Flow(Pair(Me.Label2, Me.cboMonth), Me.lblMonth, Pair(Me.Label5, Me.cboReturnType), Pair(Me.Label54, Me.lblMonthEnding), Pair(Me.Label8, Me.lblFY), Me.lblAssesseeNo, Me.lblOldAssesseeNo))
        Me.Panel2.Controls.Add(Flow(Me.btnSave, Me.btnCreateFile, Me.btnOpenValidationUtility, Me.btnImportTextFile, Me.btnClose))
        ' Each caption stands before its box; the tabs are the ones the error list opens (0 AO-Resp
        ' Details, 1 Other Details, 2 Transaction Detail Record, 3 the list itself).
        Me.grpRevised.Controls.Add(Flow(Pair(Me.Label1, Me.txtPreviousReceiptNo), Pair(Me.Label3, Me.txtOriginalReceiptNo), Pair(Me.Label7, Me.cboCorrectionType)))
        Me.grpAODetails.Controls.Add(Flow(Pair(Me.Label10, Me.txtAIN), Pair(Me.Label55, Me.msktxtAOTAN), Pair(Me.Label58, Me.msktxtSplTAN), Pair(Me.Label12, Me.txtAGCode), Pair(Me.Label13, Me.txtAccountantName), Pair(Me.Label9, Me.txtPAORegistrationNo), Pair(Me.Label14, Me.txtAddress1), Pair(Me.Label15, Me.txtAddress2), Pair(Me.Label17, Me.txtAddress3), Pair(Me.Label16, Me.txtAddress4), Pair(Me.Label19, Me.txtCity), Pair(Me.Label18, Me.cboState), Pair(Me.Label20, Me.txtPIN), Pair(Me.Label60, Me.CboAOCountry), Pair(Me.Label22, Me.txtEmail), Pair(Me.Label21, Me.txtAOSTD), Pair(Me.Label4, Me.txtAOPhone)))
        Me.grpPersonResponsible.Controls.Add(Flow(Pair(Me.Label35, Me.txtPRName), Pair(Me.Label56, Me.txtPRFName), Pair(Me.Label57, Me.txtPRMName), Pair(Me.Label34, Me.txtPRDesignation), Pair(Me.Label31, Me.txtPRAddress1), Pair(Me.Label30, Me.txtPRAddress2), Pair(Me.Label29, Me.txtPRAddress3), Pair(Me.Label28, Me.txtPRAddress4), Pair(Me.Label27, Me.txtPRCity), Pair(Me.Label26, Me.cboPRState), Pair(Me.Label25, Me.txtPRPin), Pair(Me.Label36, Me.CboPRCountry), Pair(Me.Label23, Me.txtPREmail), Pair(Me.Label24, Me.txtPRSTD), Pair(Me.Label6, Me.txtPRPhone), Pair(Me.Label59, Me.txtPRMobileNo)))
        Me.grpTypeOfStatement.Controls.Add(Flow(Pair(Me.Label40, Me.chkReturnFiledEarlier0, Me.chkReturnFiledEarlier1), Pair(Me.Label32, Me.txtProvisionalReceiptNo)))
        Me.grpCategoryOfDeductor.Controls.Add(Flow(Pair(Me.Label37, Me.cboCategory), Pair(Me.Label33, Me.cboLastCategory), Pair(Me.Label38, Me.cboDeductorState), Pair(Me.Label39, Me.cboMinistry), Pair(Me.Label41, Me.cboSubMinistry), Pair(Me.Label42, Me.txtSubMinistryNameOther)))
        Me.grpVer.Controls.Add(Flow(Me.Label46, Pair(Me.Label43, Me.txtVerName), Pair(Me.Label45, Me.txtPlace), Pair(Me.Label44, Me.mskDate)))
        Me.grpTransferVoucherDetails.Controls.Add(Flow(Me.btnFillFromMaster, Me.btnVerifyPAN, Me.cmdExport, Me.cmdPrintTable, Me.Label11, Me.sprDDODetails, Me.sprDDODetailsRevised))
        Me.grpStatementSummary.Controls.Add(Flow(Pair(Me.Label49, Me.txtCountOfDDO), Pair(Me.Label48, Me.txtTotalTDSRemitted), Pair(Me.Label50, Me.txtDDOAdded), Pair(Me.Label51, Me.txtDDOUpdated), Pair(Me.Label47, Me.txtDDODeleted), Pair(Me.Label53, Me.txtNoOfItem5), Pair(Me.Label52, Me.txtTotalTDSReported)))
        Me.tab24G.TabPages.AddRange(New System.Windows.Forms.TabPage() {Me.TabPage1, Me.grpVerification, Me.TabPage3, Me.TabPage4, Me.TabPage2})
        Me.TabPage1.Controls.Add(Flow(Me.grpAODetails, Me.grpPersonResponsible))
        Me.grpVerification.Controls.Add(Flow(Me.grpRevised, Me.grpTypeOfStatement, Me.grpCategoryOfDeductor, Me.grpVer))
        Me.TabPage3.Controls.Add(Flow(Me.grpTransferVoucherDetails, Me.grpStatementSummary))
        Me.TabPage4.Controls.Add(Flow(Me.sprValidation))
        Me.TabPage2.Controls.Add(Flow(Me.sprNotes))
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.tab24G, Me.Panel2, Me.Panel1})
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Name = "frmForm137_24G"
        Me.Text = "Form 137 (24G) "
    End Sub

    ''' <summary>
    ''' Places the controls in a panel that fills its parent and scrolls on overflow; the groups,
    ''' tab pages and both button bars are laid out through it.
    ''' </summary>
    Private Function Flow(ParamArray items() As System.Windows.Forms.Control) As System.Windows.Forms.FlowLayoutPanel
        Dim panel As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
        panel.Controls.AddRange(items)
        Return panel
    End Function

    ' A caption and its box (or options) kept together as the window wraps.
    Private Function Pair(ParamArray items() As System.Windows.Forms.Control) As System.Windows.Forms.FlowLayoutPanel
        Dim panel As System.Windows.Forms.FlowLayoutPanel = Flow(items)
        ' Fill and scrolling are undone so the pair shrinks to its contents and wraps as one unit
        ' inside the outer panel.
        panel.Dock = System.Windows.Forms.DockStyle.None
        panel.AutoSize = True
        panel.AutoScroll = False
        Return panel
    End Function
End Class
