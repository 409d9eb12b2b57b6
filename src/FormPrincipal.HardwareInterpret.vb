' Turns the text lines held in ListBoxHard into labelled rows of DataGridViewHardware, one kind of
' hardware or system fact per call, chosen by a mode key. Item 0 of the list is usually a header
' line whose column names give the start offsets of fixed-width columns, and later items are cut
' at those offsets with Mid and trimmed. Each added row holds a label, a value and a short code
' such as "WRAC03", whose suffix is a two-digit index for repeated items. A few modes also copy
' their value into the Z_WINDOWS, Z_NAMEPC or Z_IDPC text boxes, and every matching branch ends
' with Exit Sub, so a call fills in just one section.
Partial Public Class FormPrincipal
    Inherits Form

    ''' <summary>
    ''' TIPUSFIC selects the branch by exact string match, and a key that matches no branch adds
    ''' nothing. Values are untyped Objects, so text such as "8589934592" is converted to a number
    ''' by late binding when it is divided.
    ''' </summary>
    Sub INTERPRETAR_FICHERO_HARDWARE(TIPUSFIC)
        Dim cadena1, cadena2, cadena3, cadena4 As Object
        Dim pos1, pos2, pos3, pos4, pos5, pos6, pos7, pos8, pos9, pos10, pos11, pos12, pos13, pos14 As Object
        Dim n_en_table As Object


        ' Only the second list item is read, and the result depends on whether it starts with
        ' "Virtual Machine"; anything else, including a shorter line, is reported as a physical
        ' machine.
        If TIPUSFIC = "21pbtipus" Then 'tipo de maquina. VIRUTAL O FISICA
            cadena2 = LTrim(RTrim(ListBoxHard.Items(1)))
            If Strings.Left(cadena2, 15) = "Virtual Machine" Then
                cadena2 = "Máquina Virtual"
            Else
                cadena2 = "Máquina Física"
            End If
            DataGridViewHardware.Rows.Add("Tipo PC", cadena2, "WTPC00")
            DataGridViewHardware.Refresh()
            Exit Sub
        End If

        ' Unlike the other modes, this one ignores ListBoxHard and takes the version text from
        ' VERIF_WINDOWS.
        If TIPUSFIC = "91win2" Then 'OK Windows Version 
            cadena2 = LTrim(RTrim(VERIF_WINDOWS()))
            DataGridViewHardware.Rows.Add("Windows", cadena2, "WWIN00")
            DataGridViewHardware.Refresh()
            Z_WINDOWS.Text = cadena2
            Exit Sub
        End If

        If TIPUSFIC = "91win" Then 'OK Windows Version 
            cadena2 = LTrim(RTrim(ListBoxHard.Items(0)))
            ' The value is read from a fixed position in the first line, 40 characters starting at
            ' character 44, not from a column found by name.
            cadena2 = Mid(cadena2, 44, 40)
            DataGridViewHardware.Rows.Add("Windows", cadena2, "WWIN00")
            DataGridViewHardware.Refresh()
            Exit Sub
        End If

        If TIPUSFIC = "92winid" Then 'OK ID WINDOWS
            cadena2 = LTrim(RTrim(ListBoxHard.Items(0)))
            cadena2 = Mid(cadena2, 44, 40)
            DataGridViewHardware.Rows.Add("Windows ID", cadena2, "WWII00")
            DataGridViewHardware.Refresh()
            Exit Sub
        End If

        If TIPUSFIC = "11name" Then 'OK Nombre de la maquina 
            cadena2 = LTrim(RTrim(ListBoxHard.Items(1)))
            DataGridViewHardware.Rows.Add("Nombre PC", cadena2, "WNPC00")
            DataGridViewHardware.Refresh()
            Z_NAMEPC.Text = cadena2
            Exit Sub
        End If

        If TIPUSFIC = "23cpu" Then
            cadena1 = LTrim(RTrim(ListBoxHard.Items(0)))
            cadena2 = LTrim(RTrim(ListBoxHard.Items(1)))
            pos1 = 0
            pos2 = 0
            pos3 = 0
            pos4 = 0
            pos5 = 0
            ' The header offsets mark where each column starts: a value runs from its own header
            ' position up to the next header's position. The name is assumed to be the first
            ' column, which ends just before NumberOfCores.
            pos1 = InStr(cadena1, "Name") 'NOMBRE
            pos2 = InStr(cadena1, "NumberOfCores")
            pos3 = InStr(cadena1, "NumberOfLogicalProcessors")
            pos4 = InStr(cadena1, "Status") 
            pos5 = InStr(cadena1, "StatusInfo")
            ' For example, with NumberOfCores at 40 and NumberOfLogicalProcessors at 54, cores are
            ' characters 40 to 53 of the data line. The Status search finds the plain Status
            ' column, which comes before StatusInfo.
            cadena3 = LTrim(RTrim(Mid(cadena2, 1, pos2 - 1))) 'NOMBRE DE LA CPU 
            cadena3 = cadena3 & " Cores:" & LTrim(RTrim(Mid(cadena2, pos2, pos3 - pos2))) 'N DE CORES
            cadena3 = cadena3 & " Logic:" & LTrim(RTrim(Mid(cadena2, pos3, pos4 - pos3))) 'PROCESADORES LOGICOS
            cadena3 = cadena3 & " Estado:" & LTrim(RTrim(Mid(cadena2, pos4, pos5 - pos4))) 'ESTADO
            DataGridViewHardware.Rows.Add("Procesador", cadena3, "WPPC00")
            DataGridViewHardware.Refresh()
            Exit Sub
        End If

        If TIPUSFIC = "22marca" Then 'OK Marca Placa Base 
            cadena2 = LTrim(RTrim(ListBoxHard.Items(1)))
            DataGridViewHardware.Rows.Add("Marca Placa Base", cadena2, "WBPB00")
            DataGridViewHardware.Refresh()
            Exit Sub

        End If

        If TIPUSFIC = "21pb" Then 'OK NUMERO DE SERIE DE LA PLACA BASE

            cadena1 = LTrim(RTrim(ListBoxHard.Items(0)))
            cadena2 = LTrim(RTrim(ListBoxHard.Items(1)))
            pos1 = 0
            pos2 = 0
            pos4 = 0
            pos5 = 0
            pos1 = InStr(cadena1, "Product") 'NOMBRE
            pos2 = InStr(cadena1, "SerialNumber")
            pos4 = InStr(cadena1, "Status")
            pos5 = InStr(cadena1, "Tag")
            ' Same scheme as the CPU branch: Product fills characters 1 to SerialNumber-1, and the
            ' state is the text between Status and Tag.
            cadena3 = LTrim(RTrim(Mid(cadena2, 1, pos2 - 1))) 'NOMBRE DE LA PLACA BASE
            cadena3 = cadena3 & " Serial:" & LTrim(RTrim(Mid(cadena2, pos2, pos4 - pos2))) 'SERIAL NUMBER
            cadena3 = cadena3 & " Estado:" & LTrim(RTrim(Mid(cadena2, pos4, pos5 - pos4))) 'ESTADO
            DataGridViewHardware.Rows.Add("Placa Base - SN", cadena3, "WMPB00")
            DataGridViewHardware.Refresh()

            Exit Sub
        End If

        If TIPUSFIC = "32sizec" Then 'OK ESPACIO DISCO C GB 
            ' This guard skips the row when no value line exists; the free-space branch below
            ' reads item 1 without this check.
            If ListBoxHard.Items.Count > 1 Then
                cadena2 = LTrim(RTrim(ListBoxHard.Items(1)))
                ' Bytes become GB by dividing by 1024 three times, and FormatNumber with 0
                ' decimals rounds the result. For example, 256060514304 gives about 238.47, which
                ' is shown as "238".
                cadena2 = cadena2 / 1024 / 1024 / 1024
                cadena2 = FormatNumber(cadena2, 0)
                DataGridViewHardware.Rows.Add("Disco C - Espacio Gb", cadena2, "WDCE00")
                DataGridViewHardware.Refresh()
            End If
            Exit Sub
        End If

        If TIPUSFIC = "32sizecfree" Then 'OK ESPACIO LIBRE DISCO C GB
            cadena2 = LTrim(RTrim(ListBoxHard.Items(1)))
            cadena2 = cadena2 / 1024 / 1024 / 1024
            cadena2 = FormatNumber(cadena2, 0)
            DataGridViewHardware.Rows.Add("Disco C - Espacio Libre Gb", cadena2, "WDCL00")
            DataGridViewHardware.Refresh()
            Exit Sub
        End If

        If TIPUSFIC = "12id" Then 'N SERIE DEL DISCO C ID
            cadena2 = LTrim(RTrim(ListBoxHard.Items(1)))
            DataGridViewHardware.Rows.Add("Disco C - N.Serie", cadena2, "WDCS00")
            DataGridViewHardware.Refresh()
            Z_IDPC.Text = cadena2
            Exit Sub
        End If

        If TIPUSFIC = "32systemc" Then 'FORMATO DEL DISCO C
            cadena2 = LTrim(RTrim(ListBoxHard.Items(1)))
            DataGridViewHardware.Rows.Add("Disco C - Formato", cadena2, "WDCF00")
            DataGridViewHardware.Refresh()
            Exit Sub
        End If

        ' Item 0 is the header and each later item is one memory module. The running total in
        ' n_en_table is added as a final row after the loop.
        If TIPUSFIC = "24memory" Then  'INFORMACION MEMORIA RAM
            n_en_table = 0 ' SUMATORI DE GB DE RAM
            If ListBoxHard.Items.Count < 1 Then Exit Sub
            pos2 = 0
            pos3 = 0
            pos4 = 0
            pos5 = 0
            pos6 = 0
            pos7 = 0
            pos8 = 0
            pos9 = 0
            pos10 = 0
            pos11 = 0
            cadena1 = LTrim(RTrim(ListBoxHard.Items(0)))
            pos1 = InStr(cadena1, "xxx")
            ' Only the columns from BankLabel to Tag are used; each field spans from its header
            ' offset up to the next header's offset.
            pos2 = InStr(cadena1, "BankLabel")
            pos3 = InStr(cadena1, "Capacity")

            pos4 = InStr(cadena1, "DeviceLocator")
            pos5 = InStr(cadena1, "FormFactor")
            pos6 = InStr(cadena1, "Manufacturer")
            pos7 = InStr(cadena1, "PartNumber")
            pos8 = InStr(cadena1, "SerialNumber")
            pos9 = InStr(cadena1, "Speed")
            pos10 = InStr(cadena1, "Status")
            pos11 = InStr(cadena1, "Tag")

            For n = 1 To ListBoxHard.Items.Count - 1 'n ROM
                ' The index is padded to two digits and then cut to the last two, so module 3
                ' gives "03" for the row code "WRAF03", and 105 would give "05".
                cadena4 = Strings.Right("00" & n, 2)

                cadena2 = ListBoxHard.Items(n)
                ' A blank module line still adds its three rows, with empty values, so each index
                ' keeps the same set of row codes. It adds nothing to the total.
                If cadena2 = "" Then
                    DataGridViewHardware.Rows.Add("Memoria RAM " & cadena4 & " - Tipo", "", "WRAF" & cadena4)
                    DataGridViewHardware.Refresh()
                    DataGridViewHardware.Rows.Add("Memoria RAM " & cadena4 & " - Capacidad Gb", "", "WRAC" & cadena4)
                    DataGridViewHardware.Refresh()
                    DataGridViewHardware.Rows.Add("Memoria RAM " & cadena4 & " - Información", "", "WRAI" & cadena4)
                    DataGridViewHardware.Refresh()
                Else
                    ' The FormFactor column text is passed to TIPODERAM, and its result is shown
                    ' as the memory type.
                    cadena3 = TIPODERAM(LTrim(RTrim(Mid(cadena2, pos5, pos6 - pos5))))  'TIPO MEMORIA RAM
                    DataGridViewHardware.Rows.Add("Memoria RAM " & cadena4 & " - Tipo", cadena3, "WRAF" & cadena4)
                    DataGridViewHardware.Refresh()

                    pos12 = LTrim(RTrim(Mid(cadena2, pos3, pos4 - pos3))) 'CAPACIDAD GB
                    ' 1073741824 is 1024^3, so an 8589934592-byte module shows as 8. The value is
                    ' not rounded here, so fractions carry into the total.
                    pos12 = pos12 / 1073741824
                    DataGridViewHardware.Rows.Add("Memoria RAM " & cadena4 & " - Capacidad Gb", pos12, "WRAC" & cadena4)
                    DataGridViewHardware.Refresh()

                    cadena3 = LTrim(RTrim(Mid(cadena2, pos2, pos3 - pos2))) 'LETRA
                    cadena3 = cadena3 & " - " & LTrim(RTrim(Mid(cadena2, pos6, pos7 - pos6))) 'FABRICANTE
                    cadena3 = cadena3 & " - " & LTrim(RTrim(Mid(cadena2, pos7, pos8 - pos7))) 'PARTNUMBER
                    cadena3 = cadena3 & " - SN:" & LTrim(RTrim(Mid(cadena2, pos8, pos9 - pos8))) 'SERIAL NUMBER

                    ' A blank Status field is reported as "OK"; any other text is shown as it is.
                    pos13 = LTrim(RTrim(Mid(cadena2, pos10, pos11 - pos10))) 'ETTAT
                    If pos13 = "" Then
                        cadena3 = cadena3 & " - Estado:OK"
                    Else
                        cadena3 = cadena3 & " - Estado:" & pos13
                    End If

                    cadena3 = LTrim(RTrim(cadena3))
                    DataGridViewHardware.Rows.Add("Memoria RAM " & cadena4 & " - Información", cadena3, "WRAI" & cadena4)
                    DataGridViewHardware.Refresh()
                    n_en_table = n_en_table + pos12
                End If
            Next n
            ' The sum covers only non-blank module lines; it stays 0 when there are none.
            DataGridViewHardware.Rows.Add("Memoria RAM Total - Capacidad Gb", n_en_table, "WRAM00")
            DataGridViewHardware.Refresh()
            Exit Sub
        End If

        'INFORMACION UNIDADES
        If TIPUSFIC = "31unidades" Then
            pos1 = 0 'deviceid
            pos2 = 0 'drivetype
            pos3 = 0 'freespace
            pos4 = 0 'providername
            pos5 = 0 'size
            pos6 = 0 'volumenname

            ' The first line sets the column offsets, and each later line is one drive reported as
            ' "Unidad NN".
            For n = 0 To ListBoxHard.Items.Count - 1
                cadena3 = LTrim(RTrim(ListBoxHard.Items(n)))
                If n = 0 Then
                    pos1 = InStr(cadena3, "DeviceID")
                    pos2 = InStr(cadena3, "DriveType")
                    pos3 = InStr(cadena3, "FreeSpace")
                    pos4 = InStr(cadena3, "ProviderName")
                    pos5 = InStr(cadena3, "Size")
                    pos6 = InStr(cadena3, "VolumeName")

                Else
                    ' With no DeviceID header the offsets are meaningless, so data lines are
                    ' skipped.
                    If pos1 = 0 Then Continue For

                    cadena4 = Strings.Right("00" & n, 2) 'indice

                    ' The drive name is everything before the DriveType column. The drive type
                    ' text is then changed into a description by TIPODEDISCO.
                    pos7 = LTrim(RTrim(Mid(cadena3, 1, pos2 - 1))) 'nombre de la unidad

                    pos8 = LTrim(RTrim(Mid(cadena3, pos2, pos3 - pos2))) 'TIPO DE DISCO

                    pos8 = LTrim(RTrim(TIPODEDISCO(pos8))) 'texto

                    pos9 = LTrim(RTrim(Mid(cadena3, pos3, pos4 - pos3))) 'ESPACIO LIBRE EN BITES

                    pos11 = LTrim(RTrim(Mid(cadena3, pos4, pos5 - pos4))) 'NOMBRE DE PROVIDER

                    pos12 = LTrim(RTrim(Mid(cadena3, pos5, pos6 - pos5))) 'TAMAÑO TOTAL EN BITES

                    pos13 = 0
                    pos14 = 0

                    ' pos13 and pos14 keep the unrounded GB figures for the usage test, while pos9
                    ' and pos12 are replaced by their rounded text for display.
                    If IsNumeric(pos9) Then
                        pos13 = pos9 / 1024 / 1024 / 1024 'pasamos este número en GB
                        pos9 = FormatNumber(pos13, 0)
                    End If
                    If IsNumeric(pos12) Then
                        pos14 = pos12 / 1024 / 1024 / 1024 'pasamos este número en GB
                        pos12 = FormatNumber(pos14, 0)
                    End If
                    pos10 = pos7 & " " & pos8 & " - " & pos11 & " - " & pos9 & "\" & pos12 & "Gb"

                    'DISCO USO
                    If IsNumeric(pos9) And IsNumeric(pos12) Then
                        ' This is free space as a percentage of total size. For example, 50 GB
                        ' free of 500 GB gives 10, which is OK, while 20 of 500 gives 4, which is
                        ' flagged "-5%". Drives without numeric sizes are reported as
                        ' disconnected.
                        pos13 = pos13 / pos14 * 100
                        If pos13 < 5 Then
                            pos10 = pos10 & " - Espacio Estado:-5%"
                        Else
                            pos10 = pos10 & " - Espacio Estado:OK"
                        End If
                    Else
                        pos10 = pos10 & " - Desconectado Estado:OK"
                    End If
                    'pasamos el resultado al datagrid
                    DataGridViewHardware.Rows.Add("Unidad " & cadena4, pos10, "WURC" & cadena4)
                    DataGridViewHardware.Refresh()

                End If

            Next n
            Exit Sub
        End If

        'total de discos
        If TIPUSFIC = "33discos" Then
            pos1 = 0
            pos2 = 0
            pos3 = 0
            pos4 = 0
            pos5 = 0
            pos6 = 0
            pos13 = 0
            pos7 = 0
            For n = 0 To ListBoxHard.Items.Count - 1
                cadena1 = LTrim(RTrim(ListBoxHard.Items(n)))
                If Strings.Left(cadena1, 6) = "------" Then Continue For 'linea de separación

                If cadena1 = "" Then Continue For 'linea en blanco

                ' A line starting with "Number" or "Device" is a header, which may repeat inside
                ' the list and replaces the current offsets. The first column may be named Number
                ' or DeviceId.
                If n = 0 Or Strings.Left(cadena1, 6) = "Number" Or Strings.Left(cadena1, 6) = "Device" Then
                    pos1 = InStr(cadena1, "Number")
                    If pos1 = 0 Then pos1 = InStr(cadena1, "DeviceId")
                    pos2 = InStr(cadena1, "FriendlyName")
                    pos3 = InStr(cadena1, "SerialNumber")
                    pos4 = InStr(cadena1, "MediaType")
                    pos7 = InStr(cadena1, "CanPool")
                    pos5 = InStr(cadena1, "OperationalStatus")
                    pos6 = InStr(cadena1, "HealthStatus")
                    ' The health header may be shortened, so the full name is tried first, then
                    ' "Health", then "Heal".
                    If pos6 = 0 Then
                        pos6 = InStr(cadena1, "Health")
                    End If
                    If pos6 = 0 Then
                        pos6 = InStr(cadena1, "Heal")
                    End If
                    ' When there is no Usage column, the end of the health field is set past the
                    ' line end, so Mid reads to the end of the line.
                    pos13 = InStr(cadena1, "Usage")
                    If pos13 = 0 Then
                        pos13 = Len(cadena1) + 1
                    End If
                Else
                    If pos1 = 0 Then Continue For
                    pos8 = LTrim(RTrim(Mid(cadena1, 1, pos2 - 1)))
                    ' Only rows whose first column is a number are taken as disk rows, which skips
                    ' text that is not a disk row.
                    If Not IsNumeric(pos8) Then Continue For

                    pos9 = LTrim(RTrim(Mid(cadena1, pos2, pos3 - pos2)))
                    pos10 = LTrim(RTrim(Mid(cadena1, pos3, pos4 - pos3)))
                    ' MediaType runs up to the CanPool column, which is found by name but not
                    ' itself shown.
                    pos14 = LTrim(RTrim(Mid(cadena1, pos4, pos7 - pos4)))
                    pos11 = LTrim(RTrim(Mid(cadena1, pos5, pos6 - pos5)))
                    pos12 = LTrim(RTrim(Mid(cadena1, pos6, pos13 - pos6)))

                    cadena2 = Mid(pos8, 1, 2) & " - Tipo:" & pos14 & " - Modelo:" & pos9 & " - SN:" & pos10 & " - Salud:" & pos12 & " - Estado:" & pos11
                    ' The disk number is used both in the label and, padded to two digits, in the
                    ' row code. For example, disk 1 gives "WURD01".
                    cadena4 = Strings.Right("00" & pos8, 2)
                    DataGridViewHardware.Rows.Add("Disco " & pos8, cadena2, "WURD" & cadena4)
                    DataGridViewHardware.Refresh()
                End If
            Next
            Exit Sub
        End If

        'INFORMACION DE LAS GRAFICAS 
        If TIPUSFIC = "25gpu" Then
            pos1 = 0
            pos2 = 0
            pos3 = 0
            pos4 = 0
            pos5 = 0
            pos6 = 0
            For m = 0 To ListBoxHard.Items.Count - 1
                If m > 6 Then Continue For
                cadena1 = ListBoxHard.Items(m)
                If Strings.Left(cadena1, 6) = "------" Then Continue For 'linea de separación
                If cadena1 = "" Then Continue For 'linea en blanco

                If m = 0 Or Strings.Left(cadena1, 10) = "AdapterRAM" Then
                    pos1 = InStr(cadena1, "AdapterRAM")
                    pos2 = InStr(cadena1, "Caption")
                    pos3 = InStr(cadena1, "CurrentHorizontalResolution")
                    pos4 = InStr(cadena1, "CurrentVerticalResolution")
                    pos5 = InStr(cadena1, "MaxRefreshRate")
                    pos6 = InStr(cadena1, "Status")
                Else
                    If pos1 = 0 Then Continue For
                    pos7 = LTrim(RTrim(Mid(cadena1, 1, pos2 - 1)))

                    ' A missing or non-numeric AdapterRAM becomes 0 and is shown as 0.
                    If Not IsNumeric(pos7) Then pos7 = 0
                    pos8 = LTrim(RTrim(Mid(cadena1, pos2, pos3 - pos2)))
                    pos9 = LTrim(RTrim(Mid(cadena1, pos3, pos4 - pos3)))
                    pos10 = LTrim(RTrim(Mid(cadena1, pos4, pos5 - pos4)))
                    pos11 = LTrim(RTrim(Mid(cadena1, pos5, pos6 - pos5)))
                    ' The Status field is taken from the Status offset onward, up to pos6+5
                    ' characters, so it reaches the end of the line.
                    pos12 = LTrim(RTrim(Mid(cadena1, pos6, pos6 + 5)))

                    If IsNumeric(pos7) Then
                        ' Adapter memory in bytes is divided by 1024^3 and rounded. For example,
                        ' 4294967296 shows as 4.
                        pos7 = pos7 / 1073741824
                        pos7 = FormatNumber(pos7, 0)
                    End If

                    ' The list line index, not a counter of adapters, numbers the entry, so
                    ' skipped lines leave gaps in the numbering.
                    cadena2 = Mid(m, 1, 2) & " - Tipo:" & pos8 _
                        & " - Resolución:" _
                        & pos9 & "x" & pos10 _
                        & " - Refresco:" & pos11 _
                        & " - Ram asignada:" & pos7 _
                        & " - Estado:" & pos12

                    cadena4 = Strings.Right("00" & m, 2)
                    DataGridViewHardware.Rows.Add("Gráfica " & m, cadena2, "WGPU" & cadena4)
                    DataGridViewHardware.Refresh()
                End If
            Next
            Exit Sub
        End If

        'informacion impresoras
        If TIPUSFIC = "26printers" Then
            pos1 = 0
            pos2 = 0
            pos3 = 0
            pos4 = 0
            pos5 = 0

            For m = 0 To ListBoxHard.Items.Count - 1
                If m > 20 Then Continue For
                cadena1 = ListBoxHard.Items(m)
                If Strings.Left(cadena1, 6) = "------" Then Continue For 'linea de separación
                If cadena1 = "" Then Continue For 'linea en blanco

                If m = 0 Or Strings.Left(cadena1, 7) = "Default" Then
                    pos1 = InStr(cadena1, "Default")
                    pos2 = InStr(cadena1, "DriverName")
                    ' The two leading spaces keep this from matching DriverName or PortName, and
                    ' adding 2 moves the offset onto the "N" of Name.
                    pos3 = InStr(cadena1, "  Name") + 2
                    pos4 = InStr(cadena1, "PortName")
                    pos5 = InStr(cadena1, "Status")
                Else
                    If pos1 = 0 Then Continue For


                    ' Default is the first column, and its text is checked against "TRUE" to mark
                    ' the default printer.
                    pos7 = LTrim(RTrim(Mid(cadena1, 1, pos2 - 1)))

                    pos8 = LTrim(RTrim(Mid(cadena1, pos2, pos3 - pos2)))
                    pos9 = LTrim(RTrim(Mid(cadena1, pos3, pos4 - pos3)))
                    pos10 = LTrim(RTrim(Mid(cadena1, pos4, pos5 - pos4)))

                    cadena2 = Mid(m, 1, 2) & " - " & pos9 & " (" & pos8 & ") - Port:" & pos10
                    If pos7 = "TRUE" Then
                        cadena2 = cadena2 & " - Predeterminada"
                    End If
                    cadena4 = Strings.Right("00" & m, 2)
                    DataGridViewHardware.Rows.Add("Impresora " & m, cadena2, "WPRT" & cadena4)
                    DataGridViewHardware.Refresh()
                End If
            Next
            Exit Sub
        End If
    End Sub


End Class
