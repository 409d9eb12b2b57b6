' Loads text reports into the hardware list boxes, turns numeric memory and drive codes into
' labels, hides and restores the form through the tray icon, and runs the scheduled backup jobs.
' VERIFICAR_HORA_COPIA walks the List_Copys entries. For each entry that is due, it loads the
' job's destinations with LEER_CONFIG_DESTINO, then its source folders with LEER_CONFIG_CARPETAS,
' then calls COPYTOUT, and finally stamps last.dll through CREAR_FITXERFINAL. Config lines are
' decrypted with DESENCRYPTACIO and cut at fixed character positions.
' LISTAR_ESPECIFICACIONES_LORREVIK is the startup sequence, started once by TimerInici. It sets
' VERIFICAR, which the backup pass later reads.
Imports System.IO
Imports System.Math
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles
Imports System.Drawing.Drawing2D
Imports System.Text

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the full operating system name reported by My.Computer.Info.
    ''' </summary>
    Function VERIF_WINDOWS()
        VERIF_WINDOWS = My.Computer.Info.OSFullName
    End Function
    ''' <summary>
    ''' Compares the code as text. Codes not listed here, including "0", yield "DESCONOCIDO". For
    ''' example, "12" yields "SODIMM".
    ''' </summary>
    Function TIPODERAM(FORMFACTORMEMORIA)
        TIPODERAM = "DESCONOCIDO"
        If FORMFACTORMEMORIA = "0" Then TIPODERAM = "DESCONOCIDO"
        If FORMFACTORMEMORIA = "1" Then TIPODERAM = "OTRO"
        If FORMFACTORMEMORIA = "7" Then TIPODERAM = "SIMM"
        If FORMFACTORMEMORIA = "8" Then TIPODERAM = "DIMM"
        If FORMFACTORMEMORIA = "12" Then TIPODERAM = "SODIMM"
        If FORMFACTORMEMORIA = "24" Then TIPODERAM = "FB-DIMM"
    End Function
    ''' <summary>
    ''' Each known label is padded with trailing spaces to ten characters, for example "RED       ".
    ''' The unmatched result "DESCONOCIDO" is eleven characters and has no padding.
    ''' </summary>
    Function TIPODEDISCO(DRIVETYPEX)
        TIPODEDISCO = "DESCONOCIDO"
        If DRIVETYPEX = "2" Then TIPODEDISCO = "EXTRAIBLE "
        If DRIVETYPEX = "3" Then TIPODEDISCO = "INTERNO   "
        If DRIVETYPEX = "4" Then TIPODEDISCO = "RED       "
        If DRIVETYPEX = "5" Then TIPODEDISCO = "LECTOR    "
    End Function
    ''' <summary>
    ''' Clears ListBoxHard first, so a missing file leaves the list empty. The early exit also
    ''' leaves the status label and progress bar untouched; they are only reset after a file has
    ''' been read.
    ''' </summary>
    Sub LEER_FICHERO_HARDWARE(FIC)
        Dim TEXTOX As String
        ListBoxHard.Items.Clear()
        ListBoxHard.Refresh()
        If File.Exists(FIC) = False Then Exit Sub
        TEXTOX = FIC
        Dim myStreaM As StreamReader = New StreamReader(TEXTOX)
        Try
            Do
                TEXTOX = myStreaM.ReadLine
                ' The last ReadLine returns Nothing, which ends the loop and is not added. A read
                ' error is swallowed and keeps the lines already added.
                If TEXTOX IsNot Nothing Then ListBoxHard.Items.Add(TEXTOX)
                ListBoxHard.Refresh()
            Loop Until TEXTOX Is Nothing
            myStreaM.Close()
        Catch ex As Exception
        End Try
        myStreaM.Close()
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
    End Sub
    ''' <summary>
    ''' Same reader as LEER_FICHERO_HARDWARE, but it fills ListBoxHard2, so the two reports can be
    ''' shown side by side.
    ''' </summary>
    Sub LEER_FICHERO_HARDWARE2(FIC)
        Dim TEXTOX As String
        ListBoxHard2.Items.Clear()
        ListBoxHard2.Refresh()
        If File.Exists(FIC) = False Then Exit Sub
        TEXTOX = FIC
        Dim myStreaM As StreamReader = New StreamReader(TEXTOX)
        Try
            Do
                TEXTOX = myStreaM.ReadLine
                If TEXTOX IsNot Nothing Then ListBoxHard2.Items.Add(TEXTOX)
                ListBoxHard2.Refresh()
            Loop Until TEXTOX Is Nothing
            myStreaM.Close()
        Catch ex As Exception
        End Try
        myStreaM.Close()
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
    End Sub
    ''' <summary>
    ''' Logs the action through HISTORIC, hides P_BOTONS and lays the license panel over PictureInit
    ''' at a fixed 856 by 590 size.
    ''' </summary>
    Private Sub O_LICENSE365_Click(sender As Object, e As EventArgs) Handles O_LICENSE365.Click
        HISTORIC("Z", "OPEN OPTION LICENSE")
        P_BOTONS.Visible = False
        GroupBoxLicense.Top = PictureInit.Top
        GroupBoxLicense.Left = PictureInit.Left
        GroupBoxLicense.Width = 856
        GroupBoxLicense.Height = 590
        GroupBoxLicense.Visible = True
        GroupBoxLicense.Refresh()
    End Sub
    Private Sub AbrirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirToolStripMenuItem.Click
        Me.Visible = True
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' Sends the form to the tray. The icon stays visible after the menu item or a double-click
    ''' restores the form.
    ''' </summary>
    Private Sub Z_LICBARRA_Click(sender As Object, e As EventArgs) Handles Z_LICBARRA.Click
        NotifyIcon1.Visible = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Runs the backup pass. TimerBackup is switched off for the whole pass and switched back on
    ''' only at the end. If O_ACTIVARBACKUP is unchecked, the early exit leaves the timer off.
    ''' </summary>
    Sub VERIFICAR_HORA_COPIA()
        L_XDATA.Text = Date.Now
        TimerBackup.Enabled = False
        If O_ACTIVARBACKUP.Checked = False Then Exit Sub
        Dim FECHA_LAST_OPEN
        Dim HORA_FINAL
        Dim HORA_COPY
        Dim MINUTO_COPY
        Dim MINUTO_FINAL
        Dim DESTINATAION
        Dim TOTAL_X = 0
        ' Zero-pads the current hour and minute to two digits, so 9:05 gives "09" and "05". This
        ' matches the text stored in the entries.
        HORA_COPY = Strings.Right("00" & Hour(TimeOfDay), 2)
        MINUTO_COPY = Strings.Right("00" & Minute(TimeOfDay), 2)
        For I As Integer = 0 To List_Copys.Items.Count - 1
            FECHA_LAST_OPEN = List_Copys.Items.Item(I)
            ' Entries shorter than five characters are skipped.
            If Len(FECHA_LAST_OPEN) < 5 Then Continue For
            ' Entry layout: characters 1–7 hold the job name, 9–10 the hour and 12–13 the minute.
            ' Characters 8 and 11 are not read. An entry with "14" and "30" in those places runs
            ' at 14:30.
            COPYACTIVA = Mid(FECHA_LAST_OPEN, 1, 7)
            HORA_FINAL = Mid(FECHA_LAST_OPEN, 9, 2)
            MINUTO_FINAL = Mid(FECHA_LAST_OPEN, 12, 2)
            Z_HOURX.Text = HORA_FINAL
            Z_MINUTEX.Text = MINUTO_FINAL

            ' An hour of "99" skips the entry in every mode, even when VERIFICAR is 0.
            If HORA_FINAL = "99" Then Continue For
            ' When VERIFICAR is 0, the time match is bypassed, so every remaining entry runs in
            ' this pass.
            If VERIFICAR = 0 Then GoTo DESPUES_PROCESO
            If Not (HORA_COPY = HORA_FINAL And MINUTO_COPY = MINUTO_FINAL) Then Continue For
