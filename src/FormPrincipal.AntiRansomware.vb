' Watches chosen folders for signs of ransomware on a timer. Settings and the folder list are
' saved encrypted under K\config and loaded back in the same line order. On each tick
' VERIFICAR_KRYPTO lists every watched folder and reads the previous snapshot kept in a hidden
' zzz_.dll file inside that folder. It compares the two, then writes a fresh snapshot. Files that
' vanished but reappear under the same base name with one new extension, or that carry a known
' ransomware extension, count as errors; past the tolerance an alert is raised and
' CAMBIAR_FIREWALL(0) is called. The steps share list boxes: ListBox1_Krypto holds the current
' listing, List_From2 the old snapshot and List_Comandos the batch lines waiting to run.
Imports System.IO
Imports System.Text

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub Grid_Hours_CellContentClick_2(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

    Private Sub BTN_ADDWEBEXCLUDED_Click(sender As Object, e As EventArgs) Handles BTN_ADDWEBEXCLUDED.Click
        Dim pdada
        pdada = InputBox("Web a excluir?", "Belvotia 365", "")
        ' InputBox returns an empty string on Cancel, so cancelling and entries under three
        ' characters are both dropped; there is no duplicate check.
        If Len(pdada) < 3 Then Exit Sub
        List_perso.Items.Add(pdada)
    End Sub

    Private Sub Z_ENCRYPT1_DoubleClick(sender As Object, e As EventArgs) Handles Z_ENCRYPT1.DoubleClick
        ' Only "N" flips to "S"; any other text, empty included, becomes "N".
        If Z_ENCRYPT1.Text = "N" Then Z_ENCRYPT1.Text = "S" Else Z_ENCRYPT1.Text = "N"
    End Sub

    Private Sub O_SAVEKRYPTO_Click(sender As Object, e As EventArgs) Handles O_SAVEKRYPTO.Click
        SAVINGCONFIGKRYPTO()
    End Sub

    ''' <summary>
    ''' Writes the three settings one encrypted line each to K365.dll, and the watched folders one
    ''' encrypted line each to K365folders.dll; the two LEER_FICHERO_KRYPTO readers depend on this
    ''' exact line order.
    ''' </summary>
    Sub SAVINGCONFIGKRYPTO()
        'GUARDAR OPCIONES KRYPTO
        HISTORIC("K", "SAVE CONFIGURATION KRYPTO: EVERY " & C_MINUTECRYPTO.Text & "MIN. - LEVEL:" & C_LEVELCRYPTO.Text & " % - TOL." & Z_TOLERANCE.Text & " FIC.")
        ' Defaults are filled after the log line, so the history records the fields as the user
        ' left them, blanks included.
        If C_MINUTECRYPTO.Text = "" Then C_MINUTECRYPTO.Text = 60
        If C_LEVELCRYPTO.Text = "" Then C_LEVELCRYPTO.Text = 100
        If Z_TOLERANCE.Text = "" Then Z_TOLERANCE.Text = 10

        Dim pfichero, pfichero2, psubtextocrypto

        'PARAMETROS DEL SISTEMA
        pfichero = "C:\Belvotia\Lorrevik\K\config\K365.dll"
        ' Both files are deleted first because the writers below open in append mode; otherwise
        ' each save would add lines after the old ones, and the config reader, which takes only
        ' the first three, would keep the oldest values.
        If File.Exists(pfichero) Then Kill(pfichero)

        pfichero2 = "C:\Belvotia\Lorrevik\K\config\K365folders.dll"
        If File.Exists(pfichero2) Then Kill(pfichero2)

        Dim sr As New StreamWriter(pfichero, True, Encoding.UTF8)

        Try

            'ENCRIPTADO PARAMETROS
            'MINUTOS
            psubtextocrypto = ENCRYPTACIO(C_MINUTECRYPTO.Text, "")
            sr.WriteLine(psubtextocrypto)

            'NIVELES
            psubtextocrypto = ENCRYPTACIO(C_LEVELCRYPTO.Text, "")
            sr.WriteLine(psubtextocrypto)

            'TOLERANCIA
            psubtextocrypto = ENCRYPTACIO(Z_TOLERANCE.Text, "")
            sr.WriteLine(psubtextocrypto)

            sr.Close()

        Catch
        End Try

        Dim sr2 As New StreamWriter(pfichero2, True, Encoding.UTF8)

        Dim pcontador2
        pcontador2 = List_From_Krypto.Items.Count

        ' An empty folder list still produces a file holding one encrypted empty entry.
        If pcontador2 = 0 Then
            psubtextocrypto = ENCRYPTACIO("", "")
            sr2.WriteLine(psubtextocrypto)
            sr2.Close()
            Exit Sub

        End If

        Try
            For i = 0 To pcontador2 - 1
                TEXTOHISTORIC = List_From_Krypto.Items.Item(i)
                ' Entries of two characters or fewer are not saved.
                If Len(TEXTOHISTORIC) > 2 Then
                    psubtextocrypto = ENCRYPTACIO(TEXTOHISTORIC, "")
                    sr2.WriteLine(psubtextocrypto)
                End If
            Next

            sr2.Close()

        Catch
        End Try

    End Sub

    Sub LEER_FICHERO_KRYPTO_CONFIG()
        Dim pfichero, psubtextocrypto As String
        pfichero = "C:\Belvotia\Lorrevik\K\config\K365.dll"

        If File.Exists(pfichero) Then

            ' Reads minutes, level and tolerance in the order SAVINGCONFIGKRYPTO wrote them.
            Dim sr As New StreamReader(pfichero)

            Try

                'MINUTOS
                psubtextocrypto = sr.ReadLine()
                C_MINUTECRYPTO.Text = DESENCRYPTACIO(psubtextocrypto)

                'NIVELES
                psubtextocrypto = sr.ReadLine()
                C_LEVELCRYPTO.Text = DESENCRYPTACIO(psubtextocrypto)

                'TOLERANCIA
                psubtextocrypto = sr.ReadLine()
                Z_TOLERANCE.Text = DESENCRYPTACIO(psubtextocrypto)

                sr.Close()

            Catch ex As Exception

            End Try

            sr.Close()

        End If

        ' The status bar is reset whether or not the config file existed.
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()

    End Sub
    Sub LEER_FICHERO_KRYPTO_CARPETES()
        Dim pfichero, psubtextocrypto As String, pencriptado As Object

        pfichero = "C:\Belvotia\Lorrevik\K\config\K365folders.dll"

        If File.Exists(pfichero) Then

            Dim sr As New StreamReader(pfichero)
            ' The list is cleared only when the file exists, so with no file the folders already
            ' shown are kept.
            List_From_Krypto.Items.Clear()
            List_From_Krypto.Refresh()
            Try

                Do

                    psubtextocrypto = sr.ReadLine()

                    ' At end of file ReadLine gives Nothing, which is still decrypted once before
                    ' the Until test ends the loop; results equal to an empty string are not
                    ' added.
                    pencriptado = DESENCRYPTACIO(psubtextocrypto)
                    If pencriptado <> "" Then
                        List_From_Krypto.Items.Add(pencriptado)
                        List_From_Krypto.Refresh()
                    End If

                Loop Until psubtextocrypto Is Nothing

                sr.Close()

            Catch ex As Exception

            End Try

            sr.Close()

        End If

        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
    End Sub

    Private Sub Z_ENCRYPT2_DoubleClick(sender As Object, e As EventArgs) Handles Z_ENCRYPT2.DoubleClick
        If Z_ENCRYPT2.Text = "N" Then Z_ENCRYPT2.Text = "S" Else Z_ENCRYPT2.Text = "N"
    End Sub

    Private Sub Label61_Click(sender As Object, e As EventArgs) Handles Label61.Click
        Dim pinput

        Dim fbd As New FolderBrowserDialog()
        Dim result As DialogResult = fbd.ShowDialog

        pinput = ""
        If result = DialogResult.OK Then
            folderName = fbd.SelectedPath
            ' The folder is taken only while the shared fileOpened flag is False. The trailing
            ' backslash matters because CREAR_FICHERO_CRYPTOLOG cuts the folder off each file path
            ' by its length.
            If fileOpened = False Then
                pinput = folderName
                If Strings.Right(pinput, 1) <> "\" Then pinput = pinput & "\"
            End If
        End If

        If Len(pinput) < 3 Then
            Exit Sub
        End If

        If Strings.Right(pinput, 1) <> "\" Then pinput = pinput & "\"

        List_From_Krypto.Items.Add(pinput)

    End Sub

    Private Sub TimerCrypto_Tick(sender As Object, e As EventArgs) Handles TimerCrypto.Tick
        VERIFICAR_KRYPTO()
    End Sub

    ''' <summary>
    ''' Runs one full scan. For each folder the order is: list current files, read and compare the
    ''' old snapshot, write the new snapshot, then LireRep_Krypto.
    ''' </summary>
    Public Sub VERIFICAR_KRYPTO()

        'Al principio de forma permanente porque 
        'hay otras cosas antes que viene bien verificar
        L_XDATA.Text = DateTime.Now

        ' A zero or empty interval skips the run but leaves the timer running. Unchecking the
        ' anti-ransomware option stops the timer.
        If C_MINUTECRYPTO.Text = "0" Or C_MINUTECRYPTO.Text = "" Then
            Exit Sub
        End If

        If O_ACTIVARKRYPTO.Checked = False Then
            TimerCrypto.Enabled = False
            Exit Sub
        End If

        Dim pcontarecur As Integer
        Z_ENCURS.Text = "Anti-Ransomware..."

        ' The counter restarts at every run, but perrores is seeded from it for each folder. So the
        ' tolerance applies to the total over all watched folders in one run.
        Z_ERRORSKRYPTO.Text = "0"
        L_ACTUALKRYPTO.Text = "Verificación en curso..."
        L_ACTUALKRYPTO.Visible = True
        Z_ERRORSKRYPTO.Visible = True
        Z_TOTALFILESKRYPTO.Visible = True
        L_ACTUALKRYPTO.Refresh()
        ' This tool check runs on every scan, whatever the folder list holds.
        VERIFICAR_EXISTENCIA_CRYPTOPROCESS()


        Z_ACTUALKRYPTO.Text = ""
        ListBox1_Krypto.Items.Clear()
        pcontarecur = List_From_Krypto.Items.Count
        For i As Integer = 0 To pcontarecur - 1
            Z_ACTUALKRYPTO.Text = List_From_Krypto.Items(i)
            Z_ACTUALKRYPTO.Refresh()
            Try
                ' Only the top level of each folder is listed, so files in subfolders are not
                ' watched.
                Dim fileEntries As String() = Directory.GetFiles(List_From_Krypto.Items(i))
                ListBox1_Krypto.Items.Clear()
                For Each fname As String In fileEntries
                    ListBox1_Krypto.Items.Add(fname)
                    ListBox1_Krypto.Refresh()
                    Z_ACTUALKRYPTO.Text = fname
                    Z_ACTUALKRYPTO.Refresh()
                    Z_TOTALFILESKRYPTO.Text = ListBox1_Krypto.Items.Count
                    Z_TOTALFILESKRYPTO.Refresh()
                Next
            Catch ex As Exception
            End Try

            ' The old snapshot must be read and compared before CREAR_FICHERO_CRYPTOLOG overwrites
            ' it; swapping these calls would compare the folder with itself.
            LEER_FICHERO_CRYPTOLOG(List_From_Krypto.Items(i))
            CREAR_FICHERO_CRYPTOLOG(List_From_Krypto.Items(i))
            LireRep_Krypto(List_From_Krypto.Items(i))

        Next

        L_ACTUALKRYPTO.Text = "Verificación acabada"
        L_ACTUALKRYPTO.Refresh()
        L_ACTUALKRYPTO.Visible = False
        Z_ACTUALKRYPTO.Visible = False
        Z_ERRORSKRYPTO.Visible = False
        Z_TOTALFILESKRYPTO.Visible = False

        ' Batch files created by CREAR_BAT_PROG during this scan are removed here.
        CONSOLA("del /F C:\Belvotia\Lorrevik\K\bat\*.bat")
        Z_ENCURS.Text = " "

    End Sub

    Sub CREAR_FICHERO_CRYPTOLOG(CARPETA)

        'listbox1_krypto files son los encontrados del dir. en curso
        'list_from2 son los que ya hay fichero z_.dll

        Dim pminut, pcontador, pencriptado1, pencriptado2, pfile3

        Dim pahora As Date = Date.Now
        ' Time as HHMMSS, e.g. 14:05:09 gives "140509".
        pminut = Strings.Right("00" & Hour(pahora), 2) & Strings.Right("00" & Minute(pahora), 2) & Strings.Right("00" & Second(pahora), 2)

        pcontador = ListBox1_Krypto.Items.Count 'files in foldeir

        If pcontador = 0 Then
            Exit Sub
        End If

        If Strings.Right(CARPETA, 1) <> "\" Then
            CARPETA = CARPETA & "\"
        End If

        pencriptado1 = CARPETA & "zzz_.dll"

        pencriptado2 = 0
        If File.Exists(pencriptado1) Then
            ' List_From2 holds the header line plus one item per old file, so an unchanged count
            ' skips rewriting. For example, a header and 12 files make 13 items, and 12 current
            ' files equals 13 - 1.
            If pcontador = List_From2.Items.Count - 1 Then Exit Sub '.. 'zzz_.dll'
            File.Delete(pencriptado1)
        Else
            ' A new snapshot is not in the current listing yet, so the flag makes the writer add
            ' its own name; on later runs the listing already includes it.
            pencriptado2 = 1 'no existe
        End If

        Try
            If File.Exists(CStr(pencriptado1)) Then
                ' Hidden is cleared so the writer can recreate the file, because Windows refuses
                ' to overwrite a hidden file in create mode.
                File.SetAttributes(CStr(pencriptado1), FileAttributes.Normal)
            End If
        Catch
        End Try

        'ECHO 
        List_Comandos.Items.Add("@echo off")
        pfile3 = CARPETA

        Try
            Using swlog As New StreamWriter(CStr(pencriptado1), False, Encoding.UTF8)
                swlog.WriteLine(ControlChars.Quote & pfile3 & ControlChars.Quote)
                For k = 0 To pcontador - 1
                    pfile3 = ListBox1_Krypto.Items.Item(k)
                    pfile3 = LTrim(RTrim(pfile3))
                    ' Cuts the folder prefix by length, e.g. "C:\Docs\report.docx" with CARPETA
                    ' "C:\Docs\" (8 characters) gives "report.docx".
                    pfile3 = Strings.Right(pfile3, Len(pfile3) - Len(CARPETA))

                    If pfile3 <> "" Then
                        swlog.WriteLine(ControlChars.Quote & pfile3 & ControlChars.Quote)
                    End If

                Next

                If pencriptado2 = 1 Then
                    pfile3 = "zzz_.dll"
                    swlog.WriteLine(ControlChars.Quote & pfile3 & ControlChars.Quote)
                End If
            End Using
            ' The snapshot is hidden after writing and so does not show in the folder for normal
            ' viewing.
            File.SetAttributes(CStr(pencriptado1), File.GetAttributes(CStr(pencriptado1)) Or FileAttributes.Hidden)
        Catch
        End Try

        pminut = pminut & pcontador
        ' With 12 files at 14:05:09 the name becomes "14050912", giving batch K36514050912.bat.
        CREAR_BAT_PROG(1, pminut)
        ListBox1_Krypto.Items.Clear() 'limpio files de carpeta para la otra que lee el dll

    End Sub
    ''' <summary>
    ''' Loads the folder's previous snapshot into List_From2 as full paths and then runs the
    ''' comparison.
    ''' </summary>
    Sub LEER_FICHERO_CRYPTOLOG(CARPETA)
        List_From2.Items.Clear()

        If Strings.Right(CARPETA, 1) <> "\" Then
            CARPETA = CARPETA & "\"
        End If

        Dim vano

        Dim pfichero As String = CARPETA & "zzz_.dll"
        If Not File.Exists(pfichero) Then
            Exit Sub
        End If

        Dim psubtextocrypto As String

        Dim sr As New StreamReader(pfichero)

        Try

            Do

                psubtextocrypto = sr.ReadLine()

                ' Removes the surrounding quotes. At end of file Len(Nothing) is 0 and Right gets
                ' a length of -1, which throws; the Catch leaves the loop, so List_From2 gets
                ' exactly one item per line.
                psubtextocrypto = Strings.Right(psubtextocrypto, Len(psubtextocrypto) - 1)
                psubtextocrypto = Strings.Left(psubtextocrypto, Len(psubtextocrypto) - 1)

                ' The header line becomes CARPETA joined to itself and ends in "\", so the
                ' comparison skips it.
                vano = CARPETA & psubtextocrypto
                List_From2.Items.Add(vano)
                List_From2.Refresh()

            Loop Until psubtextocrypto Is Nothing

            sr.Close()

        Catch ex As Exception

        End Try

        sr.Close()

        VERIFICAR_EXISTENCIA_CRYPTO() 'donde estan now en listbox1_krypto y antes en list_from2

    End Sub
    ''' <summary>
    ''' Compares each previously listed file with the folder as it is now and counts files that look
    ''' encrypted or renamed.
    ''' </summary>
    Sub VERIFICAR_EXISTENCIA_CRYPTO()

        'listbox1_krypto 'paso' ahora en ListCrypto' con lo que hay dentro de la carpeta en tiempo presente segun extension
        'list_from2 tiene files anteriores de los de la carpeta
        'si se junta unidad a extension a tal carpeta y el directorio esta en list_from2  -> Yummyy!!! LO HA ENCRIPTADO

        Dim pcontador

        pcontador = List_From2.Items.Count

        ' One item is only the header, i.e. the snapshot listed no files.
        If pcontador = 1 Then
            Exit Sub
        End If

        ' Multiplying and dividing by 100 turns the label text into a number; it carries the count
        ' left by earlier folders in this scan.
        Dim perrores = Z_ERRORSKRYPTO.Text * 100 / 100

        Dim pminutdertot, pencrip1, ppos2, ppos3, pextension, pextension2, pextension3, pcontador2

        Dim colFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)

        ' Starts at 1 to skip the header line.
        For i = 1 To pcontador - 1

            pminutdertot = List_From2.Items(i)

            If pminutdertot = "" Then
                Continue For
            End If

            If Strings.Right(pminutdertot, 1) = "\" Then
                Continue For
            End If

            'encriptado o crypto?
            pencrip1 = VERIFICAR_ENCRIPTADO(pminutdertot)

            ' A file that still exists is examined only if its extension is on the ransomware
            ' list; a missing file is always examined.
            If pencrip1 = "S" Then
                'no hacer nada
            Else
                If File.Exists(pminutdertot) Then
                    Continue For 'siguiente iteracion
                End If
            End If

            ' For "C:\Docs\report.docx" the last dot is at 15 and the last backslash at 8, giving
            ' folder "C:\Docs\", base "report" and extension "docx".
            ppos2 = InStrRev(pminutdertot, ".") '0 si no lo encuenta
            ppos3 = InStrRev(pminutdertot, "\") '0 si no lo encuenta

            If ppos2 = 0 Or ppos3 = 0 Then Continue For
            ' Skips names with no extension whose folder has a dot, e.g. "C:\v1.2\readme".
            If (ppos2 < ppos3) Then Continue For 'problemaPOS DE PUNTO dentro carpeta 

            pextension = Mid(pminutdertot, ppos2 + 1, Len(pminutdertot) - ppos2)
            pextension2 = Mid(pminutdertot, 1, ppos3) 'principal
            pextension3 = Mid(pminutdertot, ppos3 + 1, ppos2 - ppos3 - 1)
            ' Under Mono the folder listing joins with / (C:\Docs\/report.docx), and a base name
            ' /report is no search pattern: the / is dropped.
            If Strings.Left(pextension3, 1) = "/" Then pextension3 = Mid(pextension3, 2)

            'verificar carpetas si esta la carpteta en list_from2 entonces es YUMMY!
            ListCrypto.Items.Clear()
            ' A pattern such as "report.*" finds report.locky as well as report.docx.locky in the
            ' same folder.
            colFiles = My.Computer.FileSystem.GetFiles(pextension2, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, pextension3 & ".*")

            For Each pfic As String In colFiles
                ListCrypto.Items.Add(pfic)
                TEXTOHISTORIC = "POSSIBLE EMERGENCY CRYPTOLOCKER:  " & pminutdertot & " -> " & pfic & ""
                HISTORIC("K", TEXTOHISTORIC)
            Next

            ' Only exactly one match counts, e.g. report.docx gone and report.locky present. Zero
            ' or several matches add nothing, though each match was already logged.
            If ListCrypto.Items.Count = 1 Then
                perrores = perrores + 1
                Z_ERRORSKRYPTO.Text = perrores
                Z_ERRORSKRYPTO.Refresh()

                'añadido para que no aparezca como directorio sospechoso
                Dim pborrardir = pextension2 & "zzz_.dll"
                ' Removing the snapshot makes CREAR_FICHERO_CRYPTOLOG write a fresh one in this
                ' scan. A rename keeps the file count equal, which would otherwise keep the old
                ' snapshot and flag the same file on every tick.
                If File.Exists(pborrardir) Then File.Delete(pborrardir)
                If File.Exists(pborrardir) Then
                    List_Comandos.Items.Add("DEL " & ControlChars.Quote & pborrardir & ControlChars.Quote)
                End If
                'FIN ANADIDO

                pcontador2 = Z_TOLERANCE.Text * 100 / 100

                ' With tolerance 10 the eleventh error triggers the alert, and each further error
                ' in the same scan triggers it again.
                If perrores > pcontador2 Then

                    'Criptolocker
                    VERIFICAR_ERRORES_A_INFORMAR("WWARKK", "S")

                    HISTORIC("K", "EMERGENCY: SHUTDOWN BY CRYPTOLOCKER")
                    CAMBIAR_FIREWALL(0)

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Returns "S" only for an existing file whose extension is on the list, and "N" for anything
    ''' else, including a missing file.
    ''' </summary>
    Function VERIFICAR_ENCRIPTADO(FICHERO)

        If File.Exists(FICHERO) Then
            Dim fi As New FileInfo(FICHERO)
            ' Extension keeps its leading dot and holds only the last part, e.g. ".locky" for
            ' "a.docx.locky". It is lowercased because the list lookup compares exactly.
            Dim extension As String = fi.Extension.ToLower()
            If IsEncryptedFileExtension(extension) Then Return "S" Else Return "N"
        Else
            Return "N"
        End If

    End Function

    Private Function IsEncryptedFileExtension(ByVal extension As String) As Boolean
        Dim encryptedExtensions As String() = {".enc", ".crypt", ".locky", ".aes", ".cerber", ".crypto", ".wallet", ".nmcrypt", ".deadfiles"}
        Return encryptedExtensions.Contains(extension)
    End Function

    Sub VERIFICAR_EXISTENCIA_CRYPTOPROCESS()

        Dim pfichero

        pfichero = "C:\Program Files\Process Hacker\ProcessHacker.exe"
        If File.Exists(pfichero) Then ALERTAMAXIMASHUTDOWN("K")

        ' Checks numbered install folders 1 to 10 with three spellings each; every hit calls the
        ' alert separately.
        For i As Integer = 1 To 10

            pfichero = "C:\Program Files\Process Hacker " & i & "\ProcessHacker.exe"
            If File.Exists(pfichero) Then ALERTAMAXIMASHUTDOWN("K")

            pfichero = "C:\Program Files\Process Hacker " & i & "\Process Hacker.exe"
            If File.Exists(pfichero) Then ALERTAMAXIMASHUTDOWN("K")

            pfichero = "C:\Program Files\Process Hacker " & i & "\processhacker.exe"
            If File.Exists(pfichero) Then ALERTAMAXIMASHUTDOWN("K")

        Next
    End Sub


    ''' <summary>
    ''' Writes the lines queued in List_Comandos to K\bat\K365NOMBRE.bat, empties the list and runs it.
    ''' </summary>
    Sub CREAR_BAT_PROG(N, NOMBRE)
        ' NOMBRE is the time-and-count string from CREAR_FICHERO_CRYPTOLOG, so batches from
        ' different folders or seconds get different names.
        Dim FICHERO = "C:\Belvotia\Lorrevik\K\bat\K365" & NOMBRE & ".bat"
        If File.Exists(FICHERO) Then Kill(FICHERO)
        For Each LINEA In List_Comandos.Items
            CREAR_BAT(FICHERO, LINEA)
        Next
        ' The queue is emptied before running, so the next folder's batch starts without these
        ' lines.
        List_Comandos.Items.Clear()
        CONSOLA(FICHERO)
    End Sub

End Class
