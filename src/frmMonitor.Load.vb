' Prepares the monitor form when it loads. It finds where the scheduler viewer executable lives,
' derives the batch and viewer log folders from that path, and shows them on labels, links and
' button tags. It looks up the scheduled reporting task by a job name built from the same path,
' and it warns when protected mode is off. It then binds twenty performance counters, meter panels
' and load labels into parallel arrays indexed by job slot. Finally it creates a matching
' process-ID counter for each slot and gathers, per slot, the controls that should share its
' tooltip text.
Imports Microsoft.Win32.TaskScheduler

Partial Public Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Additional runtime setup.
    ''' </summary>
    Private Sub frmMonitor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Pumping pending window messages lets the form paint before the slower file, task and
        ' counter lookups below run.
        Application.DoEvents()

        Dim strViewerAppName As String = ""
        ' The standard install folder is used when the executable is found there. Otherwise the
        ' path under the "jn" folder and the alternate subfolder is used without checking that it
        ' exists.
        If IO.File.Exists(jnAddTrailingSlashToDirectoryIfDoesntExist(ProgramFilesx86()) & ReportRunnerMonitorSubDir & SCHEDULER_VIEWER_APP_NAME) Then
            strViewerAppName = jnAddTrailingSlashToDirectoryIfDoesntExist(ProgramFilesx86()) & ReportRunnerMonitorSubDir & SCHEDULER_VIEWER_APP_NAME
        Else
            strViewerAppName = jnAddTrailingSlashToDirectoryIfDoesntExist(jnAddTrailingSlashToDirectoryIfDoesntExist(jnAddTrailingSlashToDirectoryIfDoesntExist(ProgramFilesx86()) & "jn") & ReportRunnerMonitorSubDirAlt) & SCHEDULER_VIEWER_APP_NAME
        End If
        SetToolStripText(Me.ToolStripStatusLabelJobsMonitored, strViewerAppName)
        ' The job name built here is passed to GetReportingTask below, so the task lookup depends
        ' on whichever viewer path was chosen above.
        Dim strJobName As String = JOB_RUNNER_IDENTIFIER & strViewerAppName
        ' Mid drops the Program Files (x86) prefix, leaving the path relative to it. For example,
        ' with a 10-character prefix Mid starts at character 11. In the fallback case the
        ' remainder begins with the "jn" folder.
        strBatchLogFileDirectory = JOB_RUNNER_DEFAULT_LOG_FILE_LOCATION & "\" & Mid(strViewerAppName, Len(jnAddTrailingSlashToDirectoryIfDoesntExist(ProgramFilesx86())) + 1)
        strViewerLogFileDirectory = JOB_RUNNER_DEFAULT_LOG_FILE_LOCATION & "\" & SCHEDULER_VIEWER_APP_NAME

        SetToolStripText(Me.ToolStripStatusLabelMonitorStatus, "Connecting to Performance Counters ... Please wait")
        ' Yields again so the "Connecting" text is visible while the counters are set up.
        Application.DoEvents()

        SetToolStripText(Me.ToolStripStatusLabelLastContact2, String.Empty)

        Me.LabelBatchLogFileDirectory.Text = strBatchLogFileDirectory
        Me.LabelViewerLogFileDirectory.Text = strViewerLogFileDirectory
        ' The backup folder paths are kept in the button Tags, and the labels below read them
        ' back, so the labels and buttons show the same path.
        Me.JnButtonOpenBatchBackups.Tag = strBatchLogFileDirectory & "\Backups"
        Me.JnButtonOpenViewerBackups.Tag = strViewerLogFileDirectory & "\Backups"
        Me.LabelBatchLocation.Text = CStr(Me.JnButtonOpenBatchBackups.Tag)
        Me.LabelViewerLocation.Text = CStr(Me.JnButtonOpenViewerBackups.Tag)

        SetToolStripText(Me.lnkBatchLogFileFolder, strBatchLogFileDirectory)
        SetToolStripText(Me.lnkViewerLogFileFolder, strViewerLogFileDirectory)

        Me.lnkScheduledTaskReport.Text = GetReportingTask(strJobName)

        ' When protected mode is off, debug mode is forced off before the warning is shown.
        If Not IsProtectedModeActivated() Then
            Me.chkBoxDebugMode.Checked = False
            MessageBox.Show("Protected mode has not been activated." + ControlChars.NewLine + "Users will be able to change behavior of scheduled tasks toO/S builtin user account !" + ControlChars.NewLine + ControlChars.NewLine + "To activate protected mode - include following entry in your application's config file:" + ControlChars.NewLine + ControlChars.NewLine + "   <appSettings>  " + ControlChars.NewLine + "       <add key=""ph88888"" value=*  /> " + ControlChars.NewLine + "   </appSettings>" + ControlChars.NewLine + ControlChars.NewLine + _
            "E.g. Specific users will be admitted to administration screens only.", "Protected Mode not activated", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' These three arrays are parallel: index n in each refers to the same job slot, so they
        ' must keep the same length and order.
        Me._aPerformanceCounterJobs = New System.Diagnostics.PerformanceCounter() {Me.PerformanceCounterJob1, Me.PerformanceCounterJob2, Me.PerformanceCounterJob3, Me.PerformanceCounterJob4, Me.PerformanceCounterJob5, Me.PerformanceCounterJob6, Me.PerformanceCounterJob7, Me.PerformanceCounterJob8, Me.PerformanceCounterJob9, Me.PerformanceCounterJob10, Me.PerformanceCounterJob11, Me.PerformanceCounterJob12, Me.PerformanceCounterJob13, Me.PerformanceCounterJob14, Me.PerformanceCounterJob15, Me.PerformanceCounterJob16, Me.PerformanceCounterJob17, Me.PerformanceCounterJob18, Me.PerformanceCounterJob19, Me.PerformanceCounterJob20}
        Me._aPanelMeterJobLoads = New Panel() {Me.PanelMeterJob1Load, Me.PanelMeterJob2Load, Me.PanelMeterJob3Load, Me.PanelMeterJob4Load, Me.PanelMeterJob5Load, Me.PanelMeterJob6Load, Me.PanelMeterJob7Load, Me.PanelMeterJob8Load, Me.PanelMeterJob9Load, Me.PanelMeterJob10Load, Me.PanelMeterJob11Load, Me.PanelMeterJob12Load, Me.PanelMeterJob13Load, Me.PanelMeterJob14Load, Me.PanelMeterJob15Load, Me.PanelMeterJob16Load, Me.PanelMeterJob17Load, Me.PanelMeterJob18Load, Me.PanelMeterJob19Load, Me.PanelMeterJob20Load}
        Me._aLabelJobLoads = New Label() {Me.LabelJob1Load, Me.LabelJob2Load, Me.LabelJob3Load, Me.LabelJob4Load, Me.LabelJob5Load, Me.LabelJob6Load, Me.LabelJob7Load, Me.LabelJob8Load, Me.LabelJob9Load, Me.LabelJob10Load, Me.LabelJob11Load, Me.LabelJob12Load, Me.LabelJob13Load, Me.LabelJob14Load, Me.LabelJob15Load, Me.LabelJob16Load, Me.LabelJob17Load, Me.LabelJob18Load, Me.LabelJob19Load, Me.LabelJob20Load}
        ' Sized from the counter array so every job slot has one PID counter and one tooltip text.
        _aPerformanceCounterJobPIDs = _
         New System.Diagnostics.PerformanceCounter(_aPerformanceCounterJobs.Length - 1) {}
        _aJobMeterToolTipTexts = New String(_aPerformanceCounterJobs.Length - 1) {}

        For i As Integer = 1 To _aPerformanceCounterJobs.Length
            Dim strInstanceName As String
            ' The first counter uses the bare instance name. Later ones append "#" and
            ' FormatInstanceNumber(i - 1); for example, i = 3 passes 2.
            If i = 1 Then
                strInstanceName = JOB_RUNNER_IDENTIFIER & SCHEDULER_VIEWER_APP_NAME
            Else
                strInstanceName = JOB_RUNNER_IDENTIFIER & SCHEDULER_VIEWER_APP_NAME & "#" & FormatInstanceNumber(i - 1)
            End If
            ' The same instance name is passed to the PID counter below, so a slot's load counter
            ' and PID counter refer to the same instance.
            _aPerformanceCounterJobs(i - 1).InstanceName = strInstanceName
            _aJobMeterToolTipTexts(i - 1) = ""
            ' Creating the PID counter can throw, for example when the category or instance does
            ' not exist. The slot then holds Nothing, so code reading this array must allow for
            ' empty entries.
            Try
                _aPerformanceCounterJobPIDs(i - 1) = _
                 New System.Diagnostics.PerformanceCounter(DOT_NET_CLR + DEF_LABEL_SUFFIX + "Lookup", PROCESS_ID + DEF_LABEL_SUFFIX + "Registry", strInstanceName, True)
            Catch exc As Exception
                _aPerformanceCounterJobPIDs(i - 1) = Nothing
            End Try
        Next

        ' Each slot gets its own list of controls that should show that slot's tooltip. The list
        ' always starts with the meter panel and the load label.
        _aJobMeterToolTipTargets = New List(Of Control)(_aPanelMeterJobLoads.Length - 1) {}
        For i As Integer = 0 To _aPanelMeterJobLoads.Length - 1
            Dim lstToolTipTargets As New List(Of Control)
            lstToolTipTargets.Add(_aPanelMeterJobLoads(i))
            lstToolTipTargets.Add(_aLabelJobLoads(i))
            ' The parent container is added, with all its child controls, only when
            ' CountControlContainers returns 3 or less for it. The grandparent is examined only if
            ' the parent qualified, and it must meet the same test. Contains checks keep a control
            ' from being listed twice within a slot.
            Dim objParentContainer As Control = GetControlContainer(_aPanelMeterJobLoads(i))
            If Not objParentContainer Is Nothing Then
                If CountControlContainers(objParentContainer) <= 3 Then
                    If Not lstToolTipTargets.Contains(objParentContainer) Then lstToolTipTargets.Add(objParentContainer)
                    For Each item As Control In objParentContainer.Controls
                        If Not lstToolTipTargets.Contains(item) Then lstToolTipTargets.Add(item)
                    Next
                    Dim objGrandParentContainer As Control = GetControlContainer(objParentContainer)
                    If Not objGrandParentContainer Is Nothing Then
                        If CountControlContainers(objGrandParentContainer) <= 3 Then
                            If Not lstToolTipTargets.Contains(objGrandParentContainer) Then lstToolTipTargets.Add(objGrandParentContainer)
                            For Each item As Control In objGrandParentContainer.Controls
                                If Not lstToolTipTargets.Contains(item) Then lstToolTipTargets.Add(item)
                            Next
                        End If
                    End If
                End If
            End If
            _aJobMeterToolTipTargets(i) = lstToolTipTargets
        Next
    End Sub

End Class
