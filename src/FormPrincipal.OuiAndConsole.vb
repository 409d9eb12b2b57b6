' Builds a list of MAC address prefixes and vendor names from a CSV registry file, and holds
' smaller form helpers for appending text to files, running shell commands, editing the hosts file
' and checking administrator rights. LEER_OUI copies oui.csv to oui.txt, reads the copy line by
' line, turns each MA-L row into a quoted record and hands it to CREAR_OUI, which appends it to
' macs.txt. The status strip's progress bar follows the count of lines read. Maincanvi asks
' IsUserAdministrator before touching the hosts file, and CONSOLA and Maincanvi report to the
' console rather than to the form.
Imports System.IO

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Sub LEER_OUI()
        Dim cont As Integer
        Dim FICENTRADA, FICSORTIDA As String

        FICENTRADA = "C:\Belvotia\Lorrevik\oui.csv"
        FICSORTIDA = "C:\Belvotia\Lorrevik\oui.txt"

        If File.Exists(FICENTRADA) = False Then
            Exit Sub
        End If


        ' The old copy is deleted first because File.Copy without the overwrite flag throws when
        ' the target exists.
        If File.Exists(FICSORTIDA) = True Then
            Kill(FICSORTIDA)
        End If

        If File.Exists(FICSORTIDA) = False Then
            File.Copy(FICENTRADA, FICSORTIDA)
        End If

        Dim FICSORTIDA2 = "C:\Belvotia\Lorrevik\macs.txt"

        ' CREAR_OUI only appends, so macs.txt is removed here to keep records from earlier runs
        ' from piling up.
        If File.Exists(FICSORTIDA2) = True Then
            Kill(FICSORTIDA2)
        End If

        Dim line As String
        Dim sr As New StreamReader(FICSORTIDA)
        Try
            Dim tipus, codiMAC, PosCarac
            Dim text, text1, PrimCaracText0
            Do
                line = sr.ReadLine()
                If line Is Nothing Then
                    ' At end of file the decrement cancels the increment below, so cont counts
                    ' only the lines actually read, the header included, and serves as each
                    ' record's number.
                    cont = cont - 1
                End If
                cont = cont + 1

                ' Len of Nothing is 0, so the end-of-file pass also jumps to the progress update
                ' and then leaves the loop.
                If (Len(line) < 10) Then
                    GoTo salir
                End If

                tipus = Mid(line, 1, 4)

                ' Only rows of type MA-L are written; every other row is skipped but still
                ' counted.
                If tipus <> "MA-L" Then
                    GoTo salir
                End If

                ' The row is expected as four type characters, a separator, six hex digits from
                ' position 6, a separator, and the name from position 13. For example "A1B2C3"
                ' becomes "A1-B2-C3".
                codiMAC = Mid(line, 6, 6)
                PosCarac = InStr(codiMAC, ";")
                If PosCarac > 0 Then
                    tipus = tipus
                End If

                codiMAC = Mid(codiMAC, 1, 2) + "-" + Mid(codiMAC, 3, 2) + "-" + Mid(codiMAC, 5, 2)

                ' The length Len(line) - 13 drops the last character of the line: from
                ' MA-L,A1B2C3,"Example Corp, Inc",Street this gives "Example Corp, Inc",Stree.
                text = Mid(line, 13, Len(line) - 13)

                Do
                    PrimCaracText0 = Mid(text, 1, 1)
                    ' A quoted name ends at the quote before the next comma; in the example above,
                    ' text1 becomes Example Corp, Inc with its inner comma kept.
                    If PrimCaracText0 = """" Then
                        PosCarac = ""
                        PosCarac = InStr(text, """,""")
                        If PosCarac = 0 Then
                            PosCarac = InStr(text, """,")
                        End If
                        text1 = Mid(text, 2, PosCarac - 2)


                    Else
                        ' An unquoted name ends at the first comma, or takes the rest of the text
                        ' when there is none.
                        PosCarac = InStr(text, ",")
                        If PosCarac = 0 Then
                            PosCarac = Len(text) + 1
                        End If
                        text1 = Mid(text, 1, PosCarac - 1)
                    End If

                    ' The loop repeats only while the name holds both ";" and "&amp". Otherwise
                    ' the first pass ends it.
                    PosCarac = InStr(text1, ";")
                    If PosCarac > 0 Then
                        PosCarac = InStr(text1, "&amp")
                        If PosCarac = 0 Then
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If

                    text = Mid(text, 1, PosCarac - 1)

                    If Mid(text, 1, 1) = """" Then
                        text = Mid(text, 2, Len(text))
                    End If
                Loop
                Dim car
                car = vbTab
                ' Anything from a tab onward is cut off, and the same is done from "Co., Ltd"
                ' onward, before the spaces at both ends are trimmed.
                PosCarac = InStr(text1, car)
                If PosCarac > 0 Then
                    text1 = Mid(text1, 1, PosCarac - 1)
                End If
                car = "Co., Ltd"
                PosCarac = InStr(text1, car)
                If PosCarac > 0 Then
                    text1 = Mid(text1, 1, PosCarac - 1)
                End If
                text1 = LTrim(RTrim(text1))
                Dim TEXTE
                ' Each record looks like ("5","A1-B2-C3","Example Corp, Inc"), with a trailing
                ' comma after the closing parenthesis.
                TEXTE = "(" & """" & cont & """" & "," & """" & codiMAC & """" & "," & """" & text1 & """" & ")" & ","
                CREAR_OUI(FICSORTIDA2, TEXTE)
salir:
                If (cont Mod 1000) = 0 Then
                    ' The bar moves one step per thousand lines read; at cont = 3000 its value is
                    ' 3.
                    ToolStripProgressBar1.Value = cont / 1000
                    StatusStrip1.Refresh()
                End If
            Loop Until line Is Nothing
            sr.Close()
            cont = cont - 1
        Catch ex As Exception
            ' do nothing

        End Try
        ' Closing again after the Try also releases the reader when an exception has ended the
        ' loop early.
        sr.Close()
        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()
    End Sub

    Public Sub CREAR_OUI(ByVal FICFINAL, ByVal TEXTE)
        Dim strFilePath = FICFINAL
        Dim swFromFile As StreamWriter
        ' The True argument opens the file for appending, and the file is reopened and closed for
        ' every record.
        swFromFile = New StreamWriter(strFilePath, True, System.Text.Encoding.UTF8)
        Try
            swFromFile.WriteLine(TEXTE)
            swFromFile.Close()
        Catch
        End Try
        swFromFile.Close()
    End Sub

    Public Sub HISTORIC_LICENCIA(ByVal TIPUS, ByVal TEXTE)
        'Utilitzem aquest procediment per a crear l'historic de les accions, coses que passen en el programa
        'Quan es capturen errors o quan el programa fa coses. Com sempre s'escriu a l'historic cada acció que es fa

        Dim strFilePath = "C:\Belvotia\Lorrevik\Install\version"
        Dim swFromFile As StreamWriter
        ' Each call appends TEXTE as a single line to the fixed version file.
        swFromFile = New StreamWriter(strFilePath, True, System.Text.Encoding.UTF8)
        Try


            swFromFile.WriteLine(TEXTE)
            swFromFile.Close()

        Catch
        End Try


        swFromFile.Close()
    End Sub

    Private Sub DataGridViewProgs_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewProgs.CellContentClick

    End Sub

    Private Sub Label77_Click(sender As Object, e As EventArgs) Handles Label77.Click
        ' Clicking the label switches the licence password box between masked and plain text.
        If Z_LICPASS.PasswordChar = "*" Then
            Z_LICPASS.PasswordChar = ""
        Else
            Z_LICPASS.PasswordChar = "*"
        End If
    End Sub

    Public Sub CONSOLA(ByVal comandotxt)
        Dim comando As String = comandotxt

        ' Crear un nuevo objeto de proceso para ejecutar la consola de comandos
        Dim proceso As New Process()

        ' Configurar los parámetros de inicio del proceso
        Dim infoInicio As New ProcessStartInfo("cmd.exe", "/c " & comando)
        infoInicio.RedirectStandardInput = True
        ' ReadToEnd runs before WaitForExit so that a full output pipe cannot hold the child
        ' process back while this method waits for it.
        infoInicio.RedirectStandardOutput = True
        infoInicio.UseShellExecute = False
        infoInicio.CreateNoWindow = True

        ' Asignar los parámetros de inicio al proceso
        proceso.StartInfo = infoInicio

        ' Iniciar el proceso
        proceso.Start()
        ' Nothing is typed in: a command that asks for input reads the end of it and goes on.
        proceso.StandardInput.Close()

        ' Leer la salida del comando
        Dim salida As String = proceso.StandardOutput.ReadToEnd()

        ' Esperar a que el proceso se complete
        proceso.WaitForExit()

        ' Mostrar la salida del comando
        Console.WriteLine("Salida del comando:")
        Console.WriteLine(salida)
    End Sub

    Private Sub Label78_Click(sender As Object, e As EventArgs) Handles Label78.Click

    End Sub
    Public Sub Maincanvi()
        ' Canvi del hosts:

        If Not IsUserAdministrator() Then
            ' Without administrator rights the method only prints a message, so the hosts file
            ' stays as it was.
            Console.WriteLine("Este programa debe ejecutarse con privilegios de administrador.")
            Return
        End If

        ' Ruta al archivo hosts en Windows
        Dim hostsFilePath As String = "C:\Windows\System32\drivers\etc\hosts"

        ' Línea que deseas agregar
        Dim lineToAdd As String = "127.0.0.1       hola"

        Try
            ' Agregar la línea al archivo hosts (puede requerir privilegios de administrador)
            File.AppendAllText(hostsFilePath, vbCrLf & lineToAdd & vbCrLf)
            ' The line is wrapped in CRLF on both sides so it starts on its own line even when the
            ' file does not end with one; each call adds it again.
            Console.WriteLine("Línea agregada con éxito.")
        Catch ex As Exception
            Console.WriteLine($"Error al intentar modificar el archivo hosts: {ex.Message}")
        End Try
    End Sub

    Function IsUserAdministrator() As Boolean
        Dim identity As Security.Principal.WindowsIdentity = Security.Principal.WindowsIdentity.GetCurrent()
        Dim principal As New Security.Principal.WindowsPrincipal(identity)
        ' Membership is checked for the current Windows identity.
        Return principal.IsInRole(Security.Principal.WindowsBuiltInRole.Administrator)
    End Function
    Private Sub PictureBox7_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox7.DoubleClick
        VERIFICAR_KRYPTO()

    End Sub
End Class
