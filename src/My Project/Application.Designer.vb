Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.jnReportRunnerMonitorDebugger.frmMonitor
        End Sub
    End Class
End Namespace
