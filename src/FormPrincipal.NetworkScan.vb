Imports System.IO

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the host grid. TIPUSSCAN "R" traces only hosts already in the ARP list. Otherwise
    ''' whole subnets of this machine's first two octets are swept: TIPOSCAN 1 sweeps one, above 1
    ''' sweeps that many, and 0 or less sweeps from the lowest prefix found to the highest.
    ''' </summary>
    Public Sub CREAR_ESQUEMA_RED(ByVal TIPOSCAN As Integer, ByVal TIPUSSCAN As String)
        ' Any failing step is skipped and the scan carries on, so a missing output file or a bad
        ' grid index does not stop the run.
        On Error Resume Next
        If Z_IP.Text = "" Then
            Exit Sub
        End If

        If C_NETWORKS.Text = "" Then
            Exit Sub
        End If
        Dim Xtim As DateTime = Date.Now

        ' Zero-padding through Right: "00" & 7 gives "007", and its last two characters are "07".
        L_RDAT00.Text = Year(Xtim) & "-" & Strings.Right("00" & Month(Xtim), 2) & "-" & Strings.Right("00" & DateAndTime.Day(Xtim), 2)
        L_RHOR00.Text = Strings.Right("00" & Hour(Xtim), 2) & ":" & Strings.Right("00" & Minute(Xtim), 2) & ":" & Strings.Right("00" & Second(Xtim), 2)

        Grid_ips.Top = Grid_Hours.Top
        Grid_ips.Left = Grid_Hours.Left
        Grid_ips.Height = Grid_Hours.Height
        Grid_ips.Width = Grid_Hours.Width
        Grid_ips.Visible = True
        Grid_ips.Refresh()
        ListBoxIP.Items.Clear()
        Dim XID As Object
        Dim RED As Object
        Dim PUERTA As Object
        Dim IP_MIN As Object
        Dim IP_MAX As Object
        Dim IP As Object
        Dim r As Object
        Dim NUM As Object
        Dim TELNET As Object
        Dim PORT As Object
        Dim MASCARA As Object
        Dim IP_BASE As Object
        Dim PREF As Object
        Dim BASE As Object
        Dim ID_IP As Object
        Dim iii As Object
        Dim MACHINE_NUMBER As Object
        Dim i As Object
        Dim ITERAR As Object
        'RED
        XID = InStrRev(Z_IP.Text, ".")
        RED = Mid(Z_IP.Text, 1, XID - 1)

        IP_MIN = RED
        IP_MAX = RED

        Z_MYMAC.Text = ""
        PUERTA = "R"
        ' Old outputs are deleted first so that results from an earlier scan are never read.
        CONSOLA("del /F C:\Belvotia\Lorrevik\R\bat\*.dll")
        CONSOLA("del /F C:\Belvotia\Lorrevik\R\bat\*.txt")
        CONSOLA("del /F C:\Belvotia\Lorrevik\R\bat\*.bat")
        Threading.Thread.Sleep(5000)
        TELNET = "C:\Belvotia\Lorrevik\R\bat\arpini.dll"
        CONSOLA("arp -a > " & TELNET)

        PORT = "C:\Belvotia\Lorrevik\R\bat\macini.dll"
        ' Quotes and % are removed from the adapter name so they cannot close the quoted find
        ' argument or be expanded by cmd as a variable.
        CONSOLA("getmac /fo table /v | find """ & Replace(Replace(C_NETWORKS.Text, """", ""), "%", "") & """ > " & PORT)
        ' The files are only read if they exist after this fixed wait; otherwise that read is
        ' skipped.
        Threading.Thread.Sleep(5000)
        If File.Exists(PORT) = True Then
            LEER_FICHERO_MYMAC(PORT)
        End If
        If File.Exists(TELNET) = True Then
            LEER_FICHERO_ARP(TELNET)
        End If

        If TIPUSSCAN = "R" Then
            MACHINE_NUMBER = ListBoxIP.Items.Count
            COLUMNAS_GRIDIPS(MACHINE_NUMBER)
            For i = 0 To MACHINE_NUMBER - 1
                ' The first 15 characters of each list entry hold the padded IP.
                ID_IP = Mid(ListBoxIP.Items(i), 1, 15)
                IP = RTrim(LTrim(ID_IP))
                PUERTA = "R"
                MASCARA = "ping_" & IP
                IP_BASE = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".bat"
                PREF = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".txt"
                If File.Exists(IP_BASE) = True Then
                    Kill(IP_BASE)
                End If
                If File.Exists(PREF) = True Then
                    Kill(PREF)
                End If
                PUERTA = "R"
                MASCARA = "tracer_" & IP
                IP_BASE = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".bat"
                PREF = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".txt"
                If File.Exists(IP_BASE) = True Then
                    Kill(IP_BASE)
                End If
                If File.Exists(PREF) = True Then
                    Kill(PREF)
                End If
                ' -h 2 caps each trace at two hops to keep the run short.
                ModulFolders.CREAR_BAT(IP_BASE, "tracert -h 2 " & IP & " > " & PREF)
                ModulFolders.LLAMAR_BATMAN_X_CLASSIC(PUERTA, MASCARA)
                Grid_ips.Item(0, i).Value = IP
                Grid_ips.Item(4, i).Value = "..."
                Grid_ips.Update()
                Grid_ips.Refresh()
            Next
            Threading.Thread.Sleep(10000)
        Else
            'Tengo la IP  mas la IP
            ' recogida la IP + MACHINE_NUMBER
            ListBoxIPMask.Items.Clear()
            MACHINE_NUMBER = ListBoxIP.Items.Count
            If MACHINE_NUMBER = 0 Then
            Else
                For i = 0 To MACHINE_NUMBER - 1
                    ' Collects each distinct three-octet prefix once, in the order first seen.
                    ' SALIR skips the Add for duplicates.
                    ID_IP = LTrim(RTrim(Mid(ListBoxIP.Items(i), 1, 15)))
                    ListBoxIPMask.Refresh()
                    XID = InStrRev(ID_IP, ".")
                    MASCARA = Mid(ID_IP, 1, XID - 1)
                    ' Only prefixes in this machine's first two octets can be swept.
                    If Mid(MASCARA, 1, InStrRev(MASCARA, ".")) <> Mid(RED, 1, InStrRev(RED, ".")) Then GoTo SALIR
                    NUM = ListBoxIPMask.Items.Count
                    If NUM = 0 Then
                    Else
                        For r = 0 To NUM - 1
                            If ListBoxIPMask.Items(r) = MASCARA Then
                                GoTo SALIR
                            End If
                        Next
                    End If
                    ListBoxIPMask.Items.Add(MASCARA)
SALIR:
                Next
            End If

            ' With no prefixes, IP_MIN and IP_MAX stay equal to this machine's own prefix, so only
            ' its own subnet is swept.
            NUM = ListBoxIPMask.Items.Count
            If NUM > 0 Then
                ' First and last in list order. For TIPOSCAN 0 or less, the loop below widens them
                ' to the lowest and the highest.
                IP_MIN = ListBoxIPMask.Items.Item(0)
                IP_MAX = ListBoxIPMask.Items.Item(NUM - 1)
            End If

            XID = InStrRev(RED, ".")
            ' Keeps the first two octets, e.g. "192.168".
            RED = Mid(RED, 1, XID - 1)

            XID = InStrRev(IP_MIN, ".")
            IP_MIN = Mid(IP_MIN, XID + 1, Len(IP_MIN) - XID)
            ' Turns the third-octet text into a number, so "1" becomes 1.
            IP_MIN = IP_MIN * 100 / 100

            XID = InStrRev(IP_MAX, ".")
            IP_MAX = Mid(IP_MAX, XID + 1, Len(IP_MAX) - XID)
            IP_MAX = IP_MAX * 100 / 100
            If TIPOSCAN < 1 Then
                For r = 0 To NUM - 1
                    BASE = ListBoxIPMask.Items.Item(r)
                    BASE = Mid(BASE, InStrRev(BASE, ".") + 1) * 100 / 100
                    If BASE < IP_MIN Then IP_MIN = BASE
                    If BASE > IP_MAX Then IP_MAX = BASE
                Next
            End If

            If TIPOSCAN = 1 Then
                IP_MAX = IP_MIN
            End If
            If TIPOSCAN > 1 Then
                IP_MAX = IP_MIN + TIPOSCAN - 1
                If IP_MAX > 255 Then
                    IP_MAX = 255
                End If
            End If

            NUM = (IP_MAX - IP_MIN) + 1
            ' 255 rows for each subnet, so 2 subnets give 510 rows. Host ii of the n-th subnet
            ' goes to row ii + n*255.
            COLUMNAS_GRIDIPS(255 * NUM)
            ITERAR = 0
            For IP = IP_MIN To IP_MAX
                BASE = RED & "." & IP
                For ii As Integer = 0 To 254
                    iii = ii + ITERAR * 255
                    ID_IP = BASE & "." & ii
                    PUERTA = "R"
                    MASCARA = "ping_" & ID_IP
                    IP_BASE = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".bat"
                    PREF = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".txt"
                    If File.Exists(IP_BASE) = True Then
                        Kill(IP_BASE)
                    End If
                    If File.Exists(PREF) = True Then
                        Kill(PREF)
                    End If
                    PUERTA = "R"
                    MASCARA = "tracer_" & ID_IP
                    IP_BASE = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".bat"
                    PREF = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".txt"
                    If File.Exists(IP_BASE) = True Then
                        Kill(IP_BASE)
                    End If
                    If File.Exists(PREF) = True Then
                        Kill(PREF)
                    End If
                    ModulFolders.CREAR_BAT(IP_BASE, "tracert -h 2 " & ID_IP & " > " & PREF)
                    ModulFolders.LLAMAR_BATMAN_X_CLASSIC(PUERTA, MASCARA)
                    Grid_ips.Item(0, iii).Value = ID_IP
                    Grid_ips.Item(4, iii).Value = "..."
                    Grid_ips.Update()
                    Grid_ips.Refresh()
                Next
                Threading.Thread.Sleep(10000)
                ITERAR = ITERAR + 1
            Next
        End If
        IP_BASE = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365a.bat"

        ' ARP is read again after the traces so that hosts reached by them are added.
        TELNET = "C:\Belvotia\Lorrevik\R\bat\123arp.dll"
        CONSOLA("arp -a > " & TELNET)
        Threading.Thread.Sleep(10000)
        If File.Exists(TELNET) = True Then
            LEER_FICHERO_ARP(TELNET)
        End If

        Dim NUM_CUR As Object
        Dim KS As Object
        Dim LIMIT As Object
        Dim PREF1 As Object
        MACHINE_NUMBER = ListBoxIP.Items.Count
        If MACHINE_NUMBER = 0 Then
        Else
            LIMIT = Grid_ips.Rows.Count

            For i = 0 To MACHINE_NUMBER - 1
                NUM_CUR = -1
                ID_IP = LTrim(RTrim(Mid(ListBoxIP.Items(i), 1, 15)))
                ' The MAC starts at column 18 and is 17 characters long, as in aa-bb-cc-dd-ee-ff.
                PREF1 = LTrim(RTrim(Mid(ListBoxIP.Items(i), 18, 17)))
                For KS = 0 To LIMIT - 1
                    If Grid_ips.Item(0, KS).Value = ID_IP Then
                        Grid_ips.Item(2, KS).Value = PREF1
                        Grid_ips.Item(4, KS).Value = "Ok"
                        ' NUM_CUR stays -1 when no grid row has this IP.
                        NUM_CUR = KS
                        Exit For
                    End If
                Next
                PUERTA = "R"
                MASCARA = "tracer_" & ID_IP
                PREF = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".txt"
                LEER_FICHERO_TRACER(i, ID_IP, PREF, NUM_CUR)
                PUERTA = "R"
                MASCARA = "ping_" & ID_IP
                PREF = "C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".txt"
            Next
        End If
        Threading.Thread.Sleep(1000)
        LIMIT = Grid_ips.Rows.Count
        If LIMIT > 0 Then
            ' Goes backwards so that removing a row does not shift rows not yet checked. Rows
            ' still at "..." never showed up in ARP.
            For KS = LIMIT - 1 To 0 Step -1
                If Grid_ips.Item(4, KS).Value = "..." Then
                    Grid_ips.Rows.RemoveAt(KS)
                End If
            Next
        End If
        Grid_ips.Refresh()
        CREAR_FICHERO_ACTUALIZACION_WEB()
        TimerUpdateInfo.Enabled = True

        CONSOLA("del /F C:\Belvotia\Lorrevik\R\bat\*.dll")
        CONSOLA("del /F C:\Belvotia\Lorrevik\R\bat\*.txt")
        CONSOLA("del /F C:\Belvotia\Lorrevik\R\bat\*.bat")

    End Sub

End Class
