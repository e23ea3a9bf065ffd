<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMerge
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMerge))
        Me.btnBrowsePartB = New System.Windows.Forms.Button
        Me.btnBrowsePartA = New System.Windows.Forms.Button
        Me.txtPartB = New System.Windows.Forms.TextBox
        Me.txtPartA = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMergeForm16 = New System.Windows.Forms.TextBox
        Me.btnMergeFilePath = New System.Windows.Forms.Button
        Me.btnCreateMergeForm16 = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnUserGuide = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt12BAPath = New System.Windows.Forms.TextBox
        Me.btnBrowse12BA = New System.Windows.Forms.Button
        Me.btnBrowse12BB = New System.Windows.Forms.Button
        Me.txt12BBPath = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnOthFile = New System.Windows.Forms.Button
        Me.txtOthFile = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkDigitallySign = New System.Windows.Forms.CheckBox
        Me.btnDigitallySignFilePath = New System.Windows.Forms.Button
        Me.txtSignedPath = New System.Windows.Forms.TextBox
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkPartASoftware = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnBrowsePartB
        '
        Me.btnBrowsePartB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowsePartB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowsePartB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowsePartB.ForeColor = System.Drawing.Color.Black
        Me.btnBrowsePartB.Location = New System.Drawing.Point(789, 69)
        Me.btnBrowsePartB.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowsePartB.Name = "btnBrowsePartB"
        Me.btnBrowsePartB.Size = New System.Drawing.Size(97, 28)
        Me.btnBrowsePartB.TabIndex = 5
        Me.btnBrowsePartB.Text = "&Browse"
        Me.btnBrowsePartB.UseVisualStyleBackColor = True
        '
        'btnBrowsePartA
        '
        Me.btnBrowsePartA.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.btnBrowsePartA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowsePartA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBrowsePartA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowsePartA.ForeColor = System.Drawing.Color.Black
        Me.btnBrowsePartA.Location = New System.Drawing.Point(789, 15)
        Me.btnBrowsePartA.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowsePartA.Name = "btnBrowsePartA"
        Me.btnBrowsePartA.Size = New System.Drawing.Size(97, 28)
        Me.btnBrowsePartA.TabIndex = 2
        Me.btnBrowsePartA.Text = "&Browse"
        Me.btnBrowsePartA.UseVisualStyleBackColor = False
        '
        'txtPartB
        '
        Me.txtPartB.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtPartB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPartB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartB.Location = New System.Drawing.Point(303, 70)
        Me.txtPartB.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPartB.Name = "txtPartB"
        Me.txtPartB.Size = New System.Drawing.Size(478, 24)
        Me.txtPartB.TabIndex = 4
        '
        'txtPartA
        '
        Me.txtPartA.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtPartA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPartA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartA.Location = New System.Drawing.Point(303, 18)
        Me.txtPartA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPartA.Name = "txtPartA"
        Me.txtPartA.Size = New System.Drawing.Size(478, 24)
        Me.txtPartA.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(17, 70)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(195, 18)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Form 16 Part-B File Path"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(17, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(194, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Form 16 Part-A File Path"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(17, 290)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(195, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Merge Form File Path  **"
        '
        'txtMergeForm16
        '
        Me.txtMergeForm16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMergeForm16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMergeForm16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMergeForm16.Location = New System.Drawing.Point(303, 290)
        Me.txtMergeForm16.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMergeForm16.Name = "txtMergeForm16"
        Me.txtMergeForm16.Size = New System.Drawing.Size(478, 24)
        Me.txtMergeForm16.TabIndex = 7
        '
        'btnMergeFilePath
        '
        Me.btnMergeFilePath.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMergeFilePath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMergeFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMergeFilePath.ForeColor = System.Drawing.Color.Black
        Me.btnMergeFilePath.Location = New System.Drawing.Point(789, 288)
        Me.btnMergeFilePath.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMergeFilePath.Name = "btnMergeFilePath"
        Me.btnMergeFilePath.Size = New System.Drawing.Size(97, 28)
        Me.btnMergeFilePath.TabIndex = 8
        Me.btnMergeFilePath.Text = "&Browse"
        Me.btnMergeFilePath.UseVisualStyleBackColor = True
        '
        'btnCreateMergeForm16
        '
        Me.btnCreateMergeForm16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCreateMergeForm16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateMergeForm16.Location = New System.Drawing.Point(322, 379)
        Me.btnCreateMergeForm16.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCreateMergeForm16.Name = "btnCreateMergeForm16"
        Me.btnCreateMergeForm16.Size = New System.Drawing.Size(325, 33)
        Me.btnCreateMergeForm16.TabIndex = 9
        Me.btnCreateMergeForm16.Text = "Create &Merge Form 16"
        Me.btnCreateMergeForm16.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(655, 379)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(139, 33)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnUserGuide
        '
        Me.btnUserGuide.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUserGuide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUserGuide.Location = New System.Drawing.Point(127, 379)
        Me.btnUserGuide.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUserGuide.Name = "btnUserGuide"
        Me.btnUserGuide.Size = New System.Drawing.Size(187, 33)
        Me.btnUserGuide.TabIndex = 13
        Me.btnUserGuide.Text = "&User Guide"
        Me.btnUserGuide.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(17, 125)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(243, 18)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Form 12BA File Path (Optional)"
        '
        'txt12BAPath
        '
        Me.txt12BAPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txt12BAPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt12BAPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt12BAPath.Location = New System.Drawing.Point(303, 125)
        Me.txt12BAPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txt12BAPath.Name = "txt12BAPath"
        Me.txt12BAPath.Size = New System.Drawing.Size(478, 24)
        Me.txt12BAPath.TabIndex = 16
        '
        'btnBrowse12BA
        '
        Me.btnBrowse12BA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse12BA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse12BA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse12BA.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse12BA.Location = New System.Drawing.Point(789, 125)
        Me.btnBrowse12BA.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse12BA.Name = "btnBrowse12BA"
        Me.btnBrowse12BA.Size = New System.Drawing.Size(97, 28)
        Me.btnBrowse12BA.TabIndex = 17
        Me.btnBrowse12BA.Text = "&Browse"
        Me.btnBrowse12BA.UseVisualStyleBackColor = True
        '
        'btnBrowse12BB
        '
        Me.btnBrowse12BB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse12BB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse12BB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse12BB.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse12BB.Location = New System.Drawing.Point(790, 179)
        Me.btnBrowse12BB.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse12BB.Name = "btnBrowse12BB"
        Me.btnBrowse12BB.Size = New System.Drawing.Size(97, 28)
        Me.btnBrowse12BB.TabIndex = 21
        Me.btnBrowse12BB.Text = "&Browse"
        Me.btnBrowse12BB.UseVisualStyleBackColor = True
        '
        'txt12BBPath
        '
        Me.txt12BBPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txt12BBPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt12BBPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt12BBPath.Location = New System.Drawing.Point(304, 180)
        Me.txt12BBPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txt12BBPath.Name = "txt12BBPath"
        Me.txt12BBPath.Size = New System.Drawing.Size(478, 24)
        Me.txt12BBPath.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(17, 180)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(244, 18)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Form 12BB File Path (Optional)"
        '
        'btnOthFile
        '
        Me.btnOthFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOthFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOthFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOthFile.ForeColor = System.Drawing.Color.Black
        Me.btnOthFile.Location = New System.Drawing.Point(790, 234)
        Me.btnOthFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOthFile.Name = "btnOthFile"
        Me.btnOthFile.Size = New System.Drawing.Size(97, 28)
        Me.btnOthFile.TabIndex = 25
        Me.btnOthFile.Text = "&Browse"
        Me.btnOthFile.UseVisualStyleBackColor = True
        '
        'txtOthFile
        '
        Me.txtOthFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtOthFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOthFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOthFile.Location = New System.Drawing.Point(304, 235)
        Me.txtOthFile.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOthFile.Name = "txtOthFile"
        Me.txtOthFile.Size = New System.Drawing.Size(478, 24)
        Me.txtOthFile.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(17, 235)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(239, 18)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Other PDF File Path (Optional)"
        '
        'chkDigitallySign
        '
        Me.chkDigitallySign.AutoSize = True
        Me.chkDigitallySign.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDigitallySign.ForeColor = System.Drawing.Color.Red
        Me.chkDigitallySign.Location = New System.Drawing.Point(20, 337)
        Me.chkDigitallySign.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDigitallySign.Name = "chkDigitallySign"
        Me.chkDigitallySign.Size = New System.Drawing.Size(127, 22)
        Me.chkDigitallySign.TabIndex = 56
        Me.chkDigitallySign.Text = "Digitally Sign"
        Me.chkDigitallySign.UseVisualStyleBackColor = True
        '
        'btnDigitallySignFilePath
        '
        Me.btnDigitallySignFilePath.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDigitallySignFilePath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDigitallySignFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDigitallySignFilePath.ForeColor = System.Drawing.Color.Black
        Me.btnDigitallySignFilePath.Location = New System.Drawing.Point(789, 333)
        Me.btnDigitallySignFilePath.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDigitallySignFilePath.Name = "btnDigitallySignFilePath"
        Me.btnDigitallySignFilePath.Size = New System.Drawing.Size(97, 28)
        Me.btnDigitallySignFilePath.TabIndex = 58
        Me.btnDigitallySignFilePath.Text = "&Browse"
        Me.btnDigitallySignFilePath.UseVisualStyleBackColor = True
        '
        'txtSignedPath
        '
        Me.txtSignedPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtSignedPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSignedPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSignedPath.Location = New System.Drawing.Point(303, 334)
        Me.txtSignedPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSignedPath.Name = "txtSignedPath"
        Me.txtSignedPath.Size = New System.Drawing.Size(478, 24)
        Me.txtSignedPath.TabIndex = 57
        '
        'txtStatus
        '
        Me.txtStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(20, 421)
        Me.txtStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatus.Size = New System.Drawing.Size(914, 242)
        Me.txtStatus.TabIndex = 123
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 17)
        Me.Label2.TabIndex = 124
        Me.Label2.Text = " (Without sign pdf file)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 17)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = " (Without sign pdf file)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(44, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(146, 17)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = " (Without sign pdf file)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(44, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(146, 17)
        Me.Label8.TabIndex = 127
        Me.Label8.Text = " (Without sign pdf file)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(44, 257)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(146, 17)
        Me.Label10.TabIndex = 128
        Me.Label10.Text = " (Without sign pdf file)"
        '
        'chkPartASoftware
        '
        Me.chkPartASoftware.AutoSize = True
        Me.chkPartASoftware.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartASoftware.ForeColor = System.Drawing.Color.Red
        Me.chkPartASoftware.Location = New System.Drawing.Point(303, 45)
        Me.chkPartASoftware.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPartASoftware.Name = "chkPartASoftware"
        Me.chkPartASoftware.Size = New System.Drawing.Size(316, 22)
        Me.chkPartASoftware.TabIndex = 129
        Me.chkPartASoftware.Text = "Tick, for Software Generated Form 16"
        Me.ToolTip1.SetToolTip(Me.chkPartASoftware, "In Software Generated Form 16 PAN in last in file name.")
        Me.chkPartASoftware.UseVisualStyleBackColor = True
        '
        'frmMerge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(949, 752)
        Me.Controls.Add(Me.chkPartASoftware)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.btnDigitallySignFilePath)
        Me.Controls.Add(Me.txtSignedPath)
        Me.Controls.Add(Me.chkDigitallySign)
        Me.Controls.Add(Me.btnOthFile)
        Me.Controls.Add(Me.txtOthFile)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnBrowse12BB)
        Me.Controls.Add(Me.txt12BBPath)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnBrowse12BA)
        Me.Controls.Add(Me.txt12BAPath)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnUserGuide)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnCreateMergeForm16)
        Me.Controls.Add(Me.btnMergeFilePath)
        Me.Controls.Add(Me.txtMergeForm16)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnBrowsePartB)
        Me.Controls.Add(Me.btnBrowsePartA)
        Me.Controls.Add(Me.txtPartB)
        Me.Controls.Add(Me.txtPartA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmMerge"
        Me.Text = "GalreRen Form 16 PDF File Merge Utility  (Part-A , Part-B & Form 12BA)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBrowsePartB As System.Windows.Forms.Button
    Friend WithEvents btnBrowsePartA As System.Windows.Forms.Button
    Friend WithEvents txtPartB As System.Windows.Forms.TextBox
    Friend WithEvents txtPartA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMergeForm16 As System.Windows.Forms.TextBox
    Friend WithEvents btnMergeFilePath As System.Windows.Forms.Button
    Friend WithEvents btnCreateMergeForm16 As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnUserGuide As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt12BAPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse12BA As System.Windows.Forms.Button
    Friend WithEvents btnBrowse12BB As System.Windows.Forms.Button
    Friend WithEvents txt12BBPath As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnOthFile As System.Windows.Forms.Button
    Friend WithEvents txtOthFile As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkDigitallySign As System.Windows.Forms.CheckBox
    Friend WithEvents btnDigitallySignFilePath As System.Windows.Forms.Button
    Friend WithEvents txtSignedPath As System.Windows.Forms.TextBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkPartASoftware As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
