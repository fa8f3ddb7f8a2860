' Reads every task in the root folder of the local Windows Task Scheduler and fills three text
' boxes on the Scheduler tab: all tasks, tasks whose first action mentions dtexec with their
' upcoming runs, and those dtexec tasks with a nonzero last result or missed runs. One click
' handler, shared by the tab and the refresh button, copies the tasks into a list and builds each
' report in its own StringBuilder. It then disposes the tasks in a Finally block and only
' afterwards writes the boxes. A failure on one task becomes an error block in that report, while
' a failure reaching the scheduler itself shows a message box and puts the error in all three
' boxes.
Imports Microsoft.Win32.TaskScheduler

Partial Public Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Windows Scheduler Tab Events"
    Private Sub SuperTabItem2Scheduler_Click(sender As Object, e As EventArgs) Handles SuperTabItem2Scheduler.Click, btnSchedulerRefresh.Click
        ' Both buttons are disabled only when PerformanceTestMode is False, and the refresh button
        ' is set back to enabled at the end of the handler whatever happened.
        Me.btnSchedulerRefresh.Enabled = (PerformanceTestMode = False)
        Me.JnButtonControlUpdateTasks.Enabled = (PerformanceTestMode = False)
        ' Lets the disabled buttons repaint before the scheduler query blocks the UI thread.
        Application.DoEvents()

        ' The handler writes to the form's text boxes, so nothing is done once the form is
        ' disposed or being disposed.
        If Not Me.IsDisposed Then
            If Not Me.Disposing Then
                Dim summary As New Text.StringBuilder
                Dim summary_running As New Text.StringBuilder
                Dim summary_enabled As New Text.StringBuilder
                ' Each counter heads one text box; countTasks_Enabled counts the dtexec tasks that
                ' failed or missed runs, not enabled tasks.
                Dim countTasks As Integer = 0
                Dim countTasks_Running As Integer = 0
                Dim countTasks_Enabled As Integer = 0

                Try
                    Using ts As New TaskService
                        ' Copying the tasks into a list lets the folder and collection be released
                        ' early while the tasks stay reachable for the Finally loop that disposes
                        ' them.
                        Dim TS_Tasks As New List(Of Task)    ' Create a new list of Tasks
                        Try
                            ' Only the root folder is read; tasks in subfolders are not
                            ' enumerated.
                            Using tf As TaskFolder = ts.RootFolder ' Get the root Task Scheduler folder
                                Using atc As TaskCollection = tf.Tasks
                                    For Each t As Task In atc
                                        TS_Tasks.Add(t) ' Add a Task to the list
                                    Next t
                                End Using
                            End Using

                            ' The header count includes tasks whose formatting later fails and
                            ' shows only an error block.
                            countTasks = TS_Tasks.Count
                            For Each tsk As Task In TS_Tasks

                                ' All Tasks
                                Try
                                    summary.Append(vbTab & vbTab & "Name: " & FixNull(tsk.Path) & vbCrLf)

                                    ' Item(0) throws when a task has no actions, which sends the
                                    ' task to the error block below with the Name line already
                                    ' written.
                                    summary.Append(vbTab & vbTab & "Xml: " & tsk.Definition.Actions.Item(0).ToString.ToLower & vbCrLf)

                                    Try
                                        If Not (tsk.Definition.Actions.FirstOrDefault) Is Nothing Then
                                            summary.Append(vbTab & vbTab & "Path: " & FixNull(tsk.Definition.Actions.FirstOrDefault) & vbCrLf)
                                        Else
                                            summary.Append(vbTab & vbTab & "Path: " & vbCrLf)
                                        End If
                                    Catch ex As Exception
                                        summary.Append(vbTab & vbTab & "Path Error: " & ex.Message & vbCrLf)
                                    End Try

                                    ' LastTaskResult is shown as a raw number, where 0 is the
                                    ' value treated as success by the failure filter further down.
                                    summary.Append(vbTab & vbTab & "Last Run: " & tsk.LastRunTime.ToString & " - Result: " & tsk.LastTaskResult.ToString & vbCrLf)
                                    summary.Append(vbTab & vbTab & "Missed Runs: " & tsk.NumberOfMissedRuns.ToString & vbCrLf)
                                    summary.Append(vbTab & vbTab & "Next Runs:" & vbCrLf)

                                    ' Run times are requested from now until one year ahead.
                                    Dim nextRunTimes() As Date = tsk.GetRunTimes(Now(), Now.AddYears(1), 0)
                                    ' With Step 5 and the exit at i = 15, at most four times are
                                    ' printed, at indexes 0, 5, 10 and 15; with 7 run times only
                                    ' indexes 0 and 5 print, labelled Next Run 1 and Next Run 6.
                                    For i As Integer = 0 To nextRunTimes.Count - 1 Step 5
                                        summary.Append(vbTab & vbTab & "Next Run " & (i + 1).ToString & ": " & nextRunTimes(i).ToShortTimeString & " " & nextRunTimes(i).ToShortDateString & vbCrLf)
                                        If i = 15 Then Exit For
                                    Next
                                    summary.Append(vbTab & vbTab & vbCrLf)

                                Catch ex As Exception
                                    ' Lines appended before the failure stay in the report, so the
                                    ' error block follows a partial entry for the same task.
                                    summary.Append(vbTab & vbTab & vbCrLf)
                                    summary.Append(vbTab & vbTab & "----------------------------------------" & vbCrLf)
                                    summary.Append(vbTab & vbTab & "Error: " & ex.Message & vbCrLf)
                                    summary.Append(vbTab & vbTab & "----------------------------------------" & vbCrLf)
                                    summary.Append(vbTab & vbTab & vbCrLf)
                                End Try

                                ' Run Tasks Only
                                Try
                                    ' The first action's text is lowercased, so the dtexec match
                                    ' ignores case.
                                    If tsk.Definition.Actions.Item(0).ToString.ToLower.Contains("dtexec") Then
                                        ' Counts only tasks whose first action contains dtexec in
                                        ' any letter case.
                                        countTasks_Running += 1
                                        summary_running.Append(vbTab & vbTab & "Name: " & FixNull(tsk.Path) & vbCrLf)

                                        summary_running.Append(vbTab & vbTab & "Xml: " & tsk.Definition.Actions.Item(0).ToString.ToLower & vbCrLf)

                                        summary_running.Append(vbTab & vbTab & "Next Runs:" & vbCrLf)

                                        ' Uses the same one-year window and sampling as the
                                        ' all-tasks report.
                                        Dim nextRunTimes() As Date = tsk.GetRunTimes(Now(), Now.AddYears(1), 0)
                                        For i As Integer = 0 To nextRunTimes.Count - 1 Step 5
                                            summary_running.Append(vbTab & vbTab & "Next Run " & (i + 1).ToString & ": " & nextRunTimes(i).ToShortTimeString & " " & nextRunTimes(i).ToShortDateString & vbCrLf)
                                            If i = 15 Then Exit For
                                        Next
                                        summary_running.Append(vbTab & vbTab & vbCrLf)

                                    End If
                                Catch ex As Exception
                                    ' A task with no actions fails the Item(0) check and gets an
                                    ' error block here rather than being skipped.
                                    summary_running.Append(vbTab & vbTab & vbCrLf)
                                    summary_running.Append(vbTab & vbTab & "----------------------------------------" & vbCrLf)
                                    summary_running.Append(vbTab & vbTab & "Error: " & ex.Message & vbCrLf)
                                    summary_running.Append(vbTab & vbTab & "----------------------------------------" & vbCrLf)
                                    summary_running.Append(vbTab & vbTab & vbCrLf)
                                End Try

                                ' Run Tasks with a failed last result or missed runs
                                Try
                                    ' A task is listed when its last result is any nonzero value
                                    ' or it has at least one missed run; a task that last returned
                                    ' 0 but missed 2 runs is still listed. And and Or do not
                                    ' short-circuit, so every operand is evaluated.
                                    If tsk.Definition.Actions.Item(0).ToString.ToLower.Contains("dtexec") And (tsk.LastTaskResult <> 0 Or tsk.NumberOfMissedRuns > 0) Then
                                        countTasks_Enabled += 1
                                        summary_enabled.Append(vbTab & vbTab & "Name: " & FixNull(tsk.Path) & vbCrLf)

                                        summary_enabled.Append(vbTab & vbTab & "Xml: " & tsk.Definition.Actions.Item(0).ToString.ToLower & vbCrLf)

                                        summary_enabled.Append(vbTab & vbTab & "Last Run: " & tsk.LastRunTime.ToString & " - Result: " & tsk.LastTaskResult.ToString & vbCrLf)
                                        summary_enabled.Append(vbTab & vbTab & "Missed Runs: " & tsk.NumberOfMissedRuns.ToString & vbCrLf)
                                        summary_enabled.Append(vbTab & vbTab & vbCrLf)

                                    End If
                                Catch ex As Exception
                                    ' Same error block format as the other two reports, so a task
                                    ' without actions appears as an error in all three.
                                    summary_enabled.Append(vbTab & vbTab & vbCrLf)
                                    summary_enabled.Append(vbTab & vbTab & "----------------------------------------" & vbCrLf)
                                    summary_enabled.Append(vbTab & vbTab & "Error: " & ex.Message & vbCrLf)
                                    summary_enabled.Append(vbTab & vbTab & "----------------------------------------" & vbCrLf)
                                    summary_enabled.Append(vbTab & vbTab & vbCrLf)
                                End Try
                            Next
                        Finally
                            ' Runs even when the loop above throws, and disposes each task's
                            ' definition before the task itself.
                            For Each tsk As Task In TS_Tasks
                                ' A disposal failure on one task is swallowed so the remaining
                                ' tasks are still disposed.
                                Try
                                    tsk.Definition.Dispose()
                                    tsk.Dispose()
                                Catch
                                End Try
                            Next
                        End Try
                    End Using

                    ' The text boxes are only written after the TaskService is released, so a
                    ' failure anywhere above leaves them to the error branch.
                    TextBoxSchedulerAll.Text = "# Scheduled Tasks: " & countTasks.ToString & vbCrLf & vbCrLf & summary.ToString
                    TextBoxUpcomingRuns.Text = "# Scheduled Tasks: " & countTasks_Running.ToString & vbCrLf & vbCrLf & summary_running.ToString
                    TextBoxMissedRunsAndFailures.Text = "# Scheduled Tasks: " & countTasks_Enabled.ToString & vbCrLf & vbCrLf & summary_enabled.ToString
                Catch ex As Exception
                    ' Reached when creating the TaskService, reading the root folder or
                    ' enumerating its tasks fails, since per-task errors are caught inside the
                    ' loop.
                    MsgBox("UNKNOWN ERROR - Task Scheduler Not Found: " & ex.Message, MsgBoxStyle.Exclamation)
                    TextBoxSchedulerAll.Text = "Error: " & ex.Message
                    TextBoxUpcomingRuns.Text = "Error: " & ex.Message
                    TextBoxMissedRunsAndFailures.Text = "Error: " & ex.Message
                End Try
                ' Runs after both the success and the error path, so the refresh button is usable
                ' again either way.
                Me.btnSchedulerRefresh.Enabled = True
            End If
        End If
    End Sub

#End Region


End Class
