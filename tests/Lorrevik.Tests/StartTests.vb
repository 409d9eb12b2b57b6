''' <summary>
''' Drives the main form through its start-up path. Showing the form writes the open line to the
''' day's Z log. The tray timer's tick hides the form to the notification area and arms TimerInici,
''' and the tray menu brings the form back. A single TimerInici tick then fills the start-up
''' diagnostics and turns the timer off.
''' </summary>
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

    <Fact>
    Public Sub StartupDiagnostics_ListEveryPart_ThenSettle()
        Using form = NewForm()
            form.Show()
            ' An empty file is placed at this path before the tick, so the diagnostics find it
            ' present.
            File.WriteAllText("C:\Belvotia\Lorrevik\B\config\copies.dll", "")
            ProgramsHardwareTests.HardwareDumps()
            CallPrivate(form, "TimerInici_Tick", form.TimerInici, EventArgs.Empty)
            Assert.False(form.TimerInici.Enabled)
            Assert.Equal(48, form.Grid_Hours.RowCount)
            Assert.Equal("PC-OFICINA", form.Z_NAMEPC.Text)
            Assert.Equal("Licencia incorrecta", form.Z_LICENSE.Text)
            Assert.True(File.Exists("C:\Belvotia\Lorrevik\W\config\denied.dll"))
            Assert.True(Directory.Exists("C:\Belvotia\Lorrevik\Z\bat\"))
            Assert.False(form.L_DIAGNOSTIC.Visible)
        End Using
    End Sub

End Class
