' Turns the form's background timers on or off from its options, and loads several local text
' files into the network and firewall controls. Firewall start-up reads the half-hour schedule
' into Grid_Hours, then fills C_NETWORKS with connected adapter names. The adapter-detail parser
' depends on those names to decide which blocks to keep. COLUMNAS_GRIDTIMES must rebuild
' Grid_Hours before ESTABLECER_VALOR_CASILLA colours its cells. Each reader shares the status
' label and progress bar, blanking the label and filling the bar when it finishes.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Net

Partial Public Class FormPrincipal
    Inherits Form

    ''' <summary>
    ''' ACTIVAR is untyped: 0 stops all seven timers, and any other value starts only those whose
    ''' option is set. TimerAlertas and TimerComandos are switched off here but never switched on.
    ''' </summary>
    Public Sub ACTIVAR_DESACTIVAR_RELOJES(ByVal ACTIVAR)

        If ACTIVAR = 0 Then
            TimerBackup.Enabled = False
            TimerCrypto.Enabled = False
            TimerFirewall.Enabled = False
            TimerUpdateInfo.Enabled = False
            TimerCanvis.Enabled = False
            TimerAlertas.Enabled = False
            TimerComandos.Enabled = False
        Else
            If O_ACTIVARBACKUP.Checked = True Then
                ' 50000 ms, so a backup tick every 50 seconds.
                TimerBackup.Interval = 50000
                TimerBackup.Enabled = True
            End If

            ' The checks for empty text and "0" run before CDbl, which raises an exception for
            ' text it cannot read as a number.
            If C_MINUTECRYPTO.Text <> "" And C_MINUTECRYPTO.Text <> "0" And O_ACTIVARKRYPTO.Checked Then
                ' Multiplying by 100 and dividing by 100 leaves the value as it was. For example
                ' "5" gives 5, so the interval is 5 × 60000 = 300000 ms.
                Dim MM = CDbl(C_MINUTECRYPTO.Text) * 100 / 100
                If MM > 0 Then
                    TimerCrypto.Interval = MM * 60000
                    If O_ACTIVARKRYPTO.Checked = True Then
                        TimerCrypto.Enabled = True
                    End If
                End If
            End If


            If O_ACTIVARFIREWALL.Checked = True Then
                ' 55000 ms, so firewall checks run every 55 seconds.
                TimerFirewall.Interval = 55000
                TimerFirewall.Enabled = True
            End If

            ' Any label text other than this exact string starts both timers: updates every 10 s,
            ' changes every 600000 ms.
            If Z_LICENSE.Text <> "Licencia GRATUITA" Then
                TimerUpdateInfo.Interval = 10000
                TimerUpdateInfo.Enabled = True
                TimerCanvis.Interval = 10 * 60 * 1000 ' Each 10 Min
                TimerCanvis.Enabled = True

            End If

        End If

    End Sub

    Public Sub LISTAR_ESPECIFICACIONES_ANTIRAMSON()
        ' The configuration file is read before the folder list.
        LEER_FICHERO_KRYPTO_CONFIG()
        LEER_FICHERO_KRYPTO_CARPETES()

    End Sub

    Public Sub LISTAR_ESPECIFICACIONES_FIREWALL365()
        ' If one reader fails, execution resumes at the next call, so the later readers still run.
        ' XNETSH must run before IPCONFIG because it fills the C_NETWORKS names that IPCONFIG
        ' matches against.
        On Error Resume Next

        LEER_FICHERO_FIREWALL()
        LEER_FICHERO_XNETSH()
        LEER_FICHERO_FIREWALL_IP()
        LEER_FICHERO_FIREWALLHOSTS()
        LEER_FICHERO_IPCONFIG()
        ' Setting the normal text colour to the selection text colour makes cell text look the
        ' same whether or not a cell is selected.
        Grid_Hours.DefaultCellStyle.ForeColor = Grid_Hours.DefaultCellStyle.SelectionForeColor

    End Sub

    Private Sub L_IPCONFIG_Click(sender As Object, e As EventArgs) Handles L_IPCONFIG.Click

        ' Each time the grid is shown, the adapter data is re-read so it is current.
        If Grid_Redes.Visible = False Then
            Grid_Redes.Visible = True
            Grid_Redes.Refresh()
            LEER_FICHERO_IPCONFIG()
        Else
            Grid_Redes.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Returns 99 when no adapter row was built. Otherwise it returns the row index it picked,
    ''' which is the first row with a gateway, or row 0 if none has one.
    ''' </summary>
    Function LEER_FICHERO_IPCONFIG()
        Dim CONTAR_NETWORKS = 0
        ' The flag is taken before parsing, because later in this function C_NETWORKS.Text may be
        ' filled in.
        If C_NETWORKS.Text = "" Then CONTAR_NETWORKS = 1 ' No hay network seleccionada, leer todo el contenido
        LLAMAR_BATMAN_X("F", "")

        ' Grid_Redes is given Grid_Hours' exact position and size, so it covers the schedule grid
        ' while visible.
        Grid_Redes.Top = Grid_Hours.Top
        Grid_Redes.Left = Grid_Hours.Left
        Grid_Redes.Height = Grid_Hours.Height
        Grid_Redes.Width = Grid_Hours.Width

        Dim CFILE = "C:\Belvotia\Lorrevik\F\bat\11ip.dll"
        Dim XNETWORK
        Dim A_NETWORK
        Dim B_DESCRIPCION
        Dim C_DESCRIPCION
        Dim D_DESCRIPCION
        Dim E_DESCRIPCION
        Dim F_DESCRIPCION
        Dim G_DESCRIPCION
        Dim H_DESCRIPCION
        Dim I_DESCRIPCION
        Dim J_DESCRIPCION
        Dim GRAB_TRUE
        Dim IVALD

        ToolStripStatusLabel1.Text = "Networks..."
        ToolStripProgressBar1.Value = 0
        StatusStrip1.Refresh()

        Dim myfile3 As System.IO.StreamReader
        Dim CTRF As Integer
        CTRF = 0
        A_NETWORK = ""
        B_DESCRIPCION = ""
        C_DESCRIPCION = ""
        D_DESCRIPCION = ""
        E_DESCRIPCION = ""
        F_DESCRIPCION = ""
        G_DESCRIPCION = ""
        H_DESCRIPCION = ""
        I_DESCRIPCION = ""
        J_DESCRIPCION = ""
        GRAB_TRUE = 0
        ' With no known adapter names nothing can match, so the function skips to Final2 and
        ' returns 99, just as it does when the file is missing.
        IVALD = C_NETWORKS.Items.Count

        Grid_Redes.Rows.Clear()

        If System.IO.File.Exists(CFILE) = False Then GoTo Final2
        If IVALD = 0 Then GoTo Final2

        myfile3 = New System.IO.StreamReader(CFILE) '...leemos el fichero

