' Applies a weekly schedule of network restriction levels. On each call, VERIFICAR_FIREWALL finds
' the current half-hour slot in Grid_Hours and, when that slot has not been applied yet, passes
' its level from DEVOLVER_COLOR to CAMBIAR_FIREWALL. CAMBIAR_FIREWALL compares the adapter values
' held in a Grid_Redes row with the level's targets and writes netsh commands to a batch file only
' where they differ, then runs that file through LLAMAR_BATMAN_X. Levels 3 to 5 then call
' RESETEAR_HOSTS, which rebuilds the hosts file. ARGUMENTO_SEGURO screens form values and list
' entries before they are placed in command lines.
Imports System.IO

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Public Sub VERIFICAR_FIREWALL()
        ' Records the time of the latest check, including the checks that stop early.
        L_XDATA.Text = Date.Now
        Dim NOENTRAR
        NOENTRAR = 1

        ' Every network field must be filled in and the type must be MANUAL; if any test fails,
        ' NOENTRAR drops to 0 and nothing is changed.
        If C_NETWORKS.Text = "" Then NOENTRAR = 0
        If C_TIPO.Text = "" Then NOENTRAR = 0
        If Z_IP.Text = "" Then NOENTRAR = 0
        If Z_MASK.Text = "" Then NOENTRAR = 0
        If Z_GATEWAY.Text = "" Then NOENTRAR = 0
        If Z_DNS1.Text = "" Then NOENTRAR = 0
        If Z_DNS2.Text = "" Then NOENTRAR = 0
        If C_TIPO.Text <> "MANUAL" Then NOENTRAR = 0

        If O_ACTIVARFIREWALL.Checked = False Or NOENTRAR = 0 Then
            ' The timer is switched off instead of being left to repeat a check that cannot
            ' proceed.
            TimerFirewall.Enabled = False
            Exit Sub
        End If

        Z_ENCURS.Text = "Firewall..."

        Dim AHORA, HORA, MINUTO, DIA, HH30, COLOR, CELL, ABIERTO, ABIERTOANTERIOR, COLORACTUAL, NVGR

        HORA = Strings.Right("00" & Hour(TimeOfDay), 2)
        MINUTO = Strings.Right("00" & Minute(TimeOfDay), 2)
        DIA = Weekday(Date.Now, FirstDayOfWeek.Monday)
        If DIA = 0 Then DIA = 7

        ' Turns the two-digit minute string into a number. At 14:47, for example, HH30 is 47, so
        ' MINUTO becomes "30" and AHORA becomes "14H30".
        HH30 = (MINUTO * 100) / 100
        If HH30 < 30 Then MINUTO = "00"
        If HH30 >= 30 Then MINUTO = "30"
        AHORA = HORA & "H" & MINUTO

        COLOR = 0

        ' Column 0 of Grid_Hours holds the 96 half-hour labels. If AHORA matches none of them,
        ' COLOR stays 0 and the first row is used.
        For VOLTA = 0 To 95
            CELL = Grid_Hours.Item(0, VOLTA).Value
            If CELL = AHORA Then
                COLOR = VOLTA
                Exit For
            End If
        Next VOLTA

        ' Columns 1 to 7 are Monday to Sunday, because Weekday counts from Monday here. A
        ' Wednesday reads column 3.
        ABIERTO = Grid_Hours.Item(DIA, COLOR).Value
        If COLOR > 0 Then
            ABIERTOANTERIOR = Grid_Hours.Item(DIA, COLOR - 1).Value
        Else
            ABIERTOANTERIOR = ""
        End If

        ' A "." marks a slot as already applied, so later calls within the same half hour do
        ' nothing.
        If ABIERTO <> "." Then
            Grid_Hours.Item(DIA, COLOR).Value = "."
            Grid_Hours.Refresh()

            COLORACTUAL = 0
            COLORACTUAL = DEVOLVER_COLOR(DIA, COLOR)
            If COLOR > 0 Then
                NVGR = DEVOLVER_COLOR(DIA, COLOR - 1)
            Else
                ' Row 0 has no earlier slot. ABIERTOANTERIOR is then empty, so the test below
                ' fails and the level is always applied.
                NVGR = "10"
            End If

            ' If the previous slot had the same level and was already applied, the network is left
            ' alone. For example, a level 3 at 14H00 followed by a level 3 at 14H30 triggers no
            ' change at 14H30.
            If COLORACTUAL = NVGR And ABIERTOANTERIOR = "." Then
                Grid_Hours.Item(DIA, COLOR).Value = "."
            Else
                CAMBIAR_FIREWALL(COLORACTUAL)
            End If
        End If

        Z_ENCURS.Text = " "
    End Sub
    Public Sub CAMBIAR_FIREWALL(GLEVEL)
        Dim XEXE, XBAT, XXBAT, FLAGCAMBIO, XCMD
        XEXE = "T"
        XBAT = "change"

        XXBAT = "C:\Belvotia\Lorrevik\" & XBAT & ".bat"

        ' The batch file is deleted before any command for this call is written to it.
        If File.Exists(XXBAT) Then Kill(XXBAT)

        List_Comandos.Items.Clear()

        Dim ID

        Dim LIP, LMASK, LGATE, LDNS1, LDNS2
        ' The returned value selects the Grid_Redes row that holds the current settings. A value
        ' of 99 leaves every current value empty, so each comparison below counts as a difference.
        ID = LEER_FICHERO_IPCONFIG()

        LIP = ""
        LMASK = ""
        LGATE = ""
        LDNS1 = ""
        LDNS2 = ""

        If ID <> 99 Then
            LIP = Grid_Redes.Item(4, ID).Value
            LMASK = Grid_Redes.Item(5, ID).Value
            LGATE = Grid_Redes.Item(6, ID).Value
            LDNS1 = Grid_Redes.Item(7, ID).Value
            LDNS2 = Grid_Redes.Item(8, ID).Value
        End If



        ' Level 0 matches none of the branches below, and this call happens before the argument
        ' check.
        If GLEVEL = 0 Then ALERTAMAXIMASHUTDOWN("F")

        ' If any network field contains a character that cmd treats specially, the method stops
        ' before any command is built.
        If Not ARGUMENTO_SEGURO(C_NETWORKS.Text) Or Not ARGUMENTO_SEGURO(Z_IP.Text) Or Not ARGUMENTO_SEGURO(Z_MASK.Text) Or Not ARGUMENTO_SEGURO(Z_GATEWAY.Text) Or Not ARGUMENTO_SEGURO(Z_DNS1.Text) Or Not ARGUMENTO_SEGURO(Z_DNS2.Text) Then Exit Sub
        '------------------------------------
        If GLEVEL = 1 Then
            ' Level 1 sets a fixed address, mask and gateway, whatever the form holds.
            FLAGCAMBIO = 0 : If LIP <> "1.1.1.1" Then FLAGCAMBIO = 1 'colores Azul, Verde, Amarillo
            If LMASK <> "255.255.255.0" Then FLAGCAMBIO = 1
            If LGATE <> "1.1.1.1" Then FLAGCAMBIO = 1
            If FLAGCAMBIO = 1 Then
                XCMD = "netsh interface ipv4 set address name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " static 1.1.1.1 mask=255.255.255.0 gateway=1.1.1.1"
                CREAR_BAT(XXBAT, XCMD)
                LLAMAR_BATMAN_X(XEXE, XBAT)
            End If
        End If
        '-----------------------------------
        If GLEVEL = 2 Then
            FLAGCAMBIO = 0 : If LIP <> Z_IP.Text Then FLAGCAMBIO = 1 'Naranja
            If LMASK <> Z_MASK.Text Then FLAGCAMBIO = 1
            ' Level 2 uses the form's own IP as the gateway, so the comparison is made against
            ' Z_IP and not Z_GATEWAY.
            If LGATE <> Z_IP.Text Then FLAGCAMBIO = 1
            If FLAGCAMBIO = 1 Then
                XCMD = "netsh interface ipv4 set address name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " static " & Z_IP.Text & " mask=" & Z_MASK.Text & " gateway=" & Z_IP.Text & ""
                CREAR_BAT(XXBAT, XCMD)
                LLAMAR_BATMAN_X(XEXE, XBAT)
            End If
        End If
        '-----------------------------------
        If GLEVEL = 3 Then
            FLAGCAMBIO = 0 : If LIP <> Z_IP.Text Then FLAGCAMBIO = 1 'Rojo
            If LMASK <> Z_MASK.Text Then FLAGCAMBIO = 1
            If LGATE <> Z_GATEWAY.Text Then FLAGCAMBIO = 1
            If FLAGCAMBIO = 1 Then
                XCMD = "netsh interface ipv4 set address name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " static " & Z_IP.Text & " mask=" & Z_MASK.Text & " gateway=" & Z_GATEWAY.Text & ""
                CREAR_BAT(XXBAT, XCMD)
                LLAMAR_BATMAN_X(XEXE, XBAT)
            End If

            ' The two DNS commands go into the same batch and run in one call: the first replaces
            ' the primary server, and the second adds the secondary server at index 2.
            FLAGCAMBIO = 0 : If LDNS1 <> Z_DNS1.Text Then FLAGCAMBIO = 1 'Rojo
            If LDNS2 <> Z_DNS2.Text Then FLAGCAMBIO = 1
            If FLAGCAMBIO = 1 Then
                XCMD = "netsh interface ipv4 set dns name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " static " & Z_DNS1.Text & " validate=no"
                CREAR_BAT(XXBAT, XCMD)

                XCMD = "netsh interface ipv4 add dns name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " " & Z_DNS2.Text & " index=2 validate=no"
                CREAR_BAT(XXBAT, XCMD)

                LLAMAR_BATMAN_X(XEXE, XBAT)
            End If


            ' With "R", the hosts file is rebuilt from List_perso. Level 5 passes "L" instead.
            RESETEAR_HOSTS(XXBAT, XEXE, XBAT, "R")
        End If
        '-----------------------------------
        If GLEVEL = 4 Then
            FLAGCAMBIO = 0 : If LIP <> Z_IP.Text Then FLAGCAMBIO = 1 'Rojo
            If LMASK <> Z_MASK.Text Then FLAGCAMBIO = 1
            If LGATE <> Z_GATEWAY.Text Then FLAGCAMBIO = 1
            If FLAGCAMBIO = 1 Then
                XCMD = "netsh interface ipv4 set address name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " static " & Z_IP.Text & " mask=" & Z_MASK.Text & " gateway=" & Z_GATEWAY.Text & ""
                CREAR_BAT(XXBAT, XCMD)
                LLAMAR_BATMAN_X(XEXE, XBAT)
            End If


            ' Level 4 takes its address from the form but always sets this fixed DNS pair,
            ' ignoring Z_DNS1 and Z_DNS2.
            FLAGCAMBIO = 0 : If LDNS1 <> "1.1.1.3" Then FLAGCAMBIO = 1 'Rojo
            If LDNS2 <> "1.0.0.3" Then FLAGCAMBIO = 1
            If FLAGCAMBIO = 1 Then

                XCMD = "netsh interface ipv4 set dns name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " static 1.1.1.3 validate=no"
                CREAR_BAT(XXBAT, XCMD)

                XCMD = "netsh interface ipv4 add dns name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " 1.0.0.3 index=2 validate=no"
                CREAR_BAT(XXBAT, XCMD)

                LLAMAR_BATMAN_X(XEXE, XBAT)
            End If

            RESETEAR_HOSTS(XXBAT, XEXE, XBAT, "R")
        End If

        If GLEVEL = 5 Then
            FLAGCAMBIO = 0 : If LIP <> Z_IP.Text Then FLAGCAMBIO = 1 'Rojo
            If LMASK <> Z_MASK.Text Then FLAGCAMBIO = 1
            If LGATE <> Z_GATEWAY.Text Then FLAGCAMBIO = 1
            If FLAGCAMBIO = 1 Then
                XCMD = "netsh interface ipv4 set address name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " static " & Z_IP.Text & " mask=" & Z_MASK.Text & " gateway=" & Z_GATEWAY.Text & ""
                CREAR_BAT(XXBAT, XCMD)
                LLAMAR_BATMAN_X(XEXE, XBAT)
            End If

            FLAGCAMBIO = 0 : If LDNS1 <> Z_DNS1.Text Then FLAGCAMBIO = 1 'Rojo
            If LDNS2 <> Z_DNS2.Text Then FLAGCAMBIO = 1
            If FLAGCAMBIO = 1 Then
                XCMD = "netsh interface ipv4 set dns name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " static " & Z_DNS1.Text & " validate=no"
                CREAR_BAT(XXBAT, XCMD)

                XCMD = "netsh interface ipv4 add dns name=" & ControlChars.Quote & C_NETWORKS.Text & ControlChars.Quote & " " & Z_DNS2.Text & " index=2 validate=no"
                CREAR_BAT(XXBAT, XCMD)

                LLAMAR_BATMAN_X(XEXE, XBAT)
            End If

            RESETEAR_HOSTS(XXBAT, XEXE, XBAT, "L")
        End If

    End Sub
    ''' <summary>
    ''' PROG is the batch path. CARPET and EXTENSION are passed unchanged as the two arguments of
    ''' LLAMAR_BATMAN_X. TIPUS selects how the hosts file is rebuilt.
    ''' </summary>
    Public Sub RESETEAR_HOSTS(PROG, CARPET, EXTENSION, TIPUS)
        If File.Exists(PROG) Then Kill(PROG)

        Dim HOWMANY, XCMD
        HOWMANY = List_perso.Items.Count
        ' An empty List_perso renames clock365.bat to its _copy name, and a non-empty list renames
        ' it back. Each rename runs only when its source file exists.
        If HOWMANY = 0 Then

            If File.Exists("C:\Belvotia\Lorrevik\clock365.bat") Then
                XCMD = "rename C:\Belvotia\Lorrevik\clock365.bat clock365_copy.bat"
                CREAR_BAT(PROG, XCMD)
                LLAMAR_BATMAN_X(CARPET, EXTENSION)
            End If
        Else
            If File.Exists("C:\Belvotia\Lorrevik\clock365_copy.bat") Then
                XCMD = "rename C:\Belvotia\Lorrevik\clock365_copy.bat clock365.bat"
                CREAR_BAT(PROG, XCMD)
                LLAMAR_BATMAN_X(CARPET, EXTENSION)
            End If
        End If

        ' The rename batch is removed so that the hosts commands start from a new file.
        If File.Exists(PROG) Then Kill(PROG)

        Dim XHOST, FICHEIRO
        XHOST = "C:\Windows\System32\drivers\etc\hosts365"
        FICHEIRO = XHOST
        ' With no hosts365 yet, the batch first copies the hosts file there, before the lines
        ' below overwrite it.
        If Not File.Exists(FICHEIRO) Then
            List_Comandos.Items.Clear()
            XCMD = "xcopy C:\Windows\System32\drivers\etc\hosts C:\Windows\System32\drivers\etc\hosts365 /y" : CREAR_BAT(PROG, XCMD)
            XCMD = "mkdir C:\Windows\System32\drivers\etc\hosts\s365\" : CREAR_BAT(PROG, XCMD)
        End If

        If TIPUS = "L" Then
            List_Comandos.Items.Clear()
            ' The first echo uses > and so replaces the hosts file; every later line uses >> and
            ' appends.
            XCMD = "@echo 127.0.0.1       localhost > C:\Windows\System32\drivers\etc\hosts"
            CREAR_BAT(PROG, XCMD)
            XCMD = "@echo 127.0.0.1       bloqueo.example >> C:\Windows\System32\drivers\etc\hosts"
            CREAR_BAT(PROG, XCMD)
            LLAMAR_BATMAN_X(CARPET, EXTENSION)
        End If

        If TIPUS = "R" Then
            List_Comandos.Items.Clear()
            XCMD = "@echo 127.0.0.1       localhost > C:\Windows\System32\drivers\etc\hosts"
            CREAR_BAT(PROG, XCMD)

            HOWMANY = List_perso.Items.Count

            Dim LPERSUGERENCIAS, L2

            For L2 = 0 To HOWMANY - 1
                If List_perso.Items(L2) <> "" And ARGUMENTO_SEGURO(List_perso.Items(L2)) Then
                    LPERSUGERENCIAS = List_perso.Items(L2)
                    XCMD = "@echo 127.0.0.1       " & LPERSUGERENCIAS & " >> C:\Windows\System32\drivers\etc\hosts"
                    CREAR_BAT(PROG, XCMD)
                End If
            Next

            LLAMAR_BATMAN_X(CARPET, EXTENSION)
        End If

    End Sub
    ''' <summary>
    ''' Returns False when VALOR contains a double quote, %, &amp;, |, &lt;, &gt;, ^ or a line
    ''' break, all of which would alter a cmd line. "Wi-Fi" gives True, while "a&amp;b" gives False.
    ''' Nothing counts as passing.
    ''' </summary>
    Private Function ARGUMENTO_SEGURO(VALOR As String) As Boolean
        If VALOR Is Nothing Then Return True
        Return VALOR.IndexOfAny(New Char() {""""c, "%"c, "&"c, "|"c, "<"c, ">"c, "^"c, ControlChars.Cr, ControlChars.Lf}) < 0
    End Function
End Class
