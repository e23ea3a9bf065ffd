Imports FarPoint.Win.Spread.CellType

Partial Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm144_NonSalaryNonResidence))
        Dim Whetherdeducteeoptingoutoftaxationregimeu2021202_CellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprEntry_Sheet1.Cells.Get(6, 10).RowSpan = 2
        Me.sprEntry_Sheet1.Cells.Get(6, 10).Value = "Whether deductee opting out of taxation regime u/s 202(1)"
        Me.sprEntry_Sheet1.Cells.Get(6, 11).BackColor = System.Drawing.Color.White
        Whetherdeducteeoptingoutoftaxationregimeu2021202_CellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Whetherdeducteeoptingoutoftaxationregimeu2021202_CellType1.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(6, 11).CellType = Whetherdeducteeoptingoutoftaxationregimeu2021202_CellType1
        Me.sprEntry_Sheet1.Cells.Get(6, 11).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(7, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(7, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(7, 0).Value = "TDS Rate(%)"
        Me.sprEntry_Sheet1.Cells.Get(7, 1).BackColor = System.Drawing.Color.Transparent
        NumberCellType1.DecimalPlaces = 4
        NumberCellType1.MaximumValue = 100R
        NumberCellType1.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(7, 1).CellType = NumberCellType1
        Me.sprEntry_Sheet1.Cells.Get(7, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 1).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(7, 2).Value = "   Amount After TDS"
        Me.sprEntry_Sheet1.Cells.Get(7, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(7, 3).CellType = NumberCellType2
        Me.sprEntry_Sheet1.Cells.Get(7, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 3).Value = 0R
        Me.sprEntry_Sheet1.Cells.Get(7, 4).ColumnSpan = 2
        Me.sprEntry_Sheet1.Cells.Get(7, 4).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(7, 5).BackColor = System.Drawing.Color.White
        TextCellType9.MaxLength = 25
        Me.sprEntry_Sheet1.Cells.Get(7, 5).CellType = TextCellType9
        Me.sprEntry_Sheet1.Cells.Get(7, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(7, 5).Note = "Tax Identification Number /Unique identification number of deductee"
        Me.sprEntry_Sheet1.Cells.Get(7, 6).Value = "Branch"
        Me.sprEntry_Sheet1.Cells.Get(7, 10).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 11).Locked = True
        Me.sprEntry_Sheet1.ColumnHeader.Visible = False
        Me.sprEntry_Sheet1.Columns.Get(0).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(0).Width = 147.0!
        Me.sprEntry_Sheet1.Columns.Get(1).Width = 144.0!
        Me.sprEntry_Sheet1.Columns.Get(2).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(2).Width = 180.0!
        Me.sprEntry_Sheet1.Columns.Get(3).Width = 106.0!
        Me.sprEntry_Sheet1.Columns.Get(4).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(4).Width = 145.0!
        Me.sprEntry_Sheet1.Columns.Get(5).Width = 129.0!
        Me.sprEntry_Sheet1.Columns.Get(6).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(6).Width = 118.0!
        Me.sprEntry_Sheet1.Columns.Get(7).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(7).Width = 107.0!
        Me.sprEntry_Sheet1.Columns.Get(8).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(8).Visible = False
        Me.sprEntry_Sheet1.Columns.Get(8).Width = 116.0!
        Me.sprEntry_Sheet1.Columns.Get(9).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(9).Visible = False
        Me.sprEntry_Sheet1.Columns.Get(9).Width = 80.0!
        Me.sprEntry_Sheet1.Columns.Get(10).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(10).Width = 229.0!
        Me.sprEntry_Sheet1.Columns.Get(11).Width = 114.0!
        Me.sprEntry_Sheet1.Columns.Get(12).Visible = False
        Me.sprEntry_Sheet1.Columns.Get(13).Visible = False
        Me.sprEntry_Sheet1.Columns.Get(14).Visible = False
        Me.sprEntry_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprEntry_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        CType(Me.sprEntry_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprEntry_Sheet1.RowHeader.Visible = False
        Me.sprEntry_Sheet1.Rows.Get(0).Height = 32.0!
        Me.sprEntry_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(1).Height = 31.0!
        Me.sprEntry_Sheet1.Rows.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(2).Height = 30.0!
        Me.sprEntry_Sheet1.Rows.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(3).Height = 33.0!
        Me.sprEntry_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(4).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(5).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(6).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(7).Height = 23.0!
        Me.sprEntry_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        Me.sprEntry_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(4, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 18)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "T.Y. "
        '
        'cboBranch
        '
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(79, 37)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(123, 26)
        Me.cboBranch.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(4, 37)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Branch"
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(308, 6)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(344, 17)
        Me.lblDeductorName.TabIndex = 1
        Me.lblDeductorName.Text = "Sample Deductor Name"
        '
        'lbllUpdationMode
        '
        Me.lbllUpdationMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllUpdationMode.ForeColor = System.Drawing.Color.Purple
        Me.lbllUpdationMode.Location = New System.Drawing.Point(4, 69)
        Me.lbllUpdationMode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbllUpdationMode.Name = "lbllUpdationMode"
        Me.lbllUpdationMode.Size = New System.Drawing.Size(346, 25)
        Me.lbllUpdationMode.TabIndex = 24
        Me.lbllUpdationMode.Text = "Updation Mode for Revised"
        Me.lbllUpdationMode.Visible = False
        '
        'lblPreviousPeriodAck
        '
        Me.lblPreviousPeriodAck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviousPeriodAck.ForeColor = System.Drawing.Color.Purple
        Me.lblPreviousPeriodAck.Location = New System.Drawing.Point(4, 66)
        Me.lblPreviousPeriodAck.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPreviousPeriodAck.Name = "lblPreviousPeriodAck"
        Me.lblPreviousPeriodAck.Size = New System.Drawing.Size(316, 25)
        Me.lblPreviousPeriodAck.TabIndex = 23
        Me.lblPreviousPeriodAck.Text = "Previous Period Ack. No. (if Return Filed)"
        '
        'cboUpdationMode
        '
        Me.cboUpdationMode.FormattingEnabled = True
        Me.cboUpdationMode.Location = New System.Drawing.Point(350, 66)
        Me.cboUpdationMode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUpdationMode.Name = "cboUpdationMode"
        Me.cboUpdationMode.Size = New System.Drawing.Size(156, 24)
        Me.cboUpdationMode.TabIndex = 44
        Me.cboUpdationMode.Visible = False
        '
        'txtPreviousAckNo
        '
        Me.txtPreviousAckNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousAckNo.Location = New System.Drawing.Point(350, 66)
        Me.txtPreviousAckNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousAckNo.Name = "txtPreviousAckNo"
        Me.txtPreviousAckNo.Size = New System.Drawing.Size(157, 22)
        Me.txtPreviousAckNo.TabIndex = 24
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 200
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Non-Salary TDS Transaction"
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'timerChallan
        '
        Me.timerChallan.Interval = 1000
        '
        'timFVUZip
        '
        Me.timFVUZip.Interval = 10000
        '
        'SaveForm144TDSTemplateFileToolStripMenuItem
        '
        Me.SaveForm144TDSTemplateFileToolStripMenuItem.Name = "SaveForm144TDSTemplateFileToolStripMenuItem"
        Me.SaveForm144TDSTemplateFileToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.SaveForm144TDSTemplateFileToolStripMenuItem.Text = "Download/Save Form 144 TDS Template File"
        '
        'frm144_NonSalaryNonResidence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1695, 756)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frm144_NonSalaryNonResidence"
        Me.Text = "Form No.144 (Non-Residence)Non Salary TDS Transaction"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpAddToMaster.ResumeLayout(False)
        CType(Me.sprMissingDeductee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMissingDeductee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFVUError.ResumeLayout(False)
        Me.pnlFVUError.PerformLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuFVUEr.ResumeLayout(False)
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCustomize.ResumeLayout(False)
        Me.grpCustomize.PerformLayout()
        CType(Me.sprCustomize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCustomize_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpHelp.ResumeLayout(False)
        Me.grpHelp.PerformLayout()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUploadReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddDeductee.ResumeLayout(False)
        Me.grpAddDeductee.PerformLayout()
        Me.grpDeductorInfo.ResumeLayout(False)
        Me.grpDeductorInfo.PerformLayout()
        Me.grpSaveTransaction.ResumeLayout(False)
        Me.grpSaveTransaction.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuChallan.ResumeLayout(False)
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuTDS.ResumeLayout(False)
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripEntry.ResumeLayout(False)
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
