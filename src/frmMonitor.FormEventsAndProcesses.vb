' Lists running monitor instances and keeps masked versions of command lines, with form start-up
' and shutdown hooks and buttons that open the system Services and Event Viewer consoles.
' ListProcessInformation scans every process, keeps those whose window title starts with the
' monitor title, records each one's id and start time, and disposes every Process object. It then
' hands the results, wrapped in a ProcessInfoState with a link back to this form, to a background
' task. A shared flag lets only one such task start at a time.
Option Compare Text

Imports System.IO
Imports System.Security.Principal

Partial Public Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Form Events and Functions"
    Private Sub frmMonitor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Start-up work runs on Shown rather than Load, so it happens once the form is visible;
        ' Nothing is passed in place of event args.
        PerformInitialApplicationSteps(Me, Nothing)
    End Sub

    Private Sub frmMonitor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The flag is set before the tooltip is disposed, so any code that reads it sees the form
        ' as closing from this point on.
        bFormMonitorClosing = True
        _oJobMeterToolTip.Dispose()
    End Sub

    Public Function IsRunningAsAdministrator() As Boolean
        ' Any failure reading the identity or role gives False, so callers treat an unknown state
        ' as not administrator.
        Try
            'Get the current Windows Identity for this process
            Dim identity = WindowsIdentity.GetCurrent()

            'Check if the user belongs to the Adminstrators role
            Return New WindowsPrincipal(identity).IsInRole(WindowsBuiltInRole.Administrator)
        Catch ex As Exception
            'Return false if exception occurs
            Return False
        End Try
    End Function

    Private Sub JnButtonOpenServices_Click(sender As Object, e As EventArgs) Handles JnButtonServices.Click
        MsgBox("Services will now be opened." & vbCrLf &
               "Once opened you can select the service that you want or search for a service that you want and perform your task.")
        Try
            ' Process.Start may return Nothing; a VB Using block skips Dispose for Nothing, and
            ' otherwise it releases the handle at once without waiting for the console.
            Dim loRunCommand = Process.Start(Path.Combine(Environment.SystemDirectory, "services.msc"))
            Using loRunCommand
            End Using
        Catch ex As Exception
            ' A failed launch only shows a message that includes the exception text, and the form
            ' keeps running.
            MsgBox("You can view Services in Control Panel." & vbCrLf &
                   "System Changes Have Not Been Made." & vbCrLf &
                   "Clicking OK just continues the application and aborts this task." & vbCrLf & vbCrLf &
                   "The error returned was: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub JnButtonOpenEventViewer_Click(sender As Object, e As EventArgs) Handles JnButtonEventViewer.Click
        MsgBox("Event Viewer will now be opened." & vbCrLf &
               "Once opened examine the events that might relate to the problem that you are researching." & vbCrLf &
               "Possible unhandled errors might be caught at the time of occurance.",
               MsgBoxStyle.OkOnly)
        Try
            ' Same pattern as the Services button, built from the system directory path.
            Dim loRunCommand = Process.Start(Path.Combine(Environment.SystemDirectory, "eventvwr.msc"))
            Using loRunCommand
            End Using
        Catch ex As Exception
            MsgBox("Event Viewer can be opened by selecting Control Panel and then Administrative Tools." & vbCrLf &
                   "System Changes Have Not Been Made." & vbCrLf &
                   "Clicking OK just continues the application and aborts this task." & vbCrLf & vbCrLf &
                   "The error returned was: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub
#End Region

#Region "Search ProcessInfo Functions"
    Private Function jnProtectCommandLine(strCommandLine As String) As String
        ' Branches are tested in order and the first match wins, so longer markers must come
        ' before their prefixes: "/DEVELPC" before "/DEV", "/QCLSQLESFSS2014" before
        ' "/QCLSQLESFSS", and "/PRODNYNJNYSPR-DB" before "/PRODNY". String.Contains is ordinal and
        ' case-sensitive, whatever Option Compare says. A Nothing argument throws.
        If strCommandLine.Contains("/DEVELPC") Then
            strCommandLine = "*** DEVELPC ***"

        ElseIf strCommandLine.Contains("/DEV") Then
            strCommandLine = "*** DEV ***"

        ElseIf strCommandLine.Contains("/QCLSQLESFRAMEWORK") Then
            strCommandLine = "*** QCLSQLESFrameWork ***"

        ElseIf strCommandLine.Contains("/PRODNYNJNYSPR-DB") Then
            ' These three markers return the line unchanged. Because they are tested first, a line
            ' such as "/ESF-Users" is not caught by the later "/ESF" branch.
            strCommandLine = strCommandLine

        ElseIf strCommandLine.Contains("/NYNJNYSPR-DB") Then
            strCommandLine = strCommandLine
        ElseIf strCommandLine.Contains("/ESF-Users") Then
            strCommandLine = strCommandLine

        ElseIf strCommandLine.Contains("/CO100") Then
            strCommandLine = "*** CO100 ***"

        ElseIf strCommandLine.Contains("/BADAGENTDB") Then
            strCommandLine = "*** BADAGENTDB DB ***"

        ElseIf strCommandLine.Contains("/AGENTDB") Then
            strCommandLine = "*** AGENT DB ***"

        ElseIf strCommandLine.Contains("/AGENTTASK") Then
            strCommandLine = "*** AGENTTASK ***"

        ElseIf strCommandLine.Contains("/RRCONFIG") Then
            strCommandLine = "*** RRCONFIG DB ***"

        ElseIf strCommandLine.Contains("/PRODRRESFREPORTS") Then
            strCommandLine = "*** PRODRRESFREPORTS ***"

        ElseIf strCommandLine.Contains("/RRESFREPORTS") Then
            strCommandLine = "*** RRESFREPORTS ***"

        ElseIf strCommandLine.Contains("/ESF") Then
            strCommandLine = "*** ESF ***"

        ElseIf strCommandLine.Contains("/TSP") Then
            strCommandLine = "*** TSP ***"

        ElseIf strCommandLine.Contains(":\XLCQP0") Then
            strCommandLine = "*** x LiveClient Queries Path ***"

        ElseIf strCommandLine.Contains("/QCLSQLESFSS2014") Then
            strCommandLine = "*** QCLSQLESFSS2014 ***"

        ElseIf strCommandLine.Contains("/QCLSQLESFSS2016") Then
            strCommandLine = "*** QCLSQLESFSS2016 ***"

        ElseIf strCommandLine.Contains("/QCLSQLESFSS2012") Then
            strCommandLine = "*** QCLSQLESFSS2012 ***"

        ElseIf strCommandLine.Contains("/PRODNY") Then
            strCommandLine = "*** ESF ***"

        ElseIf strCommandLine.Contains("/QCLSQLESFSS") Then
            strCommandLine = "*** ESRFULL ***"

        ElseIf String.Equals(Strings.Right(strCommandLine.Trim, 8), "/ARCHIVE", StringComparison.OrdinalIgnoreCase) Then
            strCommandLine = "*** ARCHIVE ***"
        End If

        Return strCommandLine
    End Function

    Private Sub ListProcessInformation()
        Dim loState As New ProcessInfoState()
        loState.Monitor = Me
        ' The count is reset on each call, so it reflects only the current scan.
        _TotalReportRunnerProcessesRunning = 0
        loState.ProcessInfos = New List(Of Tuple(Of Integer, String, String))
        Dim loProcesses As Process() = Process.GetProcesses()

        Try
            For Each oProc As Process In loProcesses
                ' Left returns the whole title when it is under 21 characters, and both sides are
                ' upper-cased, so the prefix match ignores case.
                If Strings.Left(oProc.MainWindowTitle, 21).ToUpper = "Report Runner Monitor".ToUpper Then
                    _TotalReportRunnerProcessesRunning += 1

                    Dim strMonitorCollectionTime As String = ""
                    Dim strRRMonitorTitle As String = ""
                    Try
                        Dim loCollectionTime As Date
                        ' StartTime can throw for processes this account cannot inspect, so those
                        ' entries get an "X" in place of the tick count.
                        loCollectionTime = oProc.StartTime
                        strMonitorCollectionTime = oProc.Id.ToString & " Started at: " & loCollectionTime.ToLongTimeString & " on " & loCollectionTime.ToShortDateString
                        ' The id and start ticks together form a key that stays distinct if the OS
                        ' reuses a process id later.
                        strRRMonitorTitle = oProc.Id.ToString & " " & loCollectionTime.Ticks.ToString

                    Catch ex As Exception
                        strMonitorCollectionTime = oProc.Id.ToString & " Failed to read start time due to " & ex.Message & "."
                        strRRMonitorTitle = oProc.Id.ToString & " X"
                    End Try
                    ' log results into processList
                    loState.ProcessInfos.Add(Tuple.Create(oProc.Id, strRRMonitorTitle, strMonitorCollectionTime))

                End If
            Next
        Finally
            ' The tuples hold only numbers and strings, so disposing every process here, even
            ' after an exception, leaves the collected data usable.
            For Each oProcess As Process In loProcesses
                oProcess.Dispose()
            Next
        End Try

        ' The flag is set before the task starts. If a collection is already running, this call's
        ' new list is dropped and not handed off.
        If Not _bProcessInfoCollectionRunning Then
            _bProcessInfoCollectionRunning = True
            Task.Run(New Action(AddressOf loState.CollectProcessInfo))
        End If
    End Sub

    Partial Friend Class ProcessInfoState
        ''' <summary>
        ''' Each tuple holds the process id, the id-plus-ticks key, and the readable start-time
        ''' text.
        ''' </summary>
        Public ProcessInfos As List(Of Tuple(Of Integer, String, String))
        Public Monitor As frmMonitor
    End Class

#End Region

End Class
