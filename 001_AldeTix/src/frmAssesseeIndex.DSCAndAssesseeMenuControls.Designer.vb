Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents DeleteAllAssesseeFromTheDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCopyFromDeductor As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents picGTalk As System.Windows.Forms.PictureBox
    Friend WithEvents piCTwiter As System.Windows.Forms.PictureBox
    Friend WithEvents picFaceBook As System.Windows.Forms.PictureBox
    Friend WithEvents lnkNewVersionChanges As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFVUChanges As System.Windows.Forms.LinkLabel
    Friend WithEvents txtTaxPayerPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxPayerID As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents lblNoOfAssessee As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents timRotateText As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblNewVersion As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlSettingMouseOver As System.Windows.Forms.Panel
    Friend WithEvents MarkSelectedAssesseeForSMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSMSMarkForSelectedAssesseeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendSMSToSelectedAsssesseeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendSMSToAllInListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgLicensing As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents lnRenewalRequest As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOnlineFiling As System.Windows.Forms.LinkLabel
    Friend WithEvents picAutoFillAssesseeInfo As System.Windows.Forms.PictureBox
    Friend WithEvents optDSC As System.Windows.Forms.RadioButton
    Friend WithEvents cboClassOfDSC As System.Windows.Forms.ComboBox
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtNameOfAuthoritySignatory As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEmailID As System.Windows.Forms.TextBox
    Friend WithEvents txtDSCSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDesignationOfDSCHolder As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
