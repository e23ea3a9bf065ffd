Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TDSReportFor3CDToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form24QNewFY201819ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form16FY1819ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form16TRACESFY1819ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallansToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Challan281ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Challan282ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Challan285EqualizationLevyToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Challan286ToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Challan287ToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallancumReturn26QBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallancumReturn26QCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallanRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PANFormToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PANForm49AAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PANCorrectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TANFormToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TANCorrectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ITR1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AINApplicationToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form10AToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form10CCCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form10GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form10IToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form11AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormRegistrationOFFirm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormNo28AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form30ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form34AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form35NewToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form35ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form36NewToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form36ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form61ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form60NewToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
End Class
