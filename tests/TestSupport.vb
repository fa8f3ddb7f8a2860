Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A machine for the monitor: its own data folder (XDG_DATA_HOME), task folder (JN_TASKS_DIR)
''' and an xdg-open that records what it was asked to open. Message boxes are answered and kept.
''' </summary>
Public Class Machine
    Implements IDisposable

    ''' <summary>
    ''' A fresh temporary root for each machine, deleted in Dispose.
    ''' </summary>
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "jnrrm-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Tasks As String = Path.Combine(Root, "tasks")
    ''' <summary>
    ''' Text of each message box, in the order it was shown.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly _oCloser As New Timer With {.Interval = 50}
    Public Monitor As jnReportRunnerMonitorDebugger.frmMonitor

    Public Sub New()
        Directory.CreateDirectory(Tasks)
        Directory.CreateDirectory(Path.Combine(Root, "bin"))
        ' Environment variables are process-wide; tests run one at a time, so each machine's
        ' settings hold for its whole test.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Root, "data"))
        Environment.SetEnvironmentVariable("JN_TASKS_DIR", Tasks)
        Dim strOpener As String = Path.Combine(Root, "bin", "xdg-open")
        ' The script appends its first argument as a line to opened.txt.
        File.WriteAllText(strOpener, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & Path.Combine(Root, "opened.txt") & """" & vbLf)
        ' The script must be executable before anything runs it, so the test waits for chmod to
        ' finish.
        Process.Start("chmod", "+x """ & strOpener & """").WaitForExit()
        ' Putting bin first on PATH makes this xdg-open the one found.
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Root, "bin") & ":" & Environment.GetEnvironmentVariable("PATH"))
        AddHandler _oCloser.Tick, AddressOf CloseMessageBoxes
        _oCloser.Start()
    End Sub

    'Message boxes run their own loop; this timer ticks inside it, keeps the text and closes them
    Private Sub CloseMessageBoxes(sender As Object, e As EventArgs)
        ' A copy of the list is taken because closing forms changes Application.OpenForms.
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Message box forms are found by type name, and their text is read from a private
            ' field.
            If oForm.GetType().Name = "MessageBoxForm" AndAlso oForm.Visible Then
                Messages.Add(CStr(oForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oForm)))
                oForm.Close()
            End If
        Next
    End Sub

    'Starts the monitor as the program does: its load, then its Shown step
    Public Function Start() As jnReportRunnerMonitorDebugger.frmMonitor
        Monitor = New jnReportRunnerMonitorDebugger.frmMonitor()
        Monitor.Show()
        ' 300 ms of pumping lets the load and Shown steps run before the form is returned.
        Pump(300)
        Return Monitor
    End Function

    Public ReadOnly Property BatchFolder As String
        Get
            ' Backslashes become slashes and a doubled slash is collapsed: "\\a\b" becomes
            ' "//a/b", then "/a/b".
            Return Monitor.LabelBatchLogFileDirectory.Text.Replace("\"c, "/"c).Replace("//", "/")
        End Get
    End Property

    Public ReadOnly Property ViewerFolder As String
        Get
            Return Monitor.LabelViewerLogFileDirectory.Text.Replace("\"c, "/"c)
        End Get
    End Property

    'What xdg-open was asked to open
    Public Function Opened() As String()
        ' xdg-open runs as a separate process, so 300 ms of pumping lets its writes land first.
        Pump(300)
        Dim strFile As String = Path.Combine(Root, "opened.txt")
        ' A "//" not after a colon is collapsed, so a web address keeps its "://".
        Return If(File.Exists(strFile), File.ReadAllLines(strFile).Select(Function(s) Text.RegularExpressions.Regex.Replace(s, "(?<!:)//", "/")).ToArray(), New String() {})
    End Function

    Public Sub WriteFile(ByVal strPath As String, ParamArray strLines() As String)
        Directory.CreateDirectory(Path.GetDirectoryName(strPath))
        ' Lines are joined with LF and end with one; missing folders are created first.
        File.WriteAllText(strPath, String.Join(vbLf, strLines) & vbLf)
    End Sub

    Public Sub WriteTask(ByVal strName As String, ByVal strCommand As String, ByVal strInterval As String, Optional ByVal intLastResult As Integer = 0, Optional ByVal intMissed As Integer = 0)
        ' Every task gets the same start, last run, UserId=DOMAIN\old and LogonType=Password; only
        ' the command, interval ("1.00:00:00" is a day, "01:00:00" an hour), last result and
        ' missed runs vary.
        WriteFile(Path.Combine(Tasks, strName & ".task"), "Command=" & strCommand, "StartBoundary=2026-01-01 02:00:00", "Interval=" & strInterval,
                  "LastRunTime=2026-12-01 02:00:00", "LastTaskResult=" & intLastResult, "NumberOfMissedRuns=" & intMissed, "UserId=DOMAIN\old", "LogonType=Password")
    End Sub

    Public Shared Sub Pump(ByVal intMilliseconds As Integer)
        Dim oWatch As Stopwatch = Stopwatch.StartNew()
        ' Runs at least once even for 0 ms, then every 10 ms until the time is up.
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While oWatch.ElapsedMilliseconds < intMilliseconds
    End Sub

    ''' <summary>
    ''' The condition is checked before each pump; after the timeout (10 s by default) it returns
    ''' False instead of throwing, so callers wrap it in Assert.True.
    ''' </summary>
    Public Shared Function PumpUntil(ByVal fnDone As Func(Of Boolean), Optional ByVal intTimeout As Integer = 10000) As Boolean
        Dim oWatch As Stopwatch = Stopwatch.StartNew()
        Do Until fnDone()
            If oWatch.ElapsedMilliseconds > intTimeout Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    Public Shared Function Field(ByVal oObject As Object, ByVal strName As String) As Object
        ' Reads a non-public instance field by name; a wrong name gives no FieldInfo, and the call
        ' throws.
        Return oObject.GetType().GetField(strName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oObject)
    End Function

    Public Shared Sub SetField(ByVal oObject As Object, ByVal strName As String, ByVal oValue As Object)
        oObject.GetType().GetField(strName, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(oObject, oValue)
    End Sub

    Public Shared Function Rows(ByVal oGrid As DataGridView) As String()
        ' One string per row: formatted cell values, trimmed and joined by "|"; a cell with no
        ' value gives "".
        Return oGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Trim(CStr(c.FormattedValue))))).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The monitor closes first, then any forms left; the pump lets them finish before the
        ' timer is disposed and the root is deleted.
        If Monitor IsNot Nothing AndAlso Not Monitor.IsDisposed Then Monitor.Close()
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            oForm.Close()
        Next
        Pump(100)
        _oCloser.Dispose()
        Directory.Delete(Root, True)
    End Sub
End Class
