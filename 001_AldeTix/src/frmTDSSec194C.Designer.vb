<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTDSSec194C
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTDSSec194C))
        Me.label6 = New System.Windows.Forms.Label()
        Me.grpSignatory = New System.Windows.Forms.GroupBox()
        Me.cboSignatoryName = New System.Windows.Forms.ComboBox()
        Me.btnBrowseZip = New System.Windows.Forms.Button()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.grpUploadZip = New System.Windows.Forms.GroupBox()
        Me.txtZipPath = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.btnBrowseXML = New System.Windows.Forms.Button()
        Me.grpUploadXML = New System.Windows.Forms.GroupBox()
        Me.txtXmlPath = New System.Windows.Forms.TextBox()
        Me.btnGenerateSignatureFile = New System.Windows.Forms.Button()
        Me.grpRegister = New System.Windows.Forms.GroupBox()
        Me.chkUsePAN = New System.Windows.Forms.CheckBox()
        Me.txtDscPAN = New System.Windows.Forms.TextBox()
        Me.txtUserId = New System.Windows.Forms.TextBox()
        Me.radUploadXML = New System.Windows.Forms.RadioButton()
        Me.radRegister = New System.Windows.Forms.RadioButton()
        Me.radUploadZip = New System.Windows.Forms.RadioButton()
        Me.grpSignatory.SuspendLayout()
        Me.grpUploadZip.SuspendLayout()
        Me.grpUploadXML.SuspendLayout()
        Me.grpRegister.SuspendLayout()
        Me.SuspendLayout()
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(7, 29)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(119, 16)
        Me.label6.TabIndex = 5
        Me.label6.Text = "Signatory Name"
        '
        'grpSignatory
        '
        Me.grpSignatory.Controls.Add(Me.cboSignatoryName)
        Me.grpSignatory.Controls.Add(Me.label6)
        Me.grpSignatory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSignatory.ForeColor = System.Drawing.Color.White
        Me.grpSignatory.Location = New System.Drawing.Point(15, 135)
        Me.grpSignatory.Name = "grpSignatory"
        Me.grpSignatory.Size = New System.Drawing.Size(689, 63)
        Me.grpSignatory.TabIndex = 18
        Me.grpSignatory.TabStop = False
        Me.grpSignatory.Text = "DSC Signatory Details"
        '
        'cboSignatoryName
        '
        Me.cboSignatoryName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSignatoryName.DropDownWidth = 500
        Me.cboSignatoryName.FormattingEnabled = True
        Me.cboSignatoryName.Location = New System.Drawing.Point(180, 25)
        Me.cboSignatoryName.Name = "cboSignatoryName"
        Me.cboSignatoryName.Size = New System.Drawing.Size(482, 24)
        Me.cboSignatoryName.TabIndex = 6
        '
        'btnBrowseZip
        '
        Me.btnBrowseZip.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnBrowseZip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowseZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseZip.ForeColor = System.Drawing.Color.White
        Me.btnBrowseZip.Location = New System.Drawing.Point(576, 18)
        Me.btnBrowseZip.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowseZip.Name = "btnBrowseZip"
        Me.btnBrowseZip.Size = New System.Drawing.Size(86, 33)
        Me.btnBrowseZip.TabIndex = 6
        Me.btnBrowseZip.Text = "Browse..."
        Me.btnBrowseZip.UseVisualStyleBackColor = False
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(7, 26)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(134, 16)
        Me.label5.TabIndex = 4
        Me.label5.Text = "Form Zip File Path"
        '
        'label4
        '
        Me.label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.ForeColor = System.Drawing.Color.White
        Me.label4.Location = New System.Drawing.Point(231, 6)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(268, 24)
        Me.label4.TabIndex = 16
        Me.label4.Text = "GalreRen Signature File Utility"
        '
        'grpUploadZip
        '
        Me.grpUploadZip.Controls.Add(Me.txtZipPath)
        Me.grpUploadZip.Controls.Add(Me.btnBrowseZip)
        Me.grpUploadZip.Controls.Add(Me.label5)
        Me.grpUploadZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUploadZip.ForeColor = System.Drawing.Color.White
        Me.grpUploadZip.Location = New System.Drawing.Point(15, 73)
        Me.grpUploadZip.Name = "grpUploadZip"
        Me.grpUploadZip.Size = New System.Drawing.Size(691, 61)
        Me.grpUploadZip.TabIndex = 17
        Me.grpUploadZip.TabStop = False
        Me.grpUploadZip.Text = "Upload Zip File"
        Me.grpUploadZip.Visible = False
        '
        'txtZipPath
        '
        Me.txtZipPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZipPath.Location = New System.Drawing.Point(180, 23)
        Me.txtZipPath.Name = "txtZipPath"
        Me.txtZipPath.Size = New System.Drawing.Size(387, 22)
        Me.txtZipPath.TabIndex = 7
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(350, 30)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(227, 16)
        Me.label3.TabIndex = 5
        Me.label3.Text = "PAN of DSC Register in E-Filing"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(6, 30)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(117, 16)
        Me.label2.TabIndex = 4
        Me.label2.Text = "E-Filing User ID"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(7, 25)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(113, 16)
        Me.label1.TabIndex = 3
        Me.label1.Text = "XML File of ITR"
        '
        'btnBrowseXML
        '
        Me.btnBrowseXML.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnBrowseXML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowseXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseXML.ForeColor = System.Drawing.Color.White
        Me.btnBrowseXML.Location = New System.Drawing.Point(576, 17)
        Me.btnBrowseXML.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowseXML.Name = "btnBrowseXML"
        Me.btnBrowseXML.Size = New System.Drawing.Size(86, 33)
        Me.btnBrowseXML.TabIndex = 2
        Me.btnBrowseXML.Text = "Browse..."
        Me.btnBrowseXML.UseVisualStyleBackColor = False
        '
        'grpUploadXML
        '
        Me.grpUploadXML.Controls.Add(Me.label1)
        Me.grpUploadXML.Controls.Add(Me.btnBrowseXML)
        Me.grpUploadXML.Controls.Add(Me.txtXmlPath)
        Me.grpUploadXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUploadXML.ForeColor = System.Drawing.Color.White
        Me.grpUploadXML.Location = New System.Drawing.Point(15, 74)
        Me.grpUploadXML.Margin = New System.Windows.Forms.Padding(4)
        Me.grpUploadXML.Name = "grpUploadXML"
        Me.grpUploadXML.Padding = New System.Windows.Forms.Padding(4)
        Me.grpUploadXML.Size = New System.Drawing.Size(691, 61)
        Me.grpUploadXML.TabIndex = 11
        Me.grpUploadXML.TabStop = False
        Me.grpUploadXML.Text = "Upload XML"
        '
        'txtXmlPath
        '
        Me.txtXmlPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtXmlPath.Location = New System.Drawing.Point(180, 22)
        Me.txtXmlPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtXmlPath.Name = "txtXmlPath"
        Me.txtXmlPath.Size = New System.Drawing.Size(388, 22)
        Me.txtXmlPath.TabIndex = 1
        '
        'btnGenerateSignatureFile
        '
        Me.btnGenerateSignatureFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnGenerateSignatureFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerateSignatureFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerateSignatureFile.ForeColor = System.Drawing.Color.White
        Me.btnGenerateSignatureFile.Location = New System.Drawing.Point(259, 269)
        Me.btnGenerateSignatureFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGenerateSignatureFile.Name = "btnGenerateSignatureFile"
        Me.btnGenerateSignatureFile.Size = New System.Drawing.Size(226, 37)
        Me.btnGenerateSignatureFile.TabIndex = 10
        Me.btnGenerateSignatureFile.Text = "Generate Signature File"
        Me.btnGenerateSignatureFile.UseVisualStyleBackColor = False
        '
        'grpRegister
        '
        Me.grpRegister.Controls.Add(Me.chkUsePAN)
        Me.grpRegister.Controls.Add(Me.txtDscPAN)
        Me.grpRegister.Controls.Add(Me.txtUserId)
        Me.grpRegister.Controls.Add(Me.label3)
        Me.grpRegister.Controls.Add(Me.label2)
        Me.grpRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRegister.ForeColor = System.Drawing.Color.White
        Me.grpRegister.Location = New System.Drawing.Point(15, 72)
        Me.grpRegister.Name = "grpRegister"
        Me.grpRegister.Size = New System.Drawing.Size(691, 61)
        Me.grpRegister.TabIndex = 15
        Me.grpRegister.TabStop = False
        Me.grpRegister.Text = "Register / Reset Password / Form Online"
        Me.grpRegister.Visible = False
        '
        'chkUsePAN
        '
        Me.chkUsePAN.AutoSize = True
        Me.chkUsePAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUsePAN.Location = New System.Drawing.Point(240, 29)
        Me.chkUsePAN.Name = "chkUsePAN"
        Me.chkUsePAN.Size = New System.Drawing.Size(77, 17)
        Me.chkUsePAN.TabIndex = 10
        Me.chkUsePAN.Text = "Use PAN"
        Me.chkUsePAN.UseVisualStyleBackColor = True
        '
        'txtDscPAN
        '
        Me.txtDscPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDscPAN.Location = New System.Drawing.Point(576, 27)
        Me.txtDscPAN.Name = "txtDscPAN"
        Me.txtDscPAN.Size = New System.Drawing.Size(103, 22)
        Me.txtDscPAN.TabIndex = 9
        '
        'txtUserId
        '
        Me.txtUserId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserId.Location = New System.Drawing.Point(126, 27)
        Me.txtUserId.Name = "txtUserId"
        Me.txtUserId.Size = New System.Drawing.Size(108, 22)
        Me.txtUserId.TabIndex = 8
        '
        'radUploadXML
        '
        Me.radUploadXML.AutoSize = True
        Me.radUploadXML.Checked = True
        Me.radUploadXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.radUploadXML.ForeColor = System.Drawing.Color.White
        Me.radUploadXML.Location = New System.Drawing.Point(45, 43)
        Me.radUploadXML.Name = "radUploadXML"
        Me.radUploadXML.Size = New System.Drawing.Size(110, 20)
        Me.radUploadXML.TabIndex = 19
        Me.radUploadXML.TabStop = True
        Me.radUploadXML.Text = "Upload XML"
        Me.radUploadXML.UseVisualStyleBackColor = True
        '
        'radRegister
        '
        Me.radRegister.AutoSize = True
        Me.radRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.radRegister.ForeColor = System.Drawing.Color.White
        Me.radRegister.Location = New System.Drawing.Point(195, 43)
        Me.radRegister.Name = "radRegister"
        Me.radRegister.Size = New System.Drawing.Size(307, 20)
        Me.radRegister.TabIndex = 20
        Me.radRegister.TabStop = True
        Me.radRegister.Text = "Register / Reset Password / Form Online"
        Me.radRegister.UseVisualStyleBackColor = True
        '
        'radUploadZip
        '
        Me.radUploadZip.AutoSize = True
        Me.radUploadZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.radUploadZip.ForeColor = System.Drawing.Color.White
        Me.radUploadZip.Location = New System.Drawing.Point(542, 43)
        Me.radUploadZip.Name = "radUploadZip"
        Me.radUploadZip.Size = New System.Drawing.Size(133, 20)
        Me.radUploadZip.TabIndex = 21
        Me.radUploadZip.TabStop = True
        Me.radUploadZip.Text = "Upload Zip File"
        Me.radUploadZip.UseVisualStyleBackColor = True
        '
        'frmTDSSec194C
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(720, 312)
        Me.Controls.Add(Me.radUploadZip)
        Me.Controls.Add(Me.radRegister)
        Me.Controls.Add(Me.radUploadXML)
        Me.Controls.Add(Me.grpSignatory)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.btnGenerateSignatureFile)
        Me.Controls.Add(Me.grpUploadZip)
        Me.Controls.Add(Me.grpUploadXML)
        Me.Controls.Add(Me.grpRegister)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTDSSec194C"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Signature File Utility"
        Me.grpSignatory.ResumeLayout(False)
        Me.grpSignatory.PerformLayout()
        Me.grpUploadZip.ResumeLayout(False)
        Me.grpUploadZip.PerformLayout()
        Me.grpUploadXML.ResumeLayout(False)
        Me.grpUploadXML.PerformLayout()
        Me.grpRegister.ResumeLayout(False)
        Me.grpRegister.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents label6 As Windows.Forms.Label
    Private WithEvents grpSignatory As Windows.Forms.GroupBox
    Private WithEvents cboSignatoryName As Windows.Forms.ComboBox
    Private WithEvents btnBrowseZip As Windows.Forms.Button
    Private WithEvents label5 As Windows.Forms.Label
    Private WithEvents label4 As Windows.Forms.Label
    Private WithEvents grpUploadZip As Windows.Forms.GroupBox
    Private WithEvents label3 As Windows.Forms.Label
    Private WithEvents label2 As Windows.Forms.Label
    Private WithEvents label1 As Windows.Forms.Label
    Private WithEvents btnBrowseXML As Windows.Forms.Button
    Private WithEvents grpUploadXML As Windows.Forms.GroupBox
    Private WithEvents txtXmlPath As Windows.Forms.TextBox
    Private WithEvents btnGenerateSignatureFile As Windows.Forms.Button
    Private WithEvents grpRegister As Windows.Forms.GroupBox
    Friend WithEvents txtDscPAN As Windows.Forms.TextBox
    Friend WithEvents txtUserId As Windows.Forms.TextBox
    Friend WithEvents chkUsePAN As Windows.Forms.CheckBox
    Friend WithEvents radUploadXML As Windows.Forms.RadioButton
    Friend WithEvents radRegister As Windows.Forms.RadioButton
    Friend WithEvents radUploadZip As Windows.Forms.RadioButton
    Friend WithEvents txtZipPath As Windows.Forms.TextBox
End Class
