' Stand-in for the Windows Task Scheduler 2.0 COM library (taskschd.dll, interop namespace
' TaskScheduler): the scheduler service is part of the Windows host. Only the members the backup
' manager calls; a registered task is kept in TaskSchedulerClass.RegisteredTasks instead of the
' host's task store, and nothing runs it.
Namespace TaskScheduler

    Public Enum _TASK_INSTANCES_POLICY
        TASK_INSTANCES_IGNORE_NEW = 2
    End Enum

    Public Enum _TASK_LOGON_TYPE
        TASK_LOGON_NONE = 0
        TASK_LOGON_GROUP = 4
    End Enum

    Public Enum _TASK_TRIGGER_TYPE2
        TASK_TRIGGER_DAILY = 2
    End Enum

    Public Enum _TASK_ACTION_TYPE
        TASK_ACTION_EXEC = 0
    End Enum

    Public Interface ITaskService
        Sub Connect()
        Function NewTask(flags As UInteger) As ITaskDefinition
        Function GetFolder(path As String) As ITaskFolder
    End Interface

    Public Interface ITaskFolder
        Sub RegisterTaskDefinition(path As String, pDefinition As ITaskDefinition, flags As Integer, userId As Object, password As Object, logonType As _TASK_LOGON_TYPE)
    End Interface

    Public Interface ITaskDefinition
        ReadOnly Property Settings As ITaskSettings
        ReadOnly Property RegistrationInfo As IRegistrationInfo
        ReadOnly Property Principal As IPrincipal
        ReadOnly Property Triggers As ITriggerCollection
        ReadOnly Property Actions As IActionCollection
    End Interface

    Public Interface ITaskSettings
        Property MultipleInstances As _TASK_INSTANCES_POLICY
        Property Hidden As Boolean
    End Interface

    Public Interface IRegistrationInfo
        Property Description As String
    End Interface

    Public Interface IPrincipal
        Property LogonType As _TASK_LOGON_TYPE
    End Interface

    Public Interface ITriggerCollection
        Function Create(type As _TASK_TRIGGER_TYPE2) As ITrigger
    End Interface

    Public Interface ITrigger
        Property StartBoundary As String
    End Interface

    Public Interface IDailyTrigger
        Inherits ITrigger
        Property DaysInterval As Short
    End Interface

    Public Interface IActionCollection
        Function Create(type As _TASK_ACTION_TYPE) As IAction
    End Interface

    Public Interface IAction
    End Interface

    Public Interface IExecAction
        Inherits IAction
        Property Path As String
        Property Arguments As String
        Property WorkingDirectory As String
    End Interface

    Public Class TaskSchedulerClass
        Implements ITaskService, ITaskFolder

        ''' <summary>The registered tasks by path; registering a path again replaces its task.</summary>
        Public Shared ReadOnly RegisteredTasks As New Dictionary(Of String, ITaskDefinition)
        ''' <summary>
        ''' Does nothing here; the real Connect opens the session with the Task Scheduler service
        ''' that the other calls need.
        ''' </summary>
        Public Sub Connect() Implements ITaskService.Connect
        End Sub

        Public Function NewTask(flags As UInteger) As ITaskDefinition Implements ITaskService.NewTask
            Return New TaskDefinition
        End Function

        ''' <summary>
        ''' The path is ignored and the service itself is returned, whereas the real GetFolder
        ''' returns the folder at that path and fails when none exists.
        ''' </summary>
        Public Function GetFolder(path As String) As ITaskFolder Implements ITaskService.GetFolder
            Return Me
        End Function

        ''' <summary>
        ''' Flags, credentials and logon type are ignored and nothing is returned; the real method
        ''' applies them and returns the registered task.
        ''' </summary>
        Public Sub RegisterTaskDefinition(path As String, pDefinition As ITaskDefinition, flags As Integer, userId As Object, password As Object, logonType As _TASK_LOGON_TYPE) Implements ITaskFolder.RegisterTaskDefinition
            SyncLock RegisteredTasks
                RegisteredTasks(path) = pDefinition
            End SyncLock
        End Sub
    End Class

    Public Class TaskDefinition
        Implements ITaskDefinition, ITaskSettings, IRegistrationInfo, IPrincipal, ITriggerCollection, IActionCollection

        Public ReadOnly TriggerList As New List(Of ITrigger)
        Public ReadOnly ActionList As New List(Of IAction)

        Public ReadOnly Property Settings As ITaskSettings Implements ITaskDefinition.Settings
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property RegistrationInfo As IRegistrationInfo Implements ITaskDefinition.RegistrationInfo
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property Principal As IPrincipal Implements ITaskDefinition.Principal
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property Triggers As ITriggerCollection Implements ITaskDefinition.Triggers
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property Actions As IActionCollection Implements ITaskDefinition.Actions
            Get
                Return Me
            End Get
        End Property

        Public Property MultipleInstances As _TASK_INSTANCES_POLICY Implements ITaskSettings.MultipleInstances
        Public Property Hidden As Boolean Implements ITaskSettings.Hidden
        Public Property Description As String Implements IRegistrationInfo.Description
        Public Property LogonType As _TASK_LOGON_TYPE Implements IPrincipal.LogonType

        ''' <summary>
        ''' The type is ignored and a daily trigger is always made, unlike the real Create, which
        ''' builds a trigger of the requested type.
        ''' </summary>
        Public Function CreateTrigger(type As _TASK_TRIGGER_TYPE2) As ITrigger Implements ITriggerCollection.Create
            Dim trigger As New DailyTrigger
            TriggerList.Add(trigger)
            Return trigger
        End Function

        Public Function CreateAction(type As _TASK_ACTION_TYPE) As IAction Implements IActionCollection.Create
            Dim action As New ExecAction
            ActionList.Add(action)
            Return action
        End Function
    End Class

    Public Class DailyTrigger
        Implements IDailyTrigger
        Public Property StartBoundary As String Implements ITrigger.StartBoundary
        Public Property DaysInterval As Short Implements IDailyTrigger.DaysInterval
    End Class

    Public Class ExecAction
        Implements IExecAction
        Public Property Path As String Implements IExecAction.Path
        Public Property Arguments As String Implements IExecAction.Arguments
        Public Property WorkingDirectory As String Implements IExecAction.WorkingDirectory
    End Class

End Namespace
