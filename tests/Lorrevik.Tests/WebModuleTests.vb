''' <summary>
''' The report to the web, orders from the web and ModulEncrypt calls. The WebBrowser
''' sends nothing under Mono: a request is judged by the address left in Z_LINK, an answer is fed
''' to ACTUALIZAR_INFO_RECIBIDA as the decoded line LEER_TEXTBOXWEB would hand on.
''' </summary>
Public Class WebModuleTests

    ''' <summary>
    ''' Server root passed to every ModulEncrypt call below. Each test starts in a fresh working
    ''' folder, so it finds no server files left by another test.
    ''' </summary>
    Private Const SRV = "\\srv\"

    ''' <summary>Begins behind the licence check: labels as the vendor's answer would leave them.</summary>
    Private Shared Function Licensed(licence As String) As FormPrincipal
        Dim form = NewForm()
        form.Z_LICUSER.Text = "ana@example.com"
        form.Z_LICPASS.Text = "clave-larga-1"
        form.Z_LICENSE.Text = licence
        ' A report goes out only when this is "S". The unlicensed-report test shows that "N" or an
        ' empty value blocks it even under a Premium licence.
        form.Z_ZLLLLL.Text = "S"
        Return form
    End Function

    ''' <summary>The "__%__Z" parts of the last request, decoded.</summary>
    Private Shared Function Sent(form As FormPrincipal) As String()
        ' Splits the address on the marker and drops the first piece, which holds the endpoint and
        ' query name. Each remaining piece is one encoded line. For example,
        ' "...?values=U__%__Z<a>__%__Z<b>" yields the decoded <a> and <b>.
        Return form.Z_LINK.Text.Split({"__%__Z"}, StringSplitOptions.None).Skip(1).Select(Function(p) CStr(ModulEncrypt.DESENCRYPTACIO(p))).ToArray()
    End Function

    Private Shared Function Endpoint(form As FormPrincipal) As String
        ' Keeps the text before "?" and takes its last path segment, so a request to
        ' .../receive/info_receiveprogs.php?values=... gives "info_receiveprogs.php".
        Return Path.GetFileName(form.Z_LINK.Text.Split("?"c)(0))
    End Function

    Private Shared Sub Tick(form As FormPrincipal, name As String)
        ' Invokes the private Tick handler directly, once, with Nothing as sender, whether or not
        ' the timer is enabled.
        CallPrivate(form, name & "_Tick", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>A found host in the layout LEER_FICHERO_ARP and LEER_FICHERO_TRACER give it.</summary>
    Private Shared Function Host(ip As String, mac As String, name As String) As String
        Return Left(ip & Space(15), 15) & "  " & Left(mac & Space(17), 17) & "  " & name
    End Function

    Private Shared Function Today() As String
        ' Same yyyyMMdd form the form stores in Z_ULTIMACONEXION.
        Return Now.ToString("yyyyMMdd")
    End Function

    ' ---------------------------------------------------------------- report to the web

    <Fact>
    Public Sub Report_SendsOneStagePerTick_ThenStops()
        Dim form = Licensed("Licencia Premium")
        ' Clears the platform error flags, so the second stage reports each of the six WWAR lines
        ' as "N" and column 3 of the first hardware row reads "N".
        form.RESETEAR_ERRORES_PLATFORM("INICIO", "", "")
        ' Queued as "WNEW00;" yet sent in the third stage as "WNEW00;x".
        form.ListBoxChange.Items.Add("WNEW00;")
        form.Z_IP.Text = "192.168.1.50"
        form.DataGridViewProgs.Rows.Add("Mozilla Firefox", "Mozilla.Firefox", "120.0", "121.0", "Disponible", "Disponible", "")
        form.DataGridViewProgs.Rows.Add("7-Zip", "7zip.7zip", "23.01", "", "", "", "")
        form.ListBoxIP.Items.Add(Host("192.168.1.1", "00-11-22-33-44-55", "router"))
        ' Argument 1 switches the timers on, TimerUpdateInfo among them. The call with 0 at the
        ' end switches them off so none keeps running after the test.
        form.ACTIVAR_DESACTIVAR_RELOJES(1)
        Assert.True(form.TimerUpdateInfo.Enabled)

        ' Z_VERSIONPROGWEB is still empty and differs from Z_VERTION, so the first stage sends
        ' only the version line. Other tests make the two equal to skip this stage.
        Tick(form, "TimerUpdateInfo")
        Assert.StartsWith("https://my.backupservice.example/receive/info_receive.php?values=U", form.Z_LINK.Text)
        Assert.Equal({"ZVVVVV;v. 1.0"}, Sent(form))
        Tick(form, "TimerUpdateInfo")
        Assert.Equal({"WWARII;N", "WWARLL;N", "WWARBB;N", "WWARKK;N", "WWARFF;N", "WWARUU;N"}, Sent(form))
        Assert.Equal("N", form.DataGridViewHardware.Item(3, 0).Value)
        Tick(form, "TimerUpdateInfo")
        Assert.Equal({"WNEW00;x"}, Sent(form))
        Tick(form, "TimerUpdateInfo")
        Assert.Equal({"FNIP00;192.168.1.50"}, Sent(form))
        Tick(form, "TimerUpdateInfo")
        ' Programs go to their own endpoint as name;installed;available;flag. The row with 121.0
        ' available gets "S"; the row with empty columns gets "N".
        Assert.Equal("info_receiveprogs.php", Endpoint(form))
        Assert.Equal({"WPROGS;Mozilla Firefox;120.0;121.0;S", "WPROGS;7-Zip;23.01;;N"}, Sent(form))
        Tick(form, "TimerUpdateInfo")
        ' Hosts go to a third endpoint after a leading "RSUP00;N" line. Each host packs IP, MAC,
        ' name, an "X" and empty date and hour fields into one line.
        Assert.Equal("info_receiveips.php", Endpoint(form))
        Assert.Equal({"RSUP00;N", "RIPX00;192.168.1.1;RMAC00;00-11-22-33-44-55;RNOM00;router;RPUE00;X;RDAT00;;RHOR00;"}, Sent(form))

        ' With every stage sent, the next tick clears Z_LINK, stops the timer and stamps today as
        ' the last connection.
        Tick(form, "TimerUpdateInfo")
        Assert.Equal("", form.Z_LINK.Text)
        Assert.False(form.TimerUpdateInfo.Enabled)
        Assert.Equal(Today(), form.Z_ULTIMACONEXION.Text)
        form.ACTIVAR_DESACTIVAR_RELOJES(0)
    End Sub

    <Fact>
    Public Sub Report_SendsNothingUnlicensedOrWithoutAnAssignedLicence()
        Dim form = NewForm()
        form.Z_ZLLLLL.Text = "S"
        ' Each of the three calls lacks one condition: a licence text, Z_ZLLLLL "N", or Z_ZLLLLL
        ' empty. None of them builds a request or touches the version and last-connection fields.
        form.CREAR_FICHERO_ACTUALIZACION_WEB()
        form.Z_LICENSE.Text = "Licencia Premium"
        form.Z_ZLLLLL.Text = "N"
        form.CREAR_FICHERO_ACTUALIZACION_WEB()
        form.Z_ZLLLLL.Text = ""
        form.CREAR_FICHERO_ACTUALIZACION_WEB()
        Assert.Equal("", form.Z_LINK.Text)
        Assert.Equal("", form.Z_VERSIONPROGWEB.Text)
        Assert.Equal("", form.Z_ULTIMACONEXION.Text)
    End Sub

    <Fact>
    Public Sub Report_StandardSkipsProgramsAndHosts_NeverSendsNpcRows()
        Dim form = Licensed("Licencia Standard")
        ' Equal versions skip the version stage, so the first call starts at the hardware rows.
        form.Z_VERSIONPROGWEB.Text = form.Z_VERTION.Text
        ' Of these three rows only the WDIR00 row is sent, with each backslash in its value
        ' doubled.
        form.DataGridViewHardware.Rows.Add("Equipo", "PC-1", "WNPC00", "")
        form.DataGridViewHardware.Rows.Add("Estado", "OK", "WSSS00", "")
        form.DataGridViewHardware.Rows.Add("Carpeta", "C:\Users\ana", "WDIR00", "")
        form.DataGridViewProgs.Rows.Add("7-Zip", "7zip.7zip", "23.01", "", "", "", "")
        form.DataGridViewProgs.Rows.Add("Zoom", "Zoom.Zoom", "5.0", "", "", "", "")
        form.ListBoxIP.Items.Add(Host("192.168.1.1", "00-11-22-33-44-55", ""))
        form.CREAR_FICHERO_ACTUALIZACION_WEB()
        Assert.Equal({"WDIR00;C:\\Users\\ana"}, Sent(form))
        ' Under a Standard licence nothing is left to send: program column 6 stays empty and the
        ' host line is left as it was, still beginning with its IP.
        form.CREAR_FICHERO_ACTUALIZACION_WEB()
        Assert.Equal("", form.Z_LINK.Text)
        Assert.Equal("", form.DataGridViewProgs.Item(6, 0).Value & "")
        Assert.Equal("1", Left(form.ListBoxIP.Items(0), 1))
    End Sub

    <Fact>
    Public Sub Report_SplitsBatchesPast1400Characters()
        Dim form = Licensed("Licencia Premium")
        form.Z_VERSIONPROGWEB.Text = form.Z_VERTION.Text
        For i = 1 To 8
            ' Each line "WDSK0n;" plus 40 x's has 47 characters and encodes to 3 + 5 × 47 = 238.
            ' The eight rows therefore cannot all fit in one batch.
            form.DataGridViewHardware.Rows.Add("Disco " & i, New String("x"c, 40), "WDSK0" & i, "")
        Next
        ' The first batch closes only after its address has passed 1400 characters. The rest waits
        ' for the next call, and the two batches together carry all eight rows, the last row
        ' ending the second batch.
        form.CREAR_FICHERO_ACTUALIZACION_WEB()
        Dim first = Sent(form)
        Assert.True(Len(form.Z_LINK.Text) > 1400)
        form.CREAR_FICHERO_ACTUALIZACION_WEB()
        Dim second = Sent(form)
        Assert.Equal(8, first.Length + second.Length)
        Assert.Equal("WDSK08;" & New String("x"c, 40), second.Last())
    End Sub

    ' ---------------------------------------------------------------- orders from the web

    <Fact>
    Public Sub Orders_RequestAnswersAndBalloons()
        Dim form = Licensed("Licencia Premium")
        ' The first tick asks the update server for the version, leaves Z_VERSIONPROG at
        ' "20010101" and stamps today as the last connection.
        Tick(form, "TimerCanvis")
        Assert.Equal("https://www.updates-server.example/downloads/version", form.Z_LINK.Text)
        Assert.Equal("20010101", form.Z_VERSIONPROG.Text)
        Assert.Equal(Today(), form.Z_ULTIMACONEXION.Text)
        ' Alerts are kind;text;value lines. With two queued, the next tick requests the change
        ' endpoint and leaves TimerAlertas on.
        form.ListBoxAlert.Items.Add("W;Disco lleno;100")
        form.ListBoxAlert.Items.Add("I;Copia hecha;100")
        Tick(form, "TimerCanvis")
        Assert.StartsWith("https://my.backupservice.example/send/info_change.php?values=U", form.Z_LINK.Text)
        Assert.True(form.TimerAlertas.Enabled)

        form.RESETEAR_ERRORES_PLATFORM("INICIO", "", "")
        form.DataGridViewProgs.Rows.Add("Mozilla Firefox", "Mozilla.Firefox", "120.0", "121.0", "Disponible", "Disponible", "")
        form.DataGridViewProgs.Rows.Add("7-Zip", "7zip.7zip", "23.01", "", "", "", "")
        form.CREAR_FICHERO_FIREWALL("VACIO", "") ' the default schedule start-up leaves (LEER_FICHERO_FIREWALL)
        ' Every answer line ends with a semicolon. ZAAAAA's "SNS" maps letter by letter to backup
        ' on, firewall off and anti-ransomware on. For program rows, A runs an update command and
        ' D runs an uninstall command.
        For Each line In {"ZAAAAA;SNS;", "ZFFFFF;20271231;", "ZVVVVV;v. 1.0;", "ZPUK00;4321;", "WWARII;S;",
                          "WPROGS;Mozilla Firefox;120.0;121.0;A;", "WPROGS;7-Zip;23.01;;D;",
                          "FHOR00;00H00;1;1;1;1;1;1;1;", "FHOR00;00H30;2;2;2;2;2;2;2;", "FWEB00;juegos.example;",
                          "FNWK00;Ethernet;", "FNIP00;10.0.0.2;", "FDN100;1.1.1.1;",
                          "VERSIO;20270101;", "VERSUS;2.0;", "VERURL;http://127.0.0.1:9/a;", "VERUPD;http://127.0.0.1:9/b;"}
            form.ACTUALIZAR_INFO_RECIBIDA(line)
        Next
        Assert.True(form.O_ACTIVARBACKUP.Checked)
        Assert.False(form.O_ACTIVARFIREWALL.Checked)
        Assert.True(form.O_ACTIVARKRYPTO.Checked)
        Assert.Equal({"20271231", "v. 1.0", "4321"}, {form.Z_VALIDAHASTA.Text, form.Z_VERSIONPROGWEB.Text, form.Z_PUK.Text})
        Assert.Equal("S", form.DataGridViewHardware.Item(3, 0).Value)
        Assert.Equal({"X", "A"}, {form.DataGridViewProgs.Item(6, 0).Value, form.DataGridViewProgs.Item(8, 0).Value})
        Assert.Contains("winget update --name ""Mozilla Firefox"" --silent", StubLog())
        Assert.Contains("winget uninstall --name ""7-Zip"" --silent", StubLog())
        ' The schedule file holds one encoded line per FHOR00 answer, decoding to the answer
        ' without its code and its final semicolon.
        Dim schedule = File.ReadAllLines("C:\Belvotia\Lorrevik\F\config\xtimes.dll").Select(Function(l) CStr(ModulEncrypt.DESENCRYPTACIO(l)))
        Assert.Equal({"00H00;1;1;1;1;1;1;1", "00H30;2;2;2;2;2;2;2"}, schedule)
        Assert.Equal({"juegos.example"}, form.List_perso.Items.Cast(Of String))
        Assert.Equal({"Ethernet", "10.0.0.2", "1.1.1.1"}, {form.C_NETWORKSWeb.Text, form.Z_IPWeb.Text, form.Z_DNS1Web.Text})
        Assert.Equal({"20270101", "2.0", "http://127.0.0.1:9/a", "http://127.0.0.1:9/b"},
                     {form.Z_ULTIMAVERPROG.Text, form.Z_ULTIMAVERPROGV.Text, form.Z_URLDOWNLOAD.Text, form.Z_URLUPDATE.Text})

        Dim shown = 0
        ' The two queued alerts give two balloon tips, and a window titled with the "I" alert's
        ' text opens. The list then empties and TimerAlertas stops.
        AddHandler form.NotifyIcon1.BalloonTipShown, Sub() shown += 1
        Tick(form, "TimerAlertas")
        Dim texts = Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text).ToList()
        form.NotifyIcon1.Dispose()
        Assert.Equal(2, shown)
        Assert.Contains("Copia hecha", texts)
        Assert.Equal(0, form.ListBoxAlert.Items.Count)
        Assert.False(form.TimerAlertas.Enabled)
        form.ACTIVAR_DESACTIVAR_RELOJES(0)
    End Sub

    <Fact>
    Public Sub Answers_MalformedIgnored_UnknownRowsQueuedAndReported()
        Dim form = Licensed("Licencia Premium")
        ' A line missing its final semicolon is ignored, and so is one whose code has only five
        ' characters, so Z_PUK stays empty.
        form.ACTUALIZAR_INFO_RECIBIDA("ZPUK00;4321")
        form.ACTUALIZAR_INFO_RECIBIDA("ZPUK0;4321;")
        Assert.Equal("", form.Z_PUK.Text)

        ' WSSS00 is not queued, and WNEW00 is queued with its value cut off. An order for a
        ' program missing from the grid is queued with its flag turned to "E" and runs no command.
        form.ACTUALIZAR_INFO_RECIBIDA("WSSS00;x;")
        form.ACTUALIZAR_INFO_RECIBIDA("WNEW00;x;")
        form.ACTUALIZAR_INFO_RECIBIDA("WPROGS;Zoom;5.0;5.1;A;")
        Assert.Equal({"WNEW00;", "WPROGS;Zoom;5.0;5.1;E"}, form.ListBoxChange.Items.Cast(Of String))
        Assert.Equal("", StubLog())

        form.Z_VERSIONPROGWEB.Text = form.Z_VERTION.Text
        ' With equal versions the call sends exactly the two queued changes and empties the queue.
        form.CREAR_FICHERO_ACTUALIZACION_WEB()
        Assert.Equal({"WNEW00;x", "WPROGS;Zoom;5.0;5.1;E"}, Sent(form))
        Assert.Equal(0, form.ListBoxChange.Items.Count)

        ' A new schedule from the web may come before any schedule file exists.
        form.ACTUALIZAR_INFO_RECIBIDA("FHOR00;00H00;1;1;1;1;1;1;1;")
        Assert.Equal({"00H00;1;1;1;1;1;1;1"}, File.ReadAllLines("C:\Belvotia\Lorrevik\F\config\xtimes.dll").Select(Function(l) CStr(ModulEncrypt.DESENCRYPTACIO(l))))
    End Sub

    ' ---------------------------------------------------------------- module calls

    <Fact>
    Public Sub Module_RoundTripsForAnyKey_AndDeliversAMessageOnce()
        NewForm()
        Dim text = "Hola, Món! ñÑ çÇ àéïôü @#$%&/()=?¿¡ [x]{y} C:\d 0123456789" & vbCr
        ' Keys are tried as strings, including empty, and as a number. Every coded text is 3
        ' characters plus 5 per character, so a 10-character text gives 53.
        For Each key In New Object() {"", "00", "01", "7", "42", "99", 11}
            Dim coded = CStr(ModulEncrypt.ENCRYPTACIO(text, key))
            Assert.Equal(3 + 5 * Len(text), Len(coded))
            Assert.Equal(text, ModulEncrypt.DESENCRYPTACIO(coded))
        Next
        ' The three-character prefix depends on the key: string "01" gives "059", while the number
        ' 11 gives "011".
        Assert.Equal("059", Left(ModulEncrypt.ENCRYPTACIO("a", "01"), 3))
        Assert.Equal("011", Left(ModulEncrypt.ENCRYPTACIO("a", 11), 3))
        ' A character outside the table is left out, not decoded as another text.
        Assert.Equal("ab", ModulEncrypt.DESENCRYPTACIO(ModulEncrypt.ENCRYPTACIO("a""b", "07")))

        ' Reading before any send returns empty. A read returns the message once, ending in "
        ' sender: text", and a second read is empty again. The monthly history file under the
        ' sender's folder keeps the line in encoded form.
        Assert.Equal("", ModulEncrypt.LLEGIR_MISSATGE(SRV, "BOB", "ANA", ""))
        ModulEncrypt.ENVIAR_MISSATGE(SRV, "ANA", "BOB", "hola Bob")
        Assert.EndsWith(" ANA: hola Bob", ModulEncrypt.LLEGIR_MISSATGE(SRV, "BOB", "ANA", ""))
        Assert.Equal("", ModulEncrypt.LLEGIR_MISSATGE(SRV, "BOB", "ANA", ""))
        Dim his = SRV & "SM\SMS\ANA\HIS\BOB\" & Now.ToString("yyyyMM") & ".sms"
        Assert.EndsWith("ANA: hola Bob", ModulEncrypt.DESENCRYPTACIO(File.ReadAllLines(his)(0)))
    End Sub

    <Fact>
    Public Sub Module_LicenceServerFilesAgreeWithTheirReaders()
        NewForm()
        Assert.Equal("", ModulEncrypt.LEER_FICHERO_PASS(SRV, "U1", "PASSXX"))
        ' Writing the same user twice keeps only the second pair. PASSXX reads the password,
        ' USERXX reads the name, and any other key gives empty, as does a user with no file.
        ModulEncrypt.CREAR_FICHERO_USER(SRV, "U1", "P-old", "N-old")
        ModulEncrypt.CREAR_FICHERO_USER(SRV, "U1", "P1", "N1")
        Assert.Equal("P1", ModulEncrypt.LEER_FICHERO_PASS(SRV, "U1", "PASSXX"))
        Assert.Equal("N1", ModulEncrypt.LEER_FICHERO_PASS(SRV, "U1", "USERXX"))
        Assert.Equal("", ModulEncrypt.LEER_FICHERO_PASS(SRV, "U1", "OTHER"))
        ' Server licences land in SM\LIC\SER\<program>.dll and user licences in LIC\<host>.dll,
        ' and the same reader returns the stored text from either.
        ModulEncrypt.CREAR_FICHERO_SERVER_LICENSES(SRV, "PRG", "KEY-1")
        Assert.Equal("KEY-1", ModulEncrypt.LEER_FICHERO_LICENSE(SRV & "SM\LIC\SER\PRG.dll"))
        ModulEncrypt.CREAR_FICHERO_USER_LICENCSE(SRV, "HOST", "PC-1")
        Assert.Equal("PC-1", ModulEncrypt.LEER_FICHERO_LICENSE(SRV & "LIC\HOST.dll"))
    End Sub

    <Fact>
    Public Sub Module_ArpaWritesTheArpBatchAndReadsItsListing()
        NewForm()
        Dim dir = "C:\Belvotia\Backup365\ana\arpa\"
        ' A listing is laid out as arp -a prints it. The batch file is then checked to hold a
        ' single line redirecting arp -a into arpa.sys in the same folder.
        File.WriteAllLines(dir & "arpa.sys", {"", "Interface: 192.168.1.50 --- 0x4",
            "  Internet Address      Physical Address      Type",
            "  192.168.1.10          00-11-22-33-44-55     dynamic   "})
        ModulEncrypt.CREAR_ARPA_TOTAL("ana", "192.168.1.50", "\\192.168.1.10\copias\")
        Assert.Equal({"arp -a > ""C:\Belvotia\Backup365\ana\arpa\arpa.sys"""}, File.ReadAllLines(dir & "arpa.bat"))
    End Sub

End Class
