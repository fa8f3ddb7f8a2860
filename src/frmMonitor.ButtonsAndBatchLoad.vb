' Handles the monitor form's buttons and tab clicks: copying report text boxes to the clipboard,
' opening paths or a web page through the shell, and loading the batch log for the Batch tab. The
' batch load turns a date range into a dated log subfolder and fills aArrayListGoodBadBatch
' through LoadGoodBadBatch. It then extends each record with the first line of its backup file or
' a marker text. _bGridLoadBusy keeps a second load from starting; a tab click that arrives during
' a load is stored in _iPendingTabLoad. Option Compare Text makes string comparisons here ignore
' case.
Option Compare Text

Imports Microsoft.Win32
Imports Microsoft.Win32.TaskScheduler
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.Management

Partial Public Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub SuperTabItem1Processes_Click(sender As Object, e As EventArgs) Handles SuperTabItem1Processes.Click
        ' Once GroupBox1 is disposed the tab click does nothing, so controls are never touched
        ' during teardown.
        If GroupBox1.IsDisposed Then
            Exit Sub
        Else
            Call LoadTabProcessesOnGo()
            CheckBox15ProcessesRefresh.Visible = True
            GroupBoxProcessRecycleManagement.Visible = True
        End If
    End Sub

    Private Sub JnButtonCopyProcessInfo_Click(sender As Object, e As EventArgs) Handles JnButtonCopyProcessInfo.Click
        Try

            ' Clipboard.SetText throws on an empty string, so an empty text box leads to the error
            ' message rather than clearing the clipboard.
            Clipboard.SetText(TextBoxReportRunnerInfo.Text)

        Catch ex As Exception
            MsgBox("An error occurred while copying the text." & vbCr & ex.ToString, MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    Private Sub JnButtonCopyTaskSchedulerAll_Click(sender As Object, e As EventArgs) Handles JnButtonCopyTaskSchedulerAll.Click
        Try

            Clipboard.SetText(TextBoxSchedulerAll.Text)

        Catch ex As Exception
            MsgBox("An error occurred while copying the text." & vbCr & ex.ToString, MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    Private Sub JnButtonCopyUpcomingRuns_Click(sender As Object, e As EventArgs) Handles JnButtonCopyUpcomingRuns.Click
        Try

            Clipboard.SetText(TextBoxUpcomingRuns.Text)

        Catch ex As Exception
            MsgBox("An error occurred while copying the text." & vbCr & ex.ToString, MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    Private Sub JnButtonCopyMissesAndFailures_Click(sender As Object, e As EventArgs) Handles JnButtonCopyMissesAndFailures.Click
        Try

            Clipboard.SetText(TextBoxMissedRunsAndFailures.Text)

        Catch ex As Exception
            MsgBox("An error occurred while copying the text." & vbCr & ex.ToString, MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    Private Sub JnButtonOpenBatchBackups_Click(sender As Object, e As EventArgs) Handles JnButtonOpenBatchBackups.Click
        ' The folder path comes from the button's Tag, so it must be set before the click; CStr
        ' turns a Nothing Tag into an empty string.
        CommonCoreLibrary.ShellExecute(CStr(JnButtonOpenBatchBackups.Tag))
    End Sub

    Private Sub JnButtonOpenViewerBackups_Click(sender As Object, e As EventArgs) Handles JnButtonOpenViewerBackups.Click
        CommonCoreLibrary.ShellExecute(CStr(JnButtonOpenViewerBackups.Tag))
    End Sub

    Private Sub JnButtonControl1_Click(sender As Object, e As EventArgs) Handles JnButtonControl1.Click
        CommonCoreLibrary.ShellExecute("https://support.cyvenix.com/mod/page/view.php?id=4277")
    End Sub


    Private Sub SuperTabItem3Batch_Click(sender As Object, e As EventArgs) Handles SuperTabItem3Batch.Click
        ' Loops below call DoEvents, so this handler can run again during a load; the request is
        ' recorded and the running load is left to finish.
        If _bGridLoadBusy Then
            _iPendingTabLoad = MONITOR_BatchLog
            Return
        End If
        _bGridLoadBusy = True
        DataGridViewX1.Enabled = False
        JTextBoxSearch.Enabled = False
        JButtonSearchClear.Enabled = False

        Try
            GridLoadGuard.GridLoadBegin(DataGridViewX1, DataGridViewDataCommonFolders, JTextBoxSearch, JButtonSearchClear, False)

            bArrayListGoodBadBatchLoaded = False
            Dim strStartDateTime = ""
            Dim strEndDateTime As String = ""
            ' With the date filter off, the range is today from 00:00 to 23:59, built from the
            ' culture-formatted date.
            If LateCheckBoxBatchSearchDates.Checked = True Then
                strStartDateTime = CStr(MonthCalendarBatchSearchStartDate.SelectedDate)
                strEndDateTime = CStr(MonthCalendarBatchSearchEndDate.SelectedDate)
            Else
                strStartDateTime = Today & " " & "00:00"
                strEndDateTime = Today & " " & "23:59"
            End If

            If Not bArrayListGoodBadBatchLoaded Then
                aArrayListGoodBadBatch.Clear()
                strBatchLoadError = ""
                ' The end date names the log subfolder, as yyyy-MM-dd: no time, no culture's separators.
                Dim strLoadBatch = LoadGoodBadBatch(strBatchLogFileDirectory & "\" & Format(CDate(strEndDateTime), "yyyy-MM-dd") & "\", strStartDateTime, strEndDateTime)

                ' The three-argument call yields text kept as error detail; this four-argument
                ' call fills aArrayListGoodBadBatch, and a False result builds strBatchLoadError
                ' from that detail, or a generic message when it is empty.
                If Not LoadGoodBadBatch(strBatchLogFileDirectory & "\" & Format(CDate(strEndDateTime), "yyyy-MM-dd") & "\", strStartDateTime, strEndDateTime, aArrayListGoodBadBatch) Then
                    If Not strLoadBatch = "" Then
                        strBatchLoadError = "An error occurred while loading the good / bad batch data." & vbCr & strLoadBatch
                        If Not strLastLoadErrorMessage = "" Then
                            strBatchLoadError = strBatchLoadError & vbCr & strCRLF & strLastLoadErrorMessage & vbCr
                        End If
                    Else
                        strBatchLoadError = "The batch data could not be loaded."
                    End If
                End If

                Dim strBackupFilePath As String = ""
                DataGridViewX1.Rows.Clear()

                bArrayListGoodBadBatchLoaded = True
                Dim iBatchIntFor = aArrayListGoodBadBatch.Count - 1
                ' On an empty list the upper bound is -1 and the loop body never runs.
                For iBatchInt = 0 To iBatchIntFor
                    Dim errDoEvents As Exception = Nothing
                    ' Progress updates every 1000 records and on the last one, e.g. 2500 records
                    ' show 1/2500, 1001/2500, 2001/2500 and 2500/2500.
                    If iBatchInt Mod 1000 = 0 Or iBatchInt = aArrayListGoodBadBatch.Count - 1 Then
                        LabelSearchMultiFiles.Text = "Dataset " & iBatchInt + 1 & "/" & aArrayListGoodBadBatch.Count
                        LabelPleaseWaitBatch.Text = "Packages Reports Dataset " & iBatchInt + 1 & "/" & aArrayListGoodBadBatch.Count
                        Call DoEventsMinimum(10, 2000, errDoEvents)
                        LabelSearchMultiFiles.Refresh()
                    End If
                    Call DoEventsMinimum(1, 100, errDoEvents)
                    ' DoEvents lets the user close the form; leaving here still runs the Finally
                    ' block.
                    If Me.IsDisposed OrElse Me.Disposing Then Exit Sub
                    ' Field 3 of the record, split on jnBatchMonitorStringSplitter, gives the
                    ' backup file; each record needs at least four fields.
                    strBackupFilePath = FixPath(strBatchLogFileDirectory & GetLastFromStringCSV(Split(aArrayListGoodBadBatch(iBatchInt), jnBatchMonitorStringSplitter)(3)))
                    If jnFileNameExists(strBackupFilePath) Then
                        Dim bChangesMade = False
                        ' Only the first line of the backup file is read; bChangesMade from
                        ' ReadLine picks how that line is appended.
                        Dim strBatchResultBackupReadLine = ReplaceInString(ReadLine(strBackupFilePath, 1, bChangesMade), strCRLF2c, strCRt & strCRLF, 0, -1, CompareMethod.Text)
                        If Not bChangesMade Then
                            aArrayListGoodBadBatch.Item(iBatchInt) = aArrayListGoodBadBatch.Item(iBatchInt) & "," & strBatchResultBackupReadLine
                        Else
                            ' Commas are swapped for strQuote1Comma1Quote1, the text is split on
                            ' strQuote1 plus comma and joined with spaces, and CR LF pairs become
                            ' the literal <crlf>.
                            aArrayListGoodBadBatch.Item(iBatchInt) = aArrayListGoodBadBatch.Item(iBatchInt) & "," & Replace(Join(Split(ReplaceInString(strBatchResultBackupReadLine, ",", strQuote1Comma1Quote1), strQuote1 & ",")), strCR & strLF, "<crlf>")
                        End If
                    Else
                        ' An empty field 3 once strCSV is removed means no file was named;
                        ' otherwise the named file is missing.
                        If Not Replace(Split(aArrayListGoodBadBatch(iBatchInt), jnBatchMonitorStringSplitter)(3), strCSV, "") = "" Then
                            aArrayListGoodBadBatch.Item(iBatchInt) = aArrayListGoodBadBatch.Item(iBatchInt) & "," & "File Not Found"
                        Else
                            aArrayListGoodBadBatch.Item(iBatchInt) = aArrayListGoodBadBatch.Item(iBatchInt) & "," & "File Not Specified"
                        End If
                    End If
                Next

            End If

        Finally
            ' Runs after success, an exception or the early exit, so the grid and search controls
            ' are always re-enabled and the busy flag is cleared.
            _bGridLoadBusy = False
            DataGridViewX1.Enabled = True
            JTextBoxSearch.Enabled = True
            JButtonSearchClear.Enabled = True
            GridLoadGuard.GridLoadEnd(DataGridViewX1, JTextBoxSearch, JButtonSearchClear, False)
        End Try
    End Sub


End Class
