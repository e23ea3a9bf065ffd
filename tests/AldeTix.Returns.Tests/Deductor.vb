' A deductor saved through the client list and selected there, as the user does before opening a
' return; the forms then take its number from the client list (lnAssesseeNo).
Public Module Deductor
    ' Each test project that links this file has a deductor of its own (its digits from the
    ' project's name), so that runs of several projects may go at once on the one database.
    Private ReadOnly Code As Integer = GetType(Deductor).Assembly.GetName().Name.Select(Function(c, i) (i + 1) * AscW(c)).Sum() Mod 9000 + 1000
    Public ReadOnly Pan As String = "AAAPR" & Code & "R"
    Public ReadOnly Tan As String = "PNER" & Code & "7R"
    Private no As Long

    ''' <summary>Starts the program, saves the deductor once and selects it in the client list.</summary>
    Public Function Selected() As Long
        ' The program reads dates as day/month/year in the machine's culture (an Indian Windows
        ' one): the UI thread the harness starts is given that culture, as such a machine would.
        If Ui.DialogHandler Is Nothing Then Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("en-IN")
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
        If no = 0 Then
            Sql("Delete From TDS_AssesseeInfo Where PAN='" & Pan & "'")
            Ui.Run(Sub()
                       Dim list = DefaultForm("frmAssesseeIndex")
                       Ctl(Of Button)(list, "btnAdd").PerformClick()
                       Ctl(Of TextBox)(list, "txtPAN").Text = Pan
                       Ctl(Of TextBox)(list, "txtTAN").Text = Tan
                       Ctl(Of TextBox)(list, "txtFName").Text = "RETURNS"
                       Ctl(Of TextBox)(list, "txtLName").Text = "TESTER"
                       Ctl(Of TextBox)(list, "txtCity").Text = "PUNE"
                       Ctl(Of Button)(list, "btnSave").PerformClick()
                   End Sub)
            no = CLng(Sql("Select AssesseeNo From TDS_AssesseeInfo Where PAN='" & Pan & "'"))
        ElseIf CLng(GlobalValue("lnAssesseeNo")) = no Then
            Return no
        End If
        Ui.Run(Sub()
                   Dim list = DefaultForm("frmAssesseeIndex")
                   Dim lst = Ctl(Of ListView)(list, "lstList")
                   ' Found by its PAN: other projects' deductors bear the same name.
                   Ctl(Of TextBox)(list, "txtSearch").Text = Pan
                   Field(Of ToolStripMenuItem)(list, "PANToolStripMenuItem").PerformClick()
                   Dim item = lst.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "RETURNS TESTER")
                   lst.SelectedItems.Clear()
                   item.Selected = True
                   Click(lst)
                   Ctl(Of ComboBox)(list, "cboFY").Text = "2026-2027"
               End Sub)
        Return no
    End Function

    ''' <summary>The MDI child of the main window of the given type that was opened last.</summary>
    Public Function Child(typeName As String) As Form
        Dim main = DefaultForm("MDIParent1")
        Return main.MdiChildren.Last(Function(f) f.GetType().Name = typeName AndAlso Not f.IsDisposed)
    End Function

    Public Sub CloseChildren()
        Ui.Run(Sub()
                   For Each f In DefaultForm("MDIParent1").MdiChildren
                       If f.Name <> "frmAssesseeIndex" Then f.Dispose()
                   Next
               End Sub)
    End Sub
End Module
