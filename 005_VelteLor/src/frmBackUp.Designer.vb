<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackUp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackUp))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBackupPathOK = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnBackUp = New System.Windows.Forms.Button()
        Me.btnChangeBackUpPath = New System.Windows.Forms.Button()
        Me.txtBNackUpPath = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.txtRestorePath = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnBackupFormat = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.cboAMPM = New System.Windows.Forms.ComboBox()
        Me.mskTime = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnAttachDatabase = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnDetachDatabase = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(550, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Note : Close GalreRen e-TDS Software before Backup / Restore of database."
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnBackupPathOK)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.btnBackUp)
        Me.GroupBox1.Controls.Add(Me.btnChangeBackUpPath)
        Me.GroupBox1.Controls.Add(Me.txtBNackUpPath)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(8, 34)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(773, 146)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "1. Backup Database"
        '
        'btnBackupPathOK
        '
        Me.btnBackupPathOK.BackColor = System.Drawing.Color.Transparent
        Me.btnBackupPathOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackupPathOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackupPathOK.ForeColor = System.Drawing.Color.Black
        Me.btnBackupPathOK.Location = New System.Drawing.Point(311, 106)
        Me.btnBackupPathOK.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBackupPathOK.Name = "btnBackupPathOK"
        Me.btnBackupPathOK.Size = New System.Drawing.Size(108, 31)
        Me.btnBackupPathOK.TabIndex = 12
        Me.btnBackupPathOK.Text = "&Ok"
        Me.btnBackupPathOK.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(12, 31)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(753, 46)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "It will create the database backup file on the Path specified , from which you ca" & _
    "n restore your databse as needed.Please specify the Path on which the Server is " & _
    "present."
        '
        'btnBackUp
        '
        Me.btnBackUp.BackColor = System.Drawing.Color.Transparent
        Me.btnBackUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackUp.ForeColor = System.Drawing.Color.Black
        Me.btnBackUp.Location = New System.Drawing.Point(431, 106)
        Me.btnBackUp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBackUp.Name = "btnBackUp"
        Me.btnBackUp.Size = New System.Drawing.Size(104, 31)
        Me.btnBackUp.TabIndex = 10
        Me.btnBackUp.Text = "&BackUp"
        Me.btnBackUp.UseVisualStyleBackColor = False
        '
        'btnChangeBackUpPath
        '
        Me.btnChangeBackUpPath.BackColor = System.Drawing.Color.Transparent
        Me.btnChangeBackUpPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChangeBackUpPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangeBackUpPath.ForeColor = System.Drawing.Color.Black
        Me.btnChangeBackUpPath.Location = New System.Drawing.Point(628, 78)
        Me.btnChangeBackUpPath.Margin = New System.Windows.Forms.Padding(4)
        Me.btnChangeBackUpPath.Name = "btnChangeBackUpPath"
        Me.btnChangeBackUpPath.Size = New System.Drawing.Size(52, 31)
        Me.btnChangeBackUpPath.TabIndex = 9
        Me.btnChangeBackUpPath.Text = "...."
        Me.btnChangeBackUpPath.UseVisualStyleBackColor = False
        '
        'txtBNackUpPath
        '
        Me.txtBNackUpPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBNackUpPath.Location = New System.Drawing.Point(220, 79)
        Me.txtBNackUpPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBNackUpPath.Name = "txtBNackUpPath"
        Me.txtBNackUpPath.Size = New System.Drawing.Size(403, 23)
        Me.txtBNackUpPath.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(40, 79)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(159, 18)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Backup Database Path"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.btnBrowse)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.btnRestore)
        Me.GroupBox2.Controls.Add(Me.txtRestorePath)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox2.Location = New System.Drawing.Point(8, 247)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(773, 164)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "3. Restore Database"
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse.Location = New System.Drawing.Point(565, 90)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(156, 28)
        Me.btnBrowse.TabIndex = 12
        Me.btnBrowse.Text = "Bro&wse Backup File"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(12, 23)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(753, 66)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'btnRestore
        '
        Me.btnRestore.BackColor = System.Drawing.Color.Transparent
        Me.btnRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestore.ForeColor = System.Drawing.Color.Black
        Me.btnRestore.Location = New System.Drawing.Point(311, 124)
        Me.btnRestore.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(220, 30)
        Me.btnRestore.TabIndex = 10
        Me.btnRestore.Text = "&Restore"
        Me.btnRestore.UseVisualStyleBackColor = False
        '
        'txtRestorePath
        '
        Me.txtRestorePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRestorePath.Location = New System.Drawing.Point(219, 92)
        Me.txtRestorePath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRestorePath.Name = "txtRestorePath"
        Me.txtRestorePath.Size = New System.Drawing.Size(342, 23)
        Me.txtRestorePath.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(37, 92)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(163, 18)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Restore Database from"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnBackupFormat)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(797, 634)
        Me.Panel1.TabIndex = 11
        '
        'btnBackupFormat
        '
        Me.btnBackupFormat.BackColor = System.Drawing.Color.Transparent
        Me.btnBackupFormat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackupFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackupFormat.ForeColor = System.Drawing.Color.Black
        Me.btnBackupFormat.Location = New System.Drawing.Point(551, 545)
        Me.btnBackupFormat.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBackupFormat.Name = "btnBackupFormat"
        Me.btnBackupFormat.Size = New System.Drawing.Size(224, 31)
        Me.btnBackupFormat.TabIndex = 15
        Me.btnBackupFormat.Text = "&Repair DataBase"
        Me.btnBackupFormat.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(16, 553)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(520, 17)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Use only if Database currupted (Close e-TDS Software on all machine)"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnOK)
        Me.GroupBox4.Controls.Add(Me.cboAMPM)
        Me.GroupBox4.Controls.Add(Me.mskTime)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox4.Location = New System.Drawing.Point(8, 186)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(773, 57)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "2. Set Auto Backup Time"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(431, 18)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 28)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "&Ok"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'cboAMPM
        '
        Me.cboAMPM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAMPM.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboAMPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAMPM.FormattingEnabled = True
        Me.cboAMPM.Items.AddRange(New Object() {"AM", "PM"})
        Me.cboAMPM.Location = New System.Drawing.Point(285, 21)
        Me.cboAMPM.Margin = New System.Windows.Forms.Padding(4)
        Me.cboAMPM.Name = "cboAMPM"
        Me.cboAMPM.Size = New System.Drawing.Size(81, 25)
        Me.cboAMPM.TabIndex = 10
        '
        'mskTime
        '
        Me.mskTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskTime.Location = New System.Drawing.Point(220, 21)
        Me.mskTime.Margin = New System.Windows.Forms.Padding(4)
        Me.mskTime.Mask = "##:##"
        Me.mskTime.Name = "mskTime"
        Me.mskTime.Size = New System.Drawing.Size(61, 26)
        Me.mskTime.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.mskTime, "e.g  05:30")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(53, 25)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 18)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Backup Time"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox3.Controls.Add(Me.btnAttachDatabase)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.btnDetachDatabase)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox3.Location = New System.Drawing.Point(4, 416)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(777, 110)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "4. Attach and Detach Database"
        '
        'btnAttachDatabase
        '
        Me.btnAttachDatabase.BackColor = System.Drawing.Color.Transparent
        Me.btnAttachDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAttachDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAttachDatabase.ForeColor = System.Drawing.Color.Black
        Me.btnAttachDatabase.Location = New System.Drawing.Point(431, 73)
        Me.btnAttachDatabase.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAttachDatabase.Name = "btnAttachDatabase"
        Me.btnAttachDatabase.Size = New System.Drawing.Size(104, 30)
        Me.btnAttachDatabase.TabIndex = 12
        Me.btnAttachDatabase.Text = "&Attach"
        Me.btnAttachDatabase.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 23)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(757, 48)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Attach  :Attach Sql Server Database from specified folder." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Detach :Detach Sql Serve" & _
    "r Database where it is store."
        '
        'btnDetachDatabase
        '
        Me.btnDetachDatabase.BackColor = System.Drawing.Color.Transparent
        Me.btnDetachDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDetachDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDetachDatabase.ForeColor = System.Drawing.Color.Black
        Me.btnDetachDatabase.Location = New System.Drawing.Point(311, 73)
        Me.btnDetachDatabase.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDetachDatabase.Name = "btnDetachDatabase"
        Me.btnDetachDatabase.Size = New System.Drawing.Size(112, 30)
        Me.btnDetachDatabase.TabIndex = 10
        Me.btnDetachDatabase.Text = "&Detach"
        Me.btnDetachDatabase.UseVisualStyleBackColor = False
        '
        'frmBackUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(797, 634)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackUp"
        Me.Text = "GalreRen e-TDS Database Backup / Restore Manager."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnBackUp As System.Windows.Forms.Button
    Friend WithEvents btnChangeBackUpPath As System.Windows.Forms.Button
    Friend WithEvents txtBNackUpPath As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents txtRestorePath As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAttachDatabase As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDetachDatabase As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboAMPM As System.Windows.Forms.ComboBox
    Friend WithEvents mskTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnBackupPathOK As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnBackupFormat As System.Windows.Forms.Button
End Class
