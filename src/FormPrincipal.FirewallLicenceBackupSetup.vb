' Builds line-per-value configuration files from the form's controls and loads them back: a
' firewall schedule, network settings, a hosts list and a licence record, plus setup for backup
' destinations and copy selection. Each line is passed through ENCRYPTACIO on write and
' DESENCRYPTACIO on read. Every reader depends on the matching writer's line order. The form
' controls are both the source and the target of the data. COPYACTIVA, LICUSER and LICPASS hold
' state that other members of the class use.
Imports System.Security.Principal

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one or more lines to the schedule file, depending on TIPUS. "VACIO" with empty TEXTE
    ''' writes a default grid. "VACIO" or "RELLENADO" with text appends that text as a line. Any
    ''' other TIPUS opens the file and writes nothing.
    ''' </summary>
    Sub CREAR_FICHERO_FIREWALL(ByVal TIPUS, ByVal TEXTE)
        Dim X, Y As Object
        Dim ARXIUCONNEXIO As String = "C:\Belvotia\Lorrevik\F\config\xtimes.dll"
        ' Only a line starting with "00H00" resets the file, so the first line of a new
        ' configuration starts it fresh and later lines append. For example, "00H30;..." goes
        ' after the existing content.
        If TIPUS = "VACIO" And TEXTE <> "" Then
            If Strings.Left(TEXTE, 5) = "00H00" Then 'nova configuracio
                If System.IO.File.Exists(ARXIUCONNEXIO) Then Kill(ARXIUCONNEXIO)
                List_perso.Items.Clear()
            End If
        End If
        ' Opened in append mode after the possible Kill, so the file starts empty only when the
        ' reset above ran.
        Dim WRITER As New System.IO.StreamWriter(ARXIUCONNEXIO, True, System.Text.Encoding.UTF8)
        Try
            If TIPUS = "VACIO" And TEXTE = "" Then
                ' Writes 24 hours × 2 half-hours = 48 lines. For I=7, "00"&7 = "007" and Right 2
                ' gives "07", producing "07H00;..." then "07H30;...". For I=12, "0012" gives "12".
                For I As Integer = 0 To 23
                    X = Strings.Right("00" & I, 2)
                    Y = ENCRYPTACIO(X & "H00;5;5;5;5;5;5;5;", "")
                    WRITER.WriteLine(Y)
                    Y = ENCRYPTACIO(X & "H30;5;5;5;5;5;5;5;", "")
                    WRITER.WriteLine(Y)
                Next

            End If
            If TIPUS = "VACIO" And TEXTE <> "" Then
                Y = ENCRYPTACIO(TEXTE, "")
                WRITER.WriteLine(Y)
                WRITER.Close()
            End If

            If TIPUS = "RELLENADO" And TEXTE <> "" Then
                Y = ENCRYPTACIO(TEXTE, "")
                WRITER.WriteLine(Y)
                WRITER.Close()
            End If

        Catch
        End Try
        WRITER.Close()

    End Sub

    ''' <summary>
    ''' Rewrites the network-settings file with seven lines in a fixed order: networks, type, IP,
    ''' mask, gateway, DNS1, DNS2. LEER_FICHERO_FIREWALL_IP reads them back in this same order.
    ''' </summary>
    Sub CREAR_FICHERO_FIREWALL_IP() 'IP
        Dim X As Object
        Dim ARXIUXIP As String = "C:\Belvotia\Lorrevik\F\config\xip.dll"
        If System.IO.File.Exists(ARXIUXIP) Then
            Kill(ARXIUXIP)
        End If

        ' An IP text shorter than 6 characters, such as "" or "1.2.3", forces the type to DHCP
        ' before saving.
        If Len(Z_IP.Text) < 6 Then
            C_TIPO.Text = "DHCP"
        Else
        End If


        Dim WRITER As New System.IO.StreamWriter(ARXIUXIP, True, System.Text.Encoding.UTF8)


        Try

            ' Leading and trailing spaces are trimmed from every field before it is encoded.
            X = ENCRYPTACIO(LTrim(RTrim(C_NETWORKS.Text)), "")
            WRITER.WriteLine(X)
            X = ENCRYPTACIO(LTrim(RTrim(C_TIPO.Text)), "")
            WRITER.WriteLine(X)
            X = ENCRYPTACIO(LTrim(RTrim(Z_IP.Text)), "")
            WRITER.WriteLine(X)
            X = ENCRYPTACIO(LTrim(RTrim(Z_MASK.Text)), "")
            WRITER.WriteLine(X)
            X = ENCRYPTACIO(LTrim(RTrim(Z_GATEWAY.Text)), "")
            WRITER.WriteLine(X)
            X = ENCRYPTACIO(LTrim(RTrim(Z_DNS1.Text)), "")
            WRITER.WriteLine(X)
            X = ENCRYPTACIO(LTrim(RTrim(Z_DNS2.Text)), "")
            WRITER.WriteLine(X)

        Catch
        End Try
        WRITER.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the hosts file from List_perso, one encoded line per entry. Empty entries are
    ''' skipped, so blanked rows produce no line.
    ''' </summary>
    Sub CREAR_FICHERO_FIREWALLHOSTS()
        Dim X, I As Object
        Dim LENS = List_perso.Items.Count
        Dim ARXIUCONNEXIO As String = "C:\Belvotia\Lorrevik\F\config\xhosts.dll"
        If System.IO.File.Exists(ARXIUCONNEXIO) Then
            Kill(ARXIUCONNEXIO)
        End If
        Dim WRITER As New System.IO.StreamWriter(ARXIUCONNEXIO, True, System.Text.Encoding.UTF8)
        Try
            For I = 0 To LENS - 1

                If List_perso.Items(I) <> "" Then
                    X = ENCRYPTACIO(List_perso.Items(I), "")
                    WRITER.WriteLine(X)
                End If
            Next
        Catch
        End Try
        WRITER.Close()
    End Sub
    Sub LEER_FICHERO_FIREWALL_IP()
        Dim RECDATA As String
        ' The type choices are reset to DHCP and MANUAL on every call, even when the file is
        ' missing and nothing else is loaded.
        C_TIPO.Items.Clear()
        C_TIPO.Items.Add("DHCP")
        C_TIPO.Items.Add("MANUAL")
        Dim ARXIUXIP As String = "C:\Belvotia\Lorrevik\F\config\xip.dll"
        If System.IO.File.Exists(ARXIUXIP) = False Then
            Exit Sub
        End If
        ' Reads exactly seven lines in the order CREAR_FICHERO_FIREWALL_IP wrote them.
        Dim READER As New System.IO.StreamReader(ARXIUXIP)
        RECDATA = DESENCRYPTACIO(READER.ReadLine)
        C_NETWORKS.Text = RECDATA
        RECDATA = DESENCRYPTACIO(READER.ReadLine)
        C_TIPO.Text = RECDATA
        RECDATA = DESENCRYPTACIO(READER.ReadLine)
        Z_IP.Text = RECDATA
        RECDATA = DESENCRYPTACIO(READER.ReadLine)
        Z_MASK.Text = RECDATA
        RECDATA = DESENCRYPTACIO(READER.ReadLine)
        Z_GATEWAY.Text = RECDATA
        RECDATA = DESENCRYPTACIO(READER.ReadLine)
        Z_DNS1.Text = RECDATA
        RECDATA = DESENCRYPTACIO(READER.ReadLine)
        Z_DNS2.Text = RECDATA
        READER.Close()

    End Sub

    Sub LISTAR_ESPECIFICACIONES_LICENSE365()
        ' Any error below is skipped and execution continues with the next statement.
        On Error Resume Next
        Dim currentUser As WindowsIdentity = WindowsIdentity.GetCurrent
        ' Fills Z_LICUSER from the licence file, or with an empty value when the file is absent.
        LEER_FICHERO_LICENSE()
        If Z_LICUSER.Text = "" Then
            Z_LICENSE.Text = "Licencia incorrecta"
            P_DESBLOQUEAR.Visible = False
            Exit Sub
        End If
        ' Reached only when a licence user was loaded.
        VERIFICAR_LICENCIA("1", "")
    End Sub
    ''' <summary>
    ''' Reads the six licence lines in the order CREAR_FICHERO_LICENSE writes them: user, pass,
    ''' ZLLLLL, ZAAAAA, VALIDAHASTA, PUK. LICUSER and LICPASS are kept at class level. The other
    ''' four values are only shown in their text boxes.
    ''' </summary>
    Sub LEER_FICHERO_LICENSE()
        Dim ARXIU = "C:\Belvotia\Lorrevik\L\config\lic.dll"
        Dim ZAAAAA, ZLLLLL, VALIDAHASTA, PUK
        ' With no file, every value becomes empty and LICVERIFICAR 0. The GoTo still runs the
        ' SALTA block so the boxes are cleared and the status bar is reset.
        If System.IO.File.Exists(ARXIU) = False Then
            LICUSER = ""
            LICPASS = ""
            ZLLLLL = ""
            ZAAAAA = ""
            VALIDAHASTA = ""
            PUK = ""
            LICVERIFICAR = 0
            GoTo SALTA
        End If
        Dim I, REC
        Dim RECDATA As String
        Dim RECDATA1 As String
        Dim RECDATA2 As String
        Dim RECDATA3 As String
        Dim RECDATA4 As String
        Dim RECDATA5 As String
        Dim REC1, REC2, REC3, REC4, REC5

        RECDATA = ARXIU
        Dim READER As New System.IO.StreamReader(RECDATA)
        ' The status text and progress value are shown while reading and reset to "" and 100 at
        ' SALTA.
        ToolStripStatusLabel1.Text = "License365..."
        ToolStripProgressBar1.Value = 0
        StatusStrip1.Refresh()

        REC1 = READER.ReadLine
        REC2 = READER.ReadLine
        ZLLLLL = READER.ReadLine
        ZAAAAA = READER.ReadLine
        VALIDAHASTA = READER.ReadLine
        PUK = READER.ReadLine


        LICUSER = DESENCRYPTACIO(REC1)
        LICPASS = DESENCRYPTACIO(REC2)
        ZLLLLL = DESENCRYPTACIO(ZLLLLL)
        ZAAAAA = DESENCRYPTACIO(ZAAAAA)
        VALIDAHASTA = DESENCRYPTACIO(VALIDAHASTA)
        PUK = DESENCRYPTACIO(PUK)


        READER.Close()

