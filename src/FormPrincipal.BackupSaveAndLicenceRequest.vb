' Saves the backup setup shown on the form into config files and sends licence details to a web
' endpoint. SAVINGCONFIGCOPY rewrites the list of copies, then the active copy's source folders
' and its three destinations. Each line passes through ENCRYPTACIO before it is written, and the
' list is reloaded with LEER_FICHERO_COPIES at the end. The licence button checks its input and
' then calls VERIFICAR_LICENCIA. That method joins the encrypted user, password, PC name and PC id
' into a query string, picks an endpoint by TIPUS and navigates WebBrowser1 to it.
Imports System.IO

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes three files in order: the list of copies into copies2.dll, then xfrom.dll and xto.dll
    ''' in the COPYACTIVA subfolder, and finally swaps copies2.dll in as copies.dll. The writers are
    ''' created outside the Try blocks, so a missing folder raises an exception.
    ''' </summary>
    Public Sub SAVINGCONFIGCOPY()
        ' Hour and minute are left-padded to two digits. For example, "7" and "5" become "07" and
        ' "05", so the entry reads COPYACTIVA_07:05.
        Dim MCOPIA = COPYACTIVA & "_" & Strings.Right("00" & Z_HOURX.Text, 2) & ":" & Strings.Right("00" & Z_MINUTEX.Text, 2)
        Dim MTOT = List_Copys.Items.Count
        Call HISTORIC("B", "SAVE CONFIGURATION:" & MCOPIA & " FOLDERS:" & MTOT)

        Dim COPIAX = "C:\Belvotia\Lorrevik\B\config\copies2.dll"

        ' The writer below opens in append mode, so the old file is deleted first; otherwise old
        ' lines would remain.
        If File.Exists(COPIAX) Then Kill(COPIAX)

        Dim ALMACEN5 As System.IO.StreamWriter = New System.IO.StreamWriter(COPIAX, True, System.Text.Encoding.UTF8)
        Try
            For i = 0 To MTOT - 1
                TEXTOHISTORIC = List_Copys.Items.Item(i)
                ' The first seven characters identify the copy and are compared with COPYACTIVA.
                Dim CNAME = Mid(TEXTOHISTORIC, 1, 7)

                ' Entries of five characters or fewer are dropped.
                If Len(TEXTOHISTORIC) > 5 Then
                    ' Other copies are kept as they are. The active copy's entry is replaced with
                    ' the newly built name and time.
                    If CNAME <> COPYACTIVA Then
                        TEXTOHISTORIC = ENCRYPTACIO(TEXTOHISTORIC, "")
                        ALMACEN5.WriteLine(TEXTOHISTORIC)
                    Else
                        MCOPIA = ENCRYPTACIO(MCOPIA, "")
                        ALMACEN5.WriteLine(MCOPIA)
                    End If
                End If
            Next
            ALMACEN5.Close()
        Catch
        End Try

        Dim CARPETA As String = "C:\Belvotia\Lorrevik\B\config\" & COPYACTIVA & "\xfrom.dll"

        If File.Exists(CARPETA) Then Kill(CARPETA)

        Dim LONG3 = List_From.Items.Count
        ' An empty source list gets the placeholder "X". The length filter below skips entries of
        ' two characters or fewer, so the file is then created empty.
        If LONG3 = 0 Then List_From.Items.Add("X")
        LONG3 = List_From.Items.Count

        Dim ALMACEN1 As System.IO.StreamWriter = New System.IO.StreamWriter(CARPETA, True, System.Text.Encoding.UTF8)
        Try
            For i = 0 To LONG3 - 1
                TEXTOHISTORIC = List_From.Items.Item(i)
                If Len(TEXTOHISTORIC) > 2 Then
                    TEXTOHISTORIC = ENCRYPTACIO(TEXTOHISTORIC, "")
                    ALMACEN1.WriteLine(TEXTOHISTORIC)
                End If
            Next
            ALMACEN1.Close()
        Catch
        End Try

        ' Blank count and encrypt fields default to "001" and "N", so every destination line keeps
        ' the same layout.
        If Z_COPIES1.Text = "" Then Z_COPIES1.Text = "001"
        If Z_ENCRYPT1.Text = "" Then Z_ENCRYPT1.Text = "N"

        If Z_COPIES2.Text = "" Then Z_COPIES2.Text = "001"
        If Z_ENCRYPT2.Text = "" Then Z_ENCRYPT2.Text = "N"

        If Z_COPIES3.Text = "" Then Z_COPIES3.Text = "001"
        If Z_ENCRYPT3.Text = "" Then Z_ENCRYPT3.Text = "N"

        CARPETA = "C:\Belvotia\Lorrevik\B\config\" & COPYACTIVA & "\xto.dll"

        If File.Exists(CARPETA) Then Kill(CARPETA)

        ' "X" marks an unused destination. Real paths get a trailing backslash.
        If Z_DESTINATION1.Text = "" Then Z_DESTINATION1.Text = "X"
        If Z_DESTINATION2.Text = "" Then Z_DESTINATION2.Text = "X"
        If Z_DESTINATION3.Text = "" Then Z_DESTINATION3.Text = "X"

        If Z_DESTINATION1.Text <> "X" Then
            If Strings.Right(Z_DESTINATION1.Text, 1) <> "\" Then Z_DESTINATION1.Text = Z_DESTINATION1.Text & "\"
        End If
        If Z_DESTINATION2.Text <> "X" Then
            If Strings.Right(Z_DESTINATION2.Text, 1) <> "\" Then Z_DESTINATION2.Text = Z_DESTINATION2.Text & "\"
        End If
        If Z_DESTINATION3.Text <> "X" Then
            If Strings.Right(Z_DESTINATION3.Text, 1) <> "\" Then Z_DESTINATION3.Text = Z_DESTINATION3.Text & "\"
        End If

        Dim ALMACEN2 As System.IO.StreamWriter = New System.IO.StreamWriter(CARPETA, True, System.Text.Encoding.UTF8)
        Try

            ' Each destination line reads copies;encrypt;seven S/N day flags;destination;. For
            ' example, count 001, encrypt N, only day 1 ticked and D:\Bk\ give
            ' "001;N;S;N;N;N;N;N;N;D:\Bk\;" before ENCRYPTACIO.
            Dim DIA1 = "N", DIA2 = "N", DIA3 = "N", DIA4 = "N", DIA5 = "N", DIA6 = "N", DIA7 = "N"
            Dim DIA = Z_COPIES1.Text & ";" & Z_ENCRYPT1.Text & ";"
            If destino1dia1.Checked = True Then DIA1 = "S"
            If destino1dia2.Checked = True Then DIA2 = "S"
            If destino1dia3.Checked = True Then DIA3 = "S"
            If destino1dia4.Checked = True Then DIA4 = "S"
            If destino1dia5.Checked = True Then DIA5 = "S"
            If destino1dia6.Checked = True Then DIA6 = "S"
            If destino1dia7.Checked = True Then DIA7 = "S"
            DIA = DIA & DIA1 & ";" & DIA2 & ";" & DIA3 & ";" & DIA4 & ";" & DIA5 & ";" & DIA6 & ";" & DIA7 & ";"
            DIA = DIA & Z_DESTINATION1.Text & ";"
            DIA = ENCRYPTACIO(DIA, "")
            ALMACEN2.WriteLine(DIA)

            DIA1 = "N" : DIA2 = "N" : DIA3 = "N" : DIA4 = "N" : DIA5 = "N" : DIA6 = "N" : DIA7 = "N"
            DIA = Z_COPIES2.Text & ";" & Z_ENCRYPT2.Text & ";"
            If destino2dia1.Checked = True Then DIA1 = "S"
            If destino2dia2.Checked = True Then DIA2 = "S"
            If destino2dia3.Checked = True Then DIA3 = "S"
            If destino2dia4.Checked = True Then DIA4 = "S"
            If destino2dia5.Checked = True Then DIA5 = "S"
            If destino2dia6.Checked = True Then DIA6 = "S"
            If destino2dia7.Checked = True Then DIA7 = "S"
            DIA = DIA & DIA1 & ";" & DIA2 & ";" & DIA3 & ";" & DIA4 & ";" & DIA5 & ";" & DIA6 & ";" & DIA7 & ";"
            DIA = DIA & Z_DESTINATION2.Text & ";"
            DIA = ENCRYPTACIO(DIA, "")
            ALMACEN2.WriteLine(DIA)

            DIA1 = "N" : DIA2 = "N" : DIA3 = "N" : DIA4 = "N" : DIA5 = "N" : DIA6 = "N" : DIA7 = "N"
            DIA = Z_COPIES3.Text & ";" & Z_ENCRYPT3.Text & ";"
            If destino3dia1.Checked = True Then DIA1 = "S"
            If destino3dia2.Checked = True Then DIA2 = "S"
            If destino3dia3.Checked = True Then DIA3 = "S"
            If destino3dia4.Checked = True Then DIA4 = "S"
            If destino3dia5.Checked = True Then DIA5 = "S"
            If destino3dia6.Checked = True Then DIA6 = "S"
            If destino3dia7.Checked = True Then DIA7 = "S"
            DIA = DIA & DIA1 & ";" & DIA2 & ";" & DIA3 & ";" & DIA4 & ";" & DIA5 & ";" & DIA6 & ";" & DIA7 & ";"
            DIA = DIA & Z_DESTINATION3.Text & ";"
            DIA = ENCRYPTACIO(DIA, "")
            ALMACEN2.WriteLine(DIA)
            ALMACEN2.Close()

        Catch

        End Try
        ' The list was written to copies2.dll, so copies.dll is replaced only after that file is
        ' finished. The temporary file is then copied over and deleted, and LEER_FICHERO_COPIES
        ' reads the result back.
        CARPETA = "C:\Belvotia\Lorrevik\B\config\copies.dll"
        COPIAX = "C:\Belvotia\Lorrevik\B\config\copies2.dll"

        Kill(CARPETA)
        System.IO.File.Copy(COPIAX, CARPETA)
        Call Kill(COPIAX)
        Call LEER_FICHERO_COPIES(CARPETA)

        List_Copys.Text = COPYACTIVA & "_" & Strings.Right("00" & Z_HOURX.Text, 2) & ":" & Strings.Right("00" & Z_MINUTEX.Text, 2)
    End Sub

    Private Sub O_HACERCOPIAAHORA_Click_1(sender As System.Object, e As System.EventArgs) Handles O_HACERCOPIAAHORA.Click
        ' Calls ACTIVAR_DESACTIVAR_RELOJES with 0 and then 1. VERIFICAR is zeroed before and after
        ' VERIFICAR_HORA_COPIA, so the check starts and ends with that flag at zero.
        HISTORIC("Z", "GOTO BEGIN")
        ALINICIO()
        ACTIVAR_DESACTIVAR_RELOJES(0)
        ACTIVAR_DESACTIVAR_RELOJES(1)
        ALSYSTRAY()
        VERIFICAR = 0
        VERIFICAR_HORA_COPIA()
        VERIFICAR = 0
    End Sub

    Private Sub O_GUARDARLIC_Click(sender As System.Object, e As System.EventArgs) Handles O_GUARDARLIC.Click
        ' Needs both fields filled and a password longer than nine characters; otherwise it
        ' returns without any message.
        If Z_LICUSER.Text = "" Then Exit Sub
        If Z_LICPASS.Text = "" Then Exit Sub
        If Len(Z_LICPASS.Text) <= 9 Then Exit Sub
        L_LICENCIAASSIGNADA.Text = "Verificando licencia..."
        L_LICENCIAASSIGNADA.Visible = True
        ' The button is disabled only while the call runs. WebBrowser.Navigate returns without
        ' waiting for the page, so the button is enabled again as soon as the request starts.
        O_GUARDARLIC.Enabled = False
        Z_LICENSE.Text = "License verification..."
        Call VERIFICAR_LICENCIA("1")
        O_GUARDARLIC.Enabled = True
    End Sub

    ''' <summary>
    ''' TIPUS 1 to 5 selects the endpoint. Any other value leaves AURL empty, so the method exits
    ''' after storing TIPUS in Z_LISSINO. INFORMA is appended only for types 2, 4 and 5.
    ''' </summary>
    Public Sub VERIFICAR_LICENCIA(TIPUS, Optional INFORMA = "")
        ' With On Error Resume Next, any failing statement is skipped and the method carries on.
        On Error Resume Next
        Z_LISSINO.Text = TIPUS

        Dim CR1 = Z_LICUSER.Text
        Dim CR2 = Z_LICPASS.Text
        Dim CR3 = Z_NAMEPC.Text
        Dim CR4 = Z_IDPC.Text
        Dim CR5 = Minute(Date.Now)
        CR1 = ENCRYPTACIO(CR1, "")
        CR2 = ENCRYPTACIO(CR2, "")
        CR3 = ENCRYPTACIO(CR3, "")
        CR4 = ENCRYPTACIO(CR4, "")

        ' Fields are joined by "__%__", each with a one-letter prefix: U, P, N and I.
        Dim CR = "U" & CR1
        CR = CR & "__%__P" & CR2
        CR = CR & "__%__N" & CR3
        CR = CR & "__%__I" & CR4
        Dim AURL As String = ""
        If TIPUS = "1" Then AURL = "https://my.backupservice.example/send/info_send.php?values=" & CR
        If TIPUS = "2" Then AURL = "https://my.backupservice.example/receive/info_receive.php?values=" & CR & INFORMA
        If TIPUS = "3" Then AURL = "https://my.backupservice.example/send/info_change.php?values=" & CR
        If TIPUS = "4" Then AURL = "https://my.backupservice.example/receive/info_receiveprogs.php?values=" & CR & INFORMA
        If TIPUS = "5" Then AURL = "https://my.backupservice.example/receive/info_receiveips.php?values=" & CR & INFORMA

        If AURL = "" Then Exit Sub

        ' Z_LINK holds the last request URL built.
        Z_LINK.Text = AURL

        WebBrowser1.Navigate(AURL)
    End Sub

End Class
