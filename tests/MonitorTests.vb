Imports System.Configuration
Imports System.Reflection

Public Class MonitorTests

    <Fact>
    Public Sub Start_ShowsFoldersAndReportingTask_WarnsWithoutProtectedMode()
        Using m As New Machine
            ' A task whose command is the ReportRunnerViewer path is the one shown as the
            ' reporting task.
            m.WriteTask("ReportViewer", "\jn\ReportRunner\ReportRunnerViewer", "1.00:00:00")
            m.WriteTask("Other", "C:\other.exe", "1.00:00:00")
            Dim f = m.Start()
            Assert.Equal(6, f.SuperTabControlEventServer.Tabs.Count)
            Assert.EndsWith("ReportRunner\jn\ReportRunner\ReportRunnerViewer", f.LabelBatchLogFileDirectory.Text)
            Assert.EndsWith("ReportRunner\ReportRunnerViewer", f.LabelViewerLogFileDirectory.Text)
            Assert.Equal("\jn\ReportRunner\ReportRunnerViewer", f.ToolStripStatusLabelJobsMonitored.Text)
            Assert.Equal("ReportViewer", f.lnkScheduledTaskReport.Text)
            ' Single requires that the missing protected-mode warning is the only message at
            ' start.
            Assert.StartsWith("Protected mode has not been activated.", m.Messages.Single())
            Assert.False(f.chkBoxDebugMode.Checked)
            Assert.True(f.TimerUpdate.Enabled)
            Assert.EndsWith("Administrator", f.LabelRunAsAdministrator.Text)
            Assert.Equal(f.LabelBatchLogFileDirectory.Text & "\Backups", f.LabelBatchLocation.Text)
            ' One counter a meter, each on its own viewer instance
            Dim aCounters = CType(Machine.Field(f, "_aPerformanceCounterJobs"), PerformanceCounter())
            ' 20 counters named jnReportRunnerViewer, then jnReportRunnerViewer#1 to #19.
            Assert.Equal(Enumerable.Range(0, 20).Select(Function(i) "jnReportRunnerViewer" & If(i = 0, "", "#" & i)), aCounters.Select(Function(c) c.InstanceName))
            ' Twenty distinct counter objects, not one shared object.
            Assert.Equal(20, aCounters.Distinct().Count())
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithTheProtectedModeKey_DoesNotWarn()
        Dim strConfig As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim strSaved As String = File.ReadAllText(strConfig)
        Try
            ' The appSettings key is inserted just before the closing configuration tag.
            File.WriteAllText(strConfig, strSaved.Replace("</configuration>", "<appSettings><add key=""ph88888"" value=""*"" /></appSettings></configuration>"))
            ' The configuration is cached once read, so it must be dropped before the new key can
            ' be seen.
            ReloadConfig()
            Using m As New Machine
                Dim f = m.Start()
                Assert.Empty(m.Messages)
                Assert.True(f.chkBoxDebugMode.Checked)
            End Using
        Finally
            ' Runs even when an assertion fails, so later tests see the file without the key.
            File.WriteAllText(strConfig, strSaved)
            ReloadConfig()
        End Try
    End Sub

    'Mono keeps the read configuration in its configuration system: that copy is dropped
    Private Shared Sub ReloadConfig()
        Dim oSystem As Object = GetType(ConfigurationManager).GetField("configSystem", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' The null-conditional call skips runtimes whose configuration system has no "cfg" field.
        oSystem.GetType().GetField("cfg", BindingFlags.NonPublic Or BindingFlags.Instance)?.SetValue(oSystem, Nothing)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub

    <Fact>
    Public Sub Timers_MetersStartOnTheSecondTick_AndSurviveTheMissingMemoryCall()
        Using m As New Machine
            Dim f = m.Start()
            ' A 100 ms update interval makes the ticks come quickly.
            f.TimerUpdate.Interval = 100
            Assert.True(Machine.PumpUntil(Function() f.TimerMeters.Enabled))
            ' The flag is set once the memory call fails and its error has been logged.
            Assert.True(Machine.PumpUntil(Function() CBool(Machine.Field(f, "_bCounterErrorLogged"))))
            Machine.Pump(1200)
            ' After another 1.2 seconds the meters timer still runs, so the failing call did not
            ' stop it.
            Assert.True(f.TimerMeters.Enabled)
            Assert.Equal("0 of 20 job meters in use", CType(Machine.Field(f, "_oJobMeterToolTip"), ToolTip).GetToolTip(f.GroupBox1))
        End Using
    End Sub

    <Fact>
    Public Sub Slider_SetsTheTimerInTwentySecondSteps_AndFallsBackFromZero()
        Using m As New Machine
            Dim f = m.Start()
            f.Slider1TimerValue.Value = 3
            ' Each slider step is 20000 ms: 3 steps give 60000.
            Assert.Equal(60000, f.TimerUpdate.Interval)
            f.Slider1TimerValue.Value = 0
            ' Zero is not kept: the slider falls back to 2, giving 40000.
            Assert.Equal(40000, f.TimerUpdate.Interval)
            Assert.Equal(2, f.Slider1TimerValue.Value)
        End Using
    End Sub

    <Fact>
    Public Sub ProcessesTab_CollectionEndsInTheBox_AndCopyTakesIt()
        Using m As New Machine
            Dim f = m.Start()
            ' The Shown step loaded the Processes tab; Finish shows the warning label
            Assert.True(Machine.PumpUntil(Function() f.lblProcessWarning.Visible))
            Assert.True(f.GroupBoxProcessRecycleManagement.Visible)
            Assert.Equal("", f.TextBoxReportRunnerInfo.Text)
            f.JnButtonCopyProcessInfo.PerformClick()
            ' Copying an empty box fails and shows a message instead.
            Assert.StartsWith("An error occurred while copying the text.", m.Messages.Last())
            f.TextBoxReportRunnerInfo.Text = "1234 Started at: 10:00:00"
            f.JnButtonCopyProcessInfo.PerformClick()
            Assert.Equal("1234 Started at: 10:00:00", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub SchedulerTab_FillsThreePanes_AndCopiesEach()
        Using m As New Machine
            ' DTExec in mixed case still counts as a dtexec task.
            m.WriteTask("PkgFailed", "C:\SQL\DTExec.exe /F a.dtsx", "1.00:00:00", intLastResult:=1)
            m.WriteTask("PkgMissed", "C:\SQL\dtexec.exe /F b.dtsx", "1.00:00:00", intMissed:=2)
            m.WriteTask("PkgWeekly", "C:\SQL\dtexec.exe /F c.dtsx", "7.00:00:00")
            m.WriteTask("Backup", "C:\backup.exe", "1.00:00:00", intLastResult:=5)
            Dim f = m.Start()
            f.SuperTabItem2Scheduler.PerformClick()
            Assert.StartsWith("# Scheduled Tasks: 4", f.TextBoxSchedulerAll.Text)
            ' Upcoming runs lists the three dtexec tasks and leaves out Backup.
            Assert.StartsWith("# Scheduled Tasks: 3", f.TextBoxUpcomingRuns.Text)
            ' Two tasks are counted; PkgWeekly, with no failure and no missed run, is not among
            ' them.
            Assert.StartsWith("# Scheduled Tasks: 2", f.TextBoxMissedRunsAndFailures.Text)
            Assert.DoesNotContain("Backup", f.TextBoxUpcomingRuns.Text)
            Assert.DoesNotContain("PkgWeekly", f.TextBoxMissedRunsAndFailures.Text)
            ' Every fifth run time, at most four lines a task
            Dim strWeekly As String = f.TextBoxUpcomingRuns.Text.Substring(f.TextBoxUpcomingRuns.Text.IndexOf("PkgWeekly"))
            Assert.Equal({"1", "6", "11", "16"}, System.Text.RegularExpressions.Regex.Matches(strWeekly, "Next Run (\d+):").Cast(Of System.Text.RegularExpressions.Match).Select(Function(x) x.Groups(1).Value).ToArray())
            ' Each copy button puts its own pane's text on the clipboard.
            For Each oPair In {Tuple.Create(f.JnButtonCopyTaskSchedulerAll, f.TextBoxSchedulerAll), Tuple.Create(f.JnButtonCopyUpcomingRuns, f.TextBoxUpcomingRuns), Tuple.Create(f.JnButtonCopyMissesAndFailures, f.TextBoxMissedRunsAndFailures)}
                oPair.Item1.PerformClick()
                Assert.Equal(oPair.Item2.Text, Clipboard.GetText())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PendingLoad_AViewerClickDuringAnEventServerLoad_RunsAfterIt()
        Using m As New Machine
            Dim f = m.Start()
            ' 400 lines keep the event-server load going long enough for the 1 ms timer to fire
            ' while it runs.
            m.WriteFile(Path.Combine(m.BatchFolder, "EventServerError.log"), Enumerable.Range(1, 400).Select(Function(i) "R1.log|message " & i & "|2026-12-01 10:00:00").ToArray())
            m.WriteFile(Path.Combine(m.ViewerFolder, "R1.log"), "EDI Records=1")
            Dim oClick As New Timer With {.Interval = 1}
            AddHandler oClick.Tick, Sub()
                                        oClick.Stop()
                                        f.SuperTabItemViewer.PerformClick()
                                    End Sub
            oClick.Start()
            ' The click does not return until the event-server load is done; the viewer click that
            ' came meanwhile has not loaded its grid yet.
            f.SuperTabItemEventServer.PerformClick()
            Assert.Equal(400, f.DataGridViewX2EventServer.Rows.Count)
            Assert.Equal(0, f.DataGridViewXViewer.Rows.Count)
            ' The pending viewer load runs afterwards, and the pending marker goes back to 0.
            Assert.True(Machine.PumpUntil(Function() f.DataGridViewXViewer.Rows.Count = 1))
            Assert.Equal(0, CInt(Machine.Field(f, "_iPendingTabLoad")))
        End Using
    End Sub

    <Fact>
    Public Sub BottomButtons_ServicesFallsBack_AndOKCloses()
        Using m As New Machine
            Dim f = m.Start()
            f.JnButtonServices.PerformClick()
            ' Index 0 is the protected-mode warning from start, so the Services messages come
            ' second and third.
            Assert.StartsWith("Services will now be opened.", m.Messages(1))
            Assert.StartsWith("You can view Services in Control Panel.", m.Messages(2))
            f.JnButtonControl1.PerformClick()
            ' The help button's web page is opened through the recording xdg-open.
            Assert.Contains("https://support.cyvenix.com/mod/page/view.php?id=4277", m.Opened())
            f.JnButtonOK.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
    End Sub

End Class
