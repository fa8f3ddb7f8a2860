' Holds a monitor window's controls and state, plus the helpers that keep its meters, status
' strip, tooltips and tabs current. Among plain numbered panels, each of fourteen job meters has
' its own meter panel and label. A memory meter and CPU meters sit beside them, and private fields
' cache memory, page file and CPU figures that the helpers turn into text. A meter timer tick
' refreshes process statistics and then the other figures, sending any failure of that second step
' to a logging helper instead of letting it escape the tick. Event server grid rows are matched
' back to pipe-separated entries to find their log file, and small helpers reload a tab by raising
' its click again.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Job meters run from 14 down to 1 here; each has a PanelMeterJobNLoad and a LabelJobNLoad,
    ''' and the numbered panels around them do not follow job order.
    ''' </summary>
    Friend WithEvents Panel43 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob14Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob14Load As System.Windows.Forms.Label
    Friend WithEvents Panel45 As System.Windows.Forms.Panel
    Friend WithEvents Panel46 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob13Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob13Load As System.Windows.Forms.Label
    Friend WithEvents Panel48 As System.Windows.Forms.Panel
    Friend WithEvents Panel49 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob12Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob12Load As System.Windows.Forms.Label
    Friend WithEvents Panel51 As System.Windows.Forms.Panel
    Friend WithEvents Panel52 As System.Windows.Forms.Panel
    Friend WithEvents LabelJob11Load As System.Windows.Forms.Label
    Friend WithEvents Panel53 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob11Load As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob10Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob10Load As System.Windows.Forms.Label
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob9Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob9Load As System.Windows.Forms.Label
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob8Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob8Load As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob7Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob7Load As System.Windows.Forms.Label
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob6Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob6Load As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob5Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob5Load As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob4Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob4Load As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob3Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob3Load As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob2Load As System.Windows.Forms.Panel
    Friend WithEvents LabelJob2Load As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelJob1Load As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterJob1Load As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxMeterUsedPhysicalMemory As System.Windows.Forms.GroupBox
    Friend WithEvents PanelUsedPhysicalMemory As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterUsedPhysicalMemory As System.Windows.Forms.Panel
    Friend WithEvents LabelUsedPhysicalMemory As System.Windows.Forms.Label
    Friend WithEvents PanelMeterUsedPhysicalMemoryBackground As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxCPUsLoad As System.Windows.Forms.GroupBox
    Friend WithEvents PanelCpu1Load As System.Windows.Forms.Panel
    Friend WithEvents PanelMeterCpu1Load As System.Windows.Forms.Panel
    Friend WithEvents LabelCpu1Load As System.Windows.Forms.Label
    Friend WithEvents PanelMeterCpu0LoadBackground As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxReportRunnerInfo As System.Windows.Forms.TextBox
    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager
    Friend WithEvents LabelBackground As System.Windows.Forms.Label
    Friend WithEvents LabelBackgroundScheduler As System.Windows.Forms.Label
    Friend WithEvents LabelBackgroundViewerAnalysis As System.Windows.Forms.Label
    Friend WithEvents LabelBackgroundBatchAnalysis As System.Windows.Forms.Label
    Friend WithEvents ProgressBarEventServer As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelEventServerTitle As System.Windows.Forms.Label
    Friend WithEvents LabelEventServerLogDirectory As System.Windows.Forms.Label
    Friend WithEvents JnButtonControl3 As jnWindowsControlsLibrary.jnButtonControl
    Friend WithEvents LabelBackgroundEventServer As System.Windows.Forms.Label
    Friend WithEvents ButtonItemFileRuleLogs As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemMailRuleLogs As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemSQLRuleLogs As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelPleaseWaitProcess As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResultES As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JnButtonRefreshViewer As jnWindowsControlsLibrary.jnButtonControl
    Friend WithEvents LabelPleaseWaitViewer As System.Windows.Forms.Label
    Friend WithEvents CheckBoxViewerShowNonZero As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewX3Viewer As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents LabelStatusViewer As System.Windows.Forms.Label
    Friend WithEvents ProgressBarViewer As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelViewerTitle As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JnButtonEventViewer As jnWindowsControlsLibrary.jnButtonControl
    Friend WithEvents JnButtonServices As jnWindowsControlsLibrary.jnButtonControl
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Slider1TimerValue As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents LabelXReportRunnerInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents JnButtonControlUpdateTasks As jnWindowsControlsLibrary.jnButtonControl
    Friend WithEvents LabelRunAsAdministrator As System.Windows.Forms.Label

    ''' <summary>
    ''' Memory and page file sizes are held in bytes; jnSetMemorySizesToolTip divides them by 1024^3
    ''' to show gigabytes.
    ''' </summary>
    Private _AvailablePageFileSize As ULong
    Private _AvailablePhysicalMemory As ULong
    Private _CPUAddressWidth As String
    Private _CPUDescription As String
    Private _CPUFSBSpeed As String
    Private _CPUL2CacheSize As String
    Private _CPUL2CacheSpeed As String
    Private _CPU0LoadPercentage As Integer
    Private _CPU1LoadPercentage As Integer
    Private _CPUManufacturer As String
    Private _CPUName As String
    Private _CPUNumberOfCPUs As Integer
    Private _CPUSocket As String
    Private _CPUSpeed As String
    Private _Initialized As Boolean
    Private _LastPcent As Integer
    Private _MousePosition As Point
    Private _OperatingSystemMajorVersion As Single
    Private _PercentFreePhysicalMemory As Integer
    Private _PercentPhysicalMemoryUsed As Integer
    Private _PercentUsedPage As Integer
    Private _TotalPageFileSize As ULong
    Private _TotalPhysicalMemory As ULong

    ''' <summary>
    ''' jnUpdateToolTips takes the length of _aPanelMeterJobLoads as the number of job meters.
    ''' </summary>
    Private _aPerformanceCounterJobs() As PerformanceCounter
    Private _aPanelMeterJobLoads() As Panel
    Private _aLabelJobLoads() As Label

    Private _aPerformanceCounterJobPIDs() As PerformanceCounter

    Private _aJobMeterToolTipTexts() As String
    Private _aJobMeterToolTipTargets() As List(Of Control)

    Friend bFormMonitorClosing As Boolean = False

    ''' <summary>
    ''' After the window is shown: starts the timer, loads the tab selected at start and tells
    ''' whether the monitor runs as an administrator.
    ''' </summary>
    Private Sub PerformInitialApplicationSteps(ByVal oForm As frmMonitor, ByVal oArgs As Object)
        ' The timer is switched on before the tab click is raised, so it is already running when
        ' the first tab loads.
        oForm.TimerUpdate.Enabled = True
        oForm.LabelRunAsAdministrator.Text = If(oForm.IsRunningAsAdministrator(), "Running as Administrator", "Not running as Administrator")
        ' PerformClick raises the Click handler of whichever tab the control has selected at this
        ' point.
        oForm.SuperTabControlEventServer.SelectedTab.PerformClick()
    End Sub

    ''' <summary>
    ''' jnUpdateProcessStats runs outside the Try, so an exception there is not caught here; only
    ''' SetOtherInfo failures reach HandleException.
    ''' </summary>
    Private Sub TimerMeters_Tick(sender As Object, e As EventArgs) Handles TimerMeters.Tick
        jnUpdateProcessStats()
        Try
            SetOtherInfo()
        Catch ex As Exception
            ' The memory status call is Windows' own; elsewhere it fails and the meter stays.
            HandleException("SetOtherInfo", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every handled exception is passed to LogCounterErrorOnce together with its source name, such
    ''' as "SetOtherInfo".
    ''' </summary>
    Private Sub HandleException(ByVal strSource As String, ByVal ex As Exception)
        LogCounterErrorOnce(strSource, ex)
    End Sub

    Private Sub LogDebugDevelopmentError(ByVal oMessage As Object)
        ' Writes to the Trace listeners: a 24-hour, year-first timestamp, one space, then the
        ' message as FixNull returns it.
        Trace.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & FixNull(oMessage))
    End Sub

    Private Function jnCurrentControlCountGet() As Integer
        ' Counts only the form's direct children, not controls nested inside panels or group
        ' boxes.
        Return Me.Controls.Count
    End Function

    'The physical memory used, or the default while it is not known
    Private Function jnPercentPhysicalMemoryUsedGet(ByVal intDefault As Integer) As Integer
        ' A zero total means no memory figures have been read yet. For example, with
        ' _TotalPhysicalMemory = 0 and intDefault = -1, the result is -1 even if the percent field
        ' still holds an older value.
        Return If(_TotalPhysicalMemory = 0, intDefault, _PercentPhysicalMemoryUsed)
    End Function

    Private Sub UpdateQueueStatistics()
        ' Both labels are rewritten on each call. The second shows local time in long format, so
        ' it changes even when the process count does not.
        ToolStripStatusLabelMonitorStatus.Text = _TotalReportRunnerProcessesRunning.ToString() & " Report Runner Monitor processes running"
        ToolStripStatusLabelLastContact2.Text = "Last update: " & Now.ToLongTimeString()
    End Sub

    'A dialog of the monitor is open
    Private Function UserMessageVisibleGet() As Boolean
        ' Every form owned by this one counts, whether it is visible or hidden.
        Return Me.OwnedForms.Length > 0
    End Function

    'The status strip shows an error of the timer
    Private Function StatusErrorVisibleGet() As Boolean
        ' Only an empty text counts as no error; text made only of spaces still counts as an error
        ' shown.
        Return ToolStripStatusLabelStatus.Text <> ""
    End Function

    Private Sub jnUpdateToolTips()
        ' For example, 3 running processes and 14 meter panels give "3 of 14 job meters in use".
        ' The count is not capped at the number of panels.
        _oJobMeterToolTip.SetToolTip(GroupBox1, _TotalReportRunnerProcessesRunning.ToString() & " of " & _aPanelMeterJobLoads.Length.ToString() & " job meters in use")
    End Sub

    'The physical memory and page file sizes, on the memory meter's tooltip
    Private Sub jnSetMemorySizesToolTip()
        ' Each size is bytes divided by 1024^3 and rounded to one decimal place, so 8589934592
        ' bytes shows as "8". The page file line uses the cached percent used instead of deriving
        ' it from the sizes.
        Dim strSizes As String = "Physical memory: " & Math.Round(_AvailablePhysicalMemory / 1024 ^ 3, 1).ToString() & " of " & Math.Round(_TotalPhysicalMemory / 1024 ^ 3, 1).ToString() & " GB free" & vbCrLf &
            "Page file: " & _PercentUsedPage.ToString() & "% of " & Math.Round(_TotalPageFileSize / 1024 ^ 3, 1).ToString() & " GB used"
        ' The same text is set on the meter panel and on its label, so hovering over either one
        ' shows it.
        _oJobMeterToolTip.SetToolTip(PanelMeterUsedPhysicalMemory, strSizes)
        _oJobMeterToolTip.SetToolTip(LabelUsedPhysicalMemory, strSizes)
    End Sub

    Private Sub LoadTabProcessesOnGo()
        ListProcessInformation()
    End Sub

    'The process name and id of a parent process, or the id alone when it is gone
    Friend Function _ResolveParentPid(ByVal strParentPid As String) As String
        Try
            ' A non-numeric id makes CInt throw, and a process that has exited makes
            ' GetProcessById throw; both cases land in the Catch. Using disposes the Process once
            ' its name is read, so a running id "1234" gives, for example, "explorer (1234)".
            Using oParent As Process = Process.GetProcessById(CInt(strParentPid))
                Return oParent.ProcessName & " (" & strParentPid & ")"
            End Using
        Catch ex As Exception
            Return strParentPid
        End Try
    End Function

    'The row's log file: the first field of the event server entry that the row shows
    Private Function GetInstanceNameFromDataGridViewRow(ByVal oRow As DataGridViewRow) As String
        ' Each entry is split on "|". A row matches when the field at index 3 equals the row's
        ' first cell and the field at index count minus one equals its second cell, with both
        ' compared after TrimCRLF.
        For Each oEntry As Object In aArrayListGoodBadEventServer
            If TrimCRLF(StringSplit(oEntry, "|", 3)) = FixNull(oRow.Cells(0).Value) AndAlso TrimCRLF(StringSplit(oEntry, "|", StringSplitCount(oEntry, "|") - 1)) = FixNull(oRow.Cells(1).Value) Then
                ' The first matching entry wins, and its field at index 1, trimmed, is returned.
                Return TrimCRLF(StringSplit(oEntry, "|", 1))
            End If
        Next
        ' No match, including an empty entry list, returns an empty string.
        Return ""
    End Function

    'The viewer's log files: their count, or why there are none
    Private Sub PopulateTabViewer(ByVal oForm As frmMonitor, ByVal oSender As Object)
        ' A non-empty load error takes priority over the count, so a failed load never shows up as
        ' "Log files: 0".
        LabelStatusViewer.Text = If(strViewerLoadError <> "", strViewerLoadError, "Log files: " & aArrayListGoodBadViewer.Count.ToString())
    End Sub

    'The date and name of the oldest or newest file of a run's folder, "" when it has none
    Private Function jnOldestOrNewestFileOfFolder(ByVal strFolder As String, ByVal bOldest As Boolean) As String
        ' A missing or empty folder returns "" before any sorting, so element 0 below is never
        ' read from an empty folder.
        If Not jnDirectoryExists(strFolder) OrElse jnIsDirectoryEmpty(strFolder) Then Return ""
        ' The sort flag passed is the opposite of bOldest, and the first element of the sorted
        ' list is taken either way.
        Dim strFile As String = CStr(jnLoadAndSortDirectoryFiles(strFolder, Not bOldest)(0))
        ' The file is dated by its last write time, not its creation time.
        Return IO.File.GetLastWriteTime(strFile).ToString("yyyy-MM-dd HH:mm:ss") & " " & GetShortInstanceName(strFile)
    End Function

    'Pending loads (RunPendingTabLoad): 1 loads the tab in view again
    Private Sub RaiseSelectedTabRefresh()
        ' Raising the click runs the same handler as a user's click, so the tab in view loads its
        ' data again.
        SuperTabControlEventServer.SelectedTab.PerformClick()
    End Sub

    Private Sub RaiseViewerSwitch()
        ' Calls the viewer tab's click handler directly, with the form as sender, just as if the
        ' tab had been clicked.
        SuperTabItemViewer_Click(Me, EventArgs.Empty)
    End Sub

    Private Sub RaiseViewerReload()
        ' Reloads the viewer by running the checkbox handler, whatever state the checkbox is in.
        CheckBoxViewerNonZeroOnly_CheckedChanged(Me, EventArgs.Empty)
    End Sub

    'The OK button: the monitor closes
    Private Sub CloseMonitor()
        ' Close raises the form's closing events, so a handler of those events can still stop the
        ' monitor from closing.
        Me.Close()
    End Sub
End Class
