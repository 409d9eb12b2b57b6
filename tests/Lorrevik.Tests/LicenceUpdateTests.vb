''' <summary>
''' Checks FormPrincipal's licence and self-update handling. Saving the licence builds an encoded
''' request in Z_LINK, which RequestParts splits and decodes again. Server answers are fed through
''' ACTUALIZAR_INFO_RECIBIDA as "KEY;value;" lines, and the fields they fill are checked or
''' round-tripped through CREAR_FICHERO_LICENSE and LEER_FICHERO_LICENSE. The version check takes
''' the executable's last write time and compares it with VERSIO answers. The last test covers the
''' developer panel, request logging while GroupBoxVIP is visible, and the OUI conversion.
''' </summary>
Public Class LicenceUpdateTests

    ''' <summary>
    ''' Licence file written by CREAR_FICHERO_LICENSE and read by LEER_FICHERO_LICENSE.
    ''' </summary>
    Private Const LicFile = "C:\Belvotia\Lorrevik\L\config\lic.dll"
    ''' <summary>
    ''' Executable whose last write time the version check turns into Z_VERSIONPROG.
    ''' </summary>
    Private Const ExeFile = "C:\Belvotia\Lorrevik\Lorrevik.exe"

    ''' <summary>The decoded parts of the request left in Z_LINK, keyed by their letter.</summary>
    Private Function RequestParts(link As String) As Dictionary(Of String, String)
        Dim parts As New Dictionary(Of String, String)
        ' Everything after "values=" (7 characters) is split on "__%__". Each part's first
        ' character is its key and the rest is decoded with DESENCRYPTACIO; a repeated letter
        ' keeps the last value.
        For Each part In link.Substring(link.IndexOf("values=") + 7).Split({"__%__"}, StringSplitOptions.None)
            parts(part.Substring(0, 1)) = ModulEncrypt.DESENCRYPTACIO(part.Substring(1))
        Next
        Return parts
    End Function

    ''' <summary>
    ''' Returns the form so a test can read a field straight off the answer.
    ''' </summary>
    Private Function Answer(form As FormPrincipal, line As String) As FormPrincipal
        form.ACTUALIZAR_INFO_RECIBIDA(line)
        Return form
    End Function

    <Fact>
    Public Sub Licence_Save_SendsEncodedRequest_AndLabelShowsPassword()
        Dim form = NewForm()
        form.Z_NAMEPC.Text = "PC-OFICINA"
        form.Z_IDPC.Text = "1234ABCD"
        form.Z_LICUSER.Text = "ana@example.com"
        form.Z_LICPASS.Text = "abcdefghij"
        Raise(form.O_GUARDARLIC)
        Assert.StartsWith("https://my.backupservice.example/send/info_send.php?values=U0", form.Z_LINK.Text)
        Dim parts = RequestParts(form.Z_LINK.Text)
        ' Four parts, in order: user, password, PC name and PC id.
        Assert.Equal({"U", "P", "N", "I"}, parts.Keys.ToArray())
        Assert.Equal({"ana@example.com", "abcdefghij", "PC-OFICINA", "1234ABCD"}, parts.Values.ToArray())
        ' Z_LISSINO becomes "1" and the button stays enabled.
        Assert.Equal("1", form.Z_LISSINO.Text)
        Assert.True(form.O_GUARDARLIC.Enabled)

        ' Label77 toggles the mask: ChrW(0) shows the password, and the next click restores "*".
        Raise(form.Label77)
        Assert.Equal(ChrW(0), form.Z_LICPASS.PasswordChar)
        Raise(form.Label77)
        Assert.Equal("*"c, form.Z_LICPASS.PasswordChar)
    End Sub

    <Fact>
    Public Sub Licence_Save_NeedsUserAndTenCharacterPassword()
        Dim form = NewForm()
        form.Z_LICUSER.Text = "ana@example.com"
        form.Z_LICPASS.Text = "abcdefghi"
        ' A nine-character password is refused, then an empty user; neither press builds a link or
        ' sets Z_LISSINO.
        Raise(form.O_GUARDARLIC)
        form.Z_LICUSER.Text = ""
        form.Z_LICPASS.Text = "abcdefghij"
        Raise(form.O_GUARDARLIC)
        Assert.Equal("", form.Z_LINK.Text)
        Assert.Equal("", form.Z_LISSINO.Text)
    End Sub

    <Fact>
    Public Sub Licence_NoFile_IsIncorrect_HidesUnlock_SendsNothing()
        ' Disposed here: a shown status strip left to the finalizer breaks Mono's exit.
        Using form = NewForm()
            form.Show()
            ' Made visible first so the call can be seen hiding it.
            form.P_DESBLOQUEAR.Visible = True
            form.LISTAR_ESPECIFICACIONES_LICENSE365()
            Assert.Equal("Licencia incorrecta", form.Z_LICENSE.Text)
            Assert.False(form.P_DESBLOQUEAR.Visible)
            Assert.Equal("", form.Z_LINK.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Licence_Answers_MarkTheLicence_AndXXXXAsksOnceMore()
        Dim form = NewForm()
        ' "N" marks the licence incorrect, while "S1" and "F1" mark it correct; an accepted value
        ' is kept in Z_ZLLLLL.
        Assert.Equal("*Licencia incorrecta.", Answer(form, "ZLLLLL;N;").L_LICENCIAASSIGNADA.Text)
        Assert.Equal("*Licencia correcta.", Answer(form, "ZLLLLL;S1;").L_LICENCIAASSIGNADA.Text)
        Assert.Equal("*Licencia correcta.", Answer(form, "ZLLLLL;F1;").L_LICENCIAASSIGNADA.Text)
        ' Not framed by ";" at both ends: ignored.
        Assert.Equal("F1", Answer(form, "ZLLLLL;N").Z_ZLLLLL.Text)

        form.Z_LICUSER.Text = "ana@example.com"
        ' With Z_ZLLLLL still "F1", XXXX builds a new request carrying the user and sets
        ' Z_CONNECXT to "1".
        Answer(form, "ZLLLLL;XXXX;")
        Assert.StartsWith("*Vuelva a guardar.", form.L_LICENCIAASSIGNADA.Text)
        Assert.Equal("ana@example.com", RequestParts(form.Z_LINK.Text)("U"))
        Assert.Equal("1", form.Z_CONNECXT.Text)
        form.Z_ZLLLLL.Text = ""
        ' Once Z_ZLLLLL is empty, the same answer marks the licence incorrect and resets
        ' Z_CONNECXT to "0".
        Assert.Equal("*Licencia incorrecta.", Answer(form, "ZLLLLL;XXXX;").L_LICENCIAASSIGNADA.Text)
        Assert.Equal("0", form.Z_CONNECXT.Text)
    End Sub

    <Fact>
    Public Sub LicenceFile_WrittenTwice_ReadsBackTheLastValues()
        Dim form = NewForm()
        form.Z_LICUSER.Text = "old@example.com"
        form.CREAR_FICHERO_LICENSE(LicFile)
        form.Z_LICUSER.Text = "ana@example.com"
        form.Z_LICPASS.Text = "abcdefghij"
        form.Z_ZLLLLL.Text = "S1"
        ' These answers fill Z_ZAAAAA and Z_VALIDAHASTA, as the read-back shows.
        Answer(form, "ZAAAAA;SSN;")
        Answer(form, "ZFFFFF;30;")
        form.CREAR_FICHERO_LICENSE(LicFile)
        Dim lines = File.ReadAllLines(LicFile)
        ' One line per box listed below, and the user is not stored as plain text. The second
        ' write replaces the first, so the old user does not come back.
        Assert.Equal(6, lines.Length)
        Assert.DoesNotContain(lines, Function(l) l.Contains("ana"))

        Dim boxes = {form.Z_LICUSER, form.Z_LICPASS, form.Z_ZLLLLL, form.Z_ZAAAAA, form.Z_VALIDAHASTA, form.Z_PUK}
        For Each box In boxes
            box.Text = ""
        Next
        form.LEER_FICHERO_LICENSE()
        ' An empty value is stored as "X".
        Assert.Equal({"ana@example.com", "abcdefghij", "S1", "SSN", "30", "X"}, boxes.Select(Function(b) b.Text).ToArray())
    End Sub

    <Fact>
    Public Sub OwnUpdate_VersionCheck_OlderOrUnaddressedVersionDownloadsNothing()
        Dim form = NewForm()
        form.Z_LICENSE.Text = "Licencia Premium"
        Raise(form.P_ACTUALIZAPROG)
        Assert.Equal("20010101", form.Z_VERSIONPROG.Text)
        Assert.Equal("https://www.updates-server.example/downloads/version", form.Z_LINK.Text)
        File.WriteAllText(ExeFile, "exe")
        File.SetLastWriteTime(ExeFile, New Date(2024, 3, 5))
        ' Once the executable exists, the version is its last write date written as year, month
        ' and day digits.
        form.VERIFICAR_VERSION_PROG()
        Assert.Equal("20240305", form.Z_VERSIONPROG.Text)

        ' A newer version with no updater address yet is left alone.
        Answer(form, "VERSIO;20991231;")
        Answer(form, "VERUPD;http://127.0.0.1:9/LorrevikUpdate.exe;")
        Answer(form, "VERURL;http://127.0.0.1:9/Lorrevik.exe;")
        Assert.Equal("http://127.0.0.1:9/LorrevikUpdate.exe", form.Z_URLUPDATE.Text)
        Assert.Equal("http://127.0.0.1:9/Lorrevik.exe", form.Z_URLDOWNLOAD.Text)
        ' Older and equal versions also download nothing; none of the three update files appears
        ' and the button stays enabled.
        Answer(form, "VERSIO;20240101;")
        Answer(form, "VERSIO;20240305;")
        For Each name In {"LorrevikUpdate.exe", "Lorrevik.sm", "update.bat"}
            Assert.False(File.Exists("C:\Belvotia\Lorrevik\" & name), name)
        Next
        Assert.True(form.P_ACTUALIZAPROG.Enabled)
    End Sub

    <Fact>
    Public Sub DeveloperMode_OnlyOnDevelopmentPc_VipLogsRequests_NoOuiFileReadsNothing()
        Dim form = NewForm()
        form.Show()
        Raise(form.O_LICENSE365)
        form.Z_NAMEPC.Text = "PC-OFICINA"
        ' Double-clicking PictureBox2 does not open the VIP panel for this PC name.
        Raise(form.PictureBox2, "DoubleClick")
        Assert.False(form.GroupBoxVIP.Visible)

        ' What the answer AXRAX does: with the VIP panel shown every request is logged.
        form.GroupBoxVIP.Visible = True
        form.VERIFICAR_VERSION_PROG()
        ' The version request's address goes into the day's "W" log.
        Assert.Contains("https://www.updates-server.example/downloads/version", DayLog("W"))

        ' Without oui.csv, no macs.txt is created.
        form.LEER_OUI()
        Assert.False(File.Exists("C:\Belvotia\Lorrevik\macs.txt"))

        ' AXRAXOUI keeps only the MA-L rows, and the program goes on afterwards.
        File.WriteAllLines("C:\Belvotia\Lorrevik\oui.csv", {"Registry,Assignment,Organization Name,Organization Address",
            "MA-L,00000C,Cisco Systems Inc,170 West Tasman Drive San Jose CA US 95134", "MA-M,1C8259A,Other Corp,Somewhere"})
        ' Only the MA-L row is kept. Its six hex digits become hyphen-separated pairs, written
        ' with the organisation name as one quoted tuple line.
        form.LEER_OUI()
        Assert.Equal({"(""2"",""00-00-0C"",""Cisco Systems Inc""),"}, File.ReadAllLines("C:\Belvotia\Lorrevik\macs.txt"))
        ' Disposed because the form was shown.
        form.Dispose()
    End Sub

End Class
