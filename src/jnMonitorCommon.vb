Imports System.Configuration
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Win32.TaskScheduler

''' <summary>
''' Names, folders and helpers that the monitor's tabs share.
''' </summary>
Module jnMonitorCommon
    Public Const ReportRunnerMonitorSubDir As String = "ReportRunner\"
    Public Const ReportRunnerMonitorSubDirAlt As String = "ReportRunner"
    Public Const SCHEDULER_VIEWER_APP_NAME As String = "ReportRunnerViewer"
    Public Const JOB_RUNNER_IDENTIFIER As String = "jn"

    'The process-id counter: category and counter names
    Public Const DOT_NET_CLR As String = ".NET CLR"
    Public Const DEF_LABEL_SUFFIX As String = " "
    Public Const PROCESS_ID As String = "Process ID"

    'Grid ids, also queued as the pending tab load (see frmMonitor.RunPendingTabLoad)
    Public Const mintJNGridEventServer As Integer = 1
    Public Const MONITOR_BatchLog As Integer = 1

    'Batch entries: batch id|run start|run end|run type||log file||result||backup files (CSV)
    Public Const jnBatchMonitorStringSplitter As String = "||"
    Public Const conViewLogHeader As String = "View Log"

    'Rule-log folders under the batch log folder
    Public Const FILE_External As String = "External"
    Public Const FOLDER_Monitor As String = "Monitor"
    Public Const FOLDER_Batch As String = "Batch"

    'Event server error files in the batch log folder
    Public Const EVENTSERVER_MainErrorFile As String = "EventServerError.log"
    Public Const EVENTSERVER_AppSDMMainErrorFile As String = "AppSDMError.log"
    Public Const EVENTSERVER_SDMMainErrorFile As String = "SDMError.log"

    'Viewer tab: what each log file's waiting-for file says
    Public Const HighlightMe_FirstFileInLogFolder As String = "First File In Log Folder: "
    Public Const HighlightMe_UNC_FileSizeDate As String = "UNC File"
    Public Const HighlightMe_BadDateString As String = "Bad Date"
    Public Const HighlightMe_Whitelisted As String = "Whitelisted"
    Public Const HighlightMe_NoEstimateWaitingForFile As String = "No Estimate"
    Public Const HighlightMe_NoWaitingFor As String = "No Waiting For File"

    Public PerformanceTestMode As Boolean = False
    Public ShutDownVariable As Boolean = False

    Private ReadOnly _imgGood As Image = New Bitmap(16, 16)
    Private ReadOnly _imgBad As Image = New Bitmap(16, 16)

    'The report runner's logs: under the user's local application data folder
    Public ReadOnly Property JOB_RUNNER_DEFAULT_LOG_FILE_LOCATION As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\ReportRunner"
        End Get
    End Property

    Public Function ProgramFilesx86() As String
        Dim strFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
        If strFolder = "" Then strFolder = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        Return strFolder
    End Function

    Public Sub SetToolStripText(ByVal oLabel As ToolStripStatusLabel, ByVal strText As String)
        oLabel.Text = strText
        oLabel.ToolTipText = strText
    End Sub

    'The scheduled task whose action runs the job
    Public Function GetReportingTask(ByVal strJobName As String) As String
        Using oTS As New TaskService
            For Each oTask As Task In oTS.RootFolder.Tasks
                If oTask.Definition.Actions.Count > 0 AndAlso (JOB_RUNNER_IDENTIFIER & oTask.Definition.Actions(0).ToString).StartsWith(strJobName, StringComparison.OrdinalIgnoreCase) Then
                    Return oTask.Name
                End If
            Next
        End Using
        Return ""
    End Function

    'Protected mode: the application's config holds the key that the load's warning names
    Public Function IsProtectedModeActivated() As Boolean
        Return ConfigurationManager.AppSettings("ph88888") IsNot Nothing
    End Function

    'The instance number of a counter, e.g. 2 for the third
    Public Function FormatInstanceNumber(ByVal intInstance As Integer) As String
        Return intInstance.ToString()
    End Function

    Public Function GetControlContainer(ByVal oControl As Control) As Control
        Return oControl.Parent
    End Function

    Public Function CountControlContainers(ByVal oContainer As Control) As Integer
        Return oContainer.Controls.Count
    End Function

    Public Function jnColorPending() As Color
        Return Color.Orange
    End Function

    Public Function jnColorIdle() As Color
        Return Color.Gray
    End Function

    Public Function jnColorOfLevel(ByVal intLevel As Integer, ByVal intWarning As Integer, ByVal intAlarm As Integer) As Color
        If intLevel >= intAlarm Then Return Color.Red
        If intLevel >= intWarning Then Return Color.Orange
        Return Color.Green
    End Function

    'Text of a value that may be Nothing
    Public Function FixNull(ByVal oValue As Object) As String
        If oValue Is Nothing Then Return ""
        Return oValue.ToString()
    End Function

    'A path with its quotes removed and each doubled backslash made single, but a leading \\
    Public Function FixPath(ByVal strPath As String) As String
        Dim strFixed As String = Trim(strPath).Replace(strQuote1, "")
        Dim strStart As String = If(strFixed.StartsWith("\\"), "\", "")
        Do While strFixed.Contains("\\")
            strFixed = strFixed.Replace("\\", "\")
        Loop
        Return strStart & strFixed
    End Function

    Public Function GetLastFromStringCSV(ByVal strCSVList As String) As String
        Dim strItems() As String = Split(strCSVList, strCSV)
        Return Trim(strItems(strItems.Length - 1))
    End Function

    'Line N (from 1) of a text file; bChangesMade tells that the line holds commas, which the
    'caller quotes
    Public Function ReadLine(ByVal strFileName As String, ByVal intLine As Integer, ByRef bChangesMade As Boolean) As String
        Dim strLines() As String = File.ReadAllLines(strFileName)
        Dim strLine As String = If(intLine <= strLines.Length, strLines(intLine - 1), "")
        bChangesMade = strLine.Contains(strCSV)
        Return strLine
    End Function

    'Replace from a 0-based start; a count of -1 replaces every match
    Public Function ReplaceInString(ByVal strIn As String, ByVal strFind As String, ByVal strReplaceWith As String, Optional ByVal intStart As Integer = 0, Optional ByVal intCount As Integer = -1, Optional ByVal eCompare As CompareMethod = CompareMethod.Binary) As String
        If strIn = "" Then Return ""
        Return strIn.Substring(0, intStart) & Replace(strIn, strFind, strReplaceWith, intStart + 1, intCount, eCompare)
    End Function
    'The viewer's log files into the list; False when there are none
    Public Function LoadGoodServers(ByVal strServerType As String, ByVal strDirectory As String, ByVal aArrayList As ArrayList) As Boolean
        Return jnLoadArrayWithViewerFileListInfoFromDirectoryPassed(strDirectory, "*.log", aArrayList, False) AndAlso aArrayList.Count > 0
    End Function

    'Pumps window messages a few times, for at most the given milliseconds
    Public Sub DoEventsMinimum(ByVal intPasses As Integer, ByVal intMaxMilliseconds As Integer, ByRef exError As Exception)
        Dim oWatch As Stopwatch = Stopwatch.StartNew()
        Try
            For i As Integer = 1 To intPasses
                Application.DoEvents()
                If oWatch.ElapsedMilliseconds >= intMaxMilliseconds Then Exit For
            Next
        Catch ex As Exception
            exError = ex
        End Try
    End Sub

    'After a load: the form's buttons and tabs come back, then the load asked for meanwhile runs
    Public Sub frmMonitor_ReEnableControls(ByVal oForm As frmMonitor)
        EnableButtonsAndTabs(oForm, True)
        oForm.RunPendingTabLoad()
    End Sub

    'Why the date folder's batch entries can't be loaded, or "" when they can
    Public Function LoadGoodBadBatch(ByVal strDateFolder As String, ByVal strStartDateTime As String, ByVal strEndDateTime As String) As String
        If Not jnDirectoryExists(strDateFolder) Then
            Return "The batch folder for " & strEndDateTime & " does not exist: " & strDateFolder
        End If
        Return ""
    End Function

    'Fills the list with the entries of every file in the date folder; the first is the header
    Public Function LoadGoodBadBatch(ByVal strDateFolder As String, ByVal strStartDateTime As String, ByVal strEndDateTime As String, ByVal aArrayList As ArrayList) As Boolean
        If Not jnDirectoryExists(strDateFolder) Then Return False
        For Each oFile As FileInfo In jnGetFiles(strDateFolder, "*").OrderBy(Function(f) f.Name)
            If Not jnLoadArrayPassedFromTextFile(oFile.FullName, aArrayList) Then Return False
        Next
        Return True
    End Function

    'Field N (from 1) of a delimited string; past the last field, the last. Nothing or "" is not OK.
    Public Function StringSplit(ByVal strIn As Object, ByVal strDelimiter As String, ByVal intField As Integer, Optional ByRef bReturnStatusOK As Boolean = True) As String
        bReturnStatusOK = FixNull(strIn) <> ""
        Dim strFields() As String = Split(FixNull(strIn), strDelimiter)
        Return strFields(Math.Min(intField, strFields.Length) - 1)
    End Function

    'How many delimiters a string holds
    Public Function StringSplitCount(ByVal strIn As Object, ByVal strDelimiter As String) As Integer
        Return Split(FixNull(strIn), strDelimiter).Length - 1
    End Function

    Public Function ValidDateFormat(ByVal strDate As String) As Boolean
        Return IsDate(strDate)
    End Function

    'Position (from 1) of a text in a string ignoring case, 0 when not found
    Public Function String_Find(ByVal strIn As String, ByVal strFind As String, ByVal intStart As Integer) As Integer
        Return InStr(intStart, strIn, strFind, CompareMethod.Text)
    End Function

    Public Sub SetIsBusy(ByVal oForm As frmMonitor, ByVal bBusy As Boolean)
        oForm.UseWaitCursor = bBusy
    End Sub

    'A form that is going away takes no more loading
    Public Function IsBusy(ByVal oForm As frmMonitor) As Boolean
        Return oForm.IsDisposed OrElse oForm.Disposing
    End Function

    Public Function GetClosing(ByVal oForm As frmMonitor) As Boolean
        Return oForm.bFormMonitorClosing
    End Function

    'The buttons and tab pages wait while a tab loads; the tab headers stay, so a click is queued
    Public Sub EnableButtonsAndTabs(ByVal oForm As frmMonitor, ByVal bEnable As Boolean)
        oForm.PanelTop.Enabled = bEnable
        oForm.PanelBottom.Enabled = bEnable
        For Each oTab As DevComponents.DotNetBar.SuperTabItem In oForm.SuperTabControlEventServer.Tabs
            oTab.AttachedControl.Enabled = bEnable
        Next
    End Sub

    Public Function GetDataGridViewRowFromDataGridView(ByVal oGrid As DataGridView) As DataGridViewRow
        Return oGrid.CurrentRow
    End Function

    Public Function GetLogFileNameWithDirectory(ByVal strDirectory As String, ByVal strInstanceName As String) As String
        Return jnAddTrailingSlashToDirectoryIfDoesntExist(strDirectory) & strInstanceName
    End Function

    Public Sub OpenFile(ByVal strFileName As String)
        CommonCoreLibrary.ShellExecute(strFileName)
    End Sub

    Public Function DoesFileOrDirectoryExist(ByVal strPath As String) As Boolean
        Return jnDirectoryExists(strPath) OrElse jnFileNameExists(strPath)
    End Function

    'The first file in the folder that fits the pattern and names the instance, or ""
    Public Function GetFileFromDirectoryNameWithDirectory(ByVal strDirectory As String, ByVal strInstanceName As String, ByVal strPattern As String) As String
        For Each oFile As FileInfo In jnGetFiles(strDirectory, strPattern).OrderBy(Function(f) f.Name)
            If oFile.Name.IndexOf(strInstanceName, StringComparison.OrdinalIgnoreCase) >= 0 Then
                Return jnAddTrailingSlashToDirectoryIfDoesntExist(strDirectory) & oFile.Name
            End If
        Next
        Return ""
    End Function

    'The instance of a viewer log entry (time, tab, path): its file name without extension
    Public Function GetShortInstanceName(ByVal oEntry As Object) As String
        Dim strFile As String = jnGetLastWordInStringDelimitedByCharacter(CStr(oEntry), {"\"c, "/"c})
        Return Path.GetFileNameWithoutExtension(strFile)
    End Function

    Public Function IsNotWhiteSpace(ByVal strIn As String) As Boolean
        Return Not String.IsNullOrWhiteSpace(strIn)
    End Function

    'The file name of a path; bFileDoesNotAlreadyExist is False only for an existing UNC file
    Public Function GetFilenameFromUNCFilename(ByVal strPath As String, ByRef bFileDoesNotAlreadyExist As Boolean) As String
        bFileDoesNotAlreadyExist = Not (strPath.StartsWith("\\") AndAlso jnFileNameExists(strPath))
        Return jnGetLastWordInStringDelimitedByCharacter(strPath, {"\"c, "/"c})
    End Function

    Public Function PatStringRegEx(ByVal strIn As String, ByVal strPattern As String) As Boolean
        Return Regex.IsMatch(strIn, strPattern)
    End Function

    'Turns a viewer log entry (time, tab, path) into (index, the instance's run folder, the file
    'name padded to 30, its time, tab, instance, tab, highlight)
    Public Sub SetItemInArrayListWithSeparator(ByVal aArrayList As ArrayList, ByVal intIndex As Integer, ByVal strName As String, ByVal strValue As String)
        Dim strFile As String = Split(CStr(aArrayList(intIndex)), strTab).Last
        Dim strFileName As String = jnGetLastWordInStringDelimitedByCharacter(strFile, {"\"c, "/"c})
        aArrayList(intIndex) = Tuple.Create(intIndex, strFile.Substring(0, strFile.Length - strFileName.Length) & strName,
            strFileName.PadRight(30) & File.GetLastWriteTime(strFile).ToString("yyyy-MM-dd HH:mm:ss") & strTab & strName & strTab & strValue)
    End Sub

    'Good image for a row that waits for nothing or is whitelisted, bad for the rest
    Public Sub SetImageGoodBadImages(ByVal oGrid As DataGridView, ByVal oImageColumn As DataGridViewColumn, ByVal oStatusColumn As DataGridViewColumn)
        For Each oRow As DataGridViewRow In oGrid.Rows
            Dim strStatus As String = FixNull(oRow.Cells(oStatusColumn.Index).Value)
            Dim bGood As Boolean = strStatus.EndsWith(HighlightMe_NoWaitingFor) OrElse strStatus.EndsWith(HighlightMe_Whitelisted)
            oRow.Cells(oImageColumn.Index).Value = If(bGood, _imgGood, _imgBad)
        Next
    End Sub

    'The count of bad rows, and the good or bad image for the whole grid
    Public Sub GetTotalsFromDataGridView(ByVal oPanel As Control, ByVal oGrid As DataGridView, ByVal oCountLabel As Control, ByVal oImageColumn As DataGridViewColumn, ByVal oPicture As PictureBox)
        oPanel.SuspendLayout()
        Dim intBad As Integer = oGrid.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Cells(oImageColumn.Index).Value Is _imgBad)
        oCountLabel.Text = intBad.ToString() & "/" & oGrid.Rows.Count.ToString()
        oPicture.Image = If(intBad = 0, _imgGood, _imgBad)
        oPicture.Visible = True
        oPanel.ResumeLayout()
    End Sub

    'Shows when the grid was checked and how many of its rows fit the pattern
    Public Sub SetDecisionNotification(ByVal oPanel As Control, ByVal oDeltaLabel As Control, ByVal oGrid As DataGridView, ByVal strPattern As String, ByVal oColumn As DataGridViewColumn, ByVal oLastCheckLabel As Control, ByVal oCountLabel As Control, ByVal strPrefix As String, ByVal oToolTip As ToolTip)
        oPanel.SuspendLayout()
        Dim intTries As Integer = oGrid.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) FixNull(c.Value) Like "*" & strPattern))
        oLastCheckLabel.Text = Now.ToString("yyyy-MM-dd HH:mm:ss")
        oDeltaLabel.Text = strPrefix & " " & intTries.ToString()
        oDeltaLabel.Visible = True
        oToolTip.SetToolTip(oDeltaLabel, oColumn.HeaderText & " since " & oLastCheckLabel.Text & ": " & oCountLabel.Text)
        oPanel.ResumeLayout()
    End Sub
End Module
