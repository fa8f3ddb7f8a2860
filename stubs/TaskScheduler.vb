' Stand-in for Windows' Task Scheduler service, in place of the TaskScheduler package's
' Microsoft.Win32.TaskScheduler namespace (the real package can't reach the service under Mono).
' The root folder's tasks are plain files "<name>.task" in the folder that the environment variable
' JN_TASKS_DIR names (unset: "Tasks" under the local application data folder), one "Key=Value" a
' line: Command, Arguments, StartBoundary, Interval, LastRunTime, LastTaskResult,
' NumberOfMissedRuns, UserId, LogonType. Dates are "yyyy-MM-dd HH:mm:ss"; Interval is a TimeSpan
' ("1.00:00:00" daily, "01:00:00" hourly; none: the task runs once). Passwords are never stored.
Imports System.Globalization
Imports System.IO

Namespace Microsoft.Win32.TaskScheduler

    ''' <summary>
    ''' Only three logon types are declared here; the library's TaskLogonType has more, such as
    ''' InteractiveToken, Group and ServiceAccount.
    ''' </summary>
    Public Enum TaskLogonType
        None
        Password
        S4U
    End Enum

    Public Enum TaskCreation
        CreateOrUpdate = 6
    End Enum

    Public Class TaskService
        Implements IDisposable

        Public ReadOnly Property RootFolder As New TaskFolder

        ''' <summary>
        ''' Dispose does nothing in this stub; the library's TaskService releases its connection to
        ''' the Task Scheduler service here.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TaskFolder
        Implements IDisposable

        Private ReadOnly _strFolder As String = If(Environment.GetEnvironmentVariable("JN_TASKS_DIR"),
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Tasks"))

        'The tasks as they are now; a missing folder holds none
        Public ReadOnly Property Tasks As TaskCollection
            Get
                Dim lstTasks As New TaskCollection
                If Directory.Exists(_strFolder) Then
                    For Each strFile As String In Directory.GetFiles(_strFolder, "*.task").OrderBy(Function(s) s, StringComparer.OrdinalIgnoreCase)
                        lstTasks.Add(New Task(strFile))
                    Next
                End If
                Return lstTasks
            End Get
        End Property

        'Writes the task's file back with the definition's principal; the password is not kept
        Public Function RegisterTaskDefinition(ByVal strPath As String, ByVal oDefinition As TaskDefinition, ByVal eCreation As TaskCreation, ByVal strUserId As String, ByVal strPassword As String, ByVal eLogonType As TaskLogonType, ByVal strSddl As String) As Task
            ' eCreation and strSddl are ignored, so the file is always overwritten and gets no
            ' security descriptor; the library passes both, with the password, to the Task
            ' Scheduler service.
            Dim strFile As String = Path.Combine(_strFolder, strPath.TrimStart("\"c) & ".task")
            oDefinition.Values("UserId") = If(strUserId, oDefinition.Principal.UserId)
            oDefinition.Values("LogonType") = eLogonType.ToString()
            Directory.CreateDirectory(_strFolder)
            File.WriteAllLines(strFile, oDefinition.Values.Select(Function(p) p.Key & "=" & p.Value))
            Return New Task(strFile)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TaskCollection
        Inherits List(Of Task)
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Task
        Implements IDisposable

        Public ReadOnly Property Name As String
        Public ReadOnly Property Definition As New TaskDefinition

        Friend Sub New(ByVal strFile As String)
            Name = System.IO.Path.GetFileNameWithoutExtension(strFile)
            For Each strLine As String In File.ReadAllLines(strFile).Where(Function(s) s.Contains("="))
                Definition.Values(strLine.Substring(0, strLine.IndexOf("="c)).Trim()) = strLine.Substring(strLine.IndexOf("="c) + 1).Trim()
            Next
            If Value("Command") <> "" Then Definition.Actions.Add(New ExecAction With {.Path = Value("Command"), .Arguments = Value("Arguments")})
            Definition.Principal.UserId = Value("UserId")
            [Enum].TryParse(Value("LogonType"), Definition.Principal.LogonType)
        End Sub

        Private Function Value(ByVal strKey As String) As String
            Dim strValue As String = ""
            Definition.Values.TryGetValue(strKey, strValue)
            Return strValue
        End Function

        Private Function DateValue(ByVal strKey As String) As Date
            Dim dtValue As Date
            Date.TryParseExact(Value(strKey), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, dtValue)
            Return dtValue
        End Function

        Public ReadOnly Property Path As String
            Get
                Return "\" & Name
            End Get
        End Property

        Public ReadOnly Property LastRunTime As Date
            Get
                Return DateValue("LastRunTime")
            End Get
        End Property

        Public ReadOnly Property LastTaskResult As Integer
            Get
                Return CInt(Val(Value("LastTaskResult")))
            End Get
        End Property

        Public ReadOnly Property NumberOfMissedRuns As Integer
            Get
                Return CInt(Val(Value("NumberOfMissedRuns")))
            End Get
        End Property

        'The run times of the schedule between the two dates, at most intCount when it is above 0
        Public Function GetRunTimes(ByVal dtStart As Date, ByVal dtEnd As Date, ByVal intCount As Integer) As Date()
            Dim lstRuns As New List(Of Date)
            Dim dtRun As Date = DateValue("StartBoundary")
            Dim tsInterval As TimeSpan
            TimeSpan.TryParse(Value("Interval"), CultureInfo.InvariantCulture, tsInterval)
            If tsInterval > TimeSpan.Zero AndAlso dtRun < dtStart Then
                dtRun = dtRun.AddTicks(CLng(Math.Ceiling((dtStart - dtRun).Ticks / tsInterval.Ticks)) * tsInterval.Ticks)
            End If
            Do While dtRun <= dtEnd AndAlso (intCount <= 0 OrElse lstRuns.Count < intCount)
                If dtRun >= dtStart Then lstRuns.Add(dtRun)
                If tsInterval <= TimeSpan.Zero Then Exit Do
                dtRun = dtRun.Add(tsInterval)
            Loop
            Return lstRuns.ToArray()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TaskDefinition
        Implements IDisposable

        Friend ReadOnly Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Property Actions As New List(Of Action)
        Public ReadOnly Property Principal As New TaskPrincipal

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TaskPrincipal
        Public Property UserId As String
        Public Property LogonType As TaskLogonType
    End Class

    Public MustInherit Class Action
    End Class

    Public Class ExecAction
        Inherits Action

        Public Property Path As String
        Public Property Arguments As String

        'The command line
        Public Overrides Function ToString() As String
            Return (Path & " " & Arguments).Trim()
        End Function
    End Class

End Namespace
