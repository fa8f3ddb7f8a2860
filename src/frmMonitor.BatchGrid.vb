' Shows batch runs on the monitor form's batch tab: LoadTheBatchGrid turns the pipe-delimited
' entries in aArrayListGoodBadBatch into grid rows, optionally keeps only previous-of-one runs,
' sorts by run start and shows any stored load error in Label12. The tab click and the non-zero
' checkbox reload the grid from the current list. The refresh button and the previous-month
' checkbox instead clear bArrayListGoodBadBatchLoaded and call frmMonitor_Load again.
' _bGridLoadBusy stops a second load from starting while one runs, recording MONITOR_BatchLog in
' _iPendingTabLoad instead. The remaining handlers open log directories or files through
' ShellExecute.
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Management
Imports System.IO

Partial Public Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

    ' Batch Log File Directory
    ' Viewer Log File Directory

#Region "ControlEvents"

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call, so rows never pile up across reloads.
    ''' </summary>
    Private Sub LoadTheBatchGrid()

        ' The grid is disabled and its layout suspended while rows are added, and the Finally
        ' block undoes both.
        Me.ProgressBar1.Value = 0
        Me.DataGridViewX1.Enabled = False
        Me.DataGridViewX1.SuspendLayout()

        Try

            Me.DataGridViewX1.Rows.Clear()

            Dim strBatchID As String = ""
            Dim strRunStartDate As String = ""
            Dim strRunEndDate As String = ""
            Dim strRunBatchType As String = ""

            Dim bLoadItem As Boolean = True
            ' The checkbox is read once, so every row in this pass uses the same filter even if
            ' the box changes during DoEvents.
            Dim bPreviousOfOne As Boolean = Me.CheckBoxPreviousMonth.Checked
            For i = 0 To Me.aArrayListGoodBadBatch.Count - 1
                ' Progress is updated every 25 items and on the last one, so with 60 entries the
                ' bar takes the values 1, 26, 51 and 60.
                If ((i Mod 25 = 0) Or (i = Me.aArrayListGoodBadBatch.Count - 1)) Then
                    Me.ProgressBar1.Value = i + 1
                    Me.Label12.Text = "Loading " + (i + 1).ToString + "/" + (Me.aArrayListGoodBadBatch.Count).ToString
                End If

                ' DoEvents keeps the form responsive but lets the user close it mid-load, which is
                ' why disposal is checked next.
                Application.DoEvents()

                If ((Me.IsDisposed = True) OrElse (Me.Disposing = True)) Then
                    ' Leaving here still runs the Finally block, so the grid is resumed and
                    ' re-enabled.
                    Exit Sub
                End If

                strBatchID = ""
                strRunStartDate = ""
                strRunEndDate = ""
                strRunBatchType = ""
                ' The entry at index 0 is never parsed or shown.
                If i <> 0 Then

                    ' Fields 0 to 3 of the "|"-separated entry become batch ID, run start, run end
                    ' and batch type.
                    strBatchID = CommonBatchFiles.GetInfoField(aArrayListGoodBadBatch.Item(i).ToString, 0, "|")
                    strRunStartDate = CommonBatchFiles.GetInfoField(aArrayListGoodBadBatch.Item(i).ToString, 1, "|")
                    strRunEndDate = CommonBatchFiles.GetInfoField(aArrayListGoodBadBatch.Item(i).ToString, 2, "|")
                    strRunBatchType = CommonBatchFiles.GetInfoField(aArrayListGoodBadBatch.Item(i).ToString, 3, "|")

                    ' With the previous-month box ticked, only types "Previous-Of-One" and
                    ' "Previous-Of-One-NExt" are added, and every other type is skipped.
                    If (bPreviousOfOne = True) Then
                        If ((strRunBatchType = "Previous-Of-One") Or (strRunBatchType = "Previous-Of-One-NExt")) Then
                            bLoadItem = True
                        Else
                            bLoadItem = False
                        End If
                    Else
                        bLoadItem = True
                    End If

                    ' New String(3) gives four elements, indices 0 to 3, filled in grid column
                    ' order.
                    Dim drArr() As String = New String(3) {}

                    drArr(0) = strBatchID

                    drArr(1) = strRunStartDate

                    drArr(2) = strRunEndDate

                    drArr(3) = strRunBatchType

                    If (bLoadItem = True) Then
                        Me.DataGridViewX1.Rows.Add(drArr)
                    End If

                End If
            Next

            ' The cells hold strings, so this descending sort compares the start dates as text.
            Me.DataGridViewX1.Sort(Me.DataGridViewX1.Columns(ColumnHeader.runStart_index), ListSortDirection.Descending) ' sort descending

        Finally

            Me.DataGridViewX1.ResumeLayout()

            ' Turn the grid back on
            Me.DataGridViewX1.Enabled = True

        End Try

        ' Check for an error list loading a list
        If (Me.strBatchLoadError <> "") Then
            ' Display the error
            Me.Label12.Text = Me.strBatchLoadError
            ' A non-empty strBatchLoadError stays in the label, and the label is cleared only when
            ' there is no error.
            Exit Sub
        End If

        ' Clear the label
        Me.Label12.Text = ""

    End Sub

    Private Sub SuperTabItemBackups_Click(sender As Object, e As EventArgs) Handles SuperTabItemBackups.Click

        ' Refresh the grid
        Call LoadTheBatchGrid()

    End Sub

    Private Sub JnButtonOpenViewerLogDirectory_Click(sender As Object, e As EventArgs) Handles JnButtonOpenViewerLogDirectory.Click

        ' Open the explorer to the viewer log file directory
        Call CommonCoreLibrary.ShellExecute(Me.strViewerLogFileDirectory)

    End Sub

    Private Sub JnButtonOpenBatchLogDirectory_Click(sender As Object, e As EventArgs) Handles JnButtonOpenBatchLogDirectory.Click, JnButtonControl3.Click

        ' Open the explorer to the batch log file directory
        Call CommonCoreLibrary.ShellExecute(Me.strBatchLogFileDirectory)

    End Sub

    Private Sub CheckBoxBatchNonZeroOnly_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxBatchNonZeroOnly.CheckedChanged

        ' A load already in progress is not re-entered, and the tab load is recorded as pending
        ' instead.
        If (Me._bGridLoadBusy = True) Then
            Me._iPendingTabLoad = MONITOR_BatchLog
        Else

            Me._bGridLoadBusy = True
            Me.CheckBoxBatchNonZeroOnly.Enabled = False
            Me.JnButtonRefreshBatch.Enabled = False
            Me.CheckBoxPreviousMonth.Enabled = False

            Try

                Me.SuperTabControlPanel5.Enabled = False

                Call LoadTheBatchGrid()

                ' Skipped if LoadTheBatchGrid throws, because it is outside the Finally block.
                Me.SuperTabControlPanel5.Enabled = True

            Finally
                Me._bGridLoadBusy = False
                Me.CheckBoxBatchNonZeroOnly.Enabled = True
                Me.JnButtonRefreshBatch.Enabled = True
                Me.CheckBoxPreviousMonth.Enabled = True
                Call frmMonitor_ReEnableControls(Me)
            End Try
        End If

    End Sub

    Private Sub JnButtonRefreshBatch_Click(sender As Object, e As EventArgs) Handles JnButtonRefreshBatch.Click

        ' Clearing the flag before frmMonitor_Load marks the batch list as not loaded.
        Me.bArrayListGoodBadBatchLoaded = False
        Call frmMonitor_Load(Me, Nothing)

    End Sub

    Private Sub CheckBoxPreviousMonth_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxPreviousMonth.CheckedChanged
        Me.bArrayListGoodBadBatchLoaded = False
        Call frmMonitor_Load(Me, Nothing)
    End Sub

    Private Sub DataGridViewX1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridViewX1.DoubleClick

        ' Open the batch log file of the selected row
        Dim oRow As DataGridViewRow = Me.DataGridViewX1.CurrentRow()

        ' Double-clicking with no current row does nothing.
        If (oRow Is Nothing) Then
            Exit Sub
        End If

        Dim bIsViewLogEntry As Boolean

        ' A row whose batch type equals conViewLogHeader is treated as a view-log entry rather
        ' than a batch log.
        bIsViewLogEntry = (Me.DataGridViewX1.Rows(oRow.Index).Cells(ColumnHeader.runBatchType_index).Value.ToString = conViewLogHeader)

        If (bIsViewLogEntry = False) Then
            ' The file opened is the batch log directory combined with the trimmed batch ID from
            ' the first column.
            Call CommonCoreLibrary.ShellExecute(Path.Combine(strBatchLogFileDirectory, Trim(Me.DataGridViewX1.Rows(oRow.Index).Cells(ColumnHeader.batchId_index).Value.ToString)))

        Else

            MsgBox("This Row is not a Batch Log row. The first column is used to store hidden view log information", MsgBoxStyle.OkOnly)

        End If

    End Sub

    Private Sub ButtonItemFileRuleLogs_Click(sender As Object, e As EventArgs) Handles ButtonItemFileRuleLogs.Click

        ' Opens FILE_External under the batch log directory.
        Call CommonCoreLibrary.ShellExecute(Path.Combine(strBatchLogFileDirectory, FILE_External))

    End Sub

    Private Sub ButtonItemMailRuleLogs_Click(sender As Object, e As EventArgs) Handles ButtonItemMailRuleLogs.Click

        ' Opens FOLDER_Monitor under the batch log directory.
        Call CommonCoreLibrary.ShellExecute(Path.Combine(strBatchLogFileDirectory, FOLDER_Monitor))

    End Sub

    Private Sub ButtonItemSQLRuleLogs_Click(sender As Object, e As EventArgs) Handles ButtonItemSQLRuleLogs.Click

        ' Opens FOLDER_Batch under the batch log directory.
        Call CommonCoreLibrary.ShellExecute(Path.Combine(strBatchLogFileDirectory, FOLDER_Batch))

    End Sub


#End Region


#Region "FormEvents"

#End Region


End Class