Inici3:

        Try

            Do
                CFILE = myfile3.ReadLine()

                ' In VB, Nothing at end of file compares equal to "". It therefore also jumps
                ' straight to the loop test, which ends the loop.
                If CFILE = "" Then GoTo Proseguir3
                If Len(CFILE) < 3 Then GoTo Proseguir3

                If CFILE Is Nothing Then
                    CTRF = CTRF - 1
                End If

                ' A line that does not start with three spaces is an adapter header. It is kept
                ' when it contains any name from C_NETWORKS as a substring, and the first listed
                ' match wins. For example, with "Wi-Fi" listed before "Wi-Fi 2", a "Wi-Fi 2"
                ' header is recorded as "Wi-Fi". A header with no match turns capture off, so that
                ' adapter's detail lines are ignored.
                If Mid(CFILE, 1, 3) <> "   " Then
                    For J = 0 To IVALD - 1
                        XNETWORK = C_NETWORKS.Items.Item(J)
                        Dim N_POS = InStr(CFILE, XNETWORK)
                        If N_POS > 0 Then
                            A_NETWORK = XNETWORK
                            GRAB_TRUE = 1
                            B_DESCRIPCION = "Ok"
                            GoTo Proseguir3
                        End If
                    Next
                    GRAB_TRUE = 0
                Else
                    If GRAB_TRUE = 0 Then GoTo Proseguir3
                    ' A line indented ten spaces has no label and continues the previous value. It
                    ' is stored as the second DNS entry, and the last such line in a block is the
                    ' one kept.
                    If Mid(CFILE, 1, 10) = "          " Then
                        CFILE = LTrim(RTrim(CFILE))
                        I_DESCRIPCION = CFILE
                    Else

                        CFILE = LTrim(RTrim(CFILE))
                        Dim N_POS = InStr(CFILE, ":")
                        N_POS = N_POS + 1
                        Dim NLEN = Len(CFILE)
                        Dim nDIFF = NLEN - N_POS
                        If nDIFF < 1 Then GoTo Proseguir3
                        Dim NNEW = Mid(CFILE, N_POS + 1, nDIFF)

                        ' Drops the last 11 characters, which is the length of "(Preferido)" with
                        ' its parentheses.
                        If InStr(NNEW, "Preferido") > 0 Then
                            NNEW = Strings.Left(NNEW, Len(NNEW) - 11)
                        End If

                        ' Fields are recognised by label text at fixed character offsets, so any
                        ' change in label spelling or spacing leaves that column empty.
                        If Mid(CFILE, 1, 9) = "Descripci" Then C_DESCRIPCION = NNEW
                        If Mid(CFILE, 1, 15) = "DHCP habilitado" Then D_DESCRIPCION = NNEW
                        If Mid(CFILE, 11, 4) = "IPv4" Then E_DESCRIPCION = NNEW
                        If Mid(CFILE, 12, 6) = "subred" Then F_DESCRIPCION = NNEW
                        If Mid(CFILE, 1, 16) = "Puerta de enlace" Then G_DESCRIPCION = NNEW
                        If Mid(CFILE, 13, 4) = "sica" Then J_DESCRIPCION = NNEW
                        If Mid(CFILE, 1, 14) = "Servidores DNS" Then H_DESCRIPCION = NNEW
                        ' This label ends an adapter block. The collected values become grid row
                        ' CTRF-1, and then every field and the capture flag are reset for the next
                        ' block.
                        If Mid(CFILE, 1, 20) = "NetBIOS sobre TCP/IP" Then

                            CTRF = CTRF + 1
                            Grid_Redes.Rows.Add(1)
                            Dim XD = CTRF - 1
                            Grid_Redes.Item(0, XD).Value = A_NETWORK
                            Grid_Redes.Item(1, XD).Value = B_DESCRIPCION
                            Grid_Redes.Item(2, XD).Value = C_DESCRIPCION
                            Grid_Redes.Item(3, XD).Value = D_DESCRIPCION
                            Grid_Redes.Item(4, XD).Value = E_DESCRIPCION
                            Grid_Redes.Item(5, XD).Value = F_DESCRIPCION
                            Grid_Redes.Item(6, XD).Value = G_DESCRIPCION
                            Grid_Redes.Item(7, XD).Value = H_DESCRIPCION
                            Grid_Redes.Item(8, XD).Value = I_DESCRIPCION
                            Grid_Redes.Item(9, XD).Value = J_DESCRIPCION

                            A_NETWORK = ""
                            B_DESCRIPCION = ""
                            C_DESCRIPCION = ""
                            D_DESCRIPCION = ""
                            E_DESCRIPCION = ""
                            F_DESCRIPCION = ""
                            G_DESCRIPCION = ""
                            H_DESCRIPCION = ""
                            I_DESCRIPCION = ""
                            J_DESCRIPCION = ""
                            GRAB_TRUE = 0

                            Grid_Redes.Refresh()

                        End If

                    End If
                End If

