Partial Class frmETDSReport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmETDSReport))
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType53 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance7 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType54 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType55 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType56 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType57 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType58 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType59 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType60 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType61 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType62 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType63 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType64 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType65 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType66 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType67 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType68 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType69 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType70 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType71 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType72 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType73 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType74 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType75 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType76 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType77 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType78 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType79 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType80 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType81 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType82 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType83 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance8 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType84 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.radTRACESForm16FY1819Register = New System.Windows.Forms.RadioButton()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.radTRACESForm16Register = New System.Windows.Forms.RadioButton()
        Me.radTRACESForm16ARegister = New System.Windows.Forms.RadioButton()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.btnPreviewPrint = New System.Windows.Forms.Button()
        Me.radReturnFileReport = New System.Windows.Forms.RadioButton()
        Me.radTDSSummaryReport = New System.Windows.Forms.RadioButton()
        Me.radAssesseeReport = New System.Windows.Forms.RadioButton()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grpTraces16Register = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbo16 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.sprTRACES16Register = New FarPoint.Win.Spread.FpSpread()
        Me.sprTRACES16Register_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpTraces16ARegister = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbo16A = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sprTRACES16ARegister = New FarPoint.Win.Spread.FpSpread()
        Me.sprTRACES16ARegister_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpTDSSummaryReport = New System.Windows.Forms.GroupBox()
        Me.btnAllQuarterTDS = New System.Windows.Forms.Button()
        Me.btnTransWise = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkIncludeDateOfPayment = New System.Windows.Forms.CheckBox()
        Me.sprSectionWiseReport = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnhideAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteAsessee = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprSectionWiseReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.chkShowSummary = New System.Windows.Forms.CheckBox()
        Me.btnGenerateSectionWiseSummaryReport = New System.Windows.Forms.Button()
        Me.btnGenerateTDSSummaryReport = New System.Windows.Forms.Button()
        Me.sprStatus = New FarPoint.Win.Spread.FpSpread()
        Me.sprStatus_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprReport = New FarPoint.Win.Spread.FpSpread()
        Me.sprReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpReturnReport = New System.Windows.Forms.GroupBox()
        Me.sprReturn2 = New FarPoint.Win.Spread.FpSpread()
        Me.sprReturn2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.radFormat2 = New System.Windows.Forms.RadioButton()
        Me.radFormat1 = New System.Windows.Forms.RadioButton()
        Me.sprReturn = New FarPoint.Win.Spread.FpSpread()
        Me.sprReturn_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpAssesseeInfo = New System.Windows.Forms.GroupBox()
        Me.sprAssesseeReport = New FarPoint.Win.Spread.FpSpread()
        Me.sprAssesseeReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpTraces16Register.SuspendLayout()
        CType(Me.sprTRACES16Register, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTRACES16Register_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTraces16ARegister.SuspendLayout()
        CType(Me.sprTRACES16ARegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTRACES16ARegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTDSSummaryReport.SuspendLayout()
        CType(Me.sprSectionWiseReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprSectionWiseReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprStatus_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpReturnReport.SuspendLayout()
        CType(Me.sprReturn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprReturn2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprReturn_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAssesseeInfo.SuspendLayout()
        CType(Me.sprAssesseeReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAssesseeReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.radTRACESForm16FY1819Register)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.radTRACESForm16Register)
        Me.Panel1.Controls.Add(Me.radTRACESForm16ARegister)
        Me.Panel1.Controls.Add(Me.btnExportToExcel)
        Me.Panel1.Controls.Add(Me.btnPreviewPrint)
        Me.Panel1.Controls.Add(Me.radReturnFileReport)
        Me.Panel1.Controls.Add(Me.radTDSSummaryReport)
        Me.Panel1.Controls.Add(Me.radAssesseeReport)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1323, 68)
        Me.Panel1.TabIndex = 0
        'radTRACESForm16FY1819Register
        Me.radTRACESForm16FY1819Register.AutoSize = True
        Me.radTRACESForm16FY1819Register.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radTRACESForm16FY1819Register.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTRACESForm16FY1819Register.Location = New System.Drawing.Point(484, 36)
        Me.radTRACESForm16FY1819Register.Margin = New System.Windows.Forms.Padding(4)
        Me.radTRACESForm16FY1819Register.Name = "radTRACESForm16FY1819Register"
        Me.radTRACESForm16FY1819Register.Size = New System.Drawing.Size(449, 24)
        Me.radTRACESForm16FY1819Register.TabIndex = 25
        Me.radTRACESForm16FY1819Register.TabStop = True
        Me.radTRACESForm16FY1819Register.Text = "TRACES Form 16 Cert. Register [New from FY 2018-19]"
        Me.radTRACESForm16FY1819Register.UseVisualStyleBackColor = True
        'lblFY
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(1172, 9)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(96, 20)
        Me.lblFY.TabIndex = 24
        Me.lblFY.Text = "2014-2015"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(1033, 6)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 20)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Financial Year"
        'radTRACESForm16Register
        Me.radTRACESForm16Register.AutoSize = True
        Me.radTRACESForm16Register.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radTRACESForm16Register.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTRACESForm16Register.Location = New System.Drawing.Point(973, 36)
        Me.radTRACESForm16Register.Margin = New System.Windows.Forms.Padding(4)
        Me.radTRACESForm16Register.Name = "radTRACESForm16Register"
        Me.radTRACESForm16Register.Size = New System.Drawing.Size(313, 24)
        Me.radTRACESForm16Register.TabIndex = 22
        Me.radTRACESForm16Register.TabStop = True
        Me.radTRACESForm16Register.Text = "TRACES Form 16 Cert. Register [Old]"
        Me.radTRACESForm16Register.UseVisualStyleBackColor = True
        'radTRACESForm16ARegister
        Me.radTRACESForm16ARegister.AutoSize = True
        Me.radTRACESForm16ARegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radTRACESForm16ARegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTRACESForm16ARegister.Location = New System.Drawing.Point(4, 34)
        Me.radTRACESForm16ARegister.Margin = New System.Windows.Forms.Padding(4)
        Me.radTRACESForm16ARegister.Name = "radTRACESForm16ARegister"
        Me.radTRACESForm16ARegister.Size = New System.Drawing.Size(426, 24)
        Me.radTRACESForm16ARegister.TabIndex = 21
        Me.radTRACESForm16ARegister.TabStop = True
        Me.radTRACESForm16ARegister.Text = "TRACES Consolidated Form 16A Certificate Register"
        Me.radTRACESForm16ARegister.UseVisualStyleBackColor = True
        'btnExportToExcel
        Me.btnExportToExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportToExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToExcel.Location = New System.Drawing.Point(859, 4)
        Me.btnExportToExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(141, 30)
        Me.btnExportToExcel.TabIndex = 6
        Me.btnExportToExcel.Text = "Export to Excel"
        Me.btnExportToExcel.UseVisualStyleBackColor = True
        'btnPreviewPrint
        Me.btnPreviewPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewPrint.Location = New System.Drawing.Point(711, 4)
        Me.btnPreviewPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewPrint.Name = "btnPreviewPrint"
        Me.btnPreviewPrint.Size = New System.Drawing.Size(128, 28)
        Me.btnPreviewPrint.TabIndex = 5
        Me.btnPreviewPrint.Text = "Preview/Print"
        Me.btnPreviewPrint.UseVisualStyleBackColor = True
        'radReturnFileReport
        Me.radReturnFileReport.AutoSize = True
        Me.radReturnFileReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radReturnFileReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radReturnFileReport.Location = New System.Drawing.Point(484, 4)
        Me.radReturnFileReport.Margin = New System.Windows.Forms.Padding(4)
        Me.radReturnFileReport.Name = "radReturnFileReport"
        Me.radReturnFileReport.Size = New System.Drawing.Size(205, 24)
        Me.radReturnFileReport.TabIndex = 3
        Me.radReturnFileReport.TabStop = True
        Me.radReturnFileReport.Text = "TDS Return File Report"
        Me.radReturnFileReport.UseVisualStyleBackColor = True
        'radTDSSummaryReport
        Me.radTDSSummaryReport.AutoSize = True
        Me.radTDSSummaryReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radTDSSummaryReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTDSSummaryReport.Location = New System.Drawing.Point(248, 4)
        Me.radTDSSummaryReport.Margin = New System.Windows.Forms.Padding(4)
        Me.radTDSSummaryReport.Name = "radTDSSummaryReport"
        Me.radTDSSummaryReport.Size = New System.Drawing.Size(194, 24)
        Me.radTDSSummaryReport.TabIndex = 2
        Me.radTDSSummaryReport.TabStop = True
        Me.radTDSSummaryReport.Text = "TDS Summary Report"
        Me.radTDSSummaryReport.UseVisualStyleBackColor = True
        'radAssesseeReport
        Me.radAssesseeReport.AutoSize = True
        Me.radAssesseeReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radAssesseeReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAssesseeReport.Location = New System.Drawing.Point(4, 4)
        Me.radAssesseeReport.Margin = New System.Windows.Forms.Padding(4)
        Me.radAssesseeReport.Name = "radAssesseeReport"
        Me.radAssesseeReport.Size = New System.Drawing.Size(190, 24)
        Me.radAssesseeReport.TabIndex = 1
        Me.radAssesseeReport.TabStop = True
        Me.radAssesseeReport.Text = "Assessee Info Report"
        Me.radAssesseeReport.UseVisualStyleBackColor = True
        'lblAssesseeNo
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(828, 11)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 20
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        'Panel2
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.grpTraces16Register)
        Me.Panel2.Controls.Add(Me.grpTraces16ARegister)
        Me.Panel2.Controls.Add(Me.grpTDSSummaryReport)
        Me.Panel2.Controls.Add(Me.grpReturnReport)
        Me.Panel2.Controls.Add(Me.grpAssesseeInfo)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 68)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1323, 834)
        Me.Panel2.TabIndex = 1
        'grpTraces16Register
        Me.grpTraces16Register.Controls.Add(Me.Label4)
        Me.grpTraces16Register.Controls.Add(Me.cbo16)
        Me.grpTraces16Register.Controls.Add(Me.Label5)
        Me.grpTraces16Register.Controls.Add(Me.sprTRACES16Register)
        Me.grpTraces16Register.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTraces16Register.Location = New System.Drawing.Point(307, 761)
        Me.grpTraces16Register.Margin = New System.Windows.Forms.Padding(4)
        Me.grpTraces16Register.Name = "grpTraces16Register"
        Me.grpTraces16Register.Padding = New System.Windows.Forms.Padding(4)
        Me.grpTraces16Register.Size = New System.Drawing.Size(97, 42)
        Me.grpTraces16Register.TabIndex = 6
        Me.grpTraces16Register.TabStop = False
        Me.grpTraces16Register.Text = "TRACES Form 16 - Consolidated Register  (based on TRACES file imported in softwar" & _
    "e)"
        Me.grpTraces16Register.Visible = False
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(655, 26)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(391, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "(List of Assessee for which TRACES File is imported)"
        'cbo16
        Me.cbo16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo16.FormattingEnabled = True
        Me.cbo16.Location = New System.Drawing.Point(164, 22)
        Me.cbo16.Margin = New System.Windows.Forms.Padding(4)
        Me.cbo16.Name = "cbo16"
        Me.cbo16.Size = New System.Drawing.Size(481, 25)
        Me.cbo16.TabIndex = 5
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 26)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Select Assessee"
        'sprTRACES16Register
        Me.sprTRACES16Register.About = "3.0.2004.2005"
        Me.sprTRACES16Register.AccessibleDescription = "sprTRACES16Register, Sheet1, Row 0, Column 0, "
        Me.sprTRACES16Register.BackColor = System.Drawing.Color.Transparent
        Me.sprTRACES16Register.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTRACES16Register.Location = New System.Drawing.Point(12, 54)
        Me.sprTRACES16Register.Margin = New System.Windows.Forms.Padding(4)
        Me.sprTRACES16Register.Name = "sprTRACES16Register"
        Me.sprTRACES16Register.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTRACES16Register.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTRACES16Register_Sheet1})
        Me.sprTRACES16Register.Size = New System.Drawing.Size(1285, 319)
        Me.sprTRACES16Register.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTRACES16Register.TextTipAppearance = TipAppearance1
        Me.sprTRACES16Register.VisualStyles = FarPoint.Win.VisualStyles.Off
        'sprTRACES16Register_Sheet1
        Me.sprTRACES16Register_Sheet1.Reset()
        Me.sprTRACES16Register_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprTRACES16Register_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTRACES16Register_Sheet1.ColumnCount = 17
        Me.sprTRACES16Register_Sheet1.RowCount = 1
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Assessee No"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "F.Y."
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employer Name"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "TAN"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Period From"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Period To"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Last Updated On"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Certificate No."
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Employee Name"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "PAN"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Address1"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Address2"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Address3"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Address4"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Address5"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Total Amount Paid"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Total TDS Deducted"
        Me.sprTRACES16Register_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprTRACES16Register_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprTRACES16Register_Sheet1.Columns.Get(0).Label = "Assessee No"
        Me.sprTRACES16Register_Sheet1.Columns.Get(0).Locked = True
        Me.sprTRACES16Register_Sheet1.Columns.Get(0).Visible = False
        Me.sprTRACES16Register_Sheet1.Columns.Get(0).Width = 83.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprTRACES16Register_Sheet1.Columns.Get(1).Label = "F.Y."
        Me.sprTRACES16Register_Sheet1.Columns.Get(1).Width = 91.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprTRACES16Register_Sheet1.Columns.Get(2).AllowAutoSort = True
        Me.sprTRACES16Register_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprTRACES16Register_Sheet1.Columns.Get(2).Label = "Employer Name"
        Me.sprTRACES16Register_Sheet1.Columns.Get(2).Width = 230.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprTRACES16Register_Sheet1.Columns.Get(3).AllowAutoSort = True
        Me.sprTRACES16Register_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprTRACES16Register_Sheet1.Columns.Get(3).Label = "TAN"
        Me.sprTRACES16Register_Sheet1.Columns.Get(3).Width = 103.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(4).AllowAutoFilter = True
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2016, 7, 21, 17, 46, 52, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2016, 7, 21, 17, 46, 52, 0)
        DateTimeCellType1.UserDefinedFormat = "dd-MMM-yyyy"
        Me.sprTRACES16Register_Sheet1.Columns.Get(4).CellType = DateTimeCellType1
        Me.sprTRACES16Register_Sheet1.Columns.Get(4).Label = "Period From"
        Me.sprTRACES16Register_Sheet1.Columns.Get(4).Width = 93.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(5).AllowAutoFilter = True
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2016, 7, 21, 17, 47, 23, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2016, 7, 21, 17, 47, 23, 0)
        DateTimeCellType2.UserDefinedFormat = "dd-MMM-yyyy"
        Me.sprTRACES16Register_Sheet1.Columns.Get(5).CellType = DateTimeCellType2
        Me.sprTRACES16Register_Sheet1.Columns.Get(5).Label = "Period To"
        Me.sprTRACES16Register_Sheet1.Columns.Get(5).Width = 101.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(6).AllowAutoFilter = True
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2016, 7, 21, 17, 48, 36, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.TimeDefault = New Date(2016, 7, 21, 17, 48, 36, 0)
        DateTimeCellType3.UserDefinedFormat = "dd-MMM-yyyy"
        Me.sprTRACES16Register_Sheet1.Columns.Get(6).CellType = DateTimeCellType3
        Me.sprTRACES16Register_Sheet1.Columns.Get(6).Label = "Last Updated On"
        Me.sprTRACES16Register_Sheet1.Columns.Get(6).Width = 119.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(7).AllowAutoFilter = True
        Me.sprTRACES16Register_Sheet1.Columns.Get(7).CellType = TextCellType4
        Me.sprTRACES16Register_Sheet1.Columns.Get(7).Label = "Certificate No."
        Me.sprTRACES16Register_Sheet1.Columns.Get(7).Width = 119.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(8).AllowAutoFilter = True
        Me.sprTRACES16Register_Sheet1.Columns.Get(8).AllowAutoSort = True
        Me.sprTRACES16Register_Sheet1.Columns.Get(8).CellType = TextCellType5
        Me.sprTRACES16Register_Sheet1.Columns.Get(8).Label = "Employee Name"
        Me.sprTRACES16Register_Sheet1.Columns.Get(8).Width = 253.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(9).AllowAutoFilter = True
        Me.sprTRACES16Register_Sheet1.Columns.Get(9).AllowAutoSort = True
        Me.sprTRACES16Register_Sheet1.Columns.Get(9).CellType = TextCellType6
        Me.sprTRACES16Register_Sheet1.Columns.Get(9).Label = "PAN"
        Me.sprTRACES16Register_Sheet1.Columns.Get(9).Width = 103.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(10).CellType = TextCellType7
        Me.sprTRACES16Register_Sheet1.Columns.Get(10).Label = "Address1"
        Me.sprTRACES16Register_Sheet1.Columns.Get(10).Width = 217.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(11).CellType = TextCellType8
        Me.sprTRACES16Register_Sheet1.Columns.Get(11).Label = "Address2"
        Me.sprTRACES16Register_Sheet1.Columns.Get(11).Width = 218.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(12).CellType = TextCellType9
        Me.sprTRACES16Register_Sheet1.Columns.Get(12).Label = "Address3"
        Me.sprTRACES16Register_Sheet1.Columns.Get(12).Width = 235.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(13).CellType = TextCellType10
        Me.sprTRACES16Register_Sheet1.Columns.Get(13).Label = "Address4"
        Me.sprTRACES16Register_Sheet1.Columns.Get(13).Width = 242.0!
        Me.sprTRACES16Register_Sheet1.Columns.Get(14).CellType = TextCellType11
        Me.sprTRACES16Register_Sheet1.Columns.Get(14).Label = "Address5"
        Me.sprTRACES16Register_Sheet1.Columns.Get(14).Width = 218.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 99999999999.99R
        NumberCellType2.MinimumValue = 0.0R
        Me.sprTRACES16Register_Sheet1.Columns.Get(15).CellType = NumberCellType2
        Me.sprTRACES16Register_Sheet1.Columns.Get(15).Label = "Total Amount Paid"
        Me.sprTRACES16Register_Sheet1.Columns.Get(15).Width = 107.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 99999999999.99R
        NumberCellType3.MinimumValue = 0.0R
        Me.sprTRACES16Register_Sheet1.Columns.Get(16).CellType = NumberCellType3
        Me.sprTRACES16Register_Sheet1.Columns.Get(16).Label = "Total TDS Deducted"
        Me.sprTRACES16Register_Sheet1.Columns.Get(16).Width = 116.0!
        Me.sprTRACES16Register_Sheet1.DataAutoCellTypes = False
        Me.sprTRACES16Register_Sheet1.DataAutoHeadings = False
        Me.sprTRACES16Register_Sheet1.DataAutoSizeColumns = False
        Me.sprTRACES16Register_Sheet1.RowHeader.Columns.Default.Resizable = True
        '  After loading code that uses R1C1 reference style,
        '  reset reference style to A1 to keep user interface consistent.
        Me.sprTRACES16Register_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'grpTraces16ARegister
        Me.grpTraces16ARegister.Controls.Add(Me.Label3)
        Me.grpTraces16ARegister.Controls.Add(Me.cbo16A)
        Me.grpTraces16ARegister.Controls.Add(Me.Label2)
        Me.grpTraces16ARegister.Controls.Add(Me.sprTRACES16ARegister)
        Me.grpTraces16ARegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTraces16ARegister.Location = New System.Drawing.Point(476, 761)
        Me.grpTraces16ARegister.Margin = New System.Windows.Forms.Padding(4)
        Me.grpTraces16ARegister.Name = "grpTraces16ARegister"
        Me.grpTraces16ARegister.Padding = New System.Windows.Forms.Padding(4)
        Me.grpTraces16ARegister.Size = New System.Drawing.Size(280, 42)
        Me.grpTraces16ARegister.TabIndex = 5
        Me.grpTraces16ARegister.TabStop = False
        Me.grpTraces16ARegister.Text = "TRACES Form 16A - Consolidated Register  (based on TRACES file imported in softwa" & _
    "re)"
        Me.grpTraces16ARegister.Visible = False
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(660, 25)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(391, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "(List of Assessee for which TRACES File is imported)"
        'cbo16A
        Me.cbo16A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo16A.FormattingEnabled = True
        Me.cbo16A.Location = New System.Drawing.Point(169, 21)
        Me.cbo16A.Margin = New System.Windows.Forms.Padding(4)
        Me.cbo16A.Name = "cbo16A"
        Me.cbo16A.Size = New System.Drawing.Size(481, 25)
        Me.cbo16A.TabIndex = 2
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 25)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Select Assessee"
        'sprTRACES16ARegister
        Me.sprTRACES16ARegister.About = "3.0.2004.2005"
        Me.sprTRACES16ARegister.AccessibleDescription = "sprTRACES16ARegister, Sheet1, Row 0, Column 0, "
        Me.sprTRACES16ARegister.BackColor = System.Drawing.Color.Transparent
        Me.sprTRACES16ARegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTRACES16ARegister.Location = New System.Drawing.Point(12, 60)
        Me.sprTRACES16ARegister.Margin = New System.Windows.Forms.Padding(4)
        Me.sprTRACES16ARegister.Name = "sprTRACES16ARegister"
        Me.sprTRACES16ARegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTRACES16ARegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTRACES16ARegister_Sheet1})
        Me.sprTRACES16ARegister.Size = New System.Drawing.Size(1055, 430)
        Me.sprTRACES16ARegister.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTRACES16ARegister.TextTipAppearance = TipAppearance2
        Me.sprTRACES16ARegister.VisualStyles = FarPoint.Win.VisualStyles.Off
        'sprTRACES16ARegister_Sheet1
        Me.sprTRACES16ARegister_Sheet1.Reset()
        Me.sprTRACES16ARegister_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprTRACES16ARegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTRACES16ARegister_Sheet1.ColumnCount = 15
        Me.sprTRACES16ARegister_Sheet1.RowCount = 1
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "F.Y."
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Deductor Name"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "TAN"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Quarter"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Last Updated On"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Certificate No."
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Receipt No."
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Deductee Name"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "PAN"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Address1"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Address2"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Address3"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Address4"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Address5"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Total TDS Deducted"
        Me.sprTRACES16ARegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 42.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(0).Label = "F.Y."
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(0).Width = 83.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(1).AllowAutoSort = True
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(1).CellType = TextCellType12
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(1).Label = "Deductor Name"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(1).Width = 277.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(2).AllowAutoSort = True
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(2).CellType = TextCellType13
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(2).Label = "TAN"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(2).Width = 100.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(3).AllowAutoSort = True
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(3).CellType = TextCellType14
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(3).Label = "Quarter"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(3).Width = 103.0!
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2016, 7, 21, 14, 27, 17, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2016, 7, 21, 14, 27, 17, 0)
        DateTimeCellType4.UserDefinedFormat = "dd-MMM-yyyy"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(4).CellType = DateTimeCellType4
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(4).Label = "Last Updated On"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(4).Width = 93.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(5).CellType = TextCellType15
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(5).Label = "Certificate No."
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(5).Width = 96.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(6).CellType = TextCellType16
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(6).Label = "Receipt No."
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(6).Width = 93.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(7).AllowAutoFilter = True
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(7).AllowAutoSort = True
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(7).CellType = TextCellType17
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(7).Label = "Deductee Name"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(7).Width = 189.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(8).AllowAutoFilter = True
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(8).AllowAutoSort = True
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(8).CellType = TextCellType18
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(8).Label = "PAN"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(8).Width = 103.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(9).CellType = TextCellType19
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(9).Label = "Address1"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(9).Width = 131.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(10).CellType = TextCellType20
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(10).Label = "Address2"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(10).Width = 162.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(11).CellType = TextCellType21
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(11).Label = "Address3"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(11).Width = 160.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(12).CellType = TextCellType22
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(12).Label = "Address4"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(12).Width = 146.0!
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(13).CellType = TextCellType23
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(13).Label = "Address5"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(13).Width = 183.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 99999999999.99R
        NumberCellType4.MinimumValue = 0.0R
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(14).CellType = NumberCellType4
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(14).Label = "Total TDS Deducted"
        Me.sprTRACES16ARegister_Sheet1.Columns.Get(14).Width = 123.0!
        Me.sprTRACES16ARegister_Sheet1.DataAutoCellTypes = False
        Me.sprTRACES16ARegister_Sheet1.DataAutoHeadings = False
        Me.sprTRACES16ARegister_Sheet1.DataAutoSizeColumns = False
        Me.sprTRACES16ARegister_Sheet1.RowHeader.Columns.Default.Resizable = False
        '  After loading code that uses R1C1 reference style,
        '  reset reference style to A1 to keep user interface consistent.
        Me.sprTRACES16ARegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'grpTDSSummaryReport
        Me.grpTDSSummaryReport.Controls.Add(Me.btnAllQuarterTDS)
        Me.grpTDSSummaryReport.Controls.Add(Me.btnTransWise)
        Me.grpTDSSummaryReport.Controls.Add(Me.Label6)
        Me.grpTDSSummaryReport.Controls.Add(Me.chkIncludeDateOfPayment)
        Me.grpTDSSummaryReport.Controls.Add(Me.sprSectionWiseReport)
        Me.grpTDSSummaryReport.Controls.Add(Me.chkShowSummary)
        Me.grpTDSSummaryReport.Controls.Add(Me.btnGenerateSectionWiseSummaryReport)
        Me.grpTDSSummaryReport.Controls.Add(Me.btnGenerateTDSSummaryReport)
        Me.grpTDSSummaryReport.Controls.Add(Me.sprStatus)
        Me.grpTDSSummaryReport.Controls.Add(Me.sprReport)
        Me.grpTDSSummaryReport.Location = New System.Drawing.Point(25, 8)
        Me.grpTDSSummaryReport.Margin = New System.Windows.Forms.Padding(4)
        Me.grpTDSSummaryReport.Name = "grpTDSSummaryReport"
        Me.grpTDSSummaryReport.Padding = New System.Windows.Forms.Padding(4)
        Me.grpTDSSummaryReport.Size = New System.Drawing.Size(1274, 728)
        Me.grpTDSSummaryReport.TabIndex = 3
        Me.grpTDSSummaryReport.TabStop = False
        'btnAllQuarterTDS
        Me.btnAllQuarterTDS.BackColor = System.Drawing.Color.Transparent
        Me.btnAllQuarterTDS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAllQuarterTDS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllQuarterTDS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAllQuarterTDS.Location = New System.Drawing.Point(626, 184)
        Me.btnAllQuarterTDS.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAllQuarterTDS.Name = "btnAllQuarterTDS"
        Me.btnAllQuarterTDS.Size = New System.Drawing.Size(349, 31)
        Me.btnAllQuarterTDS.TabIndex = 401
        Me.btnAllQuarterTDS.Text = "All Quarter in Excel"
        Me.btnAllQuarterTDS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAllQuarterTDS.UseVisualStyleBackColor = False
        'btnTransWise
        Me.btnTransWise.BackColor = System.Drawing.Color.Transparent
        Me.btnTransWise.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTransWise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTransWise.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTransWise.Location = New System.Drawing.Point(626, 147)
        Me.btnTransWise.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTransWise.Name = "btnTransWise"
        Me.btnTransWise.Size = New System.Drawing.Size(349, 31)
        Me.btnTransWise.TabIndex = 400
        Me.btnTransWise.Text = " TDS Transation All"
        Me.btnTransWise.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnTransWise, "Transaction wise TDS Report from Original Return Only with Challan details")
        Me.btnTransWise.UseVisualStyleBackColor = False
        'Label6
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(939, 93)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(352, 41)
        Me.Label6.TabIndex = 399
        Me.Label6.Text = "Note : Make sure Date of Payment in TDS / TCS Annexure is not blank and is a vali" & _
    "d date"
        'chkIncludeDateOfPayment
        Me.chkIncludeDateOfPayment.AutoSize = True
        Me.chkIncludeDateOfPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIncludeDateOfPayment.Location = New System.Drawing.Point(637, 118)
        Me.chkIncludeDateOfPayment.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIncludeDateOfPayment.Name = "chkIncludeDateOfPayment"
        Me.chkIncludeDateOfPayment.Size = New System.Drawing.Size(283, 21)
        Me.chkIncludeDateOfPayment.TabIndex = 398
        Me.chkIncludeDateOfPayment.Text = "Include Date of Payment Credit in Report"
        Me.chkIncludeDateOfPayment.UseVisualStyleBackColor = True
        'sprSectionWiseReport
        Me.sprSectionWiseReport.About = "3.0.2004.2005"
        Me.sprSectionWiseReport.AccessibleDescription = "sprSectionWiseReport, Sheet1, Row 0, Column 0, "
        Me.sprSectionWiseReport.BackColor = System.Drawing.Color.Transparent
        Me.sprSectionWiseReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprSectionWiseReport.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprSectionWiseReport.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprSectionWiseReport.EditModeReplace = True
        Me.sprSectionWiseReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSectionWiseReport.Location = New System.Drawing.Point(9, 233)
        Me.sprSectionWiseReport.Margin = New System.Windows.Forms.Padding(4)
        Me.sprSectionWiseReport.Name = "sprSectionWiseReport"
        Me.sprSectionWiseReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprSectionWiseReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSectionWiseReport_Sheet1})
        Me.sprSectionWiseReport.Size = New System.Drawing.Size(1257, 382)
        Me.sprSectionWiseReport.TabIndex = 397
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprSectionWiseReport.TextTipAppearance = TipAppearance3
        Me.sprSectionWiseReport.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprSectionWiseReport.VisualStyles = FarPoint.Win.VisualStyles.Off
        'ContextMenuStrip1
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideColumnToolStripMenuItem, Me.UnhideAllToolStripMenuItem, Me.mnuDeleteAsessee})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(185, 76)
        'HideColumnToolStripMenuItem
        Me.HideColumnToolStripMenuItem.Name = "HideColumnToolStripMenuItem"
        Me.HideColumnToolStripMenuItem.Size = New System.Drawing.Size(184, 24)
        Me.HideColumnToolStripMenuItem.Text = "Hide Column"
        'UnhideAllToolStripMenuItem
        Me.UnhideAllToolStripMenuItem.Name = "UnhideAllToolStripMenuItem"
        Me.UnhideAllToolStripMenuItem.Size = New System.Drawing.Size(184, 24)
        Me.UnhideAllToolStripMenuItem.Text = "Unhide All"
        'mnuDeleteAsessee
        Me.mnuDeleteAsessee.Name = "mnuDeleteAsessee"
        Me.mnuDeleteAsessee.Size = New System.Drawing.Size(184, 24)
        Me.mnuDeleteAsessee.Text = "Delete Assessee"
        'sprSectionWiseReport_Sheet1
        Me.sprSectionWiseReport_Sheet1.Reset()
        Me.sprSectionWiseReport_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprSectionWiseReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSectionWiseReport_Sheet1.ColumnCount = 9
        Me.sprSectionWiseReport_Sheet1.RowCount = 5
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Section / Section Code"
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Form No."
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Quarter"
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Return Type"
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PAN"
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Name"
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Date of Payment Credit"
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total Payment Made"
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Total TDS Deducted"
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprSectionWiseReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 37.0!
        Me.sprSectionWiseReport_Sheet1.Columns.Get(0).CellType = TextCellType24
        Me.sprSectionWiseReport_Sheet1.Columns.Get(0).Label = "Section / Section Code"
        Me.sprSectionWiseReport_Sheet1.Columns.Get(0).Width = 294.0!
        Me.sprSectionWiseReport_Sheet1.Columns.Get(1).CellType = TextCellType25
        Me.sprSectionWiseReport_Sheet1.Columns.Get(1).Label = "Form No."
        Me.sprSectionWiseReport_Sheet1.Columns.Get(1).Width = 69.0!
        Me.sprSectionWiseReport_Sheet1.Columns.Get(2).CellType = TextCellType26
        Me.sprSectionWiseReport_Sheet1.Columns.Get(2).Label = "Quarter"
        Me.sprSectionWiseReport_Sheet1.Columns.Get(2).Width = 65.0!
        Me.sprSectionWiseReport_Sheet1.Columns.Get(3).CellType = TextCellType27
        Me.sprSectionWiseReport_Sheet1.Columns.Get(3).Label = "Return Type"
        Me.sprSectionWiseReport_Sheet1.Columns.Get(3).Width = 97.0!
        Me.sprSectionWiseReport_Sheet1.Columns.Get(4).CellType = TextCellType28
        Me.sprSectionWiseReport_Sheet1.Columns.Get(4).Label = "PAN"
        Me.sprSectionWiseReport_Sheet1.Columns.Get(4).Width = 78.0!
        Me.sprSectionWiseReport_Sheet1.Columns.Get(5).CellType = TextCellType29
        Me.sprSectionWiseReport_Sheet1.Columns.Get(5).Label = "Name"
        Me.sprSectionWiseReport_Sheet1.Columns.Get(5).Width = 246.0!
        Me.sprSectionWiseReport_Sheet1.Columns.Get(6).Label = "Date of Payment Credit"
        Me.sprSectionWiseReport_Sheet1.Columns.Get(6).Visible = False
        Me.sprSectionWiseReport_Sheet1.Columns.Get(6).Width = 92.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 99999999999.99R
        NumberCellType5.MinimumValue = 0.0R
        Me.sprSectionWiseReport_Sheet1.Columns.Get(7).CellType = NumberCellType5
        Me.sprSectionWiseReport_Sheet1.Columns.Get(7).Label = "Total Payment Made"
        Me.sprSectionWiseReport_Sheet1.Columns.Get(7).Width = 97.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 99999999999.99R
        NumberCellType6.MinimumValue = 0.0R
        Me.sprSectionWiseReport_Sheet1.Columns.Get(8).CellType = NumberCellType6
        Me.sprSectionWiseReport_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSectionWiseReport_Sheet1.Columns.Get(8).Label = "Total TDS Deducted"
        Me.sprSectionWiseReport_Sheet1.Columns.Get(8).Width = 100.0!
        Me.sprSectionWiseReport_Sheet1.DataAutoCellTypes = False
        Me.sprSectionWiseReport_Sheet1.DataAutoHeadings = False
        Me.sprSectionWiseReport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprSectionWiseReport_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprSectionWiseReport_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprSectionWiseReport_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprSectionWiseReport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSectionWiseReport_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprSectionWiseReport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSectionWiseReport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  After loading code that uses R1C1 reference style,
        '  reset reference style to A1 to keep user interface consistent.
        Me.sprSectionWiseReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'chkShowSummary
        Me.chkShowSummary.AutoSize = True
        Me.chkShowSummary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowSummary.Location = New System.Drawing.Point(637, 89)
        Me.chkShowSummary.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowSummary.Name = "chkShowSummary"
        Me.chkShowSummary.Size = New System.Drawing.Size(123, 21)
        Me.chkShowSummary.TabIndex = 395
        Me.chkShowSummary.Text = "Show Summary"
        Me.chkShowSummary.UseVisualStyleBackColor = True
        'btnGenerateSectionWiseSummaryReport
        Me.btnGenerateSectionWiseSummaryReport.BackColor = System.Drawing.Color.Transparent
        Me.btnGenerateSectionWiseSummaryReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerateSectionWiseSummaryReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerateSectionWiseSummaryReport.Image = CType(resources.GetObject("btnGenerateSectionWiseSummaryReport.Image"), System.Drawing.Image)
        Me.btnGenerateSectionWiseSummaryReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateSectionWiseSummaryReport.Location = New System.Drawing.Point(626, 50)
        Me.btnGenerateSectionWiseSummaryReport.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGenerateSectionWiseSummaryReport.Name = "btnGenerateSectionWiseSummaryReport"
        Me.btnGenerateSectionWiseSummaryReport.Size = New System.Drawing.Size(349, 31)
        Me.btnGenerateSectionWiseSummaryReport.TabIndex = 394
        Me.btnGenerateSectionWiseSummaryReport.Text = "Generate Section Wise TDS Summary Report"
        Me.btnGenerateSectionWiseSummaryReport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGenerateSectionWiseSummaryReport.UseVisualStyleBackColor = False
        'btnGenerateTDSSummaryReport
        Me.btnGenerateTDSSummaryReport.BackColor = System.Drawing.Color.Transparent
        Me.btnGenerateTDSSummaryReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerateTDSSummaryReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerateTDSSummaryReport.Image = CType(resources.GetObject("btnGenerateTDSSummaryReport.Image"), System.Drawing.Image)
        Me.btnGenerateTDSSummaryReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateTDSSummaryReport.Location = New System.Drawing.Point(626, 11)
        Me.btnGenerateTDSSummaryReport.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGenerateTDSSummaryReport.Name = "btnGenerateTDSSummaryReport"
        Me.btnGenerateTDSSummaryReport.Size = New System.Drawing.Size(349, 31)
        Me.btnGenerateTDSSummaryReport.TabIndex = 393
        Me.btnGenerateTDSSummaryReport.Text = "Generate TDS Summary Report                      "
        Me.btnGenerateTDSSummaryReport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGenerateTDSSummaryReport.UseVisualStyleBackColor = False
        'sprStatus
        Me.sprStatus.About = "3.0.2004.2005"
        Me.sprStatus.AccessibleDescription = "sprStatus, Sheet1, Row 0, Column 0, 24Q"
        Me.sprStatus.BackColor = System.Drawing.Color.Transparent
        Me.sprStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprStatus.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprStatus.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprStatus.EditModeReplace = True
        Me.sprStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprStatus.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprStatus.Location = New System.Drawing.Point(11, 11)
        Me.sprStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.sprStatus.Name = "sprStatus"
        Me.sprStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprStatus.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprStatus_Sheet1})
        Me.sprStatus.Size = New System.Drawing.Size(541, 215)
        Me.sprStatus.TabIndex = 2
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprStatus.TextTipAppearance = TipAppearance4
        Me.sprStatus.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprStatus.VisualStyles = FarPoint.Win.VisualStyles.Off
        'sprStatus_Sheet1
        Me.sprStatus_Sheet1.Reset()
        Me.sprStatus_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprStatus_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprStatus_Sheet1.ColumnCount = 6
        Me.sprStatus_Sheet1.RowCount = 8
        Me.sprStatus_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.sprStatus_Sheet1.Cells.Get(0, 0).Value = "24Q"
        Me.sprStatus_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(0, 1).Value = "Original"
        Me.sprStatus_Sheet1.Cells.Get(0, 2).Value = False
        Me.sprStatus_Sheet1.Cells.Get(1, 1).Value = "Revised"
        Me.sprStatus_Sheet1.Cells.Get(1, 2).Value = False
        Me.sprStatus_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(2, 0).RowSpan = 2
        Me.sprStatus_Sheet1.Cells.Get(2, 0).Value = "26Q"
        Me.sprStatus_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(2, 1).Value = "Original"
        Me.sprStatus_Sheet1.Cells.Get(3, 1).Value = "Revised"
        Me.sprStatus_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(4, 0).RowSpan = 2
        Me.sprStatus_Sheet1.Cells.Get(4, 0).Value = "27Q"
        Me.sprStatus_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(4, 1).Value = "Original"
        Me.sprStatus_Sheet1.Cells.Get(5, 1).Value = "Revised"
        Me.sprStatus_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(6, 0).RowSpan = 2
        Me.sprStatus_Sheet1.Cells.Get(6, 0).Value = "27EQ"
        Me.sprStatus_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(6, 1).Value = "Original"
        Me.sprStatus_Sheet1.Cells.Get(7, 1).Value = "Revised"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Form"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Return Type"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Q1"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Q2"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Q3"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Q4"
        Me.sprStatus_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprStatus_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprStatus_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprStatus_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprStatus_Sheet1.Columns.Get(0).Label = "Form"
        Me.sprStatus_Sheet1.Columns.Get(0).Width = 57.0!
        Me.sprStatus_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprStatus_Sheet1.Columns.Get(1).Label = "Return Type"
        Me.sprStatus_Sheet1.Columns.Get(1).Width = 77.0!
        Me.sprStatus_Sheet1.Columns.Get(2).CellType = CheckBoxCellType1
        Me.sprStatus_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(2).Label = "Q1"
        Me.sprStatus_Sheet1.Columns.Get(3).CellType = CheckBoxCellType2
        Me.sprStatus_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(3).Label = "Q2"
        Me.sprStatus_Sheet1.Columns.Get(4).CellType = CheckBoxCellType3
        Me.sprStatus_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(4).Label = "Q3"
        Me.sprStatus_Sheet1.Columns.Get(5).CellType = CheckBoxCellType4
        Me.sprStatus_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(5).Label = "Q4"
        Me.sprStatus_Sheet1.DataAutoCellTypes = False
        Me.sprStatus_Sheet1.DataAutoHeadings = False
        Me.sprStatus_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprStatus_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprStatus_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprStatus_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprStatus_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprStatus_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprStatus_Sheet1.Rows.Get(0).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(1).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(2).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(3).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(4).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(5).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(6).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(7).Height = 18.0!
        Me.sprStatus_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprStatus_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  After loading code that uses R1C1 reference style,
        '  reset reference style to A1 to keep user interface consistent.
        Me.sprStatus_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'sprReport
        Me.sprReport.About = "3.0.2004.2005"
        Me.sprReport.AccessibleDescription = "sprReport, Sheet1, Row 0, Column 0, "
        Me.sprReport.BackColor = System.Drawing.Color.Transparent
        Me.sprReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprReport.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprReport.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprReport.EditModeReplace = True
        Me.sprReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprReport.Location = New System.Drawing.Point(9, 232)
        Me.sprReport.Margin = New System.Windows.Forms.Padding(4)
        Me.sprReport.Name = "sprReport"
        Me.sprReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprReport_Sheet1})
        Me.sprReport.Size = New System.Drawing.Size(1219, 542)
        Me.sprReport.TabIndex = 396
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprReport.TextTipAppearance = TipAppearance5
        Me.sprReport.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprReport.VisualStyles = FarPoint.Win.VisualStyles.Off
        'sprReport_Sheet1
        Me.sprReport_Sheet1.Reset()
        Me.sprReport_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprReport_Sheet1.ColumnCount = 9
        Me.sprReport_Sheet1.RowCount = 5
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "PAN"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Form No."
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Quarter"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Return Type"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Section"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Date of Payment"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total Payment Made"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Total TDS Deducted"
        Me.sprReport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprReport_Sheet1.Columns.Get(0).CellType = TextCellType30
        Me.sprReport_Sheet1.Columns.Get(0).Label = "PAN"
        Me.sprReport_Sheet1.Columns.Get(0).Width = 112.0!
        Me.sprReport_Sheet1.Columns.Get(1).CellType = TextCellType31
        Me.sprReport_Sheet1.Columns.Get(1).Label = "Name"
        Me.sprReport_Sheet1.Columns.Get(1).Width = 243.0!
        Me.sprReport_Sheet1.Columns.Get(2).CellType = TextCellType32
        Me.sprReport_Sheet1.Columns.Get(2).Label = "Form No."
        Me.sprReport_Sheet1.Columns.Get(2).Width = 65.0!
        Me.sprReport_Sheet1.Columns.Get(3).CellType = TextCellType33
        Me.sprReport_Sheet1.Columns.Get(3).Label = "Quarter"
        Me.sprReport_Sheet1.Columns.Get(4).CellType = TextCellType34
        Me.sprReport_Sheet1.Columns.Get(4).Label = "Return Type"
        Me.sprReport_Sheet1.Columns.Get(4).Width = 78.0!
        Me.sprReport_Sheet1.Columns.Get(5).CellType = TextCellType35
        Me.sprReport_Sheet1.Columns.Get(5).Label = "Section"
        Me.sprReport_Sheet1.Columns.Get(6).Label = "Date of Payment"
        Me.sprReport_Sheet1.Columns.Get(6).Visible = False
        Me.sprReport_Sheet1.Columns.Get(6).Width = 99.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 99999999999.99R
        NumberCellType7.MinimumValue = 0.0R
        Me.sprReport_Sheet1.Columns.Get(7).CellType = NumberCellType7
        Me.sprReport_Sheet1.Columns.Get(7).Label = "Total Payment Made"
        Me.sprReport_Sheet1.Columns.Get(7).Width = 128.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 99999999999.99R
        NumberCellType8.MinimumValue = 0.0R
        Me.sprReport_Sheet1.Columns.Get(8).CellType = NumberCellType8
        Me.sprReport_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprReport_Sheet1.Columns.Get(8).Label = "Total TDS Deducted"
        Me.sprReport_Sheet1.Columns.Get(8).Width = 122.0!
        Me.sprReport_Sheet1.DataAutoCellTypes = False
        Me.sprReport_Sheet1.DataAutoHeadings = False
        Me.sprReport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprReport_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprReport_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprReport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprReport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  After loading code that uses R1C1 reference style,
        '  reset reference style to A1 to keep user interface consistent.
        Me.sprReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'grpReturnReport
        Me.grpReturnReport.Controls.Add(Me.sprReturn2)
        Me.grpReturnReport.Controls.Add(Me.radFormat2)
        Me.grpReturnReport.Controls.Add(Me.radFormat1)
        Me.grpReturnReport.Controls.Add(Me.sprReturn)
        Me.grpReturnReport.Controls.Add(Me.Label1)
        Me.grpReturnReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReturnReport.Location = New System.Drawing.Point(132, 729)
        Me.grpReturnReport.Margin = New System.Windows.Forms.Padding(4)
        Me.grpReturnReport.Name = "grpReturnReport"
        Me.grpReturnReport.Padding = New System.Windows.Forms.Padding(4)
        Me.grpReturnReport.Size = New System.Drawing.Size(45, 63)
        Me.grpReturnReport.TabIndex = 4
        Me.grpReturnReport.TabStop = False
        'sprReturn2
        Me.sprReturn2.About = "3.0.2004.2005"
        Me.sprReturn2.AccessibleDescription = "sprReturn2, Sheet1, Row 0, Column 0, "
        Me.sprReturn2.BackColor = System.Drawing.Color.Transparent
        Me.sprReturn2.Location = New System.Drawing.Point(13, 46)
        Me.sprReturn2.Margin = New System.Windows.Forms.Padding(4)
        Me.sprReturn2.Name = "sprReturn2"
        Me.sprReturn2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprReturn2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprReturn2_Sheet1})
        Me.sprReturn2.Size = New System.Drawing.Size(23, 600)
        Me.sprReturn2.TabIndex = 7
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprReturn2.TextTipAppearance = TipAppearance6
        'sprReturn2_Sheet1
        Me.sprReturn2_Sheet1.Reset()
        Me.sprReturn2_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprReturn2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprReturn2_Sheet1.ColumnCount = 20
        Me.sprReturn2_Sheet1.RowCount = 1
        Me.sprReturn2_Sheet1.Cells.Get(0, 13).VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Assessee Name"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "TAN"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "F.Y."
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Form"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Period"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Return Type"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Return File Date"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Ack No. / Token No."
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Receipt Number."
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Correction Type"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Remark"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "TRACES Return Status"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "TRACES Return Status As On"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "TRACES Remark"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Assessee Group"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Assessee Sub Group"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Category"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Deductor Type"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Branch"
        Me.sprReturn2_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "File No"
        Me.sprReturn2_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturn2_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprReturn2_Sheet1.ColumnHeader.Rows.Get(0).Height = 46.0!
        Me.sprReturn2_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(0).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(0).CellType = TextCellType36
        Me.sprReturn2_Sheet1.Columns.Get(0).Label = "Assessee Name"
        Me.sprReturn2_Sheet1.Columns.Get(0).Width = 234.0!
        Me.sprReturn2_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(1).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(1).CellType = TextCellType37
        Me.sprReturn2_Sheet1.Columns.Get(1).Label = "TAN"
        Me.sprReturn2_Sheet1.Columns.Get(1).Width = 103.0!
        Me.sprReturn2_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(2).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(2).CellType = TextCellType38
        Me.sprReturn2_Sheet1.Columns.Get(2).Label = "F.Y."
        Me.sprReturn2_Sheet1.Columns.Get(2).Width = 93.0!
        Me.sprReturn2_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(3).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(3).CellType = TextCellType39
        Me.sprReturn2_Sheet1.Columns.Get(3).Label = "Form"
        Me.sprReturn2_Sheet1.Columns.Get(3).Width = 106.0!
        Me.sprReturn2_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(4).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(4).CellType = TextCellType40
        Me.sprReturn2_Sheet1.Columns.Get(4).Label = "Period"
        Me.sprReturn2_Sheet1.Columns.Get(4).Width = 85.0!
        Me.sprReturn2_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(5).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(5).CellType = TextCellType41
        Me.sprReturn2_Sheet1.Columns.Get(5).Label = "Return Type"
        Me.sprReturn2_Sheet1.Columns.Get(5).Width = 125.0!
        Me.sprReturn2_Sheet1.Columns.Get(6).AllowAutoFilter = True
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2016, 8, 10, 19, 2, 1, 0)
        DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType5.TimeDefault = New Date(2016, 8, 10, 19, 2, 1, 0)
        DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprReturn2_Sheet1.Columns.Get(6).CellType = DateTimeCellType5
        Me.sprReturn2_Sheet1.Columns.Get(6).Label = "Return File Date"
        Me.sprReturn2_Sheet1.Columns.Get(6).Width = 97.0!
        Me.sprReturn2_Sheet1.Columns.Get(7).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(7).CellType = TextCellType42
        Me.sprReturn2_Sheet1.Columns.Get(7).Label = "Ack No. / Token No."
        Me.sprReturn2_Sheet1.Columns.Get(7).Width = 119.0!
        Me.sprReturn2_Sheet1.Columns.Get(8).CellType = TextCellType43
        Me.sprReturn2_Sheet1.Columns.Get(8).Label = "Receipt Number."
        Me.sprReturn2_Sheet1.Columns.Get(8).Width = 124.0!
        Me.sprReturn2_Sheet1.Columns.Get(9).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(9).AllowAutoSort = True
        TextCellType44.MaxLength = 10000
        Me.sprReturn2_Sheet1.Columns.Get(9).CellType = TextCellType44
        Me.sprReturn2_Sheet1.Columns.Get(9).Label = "Correction Type"
        Me.sprReturn2_Sheet1.Columns.Get(9).Width = 215.0!
        Me.sprReturn2_Sheet1.Columns.Get(10).AllowAutoFilter = True
        TextCellType45.MaxLength = 10000
        Me.sprReturn2_Sheet1.Columns.Get(10).CellType = TextCellType45
        Me.sprReturn2_Sheet1.Columns.Get(10).Label = "Remark"
        Me.sprReturn2_Sheet1.Columns.Get(10).Width = 199.0!
        Me.sprReturn2_Sheet1.Columns.Get(11).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(11).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(11).CellType = TextCellType46
        Me.sprReturn2_Sheet1.Columns.Get(11).Label = "TRACES Return Status"
        Me.sprReturn2_Sheet1.Columns.Get(11).Width = 225.0!
        Me.sprReturn2_Sheet1.Columns.Get(12).AllowAutoFilter = True
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2016, 8, 10, 19, 4, 4, 0)
        DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType6.TimeDefault = New Date(2016, 8, 10, 19, 4, 4, 0)
        DateTimeCellType6.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprReturn2_Sheet1.Columns.Get(12).CellType = DateTimeCellType6
        Me.sprReturn2_Sheet1.Columns.Get(12).Label = "TRACES Return Status As On"
        Me.sprReturn2_Sheet1.Columns.Get(12).Width = 125.0!
        Me.sprReturn2_Sheet1.Columns.Get(13).AllowAutoFilter = True
        TextCellType47.MaxLength = 10000
        Me.sprReturn2_Sheet1.Columns.Get(13).CellType = TextCellType47
        Me.sprReturn2_Sheet1.Columns.Get(13).Label = "TRACES Remark"
        Me.sprReturn2_Sheet1.Columns.Get(13).Width = 178.0!
        Me.sprReturn2_Sheet1.Columns.Get(14).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(14).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(14).CellType = TextCellType48
        Me.sprReturn2_Sheet1.Columns.Get(14).Label = "Assessee Group"
        Me.sprReturn2_Sheet1.Columns.Get(14).Width = 121.0!
        Me.sprReturn2_Sheet1.Columns.Get(15).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(15).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(15).CellType = TextCellType49
        Me.sprReturn2_Sheet1.Columns.Get(15).Label = "Assessee Sub Group"
        Me.sprReturn2_Sheet1.Columns.Get(15).Width = 130.0!
        Me.sprReturn2_Sheet1.Columns.Get(16).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(16).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(16).CellType = TextCellType50
        Me.sprReturn2_Sheet1.Columns.Get(16).Label = "Category"
        Me.sprReturn2_Sheet1.Columns.Get(16).Width = 100.0!
        Me.sprReturn2_Sheet1.Columns.Get(17).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(17).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(17).CellType = TextCellType51
        Me.sprReturn2_Sheet1.Columns.Get(17).Label = "Deductor Type"
        Me.sprReturn2_Sheet1.Columns.Get(17).Width = 94.0!
        Me.sprReturn2_Sheet1.Columns.Get(18).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(18).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(18).CellType = TextCellType52
        Me.sprReturn2_Sheet1.Columns.Get(18).Label = "Branch"
        Me.sprReturn2_Sheet1.Columns.Get(18).Width = 102.0!
        Me.sprReturn2_Sheet1.Columns.Get(19).AllowAutoFilter = True
        Me.sprReturn2_Sheet1.Columns.Get(19).AllowAutoSort = True
        Me.sprReturn2_Sheet1.Columns.Get(19).CellType = TextCellType53
        Me.sprReturn2_Sheet1.Columns.Get(19).Label = "File No"
        Me.sprReturn2_Sheet1.Columns.Get(19).Width = 74.0!
        Me.sprReturn2_Sheet1.FrozenColumnCount = 4
        Me.sprReturn2_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprReturn2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprReturn2_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturn2_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprReturn2_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturn2_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprReturn2_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        '  After loading code that uses R1C1 reference style,
        '  reset reference style to A1 to keep user interface consistent.
        Me.sprReturn2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprReturn2.SetViewportLeftColumn(0, 0, 4)
        Me.sprReturn2.SetActiveViewport(0, 0, -1)
        'radFormat2
        Me.radFormat2.AutoSize = True
        Me.radFormat2.Location = New System.Drawing.Point(571, 16)
        Me.radFormat2.Margin = New System.Windows.Forms.Padding(4)
        Me.radFormat2.Name = "radFormat2"
        Me.radFormat2.Size = New System.Drawing.Size(283, 22)
        Me.radFormat2.TabIndex = 6
        Me.radFormat2.Text = "Format 2 (All Assessee with valid TAN)"
        Me.radFormat2.UseVisualStyleBackColor = True
        'radFormat1
        Me.radFormat1.AutoSize = True
        Me.radFormat1.Checked = True
        Me.radFormat1.Location = New System.Drawing.Point(12, 15)
        Me.radFormat1.Margin = New System.Windows.Forms.Padding(4)
        Me.radFormat1.Name = "radFormat1"
        Me.radFormat1.Size = New System.Drawing.Size(464, 22)
        Me.radFormat1.TabIndex = 5
        Me.radFormat1.TabStop = True
        Me.radFormat1.Text = "Format 1 (Assessee with Valid TAN  and Return File Details Given)"
        Me.radFormat1.UseVisualStyleBackColor = True
        'sprReturn
        Me.sprReturn.About = "3.0.2004.2005"
        Me.sprReturn.AccessibleDescription = "sprReturn, Sheet1, Row 0, Column 0, "
        Me.sprReturn.BackColor = System.Drawing.Color.Transparent
        Me.sprReturn.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprReturn.Location = New System.Drawing.Point(12, 47)
        Me.sprReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.sprReturn.Name = "sprReturn"
        Me.sprReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprReturn.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprReturn_Sheet1})
        Me.sprReturn.Size = New System.Drawing.Size(67, 595)
        Me.sprReturn.TabIndex = 4
        TipAppearance7.BackColor = System.Drawing.SystemColors.Info
        TipAppearance7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprReturn.TextTipAppearance = TipAppearance7
        Me.sprReturn.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprReturn.VisualStyles = FarPoint.Win.VisualStyles.Off
        'sprReturn_Sheet1
        Me.sprReturn_Sheet1.Reset()
        Me.sprReturn_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprReturn_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprReturn_Sheet1.ColumnCount = 30
        Me.sprReturn_Sheet1.ColumnHeader.RowCount = 2
        Me.sprReturn_Sheet1.RowCount = 5
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Assessee Name"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "TAN"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 7
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "24Q"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "24Q"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 9).ColumnSpan = 7
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "26Q"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "26Q"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 16).ColumnSpan = 7
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "27EQ"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "27EQ"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 23).ColumnSpan = 7
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "27Q"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "24Q"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = " "
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = " "
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Quarter"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Return Status"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Return Date"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Ack. No."
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "Receipt No."
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "Correction Type"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "Remark"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "Quarter"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "Return Status"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "Return Date"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "Ack. No."
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "Receipt No."
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "Correction Type"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = "Remark"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "Quarter"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 17).Value = "Return Status"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 18).Value = "Return Date"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 19).Value = "Ack. No."
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 20).Value = "Receipt No."
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 21).Value = "Correction Type"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 22).Value = "Remark"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 23).Value = "Quarter"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 24).Value = "Return Status"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 25).Value = "Return Date"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 26).Value = "Ack. No."
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 27).Value = "Receipt No."
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 28).Value = "Correction Type"
        Me.sprReturn_Sheet1.ColumnHeader.Cells.Get(1, 29).Value = "Remark"
        Me.sprReturn_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturn_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprReturn_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprReturn_Sheet1.Columns.Get(0).CellType = TextCellType54
        Me.sprReturn_Sheet1.Columns.Get(0).Label = " "
        Me.sprReturn_Sheet1.Columns.Get(0).Width = 151.0!
        Me.sprReturn_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprReturn_Sheet1.Columns.Get(1).CellType = TextCellType55
        Me.sprReturn_Sheet1.Columns.Get(1).Label = " "
        Me.sprReturn_Sheet1.Columns.Get(1).Width = 112.0!
        Me.sprReturn_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprReturn_Sheet1.Columns.Get(2).CellType = TextCellType56
        Me.sprReturn_Sheet1.Columns.Get(2).Label = "Quarter"
        Me.sprReturn_Sheet1.Columns.Get(2).Width = 69.0!
        Me.sprReturn_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprReturn_Sheet1.Columns.Get(3).CellType = TextCellType57
        Me.sprReturn_Sheet1.Columns.Get(3).Label = "Return Status"
        Me.sprReturn_Sheet1.Columns.Get(3).Width = 100.0!
        Me.sprReturn_Sheet1.Columns.Get(4).CellType = TextCellType58
        Me.sprReturn_Sheet1.Columns.Get(4).Label = "Return Date"
        Me.sprReturn_Sheet1.Columns.Get(4).Width = 86.0!
        Me.sprReturn_Sheet1.Columns.Get(5).CellType = TextCellType59
        Me.sprReturn_Sheet1.Columns.Get(5).Label = "Ack. No."
        Me.sprReturn_Sheet1.Columns.Get(5).Width = 156.0!
        Me.sprReturn_Sheet1.Columns.Get(6).CellType = TextCellType60
        Me.sprReturn_Sheet1.Columns.Get(6).Label = "Receipt No."
        Me.sprReturn_Sheet1.Columns.Get(6).Width = 88.0!
        Me.sprReturn_Sheet1.Columns.Get(7).CellType = TextCellType61
        Me.sprReturn_Sheet1.Columns.Get(7).Label = "Correction Type"
        Me.sprReturn_Sheet1.Columns.Get(7).Width = 117.0!
        TextCellType62.MaxLength = 5000
        Me.sprReturn_Sheet1.Columns.Get(8).CellType = TextCellType62
        Me.sprReturn_Sheet1.Columns.Get(8).Label = "Remark"
        Me.sprReturn_Sheet1.Columns.Get(8).Width = 157.0!
        Me.sprReturn_Sheet1.Columns.Get(9).AllowAutoFilter = True
        Me.sprReturn_Sheet1.Columns.Get(9).CellType = TextCellType63
        Me.sprReturn_Sheet1.Columns.Get(9).Label = "Quarter"
        Me.sprReturn_Sheet1.Columns.Get(9).Width = 78.0!
        Me.sprReturn_Sheet1.Columns.Get(10).AllowAutoFilter = True
        Me.sprReturn_Sheet1.Columns.Get(10).CellType = TextCellType64
        Me.sprReturn_Sheet1.Columns.Get(10).Label = "Return Status"
        Me.sprReturn_Sheet1.Columns.Get(10).Width = 100.0!
        Me.sprReturn_Sheet1.Columns.Get(11).CellType = TextCellType65
        Me.sprReturn_Sheet1.Columns.Get(11).Label = "Return Date"
        Me.sprReturn_Sheet1.Columns.Get(11).Width = 86.0!
        Me.sprReturn_Sheet1.Columns.Get(12).CellType = TextCellType66
        Me.sprReturn_Sheet1.Columns.Get(12).Label = "Ack. No."
        Me.sprReturn_Sheet1.Columns.Get(12).Width = 156.0!
        Me.sprReturn_Sheet1.Columns.Get(13).CellType = TextCellType67
        Me.sprReturn_Sheet1.Columns.Get(13).Label = "Receipt No."
        Me.sprReturn_Sheet1.Columns.Get(13).Width = 88.0!
        Me.sprReturn_Sheet1.Columns.Get(14).CellType = TextCellType68
        Me.sprReturn_Sheet1.Columns.Get(14).Label = "Correction Type"
        Me.sprReturn_Sheet1.Columns.Get(14).Width = 117.0!
        TextCellType69.MaxLength = 5000
        Me.sprReturn_Sheet1.Columns.Get(15).CellType = TextCellType69
        Me.sprReturn_Sheet1.Columns.Get(15).Label = "Remark"
        Me.sprReturn_Sheet1.Columns.Get(15).Width = 157.0!
        Me.sprReturn_Sheet1.Columns.Get(16).AllowAutoFilter = True
        Me.sprReturn_Sheet1.Columns.Get(16).CellType = TextCellType70
        Me.sprReturn_Sheet1.Columns.Get(16).Label = "Quarter"
        Me.sprReturn_Sheet1.Columns.Get(16).Width = 70.0!
        Me.sprReturn_Sheet1.Columns.Get(17).AllowAutoFilter = True
        Me.sprReturn_Sheet1.Columns.Get(17).CellType = TextCellType71
        Me.sprReturn_Sheet1.Columns.Get(17).Label = "Return Status"
        Me.sprReturn_Sheet1.Columns.Get(17).Width = 100.0!
        Me.sprReturn_Sheet1.Columns.Get(18).CellType = TextCellType72
        Me.sprReturn_Sheet1.Columns.Get(18).Label = "Return Date"
        Me.sprReturn_Sheet1.Columns.Get(18).Width = 86.0!
        Me.sprReturn_Sheet1.Columns.Get(19).CellType = TextCellType73
        Me.sprReturn_Sheet1.Columns.Get(19).Label = "Ack. No."
        Me.sprReturn_Sheet1.Columns.Get(19).Width = 156.0!
        Me.sprReturn_Sheet1.Columns.Get(20).CellType = TextCellType74
        Me.sprReturn_Sheet1.Columns.Get(20).Label = "Receipt No."
        Me.sprReturn_Sheet1.Columns.Get(20).Width = 88.0!
        Me.sprReturn_Sheet1.Columns.Get(21).CellType = TextCellType75
        Me.sprReturn_Sheet1.Columns.Get(21).Label = "Correction Type"
        Me.sprReturn_Sheet1.Columns.Get(21).Width = 117.0!
        TextCellType76.MaxLength = 5000
        Me.sprReturn_Sheet1.Columns.Get(22).CellType = TextCellType76
        Me.sprReturn_Sheet1.Columns.Get(22).Label = "Remark"
        Me.sprReturn_Sheet1.Columns.Get(22).Width = 157.0!
        Me.sprReturn_Sheet1.Columns.Get(23).AllowAutoFilter = True
        Me.sprReturn_Sheet1.Columns.Get(23).CellType = TextCellType77
        Me.sprReturn_Sheet1.Columns.Get(23).Label = "Quarter"
        Me.sprReturn_Sheet1.Columns.Get(23).Width = 100.0!
        Me.sprReturn_Sheet1.Columns.Get(24).AllowAutoFilter = True
        Me.sprReturn_Sheet1.Columns.Get(24).CellType = TextCellType78
        Me.sprReturn_Sheet1.Columns.Get(24).Label = "Return Status"
        Me.sprReturn_Sheet1.Columns.Get(24).Width = 100.0!
        Me.sprReturn_Sheet1.Columns.Get(25).CellType = TextCellType79
        Me.sprReturn_Sheet1.Columns.Get(25).Label = "Return Date"
        Me.sprReturn_Sheet1.Columns.Get(25).Width = 86.0!
        Me.sprReturn_Sheet1.Columns.Get(26).CellType = TextCellType80
        Me.sprReturn_Sheet1.Columns.Get(26).Label = "Ack. No."
        Me.sprReturn_Sheet1.Columns.Get(26).Width = 156.0!
        Me.sprReturn_Sheet1.Columns.Get(27).CellType = TextCellType81
        Me.sprReturn_Sheet1.Columns.Get(27).Label = "Receipt No."
        Me.sprReturn_Sheet1.Columns.Get(27).Width = 88.0!
        Me.sprReturn_Sheet1.Columns.Get(28).CellType = TextCellType82
        Me.sprReturn_Sheet1.Columns.Get(28).Label = "Correction Type"
        Me.sprReturn_Sheet1.Columns.Get(28).Width = 117.0!
        TextCellType83.MaxLength = 5000
        Me.sprReturn_Sheet1.Columns.Get(29).CellType = TextCellType83
        Me.sprReturn_Sheet1.Columns.Get(29).Label = "Remark"
        Me.sprReturn_Sheet1.Columns.Get(29).Width = 157.0!
        Me.sprReturn_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprReturn_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprReturn_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturn_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprReturn_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturn_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  After loading code that uses R1C1 reference style,
        '  reset reference style to A1 to keep user interface consistent.
        Me.sprReturn_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(17, 660)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(991, 36)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = resources.GetString("Label1.Text")
        'grpAssesseeInfo
        Me.grpAssesseeInfo.Controls.Add(Me.sprAssesseeReport)
        Me.grpAssesseeInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAssesseeInfo.Location = New System.Drawing.Point(16, 729)
        Me.grpAssesseeInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAssesseeInfo.Name = "grpAssesseeInfo"
        Me.grpAssesseeInfo.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAssesseeInfo.Size = New System.Drawing.Size(32, 50)
        Me.grpAssesseeInfo.TabIndex = 2
        Me.grpAssesseeInfo.TabStop = False
        'sprAssesseeReport
        Me.sprAssesseeReport.About = "3.0.2004.2005"
        Me.sprAssesseeReport.AccessibleDescription = "sprAssesseeReport, Sheet1, Row 0, Column 0, "
        Me.sprAssesseeReport.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeReport.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprAssesseeReport.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprAssesseeReport.EditModeReplace = True
        Me.sprAssesseeReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAssesseeReport.Location = New System.Drawing.Point(9, 26)
        Me.sprAssesseeReport.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAssesseeReport.Name = "sprAssesseeReport"
        Me.sprAssesseeReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAssesseeReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAssesseeReport_Sheet1})
        Me.sprAssesseeReport.Size = New System.Drawing.Size(1188, 754)
        Me.sprAssesseeReport.TabIndex = 1
        TipAppearance8.BackColor = System.Drawing.SystemColors.Info
        TipAppearance8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAssesseeReport.TextTipAppearance = TipAppearance8
        Me.sprAssesseeReport.VisualStyles = FarPoint.Win.VisualStyles.Off
        'sprAssesseeReport_Sheet1
        Me.sprAssesseeReport_Sheet1.Reset()
        Me.sprAssesseeReport_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAssesseeReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAssesseeReport_Sheet1.ColumnCount = 34
        Me.sprAssesseeReport_Sheet1.RowCount = 5
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "File No."
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Group"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Sub Group"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Category"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Assessee Name"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PAN"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "TAN"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Status"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Res. Status"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Father Name"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Office Name"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Address1"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Address2"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Address3"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Address4"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "City"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "District"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "State"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Pin"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Fax"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Phone . No"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Cell No."
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Email ID"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "DOB"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Sex"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Ward"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Deductor Type"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Aashaar Card No."
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "TAN Reg. No."
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "TRACES Login ID"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "TRACES Password"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "Authorize Person Name"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "Deductor e-filing pwd"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "AssesseeNo"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeReport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAssesseeReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 42.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(0).AllowAutoSort = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(0).Label = "File No."
        Me.sprAssesseeReport_Sheet1.Columns.Get(0).Locked = False
        Me.sprAssesseeReport_Sheet1.Columns.Get(0).Width = 72.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(1).AllowAutoSort = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(1).Label = "Group"
        Me.sprAssesseeReport_Sheet1.Columns.Get(1).Width = 77.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(2).Label = "Sub Group"
        Me.sprAssesseeReport_Sheet1.Columns.Get(2).Width = 76.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(3).AllowAutoSort = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(3).Label = "Category"
        Me.sprAssesseeReport_Sheet1.Columns.Get(3).Width = 93.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(4).AllowAutoSort = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(4).Label = "Assessee Name"
        Me.sprAssesseeReport_Sheet1.Columns.Get(4).Width = 182.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(5).AllowAutoSort = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(5).Label = "PAN"
        Me.sprAssesseeReport_Sheet1.Columns.Get(5).Width = 83.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(6).Label = "TAN"
        Me.sprAssesseeReport_Sheet1.Columns.Get(6).Width = 65.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(7).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(7).AllowAutoSort = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(7).Label = "Status"
        Me.sprAssesseeReport_Sheet1.Columns.Get(7).Width = 79.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(8).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(8).Label = "Res. Status"
        Me.sprAssesseeReport_Sheet1.Columns.Get(9).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(9).Label = "Father Name"
        Me.sprAssesseeReport_Sheet1.Columns.Get(9).Width = 77.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(10).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(10).Label = "Office Name"
        Me.sprAssesseeReport_Sheet1.Columns.Get(10).Width = 73.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(11).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(11).Label = "Address1"
        Me.sprAssesseeReport_Sheet1.Columns.Get(11).Width = 80.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(12).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(12).Label = "Address2"
        Me.sprAssesseeReport_Sheet1.Columns.Get(12).Width = 84.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(13).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(13).Label = "Address3"
        Me.sprAssesseeReport_Sheet1.Columns.Get(13).Width = 91.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(14).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(14).Label = "Address4"
        Me.sprAssesseeReport_Sheet1.Columns.Get(14).Width = 87.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(15).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(15).Label = "City"
        Me.sprAssesseeReport_Sheet1.Columns.Get(15).Width = 69.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(16).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(16).Label = "District"
        Me.sprAssesseeReport_Sheet1.Columns.Get(16).Width = 84.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(17).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(17).Label = "State"
        Me.sprAssesseeReport_Sheet1.Columns.Get(18).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(18).Label = "Pin"
        Me.sprAssesseeReport_Sheet1.Columns.Get(19).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(19).Label = "Fax"
        Me.sprAssesseeReport_Sheet1.Columns.Get(20).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(20).Label = "Phone . No"
        Me.sprAssesseeReport_Sheet1.Columns.Get(20).Width = 87.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(21).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(21).Label = "Cell No."
        Me.sprAssesseeReport_Sheet1.Columns.Get(21).Width = 78.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(22).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(22).Label = "Email ID"
        Me.sprAssesseeReport_Sheet1.Columns.Get(22).Width = 81.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(23).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(23).Label = "DOB"
        Me.sprAssesseeReport_Sheet1.Columns.Get(23).Width = 68.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(24).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(24).Label = "Sex"
        Me.sprAssesseeReport_Sheet1.Columns.Get(24).Width = 68.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(25).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(25).Label = "Ward"
        Me.sprAssesseeReport_Sheet1.Columns.Get(25).Width = 64.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(26).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(26).Label = "Deductor Type"
        Me.sprAssesseeReport_Sheet1.Columns.Get(26).Width = 95.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(27).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(27).Label = "Aashaar Card No."
        Me.sprAssesseeReport_Sheet1.Columns.Get(27).Width = 84.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(28).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(28).Label = "TAN Reg. No."
        Me.sprAssesseeReport_Sheet1.Columns.Get(28).Width = 101.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(29).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(29).Label = "TRACES Login ID"
        Me.sprAssesseeReport_Sheet1.Columns.Get(29).Width = 89.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(30).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(30).Label = "TRACES Password"
        Me.sprAssesseeReport_Sheet1.Columns.Get(30).Width = 89.0!
        Me.sprAssesseeReport_Sheet1.Columns.Get(31).AllowAutoFilter = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(31).AllowAutoSort = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(31).Label = "Authorize Person Name"
        Me.sprAssesseeReport_Sheet1.Columns.Get(31).Width = 150.0!
        TextCellType84.MaxLength = 50
        Me.sprAssesseeReport_Sheet1.Columns.Get(32).CellType = TextCellType84
        Me.sprAssesseeReport_Sheet1.Columns.Get(32).Label = "Deductor e-filing pwd"
        Me.sprAssesseeReport_Sheet1.Columns.Get(32).Width = 106.0!
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 10000000.0R
        NumberCellType9.MinimumValue = -10000000.0R
        Me.sprAssesseeReport_Sheet1.Columns.Get(33).CellType = NumberCellType9
        Me.sprAssesseeReport_Sheet1.Columns.Get(33).Label = "AssesseeNo"
        Me.sprAssesseeReport_Sheet1.Columns.Get(33).Locked = True
        Me.sprAssesseeReport_Sheet1.Columns.Get(33).Visible = False
        Me.sprAssesseeReport_Sheet1.DataAutoCellTypes = False
        Me.sprAssesseeReport_Sheet1.DataAutoHeadings = False
        Me.sprAssesseeReport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeReport_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprAssesseeReport_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAssesseeReport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeReport_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprAssesseeReport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeReport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  After loading code that uses R1C1 reference style,
        '  reset reference style to A1 to keep user interface consistent.
        Me.sprAssesseeReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'frmETDSReport
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1323, 902)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmETDSReport"
        Me.Text = "TaxPro e-TDS Reports"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.grpTraces16Register.ResumeLayout(False)
        Me.grpTraces16Register.PerformLayout()
        CType(Me.sprTRACES16Register, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTRACES16Register_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTraces16ARegister.ResumeLayout(False)
        Me.grpTraces16ARegister.PerformLayout()
        CType(Me.sprTRACES16ARegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTRACES16ARegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTDSSummaryReport.ResumeLayout(False)
        Me.grpTDSSummaryReport.PerformLayout()
        CType(Me.sprSectionWiseReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprSectionWiseReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprStatus_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpReturnReport.ResumeLayout(False)
        Me.grpReturnReport.PerformLayout()
        CType(Me.sprReturn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprReturn2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprReturn_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAssesseeInfo.ResumeLayout(False)
        CType(Me.sprAssesseeReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAssesseeReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
