' Walks every path in ListBox1 and copies each source file into a mirror tree under DESTIX &
' "Copy\", optionally also into "Cloud\" and "Encrypt\" trees, logging a start line and a totals
' line through HISTORIC. A file already in the Copy tree is recopied only when its last-write time
' differs from the source; with more than one copy kept, the older version is first renamed with a
' timestamp and HACER_LIMPIEZA is called. When EXECUTAR is "S", the cloud batch and ftp command
' files for NUMEROC are deleted before the loop, CLOUDEXEC runs after each cloud copy, and the
' batch file is launched at the end if it exists.
Imports System.IO
Imports System.IO.Compression
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Flags are compared with "S" (ENCRYPX also with "SS"), COPIESX is compared with 1, and DESTIX
    ''' is joined straight to "Copy\", so it must already end with a backslash.
    ''' </summary>
    Public Sub CopierReps(ByVal DESTIX, ByVal COPIESX, ByVal CLOUDX, ByVal ENCRYPX, ByVal EXECUTAR, ByVal NUMEROC)

        ' Every failing statement falls through to the next one, so the loop keeps going with the
        ' next list entry. A file that cannot be moved or copied is logged, reported and not counted.
        On Error Resume Next

        Dim TOTALFILES
        TOTALFILES = ListBox1.Items.Count
        Z_ACTUAL.Text = ""
        Z_TOTALFILES.Text = 0

        ' CONTA_FILES counts only files actually copied into the Copy tree, while SUMA_TAM_FILE
        ' sums DevuelveTamanoFichero over every source, copied or skipped.
        Dim CONTA_FILES As Object = 0
        Dim SUMA_MB As Object = 0
        Dim SUMA_TAM_FILE
        SUMA_TAM_FILE = 0
        Dim DUNA_LONG
        DUNA_LONG = ListBox1.Items.Count
        ToolStripProgressBar1.Maximum = DUNA_LONG
        Call HISTORIC("B", COPYACTIVA & " " & DESTIX & " BEGIN VERIFICATION TOTAL FILES: " & DUNA_LONG)
        Dim FIHEXEC As String = ""
        ' The batch and ftp command files are removed up front so none left from an earlier run is
        ' found and launched at the end.
        If EXECUTAR = "S" Then
            FIHEXEC = "C:\Belvotia\Backup365\" & USUARIO & "\config\" & COPYACTIVA & "\cloud" & NUMEROC & ".bat"
            If File.Exists(FIHEXEC) Then
                Kill(FIHEXEC)
            End If
            Dim FIHEXEC2 As String = "C:\Belvotia\Backup365\" & USUARIO & "\config\" & COPYACTIVA & "\ftpcmd" & NUMEROC & ".dat"
            If File.Exists(FIHEXEC2) Then
                Kill(FIHEXEC2)
            End If
        End If

        For i As Object = 0 To DUNA_LONG - 1

            Dim RESPOSTA1
            RESPOSTA1 = ListBox1.Items(i)
            Z_ACTUAL.Text = RESPOSTA1
            Z_ACTUAL.Refresh()
            ToolStripProgressBar1.Value = i
            Dim LONGITUD
            ' Strips the root to get a relative path: "\\server\share\a.txt" loses two characters
            ' to "server\share\a.txt", "C:\Dir\a.txt" loses three to "Dir\a.txt".
            If Microsoft.VisualBasic.Left(RESPOSTA1, 2) = "\\" Then
                LONGITUD = Microsoft.VisualBasic.Right(RESPOSTA1, Len(RESPOSTA1) - 2)
            Else
                LONGITUD = Microsoft.VisualBasic.Right(RESPOSTA1, Len(RESPOSTA1) - 3)
            End If
            Dim BARRA
            ' BARRA is the position of the last backslash, so the Left/Right calls below split
            ' LONGITUD into folder part and file name.
            BARRA = InStrRev(LONGITUD, "\")
            Dim FILEORIGEN, FILEDESTI, FILEDESTI2, NOMFILADD, NOMFILADD4, EXTENXENCRYP, NOMFILADD2, PUNT
            ' With "S", the extension is replaced by ENCRYPTACIO(extension, "35") and ".dll" is
            ' appended: "Dir\a.txt" becomes "Dir\a." & result & ".dll" in the Copy tree. LONGITUD
            ' keeps the altered name, so the Cloud and Encrypt paths use it too. A name with no
            ' dot has PUNT = 0 and is passed whole.
            If ENCRYPX = "S" Then
                FILEORIGEN = Microsoft.VisualBasic.Right(LONGITUD, Len(LONGITUD) - BARRA)
                PUNT = InStrRev(FILEORIGEN, ".")
                EXTENXENCRYP = Microsoft.VisualBasic.Right(FILEORIGEN, Len(FILEORIGEN) - PUNT)
                NOMFILADD2 = ModulEncrypt.ENCRYPTACIO(EXTENXENCRYP, "35")
                FILEORIGEN = Microsoft.VisualBasic.Left(FILEORIGEN, PUNT) & NOMFILADD2
                NOMFILADD = Microsoft.VisualBasic.Left(LONGITUD, BARRA)
                LONGITUD = NOMFILADD & FILEORIGEN
                NOMFILADD4 = ".dll"
            Else
                NOMFILADD = Microsoft.VisualBasic.Left(LONGITUD, BARRA)
                FILEORIGEN = Microsoft.VisualBasic.Right(LONGITUD, Len(LONGITUD) - BARRA)
                NOMFILADD4 = ""
            End If
            ' FILEDESTI2 holds the full source path, FILEDESTI the target in the Copy tree.
            FILEDESTI2 = RESPOSTA1
            FILEDESTI = DESTIX & "Copy\" & LONGITUD & NOMFILADD4

            Dim LONGNOM
            LONGNOM = Len(FILEDESTI)
            ' An over-long target is only logged and reported; the copy is still attempted and
            ' fails into errorcopia if the system rejects it.
            If LONGNOM > 250 Then
                Call HISTORIC("B", "LEN FILE ERROR:" & LONGNOM & " " & RESPOSTA1)
                Call VERIFICAR_ERRORES_A_INFORMAR("WWARBB", "S")
            End If

            Dim FLEN1
            FLEN1 = DevuelveTamanoFichero(FILEDESTI2)
            SUMA_TAM_FILE = SUMA_TAM_FILE + FLEN1
            ' Counters refresh only at i = 0, 10, 20…, so the label shows the zero-based index,
            ' not the number done.
            If (i Mod 10 = 0) Then
                Z_TOTALFILES.Text = i & " / " & TOTALFILES
                Z_TOTALFILES.Refresh()
                Z_ENCURS.Text = "Copia en curso: " + COPYACTIVA + " " + Z_TOTALFILES.Text
                SUMA_MB = SUMA_TAM_FILE / 1024
                SUMA_MB = FormatNumber(SUMA_MB, 2)
            End If
            If File.Exists(FILEDESTI) Then
                Dim DATEAREAD1, DATEAREAD2, NUMCANBI
                DATEAREAD1 = File.GetLastWriteTime(FILEDESTI2)
                DATEAREAD2 = File.GetLastWriteTime(FILEDESTI)
                NUMCANBI = 0
                If DATEAREAD1 <> DATEAREAD2 Then NUMCANBI = 1
                ' Thumbs.db and desktop.ini are never treated as changed, so they are copied only
                ' when missing.
                If Len(FILEDESTI) > 10 Then
                    If Microsoft.VisualBasic.Right(FILEDESTI, 9) = "Thumbs.db" Then NUMCANBI = 0
                    If Microsoft.VisualBasic.Right(FILEDESTI, 11) = "desktop.ini" Then NUMCANBI = 0
                End If
                If NUMCANBI = 1 Then
                    Dim SDD1
                    SDD1 = "_" & File.GetLastWriteTime(FILEDESTI).Year & Microsoft.VisualBasic.Right("00" & File.GetLastWriteTime(FILEDESTI).Month, 2) & Microsoft.VisualBasic.Right("00" & File.GetLastWriteTime(FILEDESTI).Day, 2)
                    SDD1 = SDD1 & "_" & Microsoft.VisualBasic.Right("00" & File.GetLastWriteTime(FILEDESTI).Hour, 2) & Microsoft.VisualBasic.Right("00" & File.GetLastWriteTime(FILEDESTI).Minute, 2) & Microsoft.VisualBasic.Right("00" & File.GetLastWriteTime(FILEDESTI).Second, 2)
                    Dim FILEDESTI_COPIES_PREV
                    ' The suffix goes after the full name, so "a.txt" becomes
                    ' "a.txt_YYYYMMDD_HHMMSS".
                    FILEDESTI_COPIES_PREV = FILEDESTI & SDD1
                    ' Only with more than one copy kept is the previous version renamed with its
                    ' own timestamp, as "_YYYYMMDD_HHMMSS"; otherwise it is overwritten below.
                    Err.Clear()
                    If COPIESX > 1 Then
                        File.Move(FILEDESTI, FILEDESTI_COPIES_PREV)
                    End If
                    ' The old copy is replaced only by a copy that succeeds, and stays when the
                    ' move failed.
                    If Err.Number = 0 Then File.Copy(FILEDESTI2, FILEDESTI, True) 'copio directori destí
                    ' A failure skips counting, the cloud copy and cleanup for this file.
                    If Err.Number <> 0 Then GoTo errorcopia
                    CONTA_FILES = CONTA_FILES + 1
                    If CLOUDX = "S" Then
                        Dim FILE_EXTCLOUD2
                        FILE_EXTCLOUD2 = DESTIX & "Cloud\" & LONGITUD
                        ' File.Copy without the overwrite flag fails on an existing target, so the
                        ' old cloud copy is deleted first.
                        If File.Exists(FILE_EXTCLOUD2) Then
                            Kill(FILE_EXTCLOUD2)
                        End If
                        File.Copy(FILEDESTI2, FILE_EXTCLOUD2)
                        If EXECUTAR = "S" Then
                            TEXTOHISTORIC = FILE_EXTCLOUD2
                            Call CLOUDEXEC(NUMEROC)
                        End If
                    End If

                    If COPIESX > 1 Then
                        ' Receives the Copy root, the relative folder, the file name and suffix as
                        ' built above, and the number of copies to keep.
                        Call HACER_LIMPIEZA(DESTIX & "Copy\", NOMFILADD, FILEORIGEN, NOMFILADD4, COPIESX)
                    End If
                End If
                ' This check runs for every file already in the Copy tree, changed or not. The new
                ' extension is ENCRYPTACIO(extension, length of the file name capped at 99):
                ' "Dir\report.txt" gives "Dir\report." plus ENCRYPTACIO("txt", 10). Names without
                ' a dot are skipped.
                If ENCRYPX = "SS" Then
                    Dim BARRA1 As Integer
                    Dim BARRA2 As Integer
                    Dim NOUNOM1 As String
                    Dim NOUNOM2 As String
                    Dim NOUNOM3
                    BARRA1 = InStrRev(LONGITUD, ".")
                    BARRA2 = InStrRev(LONGITUD, "\")
                    If BARRA1 <> 0 Then
                        NOUNOM1 = Mid(LONGITUD, 1, BARRA1)
                        NOUNOM2 = Mid(LONGITUD, BARRA1 + 1, Len(LONGITUD) - BARRA1)
                        NOUNOM3 = Mid(LONGITUD, BARRA2 + 1, Len(LONGITUD) - BARRA2)
                        NOUNOM3 = Len(NOUNOM3)
                        If NOUNOM3 > 99 Then NOUNOM3 = 99
                        Dim NOUNOMENCRIP As String
                        NOUNOMENCRIP = ModulEncrypt.ENCRYPTACIO(NOUNOM2, NOUNOM3)
                        Dim FILEDESTI_ENCRIP
                        FILEDESTI_ENCRIP = DESTIX & "Encrypt\" & NOUNOM1 & NOUNOMENCRIP

                        DATEAREAD1 = File.GetLastWriteTime(FILEDESTI2)
                        ' For a missing target GetLastWriteTime returns a fixed placeholder time
                        ' instead of failing, so the times differ and the file is copied.
                        DATEAREAD2 = File.GetLastWriteTime(FILEDESTI_ENCRIP)
                        If DATEAREAD1 <> DATEAREAD2 Then
                            If File.Exists(FILEDESTI_ENCRIP) Then
                                Kill(FILEDESTI_ENCRIP)
                            End If
                            File.Copy(FILEDESTI2, FILEDESTI_ENCRIP)
                        End If
                    End If
                End If
                GoTo seguireixgavant
            Else
                ' A file new to the Copy tree reaches this call before its first copy.
                Call CREER_DOSSIER(DESTIX, CLOUDX, ENCRYPX)
            End If
            Err.Clear()
            ' Without the overwrite flag this only succeeds for a target that does not exist yet.
            File.Copy(FILEDESTI2, FILEDESTI) 'copio directori destí
            If Err.Number <> 0 Then GoTo errorcopia
            CONTA_FILES = CONTA_FILES + 1
            If CLOUDX = "S" Then
                Dim FILE_EXTCLOUD2
                FILE_EXTCLOUD2 = DESTIX & "Cloud\" & LONGITUD
                If File.Exists(FILE_EXTCLOUD2) Then
                    Kill(FILE_EXTCLOUD2)
                End If
                File.Copy(FILEDESTI2, FILE_EXTCLOUD2)
                ' TEXTOHISTORIC ends up holding the cloud path when CLOUDEXEC runs, the source
                ' path otherwise.
                TEXTOHISTORIC = FILEDESTI2
                If EXECUTAR = "S" Then
                    TEXTOHISTORIC = FILE_EXTCLOUD2
                    Call CLOUDEXEC(NUMEROC)
                End If
            End If
            ' For a new file the Encrypt copy is made without any timestamp check.
            If ENCRYPX = "SS" Then
                Dim BARRA1 As Integer
                Dim BARRA2 As Integer
                Dim NOUNOM1 As String
                Dim NOUNOM2 As String
                Dim NOUNOM3
                BARRA1 = InStrRev(LONGITUD, ".")
                BARRA2 = InStrRev(LONGITUD, "\")
                If BARRA1 <> 0 Then
                    NOUNOM1 = Mid(LONGITUD, 1, BARRA1)
                    NOUNOM2 = Mid(LONGITUD, BARRA1 + 1, Len(LONGITUD) - BARRA1)
                    NOUNOM3 = Mid(LONGITUD, BARRA2 + 1, Len(LONGITUD) - BARRA2)
                    NOUNOM3 = Len(NOUNOM3)
                    If NOUNOM3 > 99 Then NOUNOM3 = 99
                    Dim NOUNOMENCRIP As String
                    NOUNOMENCRIP = ModulEncrypt.ENCRYPTACIO(NOUNOM2, NOUNOM3)
                    Dim FILEDESTI_ENCRIP
                    FILEDESTI_ENCRIP = DESTIX & "Encrypt\" & NOUNOM1 & NOUNOMENCRIP
                    If File.Exists(FILEDESTI_ENCRIP) Then
                        Kill(FILEDESTI_ENCRIP)
                    End If
                    File.Copy(FILEDESTI2, FILEDESTI_ENCRIP)
                End If
            End If
            GoTo seguireixgavant
' Only failures of the main copy jump here; errors in the cloud or encrypt steps are passed over
' by On Error Resume Next without a log line.
errorcopia:
            Call HISTORIC("B", "ERROR COPY FILE: " & FILEDESTI2 & " " & Err.Description)
            Call VERIFICAR_ERRORES_A_INFORMAR("WWARBB", "S")
seguireixgavant:
        Next i
        SUMA_MB = SUMA_TAM_FILE / 1024
        SUMA_MB = FormatNumber(SUMA_MB, 2)
        ' "NEW FILES" is CONTA_FILES, new plus changed files; the size sum is divided by 1024 and
        ' rounded to two decimals.
        Call HISTORIC("B", COPYACTIVA + " " & DESTIX & " TOTAL FILES: " & DUNA_LONG & " - Mb: " & SUMA_MB & " - NEW FILES: " & CONTA_FILES)
        If EXECUTAR = "S" Then
            Call HISTORIC("B", COPYACTIVA + " EXECUTAR FITXER cloud" & NUMEROC & ".bat")
            If File.Exists(FIHEXEC) Then
                ' Shell starts the batch and returns without waiting for it to finish.
                Shell(FIHEXEC, AppWinStyle.NormalFocus)
            End If
        End If
        Z_ACTUAL.Text = ""
        ToolStripProgressBar1.Value = DUNA_LONG
    End Sub

End Class
