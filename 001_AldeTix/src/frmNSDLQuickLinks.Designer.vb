<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNSDLQuickLinks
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNSDLQuickLinks))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAINSearch = New System.Windows.Forms.LinkLabel()
        Me.lblChallanCorrectionProcedure = New System.Windows.Forms.LinkLabel()
        Me.lblCorrectionInOltasChallan = New System.Windows.Forms.LinkLabel()
        Me.lblPANBasedTDSTCSView = New System.Windows.Forms.LinkLabel()
        Me.lblQuarterlyTDSStatus = New System.Windows.Forms.LinkLabel()
        Me.lblVerification = New System.Windows.Forms.LinkLabel()
        Me.lblRefund = New System.Windows.Forms.LinkLabel()
        Me.lblPANTANStatus = New System.Windows.Forms.LinkLabel()
        Me.lblAIRStatus = New System.Windows.Forms.LinkLabel()
        Me.lblChallanStatus = New System.Windows.Forms.LinkLabel()
        Me.lblStatusofForm24Q = New System.Windows.Forms.LinkLabel()
        Me.lblLoginTanAccount = New System.Windows.Forms.LinkLabel()
        Me.lblChromeDriver = New System.Windows.Forms.LinkLabel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblChromeDriver)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblAINSearch)
        Me.Panel1.Controls.Add(Me.lblChallanCorrectionProcedure)
        Me.Panel1.Controls.Add(Me.lblCorrectionInOltasChallan)
        Me.Panel1.Controls.Add(Me.lblPANBasedTDSTCSView)
        Me.Panel1.Controls.Add(Me.lblQuarterlyTDSStatus)
        Me.Panel1.Controls.Add(Me.lblVerification)
        Me.Panel1.Controls.Add(Me.lblRefund)
        Me.Panel1.Controls.Add(Me.lblPANTANStatus)
        Me.Panel1.Controls.Add(Me.lblAIRStatus)
        Me.Panel1.Controls.Add(Me.lblChallanStatus)
        Me.Panel1.Controls.Add(Me.lblStatusofForm24Q)
        Me.Panel1.Controls.Add(Me.lblLoginTanAccount)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1323, 828)
        Me.Panel1.TabIndex = 0
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(63, 11)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 25
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(15, 631)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(985, 90)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'lblAINSearch
        '
        Me.lblAINSearch.AutoSize = True
        Me.lblAINSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblAINSearch.Location = New System.Drawing.Point(16, 494)
        Me.lblAINSearch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAINSearch.Name = "lblAINSearch"
        Me.lblAINSearch.Size = New System.Drawing.Size(189, 17)
        Me.lblAINSearch.TabIndex = 23
        Me.lblAINSearch.TabStop = True
        Me.lblAINSearch.Text = "AIN Search for PAO/DTO"
        Me.lblAINSearch.Visible = False
        '
        'lblChallanCorrectionProcedure
        '
        Me.lblChallanCorrectionProcedure.AutoSize = True
        Me.lblChallanCorrectionProcedure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblChallanCorrectionProcedure.Location = New System.Drawing.Point(16, 326)
        Me.lblChallanCorrectionProcedure.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChallanCorrectionProcedure.Name = "lblChallanCorrectionProcedure"
        Me.lblChallanCorrectionProcedure.Size = New System.Drawing.Size(313, 17)
        Me.lblChallanCorrectionProcedure.TabIndex = 22
        Me.lblChallanCorrectionProcedure.TabStop = True
        Me.lblChallanCorrectionProcedure.Text = "How to make Correction in OLTAS Challan"
        '
        'lblCorrectionInOltasChallan
        '
        Me.lblCorrectionInOltasChallan.AutoSize = True
        Me.lblCorrectionInOltasChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCorrectionInOltasChallan.Location = New System.Drawing.Point(16, 284)
        Me.lblCorrectionInOltasChallan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCorrectionInOltasChallan.Name = "lblCorrectionInOltasChallan"
        Me.lblCorrectionInOltasChallan.Size = New System.Drawing.Size(214, 17)
        Me.lblCorrectionInOltasChallan.TabIndex = 21
        Me.lblCorrectionInOltasChallan.TabStop = True
        Me.lblCorrectionInOltasChallan.Text = "Correction in OLTAS challan"
        '
        'lblPANBasedTDSTCSView
        '
        Me.lblPANBasedTDSTCSView.AutoSize = True
        Me.lblPANBasedTDSTCSView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblPANBasedTDSTCSView.Location = New System.Drawing.Point(16, 452)
        Me.lblPANBasedTDSTCSView.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPANBasedTDSTCSView.Name = "lblPANBasedTDSTCSView"
        Me.lblPANBasedTDSTCSView.Size = New System.Drawing.Size(198, 17)
        Me.lblPANBasedTDSTCSView.TabIndex = 20
        Me.lblPANBasedTDSTCSView.TabStop = True
        Me.lblPANBasedTDSTCSView.Text = "PAN Based TDS/TCS View"
        Me.lblPANBasedTDSTCSView.Visible = False
        '
        'lblQuarterlyTDSStatus
        '
        Me.lblQuarterlyTDSStatus.AutoSize = True
        Me.lblQuarterlyTDSStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblQuarterlyTDSStatus.Location = New System.Drawing.Point(16, 242)
        Me.lblQuarterlyTDSStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblQuarterlyTDSStatus.Name = "lblQuarterlyTDSStatus"
        Me.lblQuarterlyTDSStatus.Size = New System.Drawing.Size(217, 17)
        Me.lblQuarterlyTDSStatus.TabIndex = 19
        Me.lblQuarterlyTDSStatus.TabStop = True
        Me.lblQuarterlyTDSStatus.Text = "Quarterly TDS Return Status"
        '
        'lblVerification
        '
        Me.lblVerification.AutoSize = True
        Me.lblVerification.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblVerification.Location = New System.Drawing.Point(16, 410)
        Me.lblVerification.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerification.Name = "lblVerification"
        Me.lblVerification.Size = New System.Drawing.Size(278, 17)
        Me.lblVerification.TabIndex = 18
        Me.lblVerification.TabStop = True
        Me.lblVerification.Text = "Verification of Form16A by Tax Payer"
        Me.lblVerification.Visible = False
        '
        'lblRefund
        '
        Me.lblRefund.AutoSize = True
        Me.lblRefund.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblRefund.Location = New System.Drawing.Point(16, 201)
        Me.lblRefund.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRefund.Name = "lblRefund"
        Me.lblRefund.Size = New System.Drawing.Size(341, 17)
        Me.lblRefund.TabIndex = 17
        Me.lblRefund.TabStop = True
        Me.lblRefund.Text = "Income Tax Refund Status of Assessee for AY"
        '
        'lblPANTANStatus
        '
        Me.lblPANTANStatus.AutoSize = True
        Me.lblPANTANStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblPANTANStatus.Location = New System.Drawing.Point(16, 159)
        Me.lblPANTANStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPANTANStatus.Name = "lblPANTANStatus"
        Me.lblPANTANStatus.Size = New System.Drawing.Size(296, 17)
        Me.lblPANTANStatus.TabIndex = 16
        Me.lblPANTANStatus.TabStop = True
        Me.lblPANTANStatus.Text = "Track Your PAN/TAN Application Status"
        '
        'lblAIRStatus
        '
        Me.lblAIRStatus.AutoSize = True
        Me.lblAIRStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblAIRStatus.Location = New System.Drawing.Point(16, 117)
        Me.lblAIRStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAIRStatus.Name = "lblAIRStatus"
        Me.lblAIRStatus.Size = New System.Drawing.Size(184, 17)
        Me.lblAIRStatus.TabIndex = 15
        Me.lblAIRStatus.TabStop = True
        Me.lblAIRStatus.Text = "AIR Status View for Filer"
        '
        'lblChallanStatus
        '
        Me.lblChallanStatus.AutoSize = True
        Me.lblChallanStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblChallanStatus.Location = New System.Drawing.Point(16, 75)
        Me.lblChallanStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChallanStatus.Name = "lblChallanStatus"
        Me.lblChallanStatus.Size = New System.Drawing.Size(173, 17)
        Me.lblChallanStatus.TabIndex = 14
        Me.lblChallanStatus.TabStop = True
        Me.lblChallanStatus.Text = "Challan Status Enquiry"
        '
        'lblStatusofForm24Q
        '
        Me.lblStatusofForm24Q.AutoSize = True
        Me.lblStatusofForm24Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblStatusofForm24Q.Location = New System.Drawing.Point(16, 33)
        Me.lblStatusofForm24Q.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatusofForm24Q.Name = "lblStatusofForm24Q"
        Me.lblStatusofForm24Q.Size = New System.Drawing.Size(286, 17)
        Me.lblStatusofForm24Q.TabIndex = 13
        Me.lblStatusofForm24Q.TabStop = True
        Me.lblStatusofForm24Q.Text = "Status of Form 24G Filed by PAO/DTO"
        '
        'lblLoginTanAccount
        '
        Me.lblLoginTanAccount.AutoSize = True
        Me.lblLoginTanAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLoginTanAccount.Location = New System.Drawing.Point(16, 368)
        Me.lblLoginTanAccount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLoginTanAccount.Name = "lblLoginTanAccount"
        Me.lblLoginTanAccount.Size = New System.Drawing.Size(152, 17)
        Me.lblLoginTanAccount.TabIndex = 12
        Me.lblLoginTanAccount.TabStop = True
        Me.lblLoginTanAccount.Text = "Login TAN Account "
        Me.lblLoginTanAccount.Visible = False
        '
        'lblChromeDriver
        '
        Me.lblChromeDriver.AutoSize = True
        Me.lblChromeDriver.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblChromeDriver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChromeDriver.LinkColor = System.Drawing.Color.Red
        Me.lblChromeDriver.Location = New System.Drawing.Point(16, 531)
        Me.lblChromeDriver.Name = "lblChromeDriver"
        Me.lblChromeDriver.Size = New System.Drawing.Size(223, 18)
        Me.lblChromeDriver.TabIndex = 114
        Me.lblChromeDriver.TabStop = True
        Me.lblChromeDriver.Text = "Download Java For FVU file."
        '
        'frmNSDLQuickLinks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1323, 828)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmNSDLQuickLinks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TaxPro e-TDS - NSDL Quick Links"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblLoginTanAccount As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAINSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents lblChallanCorrectionProcedure As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCorrectionInOltasChallan As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPANBasedTDSTCSView As System.Windows.Forms.LinkLabel
    Friend WithEvents lblQuarterlyTDSStatus As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVerification As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRefund As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPANTANStatus As System.Windows.Forms.LinkLabel
    Friend WithEvents lblAIRStatus As System.Windows.Forms.LinkLabel
    Friend WithEvents lblChallanStatus As System.Windows.Forms.LinkLabel
    Friend WithEvents lblStatusofForm24Q As System.Windows.Forms.LinkLabel
    Friend WithEvents lblAssesseeNo As Label
    Friend WithEvents lblChromeDriver As LinkLabel
End Class
