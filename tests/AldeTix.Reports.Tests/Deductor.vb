' A deductor entered and selected in the client list as the user does, for the forms that work on
' the selected deductor.
Public Module Deductor
    Public Const Pan As String = "AAAPR1234B"
    Public Const Tan As String = "PNER12345C"
    Private assesseeNo As Long

    ''' <summary>Adds the deductor once (client list: Add, Save), selects it and returns its number.</summary>
    Public Function SelectIt() As Long
        ' The start may also ask a free user to register (frmRegisterFreeLicense): it is closed
        ' unregistered, as the harness closes frmRegistrationNew.
        If Ui.DialogHandler Is Nothing Then System.Threading.Tasks.Task.Run(
            Sub()
                Dim until = DateTime.Now.AddSeconds(60)
                While Ui.DialogHandler Is Nothing AndAlso DateTime.Now < until
                    System.Threading.Thread.Sleep(5)
                End While
                Dim inner = Ui.DialogHandler
                If inner Is Nothing Then Return
                Ui.DialogHandler = Function(f As Form)
                                       If f.Name = "frmRegisterFreeLicense" Then f.Close() : Return True
                                       Return inner(f)
                                   End Function
            End Sub)
        Program.Start()
        If assesseeNo = 0 Then
            Sql("Delete From TDS_AssesseeInfo Where PAN='" & Pan & "'")
            Ui.Run(Sub()
                       Dim list = DefaultForm("frmAssesseeIndex")
                       Ctl(Of Button)(list, "btnAdd").PerformClick()
                       Ctl(Of TextBox)(list, "txtPAN").Text = Pan
                       Ctl(Of TextBox)(list, "txtTAN").Text = Tan
                       Ctl(Of TextBox)(list, "txtFName").Text = "REPORT"
                       Ctl(Of TextBox)(list, "txtLName").Text = "TRADERS"
                       Ctl(Of TextBox)(list, "txtCity").Text = "PUNE"
                       Ctl(Of Button)(list, "btnSave").PerformClick()
                   End Sub)
            Dim no = Sql("Select AssesseeNo From TDS_AssesseeInfo Where PAN='" & Pan & "'")
            Assert.True(no IsNot Nothing, "deductor not saved: " & String.Join(" | ", Ui.Messages))
            assesseeNo = CLng(no)
        End If
        Ui.Run(Sub()
                   Dim list = DefaultForm("frmAssesseeIndex")
                   Ctl(Of TextBox)(list, "txtSearch").Text = Pan
                   Field(Of ToolStripMenuItem)(list, "PANToolStripMenuItem").PerformClick()
                   Dim lst = Ctl(Of ListView)(list, "lstList")
                   lst.Items(0).Selected = True
                   Click(lst)
               End Sub)
        Return assesseeNo
    End Function

    ''' <summary>Clicks a menu item of the main window.</summary>
    Public Sub Menu(name As String)
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), name).PerformClick())
    End Sub

    ''' <summary>The open form of that name (Nothing when none).</summary>
    Public Function OpenForm(name As String) As Form
        Return Ui.Run(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = name OrElse f.GetType().Name = name))
    End Function
End Module
