Imports System.IO

Module ModulFolders

    ''' <summary>
    ''' Appends LINEA to the batch FICHERO (ASCII), creating it when missing.
    ''' </summary>
    Public Sub CREAR_BAT(ByVal FICHERO, ByVal LINEA)
        Dim swFromFile As New StreamWriter(FICHERO, True, System.Text.Encoding.ASCII)
        Try
            swFromFile.WriteLine(LINEA)
        Catch
        End Try
        swFromFile.Close()
    End Sub

    ''' <summary>
    ''' Runs C:\Belvotia\Lorrevik\NOMBRE.bat through cmd.exe and waits, as CONSOLA does. No batch, nothing.
    ''' </summary>
    Public Sub LLAMAR_BATMAN_X(ByVal TIPUS, ByVal NOMBRE)
        Dim FICHERO = "C:\Belvotia\Lorrevik\" & NOMBRE & ".bat"
        If File.Exists(FICHERO) Then CONSOLA_BAT(FICHERO).WaitForExit()
    End Sub

    ''' <summary>
    ''' Starts C:\Belvotia\Lorrevik\PUERTA\bat\PUERTA365MASCARA.bat without waiting: the caller sleeps.
    ''' </summary>
    Public Sub LLAMAR_BATMAN_X_CLASSIC(ByVal PUERTA, ByVal MASCARA)
        CONSOLA_BAT("C:\Belvotia\Lorrevik\" & PUERTA & "\bat\" & PUERTA & "365" & MASCARA & ".bat")
    End Sub

    Public Sub CREAR_BATMAN_X(ByVal TIPUS)
        Directory.CreateDirectory("C:\Belvotia\Lorrevik\" & TIPUS & "\bat\")
    End Sub

    Public Sub ELIMINAR_BATMAN_X(ByVal TIPUS, ByVal NOMBRE)
        CONSOLA_BAT("del /F C:\Belvotia\Lorrevik\" & TIPUS & "\bat\" & TIPUS & "365" & NOMBRE & "*.bat").WaitForExit()
    End Sub

    Private Function CONSOLA_BAT(ByVal comando) As Process
        Dim infoInicio As New ProcessStartInfo("cmd.exe", "/c " & comando)
        infoInicio.UseShellExecute = False
        infoInicio.CreateNoWindow = True
        Return Process.Start(infoInicio)
    End Function

End Module
