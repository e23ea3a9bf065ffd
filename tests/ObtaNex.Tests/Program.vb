' Starts the program's own code as ObtaNex.exe does (main form MDIParent1, whose activation opens
' the client list), on the shared UI thread, and reaches its default form instances and controls
' by name.
Imports MySql.Data.MySqlClient

Public Module Program
    ''' <summary>The database the shipped settings name, which the program connects to.</summary>
    Public ReadOnly Property ConnectionString As String
        Get
            Dim settings As New DataSet
            settings.ReadXml(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ApplicationSetting.xml"))
            Return CStr(settings.Tables(0).Select("KeyName='MYSQLConnectionString'")(0)("KeyValue"))
        End Get
    End Property
    Private started As Boolean

    ''' <summary>The program's default instance of a form (My.Forms.X), on the UI thread.</summary>
    Public Function DefaultForm(name As String) As Form
        Dim myProject = GetType(ObtaNex.MDIParent1).Assembly.GetType("ObtaNex.My.MyProject")
        Dim forms = myProject.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name).GetValue(forms), Form)
    End Function

    ''' <summary>A control or field of a form (designer fields are Friend).</summary>
    Public Function Field(Of T)(owner As Object, name As String) As T
        Dim p = owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    ''' <summary>Calls a method of a form or class by name (handlers are Private).</summary>
    Public Function Invoke(owner As Object, name As String, ParamArray args() As Object) As Object
        Return owner.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(owner, args)
    End Function

    ''' <summary>A module global of the program (GalreRen_TDS, also named TaxPro_TDS).</summary>
    Public Function GlobalValue(name As String) As Object
        Dim m = GetType(ObtaNex.MDIParent1).Assembly.GetType("ObtaNex.GalreRen_TDS")
        Return m.GetField(name, BindingFlags.Public Or BindingFlags.Static).GetValue(Nothing)
    End Function

    ''' <summary>Sets a module global of the program.</summary>
    Public Sub SetGlobal(name As String, value As Object)
        Dim m = GetType(ObtaNex.MDIParent1).Assembly.GetType("ObtaNex.GalreRen_TDS")
        m.GetField(name, BindingFlags.Public Or BindingFlags.Static).SetValue(Nothing, value)
    End Sub

    ''' <summary>Runs SQL on the test database (setup and checks only).</summary>
    Public Function Sql(text As String) As Object
        Using cn As New MySqlConnection(ConnectionString)
            cn.Open()
            Using cmd As New MySqlCommand(text, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Loads the shipped schema (as setup does) and starts the program once: MDIParent1 shown, the
    ''' client list opened inside it. Dialogs that the unlicensed demo shows are closed.
    ''' </summary>
    Public Sub Start()
        If started Then Return
        Using cn As New MySqlConnection(ConnectionString)
            cn.Open()
            For Each schema In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*Schema.sql")
                Call New MySqlScript(cn, File.ReadAllText(schema)).Execute()
            Next
        End Using
        ' The program reads and writes ApplicationSetting.xml beside the running exe, here the
        ' test host's folder: the shipped settings are put there, and what stood there is put
        ' back when the run ends.
        Dim settings = Path.Combine(Application.StartupPath, "ApplicationSetting.xml")
        Dim kept As String = If(File.Exists(settings), File.ReadAllText(settings), Nothing)
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            If kept Is Nothing Then File.Delete(settings) Else File.WriteAllText(settings, kept)
                                                        End Sub
        Dim shipped = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ApplicationSetting.xml")
        ' Run as a program (ExitTests), the test assembly's folder is the program's own.
        If settings <> shipped Then File.Copy(shipped, settings, True)
        ' The unlicensed demo asks to register (frmRegistrationNew): it is closed unregistered.
        Ui.DialogHandler = Function(f As Form)
                               If f.Name <> "frmRegistrationNew" Then Return False
                               f.Close()
                               Return True
                           End Function
        Ui.Run(Sub()
                   Dim main = DefaultForm("MDIParent1")
                   main.Show()
                   ' Xvfb has no window manager to activate the window, so the activation it
                   ' would bring is raised as the window manager's would be.
                   If Not CBool(Field(Of Object)(main, "blnMDILoaded")) Then
                       GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, New Object() {EventArgs.Empty})
                   End If
               End Sub)
        Ui.Pump(3000)
        started = True
    End Sub
End Module
