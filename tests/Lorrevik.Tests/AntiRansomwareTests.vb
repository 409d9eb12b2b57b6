''' <summary>
''' Drives the form's ransomware watch through its public members and a few private ones. Settings
''' are saved to K365.dll and read back. A first check writes a zzz_.dll snapshot of each watched
''' folder's files. A later check counts snapshot files that now survive only under another name and
''' compares the total with Z_TOLERANCE, shutting the machine down once the total passes it. The
''' helpers build files with "/" joins so Mono's paths match the Docs layout, and Count tallies
''' matches in logs. Other cases cover the Process Hacker check, the encrypted-extension test and
''' when VERIFICAR_KRYPTO rewrites a snapshot.
''' </summary>
Public Class AntiRansomwareTests

    ' A watched folder as Label61 keeps it: a folder literally named C:\Docs\ in the working
    ' folder. Mono lists its files as C:\Docs\/a.txt; the snapshot C:\Docs\zzz_.dll is a file
    ' of the working folder.
    Private Const Docs = "C:\Docs\"

    ''' <summary>
    ''' Creates the folder, then writes "x" into each name joined with "/", so under Mono each file
    ''' lands inside the folder literally named as given.
    ''' </summary>
    Private Sub MakeFiles(folder As String, ParamArray names() As String)
        Directory.CreateDirectory(folder)
        For Each n In names
            File.WriteAllText(folder & "/" & n, "x")
        Next
    End Sub

    ''' <summary>
    ''' Uses the same "/" join as MakeFiles, so a moved file keeps the base name its snapshot entry
    ''' records.
    ''' </summary>
    Private Sub Rename(folder As String, from As String, dest As String)
        File.Move(folder & "/" & from, folder & "/" & dest)
    End Sub

    ''' <summary>
    ''' Counts non-overlapping matches by splitting on them: "a admin=disabled b admin=disabled"
    ''' splits into three pieces, giving 3 - 1 = 2.
    ''' </summary>
    Private Function Count(text As String, what As String) As Integer
        Return text.Split({what}, StringSplitOptions.None).Length - 1
    End Function

    <Fact>
    Public Sub SavedSettingsAndFoldersReadBack_AndABlankedFolderIsDropped()
        Dim form = NewForm()
        form.Show()
        form.Z_LICENSE.Text = "Licencia Premium"
        ' The settings group shows only after O_KRYPTO365 is raised with the Premium licence text
        ' set.
        Raise(form.O_KRYPTO365)
        Assert.True(form.GroupBoxKripto.Visible)
        form.List_From_Krypto.Items.Add(Docs)
        form.List_From_Krypto.Items.Add("C:\Other\")
        form.C_MINUTECRYPTO.Text = "5"
        form.C_LEVELCRYPTO.Text = "100"
        form.Z_TOLERANCE.Text = "1"
        Raise(form.O_SAVEKRYPTO)
        ' K365.dll holds minute, level and tolerance in that order, each one passed through
        ' ENCRYPTACIO with an empty key.
        Assert.Equal({ENCRYPTACIO("5", ""), ENCRYPTACIO("100", ""), ENCRYPTACIO("1", "")}, File.ReadAllLines("C:\Belvotia\Lorrevik\K\config\K365.dll"))

        ' A new form proves the values come back from the files, not from the first form's
        ' controls.
        Dim fresh As New FormPrincipal()
        fresh.LISTAR_ESPECIFICACIONES_ANTIRAMSON()
        Assert.Equal("5", fresh.C_MINUTECRYPTO.Text)
        Assert.Equal("100", fresh.C_LEVELCRYPTO.Text)
        Assert.Equal("1", fresh.Z_TOLERANCE.Text)
        Assert.Equal({Docs, "C:\Other\"}, fresh.List_From_Krypto.Items.Cast(Of String)())

        ' What List_From_Krypto's double-click does when its prompt is answered S.
        fresh.List_From_Krypto.SelectedIndex = 0
        ' The entry is blanked rather than removed; saving and reloading then drop the blank,
        ' leaving C:\Other\ alone.
        fresh.List_From_Krypto.Items.Item(fresh.List_From_Krypto.SelectedIndex) = ""
        fresh.SAVINGCONFIGKRYPTO()
        Dim again As New FormPrincipal()
        again.LISTAR_ESPECIFICACIONES_ANTIRAMSON()
        Assert.Equal({"C:\Other\"}, again.List_From_Krypto.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub RenamedToRansomExtensions_CountPastTolerance_AndShutDown()
        Dim form = NewForm()
        form.Z_LICENSE.Text = "Licencia Premium"
        form.RESETEAR_ERRORES_PLATFORM("INICIO", "", "")
        MakeFiles(Docs, "a.txt", "b.txt", "c.txt", "e.txt")
        MakeFiles(Docs & "/sub", "d.txt")
        form.List_From_Krypto.Items.Add(Docs)
        form.C_MINUTECRYPTO.Text = "5"
        form.Z_TOLERANCE.Text = "1"
        form.O_ACTIVARKRYPTO.Checked = True

        ' With no snapshot yet, the first check only writes one per folder, including the
        ' subfolder, and counts nothing.
        Raise(form.PictureBox7, "DoubleClick")
        Assert.Equal("0", form.Z_ERRORSKRYPTO.Text)
        Assert.Contains("""/a.txt""", File.ReadAllText(Docs & "zzz_.dll"))
        Assert.Contains("""d.txt""", File.ReadAllText(Docs & "/sub\zzz_.dll"))
        Assert.Equal("", DayLog("K"))

        ' Two renames to listed extensions and one deletion: only the renames count, so the total
        ' of 2 passes tolerance 1 and brings the shutdown log line, the shutdown command and the
        ' WWARKK flag.
        Rename(Docs, "a.txt", "a.locky")
        Rename(Docs, "b.txt", "b.crypt")
        File.Delete(Docs & "/e.txt")
        Raise(form.PictureBox7, "DoubleClick")
        Dim log = DayLog("K")
        Assert.Equal("2", form.Z_ERRORSKRYPTO.Text)
        Assert.Contains("POSSIBLE EMERGENCY CRYPTOLOCKER:  C:\Docs\/a.txt -> ", log)
        Assert.Contains("POSSIBLE EMERGENCY CRYPTOLOCKER:  C:\Docs\/b.txt -> ", log)
        Assert.DoesNotContain("e.txt", log)
        Assert.Contains(log.Split({vbLf}, StringSplitOptions.None), Function(l) l.TrimEnd().EndsWith("  EMERGENCY: SHUTDOWN BY CRYPTOLOCKER"))
        Assert.Contains("shutdown /s /f /t 0", StubLog())
        Assert.Equal("S", form.DataGridViewHardware.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(2).Value = "WWARKK").Cells(1).Value)
    End Sub

    <Fact>
    Public Sub ProcessHackerFile_DisablesEachAdapter_NoFileNothing()
        Dim form = NewForm()
        form.C_NETWORKS.Items.Add("Ethernet")
        form.C_NETWORKS.Items.Add("Wi-Fi")
        ' Without ProcessHacker.exe on disk, no command runs at all.
        form.VERIFICAR_EXISTENCIA_CRYPTOPROCESS()
        Assert.Equal("", StubLog())

        File.WriteAllText("C:\Program Files\Process Hacker\ProcessHacker.exe", "")
        form.VERIFICAR_EXISTENCIA_CRYPTOPROCESS()
        Dim log = StubLog()
        ' One netsh disable runs per adapter in C_NETWORKS, directly rather than through
        ' List_Comandos.
        Assert.Equal(2, Count(log, "admin=disabled"))
        Assert.Contains("netsh interface set interface name=""Ethernet"" admin=disabled", log)
        Assert.Contains("netsh interface set interface name=""Wi-Fi"" admin=disabled", log)
        Assert.Equal(0, form.List_Comandos.Items.Count)
        Assert.Contains("PROCESS HACKER DETECTED", DayLog("K"))
    End Sub

    <Fact>
    Public Sub EncryptedExtensions_LowercaseWithDot_MissingFileIsNot()
        Dim form = NewForm()
        For Each ext In {".enc", ".crypt", ".locky", ".aes", ".cerber", ".crypto", ".wallet", ".nmcrypt", ".deadfiles"}
            ' A match needs the lowercase extension with its leading dot, so "locky" alone is
            ' rejected.
            Assert.True(CallPrivate(form, "IsEncryptedFileExtension", ext))
        Next
        Assert.False(CallPrivate(form, "IsEncryptedFileExtension", ".txt"))
        Assert.False(CallPrivate(form, "IsEncryptedFileExtension", "locky"))
        ' VERIFICAR_ENCRIPTADO answers S for an existing file even when its extension is
        ' uppercase, and N when the file is missing.
        File.WriteAllText("x.LOCKY", "")
        Assert.Equal("S", form.VERIFICAR_ENCRIPTADO("x.LOCKY"))
        Assert.Equal("N", form.VERIFICAR_ENCRIPTADO("y.locky"))
    End Sub

    <Fact>
    Public Sub Tolerance_OnlyAboveIt_TotalOverFolders_OneMatchEachCounts()
        Dim form = NewForm()
        form.Z_TOLERANCE.Text = "2"
        form.Z_ERRORSKRYPTO.Text = "0"
        ' a and b renamed, e deleted, f with two files of its base name: only a and b count.
        MakeFiles(Docs, "a.enc", "b.xyz", "f.one", "f.two")
        ' The snapshot's first line is the folder; every later line is a quoted file name with a
        ' leading "/".
        File.WriteAllLines(Docs & "zzz_.dll", {"""C:\Docs\""", """/a.txt""", """/b.txt""", """/e.txt""", """/f.txt"""})
        CallPrivate(form, "LEER_FICHERO_CRYPTOLOG", Docs)
        ' A count of 2 equals tolerance 2, and only a count above it shuts down; the snapshot is
        ' deleted once read.
        Assert.Equal("2", form.Z_ERRORSKRYPTO.Text)
        Assert.False(File.Exists(Docs & "zzz_.dll"))
        Assert.DoesNotContain("SHUTDOWN", DayLog("K"))

        ' The count accumulates in Z_ERRORSKRYPTO across folders, so this folder's single match
        ' makes 3, which passes 2.
        MakeFiles("C:\More\", "g.enc")
        File.WriteAllLines("C:\More\zzz_.dll", {"""C:\More\""", """/g.txt"""})
        CallPrivate(form, "LEER_FICHERO_CRYPTOLOG", "C:\More\")
        Assert.Equal("3", form.Z_ERRORSKRYPTO.Text)
        Assert.Contains("EMERGENCY: SHUTDOWN BY CRYPTOLOCKER", DayLog("K"))
    End Sub

    <Fact>
    Public Sub Snapshot_KeptWhenTheCountIsUnchanged_RewrittenWhenItChanges()
        Dim form = NewForm()
        form.C_MINUTECRYPTO.Text = "5"
        form.O_ACTIVARKRYPTO.Checked = True
        form.List_From_Krypto.Items.Add(Docs)
        MakeFiles(Docs, "a.txt", "b.txt")
        ' The snapshot lists the same two files as the disk, in the other order; only the count is
        ' compared, so the snapshot stays and no batch is written.
        Dim kept = {"""C:\Docs\""", """/b.txt""", """/a.txt"""}
        File.WriteAllLines(Docs & "zzz_.dll", kept)
        form.VERIFICAR_KRYPTO()
        Assert.Equal(kept, File.ReadAllLines(Docs & "zzz_.dll"))
        Assert.DoesNotContain("@echo off", StubLog())

        ' A third file changes the count, so the snapshot is rewritten to include c.txt and a K365
        ' batch shows in the stub log, while the error count stays at 0.
        MakeFiles(Docs, "c.txt")
        form.VERIFICAR_KRYPTO()
        Assert.Contains("""/c.txt""", File.ReadAllText(Docs & "zzz_.dll"))
        Assert.Matches("KbatK365\d{6}3\.bat", StubLog())
        Assert.Equal("0", form.Z_ERRORSKRYPTO.Text)
    End Sub

End Class
