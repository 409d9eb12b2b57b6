''' <summary>
''' Tests the installed-programs and hardware panels of FormPrincipal from listings written in the
''' column layout of wmic, PowerShell and winget. xUnit creates a new instance, and so a new form,
''' for each test and calls Dispose afterwards. Hardware tests write the I\bat dumps and run either
''' LISTAR_ESPECIFICACIONES_HARDWARE365 or the LEER_FICHERO_HARDWARE / INTERPRETAR_FICHERO_HARDWARE
''' pair. They then look up rows in DataGridViewHardware by the code in column 2 and read the value
''' in column 1. Program tests load the winget dump into DataGridViewProgs, cycle the marks by
''' clicking column 4, and check the winget commands logged when O_UPDATE365PROGS runs them.
''' </summary>
Public Class ProgramsHardwareTests
    Implements IDisposable

    Private ReadOnly form As FormPrincipal = NewForm()

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ' Fixed-width line: each cell padded to W characters, as wmic, PowerShell and winget lay out columns.
    Private Shared Function Cols(w As Integer, ParamArray v() As String) As String
        ' PadRight only pads, so a value longer than w runs into the next column; Cols(5, "ab",
        ' "c") gives "ab   c    ".
        Return String.Concat(v.Select(Function(x) x.PadRight(w)))
    End Function

    ' A dump the way the I\bat and W\bat listings are stored (a Windows path is one file name here).
    Private Shared Sub Dump(name As String, ParamArray lines() As String)
        ' Encoding.Unicode writes UTF-16 little-endian with a byte order mark.
        File.WriteAllLines(name, lines, System.Text.Encoding.Unicode)
    End Sub

    Private Function Codes() As String
        ' Codes of all rows in grid order, comma-joined, so an expected string fixes both which
        ' rows exist and their order.
        Return String.Join(",", form.DataGridViewHardware.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)))
    End Function

    Private Function Value(code As String) As String
        ' First throws when no row has the code, so asking for a missing row fails the test.
        Return form.DataGridViewHardware.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(2).Value) = code).Cells(1).Value.ToString()
    End Function

    Private Shared Sub ProgramsList()
        Dim W = "C:\Belvotia\Lorrevik\W\bat\"
        File.WriteAllText(W & "99ok.dll", "ok")
        ' A blank line, the header, a dash rule and two programs: one with a newer version from
        ' the winget source, one with neither.
        Dump(W & "81wglist.dll", "",
             Cols(30, "Nombre", "Id", "Versión", "Disponible", "Origen"),
             New String("-"c, 150),
             Cols(30, "Mozilla Firefox (x64 es-ES)", "Mozilla.Firefox", "120.0", "121.0", "winget"),
             Cols(30, "Contabilidad Pyme 2019", "ARP\Machine\X64\ContaPyme", "4.2", "", ""))
    End Sub

    Friend Shared Sub HardwareDumps()
        Dim I = "C:\Belvotia\Lorrevik\I\bat\"
        Dump(I & "21pb.dll", Cols(20, "Product", "SerialNumber", "Status", "Tag"), Cols(20, "PRIME B450M-A", "190456789012345", "OK", "Base Board"))
        Dump(I & "11name.dll", "Name", "PC-OFICINA")
        Dump(I & "23cpu.dll", Cols(45, "Name", "NumberOfCores", "NumberOfLogicalProcessors", "Status", "StatusInfo"),
             Cols(45, "Intel(R) Core(TM) i5-10400 CPU @ 2.90GHz", "6", "12", "OK", "3"))
        Dump(I & "22marca.dll", "Manufacturer", "ASUSTeK COMPUTER INC.")
        ' 256060514304 bytes / 1024³ ≈ 238.5, shown as "238" in WDCE00; the free space below is
        ' exactly 100 × 1024³.
        Dump(I & "32sizec.dll", "Size", "256060514304")
        Dump(I & "32sizecfree.dll", "FreeSpace", "107374182400")
        Dump(I & "12id.dll", "VolumeSerialNumber", "A1B2C3D4")
        Dump(I & "32systemc.dll", "FileSystem", "NTFS")
        ' 8589934592 bytes is 8 × 1024³, shown as "8" in WRAC01; form factor 8 is DIMM in
        ' TIPODERAM.
        Dump(I & "24memory.dll", Cols(16, "BankLabel", "Capacity", "DeviceLocator", "FormFactor", "Manufacturer", "PartNumber", "SerialNumber", "Speed", "Status", "Tag"),
             Cols(16, "BANK 0", "8589934592", "DIMM 0", "8", "Kingston", "KHX2666C16/8G", "1A2B3C4D", "2666", "", "Physical Memory 0"))
        ' Type 3 is INTERNO and type 5 is LECTOR. C: is 250 × 1024³ bytes with 100 free, giving
        ' "100\250Gb", while D: has no sizes and shows "\Gb" and "Desconectado".
        Dump(I & "31unidades.dll", Cols(14, "DeviceID", "DriveType", "FreeSpace", "ProviderName", "Size", "VolumeName"),
             Cols(14, "C:", "3", "107374182400", "", "268435456000", "Sistema"),
             Cols(14, "D:", "5", "", "", "", ""))
        Dump(I & "33discos.dll", "",
             Cols(19, "Number", "FriendlyName", "SerialNumber", "MediaType", "CanPool", "OperationalStatus", "HealthStatus", "Usage", "Size"),
             Cols(19, "------", "------------", "------------", "---------", "-------", "-----------------", "------------", "-----", "----"),
             Cols(19, "0", "Samsung SSD 970", "S4EWNX0N123", "SSD", "False", "OK", "Healthy", "Auto-Select", "465.76 GB"))
        Dump(I & "25gpu.dll", Cols(28, "AdapterRAM", "Caption", "CurrentHorizontalResolution", "CurrentVerticalResolution", "MaxRefreshRate", "Status"),
             Cols(28, "4293918720", "NVIDIA GeForce GTX 1650", "1920", "1080", "144", "OK"))
        ' Default TRUE is shown as "Predeterminada".
        Dump(I & "26printers.dll", Cols(30, "Default", "DriverName", "Name", "PortName", "Status"),
             Cols(30, "TRUE", "HP Universal Printing PCL 6", "HP LaserJet Oficina", "IP_192.0.2.7", "Unknown"))
    End Sub

    <Fact>
    Public Sub Programs_ListedOnWindows_MarksCycle_AndWingetRunsOncePerMark()
        form.Show()
        form.Z_LICENSE.Text = "Licencia Standard"
        Raise(form.O_UPDATE365)
        Assert.True(form.GroupBoxUpdate.Visible)
        ' A Windows name in Z_WINDOWS lets the listing run; the next test starts from the running
        ' system's name instead.
        form.Z_WINDOWS.Text = "Microsoft Windows 11 Pro"
        ProgramsList()
        form.LISTAR_ESPECIFICACIONES_PROGRAMAS365()

        Dim g = form.DataGridViewProgs
        Assert.Equal(2, g.Rows.Count)
        ' A program with an available version gets "Disponible" in columns 4 and 5, while the
        ' other row leaves them empty.
        Assert.Equal({"Mozilla Firefox (x64 es-ES)", "Mozilla.Firefox", "120.0", "121.0", "Disponible", "Disponible"},
                     Enumerable.Range(0, 6).Select(Function(c) CStr(g.Item(c, 0).Value)))
        Assert.Equal({"Contabilidad Pyme 2019", "ARP\Machine\X64\ContaPyme", "4.2", "", "", ""},
                     Enumerable.Range(0, 6).Select(Function(c) CStr(g.Item(c, 1).Value)))

        ' Four clicks on the winget row, two on the other; then one each to mark ACTUALIZAR and DESINSTALAR.
        Dim seen As New List(Of String)
        ' Row 0 cycles Disponible, ACTUALIZAR, DESINSTALAR, empty and back again. Row 1, with
        ' nothing available, skips ACTUALIZAR and goes empty, DESINSTALAR, empty.
        For Each row In {0, 0, 0, 0, 1, 1}
            CallPrivate(form, "DataGridViewProgs_CellClick", g, New DataGridViewCellEventArgs(4, row))
            seen.Add(CStr(g.Item(4, row).Value))
        Next
        Assert.Equal({"ACTUALIZAR", "DESINSTALAR", "", "Disponible", "DESINSTALAR", ""}, seen)
        ' A click on the column header (row -1) changes nothing.
        CallPrivate(form, "DataGridViewProgs_CellClick", g, New DataGridViewCellEventArgs(4, -1))

        ' From those states, one click each leaves row 0 on ACTUALIZAR and row 1 on DESINSTALAR.
        CallPrivate(form, "DataGridViewProgs_CellClick", g, New DataGridViewCellEventArgs(4, 0))
        CallPrivate(form, "DataGridViewProgs_CellClick", g, New DataGridViewCellEventArgs(4, 1))
        Raise(form.O_UPDATE365PROGS)
        Dim log = StubLog()
        Assert.Contains("winget update --name ""Mozilla Firefox (x64 es-ES)"" --silent", log)
        Assert.Contains("winget uninstall --name ""Contabilidad Pyme 2019"" --silent", log)
        ' Split gives one more piece than there are matches, so 2 means one command per marked
        ' row.
        Assert.Equal(2, log.Split({"cmd.exe "}, StringSplitOptions.None).Length - 1)
        ' Running the marks clears them.
        Assert.Equal("", g.Item(4, 0).Value)
        Assert.Equal("", g.Item(4, 1).Value)
    End Sub

    <Fact>
    Public Sub Programs_NotWindows_WritesDenied_ThenNothingIsListedEvenOnWindows()
        ProgramsList()
        form.Z_WINDOWS.Text = form.VERIF_WINDOWS()
        form.LISTAR_ESPECIFICACIONES_PROGRAMAS365()
        ' Once the refusal is saved in denied.dll, even a Windows name lists no rows.
        Assert.Equal("LICENCIA WINGET NO ACCEPTADA", File.ReadAllText("C:\Belvotia\Lorrevik\W\config\denied.dll").Trim())
        form.Z_WINDOWS.Text = "Microsoft Windows Server 2022 Standard"
        form.LISTAR_ESPECIFICACIONES_PROGRAMAS365()
        Assert.Equal(0, form.DataGridViewProgs.Rows.Count)
    End Sub

    <Fact>
    Public Sub Hardware_PanelListsEveryDump_AndFichaGoesToNotepad()
        form.Show()
        form.Z_LICENSE.Text = "Licencia Premium"
        Raise(form.O_HARDWARE365)
        Assert.True(form.GroupBoxHardware.Visible)
        Assert.True(form.DataGridViewHardware.Visible AndAlso form.L_FICTECNIC.Visible)
        Assert.Equal(4, form.DataGridViewHardware.Columns.Count)

        HardwareDumps()
        form.LISTAR_ESPECIFICACIONES_HARDWARE365()
        ' Under the Premium licence, six WWAR rows follow the listed hardware.
        Assert.Equal("WTPC00,WWIN00,WNPC00,WPPC00,WBPB00,WMPB00,WDCE00,WDCL00,WDCS00,WDCF00,WRAF01,WRAC01,WRAI01,WRAM00," &
                     "WURC01,WURC02,WURD00,WGPU01,WPRT01,WWARII,WWARLL,WWARBB,WWARKK,WWARFF,WWARUU", Codes())
        Assert.Equal("Procesador", form.DataGridViewHardware.Item(0, 3).Value)
        Assert.Equal(form.VERIF_WINDOWS().Trim(), form.Z_WINDOWS.Text)
        Assert.Equal("PC-OFICINA", form.Z_NAMEPC.Text)
        Assert.Equal("A1B2C3D4", form.Z_IDPC.Text)
        Assert.Equal("238", Value("WDCE00"))
        Assert.Equal("8", Value("WRAC01"))
        Assert.Equal("BANK 0 - Kingston - KHX2666C16/8G - SN:1A2B3C4D - Estado:OK", Value("WRAI01"))
        Assert.Equal("C: INTERNO -  - 100\250Gb - Espacio Estado:OK", Value("WURC01"))
        Assert.Equal("D: LECTOR -  - \Gb - Desconectado Estado:OK", Value("WURC02"))
        Assert.Equal("0 - Tipo:SSD - Modelo:Samsung SSD 970 - SN:S4EWNX0N123 - Salud:Healthy - Estado:OK", Value("WURD00"))
        Assert.Equal("1 - Tipo:NVIDIA GeForce GTX 1650 - Resolución:1920x1080 - Refresco:144 - Ram asignada:4 - Estado:OK", Value("WGPU01"))
        Assert.Equal("1 - HP LaserJet Oficina (HP Universal Printing PCL 6) - Port:IP_192.0.2.7 - Predeterminada", Value("WPRT01"))
        Assert.Equal("N", Value("WWARII"))

        Raise(form.L_FICTECNIC)
        ' The CSV is named after today's date in yyyyMMdd form.
        Dim csv = "C:\Belvotia\Lorrevik\T\config\Config" & Now.ToString("yyyyMMdd") & ".csv"
        Dim lines = File.ReadAllLines(csv)
        Assert.StartsWith("Fecha;", lines(0))
        Assert.Equal({"Licencia;" & form.Z_LICUSER.Text, "Version programa;" & form.Z_VERSIONPROG.Text, "Tipo PC;Máquina Física"}, lines.Skip(1).Take(3))
        ' A Fecha line, the licence and version lines, then one line per grid row starting with
        ' the type row, so 25 rows give 28 lines.
        Assert.Equal(3 + form.DataGridViewHardware.Rows.Count, lines.Length)
        Assert.Contains("Nombre PC;PC-OFICINA", lines)
        ' Polls up to 50 times at 100 ms intervals, about 5 s in all.
        For n = 1 To 50 ' Shell does not wait for the Notepad stand-in
            If StubLog().Contains("Notepad.exe " & csv) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains("Notepad.exe " & csv, StubLog())
    End Sub

    <Fact>
    Public Sub Hardware_CpuAndBoardColumnCuts_AndCpuNotOkMarksWarning()
        form.Z_LICENSE.Text = "Licencia Standard"
        Dim I = "C:\Belvotia\Lorrevik\I\bat\"
        Dump(I & "21pb.dll", Cols(20, "Product", "SerialNumber", "Status", "Tag"), Cols(20, "Virtual Machine", "0000-0012-3456", "OK", "Base Board"))
        ' The CPU dump uses width 30 instead of 45 and still splits into the same fields.
        Dump(I & "23cpu.dll", Cols(30, "Name", "NumberOfCores", "NumberOfLogicalProcessors", "Status", "StatusInfo"),
             Cols(30, "AMD Ryzen 5 3600", "6", "12", "Degraded", "3"))
        ' The board dump is read twice: "21pbtipus" turns "Virtual Machine" into the PC type row,
        ' and "21pb" into the board row.
        For Each k In {"21pb|21pbtipus", "21pb|21pb", "23cpu|23cpu"}
            form.LEER_FICHERO_HARDWARE(I & k.Split("|"c)(0) & ".dll")
            form.INTERPRETAR_FICHERO_HARDWARE(k.Split("|"c)(1))
        Next
        ' Resets the error state, then checks WWARII; the Degraded CPU status sets it to "S" and
        ' enables TimerUpdateInfo.
        form.RESETEAR_ERRORES_PLATFORM("INICIO", "", "")
        form.VERIFICAR_ERRORES_A_INFORMAR("WWARII", "")
        ' Under the Standard licence, only WWARII and WWARLL follow the listed rows.
        Assert.Equal("WTPC00,WMPB00,WPPC00,WWARII,WWARLL", Codes())
        Assert.Equal("Máquina Virtual", Value("WTPC00"))
        Assert.Equal("Virtual Machine Serial:0000-0012-3456 Estado:OK", Value("WMPB00"))
        Assert.Equal("AMD Ryzen 5 3600 Cores:6 Logic:12 Estado:Degraded", Value("WPPC00"))
        Assert.Equal("S", Value("WWARII"))
        Assert.True(form.TimerUpdateInfo.Enabled)
    End Sub

    <Fact>
    Public Sub Hardware_MissingListingsAddNoRow_ErrorRowsFollowLicence()
        form.Z_LICENSE.Text = "Licencia Standard"
        HardwareDumps()
        ' Deleting these six dumps removes the disk-size, RAM, drive, disk, GPU and printer rows;
        ' a missing listing adds no row.
        For Each f In {"24memory", "32sizec", "31unidades", "33discos", "25gpu", "26printers"}
            File.Delete("C:\Belvotia\Lorrevik\I\bat\" & f & ".dll")
        Next
        form.LISTAR_ESPECIFICACIONES_HARDWARE365()
        Assert.Equal("WTPC00,WWIN00,WNPC00,WPPC00,WBPB00,WMPB00,WDCL00,WDCS00,WDCF00,WWARII,WWARLL", Codes())
        ' With an incorrect licence, no WWAR rows are added at all.
        form.Z_LICENSE.Text = "Licencia incorrecta"
        form.LISTAR_ESPECIFICACIONES_HARDWARE365()
        Assert.Equal("WTPC00,WWIN00,WNPC00,WPPC00,WBPB00,WMPB00,WDCL00,WDCS00,WDCF00", Codes())
    End Sub

    <Fact>
    Public Sub RamFormFactorAndDriveTypeNames()
        ' Unknown codes such as 9 fall back to DESCONOCIDO.
        Assert.Equal({"DESCONOCIDO", "OTRO", "SIMM", "DIMM", "SODIMM", "FB-DIMM", "DESCONOCIDO"},
                     {"0", "1", "7", "8", "12", "24", "9"}.Select(Function(c) CStr(form.TIPODERAM(c))))
        ' Drive names are padded to ten characters, but DESCONOCIDO, at eleven, is not.
        Assert.Equal({"EXTRAIBLE ", "INTERNO   ", "RED       ", "LECTOR    ", "DESCONOCIDO"},
                     {"2", "3", "4", "5", "6"}.Select(Function(c) CStr(form.TIPODEDISCO(c))))
    End Sub

End Class
