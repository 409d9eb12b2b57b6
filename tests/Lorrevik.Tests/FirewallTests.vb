Imports System.Threading

''' <summary>
''' Drives FormPrincipal's firewall panel through the files it reads and writes. Each test first
''' writes the adapter, IP-configuration, arp, getmac or schedule listings that the form parses. It
''' then calls the form's public methods and checks grids, text boxes, saved files and the command
''' text returned by StubLog. Schedule and ManualNetwork build the state that VERIFICAR_FIREWALL
''' needs, and a schedule must be loaded with LEER_FICHERO_FIREWALL before enforcement or painting
''' is checked. Enforcement follows the current half-hour row and weekday column, so those tests
''' derive the same cell from Now. The two network tests block for tens of seconds while a
''' background thread writes the tracert answers they wait for.
''' </summary>
Public Class FirewallTests

    ''' <summary>
    ''' Adapter listing in the Spanish netsh "show interface" layout, read by
    ''' LISTAR_ESPECIFICACIONES_FIREWALL365.
    ''' </summary>
    Private Const NETSH = "C:\Belvotia\Lorrevik\F\bat\11xnetsh.dll"
    ''' <summary>
    ''' ipconfig /all output in Spanish, read by the same call to fill the adapter grid and the
    ''' network fields.
    ''' </summary>
    Private Const IPCONF = "C:\Belvotia\Lorrevik\F\bat\11ip.dll"

    ''' <summary>Writes a week's schedule through CREAR_FICHERO_FIREWALL: every cell at LEVEL, or the given 08H30 line.</summary>
    Private Sub Schedule(form As FormPrincipal, tipus As String, level As Integer, Optional line0830 As String = Nothing)
        ' Forty-eight half-hour slots: h \ 2 is the hour and an odd h adds 30 minutes, so h = 17
        ' gives "08H30", the row the first test checks.
        For h = 0 To 47
            Dim slot = Format(h \ 2, "00") & "H" & If(h Mod 2 = 0, "00", "30")
            ' Each line is the slot label, then seven ";level" cells (one per weekday), then a
            ' closing ";". For example, level 3 gives "00H00;3;3;3;3;3;3;3;". Only the 08H30 slot
            ' is replaced, and only when line0830 is passed.
            form.CREAR_FICHERO_FIREWALL(tipus, If(slot = "08H30" And line0830 IsNot Nothing, line0830, slot & Replace(";L;L;L;L;L;L;L;", "L", level)))
        Next
    End Sub

    ''' <summary>
    ''' These values and the ticked O_ACTIVARFIREWALL keep TimerFirewall running: the enforcement
    ''' test shows VERIFICAR_FIREWALL switching it off once DNS2 is empty or C_TIPO is DHCP.
    ''' </summary>
    Private Sub ManualNetwork(form As FormPrincipal)
        form.C_NETWORKS.Text = "Ethernet"
        form.C_TIPO.Text = "MANUAL"
        form.Z_IP.Text = "192.168.1.50"
        form.Z_MASK.Text = "255.255.255.0"
        form.Z_GATEWAY.Text = "192.168.1.1"
        form.Z_DNS1.Text = "8.8.8.8"
        form.Z_DNS2.Text = "8.8.4.4"
        form.O_ACTIVARFIREWALL.Checked = True
    End Sub

    <Fact>
    Public Sub SetUp_DefaultSchedule_Levels_Hosts_Network()
        Using form = NewForm()
            form.Show()
            form.Z_LICENSE.Text = "Licencia Premium"
            Raise(form.O_FIREWALL365)
            Assert.True(form.GroupBoxFirewall.Visible)
            Assert.True(form.Grid_Hours.Visible)
            ' The Grid_Redes count of ten matches the ten cells read back from its first row
            ' below.
            Assert.Equal({10, 5, 8}, {form.Grid_Redes.ColumnCount, form.Grid_ips.ColumnCount, form.Grid_Hours.ColumnCount})

            ' Of the four adapters, only Wi-Fi and Ethernet are both enabled and connected, and
            ' they are the two expected in C_NETWORKS.
            File.WriteAllLines(NETSH, {"", "Estado admin.  Estado          Tipo             Nombre de interfaz", New String("-"c, 73),
                "Habilitado     Conectado       Dedicado         Wi-Fi",
                "Habilitado     Desconectado    Dedicado         Bluetooth",
                "Deshabilitado  Desconectado    Dedicado         VPN",
                "Habilitado     Conectado       Dedicado         Ethernet"})
            ' Wi-Fi uses DHCP and has an empty gateway. Ethernet has DHCP off, a gateway and two
            ' DNS servers, with the second server on an unlabelled continuation line.
            File.WriteAllLines(IPCONF, {"", "Configuración IP de Windows", "", "   Nombre de host. . . . . . . . . : PC-01", "",
                "Adaptador de LAN inalámbrica Wi-Fi:", "",
                "   Descripción . . . . . . . . . . . . . . . : Intel(R) Wi-Fi 6",
                "   Dirección física. . . . . . . . . . . . . : 11-22-33-44-55-66",
                "   DHCP habilitado . . . . . . . . . . . . . : sí",
                "   Dirección IPv4. . . . . . . . . . . . . . : 10.0.0.7(Preferido) ",
                "   Máscara de subred . . . . . . . . . . . . : 255.0.0.0",
                "   Puerta de enlace predeterminada . . . . . : ",
                "   NetBIOS sobre TCP/IP. . . . . . . . . . . : habilitado", "",
                "Adaptador de Ethernet Ethernet:", "",
                "   Descripción . . . . . . . . . . . . . . . : Intel(R) Ethernet",
                "   Dirección física. . . . . . . . . . . . . : 00-1A-2B-3C-4D-5E",
                "   DHCP habilitado . . . . . . . . . . . . . : no",
                "   Dirección IPv4. . . . . . . . . . . . . . : 192.168.1.50(Preferido) ",
                "   Máscara de subred . . . . . . . . . . . . : 255.255.255.0",
                "   Puerta de enlace predeterminada . . . . . : 192.168.1.1",
                "   Servidores DNS. . . . . . . . . . . . . . : 8.8.8.8",
                "                                       8.8.4.4",
                "   NetBIOS sobre TCP/IP. . . . . . . . . . . : habilitado"})
            form.LISTAR_ESPECIFICACIONES_FIREWALL365()

            ' No schedule file: the default one is written and shown, 48 slots at level 5.
            Assert.True(File.Exists("C:\Belvotia\Lorrevik\F\config\xtimes.dll"))
            Assert.Equal(48, form.Grid_Hours.RowCount)
            Assert.Equal("00H00", form.Grid_Hours.Item(0, 0).Value)
            Assert.Equal("23H30", form.Grid_Hours.Item(0, 47).Value)
            For r = 0 To 47
                For d = 1 To 7
                    ' DEVOLVER_COLOR takes the weekday column (1 to 7; column 0 holds the slot
                    ' label) and the row, and returns the level stored in that cell.
                    Assert.Equal(5, form.DEVOLVER_COLOR(d, r))
                Next
            Next

            ' Adapters: enabled and connected only; the one with a gateway is picked and saved.
            Assert.Equal({"Wi-Fi", "Ethernet"}, form.C_NETWORKS.Items.Cast(Of String)())
            Assert.Equal(2, form.Grid_Redes.RowCount)
            Assert.Equal("Ethernet", form.C_NETWORKS.Text)
            ' DHCP "no" shows as MANUAL and the "(Preferido)" suffix is cut from the IPv4 address.
            ' DNS2 comes from the continuation line, and the MAC is the Ethernet physical address.
            Assert.Equal({"MANUAL", "192.168.1.50", "255.255.255.0", "192.168.1.1", "8.8.8.8", "8.8.4.4", "00-1A-2B-3C-4D-5E"},
                         {form.C_TIPO.Text, form.Z_IP.Text, form.Z_MASK.Text, form.Z_GATEWAY.Text, form.Z_DNS1.Text, form.Z_DNS2.Text, form.Z_MYMACADDRESS.Text})
            Raise(form.L_IPCONFIG)
            Assert.True(form.Grid_Redes.Visible)
            ' The Wi-Fi row keeps "sí" for DHCP and its address without the suffix. Its missing
            ' gateway and DNS leave three empty cells before the MAC in the tenth column.
            Assert.Equal({"Wi-Fi", "Ok", "Intel(R) Wi-Fi 6", "sí", "10.0.0.7", "255.0.0.0", "", "", "", "11-22-33-44-55-66"},
                         Enumerable.Range(0, 10).Select(Function(c) CStr(form.Grid_Redes.Item(c, 0).Value)))

            ' A schedule from the web (FHOR00 lines) replaces the default one.
            Schedule(form, "VACIO", 5, "08H30;1;2;3;4;5;5;5;")
            ' Reloading puts the replaced line at row 17, since 8 * 2 + 1 = 17 for 08H30, with
            ' levels 1 to 5 and then 5, 5.
            form.LEER_FICHERO_FIREWALL()
            Assert.Equal({1, 2, 3, 4, 5, 5, 5}, Enumerable.Range(1, 7).Select(Function(d) CInt(form.DEVOLVER_COLOR(d, 17))))
            Assert.Equal(48, form.ListBoxFire.Items.Cast(Of String)().Count(Function(l) l <> ""))

            ' Excluded sites and the network fields are saved and read back.
            form.List_perso.Items.Add("blocked.example")
            form.CREAR_FICHERO_FIREWALLHOSTS()
            ' The list ends with one entry, so reading the saved sites does not leave a second
            ' copy of the item already there.
            form.LEER_FICHERO_FIREWALLHOSTS()
            Assert.Equal({"blocked.example"}, form.List_perso.Items.Cast(Of String)())
            form.Z_DNS2.Text = "1.0.0.1"
            ' PictureBox9 saves the fields as they stand, including the new DNS2. Clearing three
            ' of them and rereading shows the values come back from the saved file.
            Raise(form.PictureBox9)
            form.Z_IP.Text = "" : form.Z_DNS2.Text = "" : form.C_NETWORKS.Text = ""
            form.LEER_FICHERO_FIREWALL_IP()
            Assert.Equal({"Ethernet", "MANUAL", "192.168.1.50", "1.0.0.1"}, {form.C_NETWORKS.Text, form.C_TIPO.Text, form.Z_IP.Text, form.Z_DNS2.Text})
        End Using
    End Sub

    <Fact>
    Public Sub Enforcement_AppliesTheSlotOnce_AndStopsWithoutManualNetwork()
        Dim form = NewForm()
        ManualNetwork(form)
        form.List_perso.Items.Add("blocked.example")
        ' Every cell is level 3, so whichever slot Now falls in is applied at level 3.
        Schedule(form, "RELLENADO", 3)
        form.LEER_FICHERO_FIREWALL()
        ' The row is the current half hour, so 14:45 gives 14 * 2 + 45 \ 30 = 29. Weekday with
        ' Monday first gives 1 to 7, the grid's day-column numbering.
        Dim row = Now.Hour * 2 + Now.Minute \ 30, day = Weekday(Now, FirstDayOfWeek.Monday)
        ' Enabled here so the later calls can show VERIFICAR_FIREWALL turning it off.
        form.TimerFirewall.Enabled = True
        form.VERIFICAR_FIREWALL()
        ' An applied slot is marked with "." in its own cell.
        Assert.Equal(".", form.Grid_Hours.Item(day, row).Value)
        Dim log = StubLog()
        ' The address and primary DNS are set, and the secondary DNS is added at index 2 on the
        ' adapter named in C_NETWORKS. The hosts file is then rewritten with localhost first and
        ' each List_perso site appended.
        Assert.Contains("netsh interface ipv4 set address name=""Ethernet"" static 192.168.1.50 mask=255.255.255.0 gateway=192.168.1.1", log)
        Assert.Contains("netsh interface ipv4 set dns name=""Ethernet"" static 8.8.8.8 validate=no", log)
        Assert.Contains("netsh interface ipv4 add dns name=""Ethernet"" 8.8.4.4 index=2 validate=no", log)
        Assert.Contains("@echo 127.0.0.1       localhost > C:\Windows\System32\drivers\etc\hosts", log)
        Assert.Contains("@echo 127.0.0.1       blocked.example >> C:\Windows\System32\drivers\etc\hosts", log)
        ' With no hosts365 yet, the hosts file is copied there before it is overwritten.
        Dim backup = log.IndexOf("xcopy C:\Windows\System32\drivers\etc\hosts C:\Windows\System32\drivers\etc\hosts365 /y")
        ' IndexOf returns -1 when the copy is missing, so the lower bound of 0 also checks that
        ' the copy was logged.
        Assert.InRange(backup, 0, log.IndexOf("localhost > C:\Windows\System32\drivers\etc\hosts"))
        form.VERIFICAR_FIREWALL()
        ' The "." mark makes a second call in the same slot add no command.
        Assert.Equal(log, StubLog())
        Assert.True(form.TimerFirewall.Enabled)

        ' Either an empty DNS2 or a non-MANUAL C_TIPO stops enforcement by disabling the timer.
        form.Z_DNS2.Text = ""
        form.VERIFICAR_FIREWALL()
        Assert.False(form.TimerFirewall.Enabled)
        form.Z_DNS2.Text = "8.8.4.4" : form.C_TIPO.Text = "DHCP" : form.TimerFirewall.Enabled = True
        form.VERIFICAR_FIREWALL()
        Assert.False(form.TimerFirewall.Enabled)

        ' An entry added straight to a hosts file that does not end in a line break gets a line of its own.
        File.WriteAllText("C:\Windows\System32\drivers\etc\hosts", "127.0.0.1       localhost")
        ' Called twice so that the second entry shows the first one ended its own line. The Where
        ' below drops empty lines, so extra breaks do not count.
        form.Maincanvi()
        form.Maincanvi()
        Assert.Equal({"127.0.0.1       localhost", "127.0.0.1       hola", "127.0.0.1       hola"},
                     File.ReadAllLines("C:\Windows\System32\drivers\etc\hosts").Where(Function(l) l <> ""))
        ' Maincanvi edits the file directly and leaves the command log unchanged.
        Assert.Equal(log, StubLog())
    End Sub

    ''' <summary>Plays tracert: writes each host's output once the code has written its batch.</summary>
    Private Sub TraceWhenAsked(names As Dictionary(Of String, String))
        ' Polls up to 400 times at 50 ms intervals, so it gives up after about 20 s. Removing each
        ' answered host keeps its output from being written twice.
        Dim t As New Thread(Sub()
                                Dim folder = Environment.CurrentDirectory
                                For n = 1 To 400
                                    ' ToList copies the keys, so removing a host inside the loop
                                    ' does not break enumeration of the dictionary.
                                    For Each ip In names.Keys.ToList()
                                        ' Path.Combine returns a rooted second argument unchanged.
                                        ' Where the backslashed name is not rooted, it becomes a
                                        ' single file name inside the current directory.
                                        Dim f = Path.Combine(folder, "C:\Belvotia\Lorrevik\R\bat\R365tracer_" & ip)
                                        If File.Exists(f & ".bat") Then
                                            ' The second line carries the host name with its
                                            ' address in brackets, and Grid_ips takes the name
                                            ' from it.
                                            File.WriteAllLines(f & ".txt", {"", "Traza a la dirección " & names(ip) & " [" & ip & "]", "sobre un máximo de 2 saltos:"})
                                            names.Remove(ip)
                                        End If
                                    Next
                                    If names.Count = 0 Then Exit For
                                    Thread.Sleep(50)
                                Next
                            End Sub)
        ' A background thread does not keep the test process alive if a host is never asked for.
        t.IsBackground = True
        t.Start()
    End Sub

    ' Takes about 31 s: CREAR_ESQUEMA_RED sleeps 5+5+10+10+1 s waiting for its batches.
    <Fact>
    Public Sub NetworkScan_ListsEachArpHostWithMacAndName()
        Dim form = NewForm()
        form.Z_NAMEPC.Text = "PC-01"
        form.Z_IP.Text = "192.168.1.50"
        form.C_NETWORKS.Text = "Ethernet"
        form.C_RANGO.Text = "1"
        ' getmac line for the adapter in C_NETWORKS, with a lowercase MAC that the grid shows
        ' uppercased in this PC's own row.
        File.WriteAllLines("C:\Belvotia\Lorrevik\R\bat\macini.dll", {"Ethernet        Intel(R) Ethern 00-1a-2b-3c-4d-5e   \Device\Tcpip_{0F1E2D3C}"})
        ' Gateway, two hosts, the subnet broadcast and a multicast address; the multicast entry
        ' gets no row in the result.
        Dim arp = {"", "Interfaz: 192.168.1.50 --- 0x4", "  Dirección de Internet          Dirección física      Tipo",
                   "  192.168.1.1           00-11-22-33-44-55     dinámico",
                   "  192.168.1.20          aa-bb-cc-dd-ee-ff     dinámico",
                   "  192.168.1.30          12-34-56-78-9a-bc     dinámico",
                   "  192.168.1.255         ff-ff-ff-ff-ff-ff     estático",
                   "  224.0.0.22            01-00-5e-00-00-16     estático"}
        File.WriteAllLines("C:\Belvotia\Lorrevik\R\bat\arpini.dll", arp)
        ' The second listing omits the .30 host. It is still traced, as the logged command shows,
        ' but it gets no grid row.
        File.WriteAllLines("C:\Belvotia\Lorrevik\R\bat\123arp.dll", arp.Where(Function(l) Not l.Contains(".30 ")))
        ' Neither .30 nor the broadcast entry is answered, so the broadcast row has an empty name.
        TraceWhenAsked(New Dictionary(Of String, String) From {{"192.168.1.50", "PC-01"}, {"192.168.1.1", "router.lan"}, {"192.168.1.20", "PC-02"}})

        ' Ticking the box runs the whole scan before the assertions, which is where the long
        ' sleeps happen.
        form.O_CHECKIPS.Checked = True

        Dim log = StubLog()
        ' Mono drops the backslashes and quotes of the command line; a batch's own lines keep them.
        Assert.Contains("arp -a > C:BelvotiaLorrevikRbatarpini.dll", log)
        Assert.Contains("getmac /fo table /v | find Ethernet > C:BelvotiaLorrevikRbatmacini.dll", log)
        Assert.Contains("tracert -h 2 192.168.1.30 > C:\Belvotia\Lorrevik\R\bat\R365tracer_192.168.1.30.txt", log)
        ' Columns 0, 1, 2 and 4 of each row, joined with "|": address, name, uppercase MAC and
        ' status.
        Dim rows = form.Grid_ips.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", {0, 1, 2, 4}.Select(Function(c) r.Cells(c).Value))).ToArray()
        ' This PC's own row comes first, followed by the rest in arp order.
        Assert.Equal({"192.168.1.50|PC-01|00-1A-2B-3C-4D-5E|Ok", "192.168.1.1|router.lan|00-11-22-33-44-55|Ok",
                      "192.168.1.20|PC-02|AA-BB-CC-DD-EE-FF|Ok", "192.168.1.255||FF-FF-FF-FF-FF-FF|Ok"}, rows)
    End Sub

    ' Takes about 41 s: two subnets of 255 hosts, 10 s each.
    <Fact>
    Public Sub NetworkSweep_RunsFromTheLowestToTheHighestSubnetOfThisNetwork()
        Dim form = NewForm()
        form.Z_IP.Text = "192.168.1.50"
        form.C_NETWORKS.Text = "Ethernet"
        File.WriteAllLines("C:\Belvotia\Lorrevik\R\bat\macini.dll", {"Ethernet        Intel(R) Ethern 00-1a-2b-3c-4d-5e   \Device\Tcpip_{0F1E2D3C}"})
        File.WriteAllLines("C:\Belvotia\Lorrevik\R\bat\arpini.dll", {"", "Interfaz: 192.168.1.50 --- 0x4", "  Dirección de Internet          Dirección física      Tipo",
                   "  192.168.1.1           00-11-22-33-44-55     dinámico",
                   "  192.168.0.7           aa-bb-cc-dd-ee-ff     dinámico",
                   "  224.0.0.22            01-00-5e-00-00-16     estático"})
        ' The arp table shows subnets 0 and 1 of this network, so a batch is written for every
        ' host of both.
        form.CREAR_ESQUEMA_RED(0, "E")
        ' As elsewhere, the backslashed name is one file name in the current directory, and the
        ' wildcard stands for the address.
        Dim swept = Directory.GetFiles(".", "C:\Belvotia\Lorrevik\R\bat\R365tracer_*.bat").Select(Function(f) Path.GetFileName(f)).ToList()
        ' 510 = 2 subnets × 255 hosts; the checks below find the last host of subnet 0 and the
        ' first of subnet 1.
        Assert.Equal(510, swept.Count)
        Assert.Contains("C:\Belvotia\Lorrevik\R\bat\R365tracer_192.168.0.254.bat", swept)
        Assert.Contains("C:\Belvotia\Lorrevik\R\bat\R365tracer_192.168.1.0.bat", swept)
    End Sub

    <Fact>
    Public Sub Slot_SameLevelAsAppliedPreviousSlotIsOnlyMarked_OtherLevelIsApplied()
        Dim row = Now.Hour * 2 + Now.Minute \ 30, day = Weekday(Now, FirstDayOfWeek.Monday)
        If row = 0 Then Return ' 00H00 has no previous slot: always applied
        Dim form = NewForm()
        ManualNetwork(form)
        Schedule(form, "RELLENADO", 5)
        form.LEER_FICHERO_FIREWALL()
        ' Marks the previous slot as applied, at the same level 5 as the current one.
        form.Grid_Hours.Item(day, row - 1).Value = "."
        form.VERIFICAR_FIREWALL()
        Assert.Equal(".", form.Grid_Hours.Item(day, row).Value)
        ' Exactly two "." cells and an empty log: the current slot is only marked.
        Assert.Equal(2, form.Grid_Hours.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).Count(Function(c) "." = c.Value))
        Assert.Equal("", StubLog())

        ' Giving the current cell level 4 makes it differ from the applied previous slot, so the
        ' next call runs commands with that level's DNS.
        form.ESTABLECER_VALOR_CASILLA("4", day, row, "")
        form.VERIFICAR_FIREWALL()
        Assert.Contains("static 1.1.1.3 validate=no", StubLog())
    End Sub

    <Fact>
    Public Sub ShellCharacters_StopTheNetworkChange_AndSkipOnlyTheirSite()
        Dim form = NewForm()
        ' Double quote, percent, ampersand, pipe, angle brackets, caret, CR and LF are each
        ' rejected; the second argument names the failing input.
        For Each bad In {"a""b", "a%b", "a&b", "a|b", "a<b", "a>b", "a^b", "a" & vbCr & "b", "a" & vbLf & "b"}
            Assert.False(CallPrivate(form, "ARGUMENTO_SEGURO", bad), bad)
        Next
        ' Spaces, dots, hyphens, the empty string and Nothing all pass.
        For Each good In {"Wi-Fi 2", "192.168.1.1", "", Nothing}
            Assert.True(CallPrivate(form, "ARGUMENTO_SEGURO", good))
        Next
        ManualNetwork(form)
        ' An adapter name with a quote and an ampersand stops CAMBIAR_FIREWALL before any command,
        ' including the hosts lines, is logged.
        form.C_NETWORKS.Text = "Ethernet"" & calc"
        form.CAMBIAR_FIREWALL(3)
        Assert.Equal("", StubLog())

        form.C_NETWORKS.Text = "Ethernet"
        ' With a clean adapter name, only the site holding shell characters is skipped and the
        ' next site is still written.
        form.List_perso.Items.AddRange({"bad.example & calc", "ok.example"})
        form.CAMBIAR_FIREWALL(3)
        Assert.Contains("127.0.0.1       ok.example >>", StubLog())
        Assert.DoesNotContain("calc", StubLog())
    End Sub

    <Fact>
    Public Sub EachLevelButton_PaintsItsOwnLevel_AndSavingKeepsIt()
        Dim form = NewForm()
        ' Fills Grid_Hours before the buttons paint it.
        form.LEER_FICHERO_FIREWALL()
        Dim buttons = {form.B_OK0, form.B_OK1, form.B_OK2, form.B_OK3, form.B_OK4, form.B_OK5, form.B_OK6, form.B_OK7, form.B_OK8, form.B_OK9}
        For k = 0 To 9
            Raise(buttons(k))
            ' The cell is given both as CurrentCell and in the event arguments. For example, k = 8
            ' paints level 8 at column 2, row 9; rows differ, so no cell is painted twice.
            form.Grid_Hours.CurrentCell = form.Grid_Hours.Item(1 + k Mod 7, k + 1)
            CallPrivate(form, "Grid_Hours_CellContentClick", form.Grid_Hours, New DataGridViewCellEventArgs(1 + k Mod 7, k + 1))
        Next
        ' Saving and reloading must keep every painted level, 0 to 9 in order.
        form.CREAR_FICHERO_XTIMES()
        form.LEER_FICHERO_FIREWALL()
        Assert.Equal(Enumerable.Range(0, 10), Enumerable.Range(0, 10).Select(Function(k) CInt(form.DEVOLVER_COLOR(1 + k Mod 7, k + 1))))
    End Sub

End Class
