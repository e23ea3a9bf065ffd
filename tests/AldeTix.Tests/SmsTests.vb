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

    ' Stop pressed while the first of two batches (101 numbers) is being sent ends the run before
    ' the second: a stand-in gateway at the address the program's SMS service takes here accepts them.
    <Fact>
    Public Sub StopWhileSending_SendsNoFurtherBatch()
        Program.Start()
        Ui.Messages.Clear()
        Dim sms = Ui.Run(Function()
                             Field(Of ToolStripMenuItem)(DefaultForm("frmAssesseeIndex"), "SendSMSToAllInListToolStripMenuItem").PerformClick()
                             Dim login = DefaultForm("frmLogin")
                             Field(Of TextBox)(login, "txtUserID").Text = "TDSUSER"
                             Field(Of TextBox)(login, "txtPassword").Text = "secret"
                             Field(Of Button)(login, "btnProceed").PerformClick()
                             Return DefaultForm("frmSMS")
                         End Function)
        Dim gateway As New System.Net.HttpListener
        gateway.Prefixes.Add("http://127.0.0.1:80/")
        gateway.Start()
        Dim batches = 0
        Threading.Tasks.Task.Run(Sub()
                                     While gateway.IsListening
                                         Dim c = gateway.GetContext()
                                         batches += 1
                                         If batches = 1 Then sms.BeginInvoke(New MethodInvoker(Sub() Field(Of Button)(sms, "btnStop").PerformClick()))
                                         Dim reply = Text.Encoding.UTF8.GetBytes("<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body><SubmitSMSDLTResponse xmlns=""http://businesssms.co.in/""><SubmitSMSDLTResult><r>Message Submitted</r></SubmitSMSDLTResult></SubmitSMSDLTResponse></s:Body></s:Envelope>")
                                         c.Response.ContentType = "text/xml; charset=utf-8"
                                         c.Response.ContentLength64 = reply.Length
                                         c.Response.OutputStream.Write(reply, 0, reply.Length)
                                         c.Response.Close()
                                     End While
                                 End Sub)
        Try
            Ui.Run(Sub()
                       Field(Of TextBox)(sms, "txtMobileNumbers").Text = String.Join(",", Enumerable.Range(0, 101).Select(Function(i) (9876500000L + i).ToString()))
                       Field(Of TextBox)(sms, "txtTemplate").Text = "1107"
                       Field(Of TextBox)(sms, "txtMsgText").Text = "Your TDS return is filed."
                       Field(Of Button)(sms, "btnSubmit").PerformClick()
                   End Sub)
            Ui.Pump(300)
        Finally
            gateway.Close()
            Ui.Run(Sub() sms.Close())
        End Try
        Assert.True(batches = 1, batches & " batches; " & String.Join(" | ", Ui.Messages))
    End Sub
End Class
