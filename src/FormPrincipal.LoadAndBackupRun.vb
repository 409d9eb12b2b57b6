' Writes dated log lines, starts the form hidden with a tray icon, and runs a backup pass that
' lists every source file before handing off to up to three destinations. COPYTOUT fills ListBox1
' with each source's top-level files, and LireRep adds the files of its subfolders recursively;
' only then is CopierReps called for each due destination. The shared state is ListBox1, which is
' cleared at the start of each pass, plus the Z_ labels that show progress. LireRep_Krypto walks
' folders in the same way but fills ListBox1_Krypto and runs the cryptolog read and create calls
' on each folder.
Imports System.IO

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Private WithEvents FolderMenuItem As MenuItem
    Private WithEvents CloseMenuItem As MenuItem
    Private WithEvents OpenMenuItem As MenuItem


    ''' <summary>
    ''' Any TIPUS value goes straight into the path; the calls here use "Z" for application events
    ''' and "B" for backup events.
    ''' </summary>
    Public Sub HISTORIC(ByVal TIPUS, ByVal TEXTE)
        Dim DATAHORA As Date
        DATAHORA = Now()
        Dim AFITXER As String
        ' Path is C:\Belvotia\Lorrevik\<TIPUS>\logday\<year>\<yyyyMMdd>.dll, so each log type gets
        ' one file per day. Right("00" & 3, 2) gives "03", which keeps month and day at two
        ' digits.
        AFITXER = "C:\Belvotia\Lorrevik\" & TIPUS & "\logday\" & Year(DATAHORA) & "\" & Year(DATAHORA) & Strings.Right("00" & Month(DATAHORA), 2) & Strings.Right("00" & DateAndTime.Day(DATAHORA), 2) & ".dll"
        ' The file is opened in append mode, so every call adds one line, stamped with the current
        ' time, to that day's log. The year's folder is made first, as a new year has none.
        System.IO.Directory.CreateDirectory("C:\Belvotia\Lorrevik\" & TIPUS & "\logday\" & Year(DATAHORA) & "\")
        ' The writer is opened outside the Try, so a failure to open or create the file reaches
        ' the caller; only a failed write is swallowed.
        Dim Writer As New System.IO.StreamWriter(AFITXER, True, System.Text.Encoding.UTF8)
        Try
            Writer.WriteLine(Now & "  " & TEXTE)
            Writer.Close()
        Catch
        End Try
        ' This Close runs even when WriteLine threw, so the file is released; closing a
        ' StreamWriter that is already closed has no further effect.
        Writer.Close()
    End Sub


    ''' <summary>
    ''' The form is hidden from the start, and the tray menu is attached here. P_DESBLOQUEAR is
    ''' given exactly the bounds of P_BOTONS, so it lies over the button panel.
    ''' </summary>
    Private Sub FormPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Visible = False
        NotifyIcon1.ContextMenuStrip = ContextMenuStrip1
        ToolStripStatusLabel1.Text = ""
        Z_ENCURS.Text = "Diagnósticos..."
        L_XDATA.Text = Now()
        Z_LICENSE.Text = "Diagnósticos..."
        HISTORIC("Z", "OPEN LORREVIK")
        P_BOTONS.Width = PictureInit.Width
        P_BOTONS.Visible = True
        P_BOTONS.Refresh()
        P_DESBLOQUEAR.Visible = True
        P_DESBLOQUEAR.Top = P_BOTONS.Top
        P_DESBLOQUEAR.Left = P_BOTONS.Left
        P_DESBLOQUEAR.Width = P_BOTONS.Width
        P_DESBLOQUEAR.Height = P_BOTONS.Height
        Z_VERSIONBONITA.Text = Z_VERTION.Text
        Refresh()
    End Sub

    ''' <summary>
    ''' BOTON_BLOQUEAR runs before ALSYSTRAY, so its work is done while the form is still visible.
    ''' </summary>
    Private Sub O_FINAL_Click(sender As Object, e As EventArgs) Handles O_FINAL.Click
        BOTON_BLOQUEAR()
        ALSYSTRAY()
    End Sub

    ''' <summary>
    ''' The tray icon is shown before the form is hidden, so the program stays reachable from the
    ''' tray.
    ''' </summary>
    Public Sub ALSYSTRAY()
        HISTORIC("Z", "CLICK SYSTRAY")
        NotifyIcon1.Visible = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' The status strip is repainted before LEER_FICHERO_COPIES runs on the same thread, so the
    ''' reset text and zeroed bar appear while the file is read.
    ''' </summary>
    Public Sub LISTAR_ESPECIFICACIONES_BACKUP365()
        ToolStripStatusLabel1.Text = "Backup365..."
        ToolStripProgressBar1.Value = 0
        StatusStrip1.Refresh()
        LEER_FICHERO_COPIES("C:\Belvotia\Lorrevik\B\config\copies.dll")
    End Sub

    ''' <summary>
    ''' The source list is built only when at least one destination is due. Copying then happens per
    ''' destination, and the marker files are always deleted at the end.
    ''' </summary>
    Public Sub COPYTOUT()
        HISTORIC("B", "COPY BEGIN: " & COPYACTIVA)

        Dim BOOLX1
        Dim BOOLX2
        Dim BOOLX3

        ' When VERIFICAR is 1, each destination follows its weekday boxes. For example, on a
        ' Wednesday only the destinations whose dia3 box is checked get 1. Any other VERIFICAR
        ' value makes all three due.
        If VERIFICAR = 1 Then
            BOOLX1 = VERIFICARDIASEMANA(1)
            BOOLX2 = VERIFICARDIASEMANA(2)
            BOOLX3 = VERIFICARDIASEMANA(3)
        Else
            BOOLX1 = 1
            BOOLX2 = 1
            BOOLX3 = 1
        End If

        ' If no destination is due, nothing is listed or copied, but the marker deletion below
        ' still runs.
        If BOOLX1 = 0 And BOOLX2 = 0 And BOOLX3 = 0 Then
        Else
            Dim NUMBER As Integer

            Z_ACTUAL.Visible = True
            Z_ACTUAL.Text = ""
            ' Clearing the list keeps only this pass's files; the loop below and LireRep both
            ' append to it.
            ListBox1.Items.Clear()
            ' With zero sources the loop does not run, and the due destinations are still handed
            ' an empty list.
            NUMBER = List_From.Items.Count
            Z_ENCURS.Text = "Copia en curso: " & COPYACTIVA

            For J As Integer = 0 To NUMBER - 1
                Z_ACTUAL.Text = (List_From.Items(J))
                Z_ACTUAL.Refresh()
                Try
                    ' Only the top-level files of the source are listed here. LireRep adds its
                    ' subfolders. A source that cannot be listed is logged and reported, and the
                    ' other sources and the destinations go on.
                    Dim filePaths As String() = Directory.GetFiles(List_From.Items(J))
                    For Each filePath As String In filePaths
                        ListBox1.Items.Add(filePath)
                        ListBox1.Refresh()
                        Z_ACTUAL.Text = filePath
                        Z_ACTUAL.Refresh()
                        Z_TOTALFILES.Text = ListBox1.Items.Count
                        Z_TOTALFILES.Refresh()
                    Next filePath

                    LireRep((List_From.Items(J)))
                Catch ex As Exception
                    HISTORIC("B", "ERROR READ FOLDER: " & List_From.Items(J))
                    VERIFICAR_ERRORES_A_INFORMAR("WWARBB", "S")
                End Try
            Next J

            If BOOLX1 = 1 Then
                ' A destination counts as connected only if the marker file BelvotiaBackup.dll
                ' exists in it. The text is joined to the file name directly, so it must end with
                ' a path separator.
                If Len(Z_DESTINATION1.Text) > 2 And File.Exists(Z_DESTINATION1.Text & "BelvotiaBackup.dll") Then
                    ' The final argument tells CopierReps which of the three destination slots
                    ' this is; slots 2 and 3 below pass "2" and "3".
                    CopierReps(Z_DESTINATION1.Text, Z_COPIES1.Text, "", Z_ENCRYPT1.Text, "", "1")
                Else
                    If Len(Z_DESTINATION1.Text) > 2 Then 'si es 2 pues no habia destino por lo que no es error
                        HISTORIC("B", "FATAL ERROR COPY: " & COPYACTIVA & ". FOLDER DESTINATION IS NOT CONNECTED " & Z_DESTINATION1.Text)
                        VERIFICAR_ERRORES_A_INFORMAR("WWARBB", "S")
                    End If
                End If
            End If

            If BOOLX2 = 1 Then
                If Len(Z_DESTINATION2.Text) > 2 And File.Exists(Z_DESTINATION2.Text & "BelvotiaBackup.dll") Then
                    CopierReps(Z_DESTINATION2.Text, Z_COPIES2.Text, "", Z_ENCRYPT2.Text, "", "2")
                Else
                    If Len(Z_DESTINATION2.Text) > 2 Then 'si es 2 pues no había destino por lo que no es error
                        HISTORIC("B", "FATAL ERROR COPY: " & COPYACTIVA & ". FOLDER DESTINATION IS NOT CONNECTED " & Z_DESTINATION2.Text)
                        VERIFICAR_ERRORES_A_INFORMAR("WWARBB", "S")
                    End If
                End If
            End If

            If BOOLX3 = 1 Then
                If Len(Z_DESTINATION3.Text) > 2 And File.Exists(Z_DESTINATION3.Text & "BelvotiaBackup.dll") Then
                    CopierReps(Z_DESTINATION3.Text, Z_COPIES3.Text, "", Z_ENCRYPT3.Text, "", "3")
                Else
                    If Len(Z_DESTINATION3.Text) > 2 Then 'si es 2 pues no había destino por lo que no es error
                        HISTORIC("B", "FATAL ERROR COPY: " & COPYACTIVA & ". FOLDER DESTINATION IS NOT CONNECTED " & Z_DESTINATION3.Text)
                        VERIFICAR_ERRORES_A_INFORMAR("WWARBB", "S")
                    End If
                End If
            End If
        End If

        ' Markers are removed from all three destinations, including ones skipped today. A
        ' destination therefore counts as connected on a later pass only once its marker is
        ' present again.
        If File.Exists(Z_DESTINATION1.Text & "BelvotiaBackup.dll") Then
            Kill(Z_DESTINATION1.Text & "BelvotiaBackup.dll")
        End If
        If File.Exists(Z_DESTINATION2.Text & "BelvotiaBackup.dll") Then
            Kill(Z_DESTINATION2.Text & "BelvotiaBackup.dll")
        End If
        If File.Exists(Z_DESTINATION3.Text & "BelvotiaBackup.dll") Then
            Kill(Z_DESTINATION3.Text & "BelvotiaBackup.dll")
        End If

        Z_ENCURS.Text = " "
        Z_ACTUAL.Visible = False
    End Sub

    ''' <summary>
    ''' Weekday with Monday as the first day gives 1 for Monday through 7 for Sunday. The function
    ''' returns 1 only if the box destinoNdiaD is checked, where N is DESTINONUMERO and D is today's
    ''' number. For example, on a Sunday with destino2dia7 checked, VERIFICARDIASEMANA(2) gives 1.
    ''' Any DESTINONUMERO other than 1, 2 or 3 returns 0.
    ''' </summary>
    Function VERIFICARDIASEMANA(DESTINONUMERO)
        Dim BOOLF = 0
        Dim DIASEMANA = Weekday(Now, FirstDayOfWeek.Monday)

        If DESTINONUMERO = 1 Then
            If destino1dia1.Checked = True And DIASEMANA = 1 Then
                BOOLF = 1
            End If
            If destino1dia2.Checked = True And DIASEMANA = 2 Then
                BOOLF = 1
            End If
            If destino1dia3.Checked = True And DIASEMANA = 3 Then
                BOOLF = 1
            End If
            If destino1dia4.Checked = True And DIASEMANA = 4 Then
                BOOLF = 1
            End If
            If destino1dia5.Checked = True And DIASEMANA = 5 Then
                BOOLF = 1
            End If
            If destino1dia6.Checked = True And DIASEMANA = 6 Then
                BOOLF = 1
            End If
            If destino1dia7.Checked = True And DIASEMANA = 7 Then
                BOOLF = 1
            End If
        End If
        If DESTINONUMERO = 2 Then
            If destino2dia1.Checked = True And DIASEMANA = 1 Then
                BOOLF = 1
            End If
            If destino2dia2.Checked = True And DIASEMANA = 2 Then
                BOOLF = 1
            End If
            If destino2dia3.Checked = True And DIASEMANA = 3 Then
                BOOLF = 1
            End If
            If destino2dia4.Checked = True And DIASEMANA = 4 Then
                BOOLF = 1
            End If
            If destino2dia5.Checked = True And DIASEMANA = 5 Then
                BOOLF = 1
            End If
            If destino2dia6.Checked = True And DIASEMANA = 6 Then
                BOOLF = 1
            End If
            If destino2dia7.Checked = True And DIASEMANA = 7 Then
                BOOLF = 1
            End If
        End If
        If DESTINONUMERO = 3 Then
            If destino3dia1.Checked = True And DIASEMANA = 1 Then
                BOOLF = 1
            End If
            If destino3dia2.Checked = True And DIASEMANA = 2 Then
                BOOLF = 1
            End If
            If destino3dia3.Checked = True And DIASEMANA = 3 Then
                BOOLF = 1
            End If
            If destino3dia4.Checked = True And DIASEMANA = 4 Then
                BOOLF = 1
            End If
            If destino3dia5.Checked = True And DIASEMANA = 5 Then
                BOOLF = 1
            End If
            If destino3dia6.Checked = True And DIASEMANA = 6 Then
                BOOLF = 1
            End If
            If destino3dia7.Checked = True And DIASEMANA = 7 Then
                BOOLF = 1
            End If
        End If

        Return (BOOLF)
    End Function

    ''' <summary>
    ''' Each subfolder's files are appended to ListBox1, and then the method recurses into that
    ''' subfolder, so the caller lists only the top-level files.
    ''' </summary>
    Private Sub LireRep(Repertoire As String)
        Dim Dir() As String
        Dim LenullDir As String
        Dim Path As String
        Dim Lenullint As Short
        Dim FichNames() As String
        Dim FichName As String
        Dim LngEmpty() As String
        LngEmpty = New String() {"$", "SYSTEM", "Thumbs.db", "desktop.ini"}

        ' This call sits outside the Try, so a root that cannot be read throws to the caller;
        ' COPYTOUT catches and reports it.
        Dir = System.IO.Directory.GetDirectories(Repertoire)

        For Each Path In Dir

            LenullDir = System.IO.Path.GetFileName(Path).ToUpper
            ' The upper-cased folder name's prefix is compared with each entry. For example,
            ' "$RECYCLE.BIN" matches "$" at index 0, and the loop exits early.
            For Lenullint = 0 To UBound(LngEmpty)
                If Strings.Left(LenullDir, Len(LngEmpty(Lenullint))) = LngEmpty(Lenullint) Then
                    Exit For
                End If
            Next

            ' Lenullint passes UBound only when the loop finished without Exit For, which means no
            ' entry matched, so the folder is walked.
            If (Lenullint > UBound(LngEmpty)) Then

                Try
                    FichNames = (System.IO.Directory.GetFiles(Path))
                    For Each FichName In FichNames
                        ListBox1.Items.Add(FichName)

                        ListBox1.Refresh()
                        Z_ACTUAL.Text = FichName
                        Z_ACTUAL.Refresh()
                        Z_TOTALFILES.Text = ListBox1.Items.Count
                        Z_TOTALFILES.Refresh()
                    Next FichName

                    If Path.Length > 0 Then
                        LireRep(Path)
                    End If

                Catch ex As Exception
                    ' A failing folder and its whole subtree are skipped. Only paths longer than
                    ' 250 characters are logged, as the length and then the path (for example
                    ' "260c D:\..."); other failures pass silently.
                    Dim DIRLEN
                    DIRLEN = Len(Path)
                    If DIRLEN > 250 Then
                        HISTORIC("B", DIRLEN & "c " & Path)
                        VERIFICAR_ERRORES_A_INFORMAR("WWARBB", "S")
                    End If
                End Try
            End If
        Next Path
    End Sub

    ''' <summary>
    ''' This walk uses the same prefix skip rule as LireRep, but it returns at once for an empty
    ''' path, a missing folder or a hidden folder, and all errors are silent.
    ''' </summary>
    Private Sub LireRep_Krypto(Repertoire As String)
        Dim Dir() As String
        Dim LenullDir As String
        Dim Path As String
        Dim Lenullint As Short
        Dim FichNames() As String
        Dim FichName As String
        Dim LngEmpty() As String

        LngEmpty = New String() {"$", "SYSTEM", "Thumbs.db", "desktop.ini"}

        If Repertoire = "" Then
            Exit Sub
        End If
        If Not System.IO.Directory.Exists(Repertoire) Then
            Exit Sub
        End If
        Dir = System.IO.Directory.GetDirectories(Repertoire)
        Dim di As New IO.DirectoryInfo(Repertoire)
        Dim diAttr As IO.FileAttributes
        diAttr = di.Attributes
        ' The And keeps only the Hidden bit. A hidden folder's subfolders are never visited,
        ' though its parent has already listed its files and run the cryptolog calls on it.
        If (diAttr And IO.FileAttributes.Hidden) = 0 Then
        Else
            Exit Sub
        End If
        For Each Path In Dir

            LenullDir = System.IO.Path.GetFileName(Path).ToUpper
            For Lenullint = 0 To UBound(LngEmpty)
                If Strings.Left(LenullDir, Len(LngEmpty(Lenullint))) = LngEmpty(Lenullint) Then
                    Exit For
                End If
            Next

            If (Lenullint > UBound(LngEmpty)) Then

                Try
                    FichNames = (System.IO.Directory.GetFiles(Path))
                    ' The list is cleared for each subfolder, so it ends up holding only the last
                    ' folder's files rather than a running total.
                    ListBox1_Krypto.Items.Clear()
                    For Each FichName In FichNames
                        ListBox1_Krypto.Items.Add(FichName)

                        ListBox1_Krypto.Refresh()
                        Z_ACTUALKRYPTO.Text = FichName
                        Z_ACTUALKRYPTO.Refresh()
                        Z_TOTALFILESKRYPTO.Text = ListBox1_Krypto.Items.Count
                        Z_TOTALFILESKRYPTO.Refresh()
                    Next FichName

                    If Path.Length > 0 Then
                        ' For each folder, the read comes before the create, and both finish
                        ' before the walk goes deeper.
                        LEER_FICHERO_CRYPTOLOG(Path)
                        CREAR_FICHERO_CRYPTOLOG(Path)
                        LireRep_Krypto(Path)
                    End If

                Catch ex As Exception
                End Try
            End If
        Next Path
    End Sub


End Class
