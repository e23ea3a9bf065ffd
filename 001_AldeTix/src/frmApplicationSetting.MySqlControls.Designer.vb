Partial Class frmApplicationSetting
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpSystemReq2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblCR2008Link322 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCR2008Link642 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblOSPlatForm2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblCR2008Status2 As System.Windows.Forms.Label
    Friend WithEvents btnNewUser As System.Windows.Forms.Button
    Friend WithEvents chkFillList As System.Windows.Forms.CheckBox
    Friend WithEvents chkCloudServer As System.Windows.Forms.CheckBox
    Friend WithEvents chkMySql As System.Windows.Forms.CheckBox
    Friend WithEvents grpMySql As System.Windows.Forms.GroupBox
    Friend WithEvents btnMySQLOk As System.Windows.Forms.Button
    Friend WithEvents btnTestConnectionMySql As System.Windows.Forms.Button
    Friend WithEvents txtMySQLPort As System.Windows.Forms.TextBox
    Friend WithEvents txtMySQLPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtMySQLUserID As System.Windows.Forms.TextBox
    Friend WithEvents txtMySQLDBName As System.Windows.Forms.TextBox
    Friend WithEvents txtMySQLHost As System.Windows.Forms.TextBox
    Friend WithEvents txtMySQLConString As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtMySqlInstance As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtMySqlDumpFilePath As System.Windows.Forms.TextBox
    Friend WithEvents txtMachineNameMySql As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtSharedPathMySql As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents chkStaticIP As System.Windows.Forms.CheckBox
    Friend WithEvents btnSingleUser As System.Windows.Forms.Button
    Friend WithEvents txtpwd As System.Windows.Forms.TextBox
    Friend WithEvents chkpwd As System.Windows.Forms.CheckBox
    Friend WithEvents btnRunPatch As System.Windows.Forms.Button
End Class
