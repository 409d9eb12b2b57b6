Imports System.IO

''' <summary>
''' Every path in this module is built by plain string concatenation, so XSERVER must already end
''' with a backslash (for example "\\HOST\share\"); the message, user and license files all sit
''' under its SM folder, except CREAR_FICHERO_USER_LICENCSE, which writes under LIC directly.
''' </summary>
Module ModulEncrypt

    ''' <summary>
    ''' Sends SMS from USER1 to USER2. It encrypts one line once and appends that same ciphertext to
    ''' three files: the recipient's pending inbox, the sender's monthly history and the recipient's
    ''' monthly history. LLEGIR_MISSATGE later consumes only the inbox copy.
    ''' </summary>
    Public Sub ENVIAR_MISSATGE(XSERVER, USER1, USER2, SMS)
        ' The folders must exist before any StreamWriter opens a file inside them, so they are
        ' created first for both users and both directions.
        CREAR_CARPETA_SMS(XSERVER, USER1, USER2)
        ' The stored line carries its own timestamp and sender name, so the reader needs no other
        ' metadata. Characters of Now's text that are missing from the ENCRYPTACIOLETRA table are
        ' dropped during encryption.
        Dim XTEXT = Now & " " & USER1 & ": " & SMS
        ' An empty ALEA makes ENCRYPTACIO take its key from the current second, so two identical
        ' messages usually give different ciphertext.
        XTEXT = ENCRYPTACIO(XTEXT, "")
        'per l'emisor
        Dim XFICHERO = XSERVER & "SM\SMS\" & USER2 & "\TMP\" & USER1 & ".sms"
        Dim archivo As System.IO.StreamWriter
        ' Encoding.UTF8 writes a byte order mark when the file is new. The StreamReader in
        ' LLEGIR_MISSATGE detects that mark, so it does not show up in the first line read.
        archivo = New System.IO.StreamWriter(XFICHERO, True, System.Text.Encoding.UTF8)
        Try
            archivo.WriteLine(XTEXT)
            archivo.Close()
        Catch
        End Try
        archivo.Close()
        'per el historic de l'emisor
        XFICHERO = XSERVER & "SM\SMS\" & USER1 & "\HIS\" & USER2 & "\" & Year(Now) & Right("00" & Month(Now), 2) & ".sms"
        Dim archivohis As System.IO.StreamWriter
        archivohis = New System.IO.StreamWriter(XFICHERO, True, System.Text.Encoding.UTF8)
        Try
            archivohis.WriteLine(XTEXT)
            archivohis.Close()
        Catch
        End Try
        archivohis.Close()
        'per el historic del receptor
        XFICHERO = XSERVER & "SM\SMS\" & USER2 & "\HIS\" & USER1 & "\" & Year(Now) & Right("00" & Month(Now), 2) & ".sms"
        Dim archivohisG As System.IO.StreamWriter
        archivohisG = New System.IO.StreamWriter(XFICHERO, True, System.Text.Encoding.UTF8)
        Try
            archivohisG.WriteLine(XTEXT)
            archivohisG.Close()
        Catch
        End Try
        archivohisG.Close()
    End Sub

    ''' <summary>
    ''' Reads and consumes USER1's pending messages from USER2. USER1 here is the recipient, the
    ''' reverse of the argument order in ENVIAR_MISSATGE. It returns "" when nothing is pending.
    ''' Otherwise it returns every line decrypted, each one prefixed with vbLf, so the result starts
    ''' with a line feed.
    ''' </summary>
    Public Function LLEGIR_MISSATGE(XSERVER, USER1, USER2, SMS)
        Dim XTEXT As Object = ""

        ' This is the same file ENVIAR_MISSATGE writes as
        ' XSERVER\SM\SMS\<recipient>\TMP\<sender>.sms.
        Dim XFICHERO As String = XSERVER & "SM\SMS\" & USER1 & "\TMP\" & USER2 & ".sms"
        If System.IO.File.Exists(XFICHERO) = False Then
            Return ""
        End If

        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(XFICHERO)
        Dim CADENAORIGEN As Object = ""
        Dim XTEXTCLARO As Object = ""
        Do
            XTEXT = sr.ReadLine()
            ' ReadLine gives Nothing at end of file, and VB treats Nothing = "" as True, so both
            ' an empty file and the first blank line end the loop.
            If XTEXT = "" Then Exit Do
            CADENAORIGEN = DESENCRYPTACIO(XTEXT)
            ' Each decrypted message is prefixed rather than suffixed, so two pending lines give
            ' vbLf & msg1 & vbLf & msg2.
            XTEXTCLARO = XTEXTCLARO & vbLf & CADENAORIGEN
        Loop Until sr.EndOfStream
        sr.Close()
        LLEGIR_MISSATGE = XTEXTCLARO
        ' The inbox file is deleted after reading, so each pending message is returned only once.
        ' The history files keep their copies.
        If System.IO.File.Exists(XFICHERO) Then Kill(XFICHERO)
    End Function

    ''' <summary>
    ''' Creates the SMS root, each user's folder, their TMP and HIS folders, and each user's history
    ''' subfolder for the other user. The order goes from parent to child.
    ''' </summary>
    Private Sub CREAR_CARPETA_SMS(XSERVER, USER1, USER2)
        ' Resume Next lets the remaining MkDir calls run when a folder already exists, so the
        ' routine can be called on every send.
        On Error Resume Next
        MkDir(XSERVER & "SM\SMS\")
        MkDir(XSERVER & "SM\SMS\" & USER1 & "\")
        MkDir(XSERVER & "SM\SMS\" & USER1 & "\TMP\")
        MkDir(XSERVER & "SM\SMS\" & USER1 & "\HIS\")
        MkDir(XSERVER & "SM\SMS\" & USER1 & "\HIS\" & USER2)
        MkDir(XSERVER & "SM\SMS\" & USER2 & "\")
        MkDir(XSERVER & "SM\SMS\" & USER2 & "\TMP\")
        MkDir(XSERVER & "SM\SMS\" & USER2 & "\HIS\")
        MkDir(XSERVER & "SM\SMS\" & USER2 & "\HIS\" & USER1)
    End Sub

    ''' <summary>
    ''' Encodes SMSFINAL as "0" + a two-digit key + five digits per known character. Each
    ''' character's three-digit table code is multiplied by the key and zero-padded. Example: "a"
    ''' sent at second 7 gives key "07"; code 111 × 7 = 777 is padded to "00777", so the result is
    ''' "00700777".
    ''' </summary>
    Public Function ENCRYPTACIO(SMSFINAL, ALEA)
        On Error Resume Next
        Dim XFINAL As Object = ""
        ' The key is the current second as two digits, "00" to "59".
        Dim XNUMEROCLAVE As Object = Right("00" & Second(Now), 2)
        If ALEA <> "" Then
            ' A caller-supplied ALEA replaces the time key, and only its last two characters are
            ' used: "5" becomes "05", and "123" becomes "23".
            XNUMEROCLAVE = Right("00" & ALEA, 2)
        End If

        ' The string key is compared numerically, so "00" and "01" are replaced by "59". This
        ' keeps the multiplier at 2 or more, so a zero key cannot wipe out every code.
        If XNUMEROCLAVE < 2 Then
            XNUMEROCLAVE = "59"
        End If
        Dim XLARGADANA = Len(SMSFINAL)
        Dim CARACTER, XCARRECODIFICADA
        For i = 1 To XLARGADANA
            CARACTER = Mid(SMSFINAL, i, 1)
            ' ENCRYPTACIOLETRA maps one character to its three-digit code, or returns "" when the
            ' character is not in the table.
            XCARRECODIFICADA = ENCRYPTACIOLETRA(CARACTER)
            ' A character outside the table has no code and is left out.
            If XCARRECODIFICADA = "" Then Continue For
            ' The largest table code is 502 and a two-digit key is at most 99, so the product is
            ' at most 49698 and always fits the five-digit field. DESENCRYPTACIO depends on that
            ' fixed width.
            XCARRECODIFICADA = XCARRECODIFICADA * XNUMEROCLAVE
            ' Left-padding to exactly five digits lets the decoder cut the payload into equal
            ' five-character slices.
            XCARRECODIFICADA = Right("00000" & XCARRECODIFICADA, 5)
            XFINAL = XFINAL & XCARRECODIFICADA
        Next
        ' The leading "0" and the two key digits form a three-character header. DESENCRYPTACIO
        ' reads the key at positions 2–3 and the payload from position 4.
        ENCRYPTACIO = "0" & XNUMEROCLAVE & XFINAL
    End Function

    ''' <summary>
    ''' Reverses ENCRYPTACIO. It reads the key from the header, then divides each five-digit group
    ''' by the key and looks the quotient up in the same table. Example: "00700777" gives key 7 and
    ''' the single group "00777"; 777 / 7 = 111, which maps back to "a".
    ''' </summary>
    Public Function DESENCRYPTACIO(SMSFINAL)
        On Error Resume Next
        Dim XFINAL As Object = ""
        ' Position 1 is the constant "0" written by ENCRYPTACIO, so the key is the next two
        ' characters.
        Dim XCLAVE As Object = Mid(SMSFINAL, 2, 2)
        ' The arithmetic turns the two-character key string, such as "07", into the number 7 for
        ' the division below.
        XCLAVE = (XCLAVE * 100) / 100
        ' Strips the three-character header and keeps only the five-digit groups.
        SMSFINAL = Mid(SMSFINAL, 4, Len(SMSFINAL) - 3)
        ' The payload length divided by 5 gives the number of encoded characters. For "00777" that
        ' is 1.
        Dim XNUMERODONESRESULT As Object = Len(SMSFINAL) / 5
        Dim CARACTER As String, XCARRECODIFICADA As Object
        For i = 1 To XNUMERODONESRESULT
            CARACTER = Mid(SMSFINAL, 1, 5)
            ' Assigning the Double quotient to a String gives text such as "111", which is the
            ' form the table matches. A group that does not divide evenly gives text like "111.5",
            ' which matches nothing and decodes to "".
            CARACTER = CARACTER / XCLAVE
            ' The same table function serves both directions: a three-digit code string returns
            ' its character.
            XCARRECODIFICADA = ENCRYPTACIOLETRA(CARACTER)
            ' The group just decoded is removed, so the next iteration again reads from position
            ' 1.
            SMSFINAL = Mid(SMSFINAL, 6, Len(SMSFINAL) - 5)
            XFINAL = XFINAL & XCARRECODIFICADA
        Next
        Return XFINAL
    End Function

    ''' <summary>
    ''' A two-way lookup table. A character returns its three-digit code, a code string returns its
    ''' character, and anything else returns "". Codes are grouped: 101–149 lowercase and accented
    ''' lowercase letters, 201–228 uppercase letters, 301–310 digits, 401–440 punctuation and
    ''' symbols, 501 space and 502 carriage return. For example, "A" gives "211" and "211" gives
    ''' "A".
    ''' </summary>
    Private Function ENCRYPTACIOLETRA(LETRA)
        Dim SCARTFINAL = ""
        ' Each block tests the character first and the code second. Every character is one symbol
        ' long and every code is three digits, so an input can match only one block.
        If LETRA = "q" Then
            SCARTFINAL = "101"
        Else
            If LETRA = "101" Then
                SCARTFINAL = "q"
            End If
        End If
        If LETRA = "w" Then
            SCARTFINAL = "102"
        Else
            If LETRA = "102" Then
                SCARTFINAL = "w"
            End If
        End If
        If LETRA = "e" Then
            SCARTFINAL = "103"
        Else
            If LETRA = "103" Then
                SCARTFINAL = "e"
            End If
        End If
        If LETRA = "r" Then
            SCARTFINAL = "104"
        Else
            If LETRA = "104" Then
                SCARTFINAL = "r"
            End If
        End If
        If LETRA = "t" Then
            SCARTFINAL = "105"
        Else
            If LETRA = "105" Then
                SCARTFINAL = "t"
            End If
        End If
        If LETRA = "y" Then
            SCARTFINAL = "106"
        Else
            If LETRA = "106" Then
                SCARTFINAL = "y"
            End If
        End If
        If LETRA = "u" Then
            SCARTFINAL = "107"
        Else
            If LETRA = "107" Then
                SCARTFINAL = "u"
            End If
        End If
        If LETRA = "i" Then
            SCARTFINAL = "108"
        Else
            If LETRA = "108" Then
                SCARTFINAL = "i"
            End If
        End If
        If LETRA = "o" Then
            SCARTFINAL = "109"
        Else
            If LETRA = "109" Then
                SCARTFINAL = "o"
            End If
        End If
        If LETRA = "p" Then
            SCARTFINAL = "110"
        Else
            If LETRA = "110" Then
                SCARTFINAL = "p"
            End If
        End If
        If LETRA = "a" Then
            SCARTFINAL = "111"
        Else
            If LETRA = "111" Then
                SCARTFINAL = "a"
            End If
        End If
        If LETRA = "s" Then
            SCARTFINAL = "112"
        Else
            If LETRA = "112" Then
                SCARTFINAL = "s"
            End If
        End If
        If LETRA = "d" Then
            SCARTFINAL = "113"
        Else
            If LETRA = "113" Then
                SCARTFINAL = "d"
            End If
        End If
        If LETRA = "f" Then
            SCARTFINAL = "114"
        Else
            If LETRA = "114" Then
                SCARTFINAL = "f"
            End If
        End If
        If LETRA = "g" Then
            SCARTFINAL = "115"
        Else
            If LETRA = "115" Then
                SCARTFINAL = "g"
            End If
        End If
        If LETRA = "h" Then
            SCARTFINAL = "116"
        Else
            If LETRA = "116" Then
                SCARTFINAL = "h"
            End If
        End If
        If LETRA = "j" Then
            SCARTFINAL = "117"
        Else
            If LETRA = "117" Then
                SCARTFINAL = "j"
            End If
        End If
        If LETRA = "k" Then
            SCARTFINAL = "118"
        Else
            If LETRA = "118" Then
                SCARTFINAL = "k"
            End If
        End If
        If LETRA = "l" Then
            SCARTFINAL = "119"
        Else
            If LETRA = "119" Then
                SCARTFINAL = "l"
            End If
        End If
        If LETRA = "ñ" Then
            SCARTFINAL = "120"
        Else
            If LETRA = "120" Then
                SCARTFINAL = "ñ"
            End If
        End If
        If LETRA = "z" Then
            SCARTFINAL = "121"
        Else
            If LETRA = "121" Then
                SCARTFINAL = "z"
            End If
        End If
        If LETRA = "x" Then
            SCARTFINAL = "122"
        Else
            If LETRA = "122" Then
                SCARTFINAL = "x"
            End If
        End If
        If LETRA = "c" Then
            SCARTFINAL = "123"
        Else
            If LETRA = "123" Then
                SCARTFINAL = "c"
            End If
        End If
        If LETRA = "v" Then
            SCARTFINAL = "124"
        Else
            If LETRA = "124" Then
                SCARTFINAL = "v"
            End If
        End If
        If LETRA = "b" Then
            SCARTFINAL = "125"
        Else
            If LETRA = "125" Then
                SCARTFINAL = "b"
            End If
        End If
        If LETRA = "n" Then
            SCARTFINAL = "126"
        Else
            If LETRA = "126" Then
                SCARTFINAL = "n"
            End If
        End If
        If LETRA = "m" Then
            SCARTFINAL = "127"
        Else
            If LETRA = "127" Then
                SCARTFINAL = "m"
            End If
        End If
        If LETRA = "ç" Then
            SCARTFINAL = "128"
        Else
            If LETRA = "128" Then
                SCARTFINAL = "ç"
            End If
        End If

        ' Code 129 is not assigned, so a decoded 129 becomes "".
        If LETRA = "à" Then
            SCARTFINAL = "130"
        Else
            If LETRA = "130" Then
                SCARTFINAL = "à"
            End If
        End If
        If LETRA = "á" Then
            SCARTFINAL = "131"
        Else
            If LETRA = "131" Then
                SCARTFINAL = "á"
            End If
        End If
        If LETRA = "ä" Then
            SCARTFINAL = "132"
        Else
            If LETRA = "132" Then
                SCARTFINAL = "ä"
            End If
        End If
        If LETRA = "â" Then
            SCARTFINAL = "133"
        Else
            If LETRA = "133" Then
                SCARTFINAL = "â"
            End If
        End If
        If LETRA = "è" Then
            SCARTFINAL = "134"
        Else
            If LETRA = "134" Then
                SCARTFINAL = "è"
            End If
        End If
        If LETRA = "é" Then
            SCARTFINAL = "135"
        Else
            If LETRA = "135" Then
                SCARTFINAL = "é"
            End If
        End If
        If LETRA = "ë" Then
            SCARTFINAL = "136"
        Else
            If LETRA = "136" Then
                SCARTFINAL = "ë"
            End If
        End If
        If LETRA = "ê" Then
            SCARTFINAL = "137"
        Else
            If LETRA = "137" Then
                SCARTFINAL = "ê"
            End If
        End If
        If LETRA = "ì" Then
            SCARTFINAL = "138"
        Else
            If LETRA = "138" Then
                SCARTFINAL = "ì"
            End If
        End If
        If LETRA = "í" Then
            SCARTFINAL = "139"
        Else
            If LETRA = "139" Then
                SCARTFINAL = "í"
            End If
        End If
        If LETRA = "ï" Then
            SCARTFINAL = "140"
        Else
            If LETRA = "140" Then
                SCARTFINAL = "ï"
            End If
        End If
        If LETRA = "î" Then
            SCARTFINAL = "141"
        Else
            If LETRA = "141" Then
                SCARTFINAL = "î"
            End If
        End If
        If LETRA = "ò" Then
            SCARTFINAL = "142"
        Else
            If LETRA = "142" Then
                SCARTFINAL = "ò"
            End If
        End If
        If LETRA = "ó" Then
            SCARTFINAL = "143"
        Else
            If LETRA = "143" Then
                SCARTFINAL = "ó"
            End If
        End If
        If LETRA = "ö" Then
            SCARTFINAL = "144"
        Else
            If LETRA = "144" Then
                SCARTFINAL = "ö"
            End If
        End If
        If LETRA = "ô" Then
            SCARTFINAL = "145"
        Else
            If LETRA = "145" Then
                SCARTFINAL = "ô"
            End If
        End If
        If LETRA = "ù" Then
            SCARTFINAL = "146"
        Else
            If LETRA = "146" Then
                SCARTFINAL = "ù"
            End If
        End If
        If LETRA = "ú" Then
            SCARTFINAL = "147"
        Else
            If LETRA = "147" Then
                SCARTFINAL = "ú"
            End If
        End If
        If LETRA = "ü" Then
            SCARTFINAL = "148"
        Else
            If LETRA = "148" Then
                SCARTFINAL = "ü"
            End If
        End If
        If LETRA = "û" Then
            SCARTFINAL = "149"
        Else
            If LETRA = "149" Then
                SCARTFINAL = "û"
            End If
        End If

        If LETRA = "Q" Then
            SCARTFINAL = "201"
        Else
            If LETRA = "201" Then
                SCARTFINAL = "Q"
            End If
        End If
        If LETRA = "W" Then
            SCARTFINAL = "202"
        Else
            If LETRA = "202" Then
                SCARTFINAL = "W"
            End If
        End If
        If LETRA = "E" Then
            SCARTFINAL = "203"
        Else
            If LETRA = "203" Then
                SCARTFINAL = "E"
            End If
        End If
        If LETRA = "R" Then
            SCARTFINAL = "204"
        Else
            If LETRA = "204" Then
                SCARTFINAL = "R"
            End If
        End If
        If LETRA = "T" Then
            SCARTFINAL = "205"
        Else
            If LETRA = "205" Then
                SCARTFINAL = "T"
            End If
        End If
        If LETRA = "Y" Then
            SCARTFINAL = "206"
        Else
            If LETRA = "206" Then
                SCARTFINAL = "Y"
            End If
        End If
        If LETRA = "U" Then
            SCARTFINAL = "207"
        Else
            If LETRA = "207" Then
                SCARTFINAL = "U"
            End If
        End If
        If LETRA = "I" Then
            SCARTFINAL = "208"
        Else
            If LETRA = "208" Then
                SCARTFINAL = "I"
            End If
        End If
        If LETRA = "O" Then
            SCARTFINAL = "209"
        Else
            If LETRA = "209" Then
                SCARTFINAL = "O"
            End If
        End If
        If LETRA = "P" Then
            SCARTFINAL = "210"
        Else
            If LETRA = "210" Then
                SCARTFINAL = "P"
            End If
        End If
        If LETRA = "A" Then
            SCARTFINAL = "211"
        Else
            If LETRA = "211" Then
                SCARTFINAL = "A"
            End If
        End If
        If LETRA = "S" Then
            SCARTFINAL = "212"
        Else
            If LETRA = "212" Then
                SCARTFINAL = "S"
            End If
        End If
        If LETRA = "D" Then
            SCARTFINAL = "213"
        Else
            If LETRA = "213" Then
                SCARTFINAL = "D"
            End If
        End If
        If LETRA = "F" Then
            SCARTFINAL = "214"
        Else
            If LETRA = "214" Then
                SCARTFINAL = "F"
            End If
        End If
        If LETRA = "G" Then
            SCARTFINAL = "215"
        Else
            If LETRA = "215" Then
                SCARTFINAL = "G"
            End If
        End If
        If LETRA = "H" Then
            SCARTFINAL = "216"
        Else
            If LETRA = "216" Then
                SCARTFINAL = "H"
            End If
        End If
        If LETRA = "J" Then
            SCARTFINAL = "217"
        Else
            If LETRA = "217" Then
                SCARTFINAL = "J"
            End If
        End If
        If LETRA = "K" Then
            SCARTFINAL = "218"
        Else
            If LETRA = "218" Then
                SCARTFINAL = "K"
            End If
        End If
        If LETRA = "L" Then
            SCARTFINAL = "219"
        Else
            If LETRA = "219" Then
                SCARTFINAL = "L"
            End If
        End If
        If LETRA = "Ñ" Then
            SCARTFINAL = "220"
        Else
            If LETRA = "220" Then
                SCARTFINAL = "Ñ"
            End If
        End If
        If LETRA = "Z" Then
            SCARTFINAL = "221"
        Else
            If LETRA = "221" Then
                SCARTFINAL = "Z"
            End If
        End If
        If LETRA = "X" Then
            SCARTFINAL = "222"
        Else
            If LETRA = "222" Then
                SCARTFINAL = "X"
            End If
        End If
        If LETRA = "C" Then
            SCARTFINAL = "223"
        Else
            If LETRA = "223" Then
                SCARTFINAL = "C"
            End If
        End If
        If LETRA = "V" Then
            SCARTFINAL = "224"
        Else
            If LETRA = "224" Then
                SCARTFINAL = "V"
            End If
        End If
        If LETRA = "B" Then
            SCARTFINAL = "225"
        Else
            If LETRA = "225" Then
                SCARTFINAL = "B"
            End If
        End If
        If LETRA = "N" Then
            SCARTFINAL = "226"
        Else
            If LETRA = "226" Then
                SCARTFINAL = "N"
            End If
        End If
        If LETRA = "M" Then
            SCARTFINAL = "227"
        Else
            If LETRA = "227" Then
                SCARTFINAL = "M"
            End If
        End If
        If LETRA = "Ç" Then
            SCARTFINAL = "228"
        Else
            If LETRA = "228" Then
                SCARTFINAL = "Ç"
            End If
        End If

        If LETRA = "0" Then
            SCARTFINAL = "301"
        Else
            If LETRA = "301" Then
                SCARTFINAL = "0"
            End If
        End If
        If LETRA = "1" Then
            SCARTFINAL = "302"
        Else
            If LETRA = "302" Then
                SCARTFINAL = "1"
            End If
        End If
        If LETRA = "2" Then
            SCARTFINAL = "303"
        Else
            If LETRA = "303" Then
                SCARTFINAL = "2"
            End If
        End If
        If LETRA = "3" Then
            SCARTFINAL = "304"
        Else
            If LETRA = "304" Then
                SCARTFINAL = "3"
            End If
        End If
        If LETRA = "4" Then
            SCARTFINAL = "305"
        Else
            If LETRA = "305" Then
                SCARTFINAL = "4"
            End If
        End If
        If LETRA = "5" Then
            SCARTFINAL = "306"
        Else
            If LETRA = "306" Then
                SCARTFINAL = "5"
            End If
        End If
        If LETRA = "6" Then
            SCARTFINAL = "307"
        Else
            If LETRA = "307" Then
                SCARTFINAL = "6"
            End If
        End If
        If LETRA = "7" Then
            SCARTFINAL = "308"
        Else
            If LETRA = "308" Then
                SCARTFINAL = "7"
            End If
        End If
        If LETRA = "8" Then
            SCARTFINAL = "309"
        Else
            If LETRA = "309" Then
                SCARTFINAL = "8"
            End If
        End If
        If LETRA = "9" Then
            SCARTFINAL = "310"
        Else
            If LETRA = "310" Then
                SCARTFINAL = "9"
            End If
        End If

        If LETRA = "," Then
            SCARTFINAL = "401"
        Else
            If LETRA = "401" Then
                SCARTFINAL = ","
            End If
        End If
        If LETRA = ";" Then
            SCARTFINAL = "402"
        Else
            If LETRA = "402" Then
                SCARTFINAL = ";"
            End If
        End If
        If LETRA = "." Then
            SCARTFINAL = "403"
        Else
            If LETRA = "403" Then
                SCARTFINAL = "."
            End If
        End If
        If LETRA = ":" Then
            SCARTFINAL = "404"
        Else
            If LETRA = "404" Then
                SCARTFINAL = ":"
            End If
        End If
        If LETRA = "-" Then
            SCARTFINAL = "405"
        Else
            If LETRA = "405" Then
                SCARTFINAL = "-"
            End If
        End If
        If LETRA = "_" Then
            SCARTFINAL = "406"
        Else
            If LETRA = "406" Then
                SCARTFINAL = "_"
            End If
        End If
        If LETRA = "'" Then
            SCARTFINAL = "407"
        Else
            If LETRA = "407" Then
                SCARTFINAL = "'"
            End If
        End If
        If LETRA = "+" Then
            SCARTFINAL = "408"
        Else
            If LETRA = "408" Then
                SCARTFINAL = "+"
            End If
        End If
        If LETRA = "?" Then
            SCARTFINAL = "409"
        Else
            If LETRA = "409" Then
                SCARTFINAL = "?"
            End If
        End If
        If LETRA = "!" Then
            SCARTFINAL = "410"
        Else
            If LETRA = "410" Then
                SCARTFINAL = "!"
            End If
        End If
        If LETRA = "#" Then
            SCARTFINAL = "411"
        Else
            If LETRA = "411" Then
                SCARTFINAL = "#"
            End If
        End If
        If LETRA = "·" Then
            SCARTFINAL = "412"
        Else
            If LETRA = "412" Then
                SCARTFINAL = "·"
            End If
        End If
        If LETRA = "$" Then
            SCARTFINAL = "413"
        Else
            If LETRA = "413" Then
                SCARTFINAL = "$"
            End If
        End If
        If LETRA = "€" Then
            SCARTFINAL = "414"
        Else
            If LETRA = "414" Then
                SCARTFINAL = "€"
            End If
        End If
        If LETRA = "%" Then
            SCARTFINAL = "415"
        Else
            If LETRA = "415" Then
                SCARTFINAL = "%"
            End If
        End If
        If LETRA = "&" Then
            SCARTFINAL = "416"
        Else
            If LETRA = "416" Then
                SCARTFINAL = "&"
            End If
        End If
        If LETRA = "/" Then
            SCARTFINAL = "417"
        Else
            If LETRA = "417" Then
                SCARTFINAL = "/"
            End If
        End If
        If LETRA = "(" Then
            SCARTFINAL = "418"
        Else
            If LETRA = "418" Then
                SCARTFINAL = "("
            End If
        End If
        If LETRA = ")" Then
            SCARTFINAL = "419"
        Else
            If LETRA = "419" Then
                SCARTFINAL = ")"
            End If
        End If
        If LETRA = "=" Then
            SCARTFINAL = "420"
        Else
            If LETRA = "420" Then
                SCARTFINAL = "="
            End If
        End If

        If LETRA = "@" Then
            SCARTFINAL = "421"
        Else
            If LETRA = "421" Then
                SCARTFINAL = "@"
            End If
        End If
        If LETRA = "*" Then
            SCARTFINAL = "422"
        Else
            If LETRA = "422" Then
                SCARTFINAL = "*"
            End If
        End If
        If LETRA = "[" Then
            SCARTFINAL = "423"
        Else
            If LETRA = "423" Then
                SCARTFINAL = "["
            End If
        End If
        If LETRA = "]" Then
            SCARTFINAL = "424"
        Else
            If LETRA = "424" Then
                SCARTFINAL = "]"
            End If
        End If
        If LETRA = "{" Then
            SCARTFINAL = "425"
        Else
            If LETRA = "425" Then
                SCARTFINAL = "{"
            End If
        End If
        If LETRA = "}" Then
            SCARTFINAL = "426"
        Else
            If LETRA = "426" Then
                SCARTFINAL = "}"
            End If
        End If
        If LETRA = "~" Then
            SCARTFINAL = "427"
        Else
            If LETRA = "427" Then
                SCARTFINAL = "~"
            End If
        End If
        If LETRA = "¿" Then
            SCARTFINAL = "428"
        Else
            If LETRA = "428" Then
                SCARTFINAL = "¿"
            End If
        End If
        If LETRA = "¡" Then
            SCARTFINAL = "429"
        Else
            If LETRA = "429" Then
                SCARTFINAL = "¡"
            End If
        End If
        If LETRA = "¬" Then
            SCARTFINAL = "430"
        Else
            If LETRA = "430" Then
                SCARTFINAL = "¬"
            End If
        End If
        If LETRA = "ª" Then
            SCARTFINAL = "431"
        Else
            If LETRA = "431" Then
                SCARTFINAL = "ª"
            End If
        End If
        If LETRA = "º" Then
            SCARTFINAL = "432"
        Else
            If LETRA = "432" Then
                SCARTFINAL = "º"
            End If
        End If
        If LETRA = "\" Then
            SCARTFINAL = "433"
        Else
            If LETRA = "433" Then
                SCARTFINAL = "\"
            End If
        End If
        If LETRA = "`" Then
            SCARTFINAL = "434"
        Else
            If LETRA = "434" Then
                SCARTFINAL = "`"
            End If
        End If

        If LETRA = "´" Then
            SCARTFINAL = "435"
        Else
            If LETRA = "435" Then
                SCARTFINAL = "´"
            End If
        End If
        If LETRA = "^" Then
            SCARTFINAL = "436"
        Else
            If LETRA = "436" Then
                SCARTFINAL = "^"
            End If
        End If
        If LETRA = "¨" Then
            SCARTFINAL = "437"
        Else
            If LETRA = "437" Then
                SCARTFINAL = "¨"
            End If
        End If
        If LETRA = "<" Then
            SCARTFINAL = "438"
        Else
            If LETRA = "438" Then
                SCARTFINAL = "<"
            End If
        End If
        If LETRA = ">" Then
            SCARTFINAL = "439"
        Else
            If LETRA = "439" Then
                SCARTFINAL = ">"
            End If
        End If
        If LETRA = "…" Then
            SCARTFINAL = "440"
        Else
            If LETRA = "440" Then
                SCARTFINAL = "…"
            End If
        End If

        ' The space has its own code, so spaces survive the round trip.
        If LETRA = " " Then
            SCARTFINAL = "501"
        Else
            If LETRA = "501" Then
                SCARTFINAL = " "
            End If
        End If

        ' Only vbCr has a code. vbLf is not in the table, so a CR+LF line break comes back from
        ' decryption as a bare carriage return.
        If LETRA = vbCr Then
            SCARTFINAL = "502"
        Else
            If LETRA = "502" Then
                SCARTFINAL = vbCr
            End If
        End If

        ' An input found nowhere in the table leaves SCARTFINAL at its initial "". ENCRYPTACIO
        ' skips such a character, and DESENCRYPTACIO appends nothing for it.
        Return SCARTFINAL
    End Function

    ''' <summary>
    ''' Converts LETRA to a Byte with Convert.ToByte. A numeric string is parsed as decimal, so "65"
    ''' gives 65. A value outside 0–255 makes Convert throw an OverflowException.
    ''' </summary>
    Public Function BINARIO_CONVERT(LETRA)

        Dim B As Byte

        B = Convert.ToByte(LETRA)

        BINARIO_CONVERT = B

    End Function


    ''' <summary>
    ''' Parses LETRA as a hexadecimal byte: "1F" gives 31 and "FF" gives 255. Text longer than two
    ''' hex digits or outside that range makes Convert throw.
    ''' </summary>
    Public Function BINARIO_INVERT(LETRA)
        Dim _bin As String = LETRA
        Return Convert.ToByte(_bin, 16)
    End Function

    Public Function LEER_FICHERO_PASS(XSERVER, USERCOFICAT, TIPUS)
        Dim XFICHERO As String = XSERVER & "SM\LIC\USE\" & USERCOFICAT & ".dll"
        If System.IO.File.Exists(XFICHERO) = False Then
            Return ""
        End If
        Dim XPASS = ""
        Dim XUSER = ""
        ' The reader detects the UTF-8 byte order mark written by CREAR_FICHERO_USER, so the first
        ' line comes back without it.
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(XFICHERO)
        XPASS = ""
        Try
            XPASS = sr.ReadLine()
            XUSER = sr.ReadLine()
            sr.Close()
        Catch ex As Exception
        End Try
        sr.Close()
        LEER_FICHERO_PASS = ""
        ' Each TIPUS comparison is exact, so the case of the letters must match.
        If TIPUS = "PASSXX" Then LEER_FICHERO_PASS = XPASS
        If TIPUS = "USERXX" Then LEER_FICHERO_PASS = XUSER
    End Function

    ''' <summary>
    ''' Returns only the first line of the file at FITXER, or "" when the file does not exist. The
    ''' file produced by CREAR_FICHERO_USER_LICENCSE or CREAR_FICHERO_SERVER_LICENSES holds a single
    ''' line.
    ''' </summary>
    Public Function LEER_FICHERO_LICENSE(FITXER)
        Dim XFICHERO As String = FITXER
        If System.IO.File.Exists(XFICHERO) = False Then
            Return ""
        End If
        Dim XPROGRAM = ""
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(XFICHERO)
        Try
            XPROGRAM = sr.ReadLine()
            sr.Close()
        Catch ex As Exception
        End Try
        sr.Close()
        Return XPROGRAM
    End Function

    ''' <summary>
    ''' Writes the two-line user file that LEER_FICHERO_PASS reads back: password first, then name.
    ''' The order of the two WriteLine calls is the contract between the two methods.
    ''' </summary>
    Public Sub CREAR_FICHERO_USER(XSERVER, USERCODIFICAT, PASSCODIFICAT, NOMBRECODIFICAT)
        Dim XFICHERO = XSERVER & "SM\LIC\USE\" & USERCODIFICAT & ".dll"
        ' Deleting first turns the append-mode writer below into a full replacement, so the file
        ' never holds stale lines.
        If System.IO.File.Exists(XFICHERO) Then Kill(XFICHERO)
        Dim archivo As System.IO.StreamWriter
        archivo = New System.IO.StreamWriter(XFICHERO, True, System.Text.Encoding.UTF8)
        Try
            archivo.WriteLine(PASSCODIFICAT)
            archivo.WriteLine(NOMBRECODIFICAT)
            archivo.Close()
        Catch
        End Try
        archivo.Close()
    End Sub

    ''' <summary>
    ''' Writes a one-line host file whose content LEER_FICHERO_LICENSE returns when given this path.
    ''' </summary>
    Public Sub CREAR_FICHERO_USER_LICENCSE(XSERVER, HOSTCOFICAT, HOST_NOM_CODIFICAT)
        ' This path is XSERVER\LIC\, not XSERVER\SM\LIC\ like the other license files.
        Dim XFICHERO = XSERVER & "LIC\" & HOSTCOFICAT & ".dll"
        If System.IO.File.Exists(XFICHERO) Then Kill(XFICHERO)
        Dim archivo As System.IO.StreamWriter
        archivo = New System.IO.StreamWriter(XFICHERO, True, System.Text.Encoding.UTF8)
        Try
            archivo.WriteLine(HOST_NOM_CODIFICAT)
            archivo.Close()
        Catch
        End Try
        archivo.Close()
    End Sub


    ''' <summary>
    ''' Writes KEYFINAL as the only line of a file under SM\LIC\SER named by PROGRAMCODIFICAT1,
    ''' replacing any earlier file. LEER_FICHERO_LICENSE can read it back.
    ''' </summary>
    Public Sub CREAR_FICHERO_SERVER_LICENSES(XSERVER, PROGRAMCODIFICAT1, KEYFINAL)
        Dim XFICHERO = XSERVER & "SM\LIC\SER\" & PROGRAMCODIFICAT1 & ".dll"
        If System.IO.File.Exists(XFICHERO) Then Kill(XFICHERO)
        Dim archivo As System.IO.StreamWriter
        archivo = New System.IO.StreamWriter(XFICHERO, True, System.Text.Encoding.UTF8)
        Try
            archivo.WriteLine(KEYFINAL)
            archivo.Close()
        Catch
        End Try
        archivo.Close()
    End Sub


    ''' <summary>
    ''' Runs the batch file built by CREAR_ARPA for this user, if it exists.
    ''' </summary>
    Private Sub EXECUTAR_ARPA(USUARI)
        ' Any error jumps to the label at the end, so a failed launch ends the routine quietly,
        ' and CREAR_ARPA_TOTAL then goes on to TRACTAR_ARPA.
        On Error GoTo SORTIR
        Dim XFITXERLOCAL As String = "C:\Belvotia\Backup365\" & USUARI & "\arpa\" & "arpa.bat"
        If File.Exists(XFITXERLOCAL) Then
            ' The True argument waits for the batch file to finish, so its output file is complete
            ' before TRACTAR_ARPA opens it.
            Shell(XFITXERLOCAL, AppWinStyle.MinimizedFocus, True)
        End If
SORTIR:
    End Sub

    ''' <summary>
    ''' The three steps must run in this order: write the batch file, run it to dump the ARP table,
    ''' then parse the dump for the server's entry.
    ''' </summary>
    Public Sub CREAR_ARPA_TOTAL(USUARI, IPX, SERVERX)
        CREAR_ARPA(USUARI, IPX)
        EXECUTAR_ARPA(USUARI)
        TRACTAR_ARPA(USUARI, SERVERX)
    End Sub

    ''' <summary>
    ''' Creates the per-user batch file that holds one command, which saves the output of "arp -a"
    ''' to arpa.sys in the same folder.
    ''' </summary>
    Private Sub CREAR_ARPA(USUARI, IPX)
        Dim CADENASERVER, CADENAARPEX
        Dim CADENABAT As String = "C:\Belvotia\Backup365\" & USUARI & "\arpa\" & "arpa.bat"
        CADENASERVER = "C:\Belvotia\Backup365\" & USUARI & "\arpa\" & "arpa.sys"
        ' The output path is quoted so folder names that contain spaces still work on the command
        ' line.
        CADENAARPEX = "arp -a > " & ControlChars.Quote & CADENASERVER & ControlChars.Quote
        If File.Exists(CADENABAT) Then File.Delete(CADENABAT)
        Dim archivo As System.IO.StreamWriter
        ' The batch file is written as ASCII so that no byte order mark comes before the command.
        archivo = New System.IO.StreamWriter(CADENABAT, True, System.Text.Encoding.ASCII)
        Try
            archivo.WriteLine(CADENAARPEX)
            archivo.Close()
        Catch
        End Try
        archivo.Close()
    End Sub


    ''' <summary>
    ''' Finds the row for the server's host in the saved arp -a output. SERVERX must be a UNC path
    ''' such as "\\HOST\share": stripping the first two characters gives "HOST\share", and cutting
    ''' before the next backslash gives "HOST".
    ''' </summary>
    Private Sub TRACTAR_ARPA(USUARI, SERVERX)
        Dim CADENAARPEX As String = "C:\Belvotia\Backup365\" & USUARI & "\arpa\" & "arpa.sys"
        If File.Exists(CADENAARPEX) = False Then
            Exit Sub
        End If
        ' Removes the two leading backslashes of the UNC path.
        Dim IPX = Right(SERVERX, Len(SERVERX) - 2)
        ' With no further backslash, InStr returns 0 and the Mid call below receives a negative
        ' length.
        Dim XPOSICIO = InStr(IPX, "\")
        IPX = Mid(IPX, 1, XPOSICIO - 1)
        Dim CONGELATGEX
        Dim IPSERVER
        Dim IPEX
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(CADENAARPEX)
        Do
            Try
                CONGELATGEX = sr.ReadLine()
                ' Only lines longer than 50 characters are treated as table rows. Header and blank
                ' lines are shorter.
                If Len(CONGELATGEX) > 50 Then
                    ' The first 24 characters hold the address column. Trimming both sides removes
                    ' the padding before it is compared with the host text from SERVERX.
                    IPSERVER = Mid(CONGELATGEX, 1, 24)
                    IPSERVER = RTrim(IPSERVER)
                    IPSERVER = LTrim(IPSERVER)
                    If IPSERVER = IPX Then
                        ' Characters 25–46 hold the physical-address column for the matching row,
                        ' and the loop stops at the first match.
                        IPEX = Mid(CONGELATGEX, 25, 22)
                        IPEX = RTrim(IPEX)
                        IPEX = LTrim(IPEX)
                        Exit Do
                    End If
                End If
            Catch ex As Exception
            End Try
        Loop Until sr.EndOfStream = True
        sr.Close()
    End Sub

End Module
