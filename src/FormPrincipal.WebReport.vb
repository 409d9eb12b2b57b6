Imports System.IO

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends at most one batch per call, taken from the first stage that has pending data: version,
    ''' hardware rows, change list, network settings, programs, then found hosts. Any stage that
    ''' adds data jumps to FINAL_ACTUALIZACION, so later stages wait for the next call. The sync
    ''' date is recorded and the timer stopped only when every stage is empty.
    ''' </summary>
    Sub CREAR_FICHERO_ACTUALIZACION_WEB()
        ' **********************************************************
        Dim XTIEMPO_ESPERA_CONEXIO As Date
        ' This is taken at entry, so the recorded sync date is when the call started.
        XTIEMPO_ESPERA_CONEXIO = Date.Now
        ' ***********************************************************
        L_XDATA.Text = Date.Now
        ' Si no es licencia premiun o standard salimos
        Dim ZZ_LIC As String
        ZZ_LIC = 0
        If Z_LICENSE.Text = "Licencia Premium" Then ZZ_LIC = 1
        If Z_LICENSE.Text = "Licencia Standard" Then ZZ_LIC = 1
        If ZZ_LIC = 0 Then Exit Sub
        ' *****************************************************************
        If Z_ZLLLLL.Text = "" Then Exit Sub
        ' An empty value or a leading "N" leaves before any stage runs, so the timer is not
        ' stopped either.
        If Mid(Z_ZLLLLL.Text, 1, 1) = "N" Then Exit Sub
        Dim ZZZZ As String
        ZZZZ = ""
        Dim YYY As String
        YYY = "2"
        Dim zzzz1s As Object
        ' COMPROBAR VERSION PROGRAMA
        If Z_VERSIONPROG.Text = "" Then
            Dim z_fichero As String
            z_fichero = "C:\Belvotia\Lorrevik\Lorrevik.exe"
            ' The date is built as yyyymmdd from the file's last write time, with month 3 padded
            ' to "03".
            If File.Exists(z_fichero) Then Z_VERSIONPROG.Text = System.IO.File.GetLastWriteTime(z_fichero).Year & Strings.Right("00" & System.IO.File.GetLastWriteTime(z_fichero).Month, 2) & Strings.Right("00" & System.IO.File.GetLastWriteTime(z_fichero).Day, 2)
        End If
        ' A new version is sent on its own, before any other data.
        If Z_VERSIONPROGWEB.Text <> Z_VERTION.Text Or Z_VERSIONPROGWEB.Text = "" Then
            zzzz1s = ENCRYPTACIO("ZVVVVV;" & Z_VERTION.Text, "")
            ZZZZ = "__%__Z" & zzzz1s
            Z_VERSIONPROGWEB.Text = Z_VERTION.Text
        End If
        If ZZZZ <> "" Then GoTo FINAL_ACTUALIZACION
        ' *****************************************************************
        ' *****************************************************************
        ' *****************************************************************
        ' LISTAR TODOS LOS PROGRAMODORES
        Dim Z0 As Integer
        Z0 = DataGridViewHardware.Rows.Count
        Dim Z01 As Integer
        YYY = "2"
        For Z01 = 0 To Z0 - 1
            Dim z030 As Object
            z030 = DataGridViewHardware.Item(2, Z01).Value
            ' Rows tagged WNPC00 or WSSS00 are never sent from here.
            If z030 = "WNPC00" Then Continue For
            If z030 = "WSSS00" Then Continue For
            Dim Z1 As Object
            Z1 = DataGridViewHardware.Item(1, Z01).Value
            Dim Z1W As Object
            Z1W = DataGridViewHardware.Item(3, Z01).Value
            ' Column 1 holds the current value and column 3 the last value sent. Only rows where
            ' they differ are sent, and column 3 is then updated so the row is not sent again.
            If Z1 = Z1W Then Continue For
            Dim zzzz1z As Object = z030 & ";"
            Dim zzzz1x As Object = Z1
            ' Values that contain a backslash go through TRATAR_ESLACH before encryption.
            If InStr(zzzz1x, "\", CompareMethod.Binary) > 0 Then zzzz1x = TRATAR_ESLACH(Z1)
            zzzz1z = zzzz1z & zzzz1x
            zzzz1s = ENCRYPTACIO(zzzz1z, "")
            ZZZZ = ZZZZ & "__%__Z" & zzzz1s
            ' *****************************************************************
            DataGridViewHardware.Item(3, Z01).Value = DataGridViewHardware.Item(1, Z01).Value
            ' *****************************************************************
            If Len(ZZZZ) > 1400 Then GoTo FINAL_ACTUALIZACION
        Next
        If ZZZZ <> "" Then GoTo FINAL_ACTUALIZACION
        ' *****************************************************************
        ' LISTAR TODOS LOS FICHEROS NO GRABADOS
        Dim Z11 As Integer
        Z11 = ListBoxChange.Items.Count
        If Z11 > 0 Then
            Dim Z111 As Integer
            For Z111 = 0 To Z11 - 1
                Dim ZX1 As Object
                ZX1 = ListBoxChange.Items.Item(Z111)
                ' WNPC00, WSSS00 and empty items are cleared without being sent. An empty item is
                ' also one that was sent on an earlier call.
                If ZX1 = "WNPC00;" Then GoTo ELIMINAR_FICHEROS
                If ZX1 = "WSSS00;" Then GoTo ELIMINAR_FICHEROS
                If ZX1 = "" Then GoTo ELIMINAR_FICHEROS
                If Mid(ZX1, 1, 7) <> "WPROGS;" Then YYY = "2" Else YYY = "4"
                Dim zzzz1z As Object
                ' An entry ending in ";" gets "x" appended, so its last field is never empty.
                If Strings.Right(ZX1, 1) = ";" Then zzzz1z = ENCRYPTACIO(ZX1 & "x", "") Else zzzz1z = ENCRYPTACIO(ZX1, "")
                ZZZZ = ZZZZ & "__%__Z" & zzzz1z
                ' LIMPIAR EL VALOR, PARA QUE NO VUELVA A ENTRAR
                ListBoxChange.Items.Item(Z111) = ""
                ' *****************************************************************
                If Len(ZZZZ) > 1400 Then GoTo FINAL_ACTUALIZACION
ELIMINAR_FICHEROS:
                ListBoxChange.Items.Item(Z111) = ""
            Next
        End If
        ' This runs only when the loop finishes. If the batch filled up, the jump skips it and the
        ' unsent items stay for the next call.
        ListBoxChange.Items.Clear()
        If ZZZZ <> "" Then GoTo FINAL_ACTUALIZACION
        ' *****************************************************************
        ' COMPROBAR CAMBIOS
        ZZZZ = ""
        YYY = "2"
        ' ***********************************************************
NETWORKS_VALUE:
        ' All changed settings go into one batch with no size check. Each Web copy is updated as
        ' soon as its entry is added.
        If C_NETWORKS.Text <> C_NETWORKSWeb.Text Then
            zzzz1s = ENCRYPTACIO("FNWK00;" & C_NETWORKS.Text, "")
            ZZZZ = ZZZZ & "__%__Z" & zzzz1s
            C_NETWORKSWeb.Text = C_NETWORKS.Text
        End If
TIPO_VALUE:
        If C_TIPO.Text <> C_TIPOWeb.Text Then
            zzzz1s = ENCRYPTACIO("FTIP00;" & C_TIPO.Text, "")
            ZZZZ = ZZZZ & "__%__Z" & zzzz1s
            C_TIPOWeb.Text = C_TIPO.Text
        End If
IP_VALUE:
        If Z_IP.Text <> Z_IPWeb.Text Then
            zzzz1s = ENCRYPTACIO("FNIP00;" & Z_IP.Text, "")
            ZZZZ = ZZZZ & "__%__Z" & zzzz1s
            Z_IPWeb.Text = Z_IP.Text
        End If
MASK_VALUE:
        If Z_MASK.Text <> Z_MASKWeb.Text Then
            zzzz1s = ENCRYPTACIO("FMSK00;" & Z_MASK.Text, "")
            ZZZZ = ZZZZ & "__%__Z" & zzzz1s
            Z_MASKWeb.Text = Z_MASK.Text
        End If
GATEWAY_VALUE:
        If Z_GATEWAY.Text <> Z_GATEWAYWeb.Text Then
            zzzz1s = ENCRYPTACIO("FGAT00;" & Z_GATEWAY.Text, "")
            ZZZZ = ZZZZ & "__%__Z" & zzzz1s
            Z_GATEWAYWeb.Text = Z_GATEWAY.Text
        End If
DNS1_VALUE:
        If Z_DNS1.Text <> Z_DNS1Web.Text Then
            zzzz1s = ENCRYPTACIO("FDN100;" & Z_DNS1.Text, "")
            ZZZZ = ZZZZ & "__%__Z" & zzzz1s
            Z_DNS1Web.Text = Z_DNS1.Text
        End If
DNS2_VALUE:
        If Z_DNS2.Text <> Z_DNS2Web.Text Then
            zzzz1s = ENCRYPTACIO("FDN200;" & Z_DNS2.Text, "")
            ZZZZ = ZZZZ & "__%__Z" & zzzz1s
            Z_DNS2Web.Text = Z_DNS2.Text
        End If
MACADDRESS_VALUE:
        If Z_MYMACADDRESS.Text <> Z_MYMACADDRESSWeb.Text Then
            zzzz1s = ENCRYPTACIO("FMAC00;" & Z_MYMACADDRESS.Text, "")
            ZZZZ = ZZZZ & "__%__Z" & zzzz1s
            Z_MYMACADDRESSWeb.Text = Z_MYMACADDRESS.Text
        End If
        If ZZZZ <> "" Then GoTo FINAL_ACTUALIZACION
        ' Standard licences stop here. Programs and hosts are sent only for Premium licences whose
        ' Z_ZLLLLL starts with "S".
        If Z_LICENSE.Text = "Licencia Standard" Then GoTo FINAL_ACTUALIZACION
        Dim ZZ_PROG As Integer
        ZZ_PROG = 0
        If Mid(Z_ZLLLLL.Text, 1, 1) = "S" Then ZZ_PROG = 1
        If Mid(Z_ZLLLLL.Text, 1, 1) = "F" Then ZZ_PROG = 0
        If ZZ_PROG = 0 Then GoTo FINAL_ACTUALIZACION
        ' *****************************************************************
        ' *****************************************************************
        ' *****************************************************************

        ' LISTAR TODOS LOS PROGRAMAS
COMPROBAR_PROGRAMAS:
        Dim Z1a As Integer
        Z1a = DataGridViewProgs.Rows.Count
        ' With fewer than two rows, this goes straight to the hosts stage.
        If Z1a < 2 Then GoTo VOLVER_LISTAR_HARDWARE
        YYY = "4"
        If Z1a = 0 Then
            LISTAR_ESPECIFICACIONES_PROGRAMAS365()
            Z1a = DataGridViewProgs.Rows.Count
        End If
        If Z1a > 0 Then
            Dim Z11a As Integer
            For Z11a = 0 To Z1a - 1
                ' *****************************************************************
                If DataGridViewProgs.Item(6, Z11a).Value = "X" Then Continue For
                Dim ZYY As Object
                ZYY = DataGridViewProgs.Item(5, Z11a).Value
                If ZYY <> "Disponible" Then
                End If
                Dim xx1 As Object
                Dim xx2 As Object
                Dim xx3 As Object
                xx1 = DataGridViewProgs.Item(0, Z11a).Value
                xx2 = DataGridViewProgs.Item(2, Z11a).Value
                xx3 = DataGridViewProgs.Item(3, Z11a).Value
                ZYY = "N"
                If DataGridViewProgs.Item(4, Z11a).Value = "Disponible" Then ZYY = "S"
                ' Column 4 becomes "S" or "N", giving for example "WPROGS;a;b;c;S".
                Dim zzzz1z As Object = "WPROGS;" & xx1 & ";" & xx2 & ";" & xx3 & ";" & ZYY
                zzzz1s = ENCRYPTACIO(zzzz1z, "")
                ZZZZ = ZZZZ & "__%__Z" & zzzz1s
                ' *****************************************************************
                DataGridViewProgs.Item(6, Z11a).Value = "X"
                ' The limit is checked after appending, so a batch can pass 1400 characters by one
                ' entry. Rows not yet marked as sent go out on a later call.
                If Len(ZZZZ) > 1400 Then GoTo FINAL_ACTUALIZACION
            Next
        End If
        If ZZZZ <> "" Then GoTo FINAL_ACTUALIZACION
VOLVER_LISTAR_HARDWARE:
        Dim Z1b As Integer
        Z1b = ListBoxIP.Items.Count
        If Z1b < 1 Then GoTo FINAL_ACTUALIZACION
        YYY = "5"
        Dim ZR1 As Integer = 0
        Dim ZR2 As Integer = 0
        If Z1b > 0 Then
            Dim Zh11b As Integer
            For Zh11b = 0 To Z1b - 1
                ' *****************************************************************
                Dim ZYY As Object
                ZYY = ListBoxIP.Items.Item(Zh11b)
                If Mid(ZYY, 1, 1) = "X" Then Continue For
                ' The first unsent host starts the batch with an RSUP00;N entry. ZR2 keeps that
                ' entry to one per batch.
                If Zh11b = 0 Then
                    Dim zzzz1s1 As Object = ENCRYPTACIO("RSUP00;N", "")
                    ZZZZ = "__%__Z" & zzzz1s1
                    ZR2 = 1
                Else
                    If ZR2 = 0 Then
                        Dim zzzz1s2 As Object = ENCRYPTACIO("RSUP00;N", "")
                        ZZZZ = "__%__Z" & zzzz1s2
                    End If
                End If
                ZR2 = 1
                ' *****************************************************************
                ' NUEVO AJUSTE
                Dim ZX11 As String
                Dim ZX22 As String
                Dim ZX33 As String
                ' Items are fixed-width: characters 1-15, 18-34 and 37-56 give the three fields.
                ' An item of 36 characters or fewer gets "X" as its third field.
                ZX11 = RTrim(LTrim(Mid(ZYY, 1, 15)))
                ZX22 = RTrim(LTrim(Mid(ZYY, 18, 17)))
                If Len(ZYY) > 36 Then ZX33 = RTrim(LTrim(Mid(ZYY, 37, 20))) Else ZX33 = "X"
                Dim ZX44 As String
                ZX44 = ""
                Dim zzzz1z As Object = "RIPX00;" & ZX11 & ";RMAC00;" & ZX22 & ";RNOM00;" & ZX33 & ";RPUE00;X" & ZX44 & ";RDAT00;" & L_RDAT00.Text & ";RHOR00;" & L_RHOR00.Text
                zzzz1s = ENCRYPTACIO(zzzz1z, "")
                ZZZZ = ZZZZ & "__%__Z" & zzzz1s
                ' *****************************************************************
                ListBoxIP.Items.Item(Zh11b) = "X" & ListBoxIP.Items.Item(Zh11b)
                ZR1 = 1
                If Len(ZZZZ) > 1400 Then GoTo FINAL_ACTUALIZACION
            Next
            ' *****************************************************************
            If ZR1 = 0 Then ListBoxIP.Items.Clear()
        End If
        If ZZZZ <> "" Then GoTo FINAL_ACTUALIZACION
' YYY tells VERIFICAR_LICENCIA what kind of batch this is. It is "2" for version, hardware,
' settings and most changes, "4" for programs or a change list whose last sent item starts with
' "WPROGS;", and "5" for hosts.
FINAL_ACTUALIZACION:
        ' *****************************************************************
        ' *****************************************************************
        If ZZZZ = "" Then
            ' The date is written as yyyymmdd. Month 3 and day 7 give "0307" after the year.
            Dim z2s1 As String
            Dim z2s2 As String
            Dim z2s3 As String
            z2s1 = Year(XTIEMPO_ESPERA_CONEXIO)
            z2s2 = Strings.Right("00" & Month(XTIEMPO_ESPERA_CONEXIO), 2)
            z2s3 = Strings.Right("00" & DateAndTime.Day(XTIEMPO_ESPERA_CONEXIO), 2)
            Dim zysd1 As String
            zysd1 = z2s1 & z2s2 & z2s3
            Z_ULTIMACONEXION.Text = zysd1
            ' *****************************************************************
            ' *****************************************************************
            ' *****************************************************************
            zzzz1s = ""
            Z_LINK.Text = ""
            ZZZZ = ""
            TimerUpdateInfo.Enabled = False
        Else
            '                         ENVIAR LA INFORMACION
            VERIFICAR_LICENCIA(YYY, ZZZZ)
        End If
    End Sub


End Class
