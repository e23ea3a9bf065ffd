Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF12 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF11 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF10 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF9 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF8 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF7 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF6 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF5 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF4 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF3 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF2 As System.Windows.Forms.Label
    Friend WithEvents lblCtlF1 As System.Windows.Forms.Label
    Friend WithEvents grpIndex As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cboSubGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpCIT As System.Windows.Forms.GroupBox
    Friend WithEvents grpLogin As System.Windows.Forms.GroupBox
    Friend WithEvents grpReturnStatus As System.Windows.Forms.GroupBox
    Friend WithEvents grpToolbar As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picMaster As System.Windows.Forms.PictureBox
    Friend WithEvents picMasterMouseOver As System.Windows.Forms.PictureBox
    Friend WithEvents picSetting As System.Windows.Forms.PictureBox
    Friend WithEvents picSettingMouseOver As System.Windows.Forms.PictureBox
    Friend WithEvents picDelete As System.Windows.Forms.PictureBox
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
End Class
