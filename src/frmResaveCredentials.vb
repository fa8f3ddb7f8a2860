' A Windows Forms dialog that re-registers every root-folder scheduled task whose name starts with
' a typed prefix, so each one runs under a new account and password. On load it fills in the
' signed-in account and starts a background read of all task names. That cached list drives the
' live match count and file list as the prefix changes. Update runs the re-registration on a
' worker thread, shows progress through Invoke, and hands the totals to a finishing method that
' saves strSessionLog to a temp log file. The UI thread and the worker code share the cache
' fields, the loading flag and the session log.
Imports System.Text
Imports Microsoft.Win32.TaskScheduler

Public Class frmResaveCredentials
    ''' <summary>
    ''' Grows across every update run in this form instance, and the whole text is saved each time a
    ''' run finishes.
    ''' </summary>
    Dim strSessionLog As String = "-Changing the saved credentials for the AE Scheduled Tasks." & vbCrLf
    Dim strFileList As String = ""
    ''' <summary>
    ''' Stays Nothing until a background load succeeds. Nothing with an error text means the load
    ''' failed; Nothing with no error text means it is still loading.
    ''' </summary>
    Private _oCachedTaskNames As List(Of String) = Nothing
    Private _strTaskCacheLoadError As String = ""
    ''' <summary>
    ''' Stops a second background load from starting while one is running. It is cleared by the
    ''' load's UI callback, or by the worker itself when that callback cannot be posted.
    ''' </summary>
    Private _bTaskCacheLoading As Boolean = False

    Private Sub JnButtonCancel_Click(sender As Object, e As EventArgs) Handles JnButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub JnButtonUpdate_Click(sender As Object, e As EventArgs) Handles JnButtonUpdate.Click
        If Trim(Me.TextBoxStartsWith.Text) = "" Then
            MsgBox("The start-of-string value cannot be blank. This should be at least the first few letters of the scheduled task name to match e.g. 'ClaimPat'")
            Exit Sub
        End If
        ' LabelCount is blank whenever TextChanged returned before counting: a blank prefix, a
        ' cache still loading, or a failed load.
        If Me.LabelCount.Text = "" Then
            MsgBox("No scheduled tasks match the start-of-string value.")
            Exit Sub
        End If
        ' Accounts ending in "$" may go without a password; kkUpdateScheduledTaskCredentials then
        ' registers them with a Nothing password.
        Dim bNoPasswordNeeded As Boolean = Trim(Me.TextBoxID.Text).EndsWith("$")
        If Trim(Me.TextBoxID.Text) <> "" And (Trim(Me.TextBoxPassword.Text) <> "" Or bNoPasswordNeeded) Then
            kkUpdateScheduledTaskCredentials(Trim(Me.TextBoxID.Text), Trim(Me.TextBoxPassword.Text), Trim(Me.TextBoxStartsWith.Text))
            Exit Sub
        End If
        MsgBox("Windows user ID and password cannot be blank.")
    End Sub

    Private Sub frmResaveCredentials_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.TextBoxID.Text = FixNull(Environment.UserDomainName) & "\" & FixNull(Environment.UserName)
        Catch ex As Exception
            Me.TextBoxID.Text = ""
        End Try
        ' Starts reading task names now so the match count is ready by the time the user types a
        ' prefix.
        Me.StartTaskNameCacheLoad()
    End Sub


    Private Sub StartTaskNameCacheLoad()
        If _bTaskCacheLoading Then
            Return ' already loading, don't start again
        End If
        _bTaskCacheLoading = True
        Me.LabelStatus.Text = "Loading AE Tasks list in background..."
        ' The list is built in local variables on a worker thread and published only inside
        ' BeginInvoke, so the UI thread never reads a half-filled list.
        System.Threading.Tasks.Task.Factory.StartNew(
            Sub()
                Dim oFiles As New List(Of String)
                Dim strError As String = ""
                Try
                    Using oTS As TaskService = New TaskService
                        Using oTF As TaskFolder = oTS.RootFolder
                            Using oTC As TaskCollection = oTF.Tasks
                                For Each oTask As Microsoft.Win32.TaskScheduler.Task In oTC
                                    ' Every task name is kept; the prefix filter is applied later
                                    ' in TextChanged, so changing the prefix needs no new scan.
                                    oFiles.Add(FixNull(oTask.Name))
                                    Try
                                        ' Disposal errors are swallowed so that one bad task
                                        ' cannot stop the listing.
                                        oTask.Definition.Dispose()
                                        oTask.Dispose()
                                    Catch ex As Exception
                                    End Try
                                Next
                            End Using
                        End Using
                    End Using
                Catch ex As Exception
                    strError = ex.Message
                End Try
                Try
                    ' When the form has closed or has no handle, the results are dropped and only
                    ' the loading flag is reset.
                    If Not Me.IsDisposed AndAlso Me.IsHandleCreated Then
                        Me.BeginInvoke(Sub()
                                           If strError <> "" Then
                                               _oCachedTaskNames = Nothing
                                               _strTaskCacheLoadError = "Unable to load the AE Tasks list - " & strError
                                               Me.LabelStatus.Text = _strTaskCacheLoadError
                                           Else
                                               _oCachedTaskNames = oFiles
                                               _strTaskCacheLoadError = ""
                                               Me.LabelStatus.Text = "All done."
                                           End If
                                           _bTaskCacheLoading = False
                                           ' Passing Nothing as e lets the recount run without
                                           ' starting a reload when the load failed, because a
                                           ' reload needs a non-Nothing e. This avoids a retry
                                           ' loop.
                                           Me.TextBoxStartsWith_TextChanged(Me, Nothing)
                                       End Sub)
                    Else
                        _bTaskCacheLoading = False
                    End If
                Catch ex As Exception
                    _bTaskCacheLoading = False
                End Try
            End Sub)

    End Sub

    Private Sub kkUpdateScheduledTaskCredentials(ByVal accountID As String, ByVal password As String, ByVal taskStartsWithID As String)
        Me.LabelStatus.Text = "Changing the saved credentials for the AE Scheduled Tasks..."
        Me.strSessionLog = strSessionLog & vbCrLf & Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & Me.LabelStatus.Text & " ..."
        Me.UseWaitCursor = True
        Me.JnButtonUpdate.Enabled = False
        Dim strPassword As String = password
        ' A "$" account registers with a Nothing password, even if the user typed one.
        If Trim(accountID).EndsWith("$") Then
            strPassword = Nothing
        End If
        ' The counters and the log are local to this worker; it touches the form only through
        ' Invoke.
        System.Threading.Tasks.Task.Factory.StartNew(
            Sub()
                Dim iCount As Integer = 0
                Dim iUpdated As Integer = 0
                Dim iFailed As Integer = 0
                Dim bError As Boolean = False
                Dim strError As String = ""
                Dim sbLog As New StringBuilder
                Try
                    Using oTS As TaskService = New TaskService
                        Using oTF As TaskFolder = oTS.RootFolder
                            Using oTC As TaskCollection = oTF.Tasks
                                For Each oTask As Microsoft.Win32.TaskScheduler.Task In oTC
                                    ' Uses the same ordinal, case-insensitive prefix test as the
                                    ' preview count, so "claim" matches "ClaimPat01". The prefix
                                    ' arrives already trimmed.
                                    If oTask.Name.StartsWith(taskStartsWithID, StringComparison.OrdinalIgnoreCase) Then
                                        iCount += 1
                                        Dim strStatus As String = "Updating task " & Trim(FixNull(oTask.Name)) & " (" & iCount.ToString() & ")"
                                        sbLog.Append(Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & strStatus & vbCrLf)
                                        Try
                                            If Not Me.IsDisposed AndAlso Me.IsHandleCreated Then
                                                ' Invoke waits until the label shows the current
                                                ' task. Errors are ignored so that a closing form
                                                ' does not abort the loop.
                                                Me.Invoke(Sub() Me.LabelStatus.Text = strStatus)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            Using oTK1 As TaskDefinition = oTask.Definition
                                                ' Changes the definition's principal and then
                                                ' registers it under the same name with
                                                ' CreateOrUpdate. This replaces the existing task in
                                                ' place with the new account and Password logon.
                                                oTK1.Principal.UserId = accountID
                                                oTK1.Principal.LogonType = TaskLogonType.Password
                                                Using oTK2 As Microsoft.Win32.TaskScheduler.Task = oTF.RegisterTaskDefinition(oTask.Name, oTK1, TaskCreation.CreateOrUpdate, accountID, strPassword, TaskLogonType.Password, Nothing)
                                                    Try
                                                        If oTK2 IsNot Nothing Then
                                                            oTK2.Definition.Dispose()
                                                        End If
                                                    Catch ex As Exception
                                                    End Try
                                                End Using
                                            End Using
                                            ' Counted only when the registration did not throw.
                                            iUpdated += 1
                                        Catch ex As Exception
                                            ' A per-task failure is logged and the loop moves on
                                            ' to the next task, so a run can end partly updated.
                                            iFailed += 1
                                            sbLog.Append(Now.ToString("yyyy-MM-dd HH:mm:ss") & " - Failed to update credential for task " & Trim(FixNull(oTask.Name)) & " - " & ex.Message & vbCrLf)
                                        End Try
                                    Else
                                        Try
                                            ' Tasks that do not match are only released; their
                                            ' definitions are not changed.
                                            oTask.Definition.Dispose()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    oTask.Dispose()
                                Next
                            End Using
                        End Using
                    End Using
                Catch ex As Exception
                    ' Failures outside the per-task try, such as opening the task service, end the
                    ' loop. The counts up to that point are still reported.
                    bError = True
                    strError = ex.Message
                    sbLog.Append(vbCrLf & Now.ToString("yyyy-MM-dd HH:mm:ss") & " - Fatal Error - " & ex.Message & vbCrLf)
                End Try
                ' Set only inside the invoked delegate, so it shows whether the UI-side finisher
                ' actually ran.
                Dim bFinished As Boolean = False
                Try
                    If Not Me.IsDisposed AndAlso Me.IsHandleCreated Then
                        Me.Invoke(Sub()
                                      bFinished = True
                                      Me.kkFinishScheduledTaskCredentialUpdate(iUpdated, iFailed, bError, strError, sbLog.ToString())
                                  End Sub)
                    End If
                Catch ex As Exception
                End Try
                ' When the form is gone, the log goes straight to the temp file in append mode so
                ' the run is still recorded.
                If Not bFinished Then
                    Try
                        Using oWriter As System.IO.StreamWriter = New System.IO.StreamWriter(kkGetLogFileName(), True)
                            oWriter.WriteLine(Me.strSessionLog & sbLog.ToString() & vbCrLf & "Summary: " & iUpdated.ToString() & " scheduled tasks updated. " & iFailed.ToString() & " scheduled tasks failed.")
                        End Using
                    Catch ex As Exception
                    End Try
                End If
            End Sub)
    End Sub

    Private Sub kkFinishScheduledTaskCredentialUpdate(ByVal iUpdated As Integer, ByVal iFailed As Integer, ByVal bFatalError As Boolean, ByVal strFatalMessage As String, ByVal strLogText As String)
        ' Adds the worker's per-task lines to the session log before the summary line.
        Me.strSessionLog = strSessionLog & strLogText
        Dim stLogFileName As String
        ' A fatal error reports only its message on the label, with no message box or summary
        ' line.
        If bFatalError Then
            Me.LabelStatus.Text = "Fatal Error - " & strFatalMessage
        Else
            ' For example, 5 matching tasks with 2 throwing gives "3 scheduled tasks updated. 2
            ' scheduled tasks failed."
            If iFailed > 0 Then
                Me.LabelStatus.Text = "Status: " & iUpdated.ToString() & " scheduled tasks updated. " & iFailed.ToString() & " scheduled tasks failed."
                Me.strSessionLog = strSessionLog & vbCrLf & Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & iUpdated.ToString() & " scheduled tasks updated. " & iFailed.ToString() & " scheduled tasks failed."
                MsgBox(iUpdated.ToString() & " scheduled tasks updated - " & iFailed.ToString() & " scheduled tasks failed. There might be a host file or firewall issue.")
            Else
                Me.LabelStatus.Text = "All done."
                Me.strSessionLog = strSessionLog & vbCrLf & Now.ToString("yyyy-MM-dd HH:mm:ss") & " - " & iUpdated.ToString() & " scheduled tasks updated."
                MsgBox("All done - " & iUpdated.ToString() & " scheduled tasks updated.")
            End If
        End If
        ' Undoes the wait cursor and disabled button set when the run started.
        Me.UseWaitCursor = False
        Me.JnButtonUpdate.Enabled = True
        Me.strSessionLog = strSessionLog & " - everything done"
        stLogFileName = kkGetLogFileName()
        ' The path is recorded and shown only when the save reports success.
        If kkSaveToTextFileSimple(stLogFileName, strSessionLog) Then
            AddLogFileEntry(stLogFileName)
        End If
    End Sub


    Private Sub TextBoxStartsWith_TextChanged(sender As Object, e As EventArgs) Handles TextBoxStartsWith.TextChanged
        ' Cleared first so that a stale match list is never saved after the prefix changes.
        Me.strFileList = ""
        Me.LabelCount.Text = ""
        If Trim(Me.TextBoxStartsWith.Text) = "" Then
            Me.LabelStatus.Text = "All done."
            Exit Sub
        End If
        If _oCachedTaskNames Is Nothing Then
            If Me._strTaskCacheLoadError <> "" Then
                ' Only a real text change (e not Nothing) retries a failed load; the load
                ' callback's own recount passes Nothing.
                If e IsNot Nothing Then
                    Me.StartTaskNameCacheLoad()
                End If
                Me.LabelStatus.Text = Me._strTaskCacheLoadError
                Exit Sub
            End If
        End If
        ' No error and no list means the background load is still running, so counting waits for
        ' its callback.
        If _oCachedTaskNames Is Nothing Then
            Me.LabelStatus.Text = "Loading AE Tasks list in background..."
            Exit Sub
        End If
        Dim iTaskCount As Integer = 0
        ' Starts from the just-cleared strFileList, so the builder begins empty.
        Dim oFiles As StringBuilder = New StringBuilder(Me.strFileList)
        For Each strT In _oCachedTaskNames
            If strT.StartsWith(Trim(Me.TextBoxStartsWith.Text), StringComparison.OrdinalIgnoreCase) Then
                oFiles.Append(strT & vbCrLf)
                iTaskCount += 1
            End If
        Next
        Me.LabelStatus.Text = "All done."
        Me.LabelCount.Text = "Matches: " & iTaskCount.ToString()
        ' The count is added as a footer, so the saved file ends with a line such as "Matches: 3".
        oFiles.Append(vbCrLf & Me.LabelCount.Text & vbCrLf)
        Me.strFileList = oFiles.ToString()
    End Sub

    Private Sub JnButtonControlFileList_Click(sender As Object, e As EventArgs) Handles JnButtonControlFileList.Click
        Dim stLogFileName As String = kkGetLogFileName()
        ' Writes the match list to the same temp log file the credential updates use, then opens
        ' it with the shell.
        If kkSaveToTextFileSimple(stLogFileName, strFileList) Then
            AddLogFileEntry(stLogFileName)
            CommonCoreLibrary.ShellExecute(stLogFileName)
        End If
    End Sub

    ''' <summary>
    ''' Distinct paths of log files written during this dialog's life.
    ''' </summary>
    Private ReadOnly _lstLogFiles As New List(Of String)

    'The dialog's log file, in the temporary folder
    Private Function kkGetLogFileName() As String
        ' A fixed name, so both buttons and the worker's fallback all write to one file.
        Return IO.Path.Combine(IO.Path.GetTempPath(), "ResaveCredentials.log")
    End Function

    'Records a written log file and names it in the status
    Private Sub AddLogFileEntry(ByVal strLogFileName As String)
        ' A repeated path is not added again, but the status label still gains a new "Log file"
        ' line on each call.
        If Not _lstLogFiles.Contains(strLogFileName) Then _lstLogFiles.Add(strLogFileName)
        Me.LabelStatus.Text = Me.LabelStatus.Text & vbCrLf & "Log file: " & strLogFileName
    End Sub
End Class
