' The main window's menu items and the open forms, for the report and tool forms that work on the
' deductor selected in the client list (Deductor, linked from AldeTix.Returns.Tests).
Public Module Screens
    ''' <summary>Clicks a menu item of the main window.</summary>
    Public Sub Menu(name As String)
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), name).PerformClick())
    End Sub

    ''' <summary>The open form of that name (Nothing when none).</summary>
    Public Function OpenForm(name As String) As Form
        Return Ui.Run(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = name OrElse f.GetType().Name = name))
    End Function

    ''' <summary>
    ''' Puts a file the program ships beside its exe (the tick image) beside the test host, the
    ''' program's startup folder here, for the run.
    ''' </summary>
    Public Sub BesideHost(fileName As String)
        Dim target = Path.Combine(Application.StartupPath, fileName)
        If File.Exists(target) Then Return
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, fileName), target)
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() File.Delete(target)
    End Sub
End Module
