Imports System.IO
Imports System.Net

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Public Sub FICTECNIC()
        Dim AVUI As Date
        AVUI = Date.Now

        Dim FIXER As Object
        FIXER = "C:\Belvotia\Lorrevik\T\config\Config" & Year(AVUI) & Strings.Right("00" & Month(AVUI), 2) & Strings.Right("00" & DateAndTime.Day(AVUI), 2) & ".csv"

        If System.IO.File.Exists(FIXER) Then
            Kill(FIXER)
        End If

        Dim ZNUMREG As Object
        ZNUMREG = DataGridViewHardware.Rows.Count
        CREARFICTECNIC(FIXER, "Fecha;" & DateAndTime.Now)
        CREARFICTECNIC(FIXER, "Licencia;" & Z_LICUSER.Text)


        Dim TEXT As Object

        TEXT = "Version programa;" & Z_VERSIONPROG.Text

        CREARFICTECNIC(FIXER, TEXT)

        For wz = 0 To ZNUMREG - 1
            Dim obtenertipoobjeto As Object
            Dim NOMOBJ As Object

            obtenertipoobjeto = DataGridViewHardware.Item(0, wz).Value
            NOMOBJ = DataGridViewHardware.Item(1, wz).Value

            TEXT = obtenertipoobjeto & ";" & NOMOBJ

            CREARFICTECNIC(FIXER, TEXT)
        Next

        Shell("Notepad.exe " & FIXER, AppWinStyle.MinimizedFocus)
    End Sub

    Public Sub CREARFICTECNIC(FIC, TEXTE)
        Dim FXE As String
        FXE = FIC
        Dim PROGOLOG As StreamWriter
        PROGOLOG = New StreamWriter(FXE, True, System.Text.Encoding.UTF8)
        Try
            PROGOLOG.WriteLine(TEXTE)
            PROGOLOG.Close()
        Catch
        End Try
        PROGOLOG.Close()
    End Sub

    Private Sub TimerUpdateInfo_Tick(sender As Object, e As EventArgs) Handles TimerUpdateInfo.Tick
        CREAR_FICHERO_ACTUALIZACION_WEB()
    End Sub

    Private Sub Z_ENCRYPT3_DoubleClick(sender As Object, e As EventArgs) Handles Z_ENCRYPT3.DoubleClick
        If Z_ENCRYPT3.Text = "N" Then
            Z_ENCRYPT3.Text = "S"
        Else
            Z_ENCRYPT3.Text = "N"
        End If

    End Sub

    Private Sub Z_ZAAAAA_TextChanged(sender As Object, e As EventArgs) Handles Z_ZAAAAA.TextChanged
        O_ACTIVARBACKUP.Checked = False
        O_ACTIVARKRYPTO.Checked = False
        O_ACTIVARFIREWALL.Checked = False

        Dim CADENAAVUI As Object
        Dim CARACTERAVUI As Object

        CADENAAVUI = Z_ZAAAAA.Text

        CARACTERAVUI = Mid(CADENAAVUI, 1, 1)
        If CARACTERAVUI = "S" Then
            O_ACTIVARBACKUP.Checked = True
        End If

        CARACTERAVUI = Mid(CADENAAVUI, 2, 1)
        If CARACTERAVUI = "S" Then
            O_ACTIVARFIREWALL.Checked = True
        End If

        CARACTERAVUI = Mid(CADENAAVUI, 3, 1)
        If CARACTERAVUI = "S" Then
            O_ACTIVARKRYPTO.Checked = True
        End If
    End Sub

    Private Sub TimerSystray_Tick(sender As Object, e As EventArgs) Handles TimerSystray.Tick
        PONERENELSYSTRAY()
    End Sub

    Public Sub PONERENELSYSTRAY()
        TimerInici.Enabled = True
        TimerSystray.Enabled = False
        NotifyIcon1.Visible = True
        Me.Visible = False
    End Sub


    Private Sub P_ACTUALIZAPROG_Click(sender As Object, e As EventArgs) Handles P_ACTUALIZAPROG.Click
        Dim NUMERADOR As Object

        NUMERADOR = 0

        If Z_LICENSE.Text = "Licencia Premium" Then
            NUMERADOR = 1
        End If

        If Z_LICENSE.Text = "Licencia Standard" Then
            NUMERADOR = 1
        End If

        If NUMERADOR = 0 Then
            MsgBox("Opción bloqueada en esta versión.", MsgBoxStyle.OkOnly, "Licencia Lorrevik")
            Exit Sub
        End If
        VERIFICAR_VERSION_PROG()

    End Sub

    Public Sub VERIFICAR_VERSION_PROG()
        Z_VERSIONPROG.Text = "20010101"
        Dim fitxerz As Object
        fitxerz = "C:\Belvotia\Lorrevik\Lorrevik.exe"

        If System.IO.File.Exists(fitxerz) Then
            Z_VERSIONPROG.Text = System.IO.File.GetLastWriteTime(fitxerz).Year & Strings.Right("00" & System.IO.File.GetLastWriteTime(fitxerz).Month, 2) & Strings.Right("00" & System.IO.File.GetLastWriteTime(fitxerz).Day, 2)
        End If


        Z_LINK.Text = "https://www.updates-server.example/downloads/version"
        WebBrowser1.Navigate(Z_LINK.Text)
    End Sub

    Public Sub ACTUALIZAR_LORREVIK()

        P_ACTUALIZAPROG.Enabled = False

        If Z_URLUPDATE.Text = "" Then
        Else
            If Z_ULTIMAVERPROG.Text = "" Then
                Z_ULTIMAVERPROG.Text = 0
            End If

            If Z_VERSIONPROG.Text = "" Then
                Z_VERSIONPROG.Text = 0
            End If

            Dim valor_generado As Object
            Dim valor_generado2 As Object
            valor_generado = CDbl(Z_ULTIMAVERPROG.Text) * 100 / 100
            valor_generado2 = CDbl(Z_VERSIONPROG.Text) * 100 / 100

            Dim fitxerz As Object
            fitxerz = "C:\Belvotia\Lorrevik\Lorrevik.sm"

            If System.IO.File.Exists(fitxerz) Then
                Kill(fitxerz)
            End If

            fitxerz = "C:\Belvotia\Lorrevik\LorrevikUpdate.exe"

            If valor_generado > valor_generado2 Then
                'AQUI VAMOS A ACTUALIZAR VERSION
                If System.IO.File.Exists(fitxerz) Then
                    Kill(fitxerz)
                End If

                Call BACKUP_LORREVIK()

                Call DOWNLOADER_TIPUS1(Z_URLUPDATE.Text, "LorrevikUpdate", ".exe", "C:\Belvotia\Lorrevik\")
                Call DOWNLOADER_TIPUS1(Z_URLDOWNLOAD.Text, "Lorrevik", ".sm", "C:\Belvotia\Lorrevik\")

                Dim fitxer As Object
                Dim fitxer2 As Object

                fitxer = "C:\Belvotia\Lorrevik\LorrevikUpdate.exe"
                fitxer2 = "C:\Belvotia\Lorrevik\Lorrevik.sm"

                If System.IO.File.Exists(fitxer) = True And System.IO.File.Exists(fitxer2) = True Then
                    Dim PROGRAMA As Object
                    PROGRAMA = "C:\Belvotia\Lorrevik\update.bat"
                    If System.IO.File.Exists(PROGRAMA) Then
                        Kill(PROGRAMA)
                    End If

                    Call CREAR_UPDATE_EJECUTABLE(PROGRAMA, fitxer)

                    Call ABRIR_PROGRAMA_UPDATE365(PROGRAMA)
                    End
                End If

            Else
                'AQUI NO VAMOS A ACTUALIZAR VERSION
            End If
        End If

        P_ACTUALIZAPROG.Enabled = True

    End Sub

    Public Sub CREAR_UPDATE_EJECUTABLE(CARPETA_CONFIG, DESTINO)
        Dim PROGOLOG As StreamWriter
        Dim PROGLOG As String
        PROGLOG = CARPETA_CONFIG
        PROGOLOG = New StreamWriter(PROGLOG, True, System.Text.Encoding.ASCII)

        Try
            PROGOLOG.WriteLine(DESTINO)
            PROGOLOG.Close()
        Catch
        End Try

        PROGOLOG.Close()

    End Sub

    Public Sub ABRIR_PROGRAMA_UPDATE365(DESTINO)
        Dim PROGRAMA As String
        PROGRAMA = DESTINO
        If System.IO.File.Exists(PROGRAMA) Then
            Try
                System.Diagnostics.Process.Start(PROGRAMA)
            Catch NoProgram As Exception
            End Try
        Else
        End If
    End Sub

    Public Sub DOWNLOADER_TIPUS1(ZHTTP, NOMBRE, ZEXTENSION, DESTINO)

        On Error Resume Next

        Dim IURLDESCARGA As Object
        Dim IRUTACOMPLETA As Object
        Dim FITXEROOVER As Object

        FITXEROOVER = 0
        IURLDESCARGA = ZHTTP
        IRUTACOMPLETA = DESTINO & NOMBRE & ZEXTENSION


        If System.IO.File.Exists(IRUTACOMPLETA) Then
            FITXEROOVER = 1
        End If

        If FITXEROOVER = 1 Then GoTo BYE

        Call DownloadFileFromHttpOrFtp(IURLDESCARGA, IRUTACOMPLETA, 0, "user", "password")

BYE:
    End Sub

    Public Sub BACKUP_LORREVIK()
        On Error Resume Next
        Dim DESDE As Object
        Dim DESTINO As Object
        DESDE = "C:\Belvotia\Lorrevik\Lorrevik.exe"
        DESTINO = "C:\Belvotia\Lorrevik\U\config\Lorrevik.exe"

        If System.IO.File.Exists(DESDE) Then
            FileCopy(DESDE, DESTINO)
        End If
    End Sub

    Private Sub DownloadFileFromHttpOrFtp(ByVal remotefilepath As String, ByVal filepathandname2savewith As String, ByVal issecure As Boolean, ByVal username As String, ByVal password As String)
        On Error Resume Next
        Dim myfile As Net.WebClient
        myfile = New Net.WebClient

        If issecure = True Then
            Dim UserAuth As NetworkCredential = New NetworkCredential(username, password)
            myfile.Credentials = UserAuth
        End If

        myfile.DownloadFile(remotefilepath, filepathandname2savewith)
    End Sub

    Private Sub List_perso_DoubleClick(sender As Object, e As EventArgs) Handles List_perso.DoubleClick
    End Sub

    Private Sub TimerCanvis_Tick(sender As Object, e As EventArgs) Handles TimerCanvis.Tick
        VERIFICAR_CANVIS_WEB()
    End Sub
    Public Sub VERIFICAR_CANVIS_WEB()
        Dim AVUI As Date
        Dim ZORG As Object
        AVUI = Date.Now
        L_XDATA.Text = Date.Now

        VERIFICAR_LICENCIA("3", "")
        If ListBoxAlert.Items.Count > 0 Then
            TimerAlertas.Enabled = True
        End If

        ZORG = Year(AVUI) & Strings.Right("00" & Month(AVUI), 2) & Strings.Right("00" & DateAndTime.Day(AVUI), 2)

        If Z_ULTIMACONEXION.Text <> ZORG Or Z_PRIMERAVERIF.Text = "0" Then
            Z_PRIMERAVERIF.Text = "1"
            VERIFICAR_VERSION_PROG()
            Z_ULTIMACONEXION.Text = ZORG
        End If
    End Sub

    Private Sub TimerAlertas_Tick(sender As Object, e As EventArgs) Handles TimerAlertas.Tick
        VERIFICAR_ALERTA()
    End Sub

    Public Sub VERIFICAR_ALERTA()
        Dim ZNUMTOTAL As Object
        Dim ZREGALERTA As Object
        Dim ZTIPOS As Object
        Dim ZMENSAJ As Object
        Dim NOHIHA As Object

        ZNUMTOTAL = ListBoxAlert.Items.Count

        If ZNUMTOTAL > 0 Then
            For wz = 0 To ZNUMTOTAL - 1
                ZREGALERTA = ListBoxAlert.Items(wz)
                ZTIPOS = Mid(ZREGALERTA, 1, 1)
                ZMENSAJ = Mid(ZREGALERTA, 3, Len(ZREGALERTA) - 6)

                NotificarBalon(ZMENSAJ, ZTIPOS, 10)
                ListBoxAlert.Items(wz) = ""
            Next
        End If

        ZNUMTOTAL = ListBoxAlert.Items.Count
        NOHIHA = 0
        If ZNUMTOTAL > 0 Then
            For wz = 0 To ZNUMTOTAL - 1
                If ListBoxAlert.Items(wz) <> "" Then NOHIHA = 1
            Next
        End If

        If NOHIHA = 0 Then
            ListBoxAlert.Items.Clear()
            TimerAlertas.Enabled = False
        End If
    End Sub

    Private Sub NotificarBalon(ByVal MENSAJE, TIPPO, TIEMPO)
        Dim ICONOBALON As Object
        TIEMPO = TIEMPO * 1000
        ICONOBALON = ToolTipIcon.Info
        If TIPPO = "I" Then ICONOBALON = ToolTipIcon.Info
        If TIPPO = "W" Then ICONOBALON = ToolTipIcon.Warning
        If TIPPO = "E" Then ICONOBALON = ToolTipIcon.Error
        If TIPPO = "N" Then ICONOBALON = ToolTipIcon.None
        ' escribiremos el mensaje
        Me.NotifyIcon1.ShowBalloonTip(TIEMPO, "Lorrevik", MENSAJE, ICONOBALON)

    End Sub

    Private Sub PictureBox7_Click(sender As Object, e As EventArgs) Handles PictureBox7.Click


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MsgBox(ModulEncrypt.DESENCRYPTACIO("037081770810308103081030810308103148740836208362083620836214874"))
    End Sub

    Private Sub List_From_Krypto_DoubleClick(sender As Object, e As EventArgs) Handles List_From_Krypto.DoubleClick
        Dim OBJECTEPROV As Object
        Dim TOLOCAT As Object
        Dim ZAN001 As Object

        OBJECTEPROV = List_From_Krypto.SelectedItem
        TOLOCAT = List_From_Krypto.SelectedIndex
        ZAN001 = InputBox("Eliminar? S/N" & vbLf & OBJECTEPROV, "Belvotia 365")

        If ZAN001 = "S" And TOLOCAT >= 0 Then
            List_From_Krypto.Items.Item(TOLOCAT) = ""
        End If
    End Sub

    Private Sub Z_ULTIMAVERPROGV_TextChanged(sender As Object, e As EventArgs) Handles Z_ULTIMAVERPROGV.TextChanged

    End Sub

    Private Sub Z_ZCANVI_TextChanged(sender As Object, e As EventArgs) Handles Z_ZCANVI.TextChanged
        If Z_ZCANVI.Text = "S" Then
            TimerInici.Enabled = True
            Z_ZCANVI.Text = "N"
        End If
    End Sub

    Private Sub Z_LICENSE_TextChanged(sender As Object, e As EventArgs) Handles Z_LICENSE.TextChanged
        Z_LICBARRA.Text = Z_LICENSE.Text
    End Sub

    Private Sub ContextMenuStrip1_DoubleClick(sender As Object, e As EventArgs) Handles ContextMenuStrip1.DoubleClick
        Me.Visible = True
    End Sub

    Private Sub Label72_Click(sender As Object, e As EventArgs) Handles Label72.Click

        Dim ZIPAJE As Object

        ZIPAJE = InputBox("Nom de la carpeta?", "Lorrevik Backup")
        If Len(ZIPAJE) < 3 Then Exit Sub

        If Strings.Right(ZIPAJE, 1) <> "\" Then
            ZIPAJE = ZIPAJE & "\"
        End If

        List_From.Items.Add(ZIPAJE)


    End Sub

    Private Sub Z_ZLLLLL_TextChanged(sender As Object, e As EventArgs) Handles Z_ZLLLLL.TextChanged
        If Z_ZLLLLL.Text = "" Then
            L_LICENCIAASSIGNADA.Visible = False
        Else
            If Z_CONNECXT.Text = 0 And Z_ZLLLLL.Text = "XXXX" Then
                L_LICENCIAASSIGNADA.Text = "*" & "Vuelva a guardar. El servidor le ha asignado una licencia."
                L_LICENCIAASSIGNADA.Visible = True
                Z_CONNECXT.Text = 1
                VERIFICAR_LICENCIA("1", "")
            Else
                If Mid(Z_ZLLLLL.Text, 1, 1) = "S" Or Mid(Z_ZLLLLL.Text, 1, 1) = "F" Then
                    L_LICENCIAASSIGNADA.Text = "*" & "Licencia correcta."
                    L_LICENCIAASSIGNADA.Visible = True
                Else
                    L_LICENCIAASSIGNADA.Text = "*" & "Licencia incorrecta."
                    L_LICENCIAASSIGNADA.Visible = True
                End If

                Z_CONNECXT.Text = 0
            End If
        End If
    End Sub

    Private Sub Z_LINK_TextChanged(sender As Object, e As EventArgs) Handles Z_LINK.TextChanged
        If GroupBoxVIP.Visible = True Then
            HISTORIC("W", Z_LINK.Text)
        End If
    End Sub

    Private Sub O_CHECKIPS_CheckedChanged(sender As Object, e As EventArgs) Handles O_CHECKIPS.CheckedChanged

        If O_CHECKIPS.Checked Then
            O_CHECKIPS.Refresh()
            If C_RANGO.Text = "" Then
                C_RANGO.Text = "1"
            End If

            Dim ZTIPOTODO As Object

            If C_RANGO.Text = "1" Then
                ZTIPOTODO = "R"
            Else
                ZTIPOTODO = "E"
            End If

            Label73.Text = "Scan..."
            Label73.Refresh()
            CREAR_ESQUEMA_RED(C_RANGO.Text, ZTIPOTODO)
            Label73.Text = "Scan IP's"
        Else
            Grid_ips.Visible = False
        End If
    End Sub


End Class
