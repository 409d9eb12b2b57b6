Public Class StartTests

    <Fact>
    Public Sub Start_LogsOpen_HidesToTray_AndReopensFromMenu()
        Dim form = NewForm()
        form.Show()
        Assert.Contains("OPEN LORREVIK", DayLog("Z"))

        CallPrivate(form, "TimerSystray_Tick", form.TimerSystray, EventArgs.Empty)
        Assert.False(form.Visible)
        Assert.True(form.NotifyIcon1.Visible)
        Assert.True(form.TimerInici.Enabled)

        form.AbrirToolStripMenuItem.PerformClick()
        Assert.True(form.Visible)
    End Sub

End Class
