Imports System.Reflection

''' <summary>The lock, the tiles, the schedule grid, the web orders' timer and the anti-ransomware option.</summary>
Public Class WiringTests

    <Fact>
    Public Sub Lock_UnlocksOnlyWithTheLicencePassword()
        Dim form = NewForm()
        form.Show()
        form.Z_LICENSE.Text = "Licencia Standard"
        form.Z_LICPASS.Text = "clave-larga-01"

        ' Locking hides the buttons and the lock tile and shows the unlock panel.
        Raise(form.O_BLOQUEAR)
        Assert.True(form.P_DESBLOQUEAR.Visible)
        Assert.False(form.O_BLOQUEAR.Visible)
        Assert.False(form.P_BOTONS.Visible)

        ' Captured first because O_DESBLOQUEAR flips the entry's visibility, and the entry's
        ' button follows it.
        Dim entryShown = form.Z_DESBLOQUEAR.Visible
        Raise(form.O_DESBLOQUEAR)
        Assert.NotEqual(entryShown, form.Z_DESBLOQUEAR.Visible)
        Assert.Equal(form.Z_DESBLOQUEAR.Visible, form.BTN_DESBLOQUEAR.Visible)
        ' Label75 turns off the masking of the typed password.
        Raise(form.Label75)
        Assert.NotEqual("*"c, form.Z_DESBLOQUEAR.PasswordChar)

        ' A wrong password clears the entry and keeps the lock. Only the text in Z_LICPASS
        ' unlocks, restoring the buttons and the lock tile.
        form.Z_DESBLOQUEAR.Text = "otra-clave"
        Raise(form.BTN_DESBLOQUEAR)
        Assert.False(form.P_BOTONS.Visible)
        Assert.Equal("", form.Z_DESBLOQUEAR.Text)

        form.Z_DESBLOQUEAR.Text = "clave-larga-01"
        Raise(form.BTN_DESBLOQUEAR)
        Assert.True(form.P_BOTONS.Visible)
        Assert.True(form.O_BLOQUEAR.Visible)
        Assert.False(form.P_DESBLOQUEAR.Visible)
    End Sub

    <Fact>
    Public Sub Tiles_BackupNeedsPremium_ToolsOpen()
        Dim form = NewForm()
        form.Show()
        ' Set before the click; the backup tile then opens its group box and writes its open line
        ' to the day's Z log.
        form.Z_LICENSE.Text = "Licencia Premium"
        Raise(form.O_BACKUP365)
        Assert.True(form.GroupBoxBackup.Visible)
        Assert.Contains("OPEN OPTION BACKUP", DayLog("Z"))

        Raise(form.O_TOOLS)
        Assert.True(form.GroupBoxTools.Visible)
    End Sub

    <Fact>
    Public Sub Schedule_CellClickPaintsThePickedLevel()
        Dim form = NewForm()
        form.Show()
        ' Builds the grid columns before B_OK3 picks the level to paint. A click on cell (2,17)
        ' gives it level 3, while its neighbour (3,17) reads 9.
        CallPrivate(form, "COLUMNAS_GRIDTIMES")
        Raise(form.B_OK3)
        ' CurrentCell is set before the content-click event is raised, as a real click would do
        ' both.
        form.Grid_Hours.CurrentCell = form.Grid_Hours.Item(2, 17)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(form.Grid_Hours, {New DataGridViewCellEventArgs(2, 17)})
        Assert.Equal(3, form.DEVOLVER_COLOR(2, 17))
        Assert.Equal(9, form.DEVOLVER_COLOR(3, 17))
    End Sub

    <Fact>
    Public Sub WebOrders_RunThroughTheCommandInterpreterOnce()
        Dim form = NewForm()
        ' A queued command runs once through the command interpreter; the queue then empties and
        ' the timer stops itself.
        form.ListBoxComandos.Items.Add("ipconfig /flushdns")
        form.TimerComandos.Enabled = True
        CallPrivate(form, "TimerComandos_Tick", form.TimerComandos, EventArgs.Empty)
        Assert.Contains("ipconfig /flushdns", StubLog())
        Assert.Equal(0, form.ListBoxComandos.Items.Count)
        Assert.False(form.TimerComandos.Enabled)
    End Sub

    <Fact>
    Public Sub AntiRansomwareCheck_FollowsItsOwnOption()
        Dim form = NewForm()
        ' With the firewall option off, the check follows O_ACTIVARKRYPTO alone. When it is on,
        ' TimerCrypto keeps running and the error count reads "0"; when it is off, the timer
        ' stops.
        form.C_MINUTECRYPTO.Text = "5"
        form.O_ACTIVARFIREWALL.Checked = False
        form.O_ACTIVARKRYPTO.Checked = True
        form.TimerCrypto.Enabled = True
        form.VERIFICAR_KRYPTO()
        Assert.True(form.TimerCrypto.Enabled)
        Assert.Equal("0", form.Z_ERRORSKRYPTO.Text)

        form.O_ACTIVARKRYPTO.Checked = False
        form.VERIFICAR_KRYPTO()
        Assert.False(form.TimerCrypto.Enabled)
    End Sub

End Class
