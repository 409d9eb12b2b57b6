Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Sub ALERTAMAXIMASHUTDOWN(TIPUS)

        Dim TXT2, i, i2 As Object


        If TIPUS = "K" Then
            List_Comandos.Items.Clear()
            i = C_NETWORKS.Items.Count
            If i > 0 Then
                For i2 = 0 To i - 1
                    TXT2 = "netsh interface set interface name=" & ControlChars.Quote & C_NETWORKS.Items.Item(i2) & ControlChars.Quote & " admin=disabled"
                    List_Comandos.Items.Add(TXT2)
                Next i2
                CREAR_BAT_PROG(1, "99")
            End If
        End If
        If TIPUS = "F" Then
            List_Comandos.Items.Clear()
            List_Comandos.Items.Add("shutdown /s /f /t 0")
            CREAR_BAT_PROG(1, "99")
        End If
        HISTORIC("K", "EMERGENCY: SHUTDOWN BY CRYPTOLOCKER. PROCESS HACKER DETECTED")

    End Sub


    Private Sub TimerBackup_Tick(sender As Object, e As EventArgs) Handles TimerBackup.Tick
        VERIFICAR = 1
        VERIFICAR_HORA_COPIA()
        VERIFICAR = 0
    End Sub

    Private Sub TimerFirewall_Tick(sender As Object, e As EventArgs) Handles TimerFirewall.Tick
        VERIFICAR_FIREWALL()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        VERIFICAR_VERSION_PROG()
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        LEER_TEXTBOXWEB()
    End Sub

    Sub LEER_TEXTBOXWEB()

        Dim TAM, linea, TXTLINEA, PRIMERCARACTER, CADENASEND, CONTSEND, POSFINAL, TEXTOD, TXT2, TXT3, TXT4, TXT5 As Object

        RichTextBoxWeb.Text = ""
        RichTextBoxWeb.Text = WebBrowser1.DocumentText

        If RichTextBoxWeb.Text <> "" Then
            PRIMERCARACTER = UCase(Mid(RichTextBoxWeb.Lines.GetValue(0), 1, 14))
            If PRIMERCARACTER = "<!DOCTYPE HTML" Then GoTo SALIR
        End If


        TAM = RichTextBoxWeb.Lines.Count

        ListBoxWeb.Items.Clear()
        CADENASEND = ""
        CONTSEND = 0

        For linea = 0 To TAM - 1
            TXTLINEA = RichTextBoxWeb.Lines.GetValue(linea)

            If Len(TXTLINEA) > 8 Then

                While (1)

                    POSFINAL = InStr(TXTLINEA, "<br>")
                    If POSFINAL <= 0 Then Exit While
                    TEXTOD = Mid(TXTLINEA, 1, POSFINAL - 1)
                    TXTLINEA = Mid(TXTLINEA, POSFINAL + 4, Len(TXTLINEA) - POSFINAL - 3)
                    TXT2 = DESENCRYPTACIO(TEXTOD)

                    If linea = 0 And CONTSEND = 0 Then
                        If TXT2 = "SEND" Then
                            CADENASEND = "SEND"
                            ListBoxChange.Items.Clear()
                        End If
                        If TXT2 = "CANVI" Then CADENASEND = "CANVI"
                        If TXT2 = "VERSION" Then CADENASEND = "VERSION"
                        If CADENASEND = "" Then CADENASEND = "SEND"
                        CONTSEND = 1
                    Else
                        If Len(TXT2) <= 6 Then Continue While

                        If CADENASEND = "SEND" And CONTSEND = 1 Then
                            ListBoxWeb.Items.Add(TXT2)
                            ACTUALIZAR_INFO_RECIBIDA(TXT2)
                            Continue While
                        End If

                        If CADENASEND = "VERSION" And CONTSEND = 1 Then
                            ACTUALIZAR_INFO_RECIBIDA(TXT2)
                            Continue While
                        End If

                        If CADENASEND <> "CANVI" Or CONTSEND <> 1 Then Exit While
                        If Mid(TXT2, 1, 6) = "ZCANVI" Then
                            Z_ZCANVI.Text = Mid(TXT2, 8, 1)
                        Else

                            If CADENASEND <> "CANVI" Or CONTSEND <> 1 Then Exit While
                            If Mid(TXT2, 1, 4) = "ZBAL" Then
                                TXT4 = Mid(TXT2, 8, Len(TXT2) - 8)
                                ListBoxAlert.Items.Add(TXT4)
                                TimerAlertas.Enabled = True
                                Continue While
                            End If

                            If Mid(TXT2, 1, 3) <> "ZOR" Then Exit While
                            TXT5 = Mid(TXT2, 8, Len(TXT2) - 8)
                            ListBoxComandos.Items.Add(TXT5)
                            TimerComandos.Enabled = True

                            Continue While
                        End If

                    End If

                End While

            End If

        Next linea
