''' <summary>
''' Backup set-up and backup run. Input is made in the scratch folder the way Mono sees the
''' program's Windows paths: "C:\Data\" is a folder named so, and its subfolder is named "Sub\", so
''' that Mono's joined names ("C:\Data\/Sub\/c.txt") split on "\" as the copy code expects.
''' </summary>
Public Class BackupTests

    ''' <summary>
    ''' Backup config folder; every file in it holds one ENCRYPTACIO line per entry, so tests encode
    ''' and decode through Enc and Decoded.
    ''' </summary>
    Private Const Cfg = "C:\Belvotia\Lorrevik\B\config\"
    ''' <summary>
    ''' A destination line holds its copy count (shown in Z_COPIES1), encryption S or N, seven day
    ''' flags (destino1dia1 to 7) and the folder; Unused fills the second and third slots.
    ''' </summary>
    Private Const Unused = "001;N;N;N;N;N;N;N;N;X;"
    Private Const Dest1 = "002;N;S;S;S;S;S;S;S;E:\Bk\;"

    Private Shared Function Enc(text As String) As String
        Return CStr(ENCRYPTACIO(text, ""))
    End Function

    ''' <summary>
    ''' Decodes each line of a config file with DESENCRYPTACIO, so the tests can compare what a save
    ''' wrote.
    ''' </summary>
    Private Shared Function Decoded(name As String) As String()
        Return File.ReadAllLines(Cfg & name).Select(Function(l) CStr(DESENCRYPTACIO(l))).ToArray()
    End Function

    ''' <summary>New form behind the licence check, job JOB0001 at TIME listed as at start-up.</summary>
    Private Shared Function StartJob(Optional time As String = "10:30", Optional dest As String = Dest1) As FormPrincipal
        Dim form = NewForm()
        ' copies.dll names each job as id, underscore and HH:mm; the job's folder holds xfrom.dll
        ' with its sources and xto.dll with three destination lines.
        File.WriteAllLines(Cfg & "copies.dll", {Enc("JOB0001_" & time)})
        File.WriteAllLines(Cfg & "JOB0001\xfrom.dll", {Enc("C:\Data\")})
        File.WriteAllLines(Cfg & "JOB0001\xto.dll", {Enc(dest), Enc(Unused), Enc(Unused)})
        ' Source tree of three files, one of them under Sub\, with Mono joins as the class summary
        ' describes.
        Directory.CreateDirectory("C:\Data\/Sub\")
        File.WriteAllText("C:\Data\/a.txt", "a")
        File.WriteAllText("C:\Data\/b.txt", "b")
        File.WriteAllText("C:\Data\/Sub\/c.txt", "c")
        form.Z_LICENSE.Text = "Licencia Premium"
        form.O_ACTIVARBACKUP.Checked = True
        ' The list is loaded only after the licence text and the backup switch are set.
        form.LISTAR_ESPECIFICACIONES_BACKUP365()
        Return form
    End Function

    <Fact>
    Public Sub SetUp_LoadsSelectedJob_EditsIt_AndSavesWhatReadsBack()
        Dim form = StartJob()
        Assert.Equal("JOB0001_10:30", form.List_Copys.SelectedItem)
        Assert.Equal({"C:\Data\"}, form.List_From.Items.Cast(Of String)())
        Assert.Equal("E:\Bk\", form.Z_DESTINATION1.Text)
        Assert.Equal("002", form.Z_COPIES1.Text)
        For d = 1 To 7
            Assert.True(CType(form.Controls.Find("destino1dia" & d, True)(0), CheckBox).Checked)
        Next

        ' A second source as Label72 adds it, then removed with O_DELETEPATH.
        form.List_From.Items.Add("C:\Other\")
        form.List_From.SelectedIndex = 1
        Raise(form.O_DELETEPATH)
        ' O_DELETEPATH blanks the selected source instead of removing it; the save below leaves
        ' the blank out of xfrom.dll.
        Assert.Equal({"C:\Data\", ""}, form.List_From.Items.Cast(Of String)())
        ' Each double-click flips Z_ENCRYPT1 between S and N, so the two clicks leave xto.dll as
        ' it was.
        Raise(form.Z_ENCRYPT1, "DoubleClick")
        Assert.Equal("S", form.Z_ENCRYPT1.Text)
        Raise(form.Z_ENCRYPT1, "DoubleClick")
        Assert.Equal("N", form.Z_ENCRYPT1.Text)

        form.Z_HOURX.Text = "7"
        form.Z_MINUTEX.Text = "5"
        ' Hour 7 and minute 5 are saved zero-padded as 07:05, renaming the job both in copies.dll
        ' and in List_Copys.
        Raise(form.O_SAVECOPY)
        Assert.Equal({"JOB0001_07:05"}, Decoded("copies.dll"))
        Assert.Equal("JOB0001_07:05", form.List_Copys.Text)
        Assert.Equal({"C:\Data\"}, Decoded("JOB0001\xfrom.dll"))
        Assert.Equal({Dest1, Unused, Unused}, Decoded("JOB0001\xto.dll"))
    End Sub

    <Fact>
    Public Sub RunNow_CopiesTheTree_ThenKeepsThePreviousVersionOfAChangedFile()
        Dim form = StartJob()
        ' The backdated stamp becomes the name of the version kept on the next run.
        File.SetLastWriteTime("C:\Data\/a.txt", New Date(2024, 1, 2, 3, 4, 5))
        Raise(form.O_HACERCOPIAAHORA)
        ' The copy goes under the destination, then Copy\, then the source's last folder name,
        ' keeping the subtree below it.
        Assert.Equal("a", File.ReadAllText("E:\Bk\Copy\Data\/a.txt"))
        Assert.Equal("b", File.ReadAllText("E:\Bk\Copy\Data\/b.txt"))
        Assert.Equal("c", File.ReadAllText("E:\Bk\Copy\Data\/Sub\/c.txt"))
        Assert.True(File.Exists(Cfg & "JOB0001\last.dll"))
        Assert.Contains("JOB0001 E:\Bk\ BEGIN VERIFICATION TOTAL FILES: 3", DayLog("B"))
        Assert.Contains("JOB0001 E:\Bk\ TOTAL FILES: 3 - Mb: ", DayLog("B"))
        Assert.Contains("NEW FILES: 3", DayLog("B"))

        File.WriteAllText("C:\Data\/a.txt", "a2")
        File.SetLastWriteTime("C:\Data\/a.txt", New Date(2024, 2, 3, 4, 5, 6))
        Raise(form.O_HACERCOPIAAHORA)
        Assert.Equal("a2", File.ReadAllText("E:\Bk\Copy\Data\/a.txt"))
        ' The replaced copy is kept under its old write time as _yyyyMMdd_HHmmss: 2024-01-02
        ' 03:04:05 gives _20240102_030405.
        Assert.Equal("a", File.ReadAllText("E:\Bk\Copy\Data\/a.txt_20240102_030405"))
        ' a.txt, its kept version and b.txt; Sub\ is a folder and is not among the files.
        Assert.Equal(3, Directory.GetFiles("E:\Bk\Copy\Data\").Length)
        ' Only the changed file counts as new on the second run.
        Assert.Contains("NEW FILES: 1", DayLog("B"))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub RunNow_PassesOverAJobWithoutFilesAndAMissingSource_AndKeepsACopyItCannotReplace()
        Dim form = StartJob(dest:="001;N;S;S;S;S;S;S;S;E:\Bk\;")
        ' JOB0002 is listed but has no config files, and the first source, C:\Gone\, does not
        ' exist; the run passes over both and still copies C:\Data\.
        File.WriteAllLines(Cfg & "copies.dll", {Enc("JOB0002_10:30"), Enc("JOB0001_10:30")})
        File.WriteAllLines(Cfg & "JOB0001\xfrom.dll", {Enc("C:\Gone\"), Enc("C:\Data\")})
        form.LISTAR_ESPECIFICACIONES_BACKUP365()
        Raise(form.O_HACERCOPIAAHORA)
        Assert.Equal("a", File.ReadAllText("E:\Bk\Copy\Data\/a.txt"))
        Assert.False(File.Exists("E:\Bk\BelvotiaBackup.dll"))

        ' A changed source that is locked: the copy already made stays, and the failure is logged.
        File.WriteAllText("C:\Data\/a.txt", "a2")
        File.SetLastWriteTime("C:\Data\/a.txt", New Date(2024, 2, 3, 4, 5, 6))
        ' FileShare.None keeps the source unreadable for the whole run, so copying a.txt fails.
        Using File.Open("C:\Data\/a.txt", FileMode.Open, FileAccess.Read, FileShare.None)
            Raise(form.O_HACERCOPIAAHORA)
        End Using
        ' The earlier copy stays in place, the failure is logged and no file counts as new.
        Assert.Equal("a", File.ReadAllText("E:\Bk\Copy\Data\/a.txt"))
        Assert.Contains("ERROR COPY FILE: C:\Data\/a.txt", DayLog("B"))
        Assert.Contains("NEW FILES: 0", DayLog("B"))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub RunNow_WithEncryptionS_StoresTheExtensionEncodedPlusDll()
        Dim form = StartJob(dest:="001;S;S;S;S;S;S;S;S;E:\Bk\;")
        Raise(form.O_HACERCOPIAAHORA)
        ' With encryption S, the stored name keeps the base name and swaps the extension for
        ' ENCRYPTACIO of it with key "35", plus ".dll".
        Dim ext = ENCRYPTACIO("txt", "35") & ".dll"
        Assert.True(File.Exists("E:\Bk\Copy\Data\/a." & ext))
        Assert.True(File.Exists("E:\Bk\Copy\Data\/Sub\/c." & ext))
        Assert.False(File.Exists("E:\Bk\Copy\Data\/a.txt"))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Copy_ToDestinationWithoutMarker_LogsFatalError_AndMarksWWARBB()
        Dim form = StartJob()
        form.RESETEAR_ERRORES_PLATFORM("INICIO", "", "")
        ' Without E:\Bk\BelvotiaBackup.dll, COPYTOUT treats the destination as not connected: it
        ' logs a fatal error, copies nothing and flags the WWARBB row with S.
        File.Delete("E:\Bk\BelvotiaBackup.dll")
        form.COPYTOUT()
        Assert.Contains("FATAL ERROR COPY: JOB0001. FOLDER DESTINATION IS NOT CONNECTED E:\Bk\", DayLog("B"))
        Assert.False(Directory.Exists("E:\Bk\Copy\Data\"))
        Dim row = form.DataGridViewHardware.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "WWARBB")
        Assert.Equal("S", row.Cells(1).Value)
    End Sub

    <Fact>
    Public Sub TimerBackup_CopiesOnlyAtTheJobsHourAndMinute()
        ' Both job times are read from Now, so after second 56 the test waits into the next minute
        ' to keep each job time and its tick in the same minute.
        If Now.Second > 56 Then Threading.Thread.Sleep(4000)
        Dim form = StartJob(Now.AddHours(1).ToString("HH:mm"))
        ' With the job set an hour ahead, the tick copies nothing.
        CallPrivate(form, "TimerBackup_Tick", form.TimerBackup, EventArgs.Empty)
        Assert.False(File.Exists("E:\Bk\Copy\Data\/a.txt"))

        ' The job is moved to the current HH:mm and reloaded so the tick sees it; now the tree is
        ' copied.
        File.WriteAllLines(Cfg & "copies.dll", {Enc("JOB0001_" & Now.ToString("HH:mm"))})
        form.LISTAR_ESPECIFICACIONES_BACKUP365()
        CallPrivate(form, "TimerBackup_Tick", form.TimerBackup, EventArgs.Empty)
        Assert.True(File.Exists("E:\Bk\Copy\Data\/a.txt"))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Cleanup_KeepsTheCurrentCopyAndTheNewestVersions_AndLeavesOtherFiles()
        Dim form = NewForm()
        Directory.CreateDirectory("E:\Bk\Copy\Data\")
        ' The names are written out of order, so the result rests on the stamps in the names, not
        ' on creation order.
        For Each name In {"a.txt_20240103_000000", "a.txt", "a.txt_20240101_000000", "a.txt_20240102_000000", "b.txt"}
            File.WriteAllText("E:\Bk\Copy\Data\/" & name, name)
        Next
        ' Copy count 002 keeps the current copy plus one version: of three versions the newest
        ' (20240103) stays, the two older ones are deleted and each is logged once, and b.txt is
        ' untouched.
        form.HACER_LIMPIEZA("E:\Bk\Copy\", "Data\", "/a.txt", "", "002")
        Assert.Equal({"a.txt", "a.txt_20240103_000000", "b.txt"}, Directory.GetFiles("E:\Bk\Copy\Data\").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        Assert.Equal(2, Split(DayLog("B"), "KILL FILE VERSION: E:\Bk\Copy\Data\/a.txt").Length - 1)
    End Sub

    <Fact>
    Public Sub WeekdayCheck_PicksTodaysBoxCountingFromMonday()
        Dim form = NewForm()
        ' Maps DayOfWeek (Sunday 0 to Saturday 6) onto Monday 1 to Sunday 7: Sunday gives (0+6)
        ' Mod 7 + 1 = 7, and Monday gives (1+6) Mod 7 + 1 = 1.
        Dim today = (CInt(Date.Today.DayOfWeek) + 6) Mod 7 + 1
        For d = 1 To 7
            CType(form.Controls.Find("destino1dia" & d, True)(0), CheckBox).Checked = d <> today
        Next
        CType(form.Controls.Find("destino2dia" & today, True)(0), CheckBox).Checked = True
        ' Only today's box counts: destination 1 has every box except today's and gives 0, while
        ' destination 2 has only today's and gives 1.
        Assert.Equal(0, form.VERIFICARDIASEMANA(1))
        Assert.Equal(1, form.VERIFICARDIASEMANA(2))
        Assert.Equal(0, form.VERIFICARDIASEMANA(3))
        Assert.Equal(0, form.VERIFICARDIASEMANA(4))
    End Sub

    <Fact>
    Public Sub Listing_SkipsDollarAndSystemFoldersWithTheirSubtrees()
        Dim form = NewForm()
        ' Folders starting with $ or named System Volume Information are skipped with their whole
        ' subtrees at any depth, so only Sub\/c.txt is listed.
        For Each name In {"$RECYCLE.BIN\/x.txt", "System Volume Information\/y.txt", "Sub\/c.txt", "Sub\/$tmp\/z.txt"}
            Directory.CreateDirectory(Path.GetDirectoryName("C:\Data\/" & name))
            File.WriteAllText("C:\Data\/" & name, name)
        Next
        CallPrivate(form, "LireRep", "C:\Data\")
        Assert.Equal({"C:\Data\/Sub\/c.txt"}, form.ListBox1.Items.Cast(Of String)())
    End Sub

End Class
