Partial Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMeters = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipSinceLastChecked = New System.Windows.Forms.ToolTip(Me.components)
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.PerformanceCounterCPUTotal = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob1 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob2 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob3 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob4 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob5 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob6 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob7 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob8 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob9 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob10 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob11 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob12 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob13 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob14 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob15 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob16 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob17 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob18 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob19 = New System.Diagnostics.PerformanceCounter()
        Me.PerformanceCounterJob20 = New System.Diagnostics.PerformanceCounter()
        Me.SuperTabControlEventServer = New DevComponents.DotNetBar.SuperTabControl()
        Me.PanelBottom = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelJNRRINILocation = New System.Windows.Forms.Label()
        Me.LabelRunAsAdministrator = New System.Windows.Forms.Label()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.Slider1TimerValue = New DevComponents.DotNetBar.Controls.Slider()
        Me.chkBoxDebugMode = New System.Windows.Forms.CheckBox()
        Me.JnComboBoxAction = New System.Windows.Forms.ComboBox()
        Me.JnButtonStartStop = New jnWindowsControlsLibrary.jnButtonControl()
        Me.JnButtonServices = New jnWindowsControlsLibrary.jnButtonControl()
        Me.JnButtonEventViewer = New jnWindowsControlsLibrary.jnButtonControl()
        Me.JnButtonControl1 = New jnWindowsControlsLibrary.jnButtonControl()
        Me.JnButtonOK = New jnWindowsControlsLibrary.jnButtonControl()
        Me.ToolStripStatusLabelJobsMonitored = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelMonitorStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelLastContact2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lnkBatchLogFileFolder = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lnkViewerLogFileFolder = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lnkScheduledTaskReport = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem1Processes = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem2Scheduler = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem3Batch = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItemViewer = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItemBackups = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItemEventServer = New DevComponents.DotNetBar.SuperTabItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob1Load = New System.Windows.Forms.Panel()
        Me.LabelJob1Load = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob2Load = New System.Windows.Forms.Panel()
        Me.LabelJob2Load = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob3Load = New System.Windows.Forms.Panel()
        Me.LabelJob3Load = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob4Load = New System.Windows.Forms.Panel()
        Me.LabelJob4Load = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob5Load = New System.Windows.Forms.Panel()
        Me.LabelJob5Load = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob6Load = New System.Windows.Forms.Panel()
        Me.LabelJob6Load = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob7Load = New System.Windows.Forms.Panel()
        Me.LabelJob7Load = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob8Load = New System.Windows.Forms.Panel()
        Me.LabelJob8Load = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob9Load = New System.Windows.Forms.Panel()
        Me.LabelJob9Load = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob10Load = New System.Windows.Forms.Panel()
        Me.LabelJob10Load = New System.Windows.Forms.Label()
        Me.Panel52 = New System.Windows.Forms.Panel()
        Me.Panel53 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob11Load = New System.Windows.Forms.Panel()
        Me.LabelJob11Load = New System.Windows.Forms.Label()
        Me.Panel49 = New System.Windows.Forms.Panel()
        Me.Panel51 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob12Load = New System.Windows.Forms.Panel()
        Me.LabelJob12Load = New System.Windows.Forms.Label()
        Me.Panel46 = New System.Windows.Forms.Panel()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob13Load = New System.Windows.Forms.Panel()
        Me.LabelJob13Load = New System.Windows.Forms.Label()
        Me.Panel43 = New System.Windows.Forms.Panel()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob14Load = New System.Windows.Forms.Panel()
        Me.LabelJob14Load = New System.Windows.Forms.Label()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.Panel42 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob15Load = New System.Windows.Forms.Panel()
        Me.LabelJob15Load = New System.Windows.Forms.Label()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob16Load = New System.Windows.Forms.Panel()
        Me.LabelJob16Load = New System.Windows.Forms.Label()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob17Load = New System.Windows.Forms.Panel()
        Me.LabelJob17Load = New System.Windows.Forms.Label()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob18Load = New System.Windows.Forms.Panel()
        Me.LabelJob18Load = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob19Load = New System.Windows.Forms.Panel()
        Me.LabelJob19Load = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.PanelMeterJob20Load = New System.Windows.Forms.Panel()
        Me.LabelJob20Load = New System.Windows.Forms.Label()
        Me.GroupBoxMeterUsedPhysicalMemory = New System.Windows.Forms.GroupBox()
        Me.PanelUsedPhysicalMemory = New System.Windows.Forms.Panel()
        Me.PanelMeterUsedPhysicalMemoryBackground = New System.Windows.Forms.Panel()
        Me.PanelMeterUsedPhysicalMemory = New System.Windows.Forms.Panel()
        Me.LabelUsedPhysicalMemory = New System.Windows.Forms.Label()
        Me.GroupBoxCPUsLoad = New System.Windows.Forms.GroupBox()
        Me.PanelCpu1Load = New System.Windows.Forms.Panel()
        Me.PanelMeterCpu0LoadBackground = New System.Windows.Forms.Panel()
        Me.PanelMeterCpu1Load = New System.Windows.Forms.Panel()
        Me.LabelCpu1Load = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelXReportRunnerInfo = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxReportRunnerInfo = New System.Windows.Forms.TextBox()
        Me.JnButtonCopyProcessInfo = New jnWindowsControlsLibrary.jnButtonControl()
        Me.lblProcessWarning = New System.Windows.Forms.Label()
        Me.LabelPleaseWaitProcess = New System.Windows.Forms.Label()
        Me.GroupBoxProcessRecycleManagement = New System.Windows.Forms.GroupBox()
        Me.CheckBox15ProcessesRefresh = New System.Windows.Forms.CheckBox()
        Me.LabelBackground = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxSchedulerAll = New System.Windows.Forms.TextBox()
        Me.JnButtonCopyTaskSchedulerAll = New jnWindowsControlsLibrary.jnButtonControl()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxUpcomingRuns = New System.Windows.Forms.TextBox()
        Me.JnButtonCopyUpcomingRuns = New jnWindowsControlsLibrary.jnButtonControl()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxMissedRunsAndFailures = New System.Windows.Forms.TextBox()
        Me.JnButtonCopyMissesAndFailures = New jnWindowsControlsLibrary.jnButtonControl()
        Me.btnSchedulerRefresh = New jnWindowsControlsLibrary.jnButtonControl()
        Me.JnButtonControlUpdateTasks = New jnWindowsControlsLibrary.jnButtonControl()
        Me.LabelPleaseWaitScheduler = New System.Windows.Forms.Label()
        Me.LabelBackgroundScheduler = New System.Windows.Forms.Label()
        Me.LabelBatchAnalysisTitle = New System.Windows.Forms.Label()
        Me.LateCheckBoxBatchSearchDates = New System.Windows.Forms.CheckBox()
        Me.MonthCalendarBatchSearchStartDate = New DevComponents.Editors.DateTimeAdv.MonthCalendarAdv()
        Me.MonthCalendarBatchSearchEndDate = New DevComponents.Editors.DateTimeAdv.MonthCalendarAdv()
        Me.JTextBoxSearch = New System.Windows.Forms.TextBox()
        Me.JButtonSearchClear = New System.Windows.Forms.Button()
        Me.LabelSearchMultiFiles = New System.Windows.Forms.Label()
        Me.LabelPleaseWaitBatch = New System.Windows.Forms.Label()
        Me.DataGridViewDataCommonFolders = New System.Windows.Forms.DataGridView()
        Me.LabelBackgroundBatchAnalysis = New System.Windows.Forms.Label()
        Me.LabelViewerTitle = New System.Windows.Forms.Label()
        Me.CheckBoxViewerShowNonZero = New System.Windows.Forms.CheckBox()
        Me.JnButtonRefreshViewer = New jnWindowsControlsLibrary.jnButtonControl()
        Me.ProgressBarViewer = New System.Windows.Forms.ProgressBar()
        Me.LabelStatusViewer = New System.Windows.Forms.Label()
        Me.LabelPleaseWaitViewer = New System.Windows.Forms.Label()
        Me.TableLayoutPanelViewer = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelXViewerCount = New DevComponents.DotNetBar.LabelX()
        Me.LabelXLastCheck_Viewer = New DevComponents.DotNetBar.LabelX()
        Me.LabelXLastCheckCount_Viewer = New DevComponents.DotNetBar.LabelX()
        Me.PictureBoxImage_Viewer = New System.Windows.Forms.PictureBox()
        Me.LabelXDateRunReportTimeDelta = New DevComponents.DotNetBar.LabelX()
        Me.DataGridViewXViewer = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.ColumnImage_ViewerServerCol = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColumnStatusViewer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewX3Viewer = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelBackgroundViewerAnalysis = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelBatchLocation = New System.Windows.Forms.Label()
        Me.JnButtonOpenBatchBackups = New jnWindowsControlsLibrary.jnButtonControl()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabelViewerLocation = New System.Windows.Forms.Label()
        Me.JnButtonOpenViewerBackups = New jnWindowsControlsLibrary.jnButtonControl()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LabelBatchLogFileDirectory = New System.Windows.Forms.Label()
        Me.JnButtonOpenBatchLogDirectory = New jnWindowsControlsLibrary.jnButtonControl()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelViewerLogFileDirectory = New System.Windows.Forms.Label()
        Me.JnButtonOpenViewerLogDirectory = New jnWindowsControlsLibrary.jnButtonControl()
        Me.ToolStripRuleLogs = New System.Windows.Forms.ToolStrip()
        Me.ButtonItemFileRuleLogs = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemMailRuleLogs = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemSQLRuleLogs = New DevComponents.DotNetBar.ButtonItem()
        Me.CheckBoxBatchNonZeroOnly = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPreviousMonth = New System.Windows.Forms.CheckBox()
        Me.JnButtonRefreshBatch = New jnWindowsControlsLibrary.jnButtonControl()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DataGridViewX1 = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.DTAndType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Result = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogFileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelBackgroundBackups = New System.Windows.Forms.Label()
        Me.LabelEventServerTitle = New System.Windows.Forms.Label()
        Me.LabelEventServerLogDirectory = New System.Windows.Forms.Label()
        Me.JnButtonControl3 = New jnWindowsControlsLibrary.jnButtonControl()
        Me.CheckBoxEventServerNonZeroOnly = New System.Windows.Forms.CheckBox()
        Me.JnButtonRefreshEventServer = New jnWindowsControlsLibrary.jnButtonControl()
        Me.ProgressBarEventServer = New System.Windows.Forms.ProgressBar()
        Me.LabelStatusEventServer = New System.Windows.Forms.Label()
        Me.LabelPleaseWaitEventServer = New System.Windows.Forms.Label()
        Me.DataGridViewX2EventServer = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResultES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelBackgroundEventServer = New System.Windows.Forms.Label()
        Me.SuperTabControlEventServer.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.SuperTabControlPanel5.SuspendLayout()
        Me.SuperTabControlPanel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel52.SuspendLayout()
        Me.Panel53.SuspendLayout()
        Me.Panel49.SuspendLayout()
        Me.Panel51.SuspendLayout()
        Me.Panel46.SuspendLayout()
        Me.Panel48.SuspendLayout()
        Me.Panel43.SuspendLayout()
        Me.Panel45.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel42.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.GroupBoxMeterUsedPhysicalMemory.SuspendLayout()
        Me.PanelUsedPhysicalMemory.SuspendLayout()
        Me.PanelMeterUsedPhysicalMemoryBackground.SuspendLayout()
        Me.GroupBoxCPUsLoad.SuspendLayout()
        Me.PanelCpu1Load.SuspendLayout()
        Me.PanelMeterCpu0LoadBackground.SuspendLayout()
        Me.GroupBoxProcessRecycleManagement.SuspendLayout()
        Me.TableLayoutPanelViewer.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Interval = 40000
        '
        'TimerMeters
        '
        Me.TimerMeters.Interval = 1000
        '
        'PerformanceCounterCPUTotal
        '
        Me.PerformanceCounterCPUTotal.CategoryName = "Processor"
        Me.PerformanceCounterCPUTotal.CounterName = "% Processor Time"
        Me.PerformanceCounterCPUTotal.InstanceName = "_Total"
        '
        'PerformanceCounterJob1
        '
        Me.PerformanceCounterJob1.CategoryName = "Process"
        Me.PerformanceCounterJob1.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob2
        '
        Me.PerformanceCounterJob2.CategoryName = "Process"
        Me.PerformanceCounterJob2.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob3
        '
        Me.PerformanceCounterJob3.CategoryName = "Process"
        Me.PerformanceCounterJob3.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob4
        '
        Me.PerformanceCounterJob4.CategoryName = "Process"
        Me.PerformanceCounterJob4.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob5
        '
        Me.PerformanceCounterJob5.CategoryName = "Process"
        Me.PerformanceCounterJob5.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob6
        '
        Me.PerformanceCounterJob6.CategoryName = "Process"
        Me.PerformanceCounterJob6.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob7
        '
        Me.PerformanceCounterJob7.CategoryName = "Process"
        Me.PerformanceCounterJob7.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob8
        '
        Me.PerformanceCounterJob8.CategoryName = "Process"
        Me.PerformanceCounterJob8.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob9
        '
        Me.PerformanceCounterJob9.CategoryName = "Process"
        Me.PerformanceCounterJob9.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob10
        '
        Me.PerformanceCounterJob10.CategoryName = "Process"
        Me.PerformanceCounterJob10.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob11
        '
        Me.PerformanceCounterJob11.CategoryName = "Process"
        Me.PerformanceCounterJob11.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob12
        '
        Me.PerformanceCounterJob12.CategoryName = "Process"
        Me.PerformanceCounterJob12.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob13
        '
        Me.PerformanceCounterJob13.CategoryName = "Process"
        Me.PerformanceCounterJob13.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob14
        '
        Me.PerformanceCounterJob14.CategoryName = "Process"
        Me.PerformanceCounterJob14.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob15
        '
        Me.PerformanceCounterJob15.CategoryName = "Process"
        Me.PerformanceCounterJob15.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob16
        '
        Me.PerformanceCounterJob16.CategoryName = "Process"
        Me.PerformanceCounterJob16.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob17
        '
        Me.PerformanceCounterJob17.CategoryName = "Process"
        Me.PerformanceCounterJob17.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob18
        '
        Me.PerformanceCounterJob18.CategoryName = "Process"
        Me.PerformanceCounterJob18.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob19
        '
        Me.PerformanceCounterJob19.CategoryName = "Process"
        Me.PerformanceCounterJob19.CounterName = "% Processor Time"
        '
        'PerformanceCounterJob20
        '
        Me.PerformanceCounterJob20.CategoryName = "Process"
        Me.PerformanceCounterJob20.CounterName = "% Processor Time"
        '
        'SuperTabControlEventServer
        '
        Me.SuperTabControlEventServer.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControlEventServer.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControlEventServer.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControlEventServer.Controls.Add(Me.SuperTabControlPanel4)
        Me.SuperTabControlEventServer.Controls.Add(Me.SuperTabControlPanel5)
        Me.SuperTabControlEventServer.Controls.Add(Me.SuperTabControlPanel6)
        Me.SuperTabControlEventServer.AddTabs(Me.SuperTabItem1Processes, Me.SuperTabItem2Scheduler, Me.SuperTabItem3Batch, Me.SuperTabItemViewer, Me.SuperTabItemBackups, Me.SuperTabItemEventServer)
        Me.SuperTabControlEventServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlEventServer.Name = "SuperTabControlEventServer"
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.JnButtonServices)
        Me.PanelBottom.Controls.Add(Me.JnButtonEventViewer)
        Me.PanelBottom.Controls.Add(Me.JnButtonControl1)
        Me.PanelBottom.Controls.Add(Me.JnButtonOK)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Height = 50
        Me.PanelBottom.Name = "PanelBottom"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelJobsMonitored, Me.ToolStripStatusLabelMonitorStatus, Me.ToolStripStatusLabelLastContact2, Me.lnkBatchLogFileFolder, Me.lnkViewerLogFileFolder, Me.lnkScheduledTaskReport, Me.ToolStripStatusLabelStatus})
        Me.StatusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.ReflectionImage1)
        Me.PanelTop.Controls.Add(Me.Label1)
        Me.PanelTop.Controls.Add(Me.Label2)
        Me.PanelTop.Controls.Add(Me.LabelJNRRINILocation)
        Me.PanelTop.Controls.Add(Me.LabelRunAsAdministrator)
        Me.PanelTop.Controls.Add(Me.LabelX1)
        Me.PanelTop.Controls.Add(Me.Slider1TimerValue)
        Me.PanelTop.Controls.Add(Me.chkBoxDebugMode)
        Me.PanelTop.Controls.Add(Me.JnComboBoxAction)
        Me.PanelTop.Controls.Add(Me.JnButtonStartStop)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Height = 64
        Me.PanelTop.Name = "PanelTop"
        '
        'ReflectionImage1
        '
        Me.ReflectionImage1.Location = New System.Drawing.Point(4, 4)
        Me.ReflectionImage1.Size = New System.Drawing.Size(56, 56)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(64, 6)
        Me.Label1.Size = New System.Drawing.Size(400, 26)
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Text = "Report Runner Monitor Debugger"
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(64, 38)
        Me.Label2.Size = New System.Drawing.Size(250, 20)
        Me.Label2.Name = "Label2"
        '
        'LabelJNRRINILocation
        '
        Me.LabelJNRRINILocation.Location = New System.Drawing.Point(320, 38)
        Me.LabelJNRRINILocation.Size = New System.Drawing.Size(140, 20)
        Me.LabelJNRRINILocation.Name = "LabelJNRRINILocation"
        '
        'LabelRunAsAdministrator
        '
        Me.LabelRunAsAdministrator.Location = New System.Drawing.Point(470, 10)
        Me.LabelRunAsAdministrator.Size = New System.Drawing.Size(200, 20)
        Me.LabelRunAsAdministrator.Name = "LabelRunAsAdministrator"
        '
        'LabelX1
        '
        Me.LabelX1.Location = New System.Drawing.Point(470, 36)
        Me.LabelX1.Size = New System.Drawing.Size(155, 20)
        Me.LabelX1.Text = "Timer (x 20 seconds)"
        Me.LabelX1.Name = "LabelX1"
        '
        'Slider1TimerValue
        '
        Me.Slider1TimerValue.Location = New System.Drawing.Point(630, 14)
        Me.Slider1TimerValue.Size = New System.Drawing.Size(150, 30)
        Me.Slider1TimerValue.AutoSize = False
        Me.Slider1TimerValue.Maximum = 10
        Me.Slider1TimerValue.Value = 2
        Me.Slider1TimerValue.Name = "Slider1TimerValue"
        '
        'chkBoxDebugMode
        '
        Me.chkBoxDebugMode.Location = New System.Drawing.Point(790, 6)
        Me.chkBoxDebugMode.AutoSize = True
        Me.chkBoxDebugMode.Enabled = False
        Me.chkBoxDebugMode.Text = "Protected mode"
        Me.chkBoxDebugMode.Checked = True
        Me.chkBoxDebugMode.Name = "chkBoxDebugMode"
        '
        'JnComboBoxAction
        '
        Me.JnComboBoxAction.Location = New System.Drawing.Point(790, 32)
        Me.JnComboBoxAction.Size = New System.Drawing.Size(140, 21)
        Me.JnComboBoxAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.JnComboBoxAction.Name = "JnComboBoxAction"
        '
        'JnButtonStartStop
        '
        Me.JnButtonStartStop.Location = New System.Drawing.Point(940, 28)
        Me.JnButtonStartStop.Size = New System.Drawing.Size(120, 30)
        Me.JnButtonStartStop.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonStartStop.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonStartStop.Text = "Start / Stop"
        Me.JnButtonStartStop.Name = "JnButtonStartStop"
        '
        'JnButtonServices
        '
        Me.JnButtonServices.Location = New System.Drawing.Point(8, 8)
        Me.JnButtonServices.Size = New System.Drawing.Size(130, 34)
        Me.JnButtonServices.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonServices.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonServices.Text = "Services"
        Me.JnButtonServices.Name = "JnButtonServices"
        '
        'JnButtonEventViewer
        '
        Me.JnButtonEventViewer.Location = New System.Drawing.Point(146, 8)
        Me.JnButtonEventViewer.Size = New System.Drawing.Size(130, 34)
        Me.JnButtonEventViewer.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonEventViewer.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonEventViewer.Text = "Event Viewer"
        Me.JnButtonEventViewer.Name = "JnButtonEventViewer"
        '
        'JnButtonControl1
        '
        Me.JnButtonControl1.Location = New System.Drawing.Point(284, 8)
        Me.JnButtonControl1.Size = New System.Drawing.Size(130, 34)
        Me.JnButtonControl1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonControl1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonControl1.Text = "Support"
        Me.JnButtonControl1.Name = "JnButtonControl1"
        '
        'JnButtonOK
        '
        Me.JnButtonOK.Location = New System.Drawing.Point(940, 8)
        Me.JnButtonOK.Size = New System.Drawing.Size(130, 34)
        Me.JnButtonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonOK.Text = "OK"
        Me.JnButtonOK.Name = "JnButtonOK"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox1)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBoxMeterUsedPhysicalMemory)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBoxCPUsLoad)
        Me.SuperTabControlPanel1.Controls.Add(Me.Label3)
        Me.SuperTabControlPanel1.Controls.Add(Me.LabelXReportRunnerInfo)
        Me.SuperTabControlPanel1.Controls.Add(Me.TextBoxReportRunnerInfo)
        Me.SuperTabControlPanel1.Controls.Add(Me.JnButtonCopyProcessInfo)
        Me.SuperTabControlPanel1.Controls.Add(Me.lblProcessWarning)
        Me.SuperTabControlPanel1.Controls.Add(Me.LabelPleaseWaitProcess)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBoxProcessRecycleManagement)
        Me.SuperTabControlPanel1.Controls.Add(Me.LabelBackground)
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(1080, 594)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        '
        'SuperTabItem1Processes
        '
        Me.SuperTabItem1Processes.Text = "Processes"
        Me.SuperTabItem1Processes.AttachedControl = Me.SuperTabControlPanel1
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.Label4)
        Me.SuperTabControlPanel2.Controls.Add(Me.TextBoxSchedulerAll)
        Me.SuperTabControlPanel2.Controls.Add(Me.JnButtonCopyTaskSchedulerAll)
        Me.SuperTabControlPanel2.Controls.Add(Me.Label5)
        Me.SuperTabControlPanel2.Controls.Add(Me.TextBoxUpcomingRuns)
        Me.SuperTabControlPanel2.Controls.Add(Me.JnButtonCopyUpcomingRuns)
        Me.SuperTabControlPanel2.Controls.Add(Me.Label6)
        Me.SuperTabControlPanel2.Controls.Add(Me.TextBoxMissedRunsAndFailures)
        Me.SuperTabControlPanel2.Controls.Add(Me.JnButtonCopyMissesAndFailures)
        Me.SuperTabControlPanel2.Controls.Add(Me.btnSchedulerRefresh)
        Me.SuperTabControlPanel2.Controls.Add(Me.JnButtonControlUpdateTasks)
        Me.SuperTabControlPanel2.Controls.Add(Me.LabelPleaseWaitScheduler)
        Me.SuperTabControlPanel2.Controls.Add(Me.LabelBackgroundScheduler)
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(1080, 594)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        '
        'SuperTabItem2Scheduler
        '
        Me.SuperTabItem2Scheduler.Text = "Scheduler"
        Me.SuperTabItem2Scheduler.AttachedControl = Me.SuperTabControlPanel2
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.LabelBatchAnalysisTitle)
        Me.SuperTabControlPanel3.Controls.Add(Me.LateCheckBoxBatchSearchDates)
        Me.SuperTabControlPanel3.Controls.Add(Me.MonthCalendarBatchSearchStartDate)
        Me.SuperTabControlPanel3.Controls.Add(Me.MonthCalendarBatchSearchEndDate)
        Me.SuperTabControlPanel3.Controls.Add(Me.JTextBoxSearch)
        Me.SuperTabControlPanel3.Controls.Add(Me.JButtonSearchClear)
        Me.SuperTabControlPanel3.Controls.Add(Me.LabelSearchMultiFiles)
        Me.SuperTabControlPanel3.Controls.Add(Me.LabelPleaseWaitBatch)
        Me.SuperTabControlPanel3.Controls.Add(Me.DataGridViewDataCommonFolders)
        Me.SuperTabControlPanel3.Controls.Add(Me.LabelBackgroundBatchAnalysis)
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(1080, 594)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        '
        'SuperTabItem3Batch
        '
        Me.SuperTabItem3Batch.Text = "Batch"
        Me.SuperTabItem3Batch.AttachedControl = Me.SuperTabControlPanel3
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.LabelViewerTitle)
        Me.SuperTabControlPanel4.Controls.Add(Me.CheckBoxViewerShowNonZero)
        Me.SuperTabControlPanel4.Controls.Add(Me.JnButtonRefreshViewer)
        Me.SuperTabControlPanel4.Controls.Add(Me.ProgressBarViewer)
        Me.SuperTabControlPanel4.Controls.Add(Me.LabelStatusViewer)
        Me.SuperTabControlPanel4.Controls.Add(Me.LabelPleaseWaitViewer)
        Me.SuperTabControlPanel4.Controls.Add(Me.TableLayoutPanelViewer)
        Me.SuperTabControlPanel4.Controls.Add(Me.DataGridViewX3Viewer)
        Me.SuperTabControlPanel4.Controls.Add(Me.LabelBackgroundViewerAnalysis)
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(1080, 594)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        '
        'SuperTabItemViewer
        '
        Me.SuperTabItemViewer.Text = "Viewer"
        Me.SuperTabItemViewer.AttachedControl = Me.SuperTabControlPanel4
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Controls.Add(Me.Label7)
        Me.SuperTabControlPanel5.Controls.Add(Me.LabelBatchLocation)
        Me.SuperTabControlPanel5.Controls.Add(Me.JnButtonOpenBatchBackups)
        Me.SuperTabControlPanel5.Controls.Add(Me.Label8)
        Me.SuperTabControlPanel5.Controls.Add(Me.LabelViewerLocation)
        Me.SuperTabControlPanel5.Controls.Add(Me.JnButtonOpenViewerBackups)
        Me.SuperTabControlPanel5.Controls.Add(Me.Label10)
        Me.SuperTabControlPanel5.Controls.Add(Me.LabelBatchLogFileDirectory)
        Me.SuperTabControlPanel5.Controls.Add(Me.JnButtonOpenBatchLogDirectory)
        Me.SuperTabControlPanel5.Controls.Add(Me.Label9)
        Me.SuperTabControlPanel5.Controls.Add(Me.LabelViewerLogFileDirectory)
        Me.SuperTabControlPanel5.Controls.Add(Me.JnButtonOpenViewerLogDirectory)
        Me.SuperTabControlPanel5.Controls.Add(Me.ToolStripRuleLogs)
        Me.SuperTabControlPanel5.Controls.Add(Me.CheckBoxBatchNonZeroOnly)
        Me.SuperTabControlPanel5.Controls.Add(Me.CheckBoxPreviousMonth)
        Me.SuperTabControlPanel5.Controls.Add(Me.JnButtonRefreshBatch)
        Me.SuperTabControlPanel5.Controls.Add(Me.ProgressBar1)
        Me.SuperTabControlPanel5.Controls.Add(Me.Label12)
        Me.SuperTabControlPanel5.Controls.Add(Me.DataGridViewX1)
        Me.SuperTabControlPanel5.Controls.Add(Me.LabelBackgroundBackups)
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(1080, 594)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        '
        'SuperTabItemBackups
        '
        Me.SuperTabItemBackups.Text = "Backups"
        Me.SuperTabItemBackups.AttachedControl = Me.SuperTabControlPanel5
        '
        'SuperTabControlPanel6
        '
        Me.SuperTabControlPanel6.Controls.Add(Me.LabelEventServerTitle)
        Me.SuperTabControlPanel6.Controls.Add(Me.LabelEventServerLogDirectory)
        Me.SuperTabControlPanel6.Controls.Add(Me.JnButtonControl3)
        Me.SuperTabControlPanel6.Controls.Add(Me.CheckBoxEventServerNonZeroOnly)
        Me.SuperTabControlPanel6.Controls.Add(Me.JnButtonRefreshEventServer)
        Me.SuperTabControlPanel6.Controls.Add(Me.ProgressBarEventServer)
        Me.SuperTabControlPanel6.Controls.Add(Me.LabelStatusEventServer)
        Me.SuperTabControlPanel6.Controls.Add(Me.LabelPleaseWaitEventServer)
        Me.SuperTabControlPanel6.Controls.Add(Me.DataGridViewX2EventServer)
        Me.SuperTabControlPanel6.Controls.Add(Me.LabelBackgroundEventServer)
        Me.SuperTabControlPanel6.Size = New System.Drawing.Size(1080, 594)
        Me.SuperTabControlPanel6.Name = "SuperTabControlPanel6"
        '
        'SuperTabItemEventServer
        '
        Me.SuperTabItemEventServer.Text = "Event Server"
        Me.SuperTabItemEventServer.AttachedControl = Me.SuperTabControlPanel6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel8)
        Me.GroupBox1.Controls.Add(Me.Panel11)
        Me.GroupBox1.Controls.Add(Me.Panel14)
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.Panel15)
        Me.GroupBox1.Controls.Add(Me.Panel9)
        Me.GroupBox1.Controls.Add(Me.Panel22)
        Me.GroupBox1.Controls.Add(Me.Panel17)
        Me.GroupBox1.Controls.Add(Me.Panel52)
        Me.GroupBox1.Controls.Add(Me.Panel49)
        Me.GroupBox1.Controls.Add(Me.Panel46)
        Me.GroupBox1.Controls.Add(Me.Panel43)
        Me.GroupBox1.Controls.Add(Me.Panel40)
        Me.GroupBox1.Controls.Add(Me.Panel37)
        Me.GroupBox1.Controls.Add(Me.Panel34)
        Me.GroupBox1.Controls.Add(Me.Panel31)
        Me.GroupBox1.Controls.Add(Me.Panel28)
        Me.GroupBox1.Controls.Add(Me.Panel25)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(1052, 180)
        Me.GroupBox1.Text = "Job Load"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.LabelJob1Load)
        Me.Panel1.Location = New System.Drawing.Point(8, 20)
        Me.Panel1.Size = New System.Drawing.Size(48, 150)
        Me.Panel1.Name = "Panel1"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.PanelMeterJob1Load)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel4.Name = "Panel4"
        '
        'PanelMeterJob1Load
        '
        Me.PanelMeterJob1Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob1Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob1Load.Height = 130
        Me.PanelMeterJob1Load.Name = "PanelMeterJob1Load"
        '
        'LabelJob1Load
        '
        Me.LabelJob1Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob1Load.Height = 16
        Me.LabelJob1Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob1Load.Text = "-"
        Me.LabelJob1Load.Name = "LabelJob1Load"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.LabelJob2Load)
        Me.Panel2.Location = New System.Drawing.Point(60, 20)
        Me.Panel2.Size = New System.Drawing.Size(48, 150)
        Me.Panel2.Name = "Panel2"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.PanelMeterJob2Load)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel7.Name = "Panel7"
        '
        'PanelMeterJob2Load
        '
        Me.PanelMeterJob2Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob2Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob2Load.Height = 130
        Me.PanelMeterJob2Load.Name = "PanelMeterJob2Load"
        '
        'LabelJob2Load
        '
        Me.LabelJob2Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob2Load.Height = 16
        Me.LabelJob2Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob2Load.Text = "-"
        Me.LabelJob2Load.Name = "LabelJob2Load"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Panel10)
        Me.Panel8.Controls.Add(Me.LabelJob3Load)
        Me.Panel8.Location = New System.Drawing.Point(112, 20)
        Me.Panel8.Size = New System.Drawing.Size(48, 150)
        Me.Panel8.Name = "Panel8"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.PanelMeterJob3Load)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel10.Name = "Panel10"
        '
        'PanelMeterJob3Load
        '
        Me.PanelMeterJob3Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob3Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob3Load.Height = 130
        Me.PanelMeterJob3Load.Name = "PanelMeterJob3Load"
        '
        'LabelJob3Load
        '
        Me.LabelJob3Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob3Load.Height = 16
        Me.LabelJob3Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob3Load.Text = "-"
        Me.LabelJob3Load.Name = "LabelJob3Load"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Panel13)
        Me.Panel11.Controls.Add(Me.LabelJob4Load)
        Me.Panel11.Location = New System.Drawing.Point(164, 20)
        Me.Panel11.Size = New System.Drawing.Size(48, 150)
        Me.Panel11.Name = "Panel11"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.PanelMeterJob4Load)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel13.Name = "Panel13"
        '
        'PanelMeterJob4Load
        '
        Me.PanelMeterJob4Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob4Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob4Load.Height = 130
        Me.PanelMeterJob4Load.Name = "PanelMeterJob4Load"
        '
        'LabelJob4Load
        '
        Me.LabelJob4Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob4Load.Height = 16
        Me.LabelJob4Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob4Load.Text = "-"
        Me.LabelJob4Load.Name = "LabelJob4Load"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Panel16)
        Me.Panel14.Controls.Add(Me.LabelJob5Load)
        Me.Panel14.Location = New System.Drawing.Point(216, 20)
        Me.Panel14.Size = New System.Drawing.Size(48, 150)
        Me.Panel14.Name = "Panel14"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.PanelMeterJob5Load)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel16.Name = "Panel16"
        '
        'PanelMeterJob5Load
        '
        Me.PanelMeterJob5Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob5Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob5Load.Height = 130
        Me.PanelMeterJob5Load.Name = "PanelMeterJob5Load"
        '
        'LabelJob5Load
        '
        Me.LabelJob5Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob5Load.Height = 16
        Me.LabelJob5Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob5Load.Text = "-"
        Me.LabelJob5Load.Name = "LabelJob5Load"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel12)
        Me.Panel5.Controls.Add(Me.LabelJob6Load)
        Me.Panel5.Location = New System.Drawing.Point(268, 20)
        Me.Panel5.Size = New System.Drawing.Size(48, 150)
        Me.Panel5.Name = "Panel5"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.PanelMeterJob6Load)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel12.Name = "Panel12"
        '
        'PanelMeterJob6Load
        '
        Me.PanelMeterJob6Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob6Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob6Load.Height = 130
        Me.PanelMeterJob6Load.Name = "PanelMeterJob6Load"
        '
        'LabelJob6Load
        '
        Me.LabelJob6Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob6Load.Height = 16
        Me.LabelJob6Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob6Load.Text = "-"
        Me.LabelJob6Load.Name = "LabelJob6Load"
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.Panel18)
        Me.Panel15.Controls.Add(Me.LabelJob7Load)
        Me.Panel15.Location = New System.Drawing.Point(320, 20)
        Me.Panel15.Size = New System.Drawing.Size(48, 150)
        Me.Panel15.Name = "Panel15"
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.PanelMeterJob7Load)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel18.Name = "Panel18"
        '
        'PanelMeterJob7Load
        '
        Me.PanelMeterJob7Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob7Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob7Load.Height = 130
        Me.PanelMeterJob7Load.Name = "PanelMeterJob7Load"
        '
        'LabelJob7Load
        '
        Me.LabelJob7Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob7Load.Height = 16
        Me.LabelJob7Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob7Load.Text = "-"
        Me.LabelJob7Load.Name = "LabelJob7Load"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Panel19)
        Me.Panel9.Controls.Add(Me.LabelJob8Load)
        Me.Panel9.Location = New System.Drawing.Point(372, 20)
        Me.Panel9.Size = New System.Drawing.Size(48, 150)
        Me.Panel9.Name = "Panel9"
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.PanelMeterJob8Load)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel19.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel19.Name = "Panel19"
        '
        'PanelMeterJob8Load
        '
        Me.PanelMeterJob8Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob8Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob8Load.Height = 130
        Me.PanelMeterJob8Load.Name = "PanelMeterJob8Load"
        '
        'LabelJob8Load
        '
        Me.LabelJob8Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob8Load.Height = 16
        Me.LabelJob8Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob8Load.Text = "-"
        Me.LabelJob8Load.Name = "LabelJob8Load"
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.Panel24)
        Me.Panel22.Controls.Add(Me.LabelJob9Load)
        Me.Panel22.Location = New System.Drawing.Point(424, 20)
        Me.Panel22.Size = New System.Drawing.Size(48, 150)
        Me.Panel22.Name = "Panel22"
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.PanelMeterJob9Load)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel24.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel24.Name = "Panel24"
        '
        'PanelMeterJob9Load
        '
        Me.PanelMeterJob9Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob9Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob9Load.Height = 130
        Me.PanelMeterJob9Load.Name = "PanelMeterJob9Load"
        '
        'LabelJob9Load
        '
        Me.LabelJob9Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob9Load.Height = 16
        Me.LabelJob9Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob9Load.Text = "-"
        Me.LabelJob9Load.Name = "LabelJob9Load"
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.Panel21)
        Me.Panel17.Controls.Add(Me.LabelJob10Load)
        Me.Panel17.Location = New System.Drawing.Point(476, 20)
        Me.Panel17.Size = New System.Drawing.Size(48, 150)
        Me.Panel17.Name = "Panel17"
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.PanelMeterJob10Load)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel21.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel21.Name = "Panel21"
        '
        'PanelMeterJob10Load
        '
        Me.PanelMeterJob10Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob10Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob10Load.Height = 130
        Me.PanelMeterJob10Load.Name = "PanelMeterJob10Load"
        '
        'LabelJob10Load
        '
        Me.LabelJob10Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob10Load.Height = 16
        Me.LabelJob10Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob10Load.Text = "-"
        Me.LabelJob10Load.Name = "LabelJob10Load"
        '
        'Panel52
        '
        Me.Panel52.Controls.Add(Me.Panel53)
        Me.Panel52.Controls.Add(Me.LabelJob11Load)
        Me.Panel52.Location = New System.Drawing.Point(528, 20)
        Me.Panel52.Size = New System.Drawing.Size(48, 150)
        Me.Panel52.Name = "Panel52"
        '
        'Panel53
        '
        Me.Panel53.Controls.Add(Me.PanelMeterJob11Load)
        Me.Panel53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel53.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel53.Name = "Panel53"
        '
        'PanelMeterJob11Load
        '
        Me.PanelMeterJob11Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob11Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob11Load.Height = 130
        Me.PanelMeterJob11Load.Name = "PanelMeterJob11Load"
        '
        'LabelJob11Load
        '
        Me.LabelJob11Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob11Load.Height = 16
        Me.LabelJob11Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob11Load.Text = "-"
        Me.LabelJob11Load.Name = "LabelJob11Load"
        '
        'Panel49
        '
        Me.Panel49.Controls.Add(Me.Panel51)
        Me.Panel49.Controls.Add(Me.LabelJob12Load)
        Me.Panel49.Location = New System.Drawing.Point(580, 20)
        Me.Panel49.Size = New System.Drawing.Size(48, 150)
        Me.Panel49.Name = "Panel49"
        '
        'Panel51
        '
        Me.Panel51.Controls.Add(Me.PanelMeterJob12Load)
        Me.Panel51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel51.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel51.Name = "Panel51"
        '
        'PanelMeterJob12Load
        '
        Me.PanelMeterJob12Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob12Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob12Load.Height = 130
        Me.PanelMeterJob12Load.Name = "PanelMeterJob12Load"
        '
        'LabelJob12Load
        '
        Me.LabelJob12Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob12Load.Height = 16
        Me.LabelJob12Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob12Load.Text = "-"
        Me.LabelJob12Load.Name = "LabelJob12Load"
        '
        'Panel46
        '
        Me.Panel46.Controls.Add(Me.Panel48)
        Me.Panel46.Controls.Add(Me.LabelJob13Load)
        Me.Panel46.Location = New System.Drawing.Point(632, 20)
        Me.Panel46.Size = New System.Drawing.Size(48, 150)
        Me.Panel46.Name = "Panel46"
        '
        'Panel48
        '
        Me.Panel48.Controls.Add(Me.PanelMeterJob13Load)
        Me.Panel48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel48.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel48.Name = "Panel48"
        '
        'PanelMeterJob13Load
        '
        Me.PanelMeterJob13Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob13Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob13Load.Height = 130
        Me.PanelMeterJob13Load.Name = "PanelMeterJob13Load"
        '
        'LabelJob13Load
        '
        Me.LabelJob13Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob13Load.Height = 16
        Me.LabelJob13Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob13Load.Text = "-"
        Me.LabelJob13Load.Name = "LabelJob13Load"
        '
        'Panel43
        '
        Me.Panel43.Controls.Add(Me.Panel45)
        Me.Panel43.Controls.Add(Me.LabelJob14Load)
        Me.Panel43.Location = New System.Drawing.Point(684, 20)
        Me.Panel43.Size = New System.Drawing.Size(48, 150)
        Me.Panel43.Name = "Panel43"
        '
        'Panel45
        '
        Me.Panel45.Controls.Add(Me.PanelMeterJob14Load)
        Me.Panel45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel45.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel45.Name = "Panel45"
        '
        'PanelMeterJob14Load
        '
        Me.PanelMeterJob14Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob14Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob14Load.Height = 130
        Me.PanelMeterJob14Load.Name = "PanelMeterJob14Load"
        '
        'LabelJob14Load
        '
        Me.LabelJob14Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob14Load.Height = 16
        Me.LabelJob14Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob14Load.Text = "-"
        Me.LabelJob14Load.Name = "LabelJob14Load"
        '
        'Panel40
        '
        Me.Panel40.Controls.Add(Me.Panel42)
        Me.Panel40.Controls.Add(Me.LabelJob15Load)
        Me.Panel40.Location = New System.Drawing.Point(736, 20)
        Me.Panel40.Size = New System.Drawing.Size(48, 150)
        Me.Panel40.Name = "Panel40"
        '
        'Panel42
        '
        Me.Panel42.Controls.Add(Me.PanelMeterJob15Load)
        Me.Panel42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel42.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel42.Name = "Panel42"
        '
        'PanelMeterJob15Load
        '
        Me.PanelMeterJob15Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob15Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob15Load.Height = 130
        Me.PanelMeterJob15Load.Name = "PanelMeterJob15Load"
        '
        'LabelJob15Load
        '
        Me.LabelJob15Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob15Load.Height = 16
        Me.LabelJob15Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob15Load.Text = "-"
        Me.LabelJob15Load.Name = "LabelJob15Load"
        '
        'Panel37
        '
        Me.Panel37.Controls.Add(Me.Panel39)
        Me.Panel37.Controls.Add(Me.LabelJob16Load)
        Me.Panel37.Location = New System.Drawing.Point(788, 20)
        Me.Panel37.Size = New System.Drawing.Size(48, 150)
        Me.Panel37.Name = "Panel37"
        '
        'Panel39
        '
        Me.Panel39.Controls.Add(Me.PanelMeterJob16Load)
        Me.Panel39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel39.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel39.Name = "Panel39"
        '
        'PanelMeterJob16Load
        '
        Me.PanelMeterJob16Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob16Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob16Load.Height = 130
        Me.PanelMeterJob16Load.Name = "PanelMeterJob16Load"
        '
        'LabelJob16Load
        '
        Me.LabelJob16Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob16Load.Height = 16
        Me.LabelJob16Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob16Load.Text = "-"
        Me.LabelJob16Load.Name = "LabelJob16Load"
        '
        'Panel34
        '
        Me.Panel34.Controls.Add(Me.Panel36)
        Me.Panel34.Controls.Add(Me.LabelJob17Load)
        Me.Panel34.Location = New System.Drawing.Point(840, 20)
        Me.Panel34.Size = New System.Drawing.Size(48, 150)
        Me.Panel34.Name = "Panel34"
        '
        'Panel36
        '
        Me.Panel36.Controls.Add(Me.PanelMeterJob17Load)
        Me.Panel36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel36.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel36.Name = "Panel36"
        '
        'PanelMeterJob17Load
        '
        Me.PanelMeterJob17Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob17Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob17Load.Height = 130
        Me.PanelMeterJob17Load.Name = "PanelMeterJob17Load"
        '
        'LabelJob17Load
        '
        Me.LabelJob17Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob17Load.Height = 16
        Me.LabelJob17Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob17Load.Text = "-"
        Me.LabelJob17Load.Name = "LabelJob17Load"
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.Panel33)
        Me.Panel31.Controls.Add(Me.LabelJob18Load)
        Me.Panel31.Location = New System.Drawing.Point(892, 20)
        Me.Panel31.Size = New System.Drawing.Size(48, 150)
        Me.Panel31.Name = "Panel31"
        '
        'Panel33
        '
        Me.Panel33.Controls.Add(Me.PanelMeterJob18Load)
        Me.Panel33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel33.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel33.Name = "Panel33"
        '
        'PanelMeterJob18Load
        '
        Me.PanelMeterJob18Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob18Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob18Load.Height = 130
        Me.PanelMeterJob18Load.Name = "PanelMeterJob18Load"
        '
        'LabelJob18Load
        '
        Me.LabelJob18Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob18Load.Height = 16
        Me.LabelJob18Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob18Load.Text = "-"
        Me.LabelJob18Load.Name = "LabelJob18Load"
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.Panel30)
        Me.Panel28.Controls.Add(Me.LabelJob19Load)
        Me.Panel28.Location = New System.Drawing.Point(944, 20)
        Me.Panel28.Size = New System.Drawing.Size(48, 150)
        Me.Panel28.Name = "Panel28"
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.PanelMeterJob19Load)
        Me.Panel30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel30.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel30.Name = "Panel30"
        '
        'PanelMeterJob19Load
        '
        Me.PanelMeterJob19Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob19Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob19Load.Height = 130
        Me.PanelMeterJob19Load.Name = "PanelMeterJob19Load"
        '
        'LabelJob19Load
        '
        Me.LabelJob19Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob19Load.Height = 16
        Me.LabelJob19Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob19Load.Text = "-"
        Me.LabelJob19Load.Name = "LabelJob19Load"
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.Panel27)
        Me.Panel25.Controls.Add(Me.LabelJob20Load)
        Me.Panel25.Location = New System.Drawing.Point(996, 20)
        Me.Panel25.Size = New System.Drawing.Size(48, 150)
        Me.Panel25.Name = "Panel25"
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.PanelMeterJob20Load)
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel27.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel27.Name = "Panel27"
        '
        'PanelMeterJob20Load
        '
        Me.PanelMeterJob20Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterJob20Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterJob20Load.Height = 130
        Me.PanelMeterJob20Load.Name = "PanelMeterJob20Load"
        '
        'LabelJob20Load
        '
        Me.LabelJob20Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelJob20Load.Height = 16
        Me.LabelJob20Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelJob20Load.Text = "-"
        Me.LabelJob20Load.Name = "LabelJob20Load"
        '
        'GroupBoxMeterUsedPhysicalMemory
        '
        Me.GroupBoxMeterUsedPhysicalMemory.Controls.Add(Me.PanelUsedPhysicalMemory)
        Me.GroupBoxMeterUsedPhysicalMemory.Location = New System.Drawing.Point(8, 196)
        Me.GroupBoxMeterUsedPhysicalMemory.Size = New System.Drawing.Size(250, 200)
        Me.GroupBoxMeterUsedPhysicalMemory.Text = "Physical Memory"
        Me.GroupBoxMeterUsedPhysicalMemory.Name = "GroupBoxMeterUsedPhysicalMemory"
        '
        'PanelUsedPhysicalMemory
        '
        Me.PanelUsedPhysicalMemory.Controls.Add(Me.PanelMeterUsedPhysicalMemoryBackground)
        Me.PanelUsedPhysicalMemory.Controls.Add(Me.LabelUsedPhysicalMemory)
        Me.PanelUsedPhysicalMemory.Location = New System.Drawing.Point(100, 20)
        Me.PanelUsedPhysicalMemory.Size = New System.Drawing.Size(48, 170)
        Me.PanelUsedPhysicalMemory.Name = "PanelUsedPhysicalMemory"
        '
        'PanelMeterUsedPhysicalMemoryBackground
        '
        Me.PanelMeterUsedPhysicalMemoryBackground.Controls.Add(Me.PanelMeterUsedPhysicalMemory)
        Me.PanelMeterUsedPhysicalMemoryBackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMeterUsedPhysicalMemoryBackground.BackColor = System.Drawing.Color.LimeGreen
        Me.PanelMeterUsedPhysicalMemoryBackground.Name = "PanelMeterUsedPhysicalMemoryBackground"
        '
        'PanelMeterUsedPhysicalMemory
        '
        Me.PanelMeterUsedPhysicalMemory.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterUsedPhysicalMemory.BackColor = System.Drawing.Color.Black
        Me.PanelMeterUsedPhysicalMemory.Height = 150
        Me.PanelMeterUsedPhysicalMemory.Name = "PanelMeterUsedPhysicalMemory"
        '
        'LabelUsedPhysicalMemory
        '
        Me.LabelUsedPhysicalMemory.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelUsedPhysicalMemory.Height = 16
        Me.LabelUsedPhysicalMemory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelUsedPhysicalMemory.Text = "-"
        Me.LabelUsedPhysicalMemory.Name = "LabelUsedPhysicalMemory"
        '
        'GroupBoxCPUsLoad
        '
        Me.GroupBoxCPUsLoad.Controls.Add(Me.PanelCpu1Load)
        Me.GroupBoxCPUsLoad.Location = New System.Drawing.Point(266, 196)
        Me.GroupBoxCPUsLoad.Size = New System.Drawing.Size(150, 200)
        Me.GroupBoxCPUsLoad.Text = "CPU"
        Me.GroupBoxCPUsLoad.Name = "GroupBoxCPUsLoad"
        '
        'PanelCpu1Load
        '
        Me.PanelCpu1Load.Controls.Add(Me.PanelMeterCpu0LoadBackground)
        Me.PanelCpu1Load.Controls.Add(Me.LabelCpu1Load)
        Me.PanelCpu1Load.Location = New System.Drawing.Point(50, 20)
        Me.PanelCpu1Load.Size = New System.Drawing.Size(48, 170)
        Me.PanelCpu1Load.Name = "PanelCpu1Load"
        '
        'PanelMeterCpu0LoadBackground
        '
        Me.PanelMeterCpu0LoadBackground.Controls.Add(Me.PanelMeterCpu1Load)
        Me.PanelMeterCpu0LoadBackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMeterCpu0LoadBackground.BackColor = System.Drawing.Color.LimeGreen
        Me.PanelMeterCpu0LoadBackground.Name = "PanelMeterCpu0LoadBackground"
        '
        'PanelMeterCpu1Load
        '
        Me.PanelMeterCpu1Load.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMeterCpu1Load.BackColor = System.Drawing.Color.Black
        Me.PanelMeterCpu1Load.Height = 150
        Me.PanelMeterCpu1Load.Name = "PanelMeterCpu1Load"
        '
        'LabelCpu1Load
        '
        Me.LabelCpu1Load.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelCpu1Load.Height = 16
        Me.LabelCpu1Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelCpu1Load.Text = "-"
        Me.LabelCpu1Load.Name = "LabelCpu1Load"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(424, 196)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Report Runner Monitor processes"
        Me.Label3.Name = "Label3"
        '
        'LabelXReportRunnerInfo
        '
        Me.LabelXReportRunnerInfo.Location = New System.Drawing.Point(424, 214)
        Me.LabelXReportRunnerInfo.Size = New System.Drawing.Size(480, 18)
        Me.LabelXReportRunnerInfo.Text = "Process id and start time, owner and parent process"
        Me.LabelXReportRunnerInfo.Name = "LabelXReportRunnerInfo"
        '
        'TextBoxReportRunnerInfo
        '
        Me.TextBoxReportRunnerInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxReportRunnerInfo.Location = New System.Drawing.Point(424, 234)
        Me.TextBoxReportRunnerInfo.Size = New System.Drawing.Size(480, 330)
        Me.TextBoxReportRunnerInfo.Multiline = True
        Me.TextBoxReportRunnerInfo.ReadOnly = True
        Me.TextBoxReportRunnerInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxReportRunnerInfo.WordWrap = False
        Me.TextBoxReportRunnerInfo.Name = "TextBoxReportRunnerInfo"
        '
        'JnButtonCopyProcessInfo
        '
        Me.JnButtonCopyProcessInfo.Location = New System.Drawing.Point(912, 234)
        Me.JnButtonCopyProcessInfo.Size = New System.Drawing.Size(148, 34)
        Me.JnButtonCopyProcessInfo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonCopyProcessInfo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonCopyProcessInfo.Text = "Copy"
        Me.JnButtonCopyProcessInfo.Name = "JnButtonCopyProcessInfo"
        '
        'lblProcessWarning
        '
        Me.lblProcessWarning.Location = New System.Drawing.Point(912, 276)
        Me.lblProcessWarning.Size = New System.Drawing.Size(148, 40)
        Me.lblProcessWarning.ForeColor = System.Drawing.Color.Red
        Me.lblProcessWarning.Text = "Check the processes listed"
        Me.lblProcessWarning.Visible = False
        Me.lblProcessWarning.Name = "lblProcessWarning"
        '
        'LabelPleaseWaitProcess
        '
        Me.LabelPleaseWaitProcess.Location = New System.Drawing.Point(912, 320)
        Me.LabelPleaseWaitProcess.Size = New System.Drawing.Size(148, 20)
        Me.LabelPleaseWaitProcess.Text = "Please wait..."
        Me.LabelPleaseWaitProcess.Visible = False
        Me.LabelPleaseWaitProcess.Name = "LabelPleaseWaitProcess"
        '
        'GroupBoxProcessRecycleManagement
        '
        Me.GroupBoxProcessRecycleManagement.Controls.Add(Me.CheckBox15ProcessesRefresh)
        Me.GroupBoxProcessRecycleManagement.Location = New System.Drawing.Point(912, 344)
        Me.GroupBoxProcessRecycleManagement.Size = New System.Drawing.Size(148, 60)
        Me.GroupBoxProcessRecycleManagement.Text = "Process Recycling"
        Me.GroupBoxProcessRecycleManagement.Visible = False
        Me.GroupBoxProcessRecycleManagement.Name = "GroupBoxProcessRecycleManagement"
        '
        'CheckBox15ProcessesRefresh
        '
        Me.CheckBox15ProcessesRefresh.Location = New System.Drawing.Point(10, 24)
        Me.CheckBox15ProcessesRefresh.AutoSize = True
        Me.CheckBox15ProcessesRefresh.Text = "Refresh"
        Me.CheckBox15ProcessesRefresh.Visible = False
        Me.CheckBox15ProcessesRefresh.Name = "CheckBox15ProcessesRefresh"
        '
        'LabelBackground
        '
        Me.LabelBackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBackground.Name = "LabelBackground"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "All scheduled tasks"
        Me.Label4.Name = "Label4"
        '
        'TextBoxSchedulerAll
        '
        Me.TextBoxSchedulerAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxSchedulerAll.Location = New System.Drawing.Point(8, 28)
        Me.TextBoxSchedulerAll.Size = New System.Drawing.Size(340, 460)
        Me.TextBoxSchedulerAll.Multiline = True
        Me.TextBoxSchedulerAll.ReadOnly = True
        Me.TextBoxSchedulerAll.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxSchedulerAll.WordWrap = False
        Me.TextBoxSchedulerAll.Name = "TextBoxSchedulerAll"
        '
        'JnButtonCopyTaskSchedulerAll
        '
        Me.JnButtonCopyTaskSchedulerAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.JnButtonCopyTaskSchedulerAll.Location = New System.Drawing.Point(8, 496)
        Me.JnButtonCopyTaskSchedulerAll.Size = New System.Drawing.Size(110, 32)
        Me.JnButtonCopyTaskSchedulerAll.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonCopyTaskSchedulerAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonCopyTaskSchedulerAll.Text = "Copy"
        Me.JnButtonCopyTaskSchedulerAll.Name = "JnButtonCopyTaskSchedulerAll"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(356, 8)
        Me.Label5.AutoSize = True
        Me.Label5.Text = "dtexec tasks and their next runs"
        Me.Label5.Name = "Label5"
        '
        'TextBoxUpcomingRuns
        '
        Me.TextBoxUpcomingRuns.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxUpcomingRuns.Location = New System.Drawing.Point(356, 28)
        Me.TextBoxUpcomingRuns.Size = New System.Drawing.Size(340, 460)
        Me.TextBoxUpcomingRuns.Multiline = True
        Me.TextBoxUpcomingRuns.ReadOnly = True
        Me.TextBoxUpcomingRuns.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxUpcomingRuns.WordWrap = False
        Me.TextBoxUpcomingRuns.Name = "TextBoxUpcomingRuns"
        '
        'JnButtonCopyUpcomingRuns
        '
        Me.JnButtonCopyUpcomingRuns.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.JnButtonCopyUpcomingRuns.Location = New System.Drawing.Point(356, 496)
        Me.JnButtonCopyUpcomingRuns.Size = New System.Drawing.Size(110, 32)
        Me.JnButtonCopyUpcomingRuns.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonCopyUpcomingRuns.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonCopyUpcomingRuns.Text = "Copy"
        Me.JnButtonCopyUpcomingRuns.Name = "JnButtonCopyUpcomingRuns"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(704, 8)
        Me.Label6.AutoSize = True
        Me.Label6.Text = "dtexec tasks that failed or missed runs"
        Me.Label6.Name = "Label6"
        '
        'TextBoxMissedRunsAndFailures
        '
        Me.TextBoxMissedRunsAndFailures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMissedRunsAndFailures.Location = New System.Drawing.Point(704, 28)
        Me.TextBoxMissedRunsAndFailures.Size = New System.Drawing.Size(340, 460)
        Me.TextBoxMissedRunsAndFailures.Multiline = True
        Me.TextBoxMissedRunsAndFailures.ReadOnly = True
        Me.TextBoxMissedRunsAndFailures.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxMissedRunsAndFailures.WordWrap = False
        Me.TextBoxMissedRunsAndFailures.Name = "TextBoxMissedRunsAndFailures"
        '
        'JnButtonCopyMissesAndFailures
        '
        Me.JnButtonCopyMissesAndFailures.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.JnButtonCopyMissesAndFailures.Location = New System.Drawing.Point(704, 496)
        Me.JnButtonCopyMissesAndFailures.Size = New System.Drawing.Size(110, 32)
        Me.JnButtonCopyMissesAndFailures.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonCopyMissesAndFailures.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonCopyMissesAndFailures.Text = "Copy"
        Me.JnButtonCopyMissesAndFailures.Name = "JnButtonCopyMissesAndFailures"
        '
        'btnSchedulerRefresh
        '
        Me.btnSchedulerRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSchedulerRefresh.Location = New System.Drawing.Point(8, 540)
        Me.btnSchedulerRefresh.Size = New System.Drawing.Size(110, 32)
        Me.btnSchedulerRefresh.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSchedulerRefresh.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnSchedulerRefresh.Text = "Refresh"
        Me.btnSchedulerRefresh.Name = "btnSchedulerRefresh"
        '
        'JnButtonControlUpdateTasks
        '
        Me.JnButtonControlUpdateTasks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.JnButtonControlUpdateTasks.Location = New System.Drawing.Point(126, 540)
        Me.JnButtonControlUpdateTasks.Size = New System.Drawing.Size(140, 32)
        Me.JnButtonControlUpdateTasks.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonControlUpdateTasks.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonControlUpdateTasks.Text = "Update Tasks"
        Me.JnButtonControlUpdateTasks.Name = "JnButtonControlUpdateTasks"
        '
        'LabelPleaseWaitScheduler
        '
        Me.LabelPleaseWaitScheduler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelPleaseWaitScheduler.Location = New System.Drawing.Point(280, 548)
        Me.LabelPleaseWaitScheduler.AutoSize = True
        Me.LabelPleaseWaitScheduler.Text = "Please wait..."
        Me.LabelPleaseWaitScheduler.Visible = False
        Me.LabelPleaseWaitScheduler.Name = "LabelPleaseWaitScheduler"
        '
        'LabelBackgroundScheduler
        '
        Me.LabelBackgroundScheduler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBackgroundScheduler.Name = "LabelBackgroundScheduler"
        '
        'LabelBatchAnalysisTitle
        '
        Me.LabelBatchAnalysisTitle.Location = New System.Drawing.Point(8, 8)
        Me.LabelBatchAnalysisTitle.AutoSize = True
        Me.LabelBatchAnalysisTitle.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelBatchAnalysisTitle.Text = "Batch Analysis"
        Me.LabelBatchAnalysisTitle.Name = "LabelBatchAnalysisTitle"
        '
        'LateCheckBoxBatchSearchDates
        '
        Me.LateCheckBoxBatchSearchDates.Location = New System.Drawing.Point(8, 36)
        Me.LateCheckBoxBatchSearchDates.AutoSize = True
        Me.LateCheckBoxBatchSearchDates.Text = "Search between dates"
        Me.LateCheckBoxBatchSearchDates.Name = "LateCheckBoxBatchSearchDates"
        '
        'MonthCalendarBatchSearchStartDate
        '
        Me.MonthCalendarBatchSearchStartDate.Location = New System.Drawing.Point(8, 60)
        Me.MonthCalendarBatchSearchStartDate.Size = New System.Drawing.Size(200, 20)
        Me.MonthCalendarBatchSearchStartDate.Name = "MonthCalendarBatchSearchStartDate"
        '
        'MonthCalendarBatchSearchEndDate
        '
        Me.MonthCalendarBatchSearchEndDate.Location = New System.Drawing.Point(220, 60)
        Me.MonthCalendarBatchSearchEndDate.Size = New System.Drawing.Size(200, 20)
        Me.MonthCalendarBatchSearchEndDate.Name = "MonthCalendarBatchSearchEndDate"
        '
        'JTextBoxSearch
        '
        Me.JTextBoxSearch.Location = New System.Drawing.Point(520, 60)
        Me.JTextBoxSearch.Size = New System.Drawing.Size(300, 20)
        Me.JTextBoxSearch.Name = "JTextBoxSearch"
        '
        'JButtonSearchClear
        '
        Me.JButtonSearchClear.Location = New System.Drawing.Point(828, 58)
        Me.JButtonSearchClear.Size = New System.Drawing.Size(80, 24)
        Me.JButtonSearchClear.Text = "Clear"
        Me.JButtonSearchClear.Name = "JButtonSearchClear"
        '
        'LabelSearchMultiFiles
        '
        Me.LabelSearchMultiFiles.Location = New System.Drawing.Point(520, 90)
        Me.LabelSearchMultiFiles.Size = New System.Drawing.Size(400, 20)
        Me.LabelSearchMultiFiles.Name = "LabelSearchMultiFiles"
        '
        'LabelPleaseWaitBatch
        '
        Me.LabelPleaseWaitBatch.Location = New System.Drawing.Point(520, 114)
        Me.LabelPleaseWaitBatch.Size = New System.Drawing.Size(400, 20)
        Me.LabelPleaseWaitBatch.Name = "LabelPleaseWaitBatch"
        '
        'DataGridViewDataCommonFolders
        '
        Me.DataGridViewDataCommonFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewDataCommonFolders.Location = New System.Drawing.Point(8, 150)
        Me.DataGridViewDataCommonFolders.Size = New System.Drawing.Size(1052, 430)
        Me.DataGridViewDataCommonFolders.AllowUserToAddRows = False
        Me.DataGridViewDataCommonFolders.ReadOnly = True
        Me.DataGridViewDataCommonFolders.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDataCommonFolders.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewDataCommonFolders.Name = "DataGridViewDataCommonFolders"
        '
        'LabelBackgroundBatchAnalysis
        '
        Me.LabelBackgroundBatchAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBackgroundBatchAnalysis.Name = "LabelBackgroundBatchAnalysis"
        '
        'LabelViewerTitle
        '
        Me.LabelViewerTitle.Location = New System.Drawing.Point(8, 8)
        Me.LabelViewerTitle.AutoSize = True
        Me.LabelViewerTitle.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelViewerTitle.Text = "Viewer Log Analysis"
        Me.LabelViewerTitle.Name = "LabelViewerTitle"
        '
        'CheckBoxViewerShowNonZero
        '
        Me.CheckBoxViewerShowNonZero.Location = New System.Drawing.Point(8, 36)
        Me.CheckBoxViewerShowNonZero.AutoSize = True
        Me.CheckBoxViewerShowNonZero.Text = "Hide zero-record rows"
        Me.CheckBoxViewerShowNonZero.Name = "CheckBoxViewerShowNonZero"
        '
        'JnButtonRefreshViewer
        '
        Me.JnButtonRefreshViewer.Location = New System.Drawing.Point(200, 30)
        Me.JnButtonRefreshViewer.Size = New System.Drawing.Size(110, 30)
        Me.JnButtonRefreshViewer.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonRefreshViewer.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonRefreshViewer.Text = "Refresh"
        Me.JnButtonRefreshViewer.Name = "JnButtonRefreshViewer"
        '
        'ProgressBarViewer
        '
        Me.ProgressBarViewer.Location = New System.Drawing.Point(320, 36)
        Me.ProgressBarViewer.Size = New System.Drawing.Size(300, 20)
        Me.ProgressBarViewer.Name = "ProgressBarViewer"
        '
        'LabelStatusViewer
        '
        Me.LabelStatusViewer.Location = New System.Drawing.Point(630, 36)
        Me.LabelStatusViewer.Size = New System.Drawing.Size(430, 20)
        Me.LabelStatusViewer.Name = "LabelStatusViewer"
        '
        'LabelPleaseWaitViewer
        '
        Me.LabelPleaseWaitViewer.Location = New System.Drawing.Point(630, 10)
        Me.LabelPleaseWaitViewer.AutoSize = True
        Me.LabelPleaseWaitViewer.Text = "Please wait..."
        Me.LabelPleaseWaitViewer.Visible = False
        Me.LabelPleaseWaitViewer.Name = "LabelPleaseWaitViewer"
        '
        'TableLayoutPanelViewer
        '
        Me.TableLayoutPanelViewer.Controls.Add(Me.LabelXViewerCount, 0, 0)
        Me.TableLayoutPanelViewer.Controls.Add(Me.LabelXLastCheck_Viewer, 1, 0)
        Me.TableLayoutPanelViewer.Controls.Add(Me.LabelXLastCheckCount_Viewer, 2, 0)
        Me.TableLayoutPanelViewer.Controls.Add(Me.PictureBoxImage_Viewer, 3, 0)
        Me.TableLayoutPanelViewer.Controls.Add(Me.LabelXDateRunReportTimeDelta, 4, 0)
        Me.TableLayoutPanelViewer.Controls.Add(Me.DataGridViewXViewer, 0, 1)
        Me.TableLayoutPanelViewer.SetColumnSpan(Me.DataGridViewXViewer, 5)
        Me.TableLayoutPanelViewer.Location = New System.Drawing.Point(8, 62)
        Me.TableLayoutPanelViewer.Size = New System.Drawing.Size(1052, 240)
        Me.TableLayoutPanelViewer.ColumnCount = 5
        Me.TableLayoutPanelViewer.RowCount = 2
        Me.TableLayoutPanelViewer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelViewer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelViewer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelViewer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelViewer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelViewer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelViewer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelViewer.Name = "TableLayoutPanelViewer"
        '
        'LabelXViewerCount
        '
        Me.LabelXViewerCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelXViewerCount.Name = "LabelXViewerCount"
        '
        'LabelXLastCheck_Viewer
        '
        Me.LabelXLastCheck_Viewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelXLastCheck_Viewer.Name = "LabelXLastCheck_Viewer"
        '
        'LabelXLastCheckCount_Viewer
        '
        Me.LabelXLastCheckCount_Viewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelXLastCheckCount_Viewer.Name = "LabelXLastCheckCount_Viewer"
        '
        'PictureBoxImage_Viewer
        '
        Me.PictureBoxImage_Viewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxImage_Viewer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxImage_Viewer.Name = "PictureBoxImage_Viewer"
        '
        'LabelXDateRunReportTimeDelta
        '
        Me.LabelXDateRunReportTimeDelta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelXDateRunReportTimeDelta.Name = "LabelXDateRunReportTimeDelta"
        '
        'DataGridViewXViewer
        '
        Me.DataGridViewXViewer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnImage_ViewerServerCol, Me.ColumnStatusViewer})
        Me.DataGridViewXViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewXViewer.AllowUserToAddRows = False
        Me.DataGridViewXViewer.ReadOnly = True
        Me.DataGridViewXViewer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewXViewer.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewXViewer.Name = "DataGridViewXViewer"
        '
        'ColumnImage_ViewerServerCol
        '
        Me.ColumnImage_ViewerServerCol.HeaderText = ""
        Me.ColumnImage_ViewerServerCol.FillWeight = 10.0!
        '
        'ColumnStatusViewer
        '
        Me.ColumnStatusViewer.HeaderText = "Log file, time, instance, waiting for"
        Me.ColumnStatusViewer.DataPropertyName = "Item3"
        '
        'DataGridViewX3Viewer
        '
        Me.DataGridViewX3Viewer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn12})
        Me.DataGridViewX3Viewer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewX3Viewer.Location = New System.Drawing.Point(8, 308)
        Me.DataGridViewX3Viewer.Size = New System.Drawing.Size(1052, 270)
        Me.DataGridViewX3Viewer.AllowUserToAddRows = False
        Me.DataGridViewX3Viewer.ReadOnly = True
        Me.DataGridViewX3Viewer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewX3Viewer.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewX3Viewer.Name = "DataGridViewX3Viewer"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Date"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Info"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Oldest"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Newest"
        '
        'LabelBackgroundViewerAnalysis
        '
        Me.LabelBackgroundViewerAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBackgroundViewerAnalysis.Name = "LabelBackgroundViewerAnalysis"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 12)
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Batch backups:"
        Me.Label7.Name = "Label7"
        '
        'LabelBatchLocation
        '
        Me.LabelBatchLocation.Location = New System.Drawing.Point(130, 12)
        Me.LabelBatchLocation.Size = New System.Drawing.Size(600, 20)
        Me.LabelBatchLocation.Name = "LabelBatchLocation"
        '
        'JnButtonOpenBatchBackups
        '
        Me.JnButtonOpenBatchBackups.Location = New System.Drawing.Point(740, 6)
        Me.JnButtonOpenBatchBackups.Size = New System.Drawing.Size(120, 30)
        Me.JnButtonOpenBatchBackups.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonOpenBatchBackups.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonOpenBatchBackups.Text = "Open"
        Me.JnButtonOpenBatchBackups.Name = "JnButtonOpenBatchBackups"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 44)
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Viewer backups:"
        Me.Label8.Name = "Label8"
        '
        'LabelViewerLocation
        '
        Me.LabelViewerLocation.Location = New System.Drawing.Point(130, 44)
        Me.LabelViewerLocation.Size = New System.Drawing.Size(600, 20)
        Me.LabelViewerLocation.Name = "LabelViewerLocation"
        '
        'JnButtonOpenViewerBackups
        '
        Me.JnButtonOpenViewerBackups.Location = New System.Drawing.Point(740, 38)
        Me.JnButtonOpenViewerBackups.Size = New System.Drawing.Size(120, 30)
        Me.JnButtonOpenViewerBackups.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonOpenViewerBackups.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonOpenViewerBackups.Text = "Open"
        Me.JnButtonOpenViewerBackups.Name = "JnButtonOpenViewerBackups"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 76)
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Batch log folder:"
        Me.Label10.Name = "Label10"
        '
        'LabelBatchLogFileDirectory
        '
        Me.LabelBatchLogFileDirectory.Location = New System.Drawing.Point(130, 76)
        Me.LabelBatchLogFileDirectory.Size = New System.Drawing.Size(600, 20)
        Me.LabelBatchLogFileDirectory.Name = "LabelBatchLogFileDirectory"
        '
        'JnButtonOpenBatchLogDirectory
        '
        Me.JnButtonOpenBatchLogDirectory.Location = New System.Drawing.Point(740, 70)
        Me.JnButtonOpenBatchLogDirectory.Size = New System.Drawing.Size(120, 30)
        Me.JnButtonOpenBatchLogDirectory.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonOpenBatchLogDirectory.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonOpenBatchLogDirectory.Text = "Open"
        Me.JnButtonOpenBatchLogDirectory.Name = "JnButtonOpenBatchLogDirectory"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 108)
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Viewer log folder:"
        Me.Label9.Name = "Label9"
        '
        'LabelViewerLogFileDirectory
        '
        Me.LabelViewerLogFileDirectory.Location = New System.Drawing.Point(130, 108)
        Me.LabelViewerLogFileDirectory.Size = New System.Drawing.Size(600, 20)
        Me.LabelViewerLogFileDirectory.Name = "LabelViewerLogFileDirectory"
        '
        'JnButtonOpenViewerLogDirectory
        '
        Me.JnButtonOpenViewerLogDirectory.Location = New System.Drawing.Point(740, 102)
        Me.JnButtonOpenViewerLogDirectory.Size = New System.Drawing.Size(120, 30)
        Me.JnButtonOpenViewerLogDirectory.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonOpenViewerLogDirectory.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonOpenViewerLogDirectory.Text = "Open"
        Me.JnButtonOpenViewerLogDirectory.Name = "JnButtonOpenViewerLogDirectory"
        '
        'ToolStripRuleLogs
        '
        Me.ToolStripRuleLogs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonItemFileRuleLogs, Me.ButtonItemMailRuleLogs, Me.ButtonItemSQLRuleLogs})
        Me.ToolStripRuleLogs.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripRuleLogs.Location = New System.Drawing.Point(8, 136)
        Me.ToolStripRuleLogs.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripRuleLogs.Name = "ToolStripRuleLogs"
        '
        'ButtonItemFileRuleLogs
        '
        Me.ButtonItemFileRuleLogs.Text = "File Rule Logs"
        '
        'ButtonItemMailRuleLogs
        '
        Me.ButtonItemMailRuleLogs.Text = "Mail Rule Logs"
        '
        'ButtonItemSQLRuleLogs
        '
        Me.ButtonItemSQLRuleLogs.Text = "SQL Rule Logs"
        '
        'CheckBoxBatchNonZeroOnly
        '
        Me.CheckBoxBatchNonZeroOnly.Location = New System.Drawing.Point(8, 170)
        Me.CheckBoxBatchNonZeroOnly.AutoSize = True
        Me.CheckBoxBatchNonZeroOnly.Text = "Non-zero only"
        Me.CheckBoxBatchNonZeroOnly.Name = "CheckBoxBatchNonZeroOnly"
        '
        'CheckBoxPreviousMonth
        '
        Me.CheckBoxPreviousMonth.Location = New System.Drawing.Point(140, 170)
        Me.CheckBoxPreviousMonth.AutoSize = True
        Me.CheckBoxPreviousMonth.Text = "Previous month only"
        Me.CheckBoxPreviousMonth.Name = "CheckBoxPreviousMonth"
        '
        'JnButtonRefreshBatch
        '
        Me.JnButtonRefreshBatch.Location = New System.Drawing.Point(310, 164)
        Me.JnButtonRefreshBatch.Size = New System.Drawing.Size(110, 30)
        Me.JnButtonRefreshBatch.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonRefreshBatch.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonRefreshBatch.Text = "Refresh"
        Me.JnButtonRefreshBatch.Name = "JnButtonRefreshBatch"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(430, 170)
        Me.ProgressBar1.Size = New System.Drawing.Size(300, 20)
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 198)
        Me.Label12.Size = New System.Drawing.Size(1052, 42)
        Me.Label12.Name = "Label12"
        '
        'DataGridViewX1
        '
        Me.DataGridViewX1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DTAndType, Me.FileName, Me.Result, Me.LogFileName})
        Me.DataGridViewX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewX1.Location = New System.Drawing.Point(8, 242)
        Me.DataGridViewX1.Size = New System.Drawing.Size(1052, 338)
        Me.DataGridViewX1.AllowUserToAddRows = False
        Me.DataGridViewX1.ReadOnly = True
        Me.DataGridViewX1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewX1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewX1.Name = "DataGridViewX1"
        '
        'DTAndType
        '
        Me.DTAndType.HeaderText = "Batch ID"
        '
        'FileName
        '
        Me.FileName.HeaderText = "Run Start"
        '
        'Result
        '
        Me.Result.HeaderText = "Run End"
        '
        'LogFileName
        '
        Me.LogFileName.HeaderText = "Run Type"
        '
        'LabelBackgroundBackups
        '
        Me.LabelBackgroundBackups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBackgroundBackups.Name = "LabelBackgroundBackups"
        '
        'LabelEventServerTitle
        '
        Me.LabelEventServerTitle.Location = New System.Drawing.Point(8, 8)
        Me.LabelEventServerTitle.AutoSize = True
        Me.LabelEventServerTitle.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelEventServerTitle.Text = "Event Server Errors"
        Me.LabelEventServerTitle.Name = "LabelEventServerTitle"
        '
        'LabelEventServerLogDirectory
        '
        Me.LabelEventServerLogDirectory.Location = New System.Drawing.Point(220, 10)
        Me.LabelEventServerLogDirectory.Size = New System.Drawing.Size(500, 20)
        Me.LabelEventServerLogDirectory.Text = "Error files of the batch log folder"
        Me.LabelEventServerLogDirectory.Name = "LabelEventServerLogDirectory"
        '
        'JnButtonControl3
        '
        Me.JnButtonControl3.Location = New System.Drawing.Point(740, 4)
        Me.JnButtonControl3.Size = New System.Drawing.Size(120, 30)
        Me.JnButtonControl3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonControl3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonControl3.Text = "Open Folder"
        Me.JnButtonControl3.Name = "JnButtonControl3"
        '
        'CheckBoxEventServerNonZeroOnly
        '
        Me.CheckBoxEventServerNonZeroOnly.Location = New System.Drawing.Point(8, 40)
        Me.CheckBoxEventServerNonZeroOnly.AutoSize = True
        Me.CheckBoxEventServerNonZeroOnly.Text = "Errors and warnings only"
        Me.CheckBoxEventServerNonZeroOnly.Name = "CheckBoxEventServerNonZeroOnly"
        '
        'JnButtonRefreshEventServer
        '
        Me.JnButtonRefreshEventServer.Location = New System.Drawing.Point(200, 34)
        Me.JnButtonRefreshEventServer.Size = New System.Drawing.Size(110, 30)
        Me.JnButtonRefreshEventServer.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonRefreshEventServer.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonRefreshEventServer.Text = "Refresh"
        Me.JnButtonRefreshEventServer.Name = "JnButtonRefreshEventServer"
        '
        'ProgressBarEventServer
        '
        Me.ProgressBarEventServer.Location = New System.Drawing.Point(320, 40)
        Me.ProgressBarEventServer.Size = New System.Drawing.Size(300, 20)
        Me.ProgressBarEventServer.Name = "ProgressBarEventServer"
        '
        'LabelStatusEventServer
        '
        Me.LabelStatusEventServer.Location = New System.Drawing.Point(8, 68)
        Me.LabelStatusEventServer.Size = New System.Drawing.Size(1052, 44)
        Me.LabelStatusEventServer.Name = "LabelStatusEventServer"
        '
        'LabelPleaseWaitEventServer
        '
        Me.LabelPleaseWaitEventServer.Location = New System.Drawing.Point(630, 16)
        Me.LabelPleaseWaitEventServer.AutoSize = True
        Me.LabelPleaseWaitEventServer.Text = "Please wait..."
        Me.LabelPleaseWaitEventServer.Visible = False
        Me.LabelPleaseWaitEventServer.Name = "LabelPleaseWaitEventServer"
        '
        'DataGridViewX2EventServer
        '
        Me.DataGridViewX2EventServer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.ResultES, Me.DataGridViewTextBoxColumn4})
        Me.DataGridViewX2EventServer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewX2EventServer.Location = New System.Drawing.Point(8, 114)
        Me.DataGridViewX2EventServer.Size = New System.Drawing.Size(1052, 466)
        Me.DataGridViewX2EventServer.AllowUserToAddRows = False
        Me.DataGridViewX2EventServer.ReadOnly = True
        Me.DataGridViewX2EventServer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewX2EventServer.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewX2EventServer.Name = "DataGridViewX2EventServer"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Time"
        '
        'ResultES
        '
        Me.ResultES.HeaderText = "Message"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Category"
        '
        'LabelBackgroundEventServer
        '
        Me.LabelBackgroundEventServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBackgroundEventServer.Name = "LabelBackgroundEventServer"
        '
        'frmMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1080, 760)
        Me.Controls.Add(Me.SuperTabControlEventServer)
        Me.Controls.Add(Me.PanelBottom)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PanelTop)
        Me.Name = "frmMonitor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "jnReportRunnerMonitorDebugger"
        Me.TableLayoutPanelViewer.ResumeLayout(False)
        Me.GroupBoxProcessRecycleManagement.ResumeLayout(False)
        Me.PanelMeterCpu0LoadBackground.ResumeLayout(False)
        Me.PanelCpu1Load.ResumeLayout(False)
        Me.GroupBoxCPUsLoad.ResumeLayout(False)
        Me.PanelMeterUsedPhysicalMemoryBackground.ResumeLayout(False)
        Me.PanelUsedPhysicalMemory.ResumeLayout(False)
        Me.GroupBoxMeterUsedPhysicalMemory.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel36.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.Panel40.ResumeLayout(False)
        Me.Panel45.ResumeLayout(False)
        Me.Panel43.ResumeLayout(False)
        Me.Panel48.ResumeLayout(False)
        Me.Panel46.ResumeLayout(False)
        Me.Panel51.ResumeLayout(False)
        Me.Panel49.ResumeLayout(False)
        Me.Panel53.ResumeLayout(False)
        Me.Panel52.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.SuperTabControlPanel6.ResumeLayout(False)
        Me.SuperTabControlPanel5.ResumeLayout(False)
        Me.SuperTabControlPanel4.ResumeLayout(False)
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.PanelTop.ResumeLayout(False)
        Me.PanelBottom.ResumeLayout(False)
        Me.SuperTabControlEventServer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelBottom As Panel
    Friend WithEvents ReflectionImage1 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents JnButtonOK As jnWindowsControlsLibrary.jnButtonControl
    Friend WithEvents PanelTop As Panel
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents PerformanceCounterCPUTotal As System.Diagnostics.PerformanceCounter
    Friend WithEvents TimerUpdate As Timer
    Friend WithEvents Label1 As Label
    Friend WithEvents PerformanceCounterJob1 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob2 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob3 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob4 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob5 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob6 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob7 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob8 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob9 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob10 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob11 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob12 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob13 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob14 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob15 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob16 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob17 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob18 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob19 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounterJob20 As System.Diagnostics.PerformanceCounter
    Friend WithEvents Label2 As Label
    Friend WithEvents LabelJNRRINILocation As Label
    Friend WithEvents SuperTabControlEventServer As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem1Processes As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel4 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItemViewer As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel3 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem3Batch As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem2Scheduler As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Panel25 As Panel
    Friend WithEvents PanelMeterJob20Load As Panel
    Friend WithEvents LabelJob20Load As Label
    Friend WithEvents Panel27 As Panel
    Friend WithEvents Panel28 As Panel
    Friend WithEvents PanelMeterJob19Load As Panel
    Friend WithEvents LabelJob19Load As Label
    Friend WithEvents Panel30 As Panel
    Friend WithEvents Panel31 As Panel
    Friend WithEvents PanelMeterJob18Load As Panel
    Friend WithEvents LabelJob18Load As Label
    Friend WithEvents Panel33 As Panel
    Friend WithEvents Panel34 As Panel
    Friend WithEvents PanelMeterJob17Load As Panel
    Friend WithEvents LabelJob17Load As Label
    Friend WithEvents Panel36 As Panel
    Friend WithEvents Panel37 As Panel
    Friend WithEvents PanelMeterJob16Load As Panel
    Friend WithEvents LabelJob16Load As Label
    Friend WithEvents Panel39 As Panel
    Friend WithEvents Panel40 As Panel
    Friend WithEvents PanelMeterJob15Load As Panel
    Friend WithEvents LabelJob15Load As Label
    Friend WithEvents Panel42 As Panel
    Friend WithEvents TimerMeters As System.Windows.Forms.Timer
    Friend WithEvents ToolTipSinceLastChecked As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents chkBoxDebugMode As System.Windows.Forms.CheckBox
    Friend WithEvents JnComboBoxAction As System.Windows.Forms.ComboBox
    Friend WithEvents JnButtonStartStop As jnWindowsControlsLibrary.jnButtonControl
    Friend WithEvents ToolStripStatusLabelJobsMonitored As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelMonitorStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelLastContact2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lnkBatchLogFileFolder As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lnkViewerLogFileFolder As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lnkScheduledTaskReport As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblProcessWarning As System.Windows.Forms.Label
    Friend WithEvents GroupBoxProcessRecycleManagement As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox15ProcessesRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents btnSchedulerRefresh As jnWindowsControlsLibrary.jnButtonControl
    Friend WithEvents LateCheckBoxBatchSearchDates As System.Windows.Forms.CheckBox
    Friend WithEvents MonthCalendarBatchSearchStartDate As DevComponents.Editors.DateTimeAdv.MonthCalendarAdv
    Friend WithEvents MonthCalendarBatchSearchEndDate As DevComponents.Editors.DateTimeAdv.MonthCalendarAdv
    Friend WithEvents JTextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents JButtonSearchClear As System.Windows.Forms.Button
    Friend WithEvents LabelSearchMultiFiles As System.Windows.Forms.Label
    Friend WithEvents DataGridViewDataCommonFolders As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanelViewer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelXViewerCount As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelXLastCheck_Viewer As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelXLastCheckCount_Viewer As DevComponents.DotNetBar.LabelX
    Friend WithEvents PictureBoxImage_Viewer As System.Windows.Forms.PictureBox
    Friend WithEvents LabelXDateRunReportTimeDelta As DevComponents.DotNetBar.LabelX
    Friend WithEvents DataGridViewXViewer As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents ColumnImage_ViewerServerCol As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColumnStatusViewer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripRuleLogs As System.Windows.Forms.ToolStrip
End Class
