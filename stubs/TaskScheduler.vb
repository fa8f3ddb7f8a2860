' Stand-in for Windows' Task Scheduler service, replacing the TaskScheduler NuGet package's
' Microsoft.Win32.TaskScheduler namespace (the real package cannot reach the service under Mono).
' Only the root folder is supported. Each task is one plain text file "<name>.task" in the folder
' named by the environment variable JN_TASKS_DIR (when unset: a folder "Tasks" under
' LocalApplicationData), holding "Key=Value" lines:
'   Command, Arguments, StartBoundary, Interval, LastRunTime, LastTaskResult,
'   NumberOfMissedRuns, UserId, LogonType
' Dates are "yyyy-MM-dd HH:mm:ss", Interval is a TimeSpan ("1.00:00:00"; absent or zero = runs
' once at StartBoundary). Unknown keys are ignored; missing keys take defaults. Passwords are
' never stored.

Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Microsoft.Win32.TaskScheduler

    Public Enum TaskLogonType
        None = 0
        Password = 1
        S4U = 2
        InteractiveToken = 3
        ServiceAccount = 4
    End Enum

    <Flags>
    Public Enum TaskCreation
        Create = 2
        Update = 4
        CreateOrUpdate = 6
    End Enum

    Public Class TaskService
        Implements IDisposable

        Private ReadOnly _folder As String

        Public Sub New()
            _folder = TaskStore.TasksDirectory()
        End Sub

        Public ReadOnly Property RootFolder As TaskFolder
            Get
                Return New TaskFolder(_folder)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TaskFolder
        Implements IDisposable

        Private ReadOnly _dir As String

        Friend Sub New(dir As String)
            _dir = dir
        End Sub

        ' A snapshot of the folder's tasks, read when asked for; a missing folder gives none.
        Public ReadOnly Property Tasks As TaskCollection
            Get
                Dim list As New List(Of Task)
                If Directory.Exists(_dir) Then
                    Dim files As New List(Of String)
                    For Each f As String In Directory.GetFiles(_dir)
                        If String.Equals(System.IO.Path.GetExtension(f), TaskStore.Extension, StringComparison.OrdinalIgnoreCase) Then
                            files.Add(f)
                        End If
                    Next
                    files.Sort(StringComparer.OrdinalIgnoreCase)
                    For Each f As String In files
                        Try
                            list.Add(TaskStore.Load(f))
                        Catch ex As FileNotFoundException
                            ' Removed since the listing; skip it.
                        End Try
                    Next
                End If
                Return New TaskCollection(list)
            End Get
        End Property

        ' Writes "<path>.task" (leading "\" dropped) and returns the task read back from it.
        ' The password is not stored. Run history and unknown keys of an existing file are kept.
        Public Function RegisterTaskDefinition(path As String, definition As TaskDefinition, createType As TaskCreation, userId As String, Optional password As String = Nothing, Optional logonType As TaskLogonType = TaskLogonType.S4U, Optional sddl As String = Nothing) As Task
            If definition Is Nothing Then Throw New ArgumentNullException(NameOf(definition))
            Dim name As String = If(path, "").TrimStart("\"c)
            If name = "" OrElse name.IndexOfAny({"\"c, "/"c}) >= 0 OrElse name.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) >= 0 Then
                Throw New ArgumentException("Invalid task name (only tasks in the root folder are supported): " & path, NameOf(path))
            End If
            Dim file As String = System.IO.Path.Combine(_dir, name & TaskStore.Extension)
            Dim exists As Boolean = System.IO.File.Exists(file)
            If exists AndAlso (createType And TaskCreation.Update) = 0 Then
                Throw New IOException("The task already exists: \" & name)
            End If
            If Not exists AndAlso (createType And TaskCreation.Create) = 0 Then
                Throw New FileNotFoundException("The task does not exist: \" & name, file)
            End If
            TaskStore.Save(file, definition, If(userId, definition.Principal.UserId), logonType)
            Return TaskStore.Load(file)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TaskCollection
        Implements IEnumerable(Of Task), IDisposable

        Private ReadOnly _tasks As List(Of Task)

        Friend Sub New(tasks As List(Of Task))
            _tasks = tasks
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _tasks.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of Task) Implements IEnumerable(Of Task).GetEnumerator
            Return _tasks.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' A task as read from its file; stays usable after the collection or folder is disposed.
    Public Class Task
        Implements IDisposable

        Private ReadOnly _name As String
        Private ReadOnly _definition As TaskDefinition
        Private ReadOnly _lastRunTime As Date
        Private ReadOnly _lastTaskResult As Integer
        Private ReadOnly _missedRuns As Integer

        Friend Sub New(name As String, definition As TaskDefinition, lastRunTime As Date, lastTaskResult As Integer, missedRuns As Integer)
            _name = name
            _definition = definition
            _lastRunTime = lastRunTime
            _lastTaskResult = lastTaskResult
            _missedRuns = missedRuns
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return "\" & _name
            End Get
        End Property

        Public ReadOnly Property Definition As TaskDefinition
            Get
                Return _definition
            End Get
        End Property

        Public ReadOnly Property LastRunTime As Date
            Get
                Return _lastRunTime
            End Get
        End Property

        Public ReadOnly Property LastTaskResult As Integer
            Get
                Return _lastTaskResult
            End Get
        End Property

        Public ReadOnly Property NumberOfMissedRuns As Integer
            Get
                Return _missedRuns
            End Get
        End Property

        ' Every StartBoundary + k * Interval within [start, end], at most count when count > 0.
        Public Function GetRunTimes(start As Date, [end] As Date, Optional count As Integer = 0) As Date()
            Dim result As New List(Of Date)
            Dim sb As Date? = _definition.StartBoundary
            If sb Is Nothing OrElse [end] < start Then Return result.ToArray()
            Dim first As Date = sb.Value
            Dim iv As Long = _definition.Interval.Ticks
            If iv <= 0 Then
                If first >= start AndAlso first <= [end] Then result.Add(first)
                Return result.ToArray()
            End If
            Dim t As Date = first
            If first < start Then
                Dim diff As Long = start.Ticks - first.Ticks
                Dim k As Long = diff \ iv
                If k * iv < diff Then k += 1
                t = New Date(first.Ticks + k * iv, first.Kind)
            End If
            Do While t <= [end] AndAlso (count <= 0 OrElse result.Count < count)
                result.Add(t)
                If Date.MaxValue.Ticks - t.Ticks < iv Then Exit Do
                t = t.AddTicks(iv)
            Loop
            Return result.ToArray()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TaskDefinition
        Implements IDisposable

        Private ReadOnly _actions As New ActionCollection
        Private ReadOnly _principal As New TaskPrincipal

        ' The schedule, kept here so that re-registering writes it back.
        Friend StartBoundary As Date?
        Friend Interval As TimeSpan

        Friend Sub New()
        End Sub

        Public ReadOnly Property Actions As ActionCollection
            Get
                Return _actions
            End Get
        End Property

        Public ReadOnly Property Principal As TaskPrincipal
            Get
                Return _principal
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TaskPrincipal
        Public Property UserId As String
        Public Property LogonType As TaskLogonType
    End Class

    Public Class ActionCollection
        Implements IEnumerable(Of Action)

        Private ReadOnly _items As New List(Of Action)

        Friend Sub New()
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Action
            Get
                Return _items(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Friend Sub AddItem(a As Action)
            _items.Add(a)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Action) Implements IEnumerable(Of Action).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public MustInherit Class Action
    End Class

    Public Class ExecAction
        Inherits Action

        Public Sub New()
        End Sub

        Public Sub New(path As String, Optional arguments As String = Nothing)
            Me.Path = path
            Me.Arguments = arguments
        End Sub

        Public Property Path As String
        Public Property Arguments As String

        ' The command line: path and arguments.
        Public Overrides Function ToString() As String
            Return (Path & " " & Arguments).Trim()
        End Function
    End Class

    ' Reading and writing the task files.
    Friend NotInheritable Class TaskStore
        Friend Const Extension As String = ".task"
        Private Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private Shared ReadOnly KnownKeys As String() = {"Command", "Arguments", "StartBoundary", "Interval", "LastRunTime", "LastTaskResult", "NumberOfMissedRuns", "UserId", "LogonType"}

        Private Sub New()
        End Sub

        Friend Shared Function TasksDirectory() As String
            Dim dir As String = Environment.GetEnvironmentVariable("JN_TASKS_DIR")
            If String.IsNullOrEmpty(dir) Then
                dir = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Tasks")
            End If
            Return dir
        End Function

        ' The file's "Key=Value" lines in order; lines without "=" are skipped.
        Private Shared Function ReadPairs(file As String) As List(Of KeyValuePair(Of String, String))
            Dim pairs As New List(Of KeyValuePair(Of String, String))
            For Each line As String In System.IO.File.ReadAllLines(file)
                Dim i As Integer = line.IndexOf("="c)
                If i > 0 Then
                    Dim key As String = line.Substring(0, i).Trim()
                    If key <> "" Then pairs.Add(New KeyValuePair(Of String, String)(key, line.Substring(i + 1).Trim()))
                End If
            Next
            Return pairs
        End Function

        Private Shared Function ToDictionary(pairs As List(Of KeyValuePair(Of String, String))) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each p As KeyValuePair(Of String, String) In pairs
                d(p.Key) = p.Value ' last one wins
            Next
            Return d
        End Function

        Private Shared Function GetValue(d As Dictionary(Of String, String), key As String) As String
            Dim v As String = Nothing
            If d.TryGetValue(key, v) Then Return v
            Return ""
        End Function

        Private Shared Function ParseDate(s As String) As Date?
            Dim d As Date
            If s = "" Then Return Nothing
            If Date.TryParseExact(s, DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        ' Decimal, or hex with a "0x" prefix (e.g. an HRESULT such as 0x80070005).
        Private Shared Function ParseInt(s As String) As Integer
            Dim v As Integer
            If s.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then
                If Integer.TryParse(s.Substring(2), NumberStyles.AllowHexSpecifier, CultureInfo.InvariantCulture, v) Then Return v
                Return 0
            End If
            If Integer.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, v) Then Return v
            Return 0
        End Function

        Private Shared Function FormatDate(d As Date?) As String
            If d Is Nothing Then Return ""
            Return d.Value.ToString(DateFormat, CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function Load(file As String) As Task
            Dim d As Dictionary(Of String, String) = ToDictionary(ReadPairs(file))
            Dim def As New TaskDefinition
            Dim command As String = GetValue(d, "Command")
            If command <> "" Then def.Actions.AddItem(New ExecAction(command, GetValue(d, "Arguments")))
            def.StartBoundary = ParseDate(GetValue(d, "StartBoundary"))
            Dim iv As TimeSpan
            If TimeSpan.TryParse(GetValue(d, "Interval"), CultureInfo.InvariantCulture, iv) AndAlso iv > TimeSpan.Zero Then
                def.Interval = iv
            End If
            Dim userId As String = GetValue(d, "UserId")
            def.Principal.UserId = If(userId = "", Nothing, userId)
            Dim lt As TaskLogonType
            If [Enum].TryParse(GetValue(d, "LogonType"), True, lt) Then def.Principal.LogonType = lt
            Dim lastRun As Date? = ParseDate(GetValue(d, "LastRunTime"))
            Return New Task(System.IO.Path.GetFileNameWithoutExtension(file), def, If(lastRun, Date.MinValue),
                            ParseInt(GetValue(d, "LastTaskResult")), ParseInt(GetValue(d, "NumberOfMissedRuns")))
        End Function

        Friend Shared Sub Save(file As String, def As TaskDefinition, userId As String, logonType As TaskLogonType)
            ' Keep the run history and any unknown keys of an existing file.
            Dim old As New List(Of KeyValuePair(Of String, String))
            If System.IO.File.Exists(file) Then old = ReadPairs(file)
            Dim oldValues As Dictionary(Of String, String) = ToDictionary(old)

            Dim command As String = ""
            Dim arguments As String = ""
            If def.Actions.Count > 0 Then
                Dim ea As ExecAction = TryCast(def.Actions(0), ExecAction)
                If ea IsNot Nothing Then
                    command = If(ea.Path, "")
                    arguments = If(ea.Arguments, "")
                Else
                    command = def.Actions(0).ToString()
                End If
            End If
            Dim lastRun As Date? = ParseDate(GetValue(oldValues, "LastRunTime"))
            Dim sb As New StringBuilder
            sb.AppendLine("Command=" & command)
            sb.AppendLine("Arguments=" & arguments)
            sb.AppendLine("StartBoundary=" & FormatDate(def.StartBoundary))
            sb.AppendLine("Interval=" & def.Interval.ToString("c", CultureInfo.InvariantCulture))
            sb.AppendLine("LastRunTime=" & If(lastRun Is Nothing OrElse lastRun.Value = Date.MinValue, "", FormatDate(lastRun)))
            sb.AppendLine("LastTaskResult=" & ParseInt(GetValue(oldValues, "LastTaskResult")).ToString(CultureInfo.InvariantCulture))
            sb.AppendLine("NumberOfMissedRuns=" & ParseInt(GetValue(oldValues, "NumberOfMissedRuns")).ToString(CultureInfo.InvariantCulture))
            sb.AppendLine("UserId=" & If(userId, ""))
            sb.AppendLine("LogonType=" & logonType.ToString())
            For Each p As KeyValuePair(Of String, String) In old
                If Array.FindIndex(KnownKeys, Function(k) String.Equals(k, p.Key, StringComparison.OrdinalIgnoreCase)) < 0 Then
                    sb.AppendLine(p.Key & "=" & p.Value)
                End If
            Next
            Directory.CreateDirectory(System.IO.Path.GetDirectoryName(file))
            System.IO.File.WriteAllText(file, sb.ToString())
        End Sub
    End Class

End Namespace
