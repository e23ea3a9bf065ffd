Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtContactNo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtNameOfDSC As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label41 As Label
    Friend WithEvents txtUserID As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents cboNameOfIssuingAuthority As ComboBox
    Friend WithEvents lnkRegisterTAN As LinkLabel
    Friend WithEvents Label45 As Label
    Friend WithEvents lblNA As Label
    Friend WithEvents TransferAssesseeToNewTaxProITToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HideAssesseeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnhideAssesseeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label46 As Label
    Friend WithEvents txtGSTIN As TextBox
    Friend WithEvents btnRefreshGroup As Button
    Friend WithEvents TimerAutoUpdate As Timer
    Friend WithEvents btnUpdateFreeUserProfile As Button
    Friend WithEvents bgRenewal As System.ComponentModel.BackgroundWorker
    Friend WithEvents lnkForm16MergeUtility As LinkLabel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblTPITCalc As Label
    Friend WithEvents picTPITCalc As PictureBox
    Friend WithEvents lblBSSMS As Label
    Friend WithEvents picBSSMS As PictureBox
    Friend WithEvents lblSignerDigital As Label
    Friend WithEvents picSignerDigital As PictureBox
    Friend WithEvents lblNotifier As Label
    Friend WithEvents picNotifier As PictureBox
    Friend WithEvents lblPayroll As Label
    Friend WithEvents picPayroll As PictureBox
    Friend WithEvents lblXBRL As Label
    Friend WithEvents picXBRL As PictureBox
    Friend WithEvents lblGST As Label
    Friend WithEvents picGST As PictureBox
    Friend WithEvents picIncomeTax As PictureBox
    Friend WithEvents lblIncomeTax As Label
    Friend WithEvents lnk194Q As LinkLabel
    Friend WithEvents Label44 As Label
    Friend WithEvents pnlHighlight As Panel
    Friend WithEvents lnkPaymentDetails As LinkLabel
    Friend WithEvents lblscrolltext As Label
    Friend WithEvents bgWorkAutoUpdateChrome As System.ComponentModel.BackgroundWorker
End Class
