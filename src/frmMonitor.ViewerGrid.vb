' Fills the viewer tab's grid from aArrayListGoodBadViewer, building one row per tuple from text
' sliced out of Item3 and from the oldest and newest file of the folder in Item2. The non-zero
' checkbox and the refresh button both load through one handler, which uses _bGridLoadBusy to park
' a request that arrives mid-load in _iPendingTabLoad; ViewerGridLoad.RunPendingLoad then runs it
' once the load finishes. Double-clicking a row opens the log file named in its second column, and
' the slider sets the update timer's interval.
Imports System.ComponentModel
Imports System.IO
Imports DevComponents.DotNetBar


Partial Public Class frmMonitor
    Inherits Office2007Form

    Private Sub LoadTheViewerGrid()

        CheckBoxViewerShowNonZero.Enabled = False

        Try
            DataGridViewX3Viewer.Rows.Clear()

            Dim strMostRecentFileDate = ""
            Dim strMostRecentFileInfoString As String = ""

            Dim strOldestOfARun As String = ""
            Dim strNewestOfARun As String = ""

            Dim bAddTheLine As Boolean = True

            'Populate Viewer Tab
            LabelStatusViewer.Text = "Populate Viewer Tab..."

            ' The list is walked from last to first. Progress shows on the first item and on every
            ' index divisible by 100, so a count of 250 shows "0/250" and then "50/250" at jj=200.
            For jj As Integer = (aArrayListGoodBadViewer.Count - 1) To 0 Step -1

                Dim aRow As String()

                If jj Mod 100 = 0 Or jj = aArrayListGoodBadViewer.Count - 1 Then
                    LabelStatusViewer.Text = "Populate Viewer Tab - " & (jj + 1).ToString

                    Label2.Text = "load count = " &
                                  Tools.FileMethods.CommaInsert((aArrayListGoodBadViewer.Count - (jj + 1)).ToString) &
                                  "/" & Tools.FileMethods.CommaInsert(aArrayListGoodBadViewer.Count.ToString)

                End If

                ' DoEvents lets other events run during the loop, so the busy flag in the checkbox
                ' handler defers a nested load. The loop exits early if the main monitor is
                ' closing the form.
                Application.DoEvents()
                If ViewerGridLoad.IsClosingFromMainMonitor(Me) Then
                    Exit For
                End If

                strMostRecentFileInfoString = ""
                strMostRecentFileDate = ""
                strOldestOfARun = ""
                strNewestOfARun = ""

                ' Only the first 19 characters are kept, so the filter below sees only this
                ' prefix.
                strMostRecentFileInfoString =
                                Strings.Left(DirectCast(aArrayListGoodBadViewer.Item(jj), System.Tuple(Of Integer, String, String)).Item3, 19)

                ' Both folder results are cut to 19 characters; the False and True flags pick
                ' which value fills each column.
                strNewestOfARun =
                                Strings.Left(jnOldestOrNewestFileOfFolder(DirectCast(aArrayListGoodBadViewer.Item(jj), System.Tuple(Of Integer, String, String)).Item2, False).ToString, 19)

                strOldestOfARun =
                                Strings.Left(jnOldestOrNewestFileOfFolder(DirectCast(aArrayListGoodBadViewer.Item(jj), System.Tuple(Of Integer, String, String)).Item2, True).ToString, 19)


                ' For a string of 48 or more characters this takes characters 31 to 48. A shorter
                ' string yields its last 18 characters, or fewer.
                strMostRecentFileDate =
                   Strings.Right(Strings.Left(DirectCast(aArrayListGoodBadViewer.Item(jj), System.Tuple(Of Integer, String, String)).Item3, 48), 18)

                If CheckBoxViewerShowNonZero.Checked Then

                    ' A row is dropped if the 19-character prefix contains any of the three
                    ' zero-record markers. Markers past character 19 do not exclude a row.
                    If strMostRecentFileInfoString.IndexOf("Records=0") <> -1 Or strMostRecentFileInfoString.IndexOf("EDI Records=]") <> -1 Or strMostRecentFileInfoString.IndexOf("EDI Records=0") <> -1 Then
                        bAddTheLine = False
                    Else
                        bAddTheLine = True
                    End If


                Else
                    bAddTheLine = True
                End If

                aRow = {strMostRecentFileDate, strMostRecentFileInfoString, strOldestOfARun, strNewestOfARun}

                If bAddTheLine Then
                    DataGridViewX3Viewer.Rows.Add(aRow)
                End If

                aRow = Nothing
            Next

            ' Column 0 holds text, so the descending sort is by string order.
            DataGridViewX3Viewer.Sort(DataGridViewX3Viewer.Columns(0), ListSortDirection.Descending)
        Finally
            ' The checkbox is re-enabled here even when the load throws.
            CheckBoxViewerShowNonZero.Enabled = True
        End Try

        ' A recorded load error replaces "Ready" in the status label.
        If strViewerLoadError <> "" Then
            LabelStatusViewer.Text = strViewerLoadError
        Else
            LabelStatusViewer.Text = "Ready"
        End If

    End Sub

    Private Sub DataGridViewX3Viewer_DoubleClick(sender As System.Object, e As System.EventArgs) Handles DataGridViewX3Viewer.DoubleClick
        Dim drThisDataGridRow As DataGridViewRow

        drThisDataGridRow = DataGridViewX3Viewer.CurrentRow

        If drThisDataGridRow IsNot Nothing Then
            ' A null cell becomes an empty string through CStr, and Trim removes padding before
            ' the name is joined to the log directory.
            CommonCoreLibrary.ShellExecute(Path.Combine(strViewerLogFileDirectory, Trim(CStr(DataGridViewX3Viewer.Rows(drThisDataGridRow.Index).Cells(1).Value))))
        End If
    End Sub

    Private Sub JnButtonRefreshViewer_Click(sender As System.Object, e As System.EventArgs) Handles JnButtonRefreshViewer.Click

        bArrayListGoodBadViewerLoaded = False
        ' The event args are passed as Nothing; the handler never reads them.
        Call CheckBoxViewerNonZeroOnly_CheckedChanged(Me, Nothing)
    End Sub

    Private Sub CheckBoxViewerNonZeroOnly_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxViewerShowNonZero.CheckedChanged
        ' While a load is running, only the Viewer tab is recorded as pending, and nothing reloads
        ' now.
        If _bGridLoadBusy Then
            _iPendingTabLoad = iReportRunnerTab.Viewer
            Exit Sub
        End If

        _bGridLoadBusy = True
        JnButtonRefreshViewer.Enabled = False
        CheckBoxViewerShowNonZero.Enabled = False

        Try
            DataGridViewX3Viewer.SuspendLayout()
            Call LoadTheViewerGrid()
            DataGridViewX3Viewer.ResumeLayout(True)
        Finally
            _bGridLoadBusy = False

            JnButtonRefreshViewer.Enabled = True
            CheckBoxViewerShowNonZero.Enabled = True

            ' This runs after the busy flag is cleared, so a deferred load can start.
            ViewerGridLoad.RunPendingLoad(Me)

        End Try

    End Sub

    Private Sub Slider1TimerValue_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Slider1TimerValue.ValueChanged

        Try
            ' Each slider step adds 20 seconds, so a value of 2 gives 40000 ms. If the setting
            ' throws, both the interval and the slider fall back to that value.
            TimerUpdate.Interval = Slider1TimerValue.Value * 20000

        Catch ex As Exception
            TimerUpdate.Interval = 40000
            Slider1TimerValue.Value = 2
        End Try

    End Sub

    Private Sub JnButtonControlUpdateTasks_Click(sender As System.Object, e As System.EventArgs) Handles JnButtonControlUpdateTasks.Click

        ' The dialog is modal, so the reference is cleared only after it closes.
        frmResaveCredentials.ShowDialog(Me)
        frmResaveCredentials = Nothing

    End Sub

End Class
