<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTDSOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTDSOptions))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.chkPrintFileNo = New System.Windows.Forms.CheckBox()
        Me.chkAskForBackup = New System.Windows.Forms.CheckBox()
        Me.chkShowNewAssesseeInGalreRenIT = New System.Windows.Forms.CheckBox()
        Me.chkShowPreviousFYAtStartup = New System.Windows.Forms.CheckBox()
        Me.chkDoNotUseJarFile = New System.Windows.Forms.CheckBox()
        Me.chkAlwaysRoundTDSinTDSComputation = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkAlwaysDoPANVerification = New System.Windows.Forms.CheckBox()
        Me.chkUseMobile1ForSMS = New System.Windows.Forms.CheckBox()
        Me.chkUseMobile2ForSMS = New System.Windows.Forms.CheckBox()
        Me.chkAlwaysLoadChallanWiseData = New System.Windows.Forms.CheckBox()
        Me.chkEnablePasswordSecurity = New System.Windows.Forms.CheckBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.btnOpenUserManagement = New System.Windows.Forms.Button()
        Me.chkForm24QSalAddColumnNotApplicable = New System.Windows.Forms.CheckBox()
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ChkdonotLoadAssessee = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout
        Me.Panel2.SuspendLayout
        Me.SuspendLayout
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1323, 42)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(143, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "GalreRen e-TDS Options"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"),System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1021, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(105, 31)
        Me.btnClose.TabIndex = 23
        Me.btnClose.Text = "&Close      "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = false
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"),System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(929, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 31)
        Me.btnSave.TabIndex = 22
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = false
        '
        'chkPrintFileNo
        '
        Me.chkPrintFileNo.AutoSize = true
        Me.chkPrintFileNo.BackColor = System.Drawing.Color.Transparent
        Me.chkPrintFileNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPrintFileNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintFileNo.Location = New System.Drawing.Point(65, 64)
        Me.chkPrintFileNo.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPrintFileNo.Name = "chkPrintFileNo"
        Me.chkPrintFileNo.Size = New System.Drawing.Size(233, 24)
        Me.chkPrintFileNo.TabIndex = 2
        Me.chkPrintFileNo.Text = "Print File No. in Every Form"
        Me.chkPrintFileNo.UseVisualStyleBackColor = false
        '
        'chkAskForBackup
        '
        Me.chkAskForBackup.AutoSize = true
        Me.chkAskForBackup.BackColor = System.Drawing.Color.Transparent
        Me.chkAskForBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAskForBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAskForBackup.Location = New System.Drawing.Point(65, 96)
        Me.chkAskForBackup.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAskForBackup.Name = "chkAskForBackup"
        Me.chkAskForBackup.Size = New System.Drawing.Size(315, 24)
        Me.chkAskForBackup.TabIndex = 3
        Me.chkAskForBackup.Text = "Always Ask Backup at the Time of Exit"
        Me.chkAskForBackup.UseVisualStyleBackColor = false
        '
        'chkShowNewAssesseeInGalreRenIT
        '
        Me.chkShowNewAssesseeInGalreRenIT.AutoSize = true
        Me.chkShowNewAssesseeInGalreRenIT.BackColor = System.Drawing.Color.Transparent
        Me.chkShowNewAssesseeInGalreRenIT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowNewAssesseeInGalreRenIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowNewAssesseeInGalreRenIT.Location = New System.Drawing.Point(65, 128)
        Me.chkShowNewAssesseeInGalreRenIT.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowNewAssesseeInGalreRenIT.Name = "chkShowNewAssesseeInGalreRenIT"
        Me.chkShowNewAssesseeInGalreRenIT.Size = New System.Drawing.Size(353, 24)
        Me.chkShowNewAssesseeInGalreRenIT.TabIndex = 4
        Me.chkShowNewAssesseeInGalreRenIT.Text = "Show Newely Added Assessee In GalreRen IT"
        Me.chkShowNewAssesseeInGalreRenIT.UseVisualStyleBackColor = false
        '
        'chkShowPreviousFYAtStartup
        '
        Me.chkShowPreviousFYAtStartup.AutoSize = true
        Me.chkShowPreviousFYAtStartup.BackColor = System.Drawing.Color.Transparent
        Me.chkShowPreviousFYAtStartup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowPreviousFYAtStartup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowPreviousFYAtStartup.Location = New System.Drawing.Point(65, 160)
        Me.chkShowPreviousFYAtStartup.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowPreviousFYAtStartup.Name = "chkShowPreviousFYAtStartup"
        Me.chkShowPreviousFYAtStartup.Size = New System.Drawing.Size(346, 24)
        Me.chkShowPreviousFYAtStartup.TabIndex = 5
        Me.chkShowPreviousFYAtStartup.Text = "Show Previous F.Y. in Opening of Software"
        Me.chkShowPreviousFYAtStartup.UseVisualStyleBackColor = false
        '
        'chkDoNotUseJarFile
        '
        Me.chkDoNotUseJarFile.AutoSize = true
        Me.chkDoNotUseJarFile.BackColor = System.Drawing.Color.Transparent
        Me.chkDoNotUseJarFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotUseJarFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotUseJarFile.Location = New System.Drawing.Point(65, 35)
        Me.chkDoNotUseJarFile.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDoNotUseJarFile.Name = "chkDoNotUseJarFile"
        Me.chkDoNotUseJarFile.Size = New System.Drawing.Size(331, 24)
        Me.chkDoNotUseJarFile.TabIndex = 6
        Me.chkDoNotUseJarFile.Text = "Do Not  Use Jar File for FVU Generation"
        Me.chkDoNotUseJarFile.UseVisualStyleBackColor = false
        '
        'chkAlwaysRoundTDSinTDSComputation
        '
        Me.chkAlwaysRoundTDSinTDSComputation.AutoSize = true
        Me.chkAlwaysRoundTDSinTDSComputation.BackColor = System.Drawing.Color.Transparent
        Me.chkAlwaysRoundTDSinTDSComputation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAlwaysRoundTDSinTDSComputation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysRoundTDSinTDSComputation.Location = New System.Drawing.Point(65, 572)
        Me.chkAlwaysRoundTDSinTDSComputation.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAlwaysRoundTDSinTDSComputation.Name = "chkAlwaysRoundTDSinTDSComputation"
        Me.chkAlwaysRoundTDSinTDSComputation.Size = New System.Drawing.Size(356, 24)
        Me.chkAlwaysRoundTDSinTDSComputation.TabIndex = 7
        Me.chkAlwaysRoundTDSinTDSComputation.Text = "Always Round the TDS in TDS Computation"
        Me.chkAlwaysRoundTDSinTDSComputation.UseVisualStyleBackColor = false
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(83, 13)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 18)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Common Option"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(65, 538)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(218, 18)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Option for e-TDS Corporate"
        '
        'chkAlwaysDoPANVerification
        '
        Me.chkAlwaysDoPANVerification.AutoSize = true
        Me.chkAlwaysDoPANVerification.BackColor = System.Drawing.Color.Transparent
        Me.chkAlwaysDoPANVerification.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAlwaysDoPANVerification.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysDoPANVerification.Location = New System.Drawing.Point(65, 604)
        Me.chkAlwaysDoPANVerification.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAlwaysDoPANVerification.Name = "chkAlwaysDoPANVerification"
        Me.chkAlwaysDoPANVerification.Size = New System.Drawing.Size(753, 24)
        Me.chkAlwaysDoPANVerification.TabIndex = 10
        Me.chkAlwaysDoPANVerification.Text = "Always Do PAN Verification while Data Entry in TDS Computation (Required Internet"& _ 
    " Connection)"
        Me.chkAlwaysDoPANVerification.UseVisualStyleBackColor = false
        '
        'chkUseMobile1ForSMS
        '
        Me.chkUseMobile1ForSMS.AutoSize = true
        Me.chkUseMobile1ForSMS.BackColor = System.Drawing.Color.Transparent
        Me.chkUseMobile1ForSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUseMobile1ForSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseMobile1ForSMS.Location = New System.Drawing.Point(65, 198)
        Me.chkUseMobile1ForSMS.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUseMobile1ForSMS.Name = "chkUseMobile1ForSMS"
        Me.chkUseMobile1ForSMS.Size = New System.Drawing.Size(216, 24)
        Me.chkUseMobile1ForSMS.TabIndex = 11
        Me.chkUseMobile1ForSMS.Text = "Use Mobile No.1 for SMS"
        Me.chkUseMobile1ForSMS.UseVisualStyleBackColor = false
        '
        'chkUseMobile2ForSMS
        '
        Me.chkUseMobile2ForSMS.AutoSize = true
        Me.chkUseMobile2ForSMS.BackColor = System.Drawing.Color.Transparent
        Me.chkUseMobile2ForSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUseMobile2ForSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseMobile2ForSMS.Location = New System.Drawing.Point(65, 230)
        Me.chkUseMobile2ForSMS.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUseMobile2ForSMS.Name = "chkUseMobile2ForSMS"
        Me.chkUseMobile2ForSMS.Size = New System.Drawing.Size(216, 24)
        Me.chkUseMobile2ForSMS.TabIndex = 12
        Me.chkUseMobile2ForSMS.Text = "Use Mobile No.2 for SMS"
        Me.chkUseMobile2ForSMS.UseVisualStyleBackColor = false
        '
        'chkAlwaysLoadChallanWiseData
        '
        Me.chkAlwaysLoadChallanWiseData.BackColor = System.Drawing.Color.Transparent
        Me.chkAlwaysLoadChallanWiseData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAlwaysLoadChallanWiseData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysLoadChallanWiseData.Location = New System.Drawing.Point(65, 262)
        Me.chkAlwaysLoadChallanWiseData.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAlwaysLoadChallanWiseData.Name = "chkAlwaysLoadChallanWiseData"
        Me.chkAlwaysLoadChallanWiseData.Size = New System.Drawing.Size(1017, 47)
        Me.chkAlwaysLoadChallanWiseData.TabIndex = 13
        Me.chkAlwaysLoadChallanWiseData.Text = "Do not load all data in TDS Annexure of 24Q/26Q/27Q/27EQ i.e. Always load data Cha"& _ 
    "llan wise after Challan Seq. Selection (Recommended in case of High Volume TDS T"& _ 
    "ransaction)"
        Me.chkAlwaysLoadChallanWiseData.UseVisualStyleBackColor = false
        '
        'chkEnablePasswordSecurity
        '
        Me.chkEnablePasswordSecurity.AutoSize = true
        Me.chkEnablePasswordSecurity.BackColor = System.Drawing.Color.Transparent
        Me.chkEnablePasswordSecurity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEnablePasswordSecurity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnablePasswordSecurity.Location = New System.Drawing.Point(65, 443)
        Me.chkEnablePasswordSecurity.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEnablePasswordSecurity.Name = "chkEnablePasswordSecurity"
        Me.chkEnablePasswordSecurity.Size = New System.Drawing.Size(223, 24)
        Me.chkEnablePasswordSecurity.TabIndex = 14
        Me.chkEnablePasswordSecurity.Text = "Enable Password Security"
        Me.chkEnablePasswordSecurity.UseVisualStyleBackColor = false
        '
        'lblNote
        '
        Me.lblNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.ForeColor = System.Drawing.Color.Red
        Me.lblNote.Location = New System.Drawing.Point(305, 439)
        Me.lblNote.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(924, 43)
        Me.lblNote.TabIndex = 15
        Me.lblNote.Text = "Note : Default UserID =Admin and Password = admin if No User is Created. You can "& _ 
    "create User and Level from GalreRen->Tools->User Management menu."
        '
        'btnOpenUserManagement
        '
        Me.btnOpenUserManagement.Location = New System.Drawing.Point(156, 488)
        Me.btnOpenUserManagement.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOpenUserManagement.Name = "btnOpenUserManagement"
        Me.btnOpenUserManagement.Size = New System.Drawing.Size(225, 30)
        Me.btnOpenUserManagement.TabIndex = 16
        Me.btnOpenUserManagement.Text = "Open User Management"
        Me.btnOpenUserManagement.UseVisualStyleBackColor = true
        '
        'chkForm24QSalAddColumnNotApplicable
        '
        Me.chkForm24QSalAddColumnNotApplicable.BackColor = System.Drawing.Color.Transparent
        Me.chkForm24QSalAddColumnNotApplicable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkForm24QSalAddColumnNotApplicable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkForm24QSalAddColumnNotApplicable.Location = New System.Drawing.Point(65, 313)
        Me.chkForm24QSalAddColumnNotApplicable.Margin = New System.Windows.Forms.Padding(4)
        Me.chkForm24QSalAddColumnNotApplicable.Name = "chkForm24QSalAddColumnNotApplicable"
        Me.chkForm24QSalAddColumnNotApplicable.Size = New System.Drawing.Size(1017, 47)
        Me.chkForm24QSalAddColumnNotApplicable.TabIndex = 17
        Me.chkForm24QSalAddColumnNotApplicable.Text = "Form 24Q Salary Annexure Column PAN of LANDLord3, Name of LANDLord3,PAN of LANDLor"& _ 
    "d4, Name of LANDLord4,"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PAN of Lender3,Name of Lender3,PAN of Lender4,Name of Lender4"& _ 
    " Not Applicable"
        Me.chkForm24QSalAddColumnNotApplicable.UseVisualStyleBackColor = false
        '
        'chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth
        '
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.AutoSize = true
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.BackColor = System.Drawing.Color.Transparent
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.Location = New System.Drawing.Point(65, 369)
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.Name = "chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth"
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.Size = New System.Drawing.Size(842, 24)
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.TabIndex = 18
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.Text = "Do not consider month in Interest Calculation if Deduction Date is Last Date of M"& _ 
    "onth  ( Not Recommended )"
        Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.UseVisualStyleBackColor = false
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(120, 406)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1233, 23)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "(Note : This is given because in some of cases TRACES is not calculating interest"& _ 
    " if deduction date is end date of month but no such notification or circular is "& _ 
    "available.)"
        '
        'ChkdonotLoadAssessee
        '
        Me.ChkdonotLoadAssessee.AutoSize = true
        Me.ChkdonotLoadAssessee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ChkdonotLoadAssessee.ForeColor = System.Drawing.Color.Black
        Me.ChkdonotLoadAssessee.Location = New System.Drawing.Point(65, 634)
        Me.ChkdonotLoadAssessee.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkdonotLoadAssessee.Name = "ChkdonotLoadAssessee"
        Me.ChkdonotLoadAssessee.Size = New System.Drawing.Size(361, 24)
        Me.ChkdonotLoadAssessee.TabIndex = 40
        Me.ChkdonotLoadAssessee.Text = "Do not Load all Assessee while opening s/w"
        Me.ChkdonotLoadAssessee.UseVisualStyleBackColor = true
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = true
        Me.Panel2.Controls.Add(Me.chkAutoUpdate)
        Me.Panel2.Controls.Add(Me.ChkdonotLoadAssessee)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.chkAlwaysDoPANVerification)
        Me.Panel2.Controls.Add(Me.btnOpenUserManagement)
        Me.Panel2.Controls.Add(Me.chkAlwaysRoundTDSinTDSComputation)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.lblNote)
        Me.Panel2.Controls.Add(Me.chkPrintFileNo)
        Me.Panel2.Controls.Add(Me.chkEnablePasswordSecurity)
        Me.Panel2.Controls.Add(Me.chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth)
        Me.Panel2.Controls.Add(Me.chkAskForBackup)
        Me.Panel2.Controls.Add(Me.chkForm24QSalAddColumnNotApplicable)
        Me.Panel2.Controls.Add(Me.chkShowNewAssesseeInGalreRenIT)
        Me.Panel2.Controls.Add(Me.chkShowPreviousFYAtStartup)
        Me.Panel2.Controls.Add(Me.chkDoNotUseJarFile)
        Me.Panel2.Controls.Add(Me.chkUseMobile1ForSMS)
        Me.Panel2.Controls.Add(Me.chkAlwaysLoadChallanWiseData)
        Me.Panel2.Controls.Add(Me.chkUseMobile2ForSMS)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 42)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1323, 786)
        Me.Panel2.TabIndex = 41
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.AutoSize = true
        Me.chkAutoUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.chkAutoUpdate.ForeColor = System.Drawing.Color.Black
        Me.chkAutoUpdate.Location = New System.Drawing.Point(65, 674)
        Me.chkAutoUpdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.Size = New System.Drawing.Size(253, 24)
        Me.chkAutoUpdate.TabIndex = 41
        Me.chkAutoUpdate.Text = "Do not Auto Update Software."
        Me.chkAutoUpdate.UseVisualStyleBackColor = true
        '
        'frmTDSOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = true
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1323, 828)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmTDSOptions"
        Me.Text = "GalreRen e-TDS - Options"
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPrintFileNo As System.Windows.Forms.CheckBox
    Friend WithEvents chkAskForBackup As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowNewAssesseeInGalreRenIT As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPreviousFYAtStartup As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoNotUseJarFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlwaysRoundTDSinTDSComputation As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkAlwaysDoPANVerification As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseMobile1ForSMS As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseMobile2ForSMS As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlwaysLoadChallanWiseData As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnablePasswordSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents btnOpenUserManagement As System.Windows.Forms.Button
    Friend WithEvents chkForm24QSalAddColumnNotApplicable As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ChkdonotLoadAssessee As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
End Class