SALIR:


        If Z_LISSINO.Text = "1" Then

            If Z_ZLLLLL.Text = "XXXX" Then
                VERIFICAR_LICENCIA("2", "")
            Else

                If O_ACTIVARFIREWALL.Checked = True Then
                    CREAR_FICHERO_FIREWALL_IP()
                    CREAR_FICHERO_FIREWALLHOSTS()
                    LISTAR_ESPECIFICACIONES_FIREWALL365()
                End If
                TXT3 = "N"
                If Mid(Z_ZLLLLL.Text, 1, 1) = "S" Then
                    TXT3 = "S"
                    Z_LICENSE.Text = "Licencia Premium"
                End If
                If Mid(Z_ZLLLLL.Text, 1, 1) = "F" Then
                    TXT3 = "S"
                    Z_LICENSE.Text = "Licencia Standard"
                End If
                If Mid(Z_ZLLLLL.Text, 1, 1) = "M" Then
                    TXT3 = "N"
                    Z_LICENSE.Text = "Licencia incorrecta"
                End If
                If Mid(Z_ZLLLLL.Text, 1, 1) = "N" Then
                    TXT3 = "N"
                    Z_LICENSE.Text = "Licencia incorrecta"
                End If
                If TXT3 = "N" Then
                    P_DESBLOQUEAR.Visible = False
                Else
                    CREAR_FICHERO_LICENSE("C:\Belvotia\Lorrevik\L\config\lic.dll")
                End If
                ACTIVAR_DESACTIVAR_RELOJES(0)
                ACTIVAR_DESACTIVAR_RELOJES(1)

            End If

        End If
        Z_LISSINO.Text = ""

    End Sub


    Sub ACTUALIZAR_INFO_RECIBIDA(TEXTOD)

        Dim CONT, CHK, i, linea, TXT3 As Object
        Dim TIPUS, QUE1, NUMERO, TEXTO, ULTIMO, CODIGO, NOMINICIAL, VERSIONINICIAL, NOMBREINICIAL, NOMBREPROG, FECHAPROG, VERSIONPROG As Object

        TIPUS = Mid(TEXTOD, 1, 1)
        QUE1 = Mid(TEXTOD, 1, 6)
        NUMERO = Mid(TEXTOD, 7, 1)
        TEXTO = Mid(TEXTOD, 8, Len(TEXTOD) - 8)
        ULTIMO = Strings.Right(TEXTOD, 1)
        If NUMERO <> ";" Or ULTIMO <> ";" Then Exit Sub


        ' TRADUEM PER ZONES QUE ENS A MANDAT (Z) DADES PÚBLIQUES DEL PROGRAMA
        If TIPUS = "Z" Then
            If QUE1 = "ZLLLLL" Then
                Z_ZLLLLL.Text = TEXTO
                Exit Sub
            End If


            If QUE1 = "ZAAAAA" Then
                Z_ZAAAAA.Text = TEXTO
                Exit Sub
            End If

            If QUE1 = "ZFFFFF" Then
                Z_VALIDAHASTA.Text = TEXTO '  dies per validar
                Exit Sub
            End If

            If QUE1 = "ZVVVVV" Then
                Z_VERSIONPROGWEB.Text = TEXTO
                Exit Sub
            End If

            If QUE1 = "ZNNNNN" Or QUE1 = "ZPUK00" Then  ' NÚMERO PUK
                Z_PUK.Text = TEXTO
                Exit Sub
            End If


        End If

        ' TRADUIR INFO PER PARTS
        If TIPUS = "W" Then

            i = DataGridViewHardware.Rows.Count
            CONT = 0
            For linea = 0 To i - 1
                CHK = DataGridViewHardware.Item(2, linea).Value
                If CHK = QUE1 Then
                    DataGridViewHardware.Item(3, linea).Value = TEXTO
                    CONT = 1
                End If
            Next linea


            If CONT = 0 And QUE1 <> "WPROGS" Then
                If QUE1 <> "WSSS00" Then
                    ListBoxChange.Items.Add(QUE1 & ";")
                End If
            End If


            ' SI ENCONTRAMOS EL PROGRAMA HEMOS DE VER SI LA VERSIÓN ES LA MISMA WPROGS;NOMBREPROG;VERSION;FECHA;ACCION

            If QUE1 <> "WPROGS" Then
            Else
                CONT = 0
                NOMINICIAL = ""
                i = DataGridViewProgs.Rows.Count
                For linea = 0 To i - 1 ' miramos si está el programa
                    NOMBREPROG = DataGridViewProgs.Item(0, linea).Value '  programa
                    VERSIONPROG = DataGridViewProgs.Item(2, linea).Value ' VERSION
                    FECHAPROG = DataGridViewProgs.Item(3, linea).Value '   fecha

                    NOMINICIAL = NOMBREPROG & ";" & VERSIONPROG & ";" & FECHAPROG & ";"
                    NOMBREINICIAL = Mid(TEXTO, 1, InStr(TEXTO, ";") - 1) ' programa
                    VERSIONINICIAL = Mid(TEXTO, 1, Len(TEXTO) - 1) '   VERSIO A COMPARAR
                    If NOMBREINICIAL = NOMBREPROG Then   ' PROGRAMA
                        If NOMINICIAL = VERSIONINICIAL Then
                            DataGridViewProgs.Item(6, linea).Value = "X"
                            DataGridViewProgs.Item(7, linea).Value = TEXTO
                        End If
                        CONT = 1
                        CODIGO = Mid(TEXTO, Len(TEXTO), 1)
                        DataGridViewProgs.Item(8, linea).Value = CODIGO
                        If CODIGO = "A" Or CODIGO = "D" Then
                            ACCION_PROGRAMA(NOMBREPROG, CODIGO)
                        End If
                        GoTo SALIR2
                    End If
                Next linea
            End If

