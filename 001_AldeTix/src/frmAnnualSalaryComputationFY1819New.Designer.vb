Partial Class frmAnnualSalaryComputationFY1819New
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnnualSalaryComputationFY1819New))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType21 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType22 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType24 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType25 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType26 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType27 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType28 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType29 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType30 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType31 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType32 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType33 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType34 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType35 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType36 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType37 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType38 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType39 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType40 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType41 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType42 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType43 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType44 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType45 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType46 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType47 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType48 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType49 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType50 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType51 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType52 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType53 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType54 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType55 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType56 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType57 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType58 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType59 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType60 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType61 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType62 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType63 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType64 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType65 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType66 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType11 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType67 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType68 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType12 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType69 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType70 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType13 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType14 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType71 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType72 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType73 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType74 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType15 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim NumberCellType75 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType76 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType77 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType78 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType79 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ChkOldRegime = New System.Windows.Forms.CheckBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.chkDeducteeListWithHiddenDeductee = New System.Windows.Forms.CheckBox()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.cboUpdationMode = New System.Windows.Forms.ComboBox()
        Me.lblUpdationMode = New System.Windows.Forms.Label()
        Me.btnF8 = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnF6 = New System.Windows.Forms.Button()
        Me.btnF5 = New System.Windows.Forms.Button()
        Me.btnF7 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtGrossTotalIncome = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkValidatePAN = New System.Windows.Forms.CheckBox()
        Me.cboPANFlag = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.sprTransDetails = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStripSalary = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprTransDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblReturnType = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sprEntry = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FillSalaryAmtFromAllQtrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FillTDSAmtFromAllQtrtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprEntry_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpSaveTransaction = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSave = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripSalary.SuspendLayout()
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSaveTransaction.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ChkOldRegime)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.LinkLabel4)
        Me.Panel1.Controls.Add(Me.LinkLabel3)
        Me.Panel1.Controls.Add(Me.chkDeducteeListWithHiddenDeductee)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.cboUpdationMode)
        Me.Panel1.Controls.Add(Me.lblUpdationMode)
        Me.Panel1.Controls.Add(Me.btnF8)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnF6)
        Me.Panel1.Controls.Add(Me.btnF5)
        Me.Panel1.Controls.Add(Me.btnF7)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.lblReturnType)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboBranch)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1432, 878)
        Me.Panel1.TabIndex = 0
        '
        'ChkOldRegime
        '
        Me.ChkOldRegime.AutoSize = True
        Me.ChkOldRegime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChkOldRegime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkOldRegime.ForeColor = System.Drawing.Color.Red
        Me.ChkOldRegime.Location = New System.Drawing.Point(109, 48)
        Me.ChkOldRegime.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkOldRegime.Name = "ChkOldRegime"
        Me.ChkOldRegime.Size = New System.Drawing.Size(220, 22)
        Me.ChkOldRegime.TabIndex = 104
        Me.ChkOldRegime.Text = "Opted OLD TAX REGIME"
        Me.ChkOldRegime.UseVisualStyleBackColor = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel1.Location = New System.Drawing.Point(1577, 50)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(99, 15)
        Me.LinkLabel1.TabIndex = 103
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Tax Calculator"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel4.Location = New System.Drawing.Point(1413, 50)
        Me.LinkLabel4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(137, 15)
        Me.LinkLabel4.TabIndex = 102
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "115BAC/115BAC(1A)"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel3.Location = New System.Drawing.Point(1314, 50)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(83, 15)
        Me.LinkLabel3.TabIndex = 101
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "DIT Circular"
        '
        'chkDeducteeListWithHiddenDeductee
        '
        Me.chkDeducteeListWithHiddenDeductee.AutoSize = True
        Me.chkDeducteeListWithHiddenDeductee.Location = New System.Drawing.Point(667, 39)
        Me.chkDeducteeListWithHiddenDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDeducteeListWithHiddenDeductee.Name = "chkDeducteeListWithHiddenDeductee"
        Me.chkDeducteeListWithHiddenDeductee.Size = New System.Drawing.Size(261, 21)
        Me.chkDeducteeListWithHiddenDeductee.TabIndex = 87
        Me.chkDeducteeListWithHiddenDeductee.Text = "Employee List with Hidden Employee"
        Me.chkDeducteeListWithHiddenDeductee.UseVisualStyleBackColor = True
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(367, 39)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 47
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'cboUpdationMode
        '
        Me.cboUpdationMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUpdationMode.FormattingEnabled = True
        Me.cboUpdationMode.Items.AddRange(New Object() {"PanUpdate", "Delete", "Add"})
        Me.cboUpdationMode.Location = New System.Drawing.Point(165, 41)
        Me.cboUpdationMode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUpdationMode.Name = "cboUpdationMode"
        Me.cboUpdationMode.Size = New System.Drawing.Size(192, 24)
        Me.cboUpdationMode.TabIndex = 46
        Me.cboUpdationMode.Visible = False
        '
        'lblUpdationMode
        '
        Me.lblUpdationMode.AutoSize = True
        Me.lblUpdationMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdationMode.ForeColor = System.Drawing.Color.Purple
        Me.lblUpdationMode.Location = New System.Drawing.Point(5, 42)
        Me.lblUpdationMode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUpdationMode.Name = "lblUpdationMode"
        Me.lblUpdationMode.Size = New System.Drawing.Size(121, 20)
        Me.lblUpdationMode.TabIndex = 100
        Me.lblUpdationMode.Text = "Updation Mode"
        Me.lblUpdationMode.Visible = False
        '
        'btnF8
        '
        Me.btnF8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF8.Location = New System.Drawing.Point(957, 32)
        Me.btnF8.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF8.Name = "btnF8"
        Me.btnF8.Size = New System.Drawing.Size(349, 31)
        Me.btnF8.TabIndex = 99
        Me.btnF8.Text = "F8- Details of Chap-VI-A && Other Exempt u/s 10"
        Me.btnF8.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(1229, 0)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(77, 31)
        Me.btnClose.TabIndex = 98
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnF6
        '
        Me.btnF6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF6.Location = New System.Drawing.Point(1045, 0)
        Me.btnF6.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF6.Name = "btnF6"
        Me.btnF6.Size = New System.Drawing.Size(92, 31)
        Me.btnF6.TabIndex = 97
        Me.btnF6.Text = "F6- Reload"
        Me.btnF6.UseVisualStyleBackColor = True
        '
        'btnF5
        '
        Me.btnF5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF5.Location = New System.Drawing.Point(957, 0)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(80, 31)
        Me.btnF5.TabIndex = 96
        Me.btnF5.Text = "F5- Save"
        Me.btnF5.UseVisualStyleBackColor = True
        '
        'btnF7
        '
        Me.btnF7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF7.Location = New System.Drawing.Point(1145, 0)
        Me.btnF7.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF7.Name = "btnF7"
        Me.btnF7.Size = New System.Drawing.Size(76, 31)
        Me.btnF7.TabIndex = 95
        Me.btnF7.Text = "F7- New"
        Me.btnF7.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtGrossTotalIncome)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.chkValidatePAN)
        Me.Panel3.Controls.Add(Me.cboPANFlag)
        Me.Panel3.Controls.Add(Me.Label74)
        Me.Panel3.Controls.Add(Me.sprTransDetails)
        Me.Panel3.Location = New System.Drawing.Point(4, 556)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1347, 342)
        Me.Panel3.TabIndex = 94
        '
        'txtGrossTotalIncome
        '
        Me.txtGrossTotalIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtGrossTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrossTotalIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrossTotalIncome.Location = New System.Drawing.Point(1204, 2)
        Me.txtGrossTotalIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGrossTotalIncome.Name = "txtGrossTotalIncome"
        Me.txtGrossTotalIncome.Size = New System.Drawing.Size(106, 24)
        Me.txtGrossTotalIncome.TabIndex = 65
        Me.txtGrossTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(1061, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 21)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Gross Total Income"
        '
        'chkValidatePAN
        '
        Me.chkValidatePAN.AutoSize = True
        Me.chkValidatePAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkValidatePAN.Location = New System.Drawing.Point(759, 4)
        Me.chkValidatePAN.Margin = New System.Windows.Forms.Padding(4)
        Me.chkValidatePAN.Name = "chkValidatePAN"
        Me.chkValidatePAN.Size = New System.Drawing.Size(288, 21)
        Me.chkValidatePAN.TabIndex = 63
        Me.chkValidatePAN.Text = "Always Do PAN Verification on Data Entry"
        Me.chkValidatePAN.UseVisualStyleBackColor = True
        '
        'cboPANFlag
        '
        Me.cboPANFlag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPANFlag.FormattingEnabled = True
        Me.cboPANFlag.Items.AddRange(New Object() {"All", "Y", "N", "Blank"})
        Me.cboPANFlag.Location = New System.Drawing.Point(147, 2)
        Me.cboPANFlag.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPANFlag.Name = "cboPANFlag"
        Me.cboPANFlag.Size = New System.Drawing.Size(71, 24)
        Me.cboPANFlag.TabIndex = 31
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Purple
        Me.Label74.Location = New System.Drawing.Point(7, 4)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(155, 25)
        Me.Label74.TabIndex = 30
        Me.Label74.Text = "Filter PAN Flag"
        '
        'sprTransDetails
        '
        Me.sprTransDetails.About = "3.0.2004.2005"
        Me.sprTransDetails.AccessibleDescription = "sprTransDetails, Sheet1, Row 0, Column 0, "
        Me.sprTransDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails.ContextMenuStrip = Me.ContextMenuStripSalary
        Me.sprTransDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTransDetails.Location = New System.Drawing.Point(8, 36)
        Me.sprTransDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.sprTransDetails.Name = "sprTransDetails"
        Me.sprTransDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTransDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTransDetails_Sheet1})
        Me.sprTransDetails.Size = New System.Drawing.Size(1292, 299)
        Me.sprTransDetails.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTransDetails.TextTipAppearance = TipAppearance1
        Me.sprTransDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTransDetails.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'ContextMenuStripSalary
        '
        Me.ContextMenuStripSalary.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStripSalary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteTransactionToolStripMenuItem, Me.DeleteAllTransactionToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem, Me.ExportToExcelToolStripMenuItem, Me.UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem, Me.UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem, Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem})
        Me.ContextMenuStripSalary.Name = "ContextMenuStripSalary"
        Me.ContextMenuStripSalary.Size = New System.Drawing.Size(556, 172)
        '
        'DeleteTransactionToolStripMenuItem
        '
        Me.DeleteTransactionToolStripMenuItem.Name = "DeleteTransactionToolStripMenuItem"
        Me.DeleteTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.DeleteTransactionToolStripMenuItem.Text = "Delete Selected Transactions"
        '
        'DeleteAllTransactionToolStripMenuItem
        '
        Me.DeleteAllTransactionToolStripMenuItem.Name = "DeleteAllTransactionToolStripMenuItem"
        Me.DeleteAllTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.DeleteAllTransactionToolStripMenuItem.Text = "Delete All Transaction"
        '
        'PreviewPrintTableToolStripMenuItem
        '
        Me.PreviewPrintTableToolStripMenuItem.Name = "PreviewPrintTableToolStripMenuItem"
        Me.PreviewPrintTableToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.PreviewPrintTableToolStripMenuItem.Text = "Preview / Print Table"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.ExportToExcelToolStripMenuItem.Text = "Export To Excel"
        '
        'UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem
        '
        Me.UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Name = "UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem"
        Me.UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Text = "Update PAN from Name from Deductee Master for Selected Transaction"
        '
        'UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem
        '
        Me.UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Name = "UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem"
        Me.UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Text = "Update PAN from Name from Deductee Master for All Transaction"
        '
        'UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem
        '
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Name = "UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem"
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Text = "Update PAN Verification Flag from Deductee Master for which Flag is N"
        '
        'sprTransDetails_Sheet1
        '
        Me.sprTransDetails_Sheet1.Reset()
        Me.sprTransDetails_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprTransDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTransDetails_Sheet1.ColumnCount = 74
        Me.sprTransDetails_Sheet1.RowCount = 5
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Updation Mode"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Category"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PAN"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PAN Flag"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Period From"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Period To"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Gross Salary as per in17(1)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Perquisites u/s 17(2)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Profit in Lieu of  Sal u/s 17(3)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Curr. Employer Taxable Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Prev Employer Taxable Amt"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Total Amount of Salary"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Travel concession u/s 10(5)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Gratuity u/s 10(10)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Commuted Pension u/s 10(10A)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Leave Encashment u/s 10(10AA)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "HRA u/s 10(13A)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Other Exemption u/s 10"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Total Exemption u/s 10"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Stand. Ded. 16(ia)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Entert. Tax (16(ii) )"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Prof Tax (16(iii) )"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Total Salary Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "House Property Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Other Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Gross Total Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "80C+80CCC+80CCD(1)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Other Ded. Chap-VA"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "Total Chap VI-A Ded."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "Total Taxable Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "Tax on Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "Rebate u/s 87A"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "Surcharge"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "Health & Edu. Ces"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "Relief u/s 89"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "Net Tax Liability"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "TDS Current Employer"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 39).Value = "TDS Prev. Employer"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 40).Value = "Total TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 41).Value = "Excess/ Short Fall"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 42).Value = "Deducted at Higher Rate"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 43).Value = "Sal Det Rec No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 44).Value = "Whether house rent allowance claim (aggregate payment) exceeds rupees one lakh during previous year"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 45).Value = "PAN of Landlord 1"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 46).Value = "Name of Landlord 1"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 47).Value = "PAN of Landlord 2"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 48).Value = "Name of Landlord 2"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 49).Value = "PAN of Landlord 3"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 50).Value = "Name of Landlord 3"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 51).Value = "PAN of Landlord 4"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 52).Value = "Name of Landlord 4"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 53).Value = "Whether Interest paid  to the lender under the head Income from house property"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 54).Value = "In case of deduction of interest under the head income from house property - PAN" &
    " of lender 1"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 55).Value = "In case of deduction of interest under the head income from house property - Name" &
    " of lender 1"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 56).Value = "In case of deduction of interest under the head income from house property - PAN" &
    " of lender 2"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 57).Value = "In case of deduction of interest under the head income from house property - Name" &
    " of lender 2"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 58).Value = "In case of deduction of interest under the head income from house property - PAN" &
    " of lender 3"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 59).Value = "In case of deduction of interest under the head income from house property - Name" &
    " of lender 3"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 60).Value = "In case of deduction of interest under the head income from house property - PAN" &
    " of lender 4"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 61).Value = "In case of deduction of interest under the head income from house property - Name" &
    " of lender 4"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 62).Value = "Whether contributions paid by the trustees of an approved superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 63).Value = "Name of the superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 64).Value = "Date from which the employee has contributed to the superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 65).Value = "Date to which the employee has contributed to the superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 66).Value = "The amount of contribution repaid on account of principal and interest from superan" &
    "nuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 67).Value = "The average rate of deduction of tax during the preceding three years"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 68).Value = "The amount of tax deducted on repayment of superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 69).Value = "Gross total income including contribution repaid on account of principal and inte" &
    "rest from superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 70).Value = """Whether opting for taxation u/s 115BAC?ORWhether opting out from taxation u/s 115BAC(1A) (Applicable" &
    " from FY 2023-24 onwards)[Yes/No] """
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 71).Value = "Other Special Allow US10(14)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 72).Value = "Amount reported as per section 192(2B), of other tax deducted at source or tax colle" &
    "cted at source, other than previous employer"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 73).Value = "Error Flag"
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTransDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 88.0!
        Me.sprTransDetails_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprTransDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(0).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(0).Width = 49.0!
        Me.sprTransDetails_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(1).Label = "Updation Mode"
        Me.sprTransDetails_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoSort = True
        TextCellType2.MaxLength = 150
        Me.sprTransDetails_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(2).Label = "Employee Name"
        Me.sprTransDetails_Sheet1.Columns.Get(2).Width = 203.0!
        Me.sprTransDetails_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprTransDetails_Sheet1.Columns.Get(3).Label = "Category"
        Me.sprTransDetails_Sheet1.Columns.Get(3).Width = 67.0!
        Me.sprTransDetails_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(4).AllowAutoSort = True
        TextCellType4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType4.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AlphaNumeric
        TextCellType4.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(4).Label = "PAN"
        Me.sprTransDetails_Sheet1.Columns.Get(4).Width = 86.0!
        Me.sprTransDetails_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(5).AllowAutoSort = True
        TextCellType5.MaxLength = 2
        Me.sprTransDetails_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(5).Label = "PAN Flag"
        Me.sprTransDetails_Sheet1.Columns.Get(5).Width = 65.0!
        Me.sprTransDetails_Sheet1.Columns.Get(6).AllowAutoFilter = True
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(6).CellType = DateTimeCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(6).Label = "Period From"
        Me.sprTransDetails_Sheet1.Columns.Get(6).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(7).AllowAutoFilter = True
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(7).CellType = DateTimeCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(7).Label = "Period To"
        Me.sprTransDetails_Sheet1.Columns.Get(7).Width = 70.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 999999999999.99
        NumberCellType1.MinimumValue = -99999999999.99
        NumberCellType1.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(8).CellType = NumberCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(8).Label = "Gross Salary as per in17(1)"
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 999999999999.99
        NumberCellType2.MinimumValue = -99999999999.99
        NumberCellType2.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(9).CellType = NumberCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(9).Label = "Perquisites u/s 17(2)"
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 999999999999.99
        NumberCellType3.MinimumValue = -99999999999.99
        NumberCellType3.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(10).CellType = NumberCellType3
        Me.sprTransDetails_Sheet1.Columns.Get(10).Label = "Profit in Lieu of  Sal u/s 17(3)"
        Me.sprTransDetails_Sheet1.Columns.Get(10).Width = 67.0!
        Me.sprTransDetails_Sheet1.Columns.Get(11).AllowAutoFilter = True
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 999999999999.99
        NumberCellType4.MinimumValue = -9999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(11).CellType = NumberCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(11).Label = "Curr. Employer Taxable Income"
        Me.sprTransDetails_Sheet1.Columns.Get(11).Width = 80.0!
        Me.sprTransDetails_Sheet1.Columns.Get(12).AllowAutoFilter = True
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 999999999999.99
        NumberCellType5.MinimumValue = -9999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(12).CellType = NumberCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(12).Label = "Prev Employer Taxable Amt"
        Me.sprTransDetails_Sheet1.Columns.Get(12).Width = 78.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 99999999999.99
        NumberCellType6.MinimumValue = -99999999999.99
        NumberCellType6.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(14).CellType = NumberCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(14).Label = "Travel concession u/s 10(5)"
        Me.sprTransDetails_Sheet1.Columns.Get(14).Width = 69.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 99999999999.99
        NumberCellType7.MinimumValue = -99999999999.99
        NumberCellType7.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(15).CellType = NumberCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(15).Label = "Gratuity u/s 10(10)"
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 99999999999.99
        NumberCellType8.MinimumValue = -99999999999.99
        NumberCellType8.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(16).CellType = NumberCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(16).Label = "Commuted Pension u/s 10(10A)"
        Me.sprTransDetails_Sheet1.Columns.Get(16).Width = 68.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MaximumValue = 99999999999.99
        NumberCellType9.MinimumValue = -99999999999.99
        NumberCellType9.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(17).CellType = NumberCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(17).Label = "Leave Encashment u/s 10(10AA)"
        Me.sprTransDetails_Sheet1.Columns.Get(17).Width = 74.0!
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MaximumValue = 99999999999.99
        NumberCellType10.MinimumValue = -99999999999.99
        NumberCellType10.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(18).CellType = NumberCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(18).Label = "HRA u/s 10(13A)"
        Me.sprTransDetails_Sheet1.Columns.Get(18).Width = 68.0!
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MaximumValue = 99999999999.99
        NumberCellType11.MinimumValue = -99999999999.99
        NumberCellType11.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(19).CellType = NumberCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(19).Label = "Other Exemption u/s 10"
        Me.sprTransDetails_Sheet1.Columns.Get(19).Width = 72.0!
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 99999999999.99
        NumberCellType12.MinimumValue = -99999999999.99
        NumberCellType12.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(20).CellType = NumberCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(20).Label = "Total Exemption u/s 10"
        Me.sprTransDetails_Sheet1.Columns.Get(20).Width = 74.0!
        NumberCellType13.DecimalPlaces = 2
        NumberCellType13.MaximumValue = 99999999999.99
        NumberCellType13.MinimumValue = -99999999999.99
        NumberCellType13.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(21).CellType = NumberCellType13
        Me.sprTransDetails_Sheet1.Columns.Get(21).Label = "Stand. Ded. 16(ia)"
        Me.sprTransDetails_Sheet1.Columns.Get(21).Width = 67.0!
        NumberCellType14.DecimalPlaces = 2
        NumberCellType14.MaximumValue = 99999999999.99
        NumberCellType14.MinimumValue = -99999999999.99
        NumberCellType14.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(22).CellType = NumberCellType14
        Me.sprTransDetails_Sheet1.Columns.Get(22).Label = "Entert. Tax (16(ii) )"
        Me.sprTransDetails_Sheet1.Columns.Get(22).Width = 69.0!
        NumberCellType15.DecimalPlaces = 2
        NumberCellType15.MaximumValue = 99999999999.99
        NumberCellType15.MinimumValue = -99999999999.99
        NumberCellType15.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(23).CellType = NumberCellType15
        Me.sprTransDetails_Sheet1.Columns.Get(23).Label = "Prof Tax (16(iii) )"
        Me.sprTransDetails_Sheet1.Columns.Get(23).Width = 67.0!
        NumberCellType16.DecimalPlaces = 2
        NumberCellType16.MaximumValue = 99999999999.99
        NumberCellType16.MinimumValue = -99999999999.99
        NumberCellType16.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(24).CellType = NumberCellType16
        Me.sprTransDetails_Sheet1.Columns.Get(24).Label = "Total Salary Income"
        NumberCellType17.DecimalPlaces = 2
        NumberCellType17.MaximumValue = 99999999999.99
        NumberCellType17.MinimumValue = -99999999999.99
        NumberCellType17.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprTransDetails_Sheet1.Columns.Get(25).CellType = NumberCellType17
        Me.sprTransDetails_Sheet1.Columns.Get(25).Label = "House Property Income"
        NumberCellType18.DecimalPlaces = 2
        NumberCellType18.MaximumValue = 999999999999.99
        NumberCellType18.MinimumValue = -99999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(26).CellType = NumberCellType18
        Me.sprTransDetails_Sheet1.Columns.Get(26).Label = "Other Income"
        Me.sprTransDetails_Sheet1.Columns.Get(26).Width = 78.0!
        NumberCellType19.DecimalPlaces = 2
        NumberCellType19.MaximumValue = 999999999999.99
        NumberCellType19.MinimumValue = -99999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(27).CellType = NumberCellType19
        Me.sprTransDetails_Sheet1.Columns.Get(27).Label = "Gross Total Income"
        Me.sprTransDetails_Sheet1.Columns.Get(27).Width = 89.0!
        NumberCellType20.DecimalPlaces = 2
        NumberCellType20.MaximumValue = 999999999999.99
        NumberCellType20.MinimumValue = -999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(28).CellType = NumberCellType20
        Me.sprTransDetails_Sheet1.Columns.Get(28).Label = "80C+80CCC+80CCD(1)"
        Me.sprTransDetails_Sheet1.Columns.Get(28).Width = 78.0!
        Me.sprTransDetails_Sheet1.Columns.Get(29).AllowAutoFilter = True
        NumberCellType21.DecimalPlaces = 2
        NumberCellType21.MaximumValue = 9999999999.99
        NumberCellType21.MinimumValue = -9999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(29).CellType = NumberCellType21
        Me.sprTransDetails_Sheet1.Columns.Get(29).Label = "Other Ded. Chap-VA"
        Me.sprTransDetails_Sheet1.Columns.Get(29).Width = 95.0!
        NumberCellType22.DecimalPlaces = 2
        NumberCellType22.MaximumValue = 999999999999.99
        NumberCellType22.MinimumValue = -9999999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(30).CellType = NumberCellType22
        Me.sprTransDetails_Sheet1.Columns.Get(30).Label = "Total Chap VI-A Ded."
        Me.sprTransDetails_Sheet1.Columns.Get(30).Width = 75.0!
        Me.sprTransDetails_Sheet1.Columns.Get(31).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(31).AllowAutoSort = True
        NumberCellType23.DecimalPlaces = 2
        NumberCellType23.MaximumValue = 99999999999.99
        NumberCellType23.MinimumValue = -9999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(31).CellType = NumberCellType23
        Me.sprTransDetails_Sheet1.Columns.Get(31).Label = "Total Taxable Income"
        Me.sprTransDetails_Sheet1.Columns.Get(31).Width = 110.0!
        NumberCellType24.DecimalPlaces = 2
        NumberCellType24.MaximumValue = 999999999999.99
        NumberCellType24.MinimumValue = -999999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(32).CellType = NumberCellType24
        Me.sprTransDetails_Sheet1.Columns.Get(32).Label = "Tax on Income"
        Me.sprTransDetails_Sheet1.Columns.Get(32).Locked = False
        NumberCellType25.DecimalPlaces = 2
        NumberCellType25.MaximumValue = 99999999999.99
        NumberCellType25.MinimumValue = -99999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(33).CellType = NumberCellType25
        Me.sprTransDetails_Sheet1.Columns.Get(33).Label = "Rebate u/s 87A"
        Me.sprTransDetails_Sheet1.Columns.Get(33).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(33).Width = 69.0!
        NumberCellType26.MaximumValue = 999999999999.99
        NumberCellType26.MinimumValue = -99999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(34).CellType = NumberCellType26
        Me.sprTransDetails_Sheet1.Columns.Get(34).Label = "Surcharge"
        Me.sprTransDetails_Sheet1.Columns.Get(34).Locked = False
        NumberCellType27.MaximumValue = 999999999999.99
        NumberCellType27.MinimumValue = -99999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(35).CellType = NumberCellType27
        Me.sprTransDetails_Sheet1.Columns.Get(35).Label = "Health & Edu. Ces"
        Me.sprTransDetails_Sheet1.Columns.Get(35).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(35).Width = 66.0!
        NumberCellType28.DecimalPlaces = 2
        NumberCellType28.MaximumValue = 999999999999.99
        NumberCellType28.MinimumValue = -999999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(36).CellType = NumberCellType28
        Me.sprTransDetails_Sheet1.Columns.Get(36).Label = "Relief u/s 89"
        Me.sprTransDetails_Sheet1.Columns.Get(36).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(36).Width = 67.0!
        NumberCellType29.DecimalPlaces = 2
        NumberCellType29.MaximumValue = 999999999999.99
        NumberCellType29.MinimumValue = -999999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(37).CellType = NumberCellType29
        Me.sprTransDetails_Sheet1.Columns.Get(37).Label = "Net Tax Liability"
        Me.sprTransDetails_Sheet1.Columns.Get(37).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(37).Width = 73.0!
        NumberCellType30.DecimalPlaces = 2
        NumberCellType30.MaximumValue = 999999999999.99
        NumberCellType30.MinimumValue = -99999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(38).CellType = NumberCellType30
        Me.sprTransDetails_Sheet1.Columns.Get(38).Label = "TDS Current Employer"
        Me.sprTransDetails_Sheet1.Columns.Get(38).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(38).Width = 70.0!
        NumberCellType31.DecimalPlaces = 2
        NumberCellType31.MaximumValue = 999999999999.99
        NumberCellType31.MinimumValue = -9999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(39).CellType = NumberCellType31
        Me.sprTransDetails_Sheet1.Columns.Get(39).Label = "TDS Prev. Employer"
        Me.sprTransDetails_Sheet1.Columns.Get(39).Locked = False
        NumberCellType32.DecimalPlaces = 2
        NumberCellType32.MaximumValue = 999999999999.99
        NumberCellType32.MinimumValue = -99999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(40).CellType = NumberCellType32
        Me.sprTransDetails_Sheet1.Columns.Get(40).Label = "Total TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(40).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(41).AllowAutoFilter = True
        NumberCellType33.DecimalPlaces = 2
        NumberCellType33.MaximumValue = 99999999999.99
        NumberCellType33.MinimumValue = -99999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(41).CellType = NumberCellType33
        Me.sprTransDetails_Sheet1.Columns.Get(41).Label = "Excess/ Short Fall"
        Me.sprTransDetails_Sheet1.Columns.Get(41).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(41).Width = 76.0!
        Me.sprTransDetails_Sheet1.Columns.Get(42).CellType = TextCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(42).Label = "Deducted at Higher Rate"
        Me.sprTransDetails_Sheet1.Columns.Get(42).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(42).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(43).CellType = TextCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(43).Label = "Sal Det Rec No."
        Me.sprTransDetails_Sheet1.Columns.Get(44).CellType = TextCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(44).Label = "Whether house rent allowance claim (aggregate payment) exceeds rupees one lakh duri" &
    "ng previous year"
        Me.sprTransDetails_Sheet1.Columns.Get(44).Width = 111.0!
        Me.sprTransDetails_Sheet1.Columns.Get(45).CellType = TextCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(45).Label = "PAN of Landlord 1"
        Me.sprTransDetails_Sheet1.Columns.Get(45).Width = 83.0!
        Me.sprTransDetails_Sheet1.Columns.Get(46).Label = "Name of Landlord 1"
        Me.sprTransDetails_Sheet1.Columns.Get(46).Width = 138.0!
        Me.sprTransDetails_Sheet1.Columns.Get(47).CellType = TextCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(47).Label = "PAN of Landlord 2"
        Me.sprTransDetails_Sheet1.Columns.Get(47).Width = 83.0!
        Me.sprTransDetails_Sheet1.Columns.Get(48).Label = "Name of Landlord 2"
        Me.sprTransDetails_Sheet1.Columns.Get(48).Width = 138.0!
        Me.sprTransDetails_Sheet1.Columns.Get(49).CellType = TextCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(49).Label = "PAN of Landlord 3"
        Me.sprTransDetails_Sheet1.Columns.Get(49).Width = 83.0!
        Me.sprTransDetails_Sheet1.Columns.Get(50).Label = "Name of Landlord 3"
        Me.sprTransDetails_Sheet1.Columns.Get(50).Width = 138.0!
        Me.sprTransDetails_Sheet1.Columns.Get(51).CellType = TextCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(51).Label = "PAN of Landlord 4"
        Me.sprTransDetails_Sheet1.Columns.Get(51).Width = 83.0!
        Me.sprTransDetails_Sheet1.Columns.Get(52).Label = "Name of Landlord 4"
        Me.sprTransDetails_Sheet1.Columns.Get(52).Width = 138.0!
        Me.sprTransDetails_Sheet1.Columns.Get(53).CellType = TextCellType13
        Me.sprTransDetails_Sheet1.Columns.Get(53).Label = "Whether Interest paid  to the lender under the head Income from house property"
        Me.sprTransDetails_Sheet1.Columns.Get(53).Width = 97.0!
        Me.sprTransDetails_Sheet1.Columns.Get(54).CellType = TextCellType14
        Me.sprTransDetails_Sheet1.Columns.Get(54).Label = "In case of deduction of interest under the head income from house property - PAN of" &
    " lender 1"
        Me.sprTransDetails_Sheet1.Columns.Get(54).Width = 102.0!
        Me.sprTransDetails_Sheet1.Columns.Get(55).CellType = TextCellType15
        Me.sprTransDetails_Sheet1.Columns.Get(55).Label = "In case of deduction of interest under the head income from house property - Name o" &
    "f lender 1"
        Me.sprTransDetails_Sheet1.Columns.Get(55).Width = 104.0!
        Me.sprTransDetails_Sheet1.Columns.Get(56).CellType = TextCellType16
        Me.sprTransDetails_Sheet1.Columns.Get(56).Label = "In case of deduction of interest under the head income from house property - PAN of" &
    " lender 2"
        Me.sprTransDetails_Sheet1.Columns.Get(56).Width = 102.0!
        Me.sprTransDetails_Sheet1.Columns.Get(57).CellType = TextCellType17
        Me.sprTransDetails_Sheet1.Columns.Get(57).Label = "In case of deduction of interest under the head income from house property - Name o" &
    "f lender 2"
        Me.sprTransDetails_Sheet1.Columns.Get(57).Width = 104.0!
        Me.sprTransDetails_Sheet1.Columns.Get(58).CellType = TextCellType18
        Me.sprTransDetails_Sheet1.Columns.Get(58).Label = "In case of deduction of interest under the head income from house property - PAN of" &
    " lender 3"
        Me.sprTransDetails_Sheet1.Columns.Get(58).Width = 102.0!
        Me.sprTransDetails_Sheet1.Columns.Get(59).CellType = TextCellType19
        Me.sprTransDetails_Sheet1.Columns.Get(59).Label = "In case of deduction of interest under the head income from house property - Name o" &
    "f lender 3"
        Me.sprTransDetails_Sheet1.Columns.Get(59).Width = 104.0!
        Me.sprTransDetails_Sheet1.Columns.Get(60).CellType = TextCellType20
        Me.sprTransDetails_Sheet1.Columns.Get(60).Label = "In case of deduction of interest under the head income from house property - PAN of" &
    " lender 4"
        Me.sprTransDetails_Sheet1.Columns.Get(60).Width = 102.0!
        Me.sprTransDetails_Sheet1.Columns.Get(61).CellType = TextCellType21
        Me.sprTransDetails_Sheet1.Columns.Get(61).Label = "In case of deduction of interest under the head income from house property - Name o" &
    "f lender 4"
        Me.sprTransDetails_Sheet1.Columns.Get(61).Width = 104.0!
        Me.sprTransDetails_Sheet1.Columns.Get(62).CellType = TextCellType22
        Me.sprTransDetails_Sheet1.Columns.Get(62).Label = "Whether contributions paid by the trustees of an approved superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(62).Width = 104.0!
        Me.sprTransDetails_Sheet1.Columns.Get(63).CellType = TextCellType23
        Me.sprTransDetails_Sheet1.Columns.Get(63).Label = "Name of the superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(63).Width = 151.0!
        Me.sprTransDetails_Sheet1.Columns.Get(64).CellType = TextCellType24
        Me.sprTransDetails_Sheet1.Columns.Get(64).Label = "Date from which the employee has contributed to the superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(64).Width = 92.0!
        Me.sprTransDetails_Sheet1.Columns.Get(65).CellType = TextCellType25
        Me.sprTransDetails_Sheet1.Columns.Get(65).Label = "Date to which the employee has contributed to the superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(65).Width = 87.0!
        NumberCellType34.DecimalPlaces = 2
        NumberCellType34.MaximumValue = 9999999999.99
        NumberCellType34.MinimumValue = CType(0, Long)
        Me.sprTransDetails_Sheet1.Columns.Get(66).CellType = NumberCellType34
        Me.sprTransDetails_Sheet1.Columns.Get(66).Label = "The amount of contribution repaid on account of principal and interest from superan" &
    "nuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(66).Width = 106.0!
        NumberCellType35.DecimalPlaces = 4
        NumberCellType35.MaximumValue = 99.99
        NumberCellType35.MinimumValue = CType(0, Long)
        Me.sprTransDetails_Sheet1.Columns.Get(67).CellType = NumberCellType35
        Me.sprTransDetails_Sheet1.Columns.Get(67).Label = "The average rate of deduction of tax during the preceding three years"
        Me.sprTransDetails_Sheet1.Columns.Get(67).Width = 97.0!
        NumberCellType36.DecimalPlaces = 2
        NumberCellType36.MaximumValue = 9999999999.99
        NumberCellType36.MinimumValue = CType(0, Long)
        Me.sprTransDetails_Sheet1.Columns.Get(68).CellType = NumberCellType36
        Me.sprTransDetails_Sheet1.Columns.Get(68).Label = "The amount of tax deducted on repayment of superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(68).Width = 88.0!
        NumberCellType37.DecimalPlaces = 2
        NumberCellType37.MaximumValue = 999999999.99
        Me.sprTransDetails_Sheet1.Columns.Get(69).CellType = NumberCellType37
        Me.sprTransDetails_Sheet1.Columns.Get(69).Label = "Gross total income including contribution repaid on account of principal and interest" &
    " from superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(69).Width = 114.0!
        Me.sprTransDetails_Sheet1.Columns.Get(72).Label = "Amount reported as per section 192(2B), of other tax deducted at source or tax collect" &
    "ed at source, other than previous employer"
        Me.sprTransDetails_Sheet1.Columns.Get(72).Width = 86.0!
        Me.sprTransDetails_Sheet1.Columns.Get(73).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(73).Label = "Error Flag"
        Me.sprTransDetails_Sheet1.DataAutoCellTypes = False
        Me.sprTransDetails_Sheet1.DataAutoHeadings = False
        Me.sprTransDetails_Sheet1.DataAutoSizeColumns = False
        Me.sprTransDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprTransDetails_Sheet1.Protect = False
        Me.sprTransDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprTransDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprTransDetails_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprTransDetails_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprTransDetails_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprTransDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprTransDetails_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprTransDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblReturnType
        '
        Me.lblReturnType.AutoSize = True
        Me.lblReturnType.BackColor = System.Drawing.Color.Transparent
        Me.lblReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblReturnType.Location = New System.Drawing.Point(564, 41)
        Me.lblReturnType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReturnType.Name = "lblReturnType"
        Me.lblReturnType.Size = New System.Drawing.Size(66, 18)
        Me.lblReturnType.TabIndex = 93
        Me.lblReturnType.Text = "Original"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.sprEntry)
        Me.Panel2.Location = New System.Drawing.Point(0, 76)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1319, 472)
        Me.Panel2.TabIndex = 92
        '
        'sprEntry
        '
        Me.sprEntry.About = "3.0.2004.2005"
        Me.sprEntry.AccessibleDescription = "sprEntry, Sheet1, Row 0, Column 0, Employee Name"
        Me.sprEntry.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry.BackgroundImage = CType(resources.GetObject("sprEntry.BackgroundImage"), System.Drawing.Image)
        Me.sprEntry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEntry.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprEntry.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprEntry.EditModeReplace = True
        Me.sprEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprEntry.Location = New System.Drawing.Point(4, 4)
        Me.sprEntry.Margin = New System.Windows.Forms.Padding(4)
        Me.sprEntry.Name = "sprEntry"
        Me.sprEntry.RetainSelectionBlock = False
        Me.sprEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEntry.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEntry_Sheet1})
        Me.sprEntry.Size = New System.Drawing.Size(1311, 464)
        Me.sprEntry.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEntry.TextTipAppearance = TipAppearance2
        Me.sprEntry.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprEntry.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FillSalaryAmtFromAllQtrToolStripMenuItem, Me.FillTDSAmtFromAllQtrtToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(259, 52)
        '
        'FillSalaryAmtFromAllQtrToolStripMenuItem
        '
        Me.FillSalaryAmtFromAllQtrToolStripMenuItem.Name = "FillSalaryAmtFromAllQtrToolStripMenuItem"
        Me.FillSalaryAmtFromAllQtrToolStripMenuItem.Size = New System.Drawing.Size(258, 24)
        Me.FillSalaryAmtFromAllQtrToolStripMenuItem.Text = "Fill Salary Amt From All Qtr"
        '
        'FillTDSAmtFromAllQtrtToolStripMenuItem
        '
        Me.FillTDSAmtFromAllQtrtToolStripMenuItem.Name = "FillTDSAmtFromAllQtrtToolStripMenuItem"
        Me.FillTDSAmtFromAllQtrtToolStripMenuItem.Size = New System.Drawing.Size(258, 24)
        Me.FillTDSAmtFromAllQtrtToolStripMenuItem.Text = "Fill TDS Amt From All Qtr"
        '
        'sprEntry_Sheet1
        '
        Me.sprEntry_Sheet1.Reset()
        Me.sprEntry_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEntry_Sheet1.ColumnCount = 10
        Me.sprEntry_Sheet1.RowCount = 17
        Me.sprEntry_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 0).Value = "Employee Name"
        Me.sprEntry_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprEntry_Sheet1.Cells.Get(0, 1).CellType = ComboBoxCellType1
        Me.sprEntry_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Value = "HRA u/s 10(13A)"
        Me.sprEntry_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.White
        NumberCellType38.DecimalPlaces = 2
        NumberCellType38.MaximumValue = 99999999999.99
        NumberCellType38.MinimumValue = CType(0, Long)
        NumberCellType38.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(0, 3).CellType = NumberCellType38
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Value = "Surcharge"
        Me.sprEntry_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.White
        NumberCellType39.DecimalPlaces = 2
        NumberCellType39.MaximumValue = 99999999999.99
        NumberCellType39.MinimumValue = -99999999999.99
        NumberCellType39.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(0, 5).CellType = NumberCellType39
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(0, 6).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 6).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Value = "PAN of Landlord4"
        Me.sprEntry_Sheet1.Cells.Get(0, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType2.Editable = True
        ComboBoxCellType2.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        ComboBoxCellType2.ListWidth = 0
        Me.sprEntry_Sheet1.Cells.Get(0, 7).CellType = ComboBoxCellType2
        Me.sprEntry_Sheet1.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 8).Value = "Name of the superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(0, 9).BackColor = System.Drawing.Color.White
        TextCellType26.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(0, 9).CellType = TextCellType26
        Me.sprEntry_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Value = "Category"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"W-Women", "S-Senior Citizon", "G-Other", "O-Super Senior Citizen"}
        Me.sprEntry_Sheet1.Cells.Get(1, 1).CellType = ComboBoxCellType3
        Me.sprEntry_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 2).CellType = TextCellType27
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Value = "Other Exemption u/s 10"
        Me.sprEntry_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.White
        NumberCellType40.DecimalPlaces = 2
        NumberCellType40.MaximumValue = 99999999999.99
        NumberCellType40.MinimumValue = CType(0, Long)
        NumberCellType40.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(1, 3).CellType = NumberCellType40
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Value = "Health & Edu. Cess"
        Me.sprEntry_Sheet1.Cells.Get(1, 5).BackColor = System.Drawing.Color.White
        NumberCellType41.DecimalPlaces = 2
        NumberCellType41.MaximumValue = 99999999999.99
        NumberCellType41.MinimumValue = -99999999999.99
        NumberCellType41.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(1, 5).CellType = NumberCellType41
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(1, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 6).Value = "Name of Landlord4"
        Me.sprEntry_Sheet1.Cells.Get(1, 7).BackColor = System.Drawing.Color.White
        TextCellType28.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(1, 7).CellType = TextCellType28
        Me.sprEntry_Sheet1.Cells.Get(1, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 8).Note = "Date from which the employee has contributed to the superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(1, 8).Value = "Date from which contributed"
        Me.sprEntry_Sheet1.Cells.Get(1, 9).BackColor = System.Drawing.Color.White
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprEntry_Sheet1.Cells.Get(1, 9).CellType = MaskCellType1
        Me.sprEntry_Sheet1.Cells.Get(1, 9).Note = "Date from which the employee has contributed to the superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 0).Value = "PAN"
        Me.sprEntry_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.Transparent
        TextCellType29.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.sprEntry_Sheet1.Cells.Get(2, 1).CellType = TextCellType29
        Me.sprEntry_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 1).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 1).Note = resources.GetString("resource.Note")
        Me.sprEntry_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType30.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(2, 2).CellType = TextCellType30
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Value = "Total Exemption u/s 10"
        Me.sprEntry_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.White
        NumberCellType42.DecimalPlaces = 2
        NumberCellType42.MaximumValue = 99999999999.99
        NumberCellType42.MinimumValue = CType(0, Long)
        NumberCellType42.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(2, 3).CellType = NumberCellType42
        Me.sprEntry_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(2, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 4).Value = "Relief u/s 89"
        Me.sprEntry_Sheet1.Cells.Get(2, 5).BackColor = System.Drawing.Color.White
        NumberCellType43.DecimalPlaces = 2
        NumberCellType43.MaximumValue = 99999999999.99
        NumberCellType43.MinimumValue = -99999999999.99
        NumberCellType43.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(2, 5).CellType = NumberCellType43
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Value = CType(0.0R, Double)
        TextCellType31.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(2, 6).CellType = TextCellType31
        Me.sprEntry_Sheet1.Cells.Get(2, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 6).Note = "Whether Interest paid  to the lender under the head 'Income from house property'."
        Me.sprEntry_Sheet1.Cells.Get(2, 6).Value = "Int. paid HP Income?"
        Me.sprEntry_Sheet1.Cells.Get(2, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(2, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(2, 7).CellType = ComboBoxCellType4
        Me.sprEntry_Sheet1.Cells.Get(2, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 7).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(2, 7).Note = "Whether Interest paid  to the lender under the head 'Income from house property'."
        Me.sprEntry_Sheet1.Cells.Get(2, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Note = "Date to which the employee has contributed to the superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Value = "Date to which contributed"
        Me.sprEntry_Sheet1.Cells.Get(2, 9).BackColor = System.Drawing.Color.White
        MaskCellType2.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType2.Mask = "##/##/####"
        Me.sprEntry_Sheet1.Cells.Get(2, 9).CellType = MaskCellType2
        Me.sprEntry_Sheet1.Cells.Get(2, 9).Note = "Date to which the employee has contributed to the superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 0).Value = "Designation *"
        Me.sprEntry_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 1).CellType = TextCellType32
        Me.sprEntry_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 1).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 2).Value = "Stand. Deduction 16(ia)"
        Me.sprEntry_Sheet1.Cells.Get(3, 3).BackColor = System.Drawing.Color.White
        NumberCellType44.DecimalPlaces = 2
        NumberCellType44.MaximumValue = 50000.0R
        NumberCellType44.MinimumValue = CType(0, Long)
        Me.sprEntry_Sheet1.Cells.Get(3, 3).CellType = NumberCellType44
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(3, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 4).Value = "Net Tax Liability"
        Me.sprEntry_Sheet1.Cells.Get(3, 5).BackColor = System.Drawing.Color.White
        NumberCellType45.MaximumValue = 99999999999.99
        NumberCellType45.MinimumValue = -99999999999.99
        Me.sprEntry_Sheet1.Cells.Get(3, 5).CellType = NumberCellType45
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(3, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 6).Value = "PAN of Lender1"
        Me.sprEntry_Sheet1.Cells.Get(3, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType5.Editable = True
        ComboBoxCellType5.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        ComboBoxCellType5.ListWidth = 0
        Me.sprEntry_Sheet1.Cells.Get(3, 7).CellType = ComboBoxCellType5
        Me.sprEntry_Sheet1.Cells.Get(3, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 8).Note = "The amount of contribution repaid on account of principal and interest from superann" &
    "uation fund"
        Me.sprEntry_Sheet1.Cells.Get(3, 8).Value = "Amount of contribution Repaid"
        Me.sprEntry_Sheet1.Cells.Get(3, 9).BackColor = System.Drawing.Color.White
        NumberCellType46.DecimalPlaces = 2
        NumberCellType46.MaximumValue = 9999999999.99
        NumberCellType46.MinimumValue = CType(0, Long)
        Me.sprEntry_Sheet1.Cells.Get(3, 9).CellType = NumberCellType46
        Me.sprEntry_Sheet1.Cells.Get(3, 9).Note = "The amount of contribution repaid on account of principal and interest from superann" &
    "uation fund"
        Me.sprEntry_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Value = "Period From"
        Me.sprEntry_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.Transparent
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2015, 2, 16, 15, 7, 6, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.String
        DateTimeCellType3.TimeDefault = New Date(2015, 2, 16, 15, 7, 6, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(4, 1).CellType = DateTimeCellType3
        Me.sprEntry_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 1).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType33.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(4, 2).CellType = TextCellType33
        Me.sprEntry_Sheet1.Cells.Get(4, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 2).Value = "Entert. Tax (16(ii) )"
        Me.sprEntry_Sheet1.Cells.Get(4, 3).BackColor = System.Drawing.Color.White
        NumberCellType47.DecimalPlaces = 2
        NumberCellType47.MaximumValue = 99999999999.99
        NumberCellType47.MinimumValue = CType(0, Long)
        NumberCellType47.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(4, 3).CellType = NumberCellType47
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(4, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 4).Value = "TDS Current Emplr"
        Me.sprEntry_Sheet1.Cells.Get(4, 5).BackColor = System.Drawing.Color.White
        NumberCellType48.DecimalPlaces = 2
        NumberCellType48.MaximumValue = 99999999999999.0R
        NumberCellType48.MinimumValue = CType(0, Long)
        NumberCellType48.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(4, 5).CellType = NumberCellType48
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(4, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 6).Value = "Name of Lender1"
        Me.sprEntry_Sheet1.Cells.Get(4, 7).BackColor = System.Drawing.Color.White
        TextCellType34.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(4, 7).CellType = TextCellType34
        Me.sprEntry_Sheet1.Cells.Get(4, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 8).Note = "The average rate of deduction of tax during the preceding three years"
        Me.sprEntry_Sheet1.Cells.Get(4, 8).Value = "Average TDS Rate Last 3 Year"
        Me.sprEntry_Sheet1.Cells.Get(4, 9).BackColor = System.Drawing.Color.White
        NumberCellType49.DecimalPlaces = 4
        NumberCellType49.MaximumValue = 99.99
        NumberCellType49.MinimumValue = CType(0, Long)
        Me.sprEntry_Sheet1.Cells.Get(4, 9).CellType = NumberCellType49
        Me.sprEntry_Sheet1.Cells.Get(4, 9).Note = "The average rate of deduction of tax during the preceding three years"
        Me.sprEntry_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 0).Value = "Period To"
        Me.sprEntry_Sheet1.Cells.Get(5, 1).BackColor = System.Drawing.Color.Transparent
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2015, 2, 16, 15, 7, 40, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2015, 2, 16, 15, 7, 40, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(5, 1).CellType = DateTimeCellType4
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 2).Value = "Prof Tax (16(iii) )"
        Me.sprEntry_Sheet1.Cells.Get(5, 3).BackColor = System.Drawing.Color.White
        NumberCellType50.DecimalPlaces = 2
        NumberCellType50.MaximumValue = 99999999999.99
        NumberCellType50.MinimumValue = -99999999999.99
        NumberCellType50.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(5, 3).CellType = NumberCellType50
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(5, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 4).Value = "TDS Previous Emplr"
        Me.sprEntry_Sheet1.Cells.Get(5, 5).BackColor = System.Drawing.Color.White
        NumberCellType51.DecimalPlaces = 2
        NumberCellType51.MaximumValue = 99999999999999.0R
        NumberCellType51.MinimumValue = CType(0, Long)
        NumberCellType51.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(5, 5).CellType = NumberCellType51
        Me.sprEntry_Sheet1.Cells.Get(5, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(5, 5).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(5, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 6).Value = "PAN of Lender2"
        Me.sprEntry_Sheet1.Cells.Get(5, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType6.Editable = True
        ComboBoxCellType6.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        ComboBoxCellType6.ListWidth = 0
        Me.sprEntry_Sheet1.Cells.Get(5, 7).CellType = ComboBoxCellType6
        Me.sprEntry_Sheet1.Cells.Get(5, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 8).Note = "The amount of tax deducted on repayment of superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(5, 8).Value = "Amount of tax deducted on repayment"
        Me.sprEntry_Sheet1.Cells.Get(5, 9).BackColor = System.Drawing.Color.White
        NumberCellType52.DecimalPlaces = 2
        NumberCellType52.MaximumValue = 9999999999.99
        NumberCellType52.MinimumValue = CType(0, Long)
        Me.sprEntry_Sheet1.Cells.Get(5, 9).CellType = NumberCellType52
        Me.sprEntry_Sheet1.Cells.Get(5, 9).Note = "The amount of tax deducted on repayment of superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(6, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 0).Value = "Gross Salary as per in17(1)"
        Me.sprEntry_Sheet1.Cells.Get(6, 1).BackColor = System.Drawing.Color.White
        NumberCellType53.DecimalPlaces = 2
        NumberCellType53.MaximumValue = 99999999999.99
        NumberCellType53.MinimumValue = -99999999999.99
        NumberCellType53.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(6, 1).CellType = NumberCellType53
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(6, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 2).Value = "Total Salary Income"
        Me.sprEntry_Sheet1.Cells.Get(6, 3).BackColor = System.Drawing.Color.White
        NumberCellType54.DecimalPlaces = 2
        NumberCellType54.MaximumValue = 99999999999.99
        NumberCellType54.MinimumValue = -99999999999.99
        NumberCellType54.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(6, 3).CellType = NumberCellType54
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(6, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 4).Value = "Total TDS"
        Me.sprEntry_Sheet1.Cells.Get(6, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType55.DecimalPlaces = 2
        NumberCellType55.MaximumValue = 99999999999999.0R
        NumberCellType55.MinimumValue = CType(0, Long)
        NumberCellType55.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(6, 5).CellType = NumberCellType55
        Me.sprEntry_Sheet1.Cells.Get(6, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 5).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(6, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 6).Value = "Name of Lender2"
        Me.sprEntry_Sheet1.Cells.Get(6, 7).BackColor = System.Drawing.Color.White
        TextCellType35.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(6, 7).CellType = TextCellType35
        Me.sprEntry_Sheet1.Cells.Get(6, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 8).Note = "Gross total income including contribution repaid on account of principal and interes" &
    "t from superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(6, 8).Value = "Gross total including contribution repaid"
        NumberCellType56.DecimalPlaces = 2
        NumberCellType56.MaximumValue = 9999999999.99
        NumberCellType56.MinimumValue = -999999999.99
        Me.sprEntry_Sheet1.Cells.Get(6, 9).CellType = NumberCellType56
        Me.sprEntry_Sheet1.Cells.Get(6, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 9).Note = "Gross total income including contribution repaid on account of principal and interes" &
    "t from superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(7, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 0).Value = "Perquisites u/s 17(2)"
        Me.sprEntry_Sheet1.Cells.Get(7, 1).BackColor = System.Drawing.Color.White
        NumberCellType57.DecimalPlaces = 2
        NumberCellType57.MaximumValue = 99999999999.99
        NumberCellType57.MinimumValue = -99999999999.99
        NumberCellType57.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(7, 1).CellType = NumberCellType57
        Me.sprEntry_Sheet1.Cells.Get(7, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(7, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 2).Note = "Income (including admissible loss from Income (including admissible loss from house p" &
    "roperty) under any head other than income under the head ""salaries"" offered for TDS" &
    " [section 192 (2B)]"
        Me.sprEntry_Sheet1.Cells.Get(7, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(7, 2).Value = "House Property Income"
        Me.sprEntry_Sheet1.Cells.Get(7, 3).BackColor = System.Drawing.Color.White
        NumberCellType58.DecimalPlaces = 2
        NumberCellType58.MaximumValue = 99999999999.99
        NumberCellType58.MinimumValue = -99999999999.99
        NumberCellType58.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(7, 3).CellType = NumberCellType58
        Me.sprEntry_Sheet1.Cells.Get(7, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 3).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(7, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(7, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 4).Value = "Excess (-)/ Shortfall(+)"
        Me.sprEntry_Sheet1.Cells.Get(7, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType59.DecimalPlaces = 2
        NumberCellType59.MaximumValue = 99999999999999.0R
        NumberCellType59.MinimumValue = -9999999999999.0R
        NumberCellType59.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(7, 5).CellType = NumberCellType59
        Me.sprEntry_Sheet1.Cells.Get(7, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(7, 5).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(7, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 6).Value = "PAN of Lender3"
        Me.sprEntry_Sheet1.Cells.Get(7, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType7.Editable = True
        ComboBoxCellType7.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        ComboBoxCellType7.ListWidth = 0
        Me.sprEntry_Sheet1.Cells.Get(7, 7).CellType = ComboBoxCellType7
        Me.sprEntry_Sheet1.Cells.Get(7, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 8).Value = "PANFlag"
        Me.sprEntry_Sheet1.Cells.Get(7, 9).CellType = TextCellType36
        Me.sprEntry_Sheet1.Cells.Get(7, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 0).Value = "Profit in Lieu of  Sal u/s 17(3)"
        Me.sprEntry_Sheet1.Cells.Get(8, 1).BackColor = System.Drawing.Color.White
        NumberCellType60.DecimalPlaces = 2
        NumberCellType60.MaximumValue = 99999999999.99
        NumberCellType60.MinimumValue = -99999999999.99
        NumberCellType60.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(8, 1).CellType = NumberCellType60
        Me.sprEntry_Sheet1.Cells.Get(8, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(8, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(8, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(8, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(8, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 2).Note = "Income under the head other sources offered for TDS [section 192 (2B)]"
        Me.sprEntry_Sheet1.Cells.Get(8, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(8, 2).Value = "Other Income"
        Me.sprEntry_Sheet1.Cells.Get(8, 3).BackColor = System.Drawing.Color.White
        NumberCellType61.DecimalPlaces = 2
        NumberCellType61.MaximumValue = 99999999999.99
        NumberCellType61.MinimumValue = -99999999999.99
        NumberCellType61.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(8, 3).CellType = NumberCellType61
        Me.sprEntry_Sheet1.Cells.Get(8, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(8, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(8, 3).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(8, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(8, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 4).Value = "TDS @ Higher Rate"
        Me.sprEntry_Sheet1.Cells.Get(8, 5).BackColor = System.Drawing.Color.White
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.Items = New String() {"Yes", "No"}
        Me.sprEntry_Sheet1.Cells.Get(8, 5).CellType = ComboBoxCellType8
        Me.sprEntry_Sheet1.Cells.Get(8, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(8, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(8, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 6).Value = "Name of Lender3"
        Me.sprEntry_Sheet1.Cells.Get(8, 7).BackColor = System.Drawing.Color.White
        TextCellType37.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(8, 7).CellType = TextCellType37
        Me.sprEntry_Sheet1.Cells.Get(8, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(8, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(8, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 8).Value = "PAN Counter"
        Me.sprEntry_Sheet1.Cells.Get(8, 9).CellType = TextCellType38
        Me.sprEntry_Sheet1.Cells.Get(8, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 0).Value = "Curr. Emplr Taxable Amt"
        NumberCellType62.DecimalPlaces = 2
        NumberCellType62.MaximumValue = 99999999999.99
        NumberCellType62.MinimumValue = -99999999999.99
        NumberCellType62.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(9, 1).CellType = NumberCellType62
        Me.sprEntry_Sheet1.Cells.Get(9, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(9, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(9, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(9, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(9, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(9, 2).Value = "Gross Total Income"
        Me.sprEntry_Sheet1.Cells.Get(9, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType63.DecimalPlaces = 2
        NumberCellType63.MaximumValue = 99999999999.99
        NumberCellType63.MinimumValue = -99999999999.99
        NumberCellType63.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(9, 3).CellType = NumberCellType63
        Me.sprEntry_Sheet1.Cells.Get(9, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(9, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(9, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(9, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 4).Note = "Whether house rent allowance claim (aggregate payment) exceeds rupees one lakh during" &
    " previous year"
        Me.sprEntry_Sheet1.Cells.Get(9, 4).Value = "HRA  Claimed > 1 Lakh ?"
        Me.sprEntry_Sheet1.Cells.Get(9, 5).BackColor = System.Drawing.Color.White
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(9, 5).CellType = ComboBoxCellType9
        Me.sprEntry_Sheet1.Cells.Get(9, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(9, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(9, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(9, 5).Note = "Whether house rent allowance claim (aggregate payment) exceeds rupees one lakh during" &
    " previous year"
        Me.sprEntry_Sheet1.Cells.Get(9, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 6).Value = "PAN of Lender4"
        Me.sprEntry_Sheet1.Cells.Get(9, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType10.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType10.Editable = True
        ComboBoxCellType10.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        ComboBoxCellType10.ListWidth = 0
        Me.sprEntry_Sheet1.Cells.Get(9, 7).CellType = ComboBoxCellType10
        Me.sprEntry_Sheet1.Cells.Get(9, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(9, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(9, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 8).Value = "Last Gross Total Income"
        NumberCellType64.DecimalPlaces = 2
        NumberCellType64.MaximumValue = 999999999999.99
        NumberCellType64.MinimumValue = -9999999999999.0R
        Me.sprEntry_Sheet1.Cells.Get(9, 9).CellType = NumberCellType64
        Me.sprEntry_Sheet1.Cells.Get(9, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 0).Value = "Prev. Emplr Taxable Amt"
        Me.sprEntry_Sheet1.Cells.Get(10, 1).BackColor = System.Drawing.Color.White
        NumberCellType65.DecimalPlaces = 2
        NumberCellType65.MaximumValue = 99999999999.99
        NumberCellType65.MinimumValue = -99999999999.99
        NumberCellType65.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(10, 1).CellType = NumberCellType65
        Me.sprEntry_Sheet1.Cells.Get(10, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(10, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(10, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(10, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 2).Note = "80CCE : Aggregate Deduction u/s 80C, 80CCC and 80CCD(1) sould not exceed 150000"
        Me.sprEntry_Sheet1.Cells.Get(10, 2).Value = "80C+80CCC+80CCD(1)"
        Me.sprEntry_Sheet1.Cells.Get(10, 3).BackColor = System.Drawing.Color.White
        NumberCellType66.DecimalPlaces = 2
        NumberCellType66.MaximumValue = 150000.0R
        NumberCellType66.MinimumValue = CType(0, Long)
        NumberCellType66.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(10, 3).CellType = NumberCellType66
        Me.sprEntry_Sheet1.Cells.Get(10, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(10, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(10, 3).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(10, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(10, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 4).Value = "PAN of Landlord1"
        Me.sprEntry_Sheet1.Cells.Get(10, 5).BackColor = System.Drawing.Color.White
        ComboBoxCellType11.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType11.Editable = True
        ComboBoxCellType11.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        ComboBoxCellType11.ListWidth = 0
        Me.sprEntry_Sheet1.Cells.Get(10, 5).CellType = ComboBoxCellType11
        Me.sprEntry_Sheet1.Cells.Get(10, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(10, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(10, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(10, 5).Value = ""
        Me.sprEntry_Sheet1.Cells.Get(10, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 6).Value = "Name of Lender4"
        Me.sprEntry_Sheet1.Cells.Get(10, 7).BackColor = System.Drawing.Color.White
        TextCellType39.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(10, 7).CellType = TextCellType39
        Me.sprEntry_Sheet1.Cells.Get(10, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(10, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(10, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 8).Value = "SalDetRecNo"
        Me.sprEntry_Sheet1.Cells.Get(10, 9).CellType = TextCellType40
        Me.sprEntry_Sheet1.Cells.Get(10, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 0).Value = "Total Amount of Salary"
        Me.sprEntry_Sheet1.Cells.Get(11, 1).BackColor = System.Drawing.Color.White
        NumberCellType67.DecimalPlaces = 2
        NumberCellType67.MaximumValue = 99999999999.99
        NumberCellType67.MinimumValue = -99999999999.99
        NumberCellType67.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(11, 1).CellType = NumberCellType67
        Me.sprEntry_Sheet1.Cells.Get(11, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(11, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(11, 1).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(11, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 2).Value = "Ded. Other Chapter VI-A"
        Me.sprEntry_Sheet1.Cells.Get(11, 3).BackColor = System.Drawing.Color.White
        NumberCellType68.DecimalPlaces = 2
        NumberCellType68.MaximumValue = 9999999999.0R
        NumberCellType68.MinimumValue = CType(0, Long)
        NumberCellType68.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(11, 3).CellType = NumberCellType68
        Me.sprEntry_Sheet1.Cells.Get(11, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(11, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(11, 3).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(11, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(11, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(11, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(11, 4).Value = "Name of Landlord1"
        Me.sprEntry_Sheet1.Cells.Get(11, 5).BackColor = System.Drawing.Color.White
        TextCellType41.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(11, 5).CellType = TextCellType41
        Me.sprEntry_Sheet1.Cells.Get(11, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(11, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(11, 5).Locked = False
        TextCellType42.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(11, 6).CellType = TextCellType42
        Me.sprEntry_Sheet1.Cells.Get(11, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 6).Note = "Whether contributions paid by the trustees of an approved superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(11, 6).RowSpan = 3
        Me.sprEntry_Sheet1.Cells.Get(11, 6).Value = "Contributions paid by trustees of an approved superannuation fund ?"
        Me.sprEntry_Sheet1.Cells.Get(11, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType12.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType12.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(11, 7).CellType = ComboBoxCellType12
        Me.sprEntry_Sheet1.Cells.Get(11, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(11, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(11, 7).Note = "Whether contributions paid by the trustees of an approved superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(11, 7).RowSpan = 3
        Me.sprEntry_Sheet1.Cells.Get(11, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprEntry_Sheet1.Cells.Get(11, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 8).Value = "Transaction ID"
        Me.sprEntry_Sheet1.Cells.Get(11, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(12, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(12, 0).Value = "Travel concession u/s 10(5)"
        Me.sprEntry_Sheet1.Cells.Get(12, 1).BackColor = System.Drawing.Color.White
        NumberCellType69.DecimalPlaces = 2
        NumberCellType69.MaximumValue = 99999999999.99
        NumberCellType69.MinimumValue = CType(0, Long)
        NumberCellType69.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(12, 1).CellType = NumberCellType69
        Me.sprEntry_Sheet1.Cells.Get(12, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(12, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(12, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(12, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(12, 2).CellType = TextCellType43
        Me.sprEntry_Sheet1.Cells.Get(12, 2).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(12, 2).Value = "Total Chap VI-A Ded."
        Me.sprEntry_Sheet1.Cells.Get(12, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType70.DecimalPlaces = 2
        NumberCellType70.MaximumValue = 99999999999.99
        NumberCellType70.MinimumValue = -99999999999.99
        NumberCellType70.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(12, 3).CellType = NumberCellType70
        Me.sprEntry_Sheet1.Cells.Get(12, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(12, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(12, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(12, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(12, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(12, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(12, 4).Value = "PAN of Landlord2"
        Me.sprEntry_Sheet1.Cells.Get(12, 5).BackColor = System.Drawing.Color.White
        ComboBoxCellType13.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType13.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType13.Editable = True
        ComboBoxCellType13.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        ComboBoxCellType13.ListWidth = 0
        Me.sprEntry_Sheet1.Cells.Get(12, 5).CellType = ComboBoxCellType13
        Me.sprEntry_Sheet1.Cells.Get(12, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(12, 5).ForeColor = System.Drawing.Color.Purple
        TextCellType44.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(12, 6).CellType = TextCellType44
        Me.sprEntry_Sheet1.Cells.Get(12, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(12, 6).Note = "Whether contributions paid by the trustees of an approved superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(12, 6).Value = "Contributions paid by trustees of an approved superannuation fund ?"
        Me.sprEntry_Sheet1.Cells.Get(12, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType14.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType14.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(12, 7).CellType = ComboBoxCellType14
        Me.sprEntry_Sheet1.Cells.Get(12, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(12, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(12, 7).Note = "Whether contributions paid by the trustees of an approved superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(12, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprEntry_Sheet1.Cells.Get(12, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(12, 8).Value = "Bhanch"
        Me.sprEntry_Sheet1.Cells.Get(13, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(13, 0).Value = "Gratuity u/s 10(10)"
        Me.sprEntry_Sheet1.Cells.Get(13, 1).BackColor = System.Drawing.Color.White
        NumberCellType71.DecimalPlaces = 2
        NumberCellType71.MaximumValue = 99999999999.99
        NumberCellType71.MinimumValue = CType(0, Long)
        NumberCellType71.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(13, 1).CellType = NumberCellType71
        Me.sprEntry_Sheet1.Cells.Get(13, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(13, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(13, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(13, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(13, 2).Value = "Total Taxable Income"
        Me.sprEntry_Sheet1.Cells.Get(13, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType72.DecimalPlaces = 2
        NumberCellType72.MaximumValue = 99999999999.99
        NumberCellType72.MinimumValue = -99999999999.99
        NumberCellType72.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(13, 3).CellType = NumberCellType72
        Me.sprEntry_Sheet1.Cells.Get(13, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(13, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(13, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(13, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(13, 4).Value = "Name of Landlord2"
        Me.sprEntry_Sheet1.Cells.Get(13, 5).BackColor = System.Drawing.Color.White
        TextCellType45.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(13, 5).CellType = TextCellType45
        Me.sprEntry_Sheet1.Cells.Get(13, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(13, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(13, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(13, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(14, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(14, 0).Value = "Commuted Pension u/s 10(10A)"
        Me.sprEntry_Sheet1.Cells.Get(14, 1).BackColor = System.Drawing.Color.White
        NumberCellType73.DecimalPlaces = 2
        NumberCellType73.MaximumValue = 99999999999.99
        NumberCellType73.MinimumValue = CType(0, Long)
        NumberCellType73.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(14, 1).CellType = NumberCellType73
        Me.sprEntry_Sheet1.Cells.Get(14, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(14, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(14, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(14, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(14, 2).Value = "Tax on Income"
        Me.sprEntry_Sheet1.Cells.Get(14, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType74.DecimalPlaces = 2
        NumberCellType74.MaximumValue = 99999999999.99
        NumberCellType74.MinimumValue = -99999999999.99
        NumberCellType74.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(14, 3).CellType = NumberCellType74
        Me.sprEntry_Sheet1.Cells.Get(14, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(14, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(14, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(14, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(14, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(14, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(14, 4).Value = "PAN of Landlord3"
        Me.sprEntry_Sheet1.Cells.Get(14, 5).BackColor = System.Drawing.Color.White
        ComboBoxCellType15.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType15.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType15.Editable = True
        ComboBoxCellType15.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        ComboBoxCellType15.ListWidth = 0
        Me.sprEntry_Sheet1.Cells.Get(14, 5).CellType = ComboBoxCellType15
        Me.sprEntry_Sheet1.Cells.Get(14, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(14, 5).ForeColor = System.Drawing.Color.Purple
        TextCellType46.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(14, 6).CellType = TextCellType46
        Me.sprEntry_Sheet1.Cells.Get(14, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry_Sheet1.Cells.Get(14, 6).ForeColor = System.Drawing.Color.Red
        Me.sprEntry_Sheet1.Cells.Get(14, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(14, 6).Note = """Whether opting for taxation u/s 115BAC?" & Global.Microsoft.VisualBasic.ChrW(10) & "OR" & Global.Microsoft.VisualBasic.ChrW(10) & "Whether opting out " & Global.Microsoft.VisualBasic.ChrW(10) & "from taxation " & Global.Microsoft.VisualBasic.ChrW(10) & "u/s " & Global.Microsoft.VisualBasic.ChrW(10) & "115BAC(1A) (Applicable from FY 2023-24 onwards)" & Global.Microsoft.VisualBasic.ChrW(10) & "[Yes/No] ""-Deductions you will forgo under new tax regime"
        Me.sprEntry_Sheet1.Cells.Get(14, 6).RowSpan = 3
        Me.sprEntry_Sheet1.Cells.Get(14, 6).Value = """Whether opting for taxation u/s 115BAC?" & Global.Microsoft.VisualBasic.ChrW(10) & "OR" & Global.Microsoft.VisualBasic.ChrW(10) & "Whether opting out " & Global.Microsoft.VisualBasic.ChrW(10) & "from taxation " & Global.Microsoft.VisualBasic.ChrW(10) & "u/s " & Global.Microsoft.VisualBasic.ChrW(10) & "115BAC(1A) (Applicable from FY 2023-24 onwards)" & Global.Microsoft.VisualBasic.ChrW(10) & "[Yes/No] """
        Me.sprEntry_Sheet1.Cells.Get(14, 7).CellType = CheckBoxCellType1
        Me.sprEntry_Sheet1.Cells.Get(14, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(14, 7).RowSpan = 3
        Me.sprEntry_Sheet1.Cells.Get(14, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(15, 0).Value = "Leave Encashment u/s 10(10AA)"
        Me.sprEntry_Sheet1.Cells.Get(15, 1).BackColor = System.Drawing.Color.White
        NumberCellType75.DecimalPlaces = 2
        NumberCellType75.MaximumValue = 99999999999.99
        NumberCellType75.MinimumValue = CType(0, Long)
        NumberCellType75.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(15, 1).CellType = NumberCellType75
        Me.sprEntry_Sheet1.Cells.Get(15, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(15, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(15, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(15, 2).Value = "Rebate u/s 87A"
        Me.sprEntry_Sheet1.Cells.Get(15, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType76.DecimalPlaces = 2
        NumberCellType76.MaximumValue = 99999999999.99
        NumberCellType76.MinimumValue = -99999999999.99
        NumberCellType76.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(15, 3).CellType = NumberCellType76
        Me.sprEntry_Sheet1.Cells.Get(15, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(15, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(15, 3).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(15, 4).Value = "Name of Landlord3"
        Me.sprEntry_Sheet1.Cells.Get(15, 5).BackColor = System.Drawing.Color.White
        TextCellType47.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(15, 5).CellType = TextCellType47
        Me.sprEntry_Sheet1.Cells.Get(15, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(15, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(16, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry_Sheet1.Cells.Get(16, 0).ForeColor = System.Drawing.Color.Red
        Me.sprEntry_Sheet1.Cells.Get(16, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(16, 0).Note = "Applicable for statements pertains to FY 2023-24 onwards"
        Me.sprEntry_Sheet1.Cells.Get(16, 0).Value = "Other spl allown u/s 10(14)"
        Me.sprEntry_Sheet1.Cells.Get(16, 1).BackColor = System.Drawing.Color.White
        NumberCellType77.DecimalPlaces = 2
        NumberCellType77.MaximumValue = 99999999999.99
        NumberCellType77.MinimumValue = CType(0, Long)
        NumberCellType77.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(16, 1).CellType = NumberCellType77
        Me.sprEntry_Sheet1.Cells.Get(16, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(16, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(16, 1).Value = CType(0.0R, Double)
        Me.sprEntry_Sheet1.Cells.Get(16, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(16, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType78.DecimalPlaces = 2
        NumberCellType78.MaximumValue = 99999999999.99
        NumberCellType78.MinimumValue = -99999999999.99
        NumberCellType78.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignedRedWithDecimal
        Me.sprEntry_Sheet1.Cells.Get(16, 3).CellType = NumberCellType78
        Me.sprEntry_Sheet1.Cells.Get(16, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(16, 3).ForeColor = System.Drawing.Color.Purple
        TextCellType48.Multiline = True
        TextCellType48.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(16, 4).CellType = TextCellType48
        Me.sprEntry_Sheet1.Cells.Get(16, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry_Sheet1.Cells.Get(16, 4).ForeColor = System.Drawing.Color.Red
        Me.sprEntry_Sheet1.Cells.Get(16, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(16, 4).Note = "From FY 2024-25 Amount reported as per section 192(2B), of other tax deducted at so" &
    "urce or tax collected at source, other than TDS Previous Emplr"
        Me.sprEntry_Sheet1.Cells.Get(16, 4).Value = "Other TDS/TCS u/s 192(2B) other than TDS Previous Emplr"
        Me.sprEntry_Sheet1.Cells.Get(16, 5).BackColor = System.Drawing.Color.White
        NumberCellType79.DecimalPlaces = 2
        NumberCellType79.MaximumValue = 99999999999999.0R
        NumberCellType79.MinimumValue = CType(0, Long)
        Me.sprEntry_Sheet1.Cells.Get(16, 5).CellType = NumberCellType79
        Me.sprEntry_Sheet1.Cells.Get(16, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(16, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(16, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(16, 5).Value = "0.00"
        Me.sprEntry_Sheet1.Cells.Get(16, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(16, 8).Locked = True
        Me.sprEntry_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
        Me.sprEntry_Sheet1.ColumnHeader.Visible = False
        Me.sprEntry_Sheet1.Columns.Get(0).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(0).Width = 203.0!
        Me.sprEntry_Sheet1.Columns.Get(1).Width = 100.0!
        Me.sprEntry_Sheet1.Columns.Get(2).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(2).Width = 145.0!
        Me.sprEntry_Sheet1.Columns.Get(3).Width = 105.0!
        Me.sprEntry_Sheet1.Columns.Get(4).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(4).Width = 189.0!
        Me.sprEntry_Sheet1.Columns.Get(5).Width = 153.0!
        Me.sprEntry_Sheet1.Columns.Get(6).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(6).Width = 122.0!
        Me.sprEntry_Sheet1.Columns.Get(7).Locked = False
        Me.sprEntry_Sheet1.Columns.Get(7).Width = 96.0!
        Me.sprEntry_Sheet1.Columns.Get(8).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(8).Width = 226.0!
        Me.sprEntry_Sheet1.Columns.Get(9).Width = 95.0!
        Me.sprEntry_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprEntry_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        Me.sprEntry_Sheet1.LockBackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEntry_Sheet1.RowHeader.Visible = False
        Me.sprEntry_Sheet1.Rows.Default.Height = 19.0!
        Me.sprEntry_Sheet1.Rows.Get(0).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(1).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(2).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(3).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(4).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(5).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(6).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(7).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(8).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(9).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(10).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(11).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(12).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(13).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(14).Height = 21.0!
        Me.sprEntry_Sheet1.Rows.Get(16).Height = 22.0!
        Me.sprEntry_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        Me.sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(368, 9)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(358, 18)
        Me.lblDeductorName.TabIndex = 23
        Me.lblDeductorName.Text = "Demo Company"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(435, 41)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Return Type"
        Me.Label5.Visible = False
        '
        'cboBranch
        '
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(236, 11)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(123, 26)
        Me.cboBranch.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(161, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Branch"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFY.Location = New System.Drawing.Point(48, 11)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(86, 18)
        Me.lblFY.TabIndex = 15
        Me.lblFY.Text = "2014-2015"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(5, 11)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 18)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "F.Y. "
        '
        'grpSaveTransaction
        '
        Me.grpSaveTransaction.BackgroundImage = CType(resources.GetObject("grpSaveTransaction.BackgroundImage"), System.Drawing.Image)
        Me.grpSaveTransaction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpSaveTransaction.Controls.Add(Me.Label12)
        Me.grpSaveTransaction.Controls.Add(Me.Label13)
        Me.grpSaveTransaction.Controls.Add(Me.txtSave)
        Me.grpSaveTransaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSaveTransaction.Location = New System.Drawing.Point(781, 30)
        Me.grpSaveTransaction.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Name = "grpSaveTransaction"
        Me.grpSaveTransaction.Padding = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Size = New System.Drawing.Size(56, 26)
        Me.grpSaveTransaction.TabIndex = 55
        Me.grpSaveTransaction.TabStop = False
        Me.grpSaveTransaction.Text = "Save Transaction"
        Me.grpSaveTransaction.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(32, 41)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(260, 69)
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
        'frmAnnualSalaryComputationFY1819New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1432, 878)
        Me.Controls.Add(Me.grpSaveTransaction)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAnnualSalaryComputationFY1819New"
        Me.Text = "Annual Salary Details"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripSalary.ResumeLayout(False)
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSaveTransaction.ResumeLayout(False)
        Me.grpSaveTransaction.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
