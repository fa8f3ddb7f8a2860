' Builds a text report of owner and parent details for each process in ProcessInfos. Each pid is
' looked up with a WMI query, and the resulting text is cached in Monitor._oProcessInfoCache so
' later calls skip the query; cache entries for pids no longer listed are pruned on each call. The
' report travels in a RefreshCallbackState whose Finish runs on the form's UI thread via
' BeginInvoke, updates TextBoxReportRunnerInfo and lblProcessWarning, and assigns
' _bProcessInfoCollectionRunning. Paths that never reach Finish assign that flag themselves.
Imports System.Text
Imports System.Threading
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.Management
Imports Singletons

Partial Public Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

    Partial Friend NotInheritable Class ProcessInfoState

        Friend Sub CollectProcessInfo()

            Dim oState As RefreshCallbackState = Nothing
            Try
                ' Passing Nothing means the constructor copies no earlier Report; Owner links the
                ' state back so Finish can reach Monitor.
                oState = New RefreshCallbackState(oState)
                oState.Owner = Me

                Dim sbProcessInfo As New StringBuilder
                ' The detection flag is reassigned on cache hits and fresh cache stores, so its
                ' final value reflects the last pid served from or added to the cache.
                Dim lAnyExecutionDetected As Boolean = ConstantPool.pesInteger(11056) <> 0

                ' Every listed pid key is recorded so the pruning loop below can tell which cache
                ' entries are stale.
                Dim lExecutingPids As New HashSet(Of String)
                For Each oPidDetail As Tuple(Of Integer, String, String) In ProcessInfos
                    Dim iPid As Integer = oPidDetail.Item1
                    Dim sPid As String = oPidDetail.Item2
                    lExecutingPids.Add(sPid)

                    Dim sProcessText As String = Nothing

                    ' A cache hit reuses the stored text and skips the WMI query.
                    If Monitor._oProcessInfoCache.TryGetValue(sPid, sProcessText) Then
                        lAnyExecutionDetected = ConstantPool.pesInteger(11060) <> 0
                    Else
                        Try
                            ' Build the query using the captured variables
                            Dim strQuery As String = String.Format(Messages.pesString(20071), iPid)

                            ' Each returned object overwrites sProcessText, so if several match
                            ' the pid, the last one wins.
                            Using searcher As New ManagementObjectSearcher(strQuery)
                                Using procList As ManagementObjectCollection = searcher.Get
                                    For Each proc As ManagementObject In procList
                                        Using proc
                                            ' InvokeMethod writes output parameters back into this
                                            ' array, so the owner parts are read from it after the
                                            ' call.
                                            Dim argList(ConstantPool.pesInteger(11064) - 1) As String
                                            argList(ConstantPool.pesInteger(11068)) = String.Empty
                                            argList(ConstantPool.pesInteger(11072)) = String.Empty
                                            Dim returnVal As Integer = CInt(proc.InvokeMethod(Messages.pesString(20170), argList))

                                            Dim owner As String = ""
                                            ' Only a zero return is taken as success; any other
                                            ' value substitutes fixed placeholder text for the
                                            ' owner.
                                            If returnVal = 0 Then
                                                ' The owner of the process is returned in the form of DOMAIN\Username
                                                owner = String.Concat(argList(ConstantPool.pesInteger(11076)), Messages.pesString(10595), argList(ConstantPool.pesInteger(11080)))
                                            Else
                                                owner = Messages.pesString(20187)
                                            End If

                                            Dim strParentPid As String = ""
                                            ' When the parent-pid property is null, an empty
                                            ' string goes to _ResolveParentPid.
                                            If proc(Messages.pesString(20202)) IsNot Nothing Then
                                                strParentPid = CStr(proc(Messages.pesString(20202)))
                                            End If

                                            sProcessText = String.Concat(Messages.pesString(15627), owner, Messages.pesString(15742), Monitor._ResolveParentPid(strParentPid), Messages.pesString(15742))

                                        End Using
                                    Next

                                End Using
                            End Using

                            ' Only text from an actual query result is cached; an empty result or
                            ' an exception leaves the pid uncached, so the next call queries it
                            ' again.
                            If sProcessText IsNot Nothing Then
                                Monitor._oProcessInfoCache.Item(sPid) = sProcessText
                                lAnyExecutionDetected = ConstantPool.pesInteger(11108) <> 0
                            End If

                        Catch ex As Exception
                            ' The exception message becomes that pid's report entry instead of
                            ' aborting the whole collection.
                            sProcessText = String.Concat(Messages.pesString(20225), ex.Message, Messages.pesString(20300))
                        End Try
                    End If
                    ' Pids with no result still get an entry, so every listed process appears in
                    ' the report.
                    If sProcessText Is Nothing Then
                        sProcessText = Messages.pesString(15742)
                    End If
                    sbProcessInfo.Append(String.Concat(Messages.pesString(15742), oPidDetail.Item3, sProcessText))

                Next

                ' Stale keys are gathered first and removed in a second loop because removing them
                ' while enumerating Keys would invalidate the enumeration.
                Dim lCachedPidsNotExecuting As New List(Of String)
                For Each sCachedPid As String In Monitor._oProcessInfoCache.Keys
                    If lExecutingPids.Contains(sCachedPid) Then
                        Continue For
                    End If
                    lCachedPidsNotExecuting.Add(sCachedPid)
                Next
                For Each sCachedPid As String In lCachedPidsNotExecuting
                    'Cached pid, however it is no longer executing
                    Monitor._oProcessInfoCache.Remove(sCachedPid)
                Next

                oState.Report = sbProcessInfo.ToString
                ' The prefix is prepended only when the list size exceeds a pooled threshold and
                ' the detection flag, as 0 or 1, equals another pooled value.
                If ProcessInfos.Count > ConstantPool.pesInteger(11112) And If(lAnyExecutionDetected, 1, 0) = ConstantPool.pesInteger(11116) Then
                    oState.Report = String.Concat(Messages.pesString(20307), oState.Report)
                End If

                ' BeginInvoke needs a live form, so the hand-off is skipped when it is disposed or
                ' disposing, and the flag is assigned here instead.
                If Not Monitor.IsDisposed Then
                    If Not Monitor.Disposing Then
                        Monitor.BeginInvoke(New MethodInvoker(AddressOf oState.Finish))
                        Return
                    End If
                End If
                Monitor._bProcessInfoCollectionRunning = ConstantPool.pesInteger(11120) <> 0
            Catch ex As Exception
                Monitor._bProcessInfoCollectionRunning = ConstantPool.pesInteger(11124) <> 0
            End Try

        End Sub
    End Class

    Friend NotInheritable Class RefreshCallbackState
        Public Report As String
        Public Owner As ProcessInfoState

        ''' <summary>
        ''' Copies Report from an earlier state when one is given; otherwise Report starts as
        ''' Nothing.
        ''' </summary>
        Public Sub New(oOther As RefreshCallbackState)
            If oOther IsNot Nothing Then
                Report = oOther.Report
            End If
        End Sub

        Friend Sub Finish()
            Try
                If Not Owner.Monitor.IsDisposed Then
                    ' Assigning only on change leaves the text box untouched when the report is
                    ' unchanged.
                    If Owner.Monitor.TextBoxReportRunnerInfo.Text <> Report Then
                        Owner.Monitor.TextBoxReportRunnerInfo.Text = Report
                    End If
                    ' The shown text is uppercased before the marker is searched for; a match sets
                    ' the label one way and returns early, otherwise it is set the other way.
                    If Owner.Monitor.TextBoxReportRunnerInfo.Text.ToUpper.Contains(Messages.pesString(20997)) Then
                        Owner.Monitor.lblProcessWarning.Visible = ConstantPool.pesInteger(11132) <> 0
                        Return
                    End If
                    Owner.Monitor.lblProcessWarning.Visible = ConstantPool.pesInteger(11136) <> 0
                End If
            Finally
                ' Finally assigns the running flag even after the early return or an exception,
                ' completing the hand-off begun by BeginInvoke.
                Owner.Monitor._bProcessInfoCollectionRunning = ConstantPool.pesInteger(11140) <> 0
            End Try
        End Sub
    End Class

End Class
