''' <summary>
''' Converts game text between a binary file and readable text through a hex-to-text table, and
''' rewrites a pointer table. loadtabla fills the shared arrays cadena_value1 and cadena_value2 (hex
''' code and text at the same index), and both Visualizar and inserting search them, so it must run
''' before either. Visualizar reads bytes from an offset and turns each byte or byte pair into table
''' text or a "[$XX]" placeholder. inserting reads the edited text from the form and encodes it back
''' into bytes written at an offset, accepting the same tags, placeholders and "*" line marks.
''' punteros scans a chosen block of the file and writes a three-byte value into that block's table
''' for each matching byte.
''' </summary>
Module Procesos
    Dim hexxa, value As String
    ''' <summary>
    ''' Parallel arrays filled by loadtabla, where index i pairs a hex code (value1) with its text
    ''' (value2); slots run from 0 to 4000, so a table longer than 4001 lines raises an index error.
    ''' </summary>
    Dim cadena_value1(4000), cadena_value2(4000) As String
    Dim maximumS() As String
    ''' <summary>
    ''' Holds the bytes Visualizar reads; its 900001 slots cap Length at 900000.
    ''' </summary>
    Dim cadena_global(900000) As Byte
    ''' <summary>
    ''' Reads Length+1 bytes starting at the zero-based offset code and returns their decoded text.
    ''' </summary>
    Public Function Visualizar(ByVal code As Long, ByVal Caja_texto As String, ByVal Length As Long) As String

        Dim mibyte2 As Byte
        Dim archi As Integer
        Dim mibyte As Byte
        Dim cadena_temporal(Length) As Byte
        Dim fulltexto(Length) As String
        Dim x, y As Long
        archi = FreeFile()
        Dim hexa1, hexa2, hexa3, dolar As String
        Dim m, m2, contadorEND, m3 As Integer



        FileOpen(archi, Caja_texto, OpenMode.Binary)
        For x = 0 To Length
            ' FileGet positions are one-based, hence code + 1 for a zero-based offset.
            FileGet(archi, cadena_temporal(x), code + 1)
            code += 1
            cadena_global(x) = cadena_temporal(x)
        Next
        FileClose(archi)

        For y = 0 To Length - 1
            mibyte = cadena_global(y)
            hexa1 = Hex(mibyte)
            mibyte2 = cadena_global(y + 1)
            hexa2 = Hex(mibyte2)

            ' Hex gives no leading zero, so codes are padded to two digits to match table keys;
            ' hexa3 is the four-digit code of this byte and the next.
            If Len(hexa1) = 1 Then hexa1 = "0" & hexa1
            If Len(hexa2) = 1 Then hexa2 = "0" & hexa2
            hexa3 = hexa1 & hexa2
            m = 0
            ' Entries are tried in table order and the first that equals either the one-byte or
            ' the two-byte code wins; until then the placeholder "[$XX]" stands, so a byte missing
            ' from the table keeps it. Example: for bytes 41 42, an entry "4142" listed before
            ' "41" decodes them as that pair's text.
            Do
                If hexa1 = cadena_value1(m) Then
                    fulltexto(y) = cadena_value2(m)
                    Exit Do
                ElseIf hexa1 <> cadena_value1(m) Then
                    dolar = "[$" & hexa1 & "]"
                    fulltexto(y) = dolar
                End If
                ' A pair match uses up the next byte: together with the Next, y moves two places,
                ' and the skipped fulltexto slot stays Nothing, adding no text.
                If hexa3 = cadena_value1(m) Then
                    fulltexto(y) = cadena_value2(m)
                    y += 1 'para que se elimine la parte que sobra del cruce de ㅡ+hexa+ㅡ
                    Exit Do
                End If
                m = m + 1

            Loop Until m > 4000
            hexa1 = ""
        Next
        m3 = 0

        ' Table markers get line breaks, "<Line>" turns back into the "*" mark that inserting
        ' reads, and m3 counts "<END>" markers for the form's TextBox1.
        For m2 = 0 To Length - 1
            If fulltexto(m2) = "<END>" Then
                fulltexto(m2) = "<END>" & vbNewLine & vbNewLine
                m3 += 1
                contadorEND += 1
            End If
            If fulltexto(m2) = "<Line>" Then fulltexto(m2) = "*" & vbNewLine
            If fulltexto(m2) = "<Line2>" Then fulltexto(m2) = "<Line2>" & vbNewLine
            If fulltexto(m2) = "<Line3>" Then fulltexto(m2) = "<Line3>" & vbNewLine
            If fulltexto(m2) = "<Line4>" Then fulltexto(m2) = "<Line4>" & vbNewLine
            Visualizar = Visualizar & fulltexto(m2)
        Next
        FF5e.TextBox1.Text = m3
    End Function
    ''' <summary>
    ''' Reads the table file chosen on the form, one entry per line: "hex=text", "/hex" for an
    ''' "&lt;END&gt;" marker, or "*hex" for a "&lt;Line&gt;" marker.
    ''' </summary>
    Public Sub loadtabla()

        Dim leer2 As String
        Dim archi As Integer
        Dim pa1 As String
        Dim e As Integer
        archi = FreeFile()
        pa1 = FF5e.abrir_tabla1.FileName
        If pa1 = "" Then
            MsgBox("Por favor piense bien qué clase de Tabla va a usar")
            Return
        End If
        FileOpen(archi, pa1, OpenMode.Input)
        While Not EOF(archi)
            leer2 = LineInput(archi)
            If InStr(1, leer2, "=") > 0 Then
                hexxa = Left(leer2, InStr(leer2, "=") - 1)
                value = Right(leer2, Len(leer2) - InStr(leer2, "="))
                cadena_value1(e) = hexxa
                cadena_value2(e) = value
            End If
            If Left(leer2, 1) = "/" Then
                hexxa = Right(leer2, Len(leer2) - 1)
                value = "<END>"
                cadena_value1(e) = hexxa
                cadena_value2(e) = value
            End If
            If Left(leer2, 1) = "*" Then
                hexxa = Right(leer2, Len(leer2) - 1)
                value = "<Line>"
                cadena_value1(e) = hexxa
                cadena_value2(e) = value
            End If
            ' e advances on every line, so a line matching none of the forms leaves an empty slot,
            ' and inserting's tag, "[" and "{" lookups stop at the first empty slot.
            e = e + 1
        End While
        FileClose(archi)


    End Sub

    '¡¡¡insertar tabla arriba....insertar cadenas hacia ROM por abajo....no variar a menos que sea necesario......

    Public Function inserting(ByVal code As Long, ByVal Caja_texto2 As String, ByVal Caja_texto As String) As String


        Dim mihexa2, mihexa1 As Object
        Dim K, s2, s4 As String
        Dim k2, c1, c2 As String
        Dim a2, a1, a3, L, b22 As Long
        Dim p1, p3, mihexax1, mihexax2 As Integer
        Dim corchete, corchete1 As String
        Dim cadena_insertar As String
        Dim a5 As Long
        Dim s5 As String
        FileOpen(1, Caja_texto2, OpenMode.Input)

        cadena_insertar = FF5e.txtmodificado1.Text
        Dim temp1 As Long
        ' Text shorter than Caja_texto2 is padded with spaces up to that file's length.
        If Len(cadena_insertar) <> LOF(1) Then
            For temp1 = 1 To LOF(1) - Len(cadena_insertar)
                cadena_insertar = cadena_insertar & " "
            Next
        End If

        ReDim maximumS(Len(cadena_insertar))
        ' maximumS(i) takes character i+1 of the text, and the last slot gets an empty string.
        ' Example: "AB" gives "A", "B", "".
        For temp1 = Len(cadena_insertar) To 0 Step -1
            s5 = Right(cadena_insertar, Len(cadena_insertar) - temp1)
            maximumS(temp1) = Left(s5, 1)
        Next
        FileClose(1)


        '********************************************************************************************
        ' An insertion that failed before its FileClose may have left number 2 open.
        FileClose(2)
        FileOpen(2, Caja_texto, OpenMode.Binary)
        a1 = 0
        a3 = 0

        ' Each pass first tries the two characters at a5 as one table value, then the tag, "[...]"
        ' and "{...}" forms, and then the single character; advances made inside the pass add to
        ' the loop's own step.
        For a5 = 0 To UBound(maximumS) - 1
            s4 = maximumS(a5 + 1)
            s2 = maximumS(a5)
            K = s2 & s4

            For b22 = 0 To 4000
                If K = cadena_value2(b22) Then

                    p3 = "&H" & cadena_value1(b22)
                    ' p3 is an Integer, so the "&H" string becomes the numeric code; only its low
                    ' byte is written, since code moves on by one byte per code.
                    FilePut(2, CByte(p3 And &HFF), code + 1)
                    code += 1
                    ' The pair is used up, and the remaining checks of this pass continue from the
                    ' character after it.
                    a5 = a5 + 2
                    s4 = ""
                    s2 = ""
                    K = ""
                    Exit For 'empezar en un nuevo bucle.........
                End If
            Next
            ' A pair that ends the text leaves nothing more to read.
            If a5 >= UBound(maximumS) Then Exit For

            ' A whole "<...>" tag is collected and looked up as one table value. a5 is left on the
            ' ">"; a tag that the text never closes ends the insertion.
            If maximumS(a5) = "<" Then
                ' s2 is cleared so that the While starts even when the previous tag left it
                ' holding ">".
                s2 = ""
                k2 = ""
                While s2 <> ">" And a5 < UBound(maximumS)
                    s2 = maximumS(a5)
                    k2 = k2 + s2
                    a5 = a5 + 1

                    If s2 = ">" Then a5 = a5 - 1
                End While
                If s2 <> ">" Then Exit For

                For a1 = 0 To 4000
                    If cadena_value2(a1) = Nothing Then Exit For
                    If k2 = cadena_value2(a1) Then

                        p1 = "&H" & cadena_value1(a1)
                        FilePut(2, CByte(p1 And &HFF), code + 1)
                        code += 1
                        Exit For 'empezar en un nuevo bucle...
                    End If
                Next
                s2 = ""
                k2 = ""
            End If

            '*****************************************************************************************************************************
            If maximumS(a5) = "[" Then
                c2 = ""
                While c1 <> "]" And a5 < UBound(maximumS)
                    c1 = maximumS(a5)
                    c2 = c2 + c1
                    a5 = a5 + 1

                    If c1 = "]" Then a5 = a5 - 1
                End While
                If c1 <> "]" Then Exit For

                ' Drops the leading "[$" and the trailing "]": "[$3F]" gives "3F", which is
                ' written as byte 63.
                c2 = Right(c2, Len(c2) - 2)
                c2 = Left(c2, Len(c2) - 1)

                ' The byte is written at the first table entry whose value differs from the
                ' bracket text, so at most once per bracket, and nothing is written when slot 0 is
                ' empty.
                For a3 = 0 To 4000

                    If cadena_value2(a3) = Nothing Then Exit For
                    If c2 <> cadena_value2(a3) Then

                        p1 = "&H" & c2
                        FilePut(2, CByte(p1 And &HFF), code + 1)
                        code += 1
                        Exit For 'empezar en un nuevo bucle...
                    End If
                Next

                ' c1 is reset so that the While runs for the next bracket; otherwise it would
                ' still hold "]".
                c1 = ""
            End If

            If maximumS(a5) = "{" Then
                corchete = ""
                While corchete1 <> "}" And a5 < UBound(maximumS)
                    corchete1 = maximumS(a5)
                    corchete = corchete + corchete1
                    a5 = a5 + 1

                    If corchete1 = "}" Then a5 = a5 - 1
                End While
                If corchete1 <> "}" Then Exit For

                For a2 = 0 To 4000
                    If cadena_value2(a2) = Nothing Then Exit For
                    If corchete = cadena_value2(a2) Then

                        ' The "{...}" value, braces included, maps to a four-digit code written as
                        ' two bytes: "12F0" gives 12 and then F0.
                        mihexa1 = Left(cadena_value1(a2), Len(cadena_value1(a2)) - 2)
                        mihexax1 = "&H" & mihexa1
                        mihexa2 = Right(cadena_value1(a2), Len(cadena_value1(a2)) - 2)
                        mihexax2 = "&H" & mihexa2
                        FilePut(2, CByte(mihexax1 And &HFF), code + 1)
                        code += 1
                        FilePut(2, CByte(mihexax2 And &HFF), code + 1)
                        code += 1

                        Exit For 'empezar en un nuevo bucle...
                    End If
                Next

                ' Reset for the next brace, for the same reason as c1.
                corchete1 = ""

            End If
            '****************************************************************************************************************************
            If maximumS(a5) = "*" Then
                ' Turns the "*" that Visualizar writes for a line mark back into "<Line>", the
                ' value loadtabla gives "*" lines.
                maximumS(a5) = "<Line>"
            End If

            ' Single-character lookup; a character with no table value is skipped without writing
            ' anything.
            For L = 0 To 4000
                If maximumS(a5) = cadena_value2(L) Then

                    p3 = "&H" & cadena_value1(L)
                    FilePut(2, CByte(p3 And &HFF), code + 1)
                    code += 1
                    Exit For
                End If
            Next
        Next

        FileClose(2)


        MsgBox("¡¡Acabas de insertar tu script exitosamente, por favor espere...!!")
    End Function
    'recalcular punteros.....
    Public Sub punteros()
        ' The ROM path and the block number come from the form; block 1, 2 or 3 selects the
        ' scanned range buscando to final and the table start buscando1.
        Dim confirmar, final, final1, buscando, buscando2, buscando1 As Long
        Dim cadena_instruccion, val1, val2, va2 As Byte
        Dim primer_punto, segundo_punto As Long
        Dim pp As Integer
        Dim pp1, j_forzar As Long
        Dim bloque As Integer
        Dim vacio As Byte
        If FF5e.Caja_texto.Text = "" Then
            MsgBox("No hay una ROM de Final Fantasy V hackeada al español en memoria")
            Return
        End If

        FileOpen(1, FF5e.Caja_texto.Text, OpenMode.Binary)


        ' The text is converted to Integer, so a non-numeric block entry raises an error.
        bloque = FF5e.txtbloque_actual.Text
        If bloque = 1 Then
            buscando = 2163200
            final = 2227731
            buscando1 = 2102768 'tabla inicio de FF5eADROM
            buscando2 = 2105440
            vacio = 0
        End If
        If bloque = 2 Then
            buscando = 2228736
            final = 2293245
            buscando1 = 2105441 'tabla inicio de FF5eADROM
            buscando2 = 2108179
            vacio = 0
        End If
        If bloque = 3 Then
            buscando = 2294272
            final = 2322873
            buscando1 = 2108180 'tabla inicio de FF5eADROM
            buscando2 = 2109247
            vacio = 0
        End If

        '*************************
        confirmar = 12582912 ' 0C00000 c00000
        j_forzar = buscando2 + 1

        FileGet(1, final1, j_forzar + 1)

        pp = 512
        '_______________________________________
        Dim A6, A3 As Long
        ' Writing starts three bytes past buscando1 and moves on three bytes per match.
        A6 = buscando1
        A6 = A6 + 2
        A6 = A6 + 1
        For A3 = buscando To final
            FileGet(1, cadena_instruccion, A3 + 1)
            If cadena_instruccion = vacio Or val1 Or val2 Or va2 Then
                ' For each byte in the range that passes the test, the next slot receives the
                ' following offset plus 12582912, minus 512. Example: a match at 2163200 gives
                ' 2163201 + 12582912 - 512 = 14745601. A6 + 1 turns the zero-based offset into
                ' FilePut's one-based position.
                primer_punto = A3 + 1
                segundo_punto = primer_punto + confirmar
                pp1 = segundo_punto - pp
                ' Each slot holds the low three bytes of pp1, low byte first.
                FilePut(1, BitConverter.GetBytes(pp1).Take(3).ToArray(), A6 + 1)
                A6 += 3
            End If
        Next
        FileClose(1)


        MsgBox("¡¡¡¡¡Acabas de recalcular los punteros de tu ROM de Final Fantasy V!!!!!")

    End Sub
End Module
