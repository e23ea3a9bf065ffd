Partial Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonSalaryNonResidence))
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()

        sprEntry_Sheet1.Cells.Get(6, 1).TabStop = False
        sprEntry_Sheet1.Cells.Get(6, 1).Value = 0R
        sprEntry_Sheet1.Cells.Get(6, 2).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(6, 2).Locked = True
        sprEntry_Sheet1.Cells.Get(6, 2).TabStop = False
        sprEntry_Sheet1.Cells.Get(6, 2).Value = "   Total TDS"
        sprEntry_Sheet1.Cells.Get(6, 3).BackColor = System.Drawing.Color.Transparent
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 99999999999999.0R
        NumberCellType5.MinimumValue = 0R
        sprEntry_Sheet1.Cells.Get(6, 3).CellType = NumberCellType5
        sprEntry_Sheet1.Cells.Get(6, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(6, 3).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(6, 3).Formula = "R[-3]C+R[-2]C+R[-1]C"
        sprEntry_Sheet1.Cells.Get(6, 3).Locked = True
        sprEntry_Sheet1.Cells.Get(6, 3).Value = 0R
        sprEntry_Sheet1.Cells.Get(6, 4).Locked = True
        sprEntry_Sheet1.Cells.Get(6, 4).Value = "   Address"
        sprEntry_Sheet1.Cells.Get(6, 5).BackColor = System.Drawing.Color.White
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        TextCellType5.MaxLength = 150
        sprEntry_Sheet1.Cells.Get(6, 5).CellType = TextCellType5
        sprEntry_Sheet1.Cells.Get(6, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(6, 5).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(6, 5).Locked = False
        sprEntry_Sheet1.Cells.Get(6, 6).Locked = True
        sprEntry_Sheet1.Cells.Get(6, 6).Value = "Residential Status"
        sprEntry_Sheet1.Cells.Get(6, 7).CellType = TextCellType2
        sprEntry_Sheet1.Cells.Get(6, 10).ForeColor = System.Drawing.Color.Blue
        sprEntry_Sheet1.Cells.Get(6, 10).Note = "From FY 2023-24 Whether deductee opting out of taxation regime u/s 115BAC (1A)? (Y/N)"
        sprEntry_Sheet1.Cells.Get(6, 10).Value = "Whether deductee opting out of taxation regime u/s 115BAC (1A)? (Y/N)"
        sprEntry_Sheet1.Cells.Get(6, 11).BackColor = System.Drawing.Color.White
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"Y", "N"}
        sprEntry_Sheet1.Cells.Get(6, 11).CellType = ComboBoxCellType3
        sprEntry_Sheet1.Cells.Get(7, 0).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        sprEntry_Sheet1.Cells.Get(7, 0).TabStop = False
        sprEntry_Sheet1.Cells.Get(7, 0).Value = "TDS Rate(%)"
        sprEntry_Sheet1.Cells.Get(7, 1).BackColor = System.Drawing.Color.Transparent
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        NumberCellType6.DecimalPlaces = 4
        NumberCellType6.MaximumValue = 100.0R
        NumberCellType6.MinimumValue = 0R
        sprEntry_Sheet1.Cells.Get(7, 1).CellType = NumberCellType6
        sprEntry_Sheet1.Cells.Get(7, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(7, 1).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(7, 1).Locked = True
        sprEntry_Sheet1.Cells.Get(7, 2).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(7, 2).Locked = True
        sprEntry_Sheet1.Cells.Get(7, 2).TabStop = False
        sprEntry_Sheet1.Cells.Get(7, 2).Value = "   Amount After TDS"
        sprEntry_Sheet1.Cells.Get(7, 3).BackColor = System.Drawing.Color.Transparent
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 99999999999999.0R
        NumberCellType7.MinimumValue = 0R
        sprEntry_Sheet1.Cells.Get(7, 3).CellType = NumberCellType7
        sprEntry_Sheet1.Cells.Get(7, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(7, 3).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(7, 3).Formula = "R[-2]C[-2]-R[-1]C"
        sprEntry_Sheet1.Cells.Get(7, 3).Locked = True
        sprEntry_Sheet1.Cells.Get(7, 3).Value = 0R
        sprEntry_Sheet1.Cells.Get(7, 4).Locked = True
        sprEntry_Sheet1.Cells.Get(7, 4).Value = "   Tax Identification No."
        sprEntry_Sheet1.Cells.Get(7, 5).BackColor = System.Drawing.Color.White
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        TextCellType6.MaxLength = 25
        sprEntry_Sheet1.Cells.Get(7, 5).CellType = TextCellType6
        sprEntry_Sheet1.Cells.Get(7, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(7, 5).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(7, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        sprEntry_Sheet1.Cells.Get(7, 5).Note = "Tax Identification Number /Unique identification number of deductee"
        sprEntry_Sheet1.Cells.Get(7, 6).Value = "Branch"
        sprEntry_Sheet1.ColumnHeader.Visible = False
        sprEntry_Sheet1.Columns.Get(0).Locked = True
        sprEntry_Sheet1.Columns.Get(0).Width = 147.0!
        sprEntry_Sheet1.Columns.Get(1).Width = 144.0!
        sprEntry_Sheet1.Columns.Get(2).Locked = True
        sprEntry_Sheet1.Columns.Get(2).Width = 180.0!
        sprEntry_Sheet1.Columns.Get(3).Width = 106.0!
        sprEntry_Sheet1.Columns.Get(4).Locked = True
        sprEntry_Sheet1.Columns.Get(4).Width = 145.0!
        sprEntry_Sheet1.Columns.Get(5).Width = 129.0!
        sprEntry_Sheet1.Columns.Get(6).Locked = True
        sprEntry_Sheet1.Columns.Get(6).Width = 118.0!
        sprEntry_Sheet1.Columns.Get(7).Locked = True
        sprEntry_Sheet1.Columns.Get(7).Width = 107.0!
        sprEntry_Sheet1.Columns.Get(8).Locked = True
        sprEntry_Sheet1.Columns.Get(8).Visible = False
        sprEntry_Sheet1.Columns.Get(8).Width = 96.0!
        sprEntry_Sheet1.Columns.Get(9).Locked = True
        sprEntry_Sheet1.Columns.Get(9).Visible = False
        sprEntry_Sheet1.Columns.Get(10).Width = 542.0!
        sprEntry_Sheet1.Columns.Get(11).Width = 80.0!
        sprEntry_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        sprEntry_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        sprEntry_Sheet1.RowHeader.Columns.Default.Resizable = True
        sprEntry_Sheet1.RowHeader.Visible = False
        sprEntry_Sheet1.Rows.Get(0).Height = 23.0!
        sprEntry_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(1).Height = 23.0!
        sprEntry_Sheet1.Rows.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(2).Height = 23.0!
        sprEntry_Sheet1.Rows.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(3).Height = 23.0!
        sprEntry_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(4).Height = 23.0!
        sprEntry_Sheet1.Rows.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(5).Height = 23.0!
        sprEntry_Sheet1.Rows.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(6).Height = 23.0!
        sprEntry_Sheet1.Rows.Get(7).Height = 23.0!
        sprEntry_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        sprEntry_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1

        Label4.AutoSize = True
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.ForeColor = System.Drawing.Color.Purple
        Label4.Location = New System.Drawing.Point(4, 6)
        Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(43, 18)
        Label4.TabIndex = 6
        Label4.Text = "F.Y. "
        '
        'cboBranch
        '
        cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboBranch.FormattingEnabled = True
        cboBranch.Location = New System.Drawing.Point(79, 37)
        cboBranch.Margin = New System.Windows.Forms.Padding(4)
        cboBranch.Name = "cboBranch"
        cboBranch.Size = New System.Drawing.Size(123, 26)
        cboBranch.TabIndex = 3
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.ForeColor = System.Drawing.Color.Purple
        Label2.Location = New System.Drawing.Point(4, 37)
        Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(63, 20)
        Label2.TabIndex = 2
        Label2.Text = "Branch"
        '
        'lblDeductorName
        '
        lblDeductorName.AutoSize = True
        lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblDeductorName.ForeColor = System.Drawing.Color.Purple
        lblDeductorName.Location = New System.Drawing.Point(308, 6)
        lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblDeductorName.Name = "lblDeductorName"
        lblDeductorName.Size = New System.Drawing.Size(344, 17)
        lblDeductorName.TabIndex = 1
        lblDeductorName.Text = "Sample Deductor Name"
        '
        'lbllUpdationMode
        '
        lbllUpdationMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbllUpdationMode.ForeColor = System.Drawing.Color.Purple
        lbllUpdationMode.Location = New System.Drawing.Point(4, 69)
        lbllUpdationMode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lbllUpdationMode.Name = "lbllUpdationMode"
        lbllUpdationMode.Size = New System.Drawing.Size(346, 25)
        lbllUpdationMode.TabIndex = 24
        lbllUpdationMode.Text = "Updation Mode for Revised"
        lbllUpdationMode.Visible = False
        '
        'lblPreviousPeriodAck
        '
        lblPreviousPeriodAck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblPreviousPeriodAck.ForeColor = System.Drawing.Color.Purple
        lblPreviousPeriodAck.Location = New System.Drawing.Point(4, 66)
        lblPreviousPeriodAck.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblPreviousPeriodAck.Name = "lblPreviousPeriodAck"
        lblPreviousPeriodAck.Size = New System.Drawing.Size(316, 25)
        lblPreviousPeriodAck.TabIndex = 23
        lblPreviousPeriodAck.Text = "Previous Period Ack. No. (if Return Filed)"
        '
        'cboUpdationMode
        '
        cboUpdationMode.FormattingEnabled = True
        cboUpdationMode.Location = New System.Drawing.Point(348, 66)
        cboUpdationMode.Margin = New System.Windows.Forms.Padding(4)
        cboUpdationMode.Name = "cboUpdationMode"
        cboUpdationMode.Size = New System.Drawing.Size(156, 24)
        cboUpdationMode.TabIndex = 44
        cboUpdationMode.Visible = False
        '
        'txtPreviousAckNo
        '
        txtPreviousAckNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtPreviousAckNo.Location = New System.Drawing.Point(348, 66)
        txtPreviousAckNo.Margin = New System.Windows.Forms.Padding(4)
        txtPreviousAckNo.Name = "txtPreviousAckNo"
        txtPreviousAckNo.Size = New System.Drawing.Size(157, 22)
        txtPreviousAckNo.TabIndex = 24
        '
        'ToolTip1
        '
        ToolTip1.AutomaticDelay = 300
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        ToolTip1.InitialDelay = 300
        ToolTip1.IsBalloon = True
        ToolTip1.ReshowDelay = 200
        ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        ToolTip1.ToolTipTitle = "Non-Salary TDS Transaction"
        ToolTip1.UseAnimation = False
        ToolTip1.UseFading = False
        '
        'timerChallan
        '
        timerChallan.Interval = 1000
        '
        'timFVUZip
        '
        timFVUZip.Interval = 10000
        '
        'frmNonSalaryNonResidence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1453, 513)
        Me.Controls.Add(Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmNonSalaryNonResidence"
        Me.Text = "Non Salary TDS Transaction"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        pnlFVUError.ResumeLayout(False)
        pnlFVUError.PerformLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuFVUEr.ResumeLayout(False)
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picFVUError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        grpCustomize.ResumeLayout(False)
        grpCustomize.PerformLayout()
        CType(Me.sprCustomize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCustomize_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        grpHelp.ResumeLayout(False)
        grpHelp.PerformLayout()
        CType(picViewReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picDSCUtility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picUploadReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(picMaster, System.ComponentModel.ISupportInitialize).EndInit()
        grpAddDeductee.ResumeLayout(False)
        grpAddDeductee.PerformLayout()
        grpDeductorInfo.ResumeLayout(False)
        grpDeductorInfo.PerformLayout()
        grpSaveTransaction.ResumeLayout(False)
        grpSaveTransaction.PerformLayout()
        Panel4.ResumeLayout(False)
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuChallan.ResumeLayout(False)
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Panel3.ResumeLayout(False)
        Panel3.PerformLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuTDS.ResumeLayout(False)
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Panel2.ResumeLayout(False)
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripEntry.ResumeLayout(False)
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
