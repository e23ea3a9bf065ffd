Partial Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonSalaryTDS))
        Dim TipAppearance8 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Me.sprMissingDeductee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMissingDeductee_Sheet1})
        Me.sprMissingDeductee.Size = New System.Drawing.Size(992, 414)
        Me.sprMissingDeductee.TabIndex = 1
        TipAppearance8.BackColor = System.Drawing.SystemColors.Info
        TipAppearance8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMissingDeductee.TextTipAppearance = TipAppearance8
        Me.sprMissingDeductee.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprMissingDeductee_Sheet1
        '
        Me.sprMissingDeductee_Sheet1.Reset()
        Me.sprMissingDeductee_Sheet1.SheetName = "Sheet1"
        Me.sprMissingDeductee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMissingDeductee_Sheet1.ColumnCount = 5
        Me.sprMissingDeductee_Sheet1.RowCount = 2
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Mark"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Branch"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Deductee Name"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Status"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMissingDeductee_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprMissingDeductee_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMissingDeductee_Sheet1.Columns.Get(0).Label = "Mark"
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).Label = "Branch"
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).Width = 115.0!
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).Label = "Deductee Name"
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).Width = 298.0!
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).Width = 109.0!
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).Label = "Status"
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).Width = 107.0!
        Me.sprMissingDeductee_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprMissingDeductee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMissingDeductee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMissingDeductee_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissingDeductee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprImport
        '
        Me.sprImport.About = "3.0.2004.2005"
        Me.sprImport.AccessibleDescription = "sprImport, Sheet1, Row 0, Column 0, "
        Me.sprImport.BackColor = System.Drawing.Color.Transparent
        Me.sprImport.Location = New System.Drawing.Point(21, 41)
        Me.sprImport.Margin = New System.Windows.Forms.Padding(4)
        Me.sprImport.Name = "sprImport"
        Me.sprImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprImport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprImport_Sheet1})
        Me.sprImport.Size = New System.Drawing.Size(27, 24)
        Me.sprImport.TabIndex = 0
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprImport.TextTipAppearance = TipAppearance6
        Me.sprImport.Visible = False
        Me.sprImport.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprImport_Sheet1
        '
        Me.sprImport_Sheet1.Reset()
        Me.sprImport_Sheet1.SheetName = "Sheet1"
        Me.sprImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprImport_Sheet1.ColumnCount = 20
        Me.sprImport_Sheet1.RowCount = 2
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2015, 5, 7, 15, 41, 6, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2015, 5, 7, 15, 41, 6, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprImport_Sheet1.Columns.Get(5).CellType = DateTimeCellType1
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2015, 5, 7, 15, 41, 26, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2015, 5, 7, 15, 41, 26, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprImport_Sheet1.Columns.Get(6).CellType = DateTimeCellType2
        Me.sprImport_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprImport_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpDeductorInfo
        '
        Me.grpDeductorInfo.Controls.Add(Me.btnFillFromAssesseeIndex)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label75)
        Me.grpDeductorInfo.Controls.Add(Me.btnCancelDeductor)
        Me.grpDeductorInfo.Controls.Add(Me.btnOkDeductor)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRAltPhone)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPhone)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRAltEmail)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRAltSTD)
        Me.grpDeductorInfo.Controls.Add(Me.cboPRChangeINAddress)
        Me.grpDeductorInfo.Controls.Add(Me.cboPRState)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRArea)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPremise)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRMobileNo)
        Me.grpDeductorInfo.Controls.Add(Me.txtPREmail)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRSTD)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPIN)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRTown)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRRoad)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRFlat)
        Me.grpDeductorInfo.Controls.Add(Me.Label56)
        Me.grpDeductorInfo.Controls.Add(Me.Label55)
        Me.grpDeductorInfo.Controls.Add(Me.Label54)
        Me.grpDeductorInfo.Controls.Add(Me.Label53)
        Me.grpDeductorInfo.Controls.Add(Me.Label52)
        Me.grpDeductorInfo.Controls.Add(Me.Label51)
        Me.grpDeductorInfo.Controls.Add(Me.Label50)
        Me.grpDeductorInfo.Controls.Add(Me.Label48)
        Me.grpDeductorInfo.Controls.Add(Me.Label57)
        Me.grpDeductorInfo.Controls.Add(Me.Label58)
        Me.grpDeductorInfo.Controls.Add(Me.Label59)
        Me.grpDeductorInfo.Controls.Add(Me.Label60)
        Me.grpDeductorInfo.Controls.Add(Me.Label61)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRDesignation)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRName)
        Me.grpDeductorInfo.Controls.Add(Me.txtConsolidateHash)
        Me.grpDeductorInfo.Controls.Add(Me.txtPreviousReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label46)
        Me.grpDeductorInfo.Controls.Add(Me.txtOrgReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label47)
        Me.grpDeductorInfo.Controls.Add(Me.lblConsolidateHash)
        Me.grpDeductorInfo.Controls.Add(Me.txtMinistryOther)
        Me.grpDeductorInfo.Controls.Add(Me.lblPreviousReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.cboMinistryState)
        Me.grpDeductorInfo.Controls.Add(Me.lblOriginalReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.txtDDORegNo)
        Me.grpDeductorInfo.Controls.Add(Me.txtPAORegNo)
        Me.grpDeductorInfo.Controls.Add(Me.cboMinistry)
        Me.grpDeductorInfo.Controls.Add(Me.txtAIN)
        Me.grpDeductorInfo.Controls.Add(Me.txtDDOCode)
        Me.grpDeductorInfo.Controls.Add(Me.txtPAOCode)
        Me.grpDeductorInfo.Controls.Add(Me.Label39)
        Me.grpDeductorInfo.Controls.Add(Me.Label38)
        Me.grpDeductorInfo.Controls.Add(Me.Label40)
        Me.grpDeductorInfo.Controls.Add(Me.Label41)
        Me.grpDeductorInfo.Controls.Add(Me.Label42)
        Me.grpDeductorInfo.Controls.Add(Me.Label43)
        Me.grpDeductorInfo.Controls.Add(Me.Label44)
        Me.grpDeductorInfo.Controls.Add(Me.Label45)
        Me.grpDeductorInfo.Controls.Add(Me.txtAltEmail)
        Me.grpDeductorInfo.Controls.Add(Me.txtEmail)
        Me.grpDeductorInfo.Controls.Add(Me.Label36)
        Me.grpDeductorInfo.Controls.Add(Me.Label37)
        Me.grpDeductorInfo.Controls.Add(Me.txtAltPhone)
        Me.grpDeductorInfo.Controls.Add(Me.txtAltSTD)
        Me.grpDeductorInfo.Controls.Add(Me.txtSTD)
        Me.grpDeductorInfo.Controls.Add(Me.txtPhone)
        Me.grpDeductorInfo.Controls.Add(Me.Label34)
        Me.grpDeductorInfo.Controls.Add(Me.Label35)
        Me.grpDeductorInfo.Controls.Add(Me.cboAddressChange)
        Me.grpDeductorInfo.Controls.Add(Me.txtPIN)
        Me.grpDeductorInfo.Controls.Add(Me.Label32)
        Me.grpDeductorInfo.Controls.Add(Me.Label33)
        Me.grpDeductorInfo.Controls.Add(Me.cboState)
        Me.grpDeductorInfo.Controls.Add(Me.txtCity)
        Me.grpDeductorInfo.Controls.Add(Me.Label30)
        Me.grpDeductorInfo.Controls.Add(Me.Label31)
        Me.grpDeductorInfo.Controls.Add(Me.txtArea)
        Me.grpDeductorInfo.Controls.Add(Me.txtRoad)
        Me.grpDeductorInfo.Controls.Add(Me.Label28)
        Me.grpDeductorInfo.Controls.Add(Me.Label29)
        Me.grpDeductorInfo.Controls.Add(Me.txtPremise)
        Me.grpDeductorInfo.Controls.Add(Me.txtFlatNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label26)
        Me.grpDeductorInfo.Controls.Add(Me.Label27)
        Me.grpDeductorInfo.Controls.Add(Me.cboLastDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.cboDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.lblLastDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.Label25)
        Me.grpDeductorInfo.Controls.Add(Me.txtBranch)
        Me.grpDeductorInfo.Controls.Add(Me.Label24)
        Me.grpDeductorInfo.Controls.Add(Me.txtDeductorName)
        Me.grpDeductorInfo.Controls.Add(Me.Label19)
        Me.grpDeductorInfo.Controls.Add(Me.txtTANRegNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label15)
        Me.grpDeductorInfo.Controls.Add(Me.txtPAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label1)
        Me.grpDeductorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDeductorInfo.ForeColor = System.Drawing.Color.Maroon
        Me.grpDeductorInfo.Location = New System.Drawing.Point(4, 52)
        Me.grpDeductorInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDeductorInfo.Name = "grpDeductorInfo"
        Me.grpDeductorInfo.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDeductorInfo.Size = New System.Drawing.Size(126, 70)
        Me.grpDeductorInfo.TabIndex = 61
        Me.grpDeductorInfo.TabStop = False
        Me.grpDeductorInfo.Text = "Deductor && Person Responsible for TDS Details"
        Me.grpDeductorInfo.Visible = False
        '
        'btnFillFromAssesseeIndex
        '
        Me.btnFillFromAssesseeIndex.Location = New System.Drawing.Point(81, 107)
        Me.btnFillFromAssesseeIndex.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromAssesseeIndex.Name = "btnFillFromAssesseeIndex"
        Me.btnFillFromAssesseeIndex.Size = New System.Drawing.Size(209, 30)
        Me.btnFillFromAssesseeIndex.TabIndex = 106
        Me.btnFillFromAssesseeIndex.Text = "Fill from Assessee Index"
        Me.btnFillFromAssesseeIndex.UseVisualStyleBackColor = True
        '
        'txtPRPAN
        '
        Me.txtPRPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPRPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPAN.Location = New System.Drawing.Point(923, 581)
        Me.txtPRPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPAN.MaxLength = 20
        Me.txtPRPAN.Name = "txtPRPAN"
        Me.txtPRPAN.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPAN.TabIndex = 105
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(657, 583)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(226, 20)
        Me.Label75.TabIndex = 104
        Me.Label75.Text = "PAN of Peroson Responsible"
        '
        'btnCancelDeductor
        '
        Me.btnCancelDeductor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelDeductor.ForeColor = System.Drawing.Color.Black
        Me.btnCancelDeductor.Location = New System.Drawing.Point(784, 649)
        Me.btnCancelDeductor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelDeductor.Name = "btnCancelDeductor"
        Me.btnCancelDeductor.Size = New System.Drawing.Size(99, 32)
        Me.btnCancelDeductor.TabIndex = 103
        Me.btnCancelDeductor.Text = "&Cancel"
        Me.btnCancelDeductor.UseVisualStyleBackColor = True
        '
        'btnOkDeductor
        '
        Me.btnOkDeductor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOkDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOkDeductor.ForeColor = System.Drawing.Color.Black
        Me.btnOkDeductor.Location = New System.Drawing.Point(657, 649)
        Me.btnOkDeductor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOkDeductor.Name = "btnOkDeductor"
        Me.btnOkDeductor.Size = New System.Drawing.Size(99, 32)
        Me.btnOkDeductor.TabIndex = 102
        Me.btnOkDeductor.Text = "&Ok"
        Me.btnOkDeductor.UseVisualStyleBackColor = True
        '
        'txtPRAltPhone
        '
        Me.txtPRAltPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRAltPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRAltPhone.Location = New System.Drawing.Point(1005, 524)
        Me.txtPRAltPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRAltPhone.MaxLength = 10
        Me.txtPRAltPhone.Name = "txtPRAltPhone"
        Me.txtPRAltPhone.Size = New System.Drawing.Size(258, 24)
        Me.txtPRAltPhone.TabIndex = 93
        '
        'txtPRPhone
        '
        Me.txtPRPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPhone.Location = New System.Drawing.Point(379, 524)
        Me.txtPRPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPhone.MaxLength = 10
        Me.txtPRPhone.Name = "txtPRPhone"
        Me.txtPRPhone.Size = New System.Drawing.Size(255, 24)
        Me.txtPRPhone.TabIndex = 90
        '
        'txtPRAltEmail
        '
        Me.txtPRAltEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRAltEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRAltEmail.Location = New System.Drawing.Point(923, 553)
        Me.txtPRAltEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRAltEmail.MaxLength = 75
        Me.txtPRAltEmail.Name = "txtPRAltEmail"
        Me.txtPRAltEmail.Size = New System.Drawing.Size(341, 24)
        Me.txtPRAltEmail.TabIndex = 97
        '
        'txtPRAltSTD
        '
        Me.txtPRAltSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRAltSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRAltSTD.Location = New System.Drawing.Point(923, 524)
        Me.txtPRAltSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRAltSTD.MaxLength = 5
        Me.txtPRAltSTD.Name = "txtPRAltSTD"
        Me.txtPRAltSTD.Size = New System.Drawing.Size(75, 24)
        Me.txtPRAltSTD.TabIndex = 92
        '
        'cboPRChangeINAddress
        '
        Me.cboPRChangeINAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPRChangeINAddress.FormattingEnabled = True
        Me.cboPRChangeINAddress.Items.AddRange(New Object() {"Yes", "No", " "})
        Me.cboPRChangeINAddress.Location = New System.Drawing.Point(923, 496)
        Me.cboPRChangeINAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPRChangeINAddress.Name = "cboPRChangeINAddress"
        Me.cboPRChangeINAddress.Size = New System.Drawing.Size(340, 26)
        Me.cboPRChangeINAddress.TabIndex = 87
        '
        'cboPRState
        '
        Me.cboPRState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPRState.FormattingEnabled = True
        Me.cboPRState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL", "ODISHA"})
        Me.cboPRState.Location = New System.Drawing.Point(923, 468)
        Me.cboPRState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPRState.Name = "cboPRState"
        Me.cboPRState.Size = New System.Drawing.Size(340, 26)
        Me.cboPRState.TabIndex = 83
        '
        'txtPRArea
        '
        Me.txtPRArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRArea.Location = New System.Drawing.Point(923, 439)
        Me.txtPRArea.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRArea.MaxLength = 25
        Me.txtPRArea.Name = "txtPRArea"
        Me.txtPRArea.Size = New System.Drawing.Size(338, 24)
        Me.txtPRArea.TabIndex = 79
        '
        'txtPRPremise
        '
        Me.txtPRPremise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPremise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPremise.Location = New System.Drawing.Point(923, 411)
        Me.txtPRPremise.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPremise.MaxLength = 25
        Me.txtPRPremise.Name = "txtPRPremise"
        Me.txtPRPremise.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPremise.TabIndex = 75
        '
        'txtPRMobileNo
        '
        Me.txtPRMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRMobileNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRMobileNo.Location = New System.Drawing.Point(296, 581)
        Me.txtPRMobileNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRMobileNo.MaxLength = 10
        Me.txtPRMobileNo.Name = "txtPRMobileNo"
        Me.txtPRMobileNo.Size = New System.Drawing.Size(338, 24)
        Me.txtPRMobileNo.TabIndex = 99
        '
        'txtPREmail
        '
        Me.txtPREmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPREmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPREmail.Location = New System.Drawing.Point(296, 553)
        Me.txtPREmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPREmail.MaxLength = 75
        Me.txtPREmail.Name = "txtPREmail"
        Me.txtPREmail.Size = New System.Drawing.Size(338, 24)
        Me.txtPREmail.TabIndex = 95
        '
        'txtPRSTD
        '
        Me.txtPRSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRSTD.Location = New System.Drawing.Point(296, 524)
        Me.txtPRSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRSTD.MaxLength = 5
        Me.txtPRSTD.Name = "txtPRSTD"
        Me.txtPRSTD.Size = New System.Drawing.Size(71, 24)
        Me.txtPRSTD.TabIndex = 89
        '
        'txtPRPIN
        '
        Me.txtPRPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPIN.Location = New System.Drawing.Point(296, 496)
        Me.txtPRPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPIN.MaxLength = 6
        Me.txtPRPIN.Name = "txtPRPIN"
        Me.txtPRPIN.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPIN.TabIndex = 85
        '
        'txtPRTown
        '
        Me.txtPRTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRTown.Location = New System.Drawing.Point(296, 468)
        Me.txtPRTown.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRTown.MaxLength = 25
        Me.txtPRTown.Name = "txtPRTown"
        Me.txtPRTown.Size = New System.Drawing.Size(338, 24)
        Me.txtPRTown.TabIndex = 81
        '
        'txtPRRoad
        '
        Me.txtPRRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRRoad.Location = New System.Drawing.Point(296, 439)
        Me.txtPRRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRRoad.MaxLength = 25
        Me.txtPRRoad.Name = "txtPRRoad"
        Me.txtPRRoad.Size = New System.Drawing.Size(338, 24)
        Me.txtPRRoad.TabIndex = 77
        '
        'txtPRFlat
        '
        Me.txtPRFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRFlat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRFlat.Location = New System.Drawing.Point(296, 411)
        Me.txtPRFlat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRFlat.MaxLength = 25
        Me.txtPRFlat.Name = "txtPRFlat"
        Me.txtPRFlat.Size = New System.Drawing.Size(338, 24)
        Me.txtPRFlat.TabIndex = 73
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(657, 500)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(151, 20)
        Me.Label56.TabIndex = 86
        Me.Label56.Text = "Change in Address"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(99, 583)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(88, 20)
        Me.Label55.TabIndex = 98
        Me.Label55.Text = "Mobile No."
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(657, 527)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(188, 20)
        Me.Label54.TabIndex = 91
        Me.Label54.Text = "Alternate Telephone No."
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(99, 527)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(116, 20)
        Me.Label53.TabIndex = 88
        Me.Label53.Text = "Telephone No."
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(657, 471)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(48, 20)
        Me.Label52.TabIndex = 82
        Me.Label52.Text = "State"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(657, 442)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(123, 20)
        Me.Label51.TabIndex = 78
        Me.Label51.Text = "Area / Location"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(657, 414)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(228, 20)
        Me.Label50.TabIndex = 74
        Me.Label50.Text = "Name of Premises / Building "
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(657, 555)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(123, 20)
        Me.Label48.TabIndex = 96
        Me.Label48.Text = "Alternate Email"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(99, 555)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(51, 20)
        Me.Label57.TabIndex = 94
        Me.Label57.Text = "Email"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(99, 498)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(33, 20)
        Me.Label58.TabIndex = 84
        Me.Label58.Text = "Pin"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(99, 470)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(163, 20)
        Me.Label59.TabIndex = 80
        Me.Label59.Text = "Town / City / District"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(99, 442)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(170, 20)
        Me.Label60.TabIndex = 76
        Me.Label60.Text = "Road / Street / Lane  "
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(99, 414)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(67, 20)
        Me.Label61.TabIndex = 72
        Me.Label61.Text = "Flat No."
        '
        'txtPRDesignation
        '
        Me.txtPRDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRDesignation.Location = New System.Drawing.Point(923, 383)
        Me.txtPRDesignation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRDesignation.MaxLength = 20
        Me.txtPRDesignation.Name = "txtPRDesignation"
        Me.txtPRDesignation.Size = New System.Drawing.Size(338, 24)
        Me.txtPRDesignation.TabIndex = 71
        '
        'txtPRName
        '
        Me.txtPRName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRName.Location = New System.Drawing.Point(296, 383)
        Me.txtPRName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRName.MaxLength = 75
        Me.txtPRName.Name = "txtPRName"
        Me.txtPRName.Size = New System.Drawing.Size(338, 24)
        Me.txtPRName.TabIndex = 69
        '
        'txtConsolidateHash
        '
        Me.txtConsolidateHash.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtConsolidateHash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsolidateHash.Location = New System.Drawing.Point(921, 624)
        Me.txtConsolidateHash.Margin = New System.Windows.Forms.Padding(4)
        Me.txtConsolidateHash.Name = "txtConsolidateHash"
        Me.txtConsolidateHash.ReadOnly = True
        Me.txtConsolidateHash.Size = New System.Drawing.Size(339, 23)
        Me.txtConsolidateHash.TabIndex = 30
        Me.txtConsolidateHash.Visible = False
        '
        'txtPreviousReceiptNo
        '
        Me.txtPreviousReceiptNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPreviousReceiptNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousReceiptNo.Location = New System.Drawing.Point(296, 656)
        Me.txtPreviousReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousReceiptNo.Name = "txtPreviousReceiptNo"
        Me.txtPreviousReceiptNo.ReadOnly = True
        Me.txtPreviousReceiptNo.Size = New System.Drawing.Size(338, 23)
        Me.txtPreviousReceiptNo.TabIndex = 29
        Me.txtPreviousReceiptNo.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(657, 385)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(98, 20)
        Me.Label46.TabIndex = 70
        Me.Label46.Text = "Designation"
        '
        'txtOrgReceiptNo
        '
        Me.txtOrgReceiptNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrgReceiptNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrgReceiptNo.Location = New System.Drawing.Point(296, 624)
        Me.txtOrgReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrgReceiptNo.Name = "txtOrgReceiptNo"
        Me.txtOrgReceiptNo.ReadOnly = True
        Me.txtOrgReceiptNo.Size = New System.Drawing.Size(338, 23)
        Me.txtOrgReceiptNo.TabIndex = 28
        Me.txtOrgReceiptNo.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(4, 385)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(253, 20)
        Me.Label47.TabIndex = 68
        Me.Label47.Text = "Name of Person Responsible"
        '
        'lblConsolidateHash
        '
        Me.lblConsolidateHash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConsolidateHash.ForeColor = System.Drawing.Color.Maroon
        Me.lblConsolidateHash.Location = New System.Drawing.Point(657, 624)
        Me.lblConsolidateHash.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConsolidateHash.Name = "lblConsolidateHash"
        Me.lblConsolidateHash.Size = New System.Drawing.Size(201, 25)
        Me.lblConsolidateHash.TabIndex = 27
        Me.lblConsolidateHash.Text = "Consolidate Hash Code"
        Me.lblConsolidateHash.Visible = False
        '
        'txtMinistryOther
        '
        Me.txtMinistryOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMinistryOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinistryOther.Location = New System.Drawing.Point(923, 351)
        Me.txtMinistryOther.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMinistryOther.MaxLength = 150
        Me.txtMinistryOther.Name = "txtMinistryOther"
        Me.txtMinistryOther.Size = New System.Drawing.Size(338, 24)
        Me.txtMinistryOther.TabIndex = 67
        '
        'lblPreviousReceiptNo
        '
        Me.lblPreviousReceiptNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviousReceiptNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblPreviousReceiptNo.Location = New System.Drawing.Point(100, 656)
        Me.lblPreviousReceiptNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPreviousReceiptNo.Name = "lblPreviousReceiptNo"
        Me.lblPreviousReceiptNo.Size = New System.Drawing.Size(181, 25)
        Me.lblPreviousReceiptNo.TabIndex = 26
        Me.lblPreviousReceiptNo.Text = "Previous Receipt No."
        Me.lblPreviousReceiptNo.Visible = False
        '
        'cboMinistryState
        '
        Me.cboMinistryState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistryState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinistryState.FormattingEnabled = True
        Me.cboMinistryState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL"})
        Me.cboMinistryState.Location = New System.Drawing.Point(923, 324)
        Me.cboMinistryState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistryState.Name = "cboMinistryState"
        Me.cboMinistryState.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistryState.TabIndex = 63
        '
        'lblOriginalReceiptNo
        '
        Me.lblOriginalReceiptNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginalReceiptNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblOriginalReceiptNo.Location = New System.Drawing.Point(99, 624)
        Me.lblOriginalReceiptNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOriginalReceiptNo.Name = "lblOriginalReceiptNo"
        Me.lblOriginalReceiptNo.Size = New System.Drawing.Size(171, 25)
        Me.lblOriginalReceiptNo.TabIndex = 25
        Me.lblOriginalReceiptNo.Text = "Original Receipt No."
        Me.lblOriginalReceiptNo.Visible = False
        '
        'txtDDORegNo
        '
        Me.txtDDORegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDDORegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDDORegNo.Location = New System.Drawing.Point(923, 297)
        Me.txtDDORegNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDDORegNo.MaxLength = 10
        Me.txtDDORegNo.Name = "txtDDORegNo"
        Me.txtDDORegNo.Size = New System.Drawing.Size(338, 24)
        Me.txtDDORegNo.TabIndex = 59
        '
        'txtPAORegNo
        '
        Me.txtPAORegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAORegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAORegNo.Location = New System.Drawing.Point(923, 270)
        Me.txtPAORegNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAORegNo.MaxLength = 7
        Me.txtPAORegNo.Name = "txtPAORegNo"
        Me.txtPAORegNo.Size = New System.Drawing.Size(338, 24)
        Me.txtPAORegNo.TabIndex = 55
        '
        'cboMinistry
        '
        Me.cboMinistry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinistry.FormattingEnabled = True
        Me.cboMinistry.Items.AddRange(New Object() {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals and Petrochemicals", "Civil Aviation and Tourism", "Coal", "Consumer Affairs, Food and Public Distribution", "Commerce and Textiles", "Environment and Forests and Ministry of Earth Science", "External Affairs and Overseas Indian Affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", "Contoller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", "Home Affairs and Development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions", "Petroleum and Natural Gas", "Plannning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", "Rural Development and Panchayati Raj", "Science And Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", "D/o Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Poverty Alleviation", "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha secretariat", "Election Commission", "Ministry of Defence (Controller General of Defence Accounts)", "Ministry of Railways", "Department of Posts", "Department of Telecommunications", "Andaman and Nicobar Islands Administration   ", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshadweep", "Pondicherry Administration", "Pay and Accounts Officers (Audit)", "Ministry of Non-conventional energy sources ", "Government Of NCT of Delhi ", "Others"})
        Me.cboMinistry.Location = New System.Drawing.Point(296, 351)
        Me.cboMinistry.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistry.Name = "cboMinistry"
        Me.cboMinistry.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistry.TabIndex = 65
        '
        'txtAIN
        '
        Me.txtAIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAIN.Location = New System.Drawing.Point(296, 324)
        Me.txtAIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAIN.Name = "txtAIN"
        Me.txtAIN.Size = New System.Drawing.Size(338, 24)
        Me.txtAIN.TabIndex = 61
        '
        'txtDDOCode
        '
        Me.txtDDOCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDDOCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDDOCode.Location = New System.Drawing.Point(296, 297)
        Me.txtDDOCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDDOCode.MaxLength = 20
        Me.txtDDOCode.Name = "txtDDOCode"
        Me.txtDDOCode.Size = New System.Drawing.Size(338, 24)
        Me.txtDDOCode.TabIndex = 57
        '
        'txtPAOCode
        '
        Me.txtPAOCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAOCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAOCode.Location = New System.Drawing.Point(296, 270)
        Me.txtPAOCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAOCode.MaxLength = 20
        Me.txtPAOCode.Name = "txtPAOCode"
        Me.txtPAOCode.Size = New System.Drawing.Size(338, 24)
        Me.txtPAOCode.TabIndex = 53
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(657, 353)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(164, 20)
        Me.Label39.TabIndex = 66
        Me.Label39.Text = "Ministry Other Name"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(657, 327)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(161, 20)
        Me.Label38.TabIndex = 62
        Me.Label38.Text = "Ministry State Name"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(657, 299)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(160, 20)
        Me.Label40.TabIndex = 58
        Me.Label40.Text = "DDO Rgistration No"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(657, 272)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(169, 20)
        Me.Label41.TabIndex = 54
        Me.Label41.Text = "PAO Registration No."
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(3, 354)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(68, 20)
        Me.Label42.TabIndex = 64
        Me.Label42.Text = "Ministry"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(3, 326)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(223, 20)
        Me.Label43.TabIndex = 60
        Me.Label43.Text = "AIN Code of PAO/TO/CDDO"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(3, 299)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(92, 20)
        Me.Label44.TabIndex = 56
        Me.Label44.Text = "DDO Code"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(3, 272)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(88, 20)
        Me.Label45.TabIndex = 52
        Me.Label45.Text = "PAO Code"
        '
        'txtAltEmail
        '
        Me.txtAltEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAltEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltEmail.Location = New System.Drawing.Point(923, 242)
        Me.txtAltEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAltEmail.MaxLength = 75
        Me.txtAltEmail.Name = "txtAltEmail"
        Me.txtAltEmail.Size = New System.Drawing.Size(338, 24)
        Me.txtAltEmail.TabIndex = 51
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(296, 242)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmail.MaxLength = 75
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(338, 24)
        Me.txtEmail.TabIndex = 49
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(657, 245)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(123, 20)
        Me.Label36.TabIndex = 50
        Me.Label36.Text = "Alternate Email"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(5, 245)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(51, 20)
        Me.Label37.TabIndex = 48
        Me.Label37.Text = "Email"
        '
        'txtAltPhone
        '
        Me.txtAltPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAltPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltPhone.Location = New System.Drawing.Point(1023, 215)
        Me.txtAltPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAltPhone.MaxLength = 10
        Me.txtAltPhone.Name = "txtAltPhone"
        Me.txtAltPhone.Size = New System.Drawing.Size(238, 24)
        Me.txtAltPhone.TabIndex = 47
        '
        'txtAltSTD
        '
        Me.txtAltSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAltSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltSTD.Location = New System.Drawing.Point(923, 215)
        Me.txtAltSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAltSTD.MaxLength = 5
        Me.txtAltSTD.Name = "txtAltSTD"
        Me.txtAltSTD.Size = New System.Drawing.Size(91, 24)
        Me.txtAltSTD.TabIndex = 46
        '
        'txtSTD
        '
        Me.txtSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTD.Location = New System.Drawing.Point(296, 215)
        Me.txtSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSTD.MaxLength = 5
        Me.txtSTD.Name = "txtSTD"
        Me.txtSTD.Size = New System.Drawing.Size(91, 24)
        Me.txtSTD.TabIndex = 43
        '
        'txtPhone
        '
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(396, 215)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhone.MaxLength = 10
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(238, 24)
        Me.txtPhone.TabIndex = 44
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(657, 218)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(183, 20)
        Me.Label34.TabIndex = 45
        Me.Label34.Text = "Alternate telephone No."
        '
        'Label35
        '
        Me.Label35.AutoSize = True

    End Sub

End Class