Proseguir3:
            Loop Until CFILE Is Nothing

            myfile3.Close()

Finals3:

        Catch ex As Exception
        End Try

        myfile3.Close()

Final2:
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
        Grid_Hours.Refresh()

        ' No completed block means no row to choose from, so the function reports 99.
        If CTRF < 1 Then
            LEER_FICHERO_IPCONFIG = 99
            Exit Function
        End If

        ' Column 6 holds the gateway. If no row has one, GOLX stays at 0 and the first row is
        ' used.
        Dim GOLX = 0
        For wi = 0 To CTRF - 1
            If Grid_Redes.Item(6, wi).Value <> "" Then GOLX = wi : Exit For
        Next

        A_NETWORK = Grid_Redes.Item(0, GOLX).Value
        B_DESCRIPCION = Grid_Redes.Item(1, GOLX).Value
        C_DESCRIPCION = Grid_Redes.Item(2, GOLX).Value
        D_DESCRIPCION = Grid_Redes.Item(3, GOLX).Value
        E_DESCRIPCION = Grid_Redes.Item(4, GOLX).Value
        F_DESCRIPCION = Grid_Redes.Item(5, GOLX).Value
        G_DESCRIPCION = Grid_Redes.Item(6, GOLX).Value
        H_DESCRIPCION = Grid_Redes.Item(7, GOLX).Value
        I_DESCRIPCION = Grid_Redes.Item(8, GOLX).Value
        J_DESCRIPCION = Grid_Redes.Item(9, GOLX).Value

        LEER_FICHERO_IPCONFIG = GOLX

        ' The form fields are filled, and the IP file written, only when no network was selected
        ' before parsing.
        If CONTAR_NETWORKS = 1 Then

            C_NETWORKS.Text = A_NETWORK

            ' Only the exact value "no" means manual addressing, and anything else is shown as
            ' DHCP.
            If D_DESCRIPCION = "no" Then
                C_TIPO.Text = "MANUAL"
            Else
                C_TIPO.Text = "DHCP"
            End If

            Z_IP.Text = E_DESCRIPCION
            Z_MASK.Text = F_DESCRIPCION
            Z_GATEWAY.Text = G_DESCRIPCION
            Z_DNS1.Text = H_DESCRIPCION
            Z_DNS2.Text = I_DESCRIPCION
            Z_MYMACADDRESS.Text = J_DESCRIPCION

            CREAR_FICHERO_FIREWALL_IP()
        End If

        ' The MAC field is filled from the chosen row whenever it is empty, even when a network
        ' was already selected.
        If Z_MYMACADDRESS.Text = "" Then Z_MYMACADDRESS.Text = J_DESCRIPCION

    End Function


    ''' <summary>
    ''' Lists adapters whose line reads "Habilitado" in characters 1–10 and "Conectado" in 16–24.
    ''' The name is taken from up to 40 characters starting at column 48, then trimmed. If the file
    ''' is missing, the existing list is left as it is.
    ''' </summary>
    Sub LEER_FICHERO_XNETSH()
        Dim CFILE = "C:\Belvotia\Lorrevik\F\bat\11xnetsh.dll"
        If System.IO.File.Exists(CFILE) = False Then Exit Sub

        Dim XDES
        Dim XDES2
        Dim XDES3

        Dim myfile3 As New System.IO.StreamReader(CFILE) '..leemos el fichero

        C_NETWORKS.Items.Clear()

Inici3:

        Try

            Do
                CFILE = myfile3.ReadLine()

                XDES = Mid(CFILE, 1, 10)
                If XDES <> "Habilitado" Then GoTo Proseguir3
                XDES2 = Mid(CFILE, 16, 9)
                If XDES2 <> "Conectado" Then GoTo Proseguir3
                XDES3 = Mid(CFILE, 48, 40)
                XDES3 = LTrim(RTrim(XDES3))
                C_NETWORKS.Items.Add(XDES3)

Proseguir3:
            Loop Until CFILE Is Nothing

            myfile3.Close()

Finals3:

        Catch ex As Exception
        End Try

        myfile3.Close()

    End Sub


    ''' <summary>
    ''' Rebuilds the 48-row schedule, then decrypts each line and shows it in ListBoxFire. A line
    ''' must begin with the time label of the current row, such as "08H30". Seven single digits at
    ''' every second character, positions 7 to 19, colour columns 1 to 7. CTRF moves forward only on
    ''' a match, so lines must appear in row order, and a mismatched line is shown but not applied.
    ''' </summary>
    Sub LEER_FICHERO_FIREWALL()

        Dim XDES
        Dim XDES2
        Dim XDES3
        Dim XDES4
        Dim XDES5
        Dim XDES6
        Dim XDES7
        Dim XDES8


        Dim CFILE = "C:\Belvotia\Lorrevik\F\config\xtimes.dll"
        ToolStripStatusLabel1.Text = "Firewall365..."
        ToolStripProgressBar1.Value = 0
        StatusStrip1.Refresh()

        COLUMNAS_GRIDTIMES()

        ' When the file is missing it is created first, so the reader below can open it.
        If System.IO.File.Exists(CFILE) = False Then CREAR_FICHERO_FIREWALL("VACIO", "")

        Dim myfile3 As New System.IO.StreamReader(CFILE) '..leemos el fichero
        Dim CTRF As Integer

        ListBoxFire.Items.Clear()
        ListBoxFire.Refresh()

        If System.IO.File.Exists(CFILE) = False Then GoTo Final3

Inici3:

        Try

            Do
                CFILE = myfile3.ReadLine()

                If CFILE Is Nothing Then
                    CTRF = CTRF - 1
                End If

                CFILE = DESENCRYPTACIO(CFILE)

                ListBoxFire.Items.Add(CFILE)
                ListBoxFire.Refresh()

                XDES = Mid(CFILE, 1, 5)
                ' After all 48 rows are matched, indexing row 48 raises an exception. The empty
                ' Catch then ends reading.
                If XDES <> Grid_Hours.Item(0, CTRF).Value Then GoTo Proseguir3

                XDES2 = Mid(CFILE, 7, 1)
                XDES3 = Mid(CFILE, 9, 1)
                XDES4 = Mid(CFILE, 11, 1)
                XDES5 = Mid(CFILE, 13, 1)
                XDES6 = Mid(CFILE, 15, 1)
                XDES7 = Mid(CFILE, 17, 1)
                XDES8 = Mid(CFILE, 19, 1)

                ESTABLECER_VALOR_CASILLA(XDES2, 1, CTRF, "")
                ESTABLECER_VALOR_CASILLA(XDES3, 2, CTRF, "")
                ESTABLECER_VALOR_CASILLA(XDES4, 3, CTRF, "")
                ESTABLECER_VALOR_CASILLA(XDES5, 4, CTRF, "")
                ESTABLECER_VALOR_CASILLA(XDES6, 5, CTRF, "")
                ESTABLECER_VALOR_CASILLA(XDES7, 6, CTRF, "")
                ESTABLECER_VALOR_CASILLA(XDES8, 7, CTRF, "")

                CTRF = CTRF + 1

Proseguir3:
            Loop Until CFILE Is Nothing

            myfile3.Close()

Finals3:

        Catch ex As Exception
        End Try

        myfile3.Close()

Final3:
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
        Grid_Hours.Refresh()

    End Sub


    ''' <summary>
    ''' Loads decrypted host entries into List_perso. Blank lines and lines of two characters or
    ''' fewer are left out.
    ''' </summary>
    Sub LEER_FICHERO_FIREWALLHOSTS()
        Dim CFILE = "C:\Belvotia\Lorrevik\F\config\xhosts.dll"
        ToolStripStatusLabel1.Text = "Firewall365..."
        ToolStripProgressBar1.Value = 0
        StatusStrip1.Refresh()

        List_perso.Items.Clear()

        If System.IO.File.Exists(CFILE) = False Then
            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
            Exit Sub
        End If


        Dim myfile3 As New System.IO.StreamReader(CFILE) '..leemos el fichero
        List_perso.Refresh()

Inici3:

        Try

            Do
                CFILE = myfile3.ReadLine()

                If CFILE Is Nothing Then
                    GoTo Final3
                End If

                CFILE = DESENCRYPTACIO(CFILE)

                If CFILE = "" Then GoTo Proseguir3

                If Len(CFILE) > 2 Then
                    List_perso.Items.Add(CFILE)
                End If

                List_perso.Refresh()

Proseguir3:
            Loop Until CFILE Is Nothing

            myfile3.Close()

        Catch ex As Exception
        End Try

Final3:
        myfile3.Close()

        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
        List_perso.Refresh()

    End Sub


    Private Sub COLUMNAS_GRIDTIMES()
        Dim xSTART
        Dim XDES
        Dim XEND

        Grid_Hours.Rows.Clear()
        xSTART = 0

        Grid_Hours.Rows.Add(48)
        Grid_Hours.Update()
        Grid_Hours.Refresh()

        For I = 0 To 23
            For J = 0 To 1
                XEND = J * 30
                XDES = Strings.Right("00" + CStr(I), 2) + "H" + Strings.Right("00" & XEND, 2)
                Grid_Hours.Item(0, xSTART).Value = XDES
                For K = 1 To 7
                    Grid_Hours.Item(K, xSTART).Style.BackColor = B_OK9.BackColor
                    Grid_Hours.Item(K, xSTART).Style.ForeColor = B_OK9.BackColor
                Next

                xSTART = xSTART + 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' A digit from "0" to "9" selects the matching B_OK swatch, which is copied through B_OK onto
    ''' the cell background. An empty value keeps the current colour. A non-digit raises a
    ''' conversion error when compared with the numbers. The cell text is always replaced by TEXTOZ,
    ''' which is empty for every call in this class.
    ''' </summary>
    Sub ESTABLECER_VALOR_CASILLA(ByVal VALORZ, ByVal COLUMNAZ, ByVal LINIAZ, ByVal TEXTOZ)

        If VALORZ <> "" Then

            If VALORZ = 0 Then B_OK.BackColor = B_OK0.BackColor
            If VALORZ = 1 Then B_OK.BackColor = B_OK1.BackColor
            If VALORZ = 2 Then B_OK.BackColor = B_OK2.BackColor
            If VALORZ = 3 Then B_OK.BackColor = B_OK3.BackColor
            If VALORZ = 4 Then B_OK.BackColor = B_OK4.BackColor
            If VALORZ = 5 Then B_OK.BackColor = B_OK5.BackColor
            If VALORZ = 6 Then B_OK.BackColor = B_OK6.BackColor
            If VALORZ = 7 Then B_OK.BackColor = B_OK7.BackColor
            If VALORZ = 8 Then B_OK.BackColor = B_OK8.BackColor
            If VALORZ = 9 Then B_OK.BackColor = B_OK9.BackColor

            Grid_Hours.Item(COLUMNAZ, LINIAZ).Style.BackColor = B_OK.BackColor  ' VALOR, PARAMETRE, COLOR

        End If

        Grid_Hours.Item(COLUMNAZ, LINIAZ).Value = TEXTOZ

    End Sub


End Class