SALTA:
        Z_LICUSER.Text = LICUSER
        Z_LICPASS.Text = LICPASS
        Z_ZLLLLL.Text = ZLLLLL
        Z_ZAAAAA.Text = ZAAAAA
        Z_VALIDAHASTA.Text = VALIDAHASTA
        Z_PUK.Text = PUK

        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = 100
        StatusStrip1.Refresh()
    End Sub

    ''' <summary>
    ''' Replaces FIC with six encoded lines in the order LEER_FICHERO_LICENSE reads them.
    ''' </summary>
    Sub CREAR_FICHERO_LICENSE(FIC)
        If System.IO.File.Exists(FIC) Then
            Kill(FIC)
        End If
        ' These locals shadow the class-level LICUSER and LICPASS, so saving leaves those fields
        ' unchanged.
        Dim LICUSER = Z_LICUSER.Text
        Dim LICPASS = Z_LICPASS.Text
        Dim ZLLLLL = Z_ZLLLLL.Text
        Dim ZAAAAA = Z_ZAAAAA.Text
        Dim VALIDAHASTA = Z_VALIDAHASTA.Text
        Dim PUK = Z_PUK.Text
        ' Empty fields are written as "X", so no line in the file is blank.
        If LICUSER = "" Then LICUSER = "X"
        If LICPASS = "" Then LICPASS = "X"
        If ZLLLLL = "" Then ZLLLLL = "X"
        If ZAAAAA = "" Then ZAAAAA = "X"
        If VALIDAHASTA = "" Then VALIDAHASTA = "X"
        If PUK = "" Then PUK = "X"
        ' The current minute (0–59, for example 37 at 10:37) is passed as the second argument to
        ' every ENCRYPTACIO call here. The reader calls DESENCRYPTACIO with the line alone.
        Dim XORXAMINS = Minute(Now())
        LICUSER = ENCRYPTACIO(LICUSER, XORXAMINS)
        LICPASS = ENCRYPTACIO(LICPASS, XORXAMINS)
        ZLLLLL = ENCRYPTACIO(ZLLLLL, XORXAMINS)
        ZAAAAA = ENCRYPTACIO(ZAAAAA, XORXAMINS)
        VALIDAHASTA = ENCRYPTACIO(VALIDAHASTA, XORXAMINS)
        PUK = ENCRYPTACIO(PUK, XORXAMINS)
        Dim D As Date = Now()
        Dim ARXIUCONNEXIO As String = FIC
        Dim WRITER As New System.IO.StreamWriter(ARXIUCONNEXIO, True, System.Text.Encoding.UTF8)
        Try
            WRITER.WriteLine(LICUSER)
            WRITER.WriteLine(LICPASS)
            WRITER.WriteLine(ZLLLLL)
            WRITER.WriteLine(ZAAAAA)
            WRITER.WriteLine(VALIDAHASTA)
            WRITER.WriteLine(PUK)
            WRITER.Close()
        Catch
        End Try
        WRITER.Close()
    End Sub

    Sub EMPLENAR_COMBOS()
        Dim I As Integer, X
        Z_HOURX.Items.Clear()
        Z_MINUTEX.Items.Clear()
        Z_COPIES1.Items.Clear()
        Z_COPIES2.Items.Clear()
        Z_COPIES3.Items.Clear()
        Z_MINUTEX.Items.Clear()
        C_MINUTECRYPTO.Items.Clear()
        C_LEVELCRYPTO.Items.Clear()
        Z_TOLERANCE.Items.Clear()
        C_RANGO.Items.Clear()
        ' Hours become two-digit strings "00"–"23", and minutes "00"–"59". C_MINUTECRYPTO gets the
        ' integers 0–59 instead.
        For I = 0 To 23
            X = Strings.Right("00" & I, 2)
            Z_HOURX.Items.Add(X)
        Next
        For I = 0 To 59
            X = Strings.Right("00" & I, 2)
            Z_MINUTEX.Items.Add(X)
            C_MINUTECRYPTO.Items.Add(I)
        Next
        ' Right("000"&5,3) gives "005" and 100 gives "100", so the copy counts are the strings
        ' "001"–"100". The level and tolerance lists get the integers 1–100.
        For I = 1 To 100
            X = Strings.Right("000" & I, 3)
            Z_COPIES1.Items.Add(X)
            Z_COPIES2.Items.Add(X)
            Z_COPIES3.Items.Add(X)
            C_LEVELCRYPTO.Items.Add(I)
            Z_TOLERANCE.Items.Add(I)
        Next
        ' C_RANGO offers 1–255 and starts at "1".
        For I = 1 To 255
            C_RANGO.Items.Add(I)
        Next
        C_RANGO.Text = "1"
    End Sub
    Sub VERIFICAR_DESTINO_CONECTADO()
        ' An error on one destination, such as a drive that is not connected, is skipped and the
        ' next call still runs.
        On Error Resume Next
        ' When the first destination is empty, nothing is prepared, even if destinations 2 or 3
        ' are filled.
        If Z_DESTINATION1.Text = "" Then
            Exit Sub
        End If
        CREAR_CARPETA_DESTINO(Z_DESTINATION1.Text)
        CREAR_CARPETA_DESTINO(Z_DESTINATION2.Text)
        CREAR_CARPETA_DESTINO(Z_DESTINATION3.Text)
        CREAR_FICHERO_LOG_DESTINO(Z_DESTINATION1.Text)
        CREAR_FICHERO_LOG_DESTINO(Z_DESTINATION2.Text)
        CREAR_FICHERO_LOG_DESTINO(Z_DESTINATION3.Text)
    End Sub
    ''' <summary>
    ''' Both "" and the placeholder "X" mean no destination. A MkDir error, such as an existing
    ''' folder, is ignored.
    ''' </summary>
    Sub CREAR_CARPETA_DESTINO(ByVal DESTI)
        On Error Resume Next
        If DESTI = "" Then Exit Sub
        If DESTI = "X" Then Exit Sub
        MkDir(DESTI)
    End Sub
    Sub CREAR_FICHERO_LOG_DESTINO(DESTI)
        If DESTI = "" Then Exit Sub
        If DESTI = "X" Then Exit Sub
        ' DESTI is joined without a separator, so it must end in "\". For example, "E:\Dest\" puts
        ' the log inside E:\Dest.
        Dim ARXIU = DESTI & "BelvotiaBackup.dll"
        If System.IO.File.Exists(ARXIU) Then
            Kill(ARXIU)
        End If
        ' The log is recreated holding only the current timestamp.
        Dim SR As New System.IO.StreamWriter(ARXIU, True, System.Text.Encoding.UTF8)
        Try
            SR.WriteLine(Now())
            SR.Close()
        Catch
        End Try
        SR.Close()
    End Sub
    Private Sub List_Copys_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_Copys.SelectedIndexChanged
        CAMBIOCOPIACLICK()
    End Sub
    ''' <summary>
    ''' Splits the selected item by fixed positions: characters 1–7 are the copy id, 9–10 the hour
    ''' and 12–13 the minute. For example, "ABCDEFG 08:30" gives "ABCDEFG", "08" and "30".
    ''' </summary>
    Sub CAMBIOCOPIACLICK()
        Dim LLISTAONCLICK = List_Copys.SelectedItem
        If LLISTAONCLICK = "" Then
            Exit Sub
        End If
        ' COPYACTIVA is class state. It selects which copy the two LEER_CONFIG calls below load.
        COPYACTIVA = Mid(LLISTAONCLICK, 1, 7)
        Dim COPYHH = Mid(LLISTAONCLICK, 9, 2)
        Dim COPYMM = Mid(LLISTAONCLICK, 12, 2)
        Z_HOURX.Text = COPYHH
        Z_MINUTEX.Text = COPYMM
        List_From.Items.Clear()
        LEER_CONFIG_CARPETAS(COPYACTIVA)
        LEER_CONFIG_DESTINO(COPYACTIVA)
        ' The destination list is rebuilt from the Z_DESTINATION boxes only after
        ' LEER_CONFIG_DESTINO has run for the selected copy. Empty boxes are left out.
        List_Copys_Destinations.Items.Clear()
        List_Historic.Items.Clear()
        If Z_DESTINATION1.Text <> "" Then List_Copys_Destinations.Items.Add(Z_DESTINATION1.Text)
        If Z_DESTINATION2.Text <> "" Then List_Copys_Destinations.Items.Add(Z_DESTINATION2.Text)
        If Z_DESTINATION3.Text <> "" Then List_Copys_Destinations.Items.Add(Z_DESTINATION3.Text)
        List_Copys_Destinations.Refresh()
    End Sub
    Private Sub O_NEWPATH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles O_NEWPATH.Click
        Dim fldrDlg As New FolderBrowserDialog
        Dim result As DialogResult
        Dim RESPOSTA1
        result = fldrDlg.ShowDialog()
        RESPOSTA1 = ""
        If result = Windows.Forms.DialogResult.OK Then
            folderName = fldrDlg.SelectedPath
            ' A path is taken only when the dialog returns OK and fileOpened is False. Otherwise
            ' RESPOSTA1 stays "".
            If fileOpened = False Then
                RESPOSTA1 = folderName
                If Strings.Right(RESPOSTA1, 1) <> "\" Then RESPOSTA1 = RESPOSTA1 & "\"
            End If
        End If
        ' Skips a cancelled dialog (""). A root such as "C:\" has 3 characters and is accepted.
        If Len(RESPOSTA1) < 3 Then
            Exit Sub
        End If
        If (Strings.Right(RESPOSTA1, 1) <> "\") Then
            RESPOSTA1 = RESPOSTA1 & "\"
        End If
        List_From.Items.Add(RESPOSTA1)
    End Sub
    Private Sub O_DELETEPATH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles O_DELETEPATH.Click
        If List_From.SelectedItem <> "" Then
            Dim COPYINDEX = List_From.SelectedIndex
            ' The entry is blanked rather than removed, so it stays as an empty row at the same
            ' index.
            List_From.Items(COPYINDEX) = ""
        End If
    End Sub
    Private Sub O_SAVECOPY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles O_SAVECOPY.Click
        SAVINGCONFIGCOPY()
    End Sub

End Class
