<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportAssessee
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportAssessee))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDBPath = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnImportData = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.rtfRemark = New System.Windows.Forms.RichTextBox
        Me.cboMinistryName = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(267, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Old TaxPro e-TDS Software Database Path"
        '
        'txtDBPath
        '
        Me.txtDBPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDBPath.Location = New System.Drawing.Point(297, 20)
        Me.txtDBPath.Name = "txtDBPath"
        Me.txtDBPath.Size = New System.Drawing.Size(304, 20)
        Me.txtDBPath.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Location = New System.Drawing.Point(607, 18)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(61, 26)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(269, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Following will be Imported from Old Data"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "1. Assessee Index"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(167, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "2. Authorize Person Details"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "3. Bank Details"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(22, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "4. Deductee Master"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(22, 193)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(350, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "5. TDS Return File Details and their Acknowledgement No"
        '
        'btnImportData
        '
        Me.btnImportData.BackColor = System.Drawing.Color.Transparent
        Me.btnImportData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportData.Location = New System.Drawing.Point(209, 232)
        Me.btnImportData.Name = "btnImportData"
        Me.btnImportData.Size = New System.Drawing.Size(117, 26)
        Me.btnImportData.TabIndex = 9
        Me.btnImportData.Text = "&Import Data"
        Me.btnImportData.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(332, 232)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(117, 26)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'rtfRemark
        '
        Me.rtfRemark.Location = New System.Drawing.Point(261, 236)
        Me.rtfRemark.Name = "rtfRemark"
        Me.rtfRemark.Size = New System.Drawing.Size(39, 16)
        Me.rtfRemark.TabIndex = 11
        Me.rtfRemark.Text = ""
        Me.rtfRemark.Visible = False
        '
        'cboMinistryName
        '
        Me.cboMinistryName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboMinistryName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistryName.FormattingEnabled = True
        Me.cboMinistryName.Items.AddRange(New Object() {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals and Petrochemicals", "Civil Aviation and Tourism", "Coal", "Consumer Affairs, Food and Public Distribution", "Commerce and Textiles", "Environment and Forests and Ministry of Earth Science", "External Affairs and Overseas Indian Affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", "Contoller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", "Home Affairs and Development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions", "Petroleum and Natural Gas", "Plannning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", "Rural Development and Panchayati Raj", "Science And Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", "D/o Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Poverty Alleviation", "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha secretariat", "Election Commission", "Ministry of Defence (Controller General of Defence Accounts)", "Ministry of Railways", "Department of Posts", "Department of Telecommunications", " Andaman and Nicobar Islands Administration   ", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshadweep", "Pondicherry Administration", "Pay and Accounts Officers (Audit)", "Ministry of Non-conventional energy sources ", "Government Of NCT of Delhi ", "Others"})
        Me.cboMinistryName.Location = New System.Drawing.Point(358, 236)
        Me.cboMinistryName.Name = "cboMinistryName"
        Me.cboMinistryName.Size = New System.Drawing.Size(32, 21)
        Me.cboMinistryName.TabIndex = 89
        Me.cboMinistryName.Visible = False
        '
        'frmImportAssessee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 271)
        Me.Controls.Add(Me.btnImportData)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.cboMinistryName)
        Me.Controls.Add(Me.rtfRemark)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtDBPath)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportAssessee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Assessee from Old TaxPro e-TDS Software"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDBPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnImportData As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents rtfRemark As System.Windows.Forms.RichTextBox
    Friend WithEvents cboMinistryName As System.Windows.Forms.ComboBox
End Class
