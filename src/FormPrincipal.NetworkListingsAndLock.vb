Imports System.IO
Imports System.Net.NetworkInformation
Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub CREAR_UPNP()
        Try
            '' Obtener todas las interfaces de red
            Dim interfacesRed As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
            For Each adaptador As NetworkInterface In interfacesRed
                ' Solo mostrar dispositivos físicos (no virtuales)
                If adaptador.OperationalStatus = OperationalStatus.Up AndAlso
               Not adaptador.Description.ToLower().Contains("virtual") Then
                    Dim nombreDispositivo As String = adaptador.Description
                    Dim direccionIP As String = ObtenerDireccionIP(adaptador.Id)
                    Dim direccionMAC As String = adaptador.GetPhysicalAddress().ToString()

                    ' Mostrar la información del dispositivo
                    MessageBox.Show($"Nombre del Dispositivo: {nombreDispositivo}{Environment.NewLine}" +
                                $"Dirección IP: {direccionIP}{Environment.NewLine}" +
                                $"Dirección MAC: {direccionMAC}", "Información del Dispositivo")
                End If
            Next
        Catch ex As Exception
            MessageBox.Show($"Error al obtener información del dispositivo: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Método para obtener la dirección IP asociada a una interfaz específica
    Private Function ObtenerDireccionIP(interfaceId As String) As String
        Dim interfacesRed As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        Dim direccionIP As String = "No disponible"
        ' The loop does not stop at the match. The first unicast address may be IPv4 or IPv6, and
        ' "No disponible" is returned when the id or any address is missing.
        For Each adaptador As NetworkInterface In interfacesRed
            If adaptador.Id = interfaceId Then
                Dim propiedadesIP As IPInterfaceProperties = adaptador.GetIPProperties()
                If propiedadesIP.UnicastAddresses.Count > 0 Then
                    direccionIP = propiedadesIP.UnicastAddresses(0).Address.ToString()
                End If
            End If
        Next
        Return direccionIP
    End Function

    Private Sub COLUMNAS_GRIDIPS(LINIAS As Integer)
        Grid_ips.Rows.Clear()
        ' Rows.Add with a count adds that many empty rows. A count below 1 throws.
        Grid_ips.Rows.Add(LINIAS)
        Grid_ips.Update()
        Grid_ips.Refresh()
    End Sub

    Sub LEER_FICHERO_ARP(ByVal FIC)
        Dim NAMEIP As Object
        ListBoxIP.Items.Clear()
        ListBoxIP.Refresh()
        If File.Exists(FIC) = False Then Exit Sub
        If Z_MYMAC.Text <> "" And Z_IP.Text <> "" Then
            ' Fixed-width row: 15 columns of address, 17 of MAC, each followed by two spaces.
            ' LEER_FICHERO_TRACER reads the address back from the first 15 characters.
            NAMEIP = Strings.Left(Z_IP.Text & "            ", 15) & "  "
            NAMEIP = NAMEIP & Strings.Left(Z_MYMAC.Text & "            ", 17) & "  "
            ListBoxIP.Items.Add(NAMEIP)
            ListBoxIP.Refresh()
        End If

        Dim Archivo_Linea As String
        ' The reader is opened outside Try, so a read error still reaches the Close after End Try.
        ' A second Close on an already closed reader does nothing.
        Dim Lectura_Archivo As New System.IO.StreamReader(CStr(FIC))
        Dim cuenta As Object
        Dim cuenta2 As Object
        Dim Pos1 As Object
        Dim Pos2 As Object
        Dim Nombre_host As Object
        cuenta = 0
        cuenta2 = 0
        Try

            Do
                Archivo_Linea = Lectura_Archivo.ReadLine()
                ' Lines under 10 characters are skipped, including Nothing at end of file, whose
                ' Len is 0. Continue Do still reaches the Loop Until test, so reading stops there.
                If Len(Archivo_Linea) < 10 Then
                    Continue Do
                End If
                ' Only the first line longer than 20 characters is taken as the header, even when
                ' it lacks ": " or "---". Later header lines do not start with two spaces, so they
                ' fall through unlisted.
                If Len(Archivo_Linea) > 20 And cuenta = 0 Then
                    cuenta = 1
                    Pos1 = InStr(Archivo_Linea, ": ")
                    Pos2 = InStr(Archivo_Linea, "---")
                    If Pos1 <> 0 And Pos2 <> 0 Then
                        cuenta2 = Mid(Archivo_Linea, Pos1 + 2, Pos2 - Pos1 - 3)
                        Z_MIIP.Text = cuenta2
                        Z_MIIP.Refresh()
                    End If
                    Continue Do
                End If

                If Strings.Left(Archivo_Linea, 2) = "  " Then
                    Archivo_Linea = LTrim(RTrim(Archivo_Linea))
                    If Strings.Left(Archivo_Linea, 2) <> Strings.Left(cuenta2, 2) Then
                        Continue Do
                    End If
                    Pos1 = InStr(Archivo_Linea, " ")
                    Nombre_host = Mid(Archivo_Linea, 1, Pos1 - 1)
                    ' Keeps the text after the host column, without its last character, then trims
                    ' it. The MAC is then the next space-delimited word.
                    Archivo_Linea = Mid(Archivo_Linea, Pos1, Len(Archivo_Linea) - Pos1)
                    Archivo_Linea = LTrim(RTrim(Archivo_Linea))
                    Pos1 = InStr(Archivo_Linea, " ")
                    ' Takes the characters up to and including the next space. If no space
                    ' follows, Pos1 is 0 and MAC is empty.
                    Dim MAC As Object = Mid(Archivo_Linea, 1, Pos1)
                    MAC = UCase(MAC)

                    NAMEIP = Strings.Left(Nombre_host & "            ", 15) & "  "
                    NAMEIP = NAMEIP & Strings.Left(MAC & "            ", 17) & "  "
                    ListBoxIP.Items.Add(NAMEIP)
                    ListBoxIP.Refresh()
                End If
            Loop Until Archivo_Linea Is Nothing
            Lectura_Archivo.Close()
        Catch myerror As Exception
        End Try
        Lectura_Archivo.Close()
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
    End Sub

    Sub LEER_FICHERO_MYMAC(ByVal FIC)
        Dim NAMEIP As Object
        ' A PC name is required and an existing MAC is kept. Z_MYMACADDRESS takes precedence over
        ' the file.
        If Z_NAMEPC.Text = "" Then Exit Sub
        If Z_MYMAC.Text <> "" Then Exit Sub
        If Z_MYMACADDRESS.Text <> "" Then
            Z_MYMAC.Text = Z_MYMACADDRESS.Text
            Exit Sub
        End If
        If File.Exists(FIC) = False Then Exit Sub

        Dim Archivo_Linea As String
        Dim Lectura_Archivo As New System.IO.StreamReader(CStr(FIC))
        Try
            Do
                Archivo_Linea = Lectura_Archivo.ReadLine()
                If Len(Archivo_Linea) < 51 Then
                    Continue Do
                End If
                ' Any line of 51 or more characters supplies a MAC from columns 33 to 49. The last
                ' such line in the file wins.
                NAMEIP = UCase(Mid(Archivo_Linea, 33, 17))
                Z_MYMAC.Text = NAMEIP
            Loop Until Archivo_Linea Is Nothing
            Lectura_Archivo.Close()
        Catch myerror As Exception
        End Try
        Lectura_Archivo.Close()
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
    End Sub


    Sub LEER_FICHERO_TRACER(ByVal LINIA, ByVal IP, ByVal FIC, ByVal ACTIVOips)
        If File.Exists(FIC) = False Then Exit Sub
        Dim Archivo_Linea As String
        Dim Lectura_Archivo As New System.IO.StreamReader(CStr(FIC))
        Dim cuenta As Object
        Dim Pos1 As Object
        Dim Pos2 As Object
        Dim Nombre_host As Object
        cuenta = 0
        Try
            Do
                Archivo_Linea = Lectura_Archivo.ReadLine()
                If Len(Archivo_Linea) < 10 Then
                    Continue Do
                End If
                If Len(Archivo_Linea) > 20 And cuenta = 0 Then
                    cuenta = 1
                    Pos1 = InStr(Archivo_Linea, " [")
                    If Pos1 <> 0 Then
                        Archivo_Linea = Mid(Archivo_Linea, 1, Pos1 - 1)
                        Pos2 = InStrRev(Archivo_Linea, " ")
                        Nombre_host = Mid(Archivo_Linea, Pos2 + 1, Len(Archivo_Linea) - 1)
                        ' -1 means no grid row to fill.
                        If ACTIVOips >= 0 Then
                            Grid_ips(1, ACTIVOips).Value = Nombre_host
                            Grid_ips.Update()
                        End If
                        Nombre_host = Strings.Left(Nombre_host & "                    ", 20) & "  "
                        ' The entry at LINIA must already exist. The host name is appended to it,
                        ' padded to 20 columns plus two spaces.
                        ListBoxIP.Items(LINIA) = ListBoxIP.Items(LINIA) & Nombre_host
                        IP = LTrim(RTrim(Mid(ListBoxIP.Items(LINIA), 1, 15)))
                    End If
                    ' Only the first line over 20 characters is used. Exit Try still reaches the
                    ' Close below.
                    Exit Try
                End If
            Loop Until Archivo_Linea Is Nothing
            Lectura_Archivo.Close()
        Catch myerror As Exception
        End Try
        Lectura_Archivo.Close()
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
    End Sub

    Private Sub O_TOOLS_Click(sender As Object, e As EventArgs) Handles O_TOOLS.Click
        HISTORIC("Z", "OPEN OPTION TOOLS")
        GroupBoxTools.Top = PictureInit.Top
        GroupBoxTools.Left = PictureInit.Left
        GroupBoxTools.Width = 856
        GroupBoxTools.Height = 590
        GroupBoxTools.Visible = True
    End Sub

    Private Sub TimerComandos_Tick(sender As Object, e As EventArgs) Handles TimerComandos.Tick
        ' Runs the orders queued by the web platform (ZOR lines), then empties the queue.
        For Each ORDEN In ListBoxComandos.Items
            CONSOLA(ORDEN)
        Next
        ListBoxComandos.Items.Clear()
        TimerComandos.Enabled = False
    End Sub

    Private Sub O_DESBLOQUEAR_Click(sender As Object, e As EventArgs) Handles O_DESBLOQUEAR.Click
        If Z_DESBLOQUEAR.Visible = False Then
            Z_DESBLOQUEAR.Visible = True
            BTN_DESBLOQUEAR.Visible = True
        Else
            Z_DESBLOQUEAR.Visible = False
            BTN_DESBLOQUEAR.Visible = False
        End If
    End Sub

    Private Sub O_BLOQUEAR_Click(sender As Object, e As EventArgs) Handles O_BLOQUEAR.Click
        BOTON_BLOQUEAR()
    End Sub

    Sub BOTON_BLOQUEAR()
        ' INICI runs on every lock request, even when the panel is already locked.
        INICI()
        If O_BLOQUEAR.Visible = True Then
            Z_DESBLOQUEAR.Text = ""
            P_DESBLOQUEAR.Visible = True
            O_BLOQUEAR.Visible = False
            P_BOTONS.Visible = False
        End If
    End Sub

    Private Sub BTN_DESBLOQUEAR_Click_1(sender As Object, e As EventArgs) Handles BTN_DESBLOQUEAR.Click
        If Z_DESBLOQUEAR.Text = "" Then Exit Sub
        ' Unlocks only on an exact match. The entry is cleared whether or not it matched.
        If Z_DESBLOQUEAR.Text = Z_LICPASS.Text Then
            Z_DESBLOQUEAR.Text = ""
            Z_DESBLOQUEAR.PasswordChar = ("*")
            P_DESBLOQUEAR.Visible = False
            O_BLOQUEAR.Visible = True
            P_BOTONS.Visible = True
        End If
        Z_DESBLOQUEAR.Text = ""
    End Sub

    Private Sub O_BACKUP365_Click_1(sender As Object, e As EventArgs) Handles O_BACKUP365.Click
        ' The label text must equal "Licencia Premium" exactly.
        If Z_LICENSE.Text <> "Licencia Premium" Then
            MsgBox("Opción bloqueada en esta versión.", , "Licencia Lorrevik")
            Exit Sub
        End If
        HISTORIC("Z", "OPEN OPTION BACKUP")
        P_BOTONS.Visible = False
        ' The backup timer stops whenever this panel is opened.
        TimerBackup.Enabled = False
        GroupBoxBackup.Top = PictureInit.Top
        GroupBoxBackup.Left = PictureInit.Left
        GroupBoxBackup.Width = 856
        GroupBoxBackup.Height = 590
        List_From.Height = 120
        GroupBoxBackup.Visible = True
        GroupBoxBackup.Refresh()
    End Sub


    ''' <summary>
    ''' Every text change runs the update check. Setting the text at the developer prompt therefore
    ''' triggers it once here, then again by the direct call that follows.
    ''' </summary>
    Private Sub Z_ULTIMAVERPROG_TextChanged(sender As Object, e As EventArgs) Handles Z_ULTIMAVERPROG.TextChanged
        ACTUALIZAR_LORREVIK()
    End Sub

    Private Sub Label75_Click(sender As Object, e As EventArgs) Handles Label75.Click
        ' Toggles the unlock box between masked and plain text.
        If Z_DESBLOQUEAR.PasswordChar = "*" Then
            Z_DESBLOQUEAR.PasswordChar = ("")
        Else
            Z_DESBLOQUEAR.PasswordChar = ("*")
        End If
    End Sub


    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click

    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub PictureBox2_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox2.DoubleClick
        On Error Resume Next
        ' Only runs when the PC name field holds exactly this value.
        If Z_NAMEPC.Text <> "PC-DESARROLLO" Then Exit Sub
        MODOGOD()
    End Sub

    Sub MODOGOD()
        Dim UPDATE As Object
        ' The entered text selects one action. Any unmatched entry hides GroupBoxVIP.
        UPDATE = InputBox("?", "Error")
        If UPDATE = "AXRAXUPDATE" Then
            Dim FILE1, FILE2, FILE3 As Object
            FILE1 = "C:\Belvotia\Lorrevik\prog\BelvotiaBackup365\bin\Debug\app.publish\Lorrevik.exe"
            FILE2 = "C:\Belvotia\Lorrevik\Install\Lorrevik.exe"
            FILE3 = "C:\Belvotia\Lorrevik\Install\Lorrevik.sm"
            ' Old installer, update and version files are deleted first. If the published build is
            ' missing, nothing is copied in their place.
            If File.Exists(FILE2) = True Then
                Kill(FILE2)
            End If
            If File.Exists(FILE3) = True Then
                Kill(FILE3)
            End If

            Dim FILE4 As Object
            FILE4 = "C:\Belvotia\Lorrevik\Install\version"
            If File.Exists(FILE4) = True Then
                Kill(FILE4)
            End If

            Dim DATEOF As Object

            Dim DATEENC As Object
            Dim Fecha As Date = Date.Now
            ' Month and day are left-padded to two digits, so month 3 and day 5 become "0305"
            ' after the year.
            DATEOF = Year(Fecha) & Strings.Right("00" & Month(Fecha), 2) & Strings.Right("00" & DateAndTime.Day(Fecha), 2)
            ' Records are handed to HISTORIC_LICENCIA in this order, each with a "<br>" suffix: a
            ' marker, the version text, two download locations, then the date. Each field ends
            ' with ";".
            DATEENC = ENCRYPTACIO("VERSION", "")
            HISTORIC_LICENCIA("U", DATEENC & "<br>")
            DATEENC = ENCRYPTACIO("VERSUS;" & Z_VERTION.Text & ";", "")
            HISTORIC_LICENCIA("U", DATEENC & "<br>")
            DATEENC = ENCRYPTACIO("VERURL;https://www.vendor.example/downloads/Lorrevik.exe;", "")
            HISTORIC_LICENCIA("U", DATEENC & "<br>")
            DATEENC = ENCRYPTACIO("VERUPD;https://www.vendor.example/downloads/LorrevikUpdate.sm;", "")
            HISTORIC_LICENCIA("U", DATEENC & "<br>")
            DATEENC = ENCRYPTACIO("VERSIO;" & DATEOF & ";", "")
            HISTORIC_LICENCIA("U", DATEENC & "<br>")

            If File.Exists(FILE1) = True Then
                FileCopy(FILE1, FILE2)
                FileCopy(FILE1, FILE3)
            End If
        Else
            If UPDATE = "AXRAX" Then
                GroupBoxVIP.Visible = True
            Else
                If UPDATE = "AXRAX9" Then
                    Z_ULTIMAVERPROG.Text = "20991231"
                    ACTUALIZAR_LORREVIK()
                Else
                    If UPDATE = "AXRAXOUI" Then
                        LEER_OUI()
                    Else
                        If GroupBoxVIP.Visible = True Then
                            GroupBoxVIP.Visible = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class
