' SMS to the assessees in the client list (its menu; 006's test project links this file): with no
' SMS account kept, the login form asks for one, then the SMS form takes the listed assessees'
' mobile numbers and its preview lists one message for each (the SMS gateway can't be reached here).
Public Class SmsTests
    <Fact>
    Public Sub PreviewListsAMessageForEachListedAssesseeWithAMobileNumber()
        Program.Start()
        Dim n = DateTime.Now.Ticks Mod 10000
        Dim city = "SMSCITY" & n.ToString("0000")
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim list = DefaultForm("frmAssesseeIndex")
                   ' An earlier search would leave the new assessees out of the list the save selects from.
                   Field(Of TextBox)(list, "txtSearch").Text = ""
                   For Each i In {1, 2}
                       Field(Of Button)(list, "btnAdd").PerformClick()
                       Field(Of TextBox)(list, "txtPAN").Text = "ZQXPS" & ((n + i) Mod 10000).ToString("0000") & "K"
                       Field(Of TextBox)(list, "txtTAN").Text = "PNES1234" & i & "Q"
                       Field(Of TextBox)(list, "txtFName").Text = "SMS"
                       Field(Of TextBox)(list, "txtLName").Text = "ASSESSEE " & i
                       Field(Of TextBox)(list, "txtCity").Text = city
                       Field(Of TextBox)(list, "txtMobile1").Text = "987650000" & i
                       Field(Of Button)(list, "btnSave").PerformClick()
                   Next
                   Field(Of TextBox)(list, "txtSearch").Text = city
                   Field(Of ToolStripMenuItem)(list, "CityToolStripMenuItem").PerformClick()
                   Field(Of ToolStripMenuItem)(list, "SendSMSToAllInListToolStripMenuItem").PerformClick()
                   Dim login = DefaultForm("frmLogin")
                   Field(Of TextBox)(login, "txtUserID").Text = "TDSUSER"
                   Field(Of TextBox)(login, "txtPassword").Text = "secret"
                   Field(Of Button)(login, "btnProceed").PerformClick()
               End Sub)
        Dim kept = Ui.DialogHandler
        Dim rows As List(Of String) = Nothing
        Ui.DialogHandler = Function(d As Form)
                               If d.GetType().Name <> "frmPreviewSMS" Then Return kept IsNot Nothing AndAlso kept(d)
                               Dim grid = Field(Of DataGridView)(d, "dgvSMS")
                               rows = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value) & " " & CStr(r.Cells(2).Value)).ToList()
                               d.Close()
                               Return True
                           End Function
        Try
            Ui.Run(Sub()
                       Dim sms = DefaultForm("frmSMS")
                       Field(Of TextBox)(sms, "txtMsgText").Text = "Your TDS return is filed."
                       Field(Of Button)(sms, "btnPreview").PerformClick()
                       sms.Close()
                   End Sub)
        Finally
            Ui.DialogHandler = kept
        End Try
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        Assert.Equal({"919876500001 Your TDS return is filed.", "919876500002 Your TDS return is filed."}, rows)
    End Sub

    ' The login form's password is kept in the SMS options only when its Remember box is ticked;
    ' the SMS form still gets the password typed for this session.
    <Fact>
    Public Sub APasswordNotRemembered_IsNotKeptInTheSmsOptions()
        Program.Start()
        Dim pwd = "pw" & (DateTime.Now.Ticks Mod 100000).ToString("00000")
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("frmAssesseeIndex"), "SendSMSToAllInListToolStripMenuItem").PerformClick()
                   Dim login = DefaultForm("frmLogin")
                   Field(Of TextBox)(login, "txtUserID").Text = "TDSUSER"
                   Field(Of TextBox)(login, "txtPassword").Text = pwd
                   Field(Of CheckBox)(login, "chkRememberPwd").Checked = False
                   Field(Of Button)(login, "btnProceed").PerformClick()
                   DefaultForm("frmSMS").Close()
               End Sub)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        Assert.Equal(pwd, CStr(GlobalValue("strSMSPassword")))
        Assert.Equal(0L, CLng(Sql("Select Count(*) From TDS_SMSOption Where SMSPassword='" & pwd & "'")))
    End Sub
End Class
