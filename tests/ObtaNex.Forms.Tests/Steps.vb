' Shared steps of the form tests: an assessee made through the client list's own buttons, the forms
' opened by the main window's menu handlers, the report the stand-in keeps.
Public Module Steps
    Public Function List() As Form
        Return DefaultForm("frmAssesseeIndex")
    End Function

    Public Sub Click(owner As Object, name As String)
        Invoke(owner, name, owner, EventArgs.Empty)
    End Sub

    ''' <summary>Presses a button of a form as a click would: its Click handlers run, whatever their names.</summary>
    Public Sub Press(owner As Object, button As String)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Field(Of Control)(owner, button), New Object() {EventArgs.Empty})
    End Sub

    Private assessee As String

    ''' <summary>Adds one assessee through the client list and selects it; returns its number.</summary>
    Public Function TheAssessee() As String
        ' The program reads dates as day/month/year (an Indian Windows): the UI thread the harness
        ' starts is given that culture, as in AldeTix.Returns.Tests.
        If Ui.DialogHandler Is Nothing Then Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("en-IN")
        Program.Start()
        If assessee IsNot Nothing Then Return assessee
        ' The program reads its art beside the running exe (here the test host's folder), as it
        ' does its settings.
        For Each art In {"Tick2.png", Path.Combine("ITR", "ITR1_2015.pdf"), Path.Combine("ITR", "ITR1_2016.pdf"), Path.Combine("Reports", "Form49A_NSDL.pdf"), Path.Combine("Reports", "PAN CR.pdf")}
            Dim there = Path.Combine(Application.StartupPath, art)
            If File.Exists(there) Then Continue For
            Directory.CreateDirectory(Path.GetDirectoryName(there))
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, art), there)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() File.Delete(there)
        Next
        Dim pan = "ZQXPF" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "K"
        Ui.Run(Sub()
                   Click(List(), "btnAdd_Click")
                   Field(Of Control)(List(), "txtPAN").Text = pan
                   Field(Of Control)(List(), "txtTAN").Text = "PNEZ12345Q"
                   Field(Of Control)(List(), "txtFName").Text = "Form"
                   Field(Of Control)(List(), "txtLName").Text = "Deductor"
                   Field(Of Control)(List(), "txtCity").Text = "Pune"
                   Click(List(), "btnSave_Click")
               End Sub)
        assessee = CStr(Sql("Select AssesseeNo from TDS_AssesseeInfo where PAN='" & pan & "'"))
        Assert.False(String.IsNullOrEmpty(assessee), "assessee not saved; messages: " & String.Join(" | ", Ui.Messages) & "; FY " & Ui.Run(Function() Field(Of Control)(List(), "cboFY").Text))
        Ui.Run(Sub()
                   Dim lst = Field(Of ListView)(List(), "lstList")
                   Field(Of Control)(List(), "txtSearch").Text = ""
                   For Each item As ListViewItem In lst.Items
                       item.Selected = (item.SubItems(2).Text = assessee)
                   Next
                   Click(List(), "lstList_Click")
               End Sub)
        Return assessee
    End Function

    ''' <summary>Runs a menu handler of the main window and returns the open form of that class.</summary>
    Public Function OpenByMenu(handler As String, typeName As String) As Form
        TheAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(DefaultForm("MDIParent1"), handler))
        Ui.Pump(300)
        Dim f = OpenForm(typeName)
        Assert.True(f IsNot Nothing, typeName & " not open; messages: " & String.Join(" | ", Ui.Messages))
        Return f
    End Function

    Public Function OpenForm(typeName As String) As Form
        Return Ui.Run(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = typeName))
    End Function

    Public Sub CloseForm(typeName As String)
        Ui.Run(Sub()
                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = typeName).ToList()
                       f.Close()
                   Next
               End Sub)
    End Sub

    Public Sub SetText(owner As Object, name As String, value As String)
        Field(Of Control)(owner, name).Text = value
    End Sub

    ''' <summary>The text field of that name in the report the program last built (Report.ReportToView).</summary>
    Public Function ReportText(name As String) As String
        Dim rpt = GetType(ObtaNex.MDIParent1).Assembly.GetType("ObtaNex.Report").GetField("ReportToView").GetValue(Nothing)
        Dim objs = rpt.ReportDefinition.ReportObjects
        Return CStr(objs(name).Text)
    End Function

    ''' <summary>
    ''' Answers the sheet-print dialogs while it is set: the print settings are taken with OK and
    ''' the print preview that follows is closed; the names of the dialogs shown are kept.
    ''' </summary>
    Public Function WatchSheetPrints() As List(Of String)
        Dim seen As New List(Of String)
        Dim others = Ui.DialogHandler
        Ui.DialogHandler = Function(f As Form)
                               If f.Name = "frmSheetPrintSettings" Then
                                   seen.Add(f.Name)
                                   Press(f, "cmdOk")
                                   Return True
                               ElseIf TypeOf f Is PrintPreviewDialog Then
                                   seen.Add("PrintPreviewDialog")
                                   f.Close()
                                   Return True
                               End If
                               Return others(f)
                           End Function
        Return seen
    End Function
End Module
