Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ' The layout (InitializeComponent) is 001's client list layout, taken by link; it also creates
    ' these controls, which 006's code leaves alone.
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents LinkUpdateSW As System.Windows.Forms.LinkLabel
    Friend WithEvents PANVerifyForSelectedAssesseeSingleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicRestoreBk As System.Windows.Forms.PictureBox
    Friend WithEvents btnAutoFill As System.Windows.Forms.Button
    Friend WithEvents chkNoTAN As System.Windows.Forms.CheckBox
    Friend WithEvents mskTAD As System.Windows.Forms.MaskedTextBox
    Friend WithEvents picAutoFillAssesseeInfo As System.Windows.Forms.PictureBox
    Friend WithEvents txtITDPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtToken As System.Windows.Forms.TextBox
    Friend WithEvents txtTokenExp As System.Windows.Forms.TextBox
End Class
