' Handlers for the event server grid and the Viewer tab. They share one busy guard: _bGridLoadBusy
' lets only one grid load run, and a request that arrives meanwhile is parked in _iPendingTabLoad.
' Each Finally block clears the guard and then calls RunPendingTabLoad, which posts the parked
' request back to the message loop. The Viewer load builds a list of instance names from the
' Viewer log directory. It tags each name by the "Waitingfor_R" file found for it, then binds the
' list to the grid and computes totals.
Imports jnWindowsControlsLibrary
Imports System.IO
Imports Microsoft.Win32.TaskScheduler
Imports System.Management

Partial Public Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub DataGridViewX2EventServer_DoubleClick(sender As Object, e As EventArgs) Handles DataGridViewX2EventServer.DoubleClick
        Dim aDataGridViewRow As DataGridViewRow = GetDataGridViewRowFromDataGridView(DataGridViewX2EventServer)
        ' A double-click with no row to resolve opens nothing.
        If aDataGridViewRow Is Nothing Then
            Exit Sub
        End If

        ' The instance comes from the grid row, but the file is looked up in the batch log
        ' directory.
        OpenFile(GetLogFileNameWithDirectory(strBatchLogFileDirectory, GetInstanceNameFromDataGridViewRow(aDataGridViewRow)))

    End Sub

    Private Sub JnButtonRefreshEventServer_Click(sender As Object, e As EventArgs) Handles JnButtonRefreshEventServer.Click

        ' Clearing the loaded flag makes the event server tab handler rebuild its list instead of
        ' reusing it.
        bArrayListGoodBadEventServerLoaded = False
        SuperTabItemEventServer_Click(Me, EventArgs.Empty)

    End Sub

    Private Sub CheckBoxEventServerNonZeroOnly_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxEventServerNonZeroOnly.CheckedChanged
        ' If a load is already running, the refresh is remembered rather than dropped, and
        ' RunPendingTabLoad replays it once that load finishes.
        If _bGridLoadBusy Then
            _iPendingTabLoad = mintJNGridEventServer
            Return
        End If
        _bGridLoadBusy = True
        SetIsBusy(Me, True)
        EnableButtonsAndTabs(Me, False)
        Try

            ' The checkbox is disabled during the reload so further toggles cannot start another
            ' load from inside this one.
            CheckBoxEventServerNonZeroOnly.Enabled = False
            SuperTabItemEventServer_Click(Me, EventArgs.Empty)
            CheckBoxEventServerNonZeroOnly.Enabled = True
        Finally
            _bGridLoadBusy = False
            SetIsBusy(Me, False)
            EnableButtonsAndTabs(Me, True)
            RunPendingTabLoad()
        End Try
    End Sub

    Private Sub SuperTabItemViewer_Click(sender As Object, e As EventArgs) Handles SuperTabItemViewer.Click
        ' The value 2 is the code RunPendingTabLoad maps to a viewer switch.
        If _bGridLoadBusy Then
            _iPendingTabLoad = 2
            Return
        End If
        _bGridLoadBusy = True
        SetIsBusy(Me, True)
        EnableButtonsAndTabs(Me, False)
        Try

            ' The bar moves in eighths of 100, so (2 / 8) * 100 gives 25.
            ProgressBarViewer.Value = (2 / 8) * 100

            DataGridViewXViewer.DataSource = Nothing
            bArrayListGoodBadViewerLoaded = False
            If bArrayListGoodBadViewerLoaded = False Then
                aArrayListGoodBadViewer.Clear()
                strViewerLoadError = ""
                ' A failed load only records an error message when the directory exists but yields
                ' no log files.
                If LoadGoodServers("Viewer", strViewerLogFileDirectory, aArrayListGoodBadViewer) = False Then
                    If DoesFileOrDirectoryExist(strViewerLogFileDirectory) = True Then
                        strViewerLoadError = String.Format("No Log files in Log Directory: {0}.", strViewerLogFileDirectory)
                    End If
                End If
                LabelXLastCheck_Viewer.Text = "AsOfDateString"
                LabelXLastCheckCount_Viewer.Text = "0"
                PictureBoxImage_Viewer.Visible = False
                LabelXDateRunReportTimeDelta.Visible = False

                ProgressBarViewer.Value = (3 / 8) * 100

                PopulateTabViewer(Me, Me)
                For i As Integer = 0 To aArrayListGoodBadViewer.Count - 1 Step 1

                    ' The bar and counter change every 40th item and on the last one. With 100
                    ' items they update at i = 0, 40, 80 and 99, showing 1/100, 41/100, 81/100 and
                    ' 100/100. At i = 40 the bar reads (4 + 0.4) / 8 * 100, which is 55.
                    If i Mod 40 = 0 Or i = aArrayListGoodBadViewer.Count - 1 Then
                        ProgressBarViewer.Value = ((4 + i / aArrayListGoodBadViewer.Count) / 8) * 100

                        Me.LabelXViewerCount.Text = String.Format("{0}/{1}", 1 + i, aArrayListGoodBadViewer.Count)
                    End If

                    ' DoEvents keeps the form responsive during the loop. Returning here still
                    ' runs the Finally block, which leaves the grid unbound and the loaded flag
                    ' False.
                    Application.DoEvents()
                    If IsBusy(Me) = True OrElse GetClosing(Me) = True Then
                        Return
                    End If

                    Dim strFileInWaitingForSend As String = GetFileFromDirectoryNameWithDirectory(strViewerLogFileDirectory, GetShortInstanceName(aArrayListGoodBadViewer(i)), "Waitingfor_R*")
                    Dim strDateLogFileUpdated = ""
                    If IsNotWhiteSpace(strFileInWaitingForSend) Then
                        Dim bFileDoesNotAlreadyExist As Boolean = True
                        ' The flag starts True and is read back afterwards, so the call is
                        ' expected to set it.
                        Dim strFileFriendly As String = GetFilenameFromUNCFilename(strFileInWaitingForSend, bFileDoesNotAlreadyExist)
                        If bFileDoesNotAlreadyExist = False Then
                            strDateLogFileUpdated = HighlightMe_UNC_FileSizeDate
                        ElseIf PatStringRegEx(strFileFriendly, "Waitingfor_R\d{3}_") = True Then
                            strDateLogFileUpdated = HighlightMe_BadDateString
                            If PatStringRegEx(strFileFriendly, "Waitingfor_R\d{3}_912_") = True Or PatStringRegEx(strFileFriendly, "Waitingfor_R\d{3}_913_") = True Then
                                strDateLogFileUpdated = HighlightMe_Whitelisted
                            End If
                        Else
                            strDateLogFileUpdated = HighlightMe_NoEstimateWaitingForFile
                        End If
                    Else
                        strDateLogFileUpdated = HighlightMe_NoWaitingFor
                    End If

                    ' Each entry is rewritten in place as the short name plus the first-file
                    ' marker and the status marker.
                    SetItemInArrayListWithSeparator(aArrayListGoodBadViewer, i, GetShortInstanceName(aArrayListGoodBadViewer(i)), HighlightMe_FirstFileInLogFolder & strDateLogFileUpdated)

                Next
                bArrayListGoodBadViewerLoaded = True

            End If

            ProgressBarViewer.Value = (7 / 8) * 100

            DataGridViewXViewer.DataSource = aArrayListGoodBadViewer

            SetImageGoodBadImages(DataGridViewXViewer, ColumnImage_ViewerServerCol, ColumnStatusViewer)

            DataGridViewXViewer.AutoResizeColumns()

            GetTotalsFromDataGridView(TableLayoutPanelViewer, DataGridViewXViewer, LabelXLastCheckCount_Viewer, ColumnImage_ViewerServerCol, PictureBoxImage_Viewer)

            SetDecisionNotification(TableLayoutPanelViewer, LabelXDateRunReportTimeDelta, DataGridViewXViewer, "First*File*", DataGridViewTextBoxColumn12, LabelXLastCheck_Viewer, LabelXLastCheckCount_Viewer, "Tries:", ToolTipSinceLastChecked)

            ProgressBarViewer.Value = (8 / 8) * 100

        Finally
            _bGridLoadBusy = False
            SetIsBusy(Me, False)
            EnableButtonsAndTabs(Me, True)
            RunPendingTabLoad()
        End Try

    End Sub

    Friend Sub RunPendingTabLoad()
        ' The request is read and cleared before dispatch, so a load started by the callback can
        ' queue a fresh request. Zero means nothing is pending.
        Dim iTab = _iPendingTabLoad
        _iPendingTabLoad = 0
        If iTab <> 0 Then
            Try
                Select Case iTab
                    Case 1
                        ' BeginInvoke posts the callback, so it runs after the current handler has
                        ' returned and the busy flags are cleared. If posting throws, the request
                        ' is silently lost.
                        BeginInvoke(New CompletionCallback(AddressOf RaiseSelectedTabRefresh))
                    Case 2
                        BeginInvoke(New CompletionCallback(AddressOf RaiseViewerSwitch))
                    Case iReportRunnerTab.Viewer
                        BeginInvoke(New CompletionCallback(AddressOf RaiseViewerReload))
                End Select
            Catch ex As Exception
            End Try
        End If

    End Sub
End Class
