' Fills the hardware grid and list box with specifications loaded from a series of files, then
' appends error-flag rows and sets the general flag from the collected rows. The list method
' clears both controls and works in a fixed order: read each file, interpret it, add the flag
' rows, then check for errors. Grid rows act as shared state. Column 1 holds a value or an S/N
' flag, and column 2 holds a code that the flag methods search for. Finding an error also turns on
' the update timer.
Partial Public Class FormPrincipal
    Inherits Form

    '---------------------------------------------------------------------------------------------
    ' INFORMACION SUB APARTADO HARDWARE
    Public Sub LISTAR_ESPECIFICACIONES_HARDWARE365()

        ' RECOGER INFO
        ToolStripStatusLabel1.Text = "Hardware365..."
        ToolStripProgressBar1.Value = 0
        StatusStrip1.Refresh()
        ' Both controls are cleared first, so running the method again does not duplicate rows.
        ListBoxHard.Items.Clear()
        DataGridViewHardware.Rows.Clear()

        ' The same file is read here and again further down. Here its contents are interpreted
        ' under two keys, and later they are interpreted again under a third key.
        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\21pb.dll")
        INTERPRETAR_FICHERO_HARDWARE("21pbtipus")
        INTERPRETAR_FICHERO_HARDWARE("91win2")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\11name.dll")
        INTERPRETAR_FICHERO_HARDWARE("11name")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\23cpu.dll")
        INTERPRETAR_FICHERO_HARDWARE("23cpu")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\22marca.dll")
        INTERPRETAR_FICHERO_HARDWARE("22marca")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\21pb.dll")
        INTERPRETAR_FICHERO_HARDWARE("21pb")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\32sizec.dll")
        INTERPRETAR_FICHERO_HARDWARE("32sizec")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\32sizecfree.dll")
        INTERPRETAR_FICHERO_HARDWARE("32sizecfree")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\12id.dll")
        INTERPRETAR_FICHERO_HARDWARE("12id")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\32systemc.dll")
        INTERPRETAR_FICHERO_HARDWARE("32systemc")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\24memory.dll")
        INTERPRETAR_FICHERO_HARDWARE("24memory")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\31unidades.dll")
        INTERPRETAR_FICHERO_HARDWARE("31unidades")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\33discos.dll")
        INTERPRETAR_FICHERO_HARDWARE("33discos")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\25gpu.dll")
        INTERPRETAR_FICHERO_HARDWARE("25gpu")

        LEER_FICHERO_HARDWARE("C:\Belvotia\Lorrevik\I\bat\26printers.dll")
        INTERPRETAR_FICHERO_HARDWARE("26printers")

        ' RESUMEN EQUIPO
        RESETEAR_ERRORES_PLATFORM("INICIO", "", "")

        ' INFORMAR DE ERRORES
        VERIFICAR_ERRORES_A_INFORMAR("WWARII", "")

        ToolStripStatusLabel1.Text = ""
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        StatusStrip1.Refresh()

    End Sub

    ''' <summary>
    ''' With "INICIO", adds flag rows that start at "N", and the license text decides how many.
    ''' "Licencia incorrecta" adds none, "Licencia Standard" adds two, and any other text adds six.
    ''' With "ERRORES", writes VALORX into column 1 of the row whose column 2 equals CAMPO.
    ''' </summary>
    Public Sub RESETEAR_ERRORES_PLATFORM(TIPUS, CAMPO, VALORX)

        If (TIPUS = "INICIO") Then

            If (Z_LICENSE.Text = "Licencia incorrecta") Then
                Exit Sub
            End If

            DataGridViewHardware.Rows.Add("Error InfoPc365", "N", "WWARII")
            DataGridViewHardware.Rows.Add("Error Licencia365", "N", "WWARLL")

            If (Z_LICENSE.Text = "Licencia Standard") Then
                Exit Sub
            End If

            DataGridViewHardware.Rows.Add("Error Backup365", "N", "WWARBB")
            DataGridViewHardware.Rows.Add("Error AntiRansom365", "N", "WWARKK")
            DataGridViewHardware.Rows.Add("Error Firewall365", "N", "WWARFF")
            DataGridViewHardware.Rows.Add("Error Update365", "N", "WWARUU")
            DataGridViewHardware.Refresh()

        Else

            If (TIPUS = "ERRORES") Then

                Dim rowCount = DataGridViewHardware.Rows.Count
                Dim NROW = 0
                Dim APARTAT

                ' With fewer than two rows, no flag is updated.
                If (rowCount < 2) Then
                    Exit Sub
                End If

                For NROW = 0 To (rowCount - 1)
                    APARTAT = DataGridViewHardware.Item(2, NROW).Value
                    If (APARTAT <> CAMPO) Then
                        Continue For
                    End If
                    DataGridViewHardware.Item(1, NROW).Value = VALORX
                    ' Only the first matching row is changed, and the method returns right away.
                    ' The refresh below runs only when no row matched.
                    Exit Sub
                Next

                DataGridViewHardware.Refresh()

            End If

        End If

    End Sub

    ''' <summary>
    ''' For "WWARII", counts the rows whose column 1 contains "Estado:" but not "Estado:OK",
    ''' skipping rows coded WNPC00 and WSSS00. For example, the values "Estado:OK", "Estado:Fallo"
    ''' and "Intel" give a count of 1, so the flag becomes "S". The flag rows themselves hold only S
    ''' or N, so they never count. Other codes pass INFOX straight to their flag row.
    ''' </summary>
    Public Sub VERIFICAR_ERRORES_A_INFORMAR(APARTADO, INFOX)

        Dim SERRORS = 0

        If (APARTADO = "WWARII") Then
            Dim rowCount = DataGridViewHardware.Rows.Count
            Dim NROW
            Dim PAPET2, PSEARCH, PSEARCH2

            ' This leaves the whole method early, so the timer below is not touched either.
            If (rowCount < 2) Then
                Exit Sub
            End If

            For NROW = 0 To (rowCount - 1)

                PAPET2 = DataGridViewHardware.Item(2, NROW).Value

                If (PAPET2 = "WNPC00") Then
                    Continue For
                End If

                If (PAPET2 = "WSSS00") Then
                    Continue For
                End If

                PAPET2 = DataGridViewHardware.Item(1, NROW).Value

                PSEARCH = InStr(PAPET2, "Estado:")
                If (PSEARCH = 0) Then
                    Continue For
                End If

                PSEARCH2 = InStr(PAPET2, "Estado:OK")
                If (PSEARCH2 = 0) Then
                    SERRORS = SERRORS + 1
                End If

            Next

            If (SERRORS > 0) Then
                Call RESETEAR_ERRORES_PLATFORM("ERRORES", "WWARII", "S")
            Else
                Call RESETEAR_ERRORES_PLATFORM("ERRORES", "WWARII", "N")
            End If

        End If

        If (APARTADO = "WWARBB") Then
            Call RESETEAR_ERRORES_PLATFORM("ERRORES", "WWARBB", INFOX)
            ' The count is raised no matter what INFOX holds, so these codes always enable the
            ' timer.
            SERRORS = SERRORS + 1
        End If

        If (APARTADO = "WWARKK") Then
            Call RESETEAR_ERRORES_PLATFORM("ERRORES", "WWARKK", INFOX)
            SERRORS = SERRORS + 1
        End If

        If (SERRORS > 0) Then
            If (TimerUpdateInfo.Enabled = False) Then
                TimerUpdateInfo.Enabled = True
            End If
        End If

    End Sub

End Class
