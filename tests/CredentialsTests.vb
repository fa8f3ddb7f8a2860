Imports jnReportRunnerMonitorDebugger

Public Class CredentialsTests

    ''' <summary>
    ''' Two of the three tasks have dtexec commands and names that differ only in letter case; the
    ''' tests expect exactly these two to match ("Matches: 2") while "Other" stays untouched. Show,
    ''' not ShowDialog, returns at once, so the caller can drive the dialog while its background
    ''' listing runs.
    ''' </summary>
    Private Shared Function OpenDialog(ByVal m As Machine) As frmResaveCredentials
        m.WriteTask("ClaimPatDaily", "C:\SQL\dtexec.exe /F a.dtsx", "1.00:00:00")
        m.WriteTask("claimpatHourly", "C:\SQL\dtexec.exe /F b.dtsx", "01:00:00")
        m.WriteTask("Other", "C:\other.exe", "1.00:00:00")
        Dim d As New frmResaveCredentials()
        d.Show()
        Return d
    End Function

    <Fact>
    Public Sub UpdateTasks_OpensTheDialogFromTheSchedulerTab_AndCancelCloses()
        Using m As New Machine
            Dim f = m.Start()
            f.SuperTabItem2Scheduler.PerformClick()
            Dim strSeen As String = Nothing
            ' The Update Tasks click below is expected not to return while the dialog is up, so
            ' this timer ticks inside the dialog's loop, records the ID box and presses Cancel.
            Dim oCancel As New Timer With {.Interval = 100}
            AddHandler oCancel.Tick, Sub()
                                         Dim d = Application.OpenForms.OfType(Of frmResaveCredentials).FirstOrDefault()
                                         ' Ticks before the dialog appears do nothing and the
                                         ' timer keeps running.
                                         If d Is Nothing Then Exit Sub
                                         ' Stopping first keeps a later tick from reading or
                                         ' cancelling a second time.
                                         oCancel.Stop()
                                         strSeen = d.TextBoxID.Text
                                         d.JnButtonCancel.PerformClick()
                                     End Sub
            oCancel.Start()
            ' However many rows the status strip wraps to, the button stays on its page
            f.lnkScheduledTaskReport.Text = New String("x"c, 150)
            Machine.Pump(100)
            ' The bottom edge must land between 1 and the panel's client height, i.e. fully inside
            ' the page.
            Assert.InRange(f.JnButtonControlUpdateTasks.Bottom, 1, f.SuperTabControlPanel2.ClientSize.Height)
            f.JnButtonControlUpdateTasks.PerformClick()
            Assert.Equal(Environment.UserDomainName & "\" & Environment.UserName, strSeen)
            Assert.Empty(Application.OpenForms.OfType(Of frmResaveCredentials))
        End Using
    End Sub

    <Fact>
    Public Sub Update_ResavesTheMatchingTasks_WithoutPasswordForADollarID_AndLogs()
        Using m As New Machine
            Dim d = OpenDialog(m)
            ' The match count only shows once the background task list has loaded.
            Assert.True(Machine.PumpUntil(Function() d.LabelCount.Text = "Matches: 2"))
            ' An ID ending in "$" is resaved without a password, so the password box is left as it
            ' is.
            d.TextBoxID.Text = "DOMAIN\svc$"
            d.JnButtonUpdate.PerformClick()
            ' The completion message box is caught and closed by the Machine's timer.
            Assert.True(Machine.PumpUntil(Function() m.Messages.Count = 1))
            Assert.Equal("All done - 2 scheduled tasks updated.", m.Messages(0))
            Assert.Contains("UserId=DOMAIN\svc$", File.ReadAllLines(Path.Combine(m.Tasks, "ClaimPatDaily.task")))
            Assert.Contains("UserId=DOMAIN\svc$", File.ReadAllLines(Path.Combine(m.Tasks, "claimpatHourly.task")))
            ' "Other" keeps the DOMAIN\old that WriteTask gives every task.
            Assert.Contains("UserId=DOMAIN\old", File.ReadAllLines(Path.Combine(m.Tasks, "Other.task")))
            ' The log path is the text after "Log file: " in the status label.
            Dim strLog As String = d.LabelStatus.Text.Split({"Log file: "}, StringSplitOptions.None)(1)
            Assert.Contains("- 2 scheduled tasks updated. - everything done", File.ReadAllText(strLog))
            Assert.Empty(m.Opened())
            d.JnButtonControlFileList.PerformClick()
            ' The file list replaces the log's contents with the matched names, a blank line and
            ' the count; the earlier "everything done" text is gone.
            Assert.Equal("ClaimPatDaily" & vbCrLf & "claimpatHourly" & vbCrLf & vbCrLf & "Matches: 2", File.ReadAllText(strLog).TrimEnd())
            Assert.Equal({strLog}, m.Opened())
            d.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Update_RefusesABlankPrefix_AnUnloadedMatch_AndABlankIDOrPassword()
        Using m As New Machine
            Dim d = OpenDialog(m)
            ' Before the background list has come in, nothing matches yet
            d.JnButtonUpdate.PerformClick()
            ' Update is refused before the match count has loaded.
            Assert.Equal("No scheduled tasks match the start-of-string value.", m.Messages(0))
            Assert.True(Machine.PumpUntil(Function() d.LabelCount.Text = "Matches: 2"))
            d.TextBoxPassword.Text = ""
            d.JnButtonUpdate.PerformClick()
            ' A blank ID is refused just like a blank password.
            d.TextBoxID.Text = ""
            d.TextBoxPassword.Text = "secret"
            d.JnButtonUpdate.PerformClick()
            ' A prefix of only a space counts as blank.
            d.TextBoxStartsWith.Text = " "
            d.JnButtonUpdate.PerformClick()
            ' Skip(1) steps past the first refusal.
            Assert.Equal({"Windows user ID and password cannot be blank.", "Windows user ID and password cannot be blank."}, m.Messages.Skip(1).Take(2).ToArray())
            Assert.StartsWith("The start-of-string value cannot be blank.", m.Messages(3))
            ' None of the refused attempts changed a task.
            Assert.Contains("UserId=DOMAIN\old", File.ReadAllLines(Path.Combine(m.Tasks, "ClaimPatDaily.task")))
            d.Close()
        End Using
    End Sub

End Class
