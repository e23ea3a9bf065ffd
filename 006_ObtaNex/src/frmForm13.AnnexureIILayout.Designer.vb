Partial Class frmForm13
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm13))
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType7 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        sprTCSScheduleI_Sheet1.Columns.Get(0).Width = 301.0!
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2014, 10, 16, 11, 11, 55, 0)
        DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefinedFormat
        DateTimeCellType6.TimeDefault = New Date(2014, 10, 16, 11, 11, 55, 0)
        DateTimeCellType6.UserDefinedFormat = "dd/MM/yyyy"
        sprTCSScheduleI_Sheet1.Columns.Get(1).CellType = DateTimeCellType6
        sprTCSScheduleI_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        sprTCSScheduleI_Sheet1.Columns.Get(1).Label = "Date of sale with reference number of such sale "
        sprTCSScheduleI_Sheet1.Columns.Get(1).Width = 106.0!
        TextCellType3.MaxLength = 500
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        sprTCSScheduleI_Sheet1.Columns.Get(2).CellType = TextCellType3
        sprTCSScheduleI_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        sprTCSScheduleI_Sheet1.Columns.Get(2).Label = "Nature and description of the goods sold and details of sale  "
        sprTCSScheduleI_Sheet1.Columns.Get(2).Width = 145.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = -99999999999999.0R
        sprTCSScheduleI_Sheet1.Columns.Get(3).CellType = NumberCellType2
        sprTCSScheduleI_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprTCSScheduleI_Sheet1.Columns.Get(3).Label = "Amount expected to be debited/paid in pursuance of sale during current FY and each of" & _
    " three immediately succeeding years "
        sprTCSScheduleI_Sheet1.Columns.Get(3).Width = 184.0!
        sprTCSScheduleI_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        sprTCSScheduleI_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        sprTCSScheduleI_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(sprTCSScheduleI_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        sprTCSScheduleI_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprTCSScheduleI_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        sprTCSScheduleI_Sheet1.Rows.Get(0).Height = 53.0!
        sprTCSScheduleI_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        sprTCSScheduleI_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        sprTCSScheduleI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprTCSScheduleII
        '
        Me.sprTCSScheduleII.About = "3.0.2004.2005"
        Me.sprTCSScheduleII.AccessibleDescription = "sprTCSScheduleII, Sheet1, Row 0, Column 0, "
        Me.sprTCSScheduleII.BackColor = System.Drawing.Color.Transparent
        Me.sprTCSScheduleII.EditModeReplace = True
        Me.sprTCSScheduleII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTCSScheduleII.Location = New System.Drawing.Point(916, 23)
        Me.sprTCSScheduleII.Margin = New System.Windows.Forms.Padding(4)
        Me.sprTCSScheduleII.Name = "sprTCSScheduleII"
        Me.sprTCSScheduleII.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTCSScheduleII.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTCSScheduleII_Sheet1})
        Me.sprTCSScheduleII.Size = New System.Drawing.Size(72, 43)
        Me.sprTCSScheduleII.TabIndex = 486
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTCSScheduleII.TextTipAppearance = TipAppearance5
        '
        'sprTCSScheduleII.Sheet1
        '
        Me.sprTCSScheduleII_Sheet1.Reset()
        Me.sprTCSScheduleII_Sheet1.SheetName = "Sheet1"
        Me.sprTCSScheduleII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprTCSScheduleII_Sheet1.ColumnCount = 4
        Me.sprTCSScheduleII_Sheet1.RowCount = 1
        Me.sprTCSScheduleII_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Full name and address of the person granting lease or licence"
        Me.sprTCSScheduleII_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Date of grant leaseor licence or contractor transfer of right with reference number"
        Me.sprTCSScheduleII_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Nature of contract orlicence or lease anddescription and details of the contract"
        Me.sprTCSScheduleII_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amounts expected to be debited/ paid in pursuance current financial year and eac" & _
    "h of the three immediately succeeding years"
        Me.sprTCSScheduleII_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTCSScheduleII_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTCSScheduleII_Sheet1.ColumnHeader.Rows.Get(0).Height = 90.0!
        TextCellType4.MaxLength = 0
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprTCSScheduleII_Sheet1.Columns.Get(0).CellType = TextCellType4
        Me.sprTCSScheduleII_Sheet1.Columns.Get(0).Label = "Full name and address of the person granting lease or licence"
        Me.sprTCSScheduleII_Sheet1.Columns.Get(0).Width = 301.0!
        DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType7.Calendar"), System.Globalization.Calendar)
        DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType7.DateDefault = New Date(2015, 3, 19, 17, 55, 3, 0)
        DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefinedFormat
        DateTimeCellType7.TimeDefault = New Date(2015, 3, 19, 17, 55, 3, 0)
        DateTimeCellType7.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTCSScheduleII_Sheet1.Columns.Get(1).CellType = DateTimeCellType7
        Me.sprTCSScheduleII_Sheet1.Columns.Get(1).Label = "Date of grant leaseor licence or contractor transfer of right with reference number"
        Me.sprTCSScheduleII_Sheet1.Columns.Get(1).Width = 137.0!
        TextCellType5.MaxLength = 0
        Me.sprTCSScheduleII_Sheet1.Columns.Get(2).CellType = TextCellType5
        Me.sprTCSScheduleII_Sheet1.Columns.Get(2).Label = "Nature of contract orlicence or lease anddescription and details of the contract"
        Me.sprTCSScheduleII_Sheet1.Columns.Get(2).Width = 157.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 999999999999.99R
        NumberCellType3.MinimumValue = -999999999999.99R
        Me.sprTCSScheduleII_Sheet1.Columns.Get(3).CellType = NumberCellType3
        Me.sprTCSScheduleII_Sheet1.Columns.Get(3).Label = "Amounts expected to be debited/ paid in pursuance current financial year and each of" & _
    " the three immediately succeeding years"
        Me.sprTCSScheduleII_Sheet1.Columns.Get(3).Width = 185.0!
        Me.sprTCSScheduleII_Sheet1.DataAutoCellTypes = False
        Me.sprTCSScheduleII_Sheet1.DataAutoHeadings = False
        Me.sprTCSScheduleII_Sheet1.DataAutoSizeColumns = False
        Me.sprTCSScheduleII_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(Me.sprTCSScheduleII_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprTCSScheduleII_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTCSScheduleII_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprTCSScheduleII_Sheet1.Rows.Get(0).Height = 27.0!
        Me.sprTCSScheduleII_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTCSScheduleII_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprTCSScheduleII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnPreviewAnnexureII
        '
        Me.btnPreviewAnnexureII.BackColor = System.Drawing.Color.Transparent
        Me.btnPreviewAnnexureII.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewAnnexureII.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewAnnexureII.Image = CType(resources.GetObject("btnPreviewAnnexureII.Image"), System.Drawing.Image)
        Me.btnPreviewAnnexureII.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreviewAnnexureII.Location = New System.Drawing.Point(5, 12)
        Me.btnPreviewAnnexureII.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewAnnexureII.Name = "btnPreviewAnnexureII"
        Me.btnPreviewAnnexureII.Size = New System.Drawing.Size(220, 31)
        Me.btnPreviewAnnexureII.TabIndex = 479
        Me.btnPreviewAnnexureII.Text = "Preview / Print Annexure"
        Me.btnPreviewAnnexureII.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreviewAnnexureII.UseVisualStyleBackColor = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(628, 340)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(100, 19)
        Me.Label66.TabIndex = 478
        Me.Label66.Text = "Designation :"
        '
        'txtAnnexIIDesignation
        '
        Me.txtAnnexIIDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexIIDesignation.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexIIDesignation.Location = New System.Drawing.Point(741, 336)
        Me.txtAnnexIIDesignation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnnexIIDesignation.Name = "txtAnnexIIDesignation"
        Me.txtAnnexIIDesignation.Size = New System.Drawing.Size(353, 26)
        Me.txtAnnexIIDesignation.TabIndex = 2
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(644, 310)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(89, 19)
        Me.Label64.TabIndex = 477
        Me.Label64.Text = "Full Name :"
        '
        'txtAnnexIIFullName
        '
        Me.txtAnnexIIFullName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexIIFullName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexIIFullName.Location = New System.Drawing.Point(741, 306)
        Me.txtAnnexIIFullName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnnexIIFullName.Name = "txtAnnexIIFullName"
        Me.txtAnnexIIFullName.Size = New System.Drawing.Size(353, 26)
        Me.txtAnnexIIFullName.TabIndex = 1
        '
        'txtAnnexIIDate
        '
        Me.txtAnnexIIDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexIIDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexIIDate.Location = New System.Drawing.Point(75, 330)
        Me.txtAnnexIIDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnnexIIDate.Mask = "##/##/####"
        Me.txtAnnexIIDate.Name = "txtAnnexIIDate"
        Me.txtAnnexIIDate.Size = New System.Drawing.Size(111, 26)
        Me.txtAnnexIIDate.TabIndex = 0
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(20, 332)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(41, 19)
        Me.Label65.TabIndex = 476
        Me.Label65.Text = "Date"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(457, 81)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(117, 23)
        Me.Label71.TabIndex = 394
        Me.Label71.Text = "SCHEDULE"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(300, 58)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(546, 19)
        Me.Label72.TabIndex = 393
        Me.Label72.Text = "Particulars of the amounts payable in respect of which the certficate is sought :"
        '
        'strAnnexIIHeader
        '
        Me.strAnnexIIHeader.AutoSize = True
        Me.strAnnexIIHeader.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.strAnnexIIHeader.Location = New System.Drawing.Point(457, 18)
        Me.strAnnexIIHeader.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.strAnnexIIHeader.Name = "strAnnexIIHeader"
        Me.strAnnexIIHeader.Size = New System.Drawing.Size(122, 19)
        Me.strAnnexIIHeader.TabIndex = 392
        Me.strAnnexIIHeader.Text = "ANNEXURE  II"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(383, 38)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(309, 19)
        Me.Label74.TabIndex = 391
        Me.Label74.Text = "[For the purpose of tax collection at source]"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Location = New System.Drawing.Point(427, 1846)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 28)
        Me.Button1.TabIndex = 102
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Location = New System.Drawing.Point(583, 1477)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 28)
        Me.Button2.TabIndex = 103
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'frmForm13
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1224, 912)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmForm13"
        Me.Text = "Form No. 13"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grpCollection.ResumeLayout(False)
        Me.grpAnnI.ResumeLayout(False)
        Me.grpAnnI.PerformLayout()
        CType(Me.sprIntOnSecurities, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprIntOnSecurities_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImmovableProperty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImmovableProperty_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprRent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprRent_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLotteryCommission, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLotteryCommission_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprInsurenceIII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprInsurenceIII_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprNotInsuranceCommission, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprNotInsuranceCommission_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprContract, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprContract_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprUnits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprUnits_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDividends, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDividends_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprOtherInterest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprOtherInterest_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFees_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSalari, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSalari_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.sprAnnIA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAnnIA_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPointIX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPointIX_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPointVIII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPointVIII_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPointVII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPointVII_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPointVI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPointVI_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPointV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPointV_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTCS.ResumeLayout(False)
        Me.grpTCS.PerformLayout()
        Me.grpTDS.ResumeLayout(False)
        Me.grpTDS.PerformLayout()
        Me.grpAnnexureII.ResumeLayout(False)
        Me.grpAnnexureII.PerformLayout()
        CType(Me.sprTCSScheduleI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTCSScheduleI_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTCSScheduleII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTCSScheduleII_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
