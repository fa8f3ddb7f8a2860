Imports System.Reflection

Public Class LogTabsTests

    ''' <summary>
    ''' Batch entries for a day sit in a folder named for today's date in yyyy-MM-dd form under the
    ''' batch folder.
    ''' </summary>
    Private Shared Function DateFolder(ByVal m As Machine) As String
        Return Path.Combine(m.BatchFolder, Today.ToString("yyyy-MM-dd"))
    End Function

    'A day of batch entries: one backup found, one missing, one not named
    Private Shared Function StartWithBatchDay(ByVal m As Machine) As jnReportRunnerMonitorDebugger.frmMonitor
        ' The monitor starts first because BatchFolder is read from its label.
        Dim f = m.Start()
        ' A header plus four entries; fields are "|"-separated with empty fields between, and the
        ' last field lists backup files separated by commas. b1 names two files, b2 one missing
        ' file, b3 only a comma, and "hidden" has Run Type "View Log" and no log name.
        m.WriteFile(Path.Combine(DateFolder(m), "batches.txt"), "Batch ID|Run Start|Run End|Run Type||Log||Result||Backups",
                    "b1.log|2026-12-15 08:00|2026-12-15 08:10|Previous-Of-One||b1.log||OK||x.txt,\Backups\b1.txt",
                    "b2.log|2026-12-15 10:00|2026-12-15 10:10|Daily||b2.log||OK||\Backups\missing.txt",
                    "b3.log|2026-12-15 09:00|2026-12-15 09:10|Previous-Of-One-NExt||b3.log||OK||,",
                    "hidden|2026-12-15 07:00|2026-12-15 07:10|View Log||||||")
        ' The first line of b1's backup holds a comma; the entry list shows it turned into a
        ' double quote ("42 rows " sent").
        m.WriteFile(Path.Combine(m.BatchFolder, "Backups", "b1.txt"), "42 rows, sent", "second line")
        Return f
    End Function

    Private Shared Sub DoubleClick(ByVal oGrid As DataGridView, ByVal intRow As Integer)
        ' Handlers act on the current cell's row, so it is set before the event is raised.
        oGrid.CurrentCell = oGrid.Rows(intRow).Cells(0)
        ' OnDoubleClick is protected and DataGridView has no public way to raise it, so it is
        ' invoked by reflection.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oGrid, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub BatchTab_AddsEachBackupsFirstLine_OrWhyNot()
        Using m As New Machine
            Dim f = StartWithBatchDay(m)
            f.SuperTabItem3Batch.PerformClick()
            ' One item for the header and one per entry gives 5. Each entry keeps its line and
            ' gets a comma and a result appended: the backup's first line, "File Not Found", or
            ' "File Not Specified" when the field names no file.
            Dim aEntries = CType(Machine.Field(f, "aArrayListGoodBadBatch"), ArrayList)
            Assert.Equal(5, aEntries.Count)
            Assert.EndsWith("\b1.txt,42 rows "" sent", CStr(aEntries(1)))
            Assert.EndsWith(",File Not Found", CStr(aEntries(2)))
            Assert.EndsWith(",File Not Specified", CStr(aEntries(3)))
            ' The "Dataset" count also includes the header line, hence 5/5.
            Assert.Equal("Dataset 5/5", f.LabelSearchMultiFiles.Text)
            Assert.Equal("", CStr(Machine.Field(f, "strBatchLoadError")))
        End Using
    End Sub

    'A label shows its whole text when the text, wrapped to its width, fits its height
    Private Shared Sub AssertShowsWhole(ByVal oLabel As Label)
        ' MeasureText with height 0 and WordBreak gives the wrapped text's height at the label's
        ' width; it must be at least 1 and no more than the label's height.
        Assert.InRange(TextRenderer.MeasureText(oLabel.Text, oLabel.Font, New Drawing.Size(oLabel.Width, 0), TextFormatFlags.WordBreak).Height, 1, oLabel.Height)
    End Sub

    <Fact>
    Public Sub BatchTab_WithoutTheDaysFolder_GivesTheLoadErrorOnTheGrid_AndEventServerNamesEachMissingFile()
        Using m As New Machine
            Dim f = m.Start()
            f.SuperTabItem3Batch.PerformClick()
            f.SuperTabItemBackups.PerformClick()
            ' The message's two parts are joined by vbCr.
            Assert.StartsWith("An error occurred while loading the good / bad batch data." & vbCr & "The batch folder for ", f.Label12.Text)
            Assert.Equal(0, f.DataGridViewX1.Rows.Count)
            AssertShowsWhole(f.Label12)
            f.SuperTabItemEventServer.PerformClick()
            ' One line for each of the three event-server error logs, none of which exists in a
            ' fresh batch folder.
            Assert.Equal(3, f.LabelStatusEventServer.Text.Split({vbCrLf}, StringSplitOptions.None).Count(Function(s) s.EndsWith(" does not exist.")))
            AssertShowsWhole(f.LabelStatusEventServer)
        End Using
    End Sub

    <Fact>
    Public Sub BatchGrid_NewestFirst_PreviousMonthFilter_AndDoubleClick()
        Using m As New Machine
            Dim f = StartWithBatchDay(m)
            f.SuperTabItem3Batch.PerformClick()
            f.SuperTabItemBackups.PerformClick()
            ' Sorted newest first by Run Start: b2 at 10:00, b3 at 09:00, b1 at 08:00, hidden at
            ' 07:00.
            Assert.Equal({"b2.log", "b3.log", "b1.log", "hidden"}, f.DataGridViewX1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
            Assert.Equal("", f.Label12.Text)
            ' Row 2 is b1 after sorting; its log is opened as batch folder + "/" + log name.
            DoubleClick(f.DataGridViewX1, 2)
            Assert.Equal({m.BatchFolder & "/b1.log"}, m.Opened())
            ' Row 3 is "hidden", which has no log name, so a warning replaces the open.
            DoubleClick(f.DataGridViewX1, 3)
            Assert.StartsWith("This Row is not a Batch Log row.", m.Messages.Last())
            f.CheckBoxPreviousMonth.Checked = True
            f.CheckBoxBatchNonZeroOnly.Checked = True
            ' Only the two entries whose Run Type starts with Previous-Of-One remain, still newest
            ' first.
            Assert.Equal({"b3.log", "b1.log"}, f.DataGridViewX1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub BackupsTab_OpensTheBackupLogAndRuleLogFolders()
        Using m As New Machine
            Dim f = m.Start()
            f.SuperTabItemBackups.PerformClick()
            For Each oButton In {f.JnButtonOpenBatchBackups, f.JnButtonOpenViewerBackups, f.JnButtonOpenBatchLogDirectory, f.JnButtonOpenViewerLogDirectory}
                oButton.PerformClick()
            Next
            For Each oItem In {f.ButtonItemFileRuleLogs, f.ButtonItemMailRuleLogs, f.ButtonItemSQLRuleLogs}
                oItem.PerformClick()
            Next
            ' Both lists are sorted, so the order in which the folders were opened does not
            ' matter.
            Assert.Equal({m.BatchFolder & "/Backups", m.ViewerFolder & "/Backups", m.BatchFolder, m.ViewerFolder,
                          m.BatchFolder & "/External", m.BatchFolder & "/Monitor", m.BatchFolder & "/Batch"}.OrderBy(Function(s) s), m.Opened().OrderBy(Function(s) s))
        End Using
    End Sub

    <Fact>
    Public Sub EventServerTab_TagsAndSortsTheErrorFiles_FiltersAndOpens()
        Using m As New Machine
            Dim f = m.Start()
            ' Each line is log name, message and a third field that is either a timestamp or plain
            ' text; EventServerError.log gets three lines and SDMError.log one.
            m.WriteFile(Path.Combine(m.BatchFolder, "EventServerError.log"), "R123.log|Connection Error|2026-12-14 10:00:00", "R124.log|Timeout|error", "R125.log|Started|WARN")
            m.WriteFile(Path.Combine(m.BatchFolder, "SDMError.log"), "R126.log|Warning: slow|2026-12-15 11:00:00")
            f.SuperTabItemEventServer.PerformClick()
            ' Rows show third field, message and tag, sorted descending on the first column as
            ' text, so "WARN" and "error" come before the timestamps; only the row whose third
            ' field is "error" is tagged Error.
            Assert.Equal({"WARN|Started|UnKnown", "error|Timeout|Error", "2026-12-15 11:00:00|Warning: slow|UnKnown", "2026-12-14 10:00:00|Connection Error|UnKnown"}, Machine.Rows(f.DataGridViewX2EventServer))
            ' With two logs present, only AppSDMError.log is reported, under the monitor's
            ' backslash directory.
            Assert.Equal(m.Monitor.LabelBatchLogFileDirectory.Text & "\AppSDMError.log does not exist.", f.LabelStatusEventServer.Text)
            f.CheckBoxEventServerNonZeroOnly.Checked = True
            ' The filter applies asynchronously, so the test waits until only the two timestamped
            ' rows are left.
            Assert.True(Machine.PumpUntil(Function() f.DataGridViewX2EventServer.Rows.Count = 2))
            Assert.Equal({"2026-12-15 11:00:00|Warning: slow|UnKnown", "2026-12-14 10:00:00|Connection Error|UnKnown"}, Machine.Rows(f.DataGridViewX2EventServer))
            ' Row 1 is now the Connection Error row; its hidden log name, R123.log, is what gets
            ' opened.
            DoubleClick(f.DataGridViewX2EventServer, 1)
            Assert.Equal({m.BatchFolder & "/R123.log"}, m.Opened())
        End Using
    End Sub

    <Fact>
    Public Sub ViewerTab_HighlightsEachWaitingForCase()
        Using m As New Machine
            Dim f = m.Start()
            ' Four viewer logs, each with a non-zero record count.
            For Each strName In {"R123", "R124", "R125", "R126"}
                m.WriteFile(Path.Combine(m.ViewerFolder, strName & ".log"), "EDI Records=5")
            Next
            ' One waiting-for file each for R123, R124 and R125, in three different name shapes;
            ' R126 has none.
            For Each strName In {"Waitingfor_R123_20261215.txt", "Waitingfor_R124_912_1.txt", "Waitingfor_Rerun_R125.txt"}
                m.WriteFile(Path.Combine(m.ViewerFolder, strName), "")
            Next
            f.SuperTabItemViewer.PerformClick()
            ' Each status starts with its report name, so its first four characters key the
            ' dictionary.
            Dim strStatus = f.DataGridViewXViewer.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) CStr(r.Cells(f.ColumnStatusViewer.Index).Value).Substring(0, 4), Function(r) CStr(r.Cells(f.ColumnStatusViewer.Index).Value))
            Assert.EndsWith(vbTab & "R123" & vbTab & "First File In Log Folder: Bad Date", strStatus("R123"))
            Assert.EndsWith("First File In Log Folder: Whitelisted", strStatus("R124"))
            Assert.EndsWith("First File In Log Folder: No Estimate", strStatus("R125"))
            Assert.EndsWith("First File In Log Folder: No Waiting For File", strStatus("R126"))
            Assert.Equal("2/4", f.LabelXLastCheckCount_Viewer.Text)
            Assert.True(f.PictureBoxImage_Viewer.Visible)
            Assert.Equal(100, f.ProgressBarViewer.Value)
            ' A waiting-for file that is reached as a UNC path and exists
            Machine.SetField(f, "strViewerLogFileDirectory", "\" & m.ViewerFolder.Replace("/", "\"))
            f.SuperTabItemViewer.PerformClick()
            Assert.EndsWith("First File In Log Folder: UNC File", CStr(f.DataGridViewXViewer.Rows(0).Cells(f.ColumnStatusViewer.Index).Value))
        End Using
    End Sub

    <Fact>
    Public Sub ViewerTab_WithAnEmptyFolder_SaysThereAreNoLogFiles()
        Using m As New Machine
            Dim f = m.Start()
            ' The folder exists but holds no logs.
            Directory.CreateDirectory(m.ViewerFolder)
            f.SuperTabItemViewer.PerformClick()
            Assert.Equal("No Log files in Log Directory: " & f.LabelViewerLogFileDirectory.Text & ".", f.LabelStatusViewer.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ViewerGrid_DateInfoOldestNewest_HidesZeroRecords_AndOpensTheFile()
        Using m As New Machine
            Dim f = m.Start()
            m.WriteFile(Path.Combine(m.ViewerFolder, "R123.log"), "EDI Records=5")
            m.WriteFile(Path.Combine(m.ViewerFolder, "Records=0.log"), "EDI Records=0")
            ' The files in the R123 subfolder give that log its oldest and newest dates.
            m.WriteFile(Path.Combine(m.ViewerFolder, "R123", "old.txt"), "")
            m.WriteFile(Path.Combine(m.ViewerFolder, "R123", "new.txt"), "")
            File.SetLastWriteTime(Path.Combine(m.ViewerFolder, "R123", "old.txt"), New Date(2026, 12, 1, 10, 0, 0))
            File.SetLastWriteTime(Path.Combine(m.ViewerFolder, "R123", "new.txt"), New Date(2026, 12, 14, 10, 0, 0))
            File.SetLastWriteTime(Path.Combine(m.ViewerFolder, "R123.log"), New Date(2026, 12, 15, 9, 30, 0))
            File.SetLastWriteTime(Path.Combine(m.ViewerFolder, "Records=0.log"), New Date(2026, 12, 13, 9, 30, 0))
            f.SuperTabItemViewer.PerformClick()
            f.JnButtonRefreshViewer.PerformClick()
            ' Each row is the log's write time, its name, and the oldest and newest write times in
            ' the same-named subfolder; Records=0.log has no subfolder, so its date cells are
            ' empty and the trailing "|" is trimmed.
            Assert.Equal({"2026-12-15 09:30:0|R123.log|2026-12-01 10:00:00|2026-12-14 10:00:00", "2026-12-13 09:30:0|Records=0.log"}, Machine.Rows(f.DataGridViewX3Viewer).Select(Function(s) s.TrimEnd("|"c)).ToArray())
            ' Showing non-zero only hides the log whose record count is 0.
            f.CheckBoxViewerShowNonZero.Checked = True
            Assert.Equal(1, f.DataGridViewX3Viewer.Rows.Count)
            DoubleClick(f.DataGridViewX3Viewer, 0)
            Assert.Equal({m.ViewerFolder & "/R123.log"}, m.Opened())
        End Using
    End Sub

End Class