SALIR2:
            If CONT = 0 And QUE1 = "WPROGS" Then
                TXT3 = QUE1 & ";" & Mid(TEXTO, 1, Len(TEXTO) - 1) & "E"
                ListBoxChange.Items.Add(TXT3)
            End If

        End If

        ' retorn de hores
        ' no fem servir la U 

        If TIPUS <> "U" Then
        End If

        ' FIREWALL
        If TIPUS = "F" Then
            If QUE1 = "FHOR00" Then

                CREAR_FICHERO_FIREWALL("VACIO", TEXTO)

            ElseIf QUE1 = "FWEB00" Then
                If Len(TEXTO) > 2 Then
                    List_perso.Items.Add(TEXTO)
                End If
            ElseIf QUE1 = "FNWK00" Then
                C_NETWORKSWeb.Text = TEXTO
            ElseIf QUE1 = "FTIP00" Then
                C_TIPOWeb.Text = TEXTO
            ElseIf QUE1 = "FNIP00" Then
                Z_IPWeb.Text = TEXTO
            ElseIf QUE1 = "FMSK00" Then
                Z_MASKWeb.Text = TEXTO
            ElseIf QUE1 = "FGAT00" Then
                Z_GATEWAYWeb.Text = TEXTO
            ElseIf QUE1 = "FDN100" Then
                Z_DNS1Web.Text = TEXTO
            ElseIf QUE1 = "FDN200" Then
                Z_DNS2Web.Text = TEXTO
            ElseIf QUE1 = "FMAC00" Then
                Z_MYMACADDRESSWeb.Text = TEXTO
            End If

        End If

        ' monitoritzar hores, no es fa servir

        If TIPUS <> "B" Then
        End If


        ' info que mana shutdown
        If TIPUS <> "K" Then
        End If

        ' REVISION DE VERSIONES
        If TIPUS <> "V" Then
        Else

            If QUE1 = "VERSIO" Then
                Z_ULTIMAVERPROG.Text = TEXTO
            ElseIf QUE1 = "VERSUS" Then
                Z_ULTIMAVERPROGV.Text = TEXTO
            ElseIf QUE1 = "VERURL" Then
                Z_URLDOWNLOAD.Text = TEXTO
            ElseIf QUE1 = "VERUPD" Then
                Z_URLUPDATE.Text = TEXTO
            Else
            End If

        End If

    End Sub

    Sub ACCION_PROGRAMA(NOMBREPROG, ACCION)

        Dim ALERTA, OUTFILE2, nomusuari, WEBCODE As Object

        ALERTA = "T"
        nomusuari = "change"
        OUTFILE2 = "C:\Belvotia\Lorrevik\" & nomusuari & ".bat"
        If System.IO.File.Exists(OUTFILE2) = True Then
            Kill(OUTFILE2)
        End If

        NOMBREPROG = Replace(Replace(NOMBREPROG & "", ControlChars.Quote, ""), "%", "%%")

        WEBCODE = ""
        If ACCION = "D" Then WEBCODE = "winget uninstall --name " & ControlChars.Quote & NOMBREPROG & ControlChars.Quote & " --silent"
        If ACCION = "A" Then WEBCODE = "winget update --name " & ControlChars.Quote & NOMBREPROG & ControlChars.Quote & " --silent"
        If ACCION = "X" Then Exit Sub

        CREAR_BAT(OUTFILE2, WEBCODE)
        LLAMAR_BATMAN_X(ALERTA, nomusuari)

    End Sub

    Private Sub L_FICTECNIC_Click(sender As Object, e As EventArgs) Handles L_FICTECNIC.Click
        FICTECNIC()
    End Sub

End Class
