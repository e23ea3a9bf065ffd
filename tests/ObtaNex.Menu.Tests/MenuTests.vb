' The main window's menu items that no code handled, each clicked as the user does with an
' assessee chosen in the client list, open the form their caption names.
Public Class MenuTests
    ''' <summary>
    ''' Cached for the whole run, so the assessee is inserted once and every later test reuses it;
    ''' the PAN is kept for the report check in the AIR return test.
    ''' </summary>
    Private Shared assessee As String
    Private Shared pan As String

    ''' <summary>Starts the program and selects one assessee (set up in the database) in the client list.</summary>
    Friend Shared Function TheAssessee() As String
        ' The program is started on every call, before the cached number is returned, so a test
        ' that runs first still gets a running main window.
        Program.Start()
        If assessee IsNot Nothing Then Return assessee
        ' Ticks \ 10000 is milliseconds, and Mod 10000 keeps four digits: Ticks 123456789 gives
        ' 12345, then 2345, so the PAN is "ZQXPM2345K". The "ZQXPM" prefix keeps these PANs apart
        ' from the "ZQXPF" ones made by the forms tests.
        pan = "ZQXPM" & (DateTime.Now.Ticks \ 10000 Mod 10000).ToString("0000") & "K"
        ' The row goes straight into the table instead of through the client list's Add and Save,
        ' and its number is then read back by the PAN.
        Sql("Insert into TDS_AssesseeInfo (PAN, TAN, Assessee_Name, City) values ('" & pan & "', 'PNEZ12345Q', 'Menu Deductor', 'Pune')")
        assessee = CStr(Sql("Select AssesseeNo from TDS_AssesseeInfo where PAN='" & pan & "'"))
        Ui.Run(Sub()
                   Dim list = DefaultForm("frmAssesseeIndex")
                   ' The PAN is put in the search box and the PAN search handler is run, so the
                   ' list shows that assessee's row.
                   Field(Of Control)(list, "txtSearch").Text = pan
                   Invoke(list, "PANToolStripMenuItem_Click", list, EventArgs.Empty)
                   Dim lst = Field(Of ListView)(list, "lstList")
                   ' Only the row whose third column holds the new number is selected, and the
                   ' list's click handler then makes it the chosen assessee.
                   For Each item As ListViewItem In lst.Items
                       item.Selected = (item.SubItems(2).Text = assessee)
                   Next
                   Invoke(list, "lstList_Click", list, EventArgs.Empty)
               End Sub)
        Return assessee
    End Function

    ''' <summary>The open forms of that class (call on the UI thread).</summary>
    Friend Shared Function OpenForms(typeName As String) As List(Of Form)
        ' This reads Application.OpenForms, so callers wrap it in Ui.Run.
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = typeName).ToList()
    End Function

    <Fact>
    Public Sub EveryMenuItem_OpensTheFormItsCaptionNames()
        Dim no = TheAssessee()
        Dim items = New Dictionary(Of String, String) From {
            {"Challan282ToolStripMenuItem", "frmChallan282"},
            {"challan26QD", "frmForm26QD"},
            {"ChallancumReturn26QBToolStripMenuItem", "frmForm141"},
            {"ConsumedAndBalanceChallanReportToolStripMenuItem", "frmChallanReport"},
            {"Form16ASoftwareToolStripMenuItem", "frmForm131_16A"},
            {"Form16AToolStripMenuItem", "frmForm131_16A"},
            {"Form24GToolStripMenuItem", "frmForm137_24G"},
            {"Form27DToolStripMenuItem", "frmForm27D"},
            {"Form27EQToolStripMenuItem", "frmNonSalaryTCS"},
            {"ReportsToolStripMenuItem", "frmETDSReport"},
            {"Form24QNewFY201819ToolStripMenuItem7", "frmSalaryTDSComputation"},
            {"Form24QToolStripMenuItem", "frmSalaryTDSComputation"},
            {"NSDLQuickLinksToolStripMenuItem", "frmNSDLQuickLinks"},
            {"TDSCPCQuickLinksToolStripMenuItem", "frmTDSCPCQuickLinks"},
            {"PANFormToolStripMenuItem", "frmForm49A"},
            {"PANForm49AAToolStripMenuItem", "frmForm49AA"},
            {"mnuSFTAIRReturnToolStripMenuItem", "frmForm61A"},
            {"mnuSFTAIRReturnFY201617", "frmForm61AIntDiv"},
            {"mnuSFTInt_Div", "frmForm61AIntDiv"},
            {"mnuSFTLogin", "frmForm61ALogin"}}
        ' The main window is fetched once and reused for every click below.
        Dim main = Ui.Run(Function() DefaultForm("MDIParent1"))
        For Each item In items
            Ui.Messages.Clear()
            Ui.Run(Sub() Field(Of ToolStripMenuItem)(main, item.Key).PerformClick())
            ' The pause lets a form that opens after the click appear before the count.
            Ui.Pump(200)
            ' Only visible forms are counted and exactly one is required. Two items share
            ' frmForm131_16A, and two share frmSalaryTDSComputation, so each form is closed before
            ' the next click or the count would reach two.
            Dim opened = Ui.Run(Function() OpenForms(item.Value).Where(Function(f) f.Visible).ToList())
            Assert.True(opened.Count = 1, item.Key & " opened " & opened.Count & " " & item.Value & "; messages: " & String.Join(" | ", Ui.Messages))
            Ui.Run(Sub() opened(0).Close())
        Next
        ' After all the clicks, the program's chosen assessee is still the one selected at the
        ' start.
        Assert.Equal(no, CStr(GlobalValue("lnAssesseeNo")))
    End Sub

    <Theory>
    <InlineData("Form10BToolStripMenuItem", "frmForm10B")>
    <InlineData("Form29BToolStripMenuItem", "frmForm29B")>
    Public Sub OtherFormMenu_WithPasswordSecurityOn_RefusesALevelWithoutOtherFormPermission(item As String, form As String)
        TheAssessee()
        ' The current level is saved so the Finally block can restore it. Password security is set
        ' back to False afterwards, whatever it was before.
        Dim level = GlobalValue("strAccessLevel")
        SetGlobal("blnEnablePasswordSecurity", True)
        SetGlobal("strAccessLevel", "Menu Clerk")
        Try
            Ui.Messages.Clear()
            Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), item).PerformClick())
            Ui.Pump(200)
            Dim opened = Ui.Run(Function() OpenForms(form).Where(Function(f) f.Visible).ToList())
            ' Any form that did open is closed before the asserts, so a failure does not leave it
            ' open for later tests.
            opened.ForEach(Sub(f) Ui.Run(Sub() f.Close()))
            Assert.Equal({"You don't have permission for Other Form. Contact your Admin User of e-TDS Software"}, Ui.Messages.ToArray())
            Assert.Empty(opened)
        Finally
            SetGlobal("strAccessLevel", level)
            SetGlobal("blnEnablePasswordSecurity", False)
        End Try
    End Sub

    <Fact>
    Public Sub TdsCpcQuickLinks_OpensForTheChosenAssesseeWithoutAnError()
        Dim no = TheAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "TDSCPCQuickLinksToolStripMenuItem").PerformClick())
        Ui.Pump(200)
        ' The label is read and the form closed in one UI call, before the result leaves the UI
        ' thread.
        Dim shown = Ui.Run(Function()
                               Dim f = OpenForms("frmTDSCPCQuickLinks").Single()
                               Dim text = Field(Of Control)(f, "lblAssesseeNo").Text
                               f.Close()
                               Return text
                           End Function)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        Assert.Equal(no, shown)
    End Sub

    <Fact>
    Public Sub ExitMenu_AsksAsTheClientListsExitDoes_AndNoKeepsTheProgramOpen()
        Program.Start()
        ' The backup question is turned off so that the close question is the only message. The
        ' queued No answers it, and the main window is expected to stay visible.
        SetGlobal("blnAskForBackup", False)
        Ui.Messages.Clear()
        Ui.Answers.Enqueue(DialogResult.No)
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ExitToolStripMenuItem").PerformClick())
        Assert.Equal({"Do you want to close the Software?"}, Ui.Messages.ToArray())
        Assert.True(Ui.Run(Function() DefaultForm("MDIParent1").Visible))
    End Sub

    <Fact>
    Public Sub SftLogin_WithoutASavedPortalLogin_AsksForItInForm61A()
        Dim no = TheAssessee()
        ' Removing the saved 61A login makes the Login button find none.
        Sql("Delete From TDS_FormLoginDetails Where AssesseeNo=" & no & " And FormName='61A'")
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "mnuSFTLogin").PerformClick()
                   Dim f = OpenForms("frmForm61ALogin").Single()
                   Field(Of Button)(f, "btnLogin").PerformClick()
                   f.Close()
               End Sub)
        Assert.Equal({"Please save login details in form No.61A."}, Ui.Messages.ToArray())
    End Sub

    <Fact>
    Public Sub AirReturn_PrintsTheFilerFromTheClientList_ThroughTheReport()
        TheAssessee()
        Ui.Messages.Clear()
        ' The preview, the report fields and the count of visible previews are all taken in one UI
        ' call, and both forms are closed there too.
        Dim fields = Ui.Run(Function()
                                Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "mnuSFTAIRReturnToolStripMenuItem").PerformClick()
                                Dim f = OpenForms("frmForm61A").Single()
                                Invoke(f, "btnPreview_Click", f, EventArgs.Empty)
                                Dim rpt = GetType(ObtaNex.MDIParent1).Assembly.GetType("ObtaNex.Report").GetField("ReportToView").GetValue(Nothing)
                                Dim shown = OpenForms("frmPreview").Where(Function(p) p.Visible).ToList()
                                Dim texts = {"txtName", "txtPAN", "txtTAN"}.Select(Function(n) CStr(rpt.ReportDefinition.ReportObjects(n).Text)).ToList()
                                texts.Add(CStr(shown.Count))
                                shown.ForEach(Sub(p) p.Close())
                                f.Close()
                                Return texts.ToArray()
                            End Function)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        ' The expected name is the upper-case form of the inserted 'Menu Deductor', and the last
        ' value is the count of visible previews.
        Assert.Equal({"MENU DEDUCTOR", pan, "PNEZ12345Q", "1"}, fields)
    End Sub
End Class
