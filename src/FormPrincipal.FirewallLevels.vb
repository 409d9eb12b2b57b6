' Lets the user paint a weekly schedule grid with numbered access levels and save it as text rows.
' Palette buttons B_OK0 to B_OK9 pick a colour into B_OK, and clicks on Grid_Hours paint cells
' with it. When saving, DEVOLVER_COLOR turns each cell colour back into its level number, and
' CREAR_FICHERO_XTIMES writes one line per grid row. Two helpers rewrite path separators in
' strings.
Imports System.IO
Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns every backslash into "/", then each "//" into four backslashes, then each remaining
    ''' "/" into two. For example, "a\b" becomes "a/b" and then "a\\b", while "a\\b" becomes "a//b"
    ''' and then "a\\\\b". Each loop ends because what it inserts never contains the text it
    ''' searches for.
    ''' </summary>
    Public Function TRATAR_ESLACH(ByVal CAMPOINFO) As Object

        Dim SS = CAMPOINFO
        Dim X As Object
        Do
            X = InStr(SS, "\")
            If X > 0 Then
                ' The length given to Mid runs past the end of the string, which Mid accepts, so
                ' the whole tail is kept.
                SS = Mid(SS, 1, X - 1) & "/" & Mid(SS, X + 1, Len(SS) - X + 1)
                X = InStr(SS, "\")
            End If
        Loop Until X = 0
        Do
            X = InStr(SS, "//")
            If X > 0 Then
                SS = Mid(SS, 1, X - 1) & "\\\\" & Mid(SS, X + 2, Len(SS) - X + 1)
                X = InStr(SS, "//")
            End If
        Loop Until X = 0
        Do
            X = InStr(SS, "/")
            If X > 0 Then
                SS = Mid(SS, 1, X - 1) & "\\" & Mid(SS, X + 1, Len(SS) - X + 1)
                X = InStr(SS, "/")
            End If
        Loop Until X = 0
        TRATAR_ESLACH = SS

    End Function

    ''' <summary>
    ''' Only converts backslashes to forward slashes, with no doubling. An input with no backslash
    ''' comes back unchanged.
    ''' </summary>
    Public Function TRATAR_ESLACH2(ByVal CAMPOINFO) As Object

        Dim SS = CAMPOINFO
        Do
            Dim X = InStr(SS, "\")
            If X > 0 Then
                SS = Mid(SS, 1, X - 1) & "/" & Mid(SS, X + 1, Len(SS) - X + 1)
            Else
                Exit Do
            End If
        Loop
        TRATAR_ESLACH2 = SS

    End Function

    ''' <summary>
    ''' Writes the IP file and then the web update file. The schedule and hosts files are not
    ''' written here.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox9.Click
        CREAR_FICHERO_FIREWALL_IP()
        CREAR_FICHERO_ACTUALIZACION_WEB()
    End Sub

    ''' <summary>
    ''' Saves the schedule first, then the IP and hosts files, in that order.
    ''' </summary>
    Sub GUARDAR_CONFIG_FIREWALL365()
        CREAR_FICHERO_XTIMES()
        CREAR_FICHERO_FIREWALL_IP()
        CREAR_FICHERO_FIREWALLHOSTS()
    End Sub

    Public Sub CREAR_FICHERO_XTIMES()
        ' Removes any earlier copy before the rows are handed to CREAR_FICHERO_FIREWALL.
        Dim F = "C:\Belvotia\Lorrevik\F\config\xtimes.dll"
        If File.Exists(F) Then
            Kill(F)
        End If
        Dim CAD, CAD2
        ' Reads grid rows 0 to 47, so the grid needs at least 48 rows.
        For G365 As Integer = 0 To 47
            ' Each line is column 0's value followed by seven levels, each ending in ";", for
            ' example "08:00;4;4;4;4;4;1;1;".
            CAD = Grid_Hours.Item(0, G365).Value & ";"
            For DD As Integer = 1 To 7
                CAD2 = DEVOLVER_COLOR(DD, G365)
                CAD = CAD & CAD2 & ";"
            Next
            CREAR_FICHERO_FIREWALL("RELLENADO", CAD)
        Next
    End Sub

    Public Function DEVOLVER_COLOR(ByVal I, ByVal J)

        Dim VB_RETURN = -1
        If Grid_Hours.Item(I, J).Style.BackColor = B_OK0.BackColor Then VB_RETURN = 0

        If Grid_Hours.Item(I, J).Style.BackColor = B_OK1.BackColor Then VB_RETURN = 1

        If Grid_Hours.Item(I, J).Style.BackColor = B_OK2.BackColor Then VB_RETURN = 2

        If Grid_Hours.Item(I, J).Style.BackColor = B_OK3.BackColor Then VB_RETURN = 3

        If Grid_Hours.Item(I, J).Style.BackColor = B_OK4.BackColor Then VB_RETURN = 4

        If Grid_Hours.Item(I, J).Style.BackColor = B_OK5.BackColor Then VB_RETURN = 5

        If Grid_Hours.Item(I, J).Style.BackColor = B_OK6.BackColor Then VB_RETURN = 6

        If Grid_Hours.Item(I, J).Style.BackColor = B_OK7.BackColor Then VB_RETURN = 7

        If Grid_Hours.Item(I, J).Style.BackColor = B_OK8.BackColor Then VB_RETURN = 8

        If Grid_Hours.Item(I, J).Style.BackColor = B_OK9.BackColor Then VB_RETURN = 9


        DEVOLVER_COLOR = VB_RETURN

    End Function

    ''' <summary>
    ''' Each palette handler copies its colour into B_OK, which then acts as the current brush.
    ''' </summary>
    Private Sub B_OK0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_OK0.Click
        B_OK.BackColor = B_OK0.BackColor
    End Sub

    Private Sub B_OK1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_OK1.Click
        B_OK.BackColor = B_OK1.BackColor
    End Sub

    Private Sub B_OK2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_OK2.Click
        B_OK.BackColor = B_OK2.BackColor
    End Sub

    Private Sub B_OK3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_OK3.Click
        B_OK.BackColor = B_OK3.BackColor
    End Sub

    Private Sub B_OK4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_OK4.Click
        B_OK.BackColor = B_OK4.BackColor
    End Sub

    Private Sub B_OK5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_OK5.Click
        B_OK.BackColor = B_OK5.BackColor
    End Sub

    Private Sub B_OK6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_OK6.Click
        B_OK.BackColor = B_OK6.BackColor
    End Sub

    Private Sub B_OK7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_OK7.Click
        B_OK.BackColor = B_OK7.BackColor
    End Sub

    Private Sub B_OK8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_OK8.Click
        B_OK.BackColor = B_OK8.BackColor
    End Sub

    Private Sub B_OK9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_OK9.Click
        B_OK.BackColor = B_OK9.BackColor
    End Sub

    Private Sub Grid_Hours_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Grid_Hours.CellContentClick
        ' Column 0 holds the row label and is never painted. Setting ForeColor equal to BackColor
        ' hides the cell text.
        If Grid_Hours.CurrentCell.ColumnIndex >= 1 Then
            Grid_Hours.Item(Grid_Hours.CurrentCell.ColumnIndex, Grid_Hours.CurrentCell.RowIndex).Style.BackColor = B_OK.BackColor
            Grid_Hours.Item(Grid_Hours.CurrentCell.ColumnIndex, Grid_Hours.CurrentCell.RowIndex).Style.ForeColor = B_OK.BackColor
        End If
        ' A click on row 0 offers to fill the whole day column. Only the answer "S" fills it, and
        ' any other reply leaves the other rows untouched.
        If Grid_Hours.CurrentCell.ColumnIndex >= 1 And Grid_Hours.CurrentCell.RowIndex = 0 Then
            Dim A = InputBox("Quiere seleccionar todo el día? S/N", "DAY LEVEL")
            If A = "S" Then
                ' Starts at row 1 because row 0 was already painted above.
                For D As Integer = 1 To Grid_Hours.RowCount - 1
                    Grid_Hours.Item(Grid_Hours.CurrentCell.ColumnIndex, D).Style.BackColor = B_OK.BackColor
                    Grid_Hours.Item(Grid_Hours.CurrentCell.ColumnIndex, D).Style.ForeColor = B_OK.BackColor
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The legend lists only levels 0 to 4, although the palette offers 0 to 9.
    ''' </summary>
    Private Sub L_INFOLEVELS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles L_INFOLEVELS.Click
        Dim CAD = "Información sobre niveles acceso a Internet" & vbLf
        CAD = CAD & "0-" & vbTab & "Apagar PC" & vbLf
        CAD = CAD & "1-" & vbTab & "Red local NO – Internet NO" & vbLf
        CAD = CAD & "2-" & vbTab & "Red local SI – Internet NO (ej. Servidor local)" & vbLf
        CAD = CAD & "3-" & vbTab & "Red local SI – Internet restringido" & vbLf
        CAD = CAD & "4-" & vbTab & "Red local SI – Internet SI" & vbLf
        CAD = CAD & " " & vbLf
        CAD = CAD & "Para modificar los horarios o las webs bloqueadas debe hacer-lo desde la plataforma web." & vbLf
        MsgBox(CAD, vbOKOnly, "Lorrevik - Firewall")
    End Sub

End Class
