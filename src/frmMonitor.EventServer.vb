' Loads the event server's log lines from three files in the batch log directory into one shared
' list, tags each line with a category, and fills the event server grid from that list. The tab
' click handler does the loading. It guards against re-entry with _bGridLoadBusy, builds
' aArrayListGoodBadEventServer and strEventServerLoadError, then calls LoadTheEventServerGrid,
' which reads the same list to add rows and reports the saved error text. Both loops pump events
' and stop early when the form is shutting down or closing.
Imports System.ComponentModel
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Management
Imports System.Resources
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports DevComponents.DotNetBar
Imports Microsoft.Win32.TaskScheduler
Partial Public Class frmMonitor
    Inherits Office2007Form

    ''' <summary>
    ''' Clicks during a load are not run now. The grid id is saved here and run by RunPendingTabLoad
    ''' once the Finally block below clears the busy flag.
    ''' </summary>
    Private Sub SuperTabItemEventServer_Click(sender As Object, e As EventArgs) Handles SuperTabItemEventServer.Click
        If _bGridLoadBusy Then
            _iPendingTabLoad = mintJNGridEventServer
            Exit Sub
        End If
        ' Set before the Try, so every path out, including the early exit inside the loop, reaches
        ' the Finally that clears it.
        _bGridLoadBusy = True
        ' These two controls are switched with True here and with False in the Finally, so the
        ' pair stays matched however the handler leaves.
        FormManipulation.ControlEnableDisable(SuperTabControlPanel6, True)
        FormManipulation.ControlEnableDisable(SuperTabItemEventServer, True)
        Try
            CommonAppTools.jnGridViewSetAllProperty(DataGridViewX2EventServer, mintJNGridEventServer)
            FormManipulation.ControlEnableDisable(ProgressBarEventServer, True)
            CommonAppTools.SetControlPropertyThreadSafe(LabelStatusEventServer, "Text", ResMan.GetString("Loading"))
            ' Cleared just before the test, so the reload block below runs on every click.
            bArrayListGoodBadEventServerLoaded = False
            If bArrayListGoodBadEventServerLoaded = False Then
                ' Emptied first because the loop appends a category field to each entry.
                ' Rebuilding from the files keeps an entry from gaining a second category on a
                ' later click.
                CommonAppTools.ArrayListClear(aArrayListGoodBadEventServer)
                strEventServerLoadError = ""
                ' The three files are read in this order into the same list. A message is recorded
                ' only when a read fails and the file is also missing, so a failed read of an
                ' existing file adds nothing.
                If Not jnLoadArrayPassedFromTextFile(jnAddTrailingSlashToDirectoryIfDoesntExist(strBatchLogFileDirectory) & EVENTSERVER_MainErrorFile, aArrayListGoodBadEventServer) Then
                    If Not FileIO.FileSystem.FileExists(jnAddTrailingSlashToDirectoryIfDoesntExist(strBatchLogFileDirectory) & EVENTSERVER_MainErrorFile) = True Then
                        strEventServerLoadError &= vbCrLf & strBatchLogFileDirectory & "\" & EVENTSERVER_MainErrorFile & " " & ResMan.GetString("FileDoesNotExist")
                    End If
                End If
                If Not jnLoadArrayPassedFromTextFile(jnAddTrailingSlashToDirectoryIfDoesntExist(strBatchLogFileDirectory) & EVENTSERVER_AppSDMMainErrorFile, aArrayListGoodBadEventServer) Then
                    If Not FileIO.FileSystem.FileExists(jnAddTrailingSlashToDirectoryIfDoesntExist(strBatchLogFileDirectory) & EVENTSERVER_AppSDMMainErrorFile) = True Then
                        strEventServerLoadError &= vbCrLf & strBatchLogFileDirectory & "\" & EVENTSERVER_AppSDMMainErrorFile & " " & ResMan.GetString("FileDoesNotExist")
                    End If
                End If
                If Not jnLoadArrayPassedFromTextFile(jnAddTrailingSlashToDirectoryIfDoesntExist(strBatchLogFileDirectory) & EVENTSERVER_SDMMainErrorFile, aArrayListGoodBadEventServer) Then
                    If Not FileIO.FileSystem.FileExists(jnAddTrailingSlashToDirectoryIfDoesntExist(strBatchLogFileDirectory) & EVENTSERVER_SDMMainErrorFile) = True Then
                        strEventServerLoadError &= vbCrLf & strBatchLogFileDirectory & "\" & EVENTSERVER_SDMMainErrorFile & " " & ResMan.GetString("FileDoesNotExist")
                    End If
                End If
                ' Each message was added with a leading line break, and the joined text is passed
                ' through TrimCRLF. LoadTheEventServerGrid later shows it in place of Done.
                strEventServerLoadError = CommonAppTools.TrimCRLF(strEventServerLoadError)
                CommonAppTools.SetControlPropertyThreadSafe(ProgressBarEventServer, "Minimum", 1)
                CommonAppTools.SetControlPropertyThreadSafe(ProgressBarEventServer, "Value", 0)
                CommonAppTools.SetControlPropertyThreadSafe(ProgressBarEventServer, "Maximum", aArrayListGoodBadEventServer.Count)
                For i = 0 To aArrayListGoodBadEventServer.Count - 1
                    ' Progress is refreshed every 100 entries and on the last one. With 250
                    ' entries it shows 1, 101, 201 and 250.
                    If i Mod 100 = 0 Or i = aArrayListGoodBadEventServer.Count - 1 Then
                        CommonAppTools.SetControlPropertyThreadSafe(ProgressBarEventServer, "Value", i + 1)
                        CommonAppTools.SetControlPropertyThreadSafe(LabelStatusEventServer, "Text", ResMan.GetString("Loading") & " " & i + 1 & "/" & aArrayListGoodBadEventServer.Count)
                    End If
                    CommonAppTools.DoEventsSafe1()
                    If ShutDownVariable OrElse bFormMonitorClosing Then
                        ' Leaving here still runs the Finally, so the busy flag is cleared and
                        ' RunPendingTabLoad is called, but the grid is neither bound nor filled.
                        Exit Sub
                    End If

                    ' The field at index 3 of the line decides the category.
                    Dim strType = TrimCRLF(StringSplit(aArrayListGoodBadEventServer(i), "|", 3))
                    Dim strCategory As String = ""
                    ' A field that passes ValidDateFormat is marked UnKnown. Otherwise it is split
                    ' again, and only a tag equal to ERROR, in any letter case, gives Error. A
                    ' failed split also gives UnKnown.
                    If Not ValidDateFormat(strType) = True Then
                        Dim bReturnStatusOK As Boolean = True
                        Dim strTag = StringSplit(strType, "|", 3, bReturnStatusOK)
                        If Not bReturnStatusOK Then
                            strCategory = ResMan.GetString("UnKnown")
                        Else
                            If UCase(strTag) = "ERROR" Then
                                strCategory = ResMan.GetString("Error")
                            Else
                                strCategory = ResMan.GetString("UnKnown")
                            End If
                        End If
                    Else
                        strCategory = ResMan.GetString("UnKnown")
                    End If

                    ' Stored back as a new trailing field. LoadTheEventServerGrid reads the
                    ' category from index 4 of the same string.
                    aArrayListGoodBadEventServer(i) = aArrayListGoodBadEventServer(i).ToString & "|" & strCategory
                Next i
                bArrayListGoodBadEventServerLoaded = True
            End If
            ' The list is bound first, and LoadTheEventServerGrid then clears the grid and adds
            ' the rows itself.
            CommonAppTools.jnGridViewDataBindingThreadSafe(DataGridViewX2EventServer, aArrayListGoodBadEventServer)
            LoadTheEventServerGrid()
            FormManipulation.ControlEnableDisable(ProgressBarEventServer, False)
        Finally
            _bGridLoadBusy = False
            FormManipulation.ControlEnableDisable(SuperTabControlPanel6, False)
            FormManipulation.ControlEnableDisable(SuperTabItemEventServer, False)
            RunPendingTabLoad()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid rows from aArrayListGoodBadEventServer, so it must run after the click
    ''' handler has filled and tagged that list.
    ''' </summary>
    Private Sub LoadTheEventServerGrid()
        SetControlPropertyThreadSafe(ProgressBarEventServer, "Value", 0)
        FormManipulation.ControlEnableDisable(DataGridViewX2EventServer, True)
        ' Layout stays suspended while rows are added and is resumed in the Finally, including
        ' when the loop exits early.
        CommonAppTools.IDataGridView_SuspendLayoutSafe(DataGridViewX2EventServer)
        Try
            CommonAppTools.IDataGridView_ClearSafe(DataGridViewX2EventServer)
            Dim strEventLogTime As String = ""
            Dim strMessage As String = ""
            Dim strCategory As String = ""
            Dim bShowFileRow As Boolean = True
            CommonAppTools.SetControlPropertyThreadSafe(ProgressBarEventServer, "Minimum", 1)
            CommonAppTools.SetControlPropertyThreadSafe(ProgressBarEventServer, "Value", 0)
            CommonAppTools.SetControlPropertyThreadSafe(ProgressBarEventServer, "Maximum", aArrayListGoodBadEventServer.Count)
            For i = 0 To aArrayListGoodBadEventServer.Count - 1
                ' Refreshed every 20 rows here, more often than in the loading loop.
                If i Mod 20 = 0 Or i = aArrayListGoodBadEventServer.Count - 1 Then
                    CommonAppTools.SetControlPropertyThreadSafe(ProgressBarEventServer, "Value", i + 1)
                    CommonAppTools.SetControlPropertyThreadSafe(LabelStatusEventServer, "Text", ResMan.GetString("Loading") & " " & i + 1 & "/" & aArrayListGoodBadEventServer.Count)
                End If
                CommonAppTools.DoEventsSafe1()
                If ShutDownVariable OrElse bFormMonitorClosing Then
                    ' The Finally restores the layout, but the status label keeps its Loading text
                    ' because the code after the Try is skipped.
                    Exit Sub
                End If
                strEventLogTime = ""
                strMessage = ""
                strCategory = ""
                strEventLogTime = TrimCRLF(StringSplit(aArrayListGoodBadEventServer(i), "|", 3))
                strCategory = TrimCRLF(StringSplit(aArrayListGoodBadEventServer(i), "|", 4))
                ' The message is the field at StringSplitCount minus one, so its position follows
                ' the length of each line.
                strMessage = TrimCRLF(StringSplit(aArrayListGoodBadEventServer(i), "|", StringSplitCount(aArrayListGoodBadEventServer(i), "|") - 1))
                ' With the checkbox ticked, a row is kept only when its message contains the
                ' localized Error or Warning text. A non-zero result from String_Find counts as a
                ' match.
                If CheckBoxEventServerNonZeroOnly.Checked = True Then
                    If Not String_Find(strMessage, ResMan.GetString("Error"), 1) = 0 Or Not String_Find(strMessage, ResMan.GetString("Warning"), 1) = 0 Then
                        bShowFileRow = True
                    Else
                        bShowFileRow = False
                    End If
                Else
                    bShowFileRow = True
                End If
                ' The column order is time, message, category.
                Dim strRow As String() = New String() {strEventLogTime, strMessage, strCategory}
                If bShowFileRow Then
                    DataGridViewX2EventServer.Rows.Add(strRow)
                End If
                strRow = Nothing
            Next i
            ' Sorted descending on the first column, which holds the event time.
            CommonAppTools.jnGridViewSortFieldFormatThreadSafe(DataGridViewX2EventServer, DataGridViewX2EventServer.Columns(0), System.ComponentModel.ListSortDirection.Descending)
        Finally
            CommonAppTools.IDataGridView_ResumeLayoutSafe(DataGridViewX2EventServer, True)
            FormManipulation.ControlEnableDisable(DataGridViewX2EventServer, False)
        End Try
        ' Any missing-file text gathered by the click handler replaces the Done status.
        If Not strEventServerLoadError = "" Then
            SetControlPropertyThreadSafe(LabelStatusEventServer, "Text", strEventServerLoadError)
        Else
            SetControlPropertyThreadSafe(LabelStatusEventServer, "Text", ResMan.GetString("Done"))
        End If
    End Sub

End Class
