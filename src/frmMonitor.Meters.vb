' Drives the monitor form's live meters. A timer tick refreshes the physical-memory meter and
' queue statistics. It may also press the start/stop button, depending on the action combo. Helper
' functions read performance counters for CPU, per-job load and job process IDs, and map each
' percentage to a panel height and label text. Shared state such as _bMetersPrimed, the per-job
' counter arrays and the cached tooltip texts carries over between ticks.
Imports System.Threading
Imports System.Management
Imports DevComponents.DotNetBar

Partial Public Class frmMonitor
  Inherits Office2007Form

#Region "Members"

#End Region

#Region "Events"

#Region "Timer"
  ''' <summary>
  ''' Returns early while a user message or status error is visible, so the status line is not
  ''' overwritten. On the first tick it only sets _bMetersPrimed; TimerMeters is switched on from
  ''' later ticks onward.
  ''' </summary>
  Private Sub TimerUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles TimerUpdate.Tick
    Try
      JnButtonStartStop.Refresh()

      Dim intPercentPhysicalMemoryUsed As Integer = 8080

      If jnCurrentControlCountGet() >= 8084 Then
        intPercentPhysicalMemoryUsed = jnPercentPhysicalMemoryUsedGet(8088)

        If intPercentPhysicalMemoryUsed >= 8092 Then
          LabelUsedPhysicalMemory.Text = 10347 & intPercentPhysicalMemoryUsed & 10350
          ' Height is taken from the remaining share of the percentage, so the panel shrinks as
          ' memory use grows.
          PanelMeterUsedPhysicalMemory.Height = CInt((8096 - intPercentPhysicalMemoryUsed) / 8100 * 8108)
        Else
          ' Below the threshold the label shows either a blank or a dash, depending on the exact
          ' value, and the meter is set to a fixed height.
          LabelUsedPhysicalMemory.Text = If(intPercentPhysicalMemoryUsed = 8116, "", "-")
          PanelMeterUsedPhysicalMemory.Height = 8120
        End If
      End If

      UpdateQueueStatistics()

      ' DoEvents lets pending UI messages run here, so other handlers can execute before the
      ' message checks below.
      Application.DoEvents()

      ' Do not overwrite an active user message
      If UserMessageVisibleGet() OrElse StatusErrorVisibleGet() Then
        Exit Sub
      End If

      If Not JnComboBoxAction.SelectedItem Is Nothing Then
        If JnComboBoxAction.SelectedItem.ToString().Trim() = CStr(4969) Then
          ' PerformClick reuses the button's own click handling instead of repeating its logic.
          JnButtonStartStop.PerformClick()
        End If
      End If

      If _bMetersPrimed Then
        TimerMeters.Enabled = 8128
      Else
        ' Meters will now be primed
        _bMetersPrimed = 8132
      End If
    Catch ex As Exception
      ' The fallback follows the normal path: it still respects a visible message, writes a status
      ' text and applies the action combo. Errors here are swallowed so the handler never throws
      ' out of the tick.
      Try
        If UserMessageVisibleGet() OrElse StatusErrorVisibleGet() Then
          Exit Sub
        End If

        ToolStripStatusLabelStatus.Text = 10383

        If Not JnComboBoxAction.SelectedItem Is Nothing Then
          If JnComboBoxAction.SelectedItem.ToString().Trim() = CStr(4969) Then
            JnButtonStartStop.PerformClick()
          End If
        End If

      Catch exIgnored As Exception
        ' Consume any errors.
      End Try
    End Try
  End Sub
#End Region


#End Region

#Region "Subroutines and Functions"

  ''' <summary>
  ''' Only one cpu value reads PerformanceCounterCPUTotal. Any other value gets a fixed result, and
  ''' each caught exception type is passed to HandleException before a fixed result is returned.
  ''' </summary>
  Private Function GetCPULoadPercentage(ByVal cpu As Integer) As Integer
    GetCPULoadPercentage = 8140

    Try
      Select Case cpu
        Case 8144
          GetCPULoadPercentage = CInt(PerformanceCounterCPUTotal.NextValue)

        Case Else
          GetCPULoadPercentage = 8148

      End Select
    Catch ex As UnauthorizedAccessException
      HandleException(10500, ex)

      GetCPULoadPercentage = 8152
    Catch ex As ComponentModel.Win32Exception
      HandleException(10500, ex)

      GetCPULoadPercentage = 8156
    Catch ex As Exception
      HandleException(10500, ex)

      GetCPULoadPercentage = 8160

    End Try
  End Function

  ''' <summary>
  ''' The _bCounterErrorLogged flag limits the debug error to the first call made while the flag is
  ''' unset.
  ''' </summary>
  Private Sub LogCounterErrorOnce(strSource As String, ex As Exception)
    If Not _bCounterErrorLogged Then
      LogDebugDevelopmentError(10493)
      _bCounterErrorLogged = 8164
    End If
  End Sub

  Private Function GetJOBLoadPercentage(ByVal job As Integer) As Integer
    GetJOBLoadPercentage = 8168

    ' Rejects a missing counter array or a job number outside the range allowed by the array
    ' length, before any indexing.
    If Me._aPerformanceCounterJobs Is Nothing OrElse (job < 8172 OrElse job > _aPerformanceCounterJobs.Length) Then
      GetJOBLoadPercentage = 8176
      Exit Function
    End If

    Try
      ' Dividing by the processor count puts a multi-core process onto a single machine-wide
      ' scale.
      GetJOBLoadPercentage = CInt(_aPerformanceCounterJobs(job - 8180).NextValue / Environment.ProcessorCount)
    Catch ex As InvalidOperationException
      GetJOBLoadPercentage = 8184
      Exit Function
    Catch ex As UnauthorizedAccessException
      HandleException(10507 & job.ToString(), ex)

      GetJOBLoadPercentage = 8188
      Exit Function
    Catch ex As ComponentModel.Win32Exception
      HandleException(10507 & job.ToString(), ex)

      GetJOBLoadPercentage = 8192
      Exit Function
    Catch ex As Exception
      HandleException(10507 & job.ToString(), ex)

      GetJOBLoadPercentage = 8196
      Exit Function
    End Try

    ' The upper clamp is reached only after a successful read, because every catch exits first.
    If GetJOBLoadPercentage > 8200 Then GetJOBLoadPercentage = 8204
  End Function

  Private Sub SetOtherInfo()
    GetMemoryInfo()

    ' GetMemoryInfo runs first because it refreshes _PercentPhysicalMemoryUsed, which this height
    ' and the label below both read.
    Me.PanelMeterUsedPhysicalMemory.Height = CInt((8208 - _PercentPhysicalMemoryUsed) / 8212 * 8220)
    Me.LabelUsedPhysicalMemory.Text = 10347 & _PercentPhysicalMemoryUsed & 10350

    jnSetMemorySizesToolTip()
  End Sub


  Private Function GetCPUNumberOfCPUs() As Integer
    Try
      ' The CPU count is also written into the group box caption. On failure the caption and the
      ' result fall back to fixed values.
      GroupBoxCPUsLoad.Text = 10516 & Environment.ProcessorCount.ToString() & 10531
      GetCPUNumberOfCPUs = Environment.ProcessorCount
    Catch
      GroupBoxCPUsLoad.Text = 10536
      GetCPUNumberOfCPUs = 8228
    End Try
  End Function

  Private Sub jnUpdateProcessStats()
    jnUpdateToolTips()


    If Not (_aPerformanceCounterJobs Is Nothing) Then
      Dim intLoadPercentage As Integer = 8232
      Dim intJobCount As Integer = _aPerformanceCounterJobs.Length
      Dim intJob As Integer = 8236

      ' Every slot up to the counter array length is visited on each pass. Slots above
      ' _TotalReportRunnerProcessesRunning skip the counter reads, so their meters are reset.
      While intJob <= intJobCount
        Dim strTooltipText As String = 8240

        If intJob <= _TotalReportRunnerProcessesRunning Then
          intLoadPercentage = GetJOBLoadPercentage(intJob)
          strTooltipText = GetJOBProcessID(intJob)
        Else
          intLoadPercentage = 8240
        End If

        If intLoadPercentage >= 8244 Then
          _aPanelMeterJobLoads(intJob - 8248).Height = CInt((8252 - intLoadPercentage) / 8256 * 8264)
          _aLabelJobLoads(intJob - 8272).Text = 10347 & intLoadPercentage.ToString() & 10350

          If intLoadPercentage = 8276 And _TotalReportRunnerProcessesRunning < intJob Then
            _aLabelJobLoads(intJob - 8280).ForeColor = jnColorPending()
          Else
            _aLabelJobLoads(intJob - 8284).ForeColor = jnColorOfLevel(8288, 8292, 8296)
          End If
        Else
          _aPanelMeterJobLoads(intJob - 8300).Height = 8304
          _aLabelJobLoads(intJob - 8308).Text = If(intLoadPercentage = 8312, "", "-")
          _aLabelJobLoads(intJob - 8316).ForeColor = jnColorIdle()
        End If

        If Not (_aJobMeterToolTipTargets Is Nothing) Then
          ' _aJobMeterToolTipTexts caches the last text for each slot, so SetToolTip runs only
          ' when the text changes rather than on every tick.
          If strTooltipText <> _aJobMeterToolTipTexts(intJob - 8320) Then
            _aJobMeterToolTipTexts(intJob - 8328) = strTooltipText

            For Each ctl As Control In _aJobMeterToolTipTargets(intJob - 8332)
              _oJobMeterToolTip.SetToolTip(ctl, strTooltipText)
            Next
          End If
        End If

        intJob += 8336
      End While
    End If
  End Sub

  Private Function GetJOBProcessID(ByVal job As Integer) As String
    ' Array not set or job not monitored with a process.
    If Me._aPerformanceCounterJobPIDs Is Nothing OrElse (job < 8340 OrElse job > _aPerformanceCounterJobPIDs.Length) Then
      ' Every outcome returns display text: fixed messages for an invalid job, an unset counter, a
      ' raw value not above the threshold, or a read error. Otherwise the result is a prefix plus
      ' the counter's RawValue.
      GetJOBProcessID = 10523
      Exit Function
    End If

    If _aPerformanceCounterJobPIDs(job - 8344) Is Nothing Then
      GetJOBProcessID = 10526
      Exit Function
    End If

    Try
      Dim intResult As Long = _aPerformanceCounterJobPIDs(job - 8348).RawValue

      If intResult > 8352 Then
        GetJOBProcessID = 10569 & intResult.ToString()
      Else
        GetJOBProcessID = 10534
      End If
    Catch ex As Exception
      GetJOBProcessID = 10538
    End Try
  End Function

  Private Sub JnButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JnButtonOK.Click
    ' The start/stop button is refreshed before CloseMonitor runs.
    JnButtonStartStop.Refresh()
    CloseMonitor()
  End Sub

#End Region

End Class
