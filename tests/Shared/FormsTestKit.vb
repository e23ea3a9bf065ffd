' Shared by the test projects: runs the programs' code on one UI thread, as the program does
' (VB's default form instances live per thread), and answers the message boxes the code shows,
' keeping their texts.
Imports System.Reflection
Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Ui
    ''' <summary>Texts of the message boxes shown so far.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Buttons to press on the next message boxes; when empty: Yes, else OK.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>Called for any other open form while a modal loop runs; returns True when it closed it.</summary>
    Public DialogHandler As Func(Of Form, Boolean)

    Private host As Form
    Private ReadOnly ready As New ManualResetEvent(False)

    Private Sub Start()
        If host IsNot Nothing Then Return
        Dim th As New Thread(
            Sub()
                host = New Form With {.ShowInTaskbar = False}
                Dim h = host.Handle
                Dim watch As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler watch.Tick, AddressOf Answer
                watch.Start()
                ready.Set()
                Application.Run()
            End Sub)
        th.SetApartmentState(ApartmentState.STA)
        th.IsBackground = True
        th.Start()
        ready.WaitOne()
        ' The test host unloads the domain when the run ends: the UI thread's message loop is ended
        ' first, or the unload waits on that thread for ever (it may be painting an open window).
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Run(Sub() Application.ExitThread(), 30)
    End Sub

    ''' <summary>Runs the action on the UI thread and waits for it; its exception is thrown here.</summary>
    Public Sub Run(action As Action, Optional seconds As Integer = 180)
        Start()
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        host.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    action()
                Catch ex As Exception
                    failure = ex
                End Try
                done.Set()
            End Sub))
        If Not done.WaitOne(seconds * 1000) Then Throw New TimeoutException("UI action still running; messages: " & String.Join(" | ", Messages))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Function Run(Of T)(f As Func(Of T), Optional seconds As Integer = 180) As T
        Dim result As T
        Run(Sub() result = f(), seconds)
        Return result
    End Function

    ''' <summary>Lets the UI thread handle its pending events and timers for a while.</summary>
    Public Sub Pump(milliseconds As Integer)
        Run(Sub()
                Dim until = DateTime.Now.AddMilliseconds(milliseconds)
                While DateTime.Now < until
                    Application.DoEvents()
                    Thread.Sleep(10)
                End While
            End Sub)
    End Sub

    ''' <summary>Answers the next file dialog (Mono's CommonDialog.DialogForm) with this path.</summary>
    Public Sub AnswerFileDialog(file As String)
        Dim others = Ui.DialogHandler
        Ui.DialogHandler = Function(f As Form)
                               If f.GetType().Name <> "DialogForm" Then Return others(f)
                               Dim owner = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                               Dim fd = GetType(FileDialog)
                               CType(fd.GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), ComboBox).Text = file
                               CType(fd.GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), Button).PerformClick()
                               Ui.DialogHandler = others
                               Return True
                           End Function
    End Sub

    ''' <summary>Answers Mono's open or save file dialog with the given file name (its button: Open or Save).</summary>
    Public Function AnswerFileDialog(d As Form, fileName As String, button As String) As Boolean
        Dim all = New List(Of Control)
        Dim walk As Action(Of Control) = Sub(c)
                                             all.Add(c)
                                             For Each k As Control In c.Controls : walk(k) : Next
                                         End Sub
        walk(d)
        Dim name = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        Dim ok = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = button)
        If name Is Nothing OrElse ok Is Nothing Then Return False
        name.Text = fileName
        ok.PerformClick()
        Return True
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                If f.DialogResult <> DialogResult.None Then Continue For
                Dim field = Function(name As String) f.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                Messages.Add(CStr(field("msgbox_text")))
                Dim buttons = CType(field("msgbox_buttons"), MessageBoxButtons)
                If Answers.Count > 0 Then
                    f.DialogResult = Answers.Dequeue()
                ElseIf buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel Then
                    f.DialogResult = DialogResult.Yes
                ElseIf buttons = MessageBoxButtons.RetryCancel Then
                    f.DialogResult = DialogResult.Cancel
                ElseIf buttons = MessageBoxButtons.AbortRetryIgnore Then
                    f.DialogResult = DialogResult.Ignore
                Else
                    f.DialogResult = DialogResult.OK
                End If
            ElseIf f IsNot host AndAlso f.Modal AndAlso DialogHandler IsNot Nothing Then
                DialogHandler(f)
            End If
        Next
    End Sub
End Module
