' Backs up folders and manages installed programs from the main form. CREER_DOSSIER builds the
' Copy, Cloud and Encrypt folder trees for a source path, and HACER_LIMPIEZA prunes old file
' versions, using the hidden list Z_MINUTEX as scratch storage. The menu handlers and INICI check
' the licence text in Z_LICENSE, then show one fixed-size panel at the position of PictureInit.
' The update panel takes three steps, in order: LISTAR_ESPECIFICACIONES_PROGRAMAS365 parses a
' saved winget listing into DataGridViewProgs, cell clicks mark rows, and O_UPDATE365PROGS_Click
' applies the marks. Marker files decide whether the listing is read at all.
Imports System.IO
Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Public Sub CLOUDEXEC(ByVal NUMEROC)

    End Sub
    ''' <summary>
    ''' Keeps COPIESX copies in all, the current one included. It collects, in name order, every
    ''' file in DESTIX &amp; CARPETADESTINO whose full path starts with that folder plus
    ''' CADENAAENCRIPTAR &amp; EXTENSION, the current copy itself left out, then deletes the surplus
    ''' from the front of the list. Versions end in "_yyyyMMdd_HHmmss", so name order is age order:
    ''' with the current copy, 6 versions and COPIESX = 5, the two oldest versions go.
    ''' </summary>
    Public Sub HACER_LIMPIEZA(ByVal DESTIX, ByVal CARPETADESTINO, ByVal CADENAAENCRIPTAR, ByVal EXTENSION, ByVal COPIESX)
        Dim LAEXTENSION = CADENAAENCRIPTAR & EXTENSION
        Dim CARPETX = DESTIX & CARPETADESTINO
        Dim CARPETXLAEXTENSION = CARPETX & LAEXTENSION
        ' Z_MINUTEX is emptied first so that entries from an earlier cleanup cannot be counted or
        ' deleted again.
        If Z_MINUTEX.Items.Count > 0 Then Z_MINUTEX.Items.Clear()
        Dim FITXER As String
        Try
            ' The ordinal sort compares names character by character, ignoring culture, so the
            ' fixed-width timestamp suffixes sort oldest first.
            For Each FITXER In Directory.GetFiles(CARPETX).OrderBy(Function(F) F, StringComparer.Ordinal)
                ' Only versions of this one file qualify: the path must begin with the exact
                ' folder, name and extension. The exact match is the current copy and is left out.
                If Strings.Left(FITXER, Len(CARPETXLAEXTENSION)) = CARPETXLAEXTENSION And FITXER <> CARPETXLAEXTENSION Then
                    Z_MINUTEX.Items.Add(FITXER)
                    Z_MINUTEX.Refresh()
                End If
            Next
        Catch ex As Exception
        End Try
        ' CopierReps calls this only when COPIESX > 1, so COPIESX - 1 versions stay beside the
        ' current copy. If the folder cannot be read, the list stays empty and nothing is deleted.
        If Z_MINUTEX.Items.Count > COPIESX - 1 Then
            ' Worked example: 6 listed versions and COPIESX = 5 give 6 - 5 + 1 = 2 deletions, and
            ' 4 versions stay beside the current copy.
            Dim NUMFINAL = Z_MINUTEX.Items.Count - COPIESX + 1
            Dim COPIEDELFICHERO
            For COPIA As Object = 1 To NUMFINAL
                ' ListBox items are indexed from zero, so the counter that runs from 1 is shifted
                ' down. Each deletion is then logged through HISTORIC.
                COPIEDELFICHERO = Z_MINUTEX.Items.Item(COPIA - 1)
                Kill(COPIEDELFICHERO)
                HISTORIC("B", "KILL FILE VERSION: " & COPIEDELFICHERO)
            Next COPIA
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the directory part of the path in Z_ACTUAL under DESTIX, creating one level at a
    ''' time so that every parent exists before its child. The Cloud tree is added only when CLOUDX
    ''' is "S", and the Encrypt tree only when ENCRYPX is "SS".
    ''' </summary>
    Public Sub CREER_DOSSIER(ByVal DESTIX, ByVal CLOUDX, ByVal ENCRYPX)
        ' MkDir raises an error when a folder already exists, and this handler skips it. Repeated
        ' runs therefore just fill in the missing levels.
        On Error Resume Next
        Dim Nou As Object
        Dim CARPETACOPIES = Z_ACTUAL.Text
        ' A path that starts with a backslash loses two characters; any other path loses three,
        ' such as a drive prefix "C:\". For example, "C:\Data\Docs\" becomes "Data\Docs\".
        If Strings.Left(CARPETACOPIES, 1) = "\" Then
            Nou = Strings.Right(CARPETACOPIES, Len(CARPETACOPIES) - 2)
        Else
            Nou = Strings.Right(CARPETACOPIES, Len(CARPETACOPIES) - 3)
        End If
        Dim NARREL, DESAR
        For A As Integer = 1 To Len(Nou)
            NARREL = Mid(Nou, A, 1)
            ' Folders are created only at each backslash. "Data\Docs\" creates Copy\Data\ and then
            ' Copy\Data\Docs\, but a final segment with no trailing backslash is never created.
            If NARREL = "\" Then
                'CREAR CARPETA COPY
                DESAR = DESTIX & "Copy\" & Strings.Left(Nou, A)
                MkDir(DESAR)
                If CLOUDX = "S" Then
                    'CREAR CARPETA CLOUD
                    DESAR = DESTIX & "Cloud\" & Strings.Left(Nou, A)
                    MkDir(DESAR)
                End If
                If ENCRYPX = "SS" Then
                    'CREAR CARPETA ENCRYPT
                    DESAR = DESTIX & "Encrypt\" & Strings.Left(Nou, A)
                    MkDir(DESAR)
                End If
            End If
        Next A
    End Sub
    ''' <summary>
    ''' Returns the file size in KB as an Integer. The division gives a Double, which the implicit
    ''' conversion rounds to the nearest whole number, with halves going to the even one: 1536 bytes
    ''' gives 2, 2560 gives 2. A file that cannot be measured gives 0.
    ''' </summary>
    Private Function DevuelveTamanoFichero(ByVal _filePath As String) As Integer
        Dim dArea As Integer
        Dim finfo As New FileInfo(_filePath)
        Try
            dArea = finfo.Length / 1024
        Catch ex As Exception
            dArea = 0
        End Try
        Return dArea
    End Function
    ''' <summary>
    ''' Fills List_Copys with each line of FIC after passing it through DESENCRYPTACIO. The first
    ''' non-empty decrypted line becomes the list's text. Afterwards the status label is cleared and
    ''' the progress bar is set to full.
    ''' </summary>
    Public Sub LEER_FICHERO_COPIES(ByVal FIC)
        Dim ARXIUCOPIES As String = FIC
        Dim LINIA, DESENCRIP
        Dim LECTURA As String
        Dim FILECOPIES As New System.IO.StreamReader(ARXIUCOPIES)
        LINIA = ""
        List_Copys.Items.Clear()
        List_Copys.Refresh()
        Try
            Do
                LECTURA = FILECOPIES.ReadLine
                DESENCRIP = DESENCRYPTACIO(LECTURA)
                List_Copys.Items.Add(DESENCRIP)
                List_Copys.Refresh()
                ' LINIA only picks up a value while it is still empty, so later lines never
                ' replace the first non-empty one.
                If LINIA = "" Then
                    LINIA = DESENCRIP
                End If
            Loop While LECTURA IsNot Nothing
            FILECOPIES.Close()
        Catch EX As Exception
        End Try
        FILECOPIES.Close()
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
        List_Copys.Text = LINIA
    End Sub
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        INICI()
    End Sub
    ''' <summary>
    ''' Returns to the start screen, but only under a Premium or Standard licence. It hides every
    ''' option panel, calls ACTIVAR_DESACTIVAR_RELOJES with 0 and then with 1, in that order, and
    ''' shows either the button bar or the unlock panel.
    ''' </summary>
    Public Sub INICI()
        Dim SOPHAB = 0
        If Z_LICENSE.Text = "Licencia Premium" Then SOPHAB = 1
        If Z_LICENSE.Text = "Licencia Standard" Then SOPHAB = 1
        If SOPHAB = 0 Then Exit Sub
        HISTORIC("Z", "GOTO BEGIN")
        ALINICIO()
        ACTIVAR_DESACTIVAR_RELOJES(0)
        ACTIVAR_DESACTIVAR_RELOJES(1)
        ' When O_BLOQUEAR is visible, the button bar is shown; otherwise only the unlock panel
        ' P_DESBLOQUEAR is shown.
        If O_BLOQUEAR.Visible = True Then
            P_BOTONS.Visible = True
            P_DESBLOQUEAR.Visible = False
        Else
            P_BOTONS.Visible = False
            P_DESBLOQUEAR.Visible = True
        End If
    End Sub
    Public Sub ALINICIO()
        GroupBoxBackup.Visible = False
        GroupBoxKripto.Visible = False
        GroupBoxFirewall.Visible = False
        GroupBoxUpdate.Visible = False
        GroupBoxHardware.Visible = False
        GroupBoxLicense.Visible = False
        GroupBoxTools.Visible = False
        Grid_Redes.Visible = False
    End Sub
    ''' <summary>
    ''' The callers pass "1", "2" or "3" as strings. With late binding, those compare equal to the
    ''' numbers 1, 2 and 3, which choose the destination box to fill.
    ''' </summary>
    Public Sub SELECT_DESTINATION_FOLDER(ByVal DESTIX)
        Dim fsd As New FolderBrowserDialog
        Dim RESPOSTA As DialogResult = fsd.ShowDialog
        If RESPOSTA = DialogResult.OK Then
            folderName = fsd.SelectedPath
            ' The chosen folder is written to a destination box only while fileOpened is False.
            If (fileOpened = False) Then
                Dim _IBImportFolder = folderName
                ' The trailing backslash is added so that callers can append subfolder names
                ' directly, as CREER_DOSSIER does with "Copy\".
                If Strings.Right(_IBImportFolder, 1) <> "\" Then
                    _IBImportFolder = _IBImportFolder & "\"
                End If
                If DESTIX = 1 Then Z_DESTINATION1.Text = _IBImportFolder
                If DESTIX = 2 Then Z_DESTINATION2.Text = _IBImportFolder
                If DESTIX = 3 Then Z_DESTINATION3.Text = _IBImportFolder
            End If
        End If
    End Sub
    Private Sub O_UPDATE365_Click(sender As Object, e As EventArgs) Handles O_UPDATE365.Click
        Dim SOPHAB = 0
        If Z_LICENSE.Text = "Licencia Premium" Then SOPHAB = 1
        If Z_LICENSE.Text = "Licencia Standard" Then SOPHAB = 1
        If SOPHAB = 0 Then MsgBox("Opción bloqueada en esta versión.", MsgBoxStyle.OkOnly, "Licencia Lorrevik") : Exit Sub
        HISTORIC("Z", "OPEN OPTION UPDATE")
        P_BOTONS.Visible = False
        ' Like the other option panels, this one is placed over PictureInit at a fixed size of 856
        ' by 590.
        GroupBoxUpdate.Top = PictureInit.Top
        GroupBoxUpdate.Left = PictureInit.Left
        GroupBoxUpdate.Width = 856
        GroupBoxUpdate.Height = 590
        GroupBoxUpdate.Visible = True
        GroupBoxUpdate.Refresh()
    End Sub
    ''' <summary>
    ''' Reads the saved winget listing only on Windows 10 or 11, or Server 2019 or 2022, judged by a
    ''' fixed-length prefix of Z_WINDOWS. Any other system gets the refusal marker written instead.
    ''' The listing is parsed only when there is no refusal marker and the 99ok.dll file exists.
    ''' </summary>
    Public Sub LISTAR_ESPECIFICACIONES_PROGRAMAS365()
        Dim COMPOK = 0
        ' A 20-character prefix also matches longer edition names, so "Microsoft Windows 10 Pro"
        ' counts as Windows 10.
        Dim NOMWINDOWS = Strings.Left(Z_WINDOWS.Text, 20)
        If NOMWINDOWS = "Microsoft Windows 10" Then COMPOK = 1
        If NOMWINDOWS = "Microsoft Windows 11" Then COMPOK = 1
        NOMWINDOWS = Strings.Left(Z_WINDOWS.Text, 29)
        If NOMWINDOWS = "Microsoft Windows Server 2019" Then COMPOK = 1
        If NOMWINDOWS = "Microsoft Windows Server 2022" Then COMPOK = 1
        If COMPOK = 0 Then
            CREAR_FIC_EXITWINGET()
        Else
            Dim ARXIUPACKAGES As String = "C:\Belvotia\Lorrevik\W\config\denied.dll"
            If System.IO.File.Exists(ARXIUPACKAGES) = False Then
                ARXIUPACKAGES = "C:\Belvotia\Lorrevik\W\bat\99ok.dll"
                If System.IO.File.Exists(ARXIUPACKAGES) = True Then
                    ARXIUPACKAGES = "C:\Belvotia\Lorrevik\W\bat\81wglist.dll"
                    If System.IO.File.Exists(ARXIUPACKAGES) = True Then
                        Dim AWINGET As New System.IO.StreamReader(ARXIUPACKAGES)
                        ToolStripStatusLabel1.Text = "Update365..."
                        ToolStripProgressBar1.Value = 0
                        StatusStrip1.Refresh()
                        Dim LINIA As String
                        Dim NOMPROGRAMA, ID, VERSION, DISPONIBLE, ORIGEN, ESTADO
                        Dim POSNOM, POSID, POSVERSION, POSDISPONIBLE, POSORIGEN As Object
                        POSNOM = 0
                        POSID = 0
                        POSVERSION = 0
                        POSDISPONIBLE = 0
                        POSORIGEN = 0
                        Dim MAXLIN As Integer
                        DataGridViewProgs.Rows.Clear()
                        Try
                            Do
                                LINIA = AWINGET.ReadLine
                                If LINIA Is Nothing Then
                                    MAXLIN = MAXLIN - 1
                                    Exit Do
                                End If
                                Dim LENLINIA As Object = Len(LINIA)
                                ' Lines shorter than 100 characters are skipped before the header
                                ' test, so a header line must also be at least 100 characters
                                ' long.
                                If LENLINIA < 100 Then Continue Do
                                ' The table is fixed-width, with Spanish column headings. The
                                ' first header line found sets the 1-based starting column of each
                                ' field, and any later header lines are treated as data. Rows
                                ' before the header and "----" separator rows are ignored.
                                If Strings.Left(LINIA, 6) = "Nombre" And POSNOM = 0 Then
                                    POSNOM = InStr(LINIA, "Nombre")
                                    POSID = InStr(LINIA, "Id")
                                    POSVERSION = InStr(LINIA, "Versión")
                                    POSDISPONIBLE = InStr(LINIA, "Disponible")
                                    POSORIGEN = InStr(LINIA, "Origen")
                                    ' When the listing has no "Disponible" column, its start is
                                    ' set to the start of the origin column. The available field
                                    ' then has zero width and comes out empty.
                                    If POSDISPONIBLE = 0 Then POSDISPONIBLE = POSORIGEN
                                Else
                                    If POSNOM = 0 Then Continue Do
                                    If Strings.Left(LINIA, 4) = "----" Then Continue Do
                                    MAXLIN = MAXLIN + 1
                                    NOMPROGRAMA = ""
                                    ID = ""
                                    VERSION = ""
                                    DISPONIBLE = ""
                                    ORIGEN = ""
                                    NOMPROGRAMA = LTrim(RTrim(Mid(LINIA, POSNOM, POSID - 1)))
                                    ' Each field is the slice from its own column up to the next
                                    ' one. For example, Id at 40 and Versión at 80 give Mid(LINIA,
                                    ' 40, 40), trimmed on both sides.
                                    ID = LTrim(RTrim(Mid(LINIA, POSID, POSVERSION - POSID)))
                                    VERSION = LTrim(RTrim(Mid(LINIA, POSVERSION, POSDISPONIBLE - POSVERSION)))
                                    DISPONIBLE = LTrim(RTrim(Mid(LINIA, POSDISPONIBLE, POSORIGEN - POSDISPONIBLE)))
                                    ' The origin is read as six characters, enough for "winget",
                                    ' and only when at least five characters follow its column.
                                    If LENLINIA - POSORIGEN >= 5 Then ORIGEN = LTrim(RTrim(Mid(LINIA, POSORIGEN, 6)))
                                    If ORIGEN = "winget" Then ESTADO = "Disponible" Else ESTADO = ""
                                    If NOMPROGRAMA <> "" Then
                                        Dim AUTOUPDATE As String = ""
                                        ' ESTADO fills both column 4, the action cell, and column
                                        ' 5, the state cell. The CellClick handler reads column 5
                                        ' to decide whether a row can be offered an update.
                                        DataGridViewProgs.Rows.Add(NOMPROGRAMA, ID, VERSION, DISPONIBLE, ESTADO, ESTADO, AUTOUPDATE)
                                        DataGridViewProgs.Refresh()
                                    End If
                                    If MAXLIN < 100 Then
                                        ' The progress bar moves one step per ten rows for the
                                        ' first 99 rows; for example, 50 rows give 5.
                                        ToolStripProgressBar1.Value = MAXLIN / 10
                                        StatusStrip1.Refresh()
                                    Else
                                    End If
                                End If
                            Loop
                            AWINGET.Close()
                            MAXLIN = MAXLIN - 1
                        Catch ex As Exception
                        End Try
                        AWINGET.Close()
                        ' An empty grid after parsing hands control to VALIDAR_LICENCIA_WINGET.
                        If DataGridViewProgs.Rows.Count = 0 Then
                            VALIDAR_LICENCIA_WINGET()
                        End If
                    End If
                End If
            End If
        End If
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = 100
        StatusStrip1.Refresh()
    End Sub
    ''' <summary>
    ''' Writes the refusal marker denied.dll once; an existing file is left untouched. While this
    ''' file exists, LISTAR_ESPECIFICACIONES_PROGRAMAS365 skips the listing completely.
    ''' </summary>
    Public Sub CREAR_FIC_EXITWINGET()
        Dim ARXIUPACKAGES As String = "C:\Belvotia\Lorrevik\W\config\denied.dll"
        If System.IO.File.Exists(ARXIUPACKAGES) = True Then Exit Sub
        Dim FICREDES As New System.IO.StreamWriter(ARXIUPACKAGES, True, System.Text.Encoding.ASCII)
        Try
            FICREDES.WriteLine("LICENCIA WINGET NO ACCEPTADA")
            FICREDES.Close()
        Catch ex As Exception
        End Try
        FICREDES.Close()
    End Sub
    ''' <summary>
    ''' Acts on the answer in RESPON. "N" writes the refusal marker, "S" writes a batch file that
    ''' runs "winget.exe list" and launches it, and any other answer does nothing.
    ''' </summary>
    Public Sub VALIDAR_LICENCIA_WINGET()
        Dim RESPON = "z"
        If RESPON <> "S" Then
            If RESPON = "N" Then
                CREAR_FIC_EXITWINGET()
            Else
            End If
        Else
            Dim SECTORARXIU As String = "C:\Belvotia\Lorrevik\W\bat\licence_winget.bat"
            If File.Exists(SECTORARXIU) Then
                ' The writer below opens the file in append mode, so the old batch file is deleted
                ' first to stop commands from piling up across runs.
                File.Delete(SECTORARXIU)
            End If
            Dim AFICHEROS As New System.IO.StreamWriter(SECTORARXIU, True, System.Text.Encoding.ASCII)
            Try
                AFICHEROS.WriteLine("winget.exe list")
                AFICHEROS.Close()
            Catch ex As Exception
            End Try
            AFICHEROS.Close()
            Shell(SECTORARXIU, AppWinStyle.NormalFocus)
            Exit Sub
        End If

    End Sub
    Private Sub O_DESTINATION1_Click(sender As Object, e As EventArgs) Handles O_DESTINATION1.Click
        SELECT_DESTINATION_FOLDER("1")
    End Sub
    Private Sub O_DESTINATION2_Click(sender As Object, e As EventArgs) Handles O_DESTINATION2.Click
        SELECT_DESTINATION_FOLDER("2")
    End Sub
    Private Sub O_DESTINATION3_Click(sender As Object, e As EventArgs) Handles O_DESTINATION3.Click
        SELECT_DESTINATION_FOLDER("3")
    End Sub
    Private Sub DataGridViewProgs_Click(sender As Object, e As EventArgs) Handles DataGridViewProgs.Click


    End Sub
    ''' <summary>
    ''' Column 4 cycles on each click. A winget row (column 5 "Disponible") goes "" → "Disponible" →
    ''' "ACTUALIZAR" → "DESINSTALAR" → "". Other rows toggle between "" and "DESINSTALAR". The first
    ''' test, which checks column 5, must stay ahead of the "" → "DESINSTALAR" test, or winget rows
    ''' would never offer an update. A click on the column header (row -1) changes nothing.
    ''' </summary>
    Private Sub DataGridViewProgs_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewProgs.CellClick
        Dim COLUMNA = e.ColumnIndex
        Dim FILA = e.RowIndex
        ' Only clicks on the action column of a data row change anything. Column 5 keeps the state
        ' that was loaded from the listing.
        If COLUMNA = 4 And FILA >= 0 Then
            If DataGridViewProgs.Item(e.ColumnIndex, e.RowIndex).Value = "" Then
                If DataGridViewProgs.Item(5, e.RowIndex).Value = "Disponible" Then
                    DataGridViewProgs.Item(e.ColumnIndex, e.RowIndex).Value = "Disponible"
                    Exit Sub
                End If
            End If
            If DataGridViewProgs.Item(e.ColumnIndex, e.RowIndex).Value = "Disponible" Then
                DataGridViewProgs.Item(e.ColumnIndex, e.RowIndex).Value = "ACTUALIZAR"
                Exit Sub
            End If

            If DataGridViewProgs.Item(e.ColumnIndex, e.RowIndex).Value = "" Then
                DataGridViewProgs.Item(e.ColumnIndex, e.RowIndex).Value = "DESINSTALAR"
                Exit Sub
            End If
            If DataGridViewProgs.Item(e.ColumnIndex, e.RowIndex).Value = "ACTUALIZAR" Then
                DataGridViewProgs.Item(e.ColumnIndex, e.RowIndex).Value = "DESINSTALAR"
                Exit Sub
            End If
            If DataGridViewProgs.Item(e.ColumnIndex, e.RowIndex).Value = "DESINSTALAR" Then
                DataGridViewProgs.Item(e.ColumnIndex, e.RowIndex).Value = ""
            Else
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Carries out the action marked in column 4 for each row: "ACTUALIZAR" becomes ACCION_PROGRAMA
    ''' with "A", and "DESINSTALAR" becomes ACCION_PROGRAMA with "D". Either way, the program name
    ''' from column 0 is passed on.
    ''' </summary>
    Private Sub O_UPDATE365PROGS_Click(sender As Object, e As EventArgs) Handles O_UPDATE365PROGS.Click
        'KILL FILE
        Dim TIPUS = "W"
        Dim ARXIW365 = "C:\Belvotia\Lorrevik\" & TIPUS & "\bat\" & TIPUS & "365t.bat"
        ' Any W365t.bat left from an earlier pass is removed before this pass's actions run.
        If Dir(ARXIW365) <> "" Then Kill(ARXIW365)
        Dim MAXLINIES = DataGridViewProgs.Rows.Count
        Me.Refresh()
        If MAXLINIES < 1 Then Exit Sub
        Dim NOMP
        For FILX As Integer = 0 To MAXLINIES - 1
            NOMP = DataGridViewProgs.Item(1, FILX).Value
            NOMP = DataGridViewProgs.Item(0, FILX).Value
            If DataGridViewProgs.Item(4, FILX).Value = "ACTUALIZAR" Then
                ACCION_PROGRAMA(NOMP, "A")
                ' The cell is cleared straight after its action, so the "DESINSTALAR" test below
                ' cannot also fire for the same row, and a second click on the button repeats
                ' nothing.
                DataGridViewProgs.Item(4, FILX).Value = ""
            End If
            If DataGridViewProgs.Item(4, FILX).Value = "DESINSTALAR" Then
                ACCION_PROGRAMA(NOMP, "D")
                DataGridViewProgs.Item(4, FILX).Value = ""
            End If
        Next
    End Sub
    Private Sub O_KRYPTO365_Click(sender As Object, e As EventArgs) Handles O_KRYPTO365.Click
        ' Only a Premium licence opens this panel, which is stricter than the Premium-or-Standard
        ' check used for the update and hardware panels.
        If Z_LICENSE.Text <> "Licencia Premium" Then MsgBox("Opción bloqueada en esta versión.", MsgBoxStyle.OkOnly, "Licencia Lorrevik") : Exit Sub
        HISTORIC("Z", "OPEN OPTION KRYPTO")
        P_BOTONS.Visible = False
        ' TimerCrypto is turned off while the crypto panel is open.
        TimerCrypto.Enabled = False
        GroupBoxKripto.Top = PictureInit.Top
        GroupBoxKripto.Left = PictureInit.Left
        GroupBoxKripto.Width = 856
        GroupBoxKripto.Height = 590
        GroupBoxKripto.Visible = True
        GroupBoxKripto.Refresh()
    End Sub
    Private Sub O_FIREWALL365_Click(sender As Object, e As EventArgs) Handles O_FIREWALL365.Click
        If Z_LICENSE.Text <> "Licencia Premium" Then MsgBox("Opción bloqueada en esta versión.", MsgBoxStyle.OkOnly, "Licencia Lorrevik") : Exit Sub
        HISTORIC("Z", "OPEN OPTION FIREWALL")
        P_BOTONS.Visible = False
        ' Like the crypto panel, opening this panel turns off its timer, TimerFirewall. It also
        ' sets the height of List_perso to 120.
        TimerFirewall.Enabled = False
        GroupBoxFirewall.Top = PictureInit.Top
        GroupBoxFirewall.Left = PictureInit.Left
        GroupBoxFirewall.Width = 856
        GroupBoxFirewall.Height = 590
        List_perso.Height = 120
        GroupBoxFirewall.Visible = True
        GroupBoxFirewall.Refresh()
    End Sub
    Private Sub O_HARDWARE365_Click(sender As Object, e As EventArgs) Handles O_HARDWARE365.Click
        ' Hardware information is open to both Premium and Standard licences. Any other licence
        ' text gets the locked-option message.
        Dim SOPHAB = 0
        If Z_LICENSE.Text = "Licencia Premium" Then SOPHAB = 1
        If Z_LICENSE.Text = "Licencia Standard" Then SOPHAB = 1
        If SOPHAB = 0 Then MsgBox("Opción bloqueada en esta versión.", MsgBoxStyle.OkOnly, "Licencia Lorrevik") : Exit Sub
        P_BOTONS.Visible = False
        GroupBoxHardware.Top = PictureInit.Top
        GroupBoxHardware.Left = PictureInit.Left
        GroupBoxHardware.Width = 856
        GroupBoxHardware.Height = 590
        GroupBoxHardware.Visible = True
        GroupBoxHardware.Refresh()
        GroupBoxHardware.Visible = True
    End Sub
End Class
