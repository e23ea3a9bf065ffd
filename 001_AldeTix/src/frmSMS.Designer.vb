<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSMS))
        me.GroupBox1 = New System.Windows.Forms.GroupBox()
        me.btnRefresh = New System.Windows.Forms.Button()
        me.btnOpenMaster = New System.Windows.Forms.Button()
        me.Label3 = New System.Windows.Forms.Label()
        me.cboSubject = New System.Windows.Forms.ComboBox()
        me.lblNoOfSMS = New System.Windows.Forms.Label()
        me.dtScheduleTime = New System.Windows.Forms.DateTimePicker()
        me.chkSchedule = New System.Windows.Forms.CheckBox()
        me.txtSignature = New System.Windows.Forms.TextBox()
        me.chkAppendSignature = New System.Windows.Forms.CheckBox()
        me.btnClearText = New System.Windows.Forms.Button()
        me.txtMsgText = New System.Windows.Forms.TextBox()
        me.Label2 = New System.Windows.Forms.Label()
        me.btnStop = New System.Windows.Forms.Button()
        me.btnPreview = New System.Windows.Forms.Button()
        me.btnCancel = New System.Windows.Forms.Button()
        me.btnSubmit = New System.Windows.Forms.Button()
        me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        me.pnlFooter = New System.Windows.Forms.Panel()
        me.lblErrorMsg = New System.Windows.Forms.Label()
        me.lblSubmitMode = New System.Windows.Forms.Label()
        me.lblProcessStatus = New System.Windows.Forms.Label()
        me.txtMobileNumbers = New System.Windows.Forms.TextBox()
        me.Label1 = New System.Windows.Forms.Label()
        me.btnTotalNumbers = New System.Windows.Forms.Button()
        me.txtPhNosCount = New System.Windows.Forms.TextBox()
        me.btnSMSLogin = New System.Windows.Forms.Button()
        me.txtTemplate = New System.Windows.Forms.TextBox()
        me.Label4 = New System.Windows.Forms.Label()
        me.GroupBox1.SuspendLayout
        me.pnlFooter.SuspendLayout
        me.SuspendLayout
        '
        'GroupBox1
        '
        me.GroupBox1.Controls.Add(me.txtTemplate)
        me.GroupBox1.Controls.Add(me.Label4)
        me.GroupBox1.Controls.Add(me.btnRefresh)
        me.GroupBox1.Controls.Add(me.btnOpenMaster)
        me.GroupBox1.Controls.Add(me.Label3)
        me.GroupBox1.Controls.Add(me.cboSubject)
        me.GroupBox1.Controls.Add(me.lblNoOfSMS)
        me.GroupBox1.Controls.Add(me.dtScheduleTime)
        me.GroupBox1.Controls.Add(me.chkSchedule)
        me.GroupBox1.Controls.Add(me.txtSignature)
        me.GroupBox1.Controls.Add(me.chkAppendSignature)
        me.GroupBox1.Controls.Add(me.btnClearText)
        me.GroupBox1.Controls.Add(me.txtMsgText)
        me.GroupBox1.Controls.Add(me.Label2)
        me.GroupBox1.Location = New System.Drawing.Point(1, 79)
        me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.GroupBox1.Name = "GroupBox1"
        me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.GroupBox1.Size = New System.Drawing.Size(629, 282)
        me.GroupBox1.TabIndex = 0
        me.GroupBox1.TabStop = false
        '
        'btnRefresh
        '
        me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        me.btnRefresh.Location = New System.Drawing.Point(547, 10)
        me.btnRefresh.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.btnRefresh.Name = "btnRefresh"
        me.btnRefresh.Size = New System.Drawing.Size(75, 30)
        me.btnRefresh.TabIndex = 40
        me.btnRefresh.Text = "&Refresh"
        me.btnRefresh.UseVisualStyleBackColor = true
        '
        'btnOpenMaster
        '
        me.btnOpenMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.btnOpenMaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        me.btnOpenMaster.Location = New System.Drawing.Point(433, 10)
        me.btnOpenMaster.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.btnOpenMaster.Name = "btnOpenMaster"
        me.btnOpenMaster.Size = New System.Drawing.Size(111, 30)
        me.btnOpenMaster.TabIndex = 39
        me.btnOpenMaster.Text = "Open Master"
        me.btnOpenMaster.UseVisualStyleBackColor = true
        '
        'Label3
        '
        me.Label3.AutoSize = true
        me.Label3.BackColor = System.Drawing.Color.Transparent
        me.Label3.Location = New System.Drawing.Point(165, 16)
        me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        me.Label3.Name = "Label3"
        me.Label3.Size = New System.Drawing.Size(116, 17)
        me.Label3.TabIndex = 28
        me.Label3.Text = "Category/Subject"
        '
        'cboSubject
        '
        me.cboSubject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        me.cboSubject.DropDownWidth = 250
        me.cboSubject.FormattingEnabled = true
        me.cboSubject.Location = New System.Drawing.Point(285, 12)
        me.cboSubject.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.cboSubject.Name = "cboSubject"
        me.cboSubject.Size = New System.Drawing.Size(141, 24)
        me.cboSubject.TabIndex = 27
        '
        'lblNoOfSMS
        '
        me.lblNoOfSMS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        me.lblNoOfSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.lblNoOfSMS.Location = New System.Drawing.Point(4, 252)
        me.lblNoOfSMS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        me.lblNoOfSMS.Name = "lblNoOfSMS"
        me.lblNoOfSMS.Size = New System.Drawing.Size(619, 22)
        me.lblNoOfSMS.TabIndex = 26
        me.lblNoOfSMS.Text = "0 SMS"
        me.lblNoOfSMS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtScheduleTime
        '
        me.dtScheduleTime.CustomFormat = "dd/MM/yyyy hh:mm tt"
        me.dtScheduleTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        me.dtScheduleTime.Location = New System.Drawing.Point(239, 223)
        me.dtScheduleTime.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.dtScheduleTime.Name = "dtScheduleTime"
        me.dtScheduleTime.Size = New System.Drawing.Size(193, 22)
        me.dtScheduleTime.TabIndex = 25
        '
        'chkSchedule
        '
        me.chkSchedule.BackColor = System.Drawing.Color.Transparent
        me.chkSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.chkSchedule.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        me.chkSchedule.Location = New System.Drawing.Point(9, 220)
        me.chkSchedule.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.chkSchedule.Name = "chkSchedule"
        me.chkSchedule.Size = New System.Drawing.Size(195, 31)
        me.chkSchedule.TabIndex = 24
        me.chkSchedule.Text = "Schedule Delivery at"
        me.chkSchedule.UseVisualStyleBackColor = false
        '
        'txtSignature
        '
        me.txtSignature.BackColor = System.Drawing.SystemColors.Window
        me.txtSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        me.txtSignature.Enabled = false
        me.txtSignature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.txtSignature.Location = New System.Drawing.Point(239, 197)
        me.txtSignature.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.txtSignature.Name = "txtSignature"
        me.txtSignature.Size = New System.Drawing.Size(382, 23)
        me.txtSignature.TabIndex = 23
        '
        'chkAppendSignature
        '
        me.chkAppendSignature.AutoSize = true
        me.chkAppendSignature.BackColor = System.Drawing.Color.Transparent
        me.chkAppendSignature.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.chkAppendSignature.Location = New System.Drawing.Point(8, 195)
        me.chkAppendSignature.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.chkAppendSignature.Name = "chkAppendSignature"
        me.chkAppendSignature.Size = New System.Drawing.Size(217, 21)
        me.chkAppendSignature.TabIndex = 22
        me.chkAppendSignature.Text = "&Append Signature to Message"
        me.chkAppendSignature.UseVisualStyleBackColor = false
        '
        'btnClearText
        '
        me.btnClearText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.btnClearText.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.btnClearText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        me.btnClearText.Location = New System.Drawing.Point(80, 9)
        me.btnClearText.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.btnClearText.Name = "btnClearText"
        me.btnClearText.Size = New System.Drawing.Size(73, 30)
        me.btnClearText.TabIndex = 21
        me.btnClearText.Text = "C&lear"
        me.btnClearText.TextAlign = System.Drawing.ContentAlignment.TopCenter
        me.btnClearText.UseVisualStyleBackColor = true
        '
        'txtMsgText
        '
        me.txtMsgText.AcceptsReturn = true
        me.txtMsgText.BackColor = System.Drawing.SystemColors.Window
        me.txtMsgText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        me.txtMsgText.Location = New System.Drawing.Point(9, 41)
        me.txtMsgText.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.txtMsgText.MaxLength = 608
        me.txtMsgText.Multiline = true
        me.txtMsgText.Name = "txtMsgText"
        me.txtMsgText.Size = New System.Drawing.Size(611, 126)
        me.txtMsgText.TabIndex = 20
        '
        'Label2
        '
        me.Label2.AutoSize = true
        me.Label2.BackColor = System.Drawing.Color.Transparent
        me.Label2.Location = New System.Drawing.Point(5, 17)
        me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        me.Label2.Name = "Label2"
        me.Label2.Size = New System.Drawing.Size(68, 17)
        me.Label2.TabIndex = 19
        me.Label2.Text = "S&MS Text"
        '
        'btnStop
        '
        me.btnStop.Enabled = false
        me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.btnStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        me.btnStop.Location = New System.Drawing.Point(241, 379)
        me.btnStop.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.btnStop.Name = "btnStop"
        me.btnStop.Size = New System.Drawing.Size(89, 32)
        me.btnStop.TabIndex = 31
        me.btnStop.Text = "S&top"
        me.btnStop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        me.btnStop.UseVisualStyleBackColor = true
        '
        'btnPreview
        '
        me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        me.btnPreview.Location = New System.Drawing.Point(1, 379)
        me.btnPreview.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.btnPreview.Name = "btnPreview"
        me.btnPreview.Size = New System.Drawing.Size(112, 32)
        me.btnPreview.TabIndex = 28
        me.btnPreview.Text = "&Preview"
        me.btnPreview.TextAlign = System.Drawing.ContentAlignment.TopCenter
        me.btnPreview.UseVisualStyleBackColor = true
        '
        'btnCancel
        '
        me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        me.btnCancel.Location = New System.Drawing.Point(340, 379)
        me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.btnCancel.Name = "btnCancel"
        me.btnCancel.Size = New System.Drawing.Size(112, 32)
        me.btnCancel.TabIndex = 30
        me.btnCancel.Text = "&Close"
        me.btnCancel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        me.btnCancel.UseVisualStyleBackColor = true
        '
        'btnSubmit
        '
        me.btnSubmit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.btnSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.btnSubmit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        me.btnSubmit.Location = New System.Drawing.Point(121, 379)
        me.btnSubmit.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.btnSubmit.Name = "btnSubmit"
        me.btnSubmit.Size = New System.Drawing.Size(112, 32)
        me.btnSubmit.TabIndex = 29
        me.btnSubmit.Text = "&Submit"
        me.btnSubmit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        me.btnSubmit.UseVisualStyleBackColor = true
        '
        'ProgressBar1
        '
        me.ProgressBar1.ForeColor = System.Drawing.Color.GreenYellow
        me.ProgressBar1.Location = New System.Drawing.Point(1, 419)
        me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.ProgressBar1.Name = "ProgressBar1"
        me.ProgressBar1.Size = New System.Drawing.Size(629, 20)
        me.ProgressBar1.Step = 1
        me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        me.ProgressBar1.TabIndex = 32
        '
        'pnlFooter
        '
        me.pnlFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        me.pnlFooter.Controls.Add(me.lblErrorMsg)
        me.pnlFooter.Controls.Add(me.lblSubmitMode)
        me.pnlFooter.Controls.Add(me.lblProcessStatus)
        me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        me.pnlFooter.Location = New System.Drawing.Point(0, 467)
        me.pnlFooter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.pnlFooter.Name = "pnlFooter"
        me.pnlFooter.Size = New System.Drawing.Size(661, 163)
        me.pnlFooter.TabIndex = 33
        '
        'lblErrorMsg
        '
        me.lblErrorMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        me.lblErrorMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.lblErrorMsg.ForeColor = System.Drawing.Color.Red
        me.lblErrorMsg.Location = New System.Drawing.Point(0, 127)
        me.lblErrorMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        me.lblErrorMsg.Name = "lblErrorMsg"
        me.lblErrorMsg.Size = New System.Drawing.Size(659, 34)
        me.lblErrorMsg.TabIndex = 2
        me.lblErrorMsg.Text = "Error Message"
        me.lblErrorMsg.Visible = false
        '
        'lblSubmitMode
        '
        me.lblSubmitMode.BackColor = System.Drawing.Color.Transparent
        me.lblSubmitMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.lblSubmitMode.Location = New System.Drawing.Point(1, 4)
        me.lblSubmitMode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        me.lblSubmitMode.Name = "lblSubmitMode"
        me.lblSubmitMode.Size = New System.Drawing.Size(627, 18)
        me.lblSubmitMode.TabIndex = 0
        me.lblSubmitMode.Text = "Submit Mode"
        '
        'lblProcessStatus
        '
        me.lblProcessStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.lblProcessStatus.Location = New System.Drawing.Point(0, 22)
        me.lblProcessStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        me.lblProcessStatus.Name = "lblProcessStatus"
        me.lblProcessStatus.Size = New System.Drawing.Size(628, 84)
        me.lblProcessStatus.TabIndex = 1
        me.lblProcessStatus.Text = "Message Text"
        '
        'txtMobileNumbers
        '
        me.txtMobileNumbers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        me.txtMobileNumbers.Location = New System.Drawing.Point(5, 32)
        me.txtMobileNumbers.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.txtMobileNumbers.Multiline = true
        me.txtMobileNumbers.Name = "txtMobileNumbers"
        me.txtMobileNumbers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        me.txtMobileNumbers.Size = New System.Drawing.Size(623, 50)
        me.txtMobileNumbers.TabIndex = 34
        '
        'Label1
        '
        me.Label1.AutoSize = true
        me.Label1.BackColor = System.Drawing.Color.Transparent
        me.Label1.Location = New System.Drawing.Point(1, 5)
        me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        me.Label1.Name = "Label1"
        me.Label1.Size = New System.Drawing.Size(110, 17)
        me.Label1.TabIndex = 35
        me.Label1.Text = "Mobile Numbers"
        '
        'btnTotalNumbers
        '
        me.btnTotalNumbers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.btnTotalNumbers.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        me.btnTotalNumbers.Location = New System.Drawing.Point(388, 0)
        me.btnTotalNumbers.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.btnTotalNumbers.Name = "btnTotalNumbers"
        me.btnTotalNumbers.Size = New System.Drawing.Size(119, 28)
        me.btnTotalNumbers.TabIndex = 36
        me.btnTotalNumbers.Text = "Total Numbers:"
        me.btnTotalNumbers.UseVisualStyleBackColor = true
        '
        'txtPhNosCount
        '
        me.txtPhNosCount.BackColor = System.Drawing.Color.White
        me.txtPhNosCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        me.txtPhNosCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.txtPhNosCount.Location = New System.Drawing.Point(512, 1)
        me.txtPhNosCount.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.txtPhNosCount.Name = "txtPhNosCount"
        me.txtPhNosCount.ReadOnly = true
        me.txtPhNosCount.Size = New System.Drawing.Size(114, 23)
        me.txtPhNosCount.TabIndex = 37
        '
        'btnSMSLogin
        '
        me.btnSMSLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        me.btnSMSLogin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        me.btnSMSLogin.Location = New System.Drawing.Point(204, 0)
        me.btnSMSLogin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.btnSMSLogin.Name = "btnSMSLogin"
        me.btnSMSLogin.Size = New System.Drawing.Size(172, 30)
        me.btnSMSLogin.TabIndex = 38
        me.btnSMSLogin.Text = "Open SMS Login Form"
        me.btnSMSLogin.UseVisualStyleBackColor = true
        '
        'txtTemplate
        '
        me.txtTemplate.Location = New System.Drawing.Point(239, 169)
        me.txtTemplate.Margin = New System.Windows.Forms.Padding(4)
        me.txtTemplate.Name = "txtTemplate"
        me.txtTemplate.Size = New System.Drawing.Size(381, 22)
        me.txtTemplate.TabIndex = 44
        '
        'Label4
        '
        me.Label4.AutoSize = true
        me.Label4.BackColor = System.Drawing.Color.Transparent
        me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        me.Label4.Location = New System.Drawing.Point(9, 172)
        me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        me.Label4.Name = "Label4"
        me.Label4.Size = New System.Drawing.Size(100, 20)
        me.Label4.TabIndex = 43
        me.Label4.Text = "Template ID"
        '
        'frmSMS
        '
        me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        me.ClientSize = New System.Drawing.Size(661, 630)
        me.Controls.Add(me.btnSMSLogin)
        me.Controls.Add(me.btnTotalNumbers)
        me.Controls.Add(me.txtPhNosCount)
        me.Controls.Add(me.Label1)
        me.Controls.Add(me.txtMobileNumbers)
        me.Controls.Add(me.pnlFooter)
        me.Controls.Add(me.ProgressBar1)
        me.Controls.Add(me.btnStop)
        me.Controls.Add(me.btnPreview)
        me.Controls.Add(me.btnCancel)
        me.Controls.Add(me.btnSubmit)
        me.Controls.Add(me.GroupBox1)
        me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        me.Name = "frmSMS"
        me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        me.Text = "Send SMS"
        me.GroupBox1.ResumeLayout(false)
        me.GroupBox1.PerformLayout
        me.pnlFooter.ResumeLayout(false)
        me.ResumeLayout(false)
        me.PerformLayout

End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnClearText As Button
    Friend WithEvents txtMsgText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtSignature As TextBox
    Friend WithEvents chkAppendSignature As CheckBox
    Friend WithEvents dtScheduleTime As DateTimePicker
    Friend WithEvents chkSchedule As CheckBox
    Friend WithEvents btnStop As Button
    Friend WithEvents btnPreview As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnSubmit As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents pnlFooter As Panel
    Friend WithEvents lblErrorMsg As Label
    Friend WithEvents lblSubmitMode As Label
    Friend WithEvents lblProcessStatus As Label
    Friend WithEvents txtMobileNumbers As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnTotalNumbers As Button
    Friend WithEvents txtPhNosCount As TextBox
    Friend WithEvents lblNoOfSMS As Label
    Friend WithEvents btnSMSLogin As Button
    Friend WithEvents btnRefresh As Button
    Friend WithEvents btnOpenMaster As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents cboSubject As ComboBox
    Friend WithEvents txtTemplate As TextBox
    Friend WithEvents Label4 As Label
End Class
