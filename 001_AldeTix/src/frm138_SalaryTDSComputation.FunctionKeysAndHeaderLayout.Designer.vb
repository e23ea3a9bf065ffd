Partial Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm138_SalaryTDSComputation))
        Me.btnF6.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF6.Name = "btnF6"
        Me.btnF6.Size = New System.Drawing.Size(43, 30)
        Me.btnF6.TabIndex = 61
        Me.btnF6.Text = "F6"
        Me.ToolTip1.SetToolTip(Me.btnF6, "Load All Transaction")
        Me.btnF6.UseVisualStyleBackColor = True
        '
        'btnF5
        '
        Me.btnF5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF5.Location = New System.Drawing.Point(963, 5)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(43, 30)
        Me.btnF5.TabIndex = 60
        Me.btnF5.Text = "F5"
        Me.ToolTip1.SetToolTip(Me.btnF5, "Save Transaction")
        Me.btnF5.UseVisualStyleBackColor = True
        '
        'btnF4
        '
        Me.btnF4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF4.Location = New System.Drawing.Point(919, 5)
        Me.btnF4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF4.Name = "btnF4"
        Me.btnF4.Size = New System.Drawing.Size(43, 30)
        Me.btnF4.TabIndex = 59
        Me.btnF4.Text = "F4"
        Me.ToolTip1.SetToolTip(Me.btnF4, "Save Challan Details")
        Me.btnF4.UseVisualStyleBackColor = True
        '
        'btnF3
        '
        Me.btnF3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF3.Location = New System.Drawing.Point(875, 5)
        Me.btnF3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(43, 30)
        Me.btnF3.TabIndex = 58
        Me.btnF3.Text = "F3"
        Me.ToolTip1.SetToolTip(Me.btnF3, "Change Quarter")
        Me.btnF3.UseVisualStyleBackColor = True
        '
        'btnF2
        '
        Me.btnF2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF2.Location = New System.Drawing.Point(831, 5)
        Me.btnF2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF2.Name = "btnF2"
        Me.btnF2.Size = New System.Drawing.Size(43, 30)
        Me.btnF2.TabIndex = 57
        Me.btnF2.Text = "F2"
        Me.ToolTip1.SetToolTip(Me.btnF2, "Change Transaction Date")
        Me.btnF2.UseVisualStyleBackColor = True
        '
        'btnF1
        '
        Me.btnF1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF1.Location = New System.Drawing.Point(787, 5)
        Me.btnF1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(43, 30)
        Me.btnF1.TabIndex = 56
        Me.btnF1.Text = "F1"
        Me.ToolTip1.SetToolTip(Me.btnF1, "Open Employer Information")
        Me.btnF1.UseVisualStyleBackColor = True
        '
        'btnImportTextFile
        '
        Me.btnImportTextFile.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTextFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportTextFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportTextFile.Image = CType(resources.GetObject("btnImportTextFile.Image"), System.Drawing.Image)
        Me.btnImportTextFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportTextFile.Location = New System.Drawing.Point(1133, 70)
        Me.btnImportTextFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportTextFile.Name = "btnImportTextFile"
        Me.btnImportTextFile.Size = New System.Drawing.Size(187, 30)
        Me.btnImportTextFile.TabIndex = 55
        Me.btnImportTextFile.Text = "Import Text/Cons. File"
        Me.btnImportTextFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportTextFile.UseVisualStyleBackColor = False
        '
        'grpSaveTransaction
        '
        Me.grpSaveTransaction.BackgroundImage = CType(resources.GetObject("grpSaveTransaction.BackgroundImage"), System.Drawing.Image)
        Me.grpSaveTransaction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpSaveTransaction.Controls.Add(Me.Label12)
        Me.grpSaveTransaction.Controls.Add(Me.Label13)
        Me.grpSaveTransaction.Controls.Add(Me.txtSave)
        Me.grpSaveTransaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSaveTransaction.Location = New System.Drawing.Point(383, 6)
        Me.grpSaveTransaction.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Name = "grpSaveTransaction"
        Me.grpSaveTransaction.Padding = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Size = New System.Drawing.Size(81, 28)
        Me.grpSaveTransaction.TabIndex = 54
        Me.grpSaveTransaction.TabStop = False
        Me.grpSaveTransaction.Text = "Save Transaction"
        Me.grpSaveTransaction.Visible = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(55, 41)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(237, 69)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Do you want to Save the Transaction ? (Y/N)"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(44, 64)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(265, 34)
        Me.Label13.TabIndex = 2
        Me.Label13.Visible = False
        '
        'txtSave
        '
        Me.txtSave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSave.Location = New System.Drawing.Point(137, 73)
        Me.txtSave.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSave.MaxLength = 1
        Me.txtSave.Name = "txtSave"
        Me.txtSave.Size = New System.Drawing.Size(41, 24)
        Me.txtSave.TabIndex = 1
        '
        'lblOldAssesseeNo
        '
        Me.lblOldAssesseeNo.AutoSize = True
        Me.lblOldAssesseeNo.Location = New System.Drawing.Point(379, 11)
        Me.lblOldAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOldAssesseeNo.Name = "lblOldAssesseeNo"
        Me.lblOldAssesseeNo.Size = New System.Drawing.Size(57, 17)
        Me.lblOldAssesseeNo.TabIndex = 47
        Me.lblOldAssesseeNo.Text = "OldANo"
        Me.lblOldAssesseeNo.Visible = False
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(309, 11)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 46
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'txtPreviousAckNo
        '
        Me.txtPreviousAckNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousAckNo.Location = New System.Drawing.Point(329, 73)
        Me.txtPreviousAckNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousAckNo.Name = "txtPreviousAckNo"
        Me.txtPreviousAckNo.Size = New System.Drawing.Size(175, 22)
        Me.txtPreviousAckNo.TabIndex = 26
        '
        'lblPreviousPeriodAck
        '
        Me.lblPreviousPeriodAck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviousPeriodAck.ForeColor = System.Drawing.Color.Purple
        Me.lblPreviousPeriodAck.Location = New System.Drawing.Point(4, 73)
        Me.lblPreviousPeriodAck.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPreviousPeriodAck.Name = "lblPreviousPeriodAck"
        Me.lblPreviousPeriodAck.Size = New System.Drawing.Size(336, 25)
        Me.lblPreviousPeriodAck.TabIndex = 25
        Me.lblPreviousPeriodAck.Text = "Previous Period Ack. No. (if Return Filed)"
        '
        'cboReturnType
        '
        Me.cboReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReturnType.FormattingEnabled = True
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboReturnType.Location = New System.Drawing.Point(329, 41)
        Me.cboReturnType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReturnType.Name = "cboReturnType"
        Me.cboReturnType.Size = New System.Drawing.Size(176, 26)
        Me.cboReturnType.TabIndex = 14
        Me.cboReturnType.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(212, 42)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Return Type"
        Me.Label5.Visible = False
        '
        'cboBranch
        '
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(77, 41)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(123, 26)
        Me.cboBranch.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(3, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Branch"
        '
        'cboQuarter
        '
        Me.cboQuarter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboQuarter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"All", "Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(237, 4)
        Me.cboQuarter.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(63, 26)
        Me.cboQuarter.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(156, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 18)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Quarter"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFY.Location = New System.Drawing.Point(47, 6)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(86, 18)
        Me.lblFY.TabIndex = 7
        Me.lblFY.Text = "2014-2015"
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
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "T.Y. "
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(309, 6)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(358, 18)
        Me.lblDeductorName.TabIndex = 2
        Me.lblDeductorName.Text = "Example Enterprises Ltd"
        '
        'cboUpdationMode
        '
        Me.cboUpdationMode.FormattingEnabled = True
        Me.cboUpdationMode.Location = New System.Drawing.Point(329, 73)
        Me.cboUpdationMode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUpdationMode.Name = "cboUpdationMode"
        Me.cboUpdationMode.Size = New System.Drawing.Size(176, 24)
        Me.cboUpdationMode.TabIndex = 45
        Me.cboUpdationMode.Visible = False
        '
        'lbllUpdationMode
        '
        Me.lbllUpdationMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllUpdationMode.ForeColor = System.Drawing.Color.Purple
        Me.lbllUpdationMode.Location = New System.Drawing.Point(4, 74)
        Me.lbllUpdationMode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbllUpdationMode.Name = "lbllUpdationMode"
        Me.lbllUpdationMode.Size = New System.Drawing.Size(324, 25)
        Me.lbllUpdationMode.TabIndex = 27
        Me.lbllUpdationMode.Text = "Updation Mode for Revised"
        Me.lbllUpdationMode.Visible = False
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
        'DownloadSaveForm138TDSTemplateFileToolStripMenuItem
        '
        Me.DownloadSaveForm138TDSTemplateFileToolStripMenuItem.Name = "DownloadSaveForm138TDSTemplateFileToolStripMenuItem"
        Me.DownloadSaveForm138TDSTemplateFileToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.DownloadSaveForm138TDSTemplateFileToolStripMenuItem.Text = "Download/Save Form 138 TDS Template File"
        '
        'frm138_SalaryTDSComputation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1888, 1055)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frm138_SalaryTDSComputation"
        Me.Text = "Salary TDS Computation(Form No.138)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpAddToMaster.ResumeLayout(False)
        CType(Me.sprMissingDeductee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMissingDeductee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDeductorInfo.ResumeLayout(False)
        Me.grpDeductorInfo.PerformLayout()
        Me.pnlFVUError.ResumeLayout(False)
        Me.pnlFVUError.PerformLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuFVUEr.ResumeLayout(False)
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDSCUtility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUploadReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddDeductee.ResumeLayout(False)
        Me.grpAddDeductee.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuTDS.ResumeLayout(False)
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripEntry.ResumeLayout(False)
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuChallan.ResumeLayout(False)
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSaveTransaction.ResumeLayout(False)
        Me.grpSaveTransaction.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