DESPUES_PROCESO:
            List_Copys.Text = FECHA_LAST_OPEN

            TOTAL_X = 0
            List_From.Items.Clear()
            LEER_CONFIG_DESTINO(COPYACTIVA)
            ' Only the first destination decides whether the job runs. An empty one, for example
            ' after a missing xto.dll, skips the job.
            If Z_DESTINATION1.Text = "" Then Continue For
            ALINICIO()
            LEER_CONFIG_CARPETAS(COPYACTIVA)
            ' This file is built under the first destination and deleted once the copy and the
            ' last.dll stamp are done.
            DESTINATAION = Z_DESTINATION1.Text & "BelvotiaBackup.dll"
            COPYTOUT()
            CREAR_FITXERFINAL()
            ' Divides the running total by 1024 and formats it with two decimals for the history
            ' text.
            TOTAL_X = TOTAL_X / 1024
            TEXTOHISTORIC = FormatNumber(TOTAL_X, 2)
            TEXTOHISTORIC = COPYACTIVA & " VERIFIED - TOTAL IN MB=" & TEXTOHISTORIC
            If File.Exists(DESTINATAION) = True Then
                Kill(DESTINATAION)
            End If
        Next
        TimerBackup.Enabled = True
    End Sub

    ''' <summary>
    ''' Uses the form-level COPYACTIVA, not a parameter. Any existing last.dll is removed first (Dir
    ''' returns "" when it is absent). The file then holds a single line with the current date and
    ''' time in UTF-8.
    ''' </summary>
    Sub CREAR_FITXERFINAL()
        Dim DEST As String
        Dim FILEX2
        DEST = "C:\Belvotia\Lorrevik\B\config\" & COPYACTIVA & "\last.dll"
        FILEX2 = Dir(DEST)
        If FILEX2 <> "" Then Kill(DEST)
        Dim sw As New StreamWriter(DEST, True, Encoding.UTF8)
        Try
            sw.WriteLine(Now)
            sw.Close()
        Catch ex As Exception
        End Try
        sw.Close()
    End Sub
    ''' <summary>
    ''' Appends each non-blank line other than "X", decrypted, to List_From. A missing xfrom.dll
    ''' adds nothing.
    ''' </summary>
    Sub LEER_CONFIG_CARPETAS(COPYACTIVA)
        Dim TEXTOX As String
        If COPYACTIVA = "" Then Exit Sub
        Dim CLAUDIX
        ' The parameter shadows the form-level COPYACTIVA, so the folder list always comes from
        ' the job passed in.
        Dim DEST = "C:\Belvotia\Lorrevik\B\config\" & COPYACTIVA & "\xfrom.dll"
        If File.Exists(DEST) = False Then Exit Sub
        TEXTOX = DEST
        Dim myStreaM As StreamReader = New StreamReader(TEXTOX)
        Try
            Do
                TEXTOX = myStreaM.ReadLine
                ' At end of file, TEXTOX is Nothing. VB treats Nothing as equal to "", so it is
                ' never decrypted or added.
                If TEXTOX <> "" Then
                    If TEXTOX <> "X" Then
                        CLAUDIX = DESENCRYPTACIO(TEXTOX)
                        List_From.Items.Add(CLAUDIX)
                        List_From.Refresh()
                    End If
                End If
            Loop Until TEXTOX Is Nothing
            myStreaM.Close()
        Catch ex As Exception
        End Try
        myStreaM.Close()
    End Sub
    ''' <summary>
    ''' Resets all three destinations and the 21 day boxes before reading, so nothing carries over
    ''' from the previous job.
    ''' </summary>
    Sub LEER_CONFIG_DESTINO(COPYACTIVA)
        Dim TEXTOX As String
        If COPYACTIVA = "" Then Exit Sub
        Dim CLAUDIX
        Dim DIASCOPY
        Dim CARPETA
        Dim DEST = "C:\Belvotia\Lorrevik\B\config\" & COPYACTIVA & "\xto.dll"
        TEXTOX = DEST
        Z_DESTINATION1.Text = ""
        Z_COPIES1.Text = ""
        Z_ENCRYPT1.Text = ""
        Z_DESTINATION2.Text = ""
        Z_COPIES2.Text = ""
        Z_ENCRYPT2.Text = ""

        Z_DESTINATION3.Text = ""
        Z_COPIES3.Text = ""
        Z_ENCRYPT3.Text = ""

        destino1dia1.Checked = False
        destino1dia2.Checked = False
        destino1dia3.Checked = False
        destino1dia4.Checked = False
        destino1dia5.Checked = False
        destino1dia6.Checked = False
        destino1dia7.Checked = False

        destino2dia1.Checked = False
        destino2dia2.Checked = False
        destino2dia3.Checked = False
        destino2dia4.Checked = False
        destino2dia5.Checked = False
        destino2dia6.Checked = False
        destino2dia7.Checked = False

        destino3dia1.Checked = False
        destino3dia2.Checked = False
        destino3dia3.Checked = False
        destino3dia4.Checked = False
        destino3dia5.Checked = False
        destino3dia6.Checked = False
        destino3dia7.Checked = False
        ' A missing xto.dll leaves every destination empty, so the job is not run.
        If File.Exists(DEST) = False Then Exit Sub
        Dim myStreaM As StreamReader = New StreamReader(TEXTOX)
        Dim LLAVEX
        LLAVEX = 0
        Try
            Do
                TEXTOX = myStreaM.ReadLine
                ' At end of file, this decrement cancels the increment at the bottom of the loop.
                If TEXTOX Is Nothing Then LLAVEX -= 1
                If TEXTOX <> "" Then
                    CLAUDIX = DESENCRYPTACIO(TEXTOX)
                    ' Decrypted record layout: characters 1–3 are copies, 5 is the encrypt flag,
                    ' and 7, 9 and so on up to 19 are the seven day flags. An "S" checks the
                    ' matching day box. The folder starts at position 21.
                    If LLAVEX = 0 And Strings.Left(CLAUDIX, 1) <> ";" Then
                        Z_COPIES1.Text = Mid(CLAUDIX, 1, 3)
                        Z_ENCRYPT1.Text = Mid(CLAUDIX, 5, 1)
                        DIASCOPY = Mid(CLAUDIX, 7, 1)
                        If DIASCOPY = "S" Then destino1dia1.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 9, 1)
                        If DIASCOPY = "S" Then destino1dia2.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 11, 1)
                        If DIASCOPY = "S" Then destino1dia3.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 13, 1)
                        If DIASCOPY = "S" Then destino1dia4.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 15, 1)
                        If DIASCOPY = "S" Then destino1dia5.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 17, 1)
                        If DIASCOPY = "S" Then destino1dia6.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 19, 1)
                        If DIASCOPY = "S" Then destino1dia7.Checked = True


                        ' The length Len−21 leaves off the record's last character. A 30-character
                        ' record yields positions 21–29. A folder of "X" means no destination.
                        CARPETA = Mid(CLAUDIX, 21, Len(CLAUDIX) - 21)
                        If CARPETA = "X" Then CARPETA = ""
                        Z_DESTINATION1.Text = CARPETA
                    End If
                    If LLAVEX = 1 And Strings.Left(CLAUDIX, 1) <> ";" Then
                        Z_COPIES2.Text = Mid(CLAUDIX, 1, 3)
                        Z_ENCRYPT2.Text = Mid(CLAUDIX, 5, 1)
                        DIASCOPY = Mid(CLAUDIX, 7, 1)
                        If DIASCOPY = "S" Then destino2dia1.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 9, 1)
                        If DIASCOPY = "S" Then destino2dia2.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 11, 1)
                        If DIASCOPY = "S" Then destino2dia3.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 13, 1)
                        If DIASCOPY = "S" Then destino2dia4.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 15, 1)
                        If DIASCOPY = "S" Then destino2dia5.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 17, 1)
                        If DIASCOPY = "S" Then destino2dia6.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 19, 1)
                        If DIASCOPY = "S" Then destino2dia7.Checked = True

                        CARPETA = Mid(CLAUDIX, 21, Len(CLAUDIX) - 21)
                        If CARPETA = "X" Then CARPETA = ""
                        Z_DESTINATION2.Text = CARPETA
                    End If
                    If LLAVEX = 2 And Strings.Left(CLAUDIX, 1) <> ";" Then
                        Z_COPIES3.Text = Mid(CLAUDIX, 1, 3)
                        Z_ENCRYPT3.Text = Mid(CLAUDIX, 5, 1)
                        DIASCOPY = Mid(CLAUDIX, 7, 1)
                        If DIASCOPY = "S" Then destino3dia1.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 9, 1)
                        If DIASCOPY = "S" Then destino3dia2.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 11, 1)
                        If DIASCOPY = "S" Then destino3dia3.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 13, 1)
                        If DIASCOPY = "S" Then destino3dia4.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 15, 1)
                        If DIASCOPY = "S" Then destino3dia5.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 17, 1)
                        If DIASCOPY = "S" Then destino3dia6.Checked = True
                        DIASCOPY = Mid(CLAUDIX, 19, 1)
                        If DIASCOPY = "S" Then destino3dia7.Checked = True

                        CARPETA = Mid(CLAUDIX, 21, Len(CLAUDIX) - 21)
                        If CARPETA = "X" Then CARPETA = ""
                        Z_DESTINATION3.Text = CARPETA
                    End If
                End If

                LLAVEX += 1
            Loop Until TEXTOX Is Nothing
            myStreaM.Close()
            LLAVEX -= 1
        Catch ex As Exception
        End Try
        myStreaM.Close()
        ' Runs after any read that got past the file check, even one stopped by a swallowed error.
        VERIFICAR_DESTINO_CONECTADO()
    End Sub
    ''' <summary>
    ''' Disabling the timer first makes the startup sequence run only once.
    ''' </summary>
    Private Sub TimerInici_Tick(sender As Object, e As EventArgs) Handles TimerInici.Tick
        TimerInici.Enabled = False
        LISTAR_ESPECIFICACIONES_LORREVIK()
    End Sub

    ''' <summary>
    ''' Setting VERIFICAR to 1 makes later backup passes run only the entries whose hour and minute
    ''' match the clock.
    ''' </summary>
    Sub LISTAR_ESPECIFICACIONES_LORREVIK()
        VERIFICAR = 1
        LICVERIFICAR = 0
        EMPLENAR_COMBOS()
        VERIFICAR_USUARIO_ACTIVO()
        ' TimerInici is a form timer, so this blocks the form's thread for 20 seconds between the
        ' user check and the section listings.
        Threading.Thread.Sleep(20000)
        LISTAR_ESPECIFICACIONES_BACKUP365()
        LISTAR_ESPECIFICACIONES_FIREWALL365()
        LISTAR_ESPECIFICACIONES_ANTIRAMSON()
        LISTAR_ESPECIFICACIONES_HARDWARE365()
        LISTAR_ESPECIFICACIONES_PROGRAMAS365()
        LISTAR_ESPECIFICACIONES_LICENSE365()
        ALINICIO()
        ACTIVAR_DESACTIVAR_RELOJES(0)
        ACTIVAR_DESACTIVAR_RELOJES(1)
        MIRAR_CLOCK365()
        CREAR_BATMAN_X("Z")
        ELIMINAR_BATMAN_X("Z", "")
        Z_ENCURS.Text = " "
        L_DIAGNOSTIC.Visible = False
    End Sub
    ''' <summary>
    ''' Switches clock365.bat on or off by renaming it to or from clock365_copy.bat, following
    ''' O_ACTIVARFIREWALL. The rename is written into change.bat and run through LLAMAR_BATMAN_X.
    ''' Nothing happens when the file to rename is absent, so repeated calls in the same state do
    ''' nothing.
    ''' </summary>
    Sub MIRAR_CLOCK365()
        Dim TFUNCION = "T"
        Dim AFUNCION = "change"
        Dim NOMBRE1 = "C:\Belvotia\Lorrevik\" & AFUNCION & ".bat"
        If O_ACTIVARFIREWALL.Checked = True Then
            If File.Exists("C:\Belvotia\Lorrevik\clock365_copy.bat") = True Then
                Dim MENSAJE2 As String = "rename C:\Belvotia\Lorrevik\clock365_copy.bat clock365.bat"
                CREAR_BAT(NOMBRE1, MENSAJE2)
                LLAMAR_BATMAN_X(TFUNCION, AFUNCION)
            End If
        Else
            If File.Exists("C:\Belvotia\Lorrevik\clock365.bat") = True Then
                Dim MENSAJE2 As String = "rename C:\Belvotia\Lorrevik\clock365.bat clock365_copy.bat"
                CREAR_BAT(NOMBRE1, MENSAJE2)
                LLAMAR_BATMAN_X(TFUNCION, AFUNCION)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each file is interpreted right after it is read, because the next read clears ListBoxHard.
    ''' On Error Resume Next lets the second file load even if the first step fails.
    ''' </summary>
    Sub VERIFICAR_USUARIO_ACTIVO()
        On Error Resume Next
        Dim usuariowindows As String = System.Environment.GetEnvironmentVariable("USERNAME")
        Z_USUARIOWINDOWS.Text = usuariowindows
        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\11name.dll")
        INTERPRETAR_FICHERO_HARDWARE("11name")
        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\12id.dll")
        INTERPRETAR_FICHERO_HARDWARE("12id")
    End Sub

End Class
