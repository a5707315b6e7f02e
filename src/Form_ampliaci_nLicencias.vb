''' <summary>
''' Handles a license extension in three steps tied to the groups on the form. Button_GenerarID
''' builds two request strings from the key ID returned by recupera_IdHasp_llave and the dates from
''' Obtener_FechasLicencia_clau. It encodes each with deform and shows them in Textid1–8.
''' Button_GenerarFichero writes those boxes to a request file. eligeFichCLV loads a reply file into
''' TextCLV1–8, and Button_Ampliar decodes it with forma, checks it against the key ID and writes
''' the rebuilt data with grabar_llave. The frase fields hold localized messages and dialog filters
''' that rut_cargarIdioma fills on Load, so every handler depends on that load step.
''' </summary>
Public Class Form_ampliaciónLicencias
    Dim frase0, frase3, frase4, frase5, frase6, frase7, frase8, frase9, frase10 As String

    Private Sub Form_ampliaciónLicencias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rut_cargarIdioma()
    End Sub
    Private Sub Button_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Salir.Click
        Me.Hide()
        Me.Close()
    End Sub
    Private Sub Button_GenerarID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GenerarID.Click
        ' The d, m, b, a and di pieces are fixed-width substrings of the license strings, taken by
        ' position and later interleaved with random digits.
        Dim d1, d2, d4, mi1, mi2, bi1, bi2, ai1, ai2, di1, di2, di3 As String
        Dim mf1, mf2, af1, bf1, bf2, bf3, df1, df2, df3, peticion1, peticion2, valor5string As String
        Dim contid As Integer
        Dim lanza As New Random
        Dim valor5 As Integer
        Dim pais, aniopais, recuIDhaspcliente As String
        Dim encontrada As Boolean
        Dim idhasp_llave As String
        encontrada = False

        Panel1.Focus()
        idhasp_llave = ""
        ' Nothing is generated when no key is found, so the boxes keep their previous contents.
        recupera_IdHasp_llave(idhasp_llave, encontrada)
        If encontrada = False Then
            Exit Sub
        End If

        ' Pads the key ID on the right to ten characters, for example "12345" becomes
        ' "1234500000", so the request has a fixed layout that Button_Ampliar can check later.
        While Len(idhasp_llave) < 10
            idhasp_llave = idhasp_llave & "0"
        End While

        pais = ""
        aniopais = ""
        recuIDhaspcliente = ""
        mi1 = ""
        mi2 = ""
        bi1 = ""
        bi2 = ""
        ai1 = ""
        ai2 = ""
        Obtener_FechasLicencia_clau(pais, aniopais, recuIDhaspcliente, mi1, mi2, bi1, bi2, ai1, ai2)
        ' Takes characters 1-2, 4-5 and 7-10, which skips the separators at positions 3 and 6.
        d1 = Mid(recuIDhaspcliente, 1, 2)
        d4 = Mid(recuIDhaspcliente, 4, 2)
        d2 = Mid(recuIDhaspcliente, 7, 4)
        ' For mi1, mi2 and bi1 it takes positions 1-2, 4-5 and 9-10 and drops positions 7-8.
        mf1 = Mid(mi1, 1, 2)
        mf2 = Mid(mi1, 4, 2)
        af1 = Mid(mi1, 9, 2)
        df1 = Mid(mi2, 1, 2)
        df2 = Mid(mi2, 4, 2)
        df3 = Mid(mi2, 9, 2)
        bf1 = Mid(bi1, 1, 2)
        bf2 = Mid(bi1, 4, 2)
        bf3 = Mid(bi1, 9, 2)

        di1 = bi2
        di2 = ai1
        di3 = ai2
        'genera los caracteres de la cadena de peticion
        peticion2 = ""
        contid = 1
        While contid <= 2 * 5
            ' Next(48, 57) excludes 57, so each character is a digit from "0" to "8". Ten of them
            ' are built.
            valor5 = lanza.Next(48, 57)
            peticion2 = peticion2 & Chr(valor5)
            contid += 1
        End While
        ' Random digits are mixed with the key ID and client ID. The last character is a random
        ' digit, and deform uses it as its shift key. With full-length inputs this is
        ' 10+4+2+4+2+1+4+1 = 28 characters, which deform turns into 28, split into four boxes of
        ' 7.
        peticion1 = idhasp_llave & Mid(peticion2, 1, 4) & d1 & Mid(peticion2, 5, 4) & d4 & Mid(peticion2, 9, 1) & d2 & Mid(peticion2, 10, 1)
        valor5string = ""
        deform(peticion1, valor5string)
        Textid1.Text = Mid(valor5string, 1, 7)
        Textid2.Text = Mid(valor5string, 8, 7)
        Textid3.Text = Mid(valor5string, 15, 7)
        Textid4.Text = Mid(valor5string, 22, 7)

        peticion2 = ""
        contid = 1
        'genera los caracteres de la cadena de peticion
        While contid <= 2 * 5
            valor5 = lanza.Next(48, 57)
            peticion2 = peticion2 & Chr(valor5)
            contid += 1
        End While

        ' The date pieces are shuffled into a fixed order between two random digits. The final
        ' digit again becomes deform's key, and the result is cut into four boxes of 8.
        peticion1 = mf1 & Mid(peticion2, 1, 1) & df1 & di3 & bf1 & df2 & af1 & di1 & bf2 & mf2 & di2 & bf3 & df3 & Mid(peticion2, 9, 1)

        valor5string = ""
        deform(peticion1, valor5string)
        Textid5.Text = Mid(valor5string, 1, 8)
        Textid6.Text = Mid(valor5string, 9, 8)
        Textid7.Text = Mid(valor5string, 17, 8)
        Textid8.Text = Mid(valor5string, 25, 8)
        ' Only the lengths of the first four boxes decide whether grupo2, the file-writing step,
        ' is enabled.
        If Len(Textid1.Text) = 7 And Len(Textid2.Text) = 7 And Len(Textid3.Text) = 7 And Len(Textid4.Text) = 7 And Len(Textid1.Text) = 7 And Len(Textid2.Text) = 7 And Len(Textid3.Text) = 7 And Len(Textid4.Text) = 7 Then
            grupo2.Enabled = True
        End If

    End Sub
    Private Sub eligeFichID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eligeFichID.Click
        Panel1.Focus()
        dialogopeticionID.FileName = ""
        ' frase3 comes from the language file and must be a valid dialog filter string, or setting
        ' Filter throws.
        dialogopeticionID.Filter = frase3
        If dialogopeticionID.ShowDialog() = Windows.Forms.DialogResult.OK Then
            nomfichID.Text = dialogopeticionID.FileName
        End If
    End Sub
    Private Sub eligeFichCLV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eligeFichCLV.Click
        Dim linea As String
        Dim vectorcadena() As String
        Dim fichero As String
        Dim archivo As Integer
        Panel1.Focus()
        nomfichCLV.Text = ""
        ' The reply file is chosen with CheckFileExists off, so the name is only checked for
        ' blankness below, and FileOpen fails if the file does not exist.
        dialogoampliacionCLV.CheckFileExists = False
        dialogoampliacionCLV.FileName = ""
        dialogoampliacionCLV.Filter = frase9
        If dialogoampliacionCLV.ShowDialog() = Windows.Forms.DialogResult.OK Then
            nomfichCLV.Text = dialogoampliacionCLV.FileName
            Panel1.Focus()
            If Trim(nomfichCLV.Text) = "" Then
                MsgBox(frase10, MsgBoxStyle.Information, frase0)
                Exit Sub
            End If
            archivo = FreeFile()
            fichero = nomfichCLV.Text
            'apertura del fichero
            FileOpen(archivo, fichero, OpenMode.Input)
            ' Reads lines in pairs. Each line needs at least four "-" separated fields, and a file
            ' ending after an odd line makes the second LineInput read past the end. When there
            ' are several pairs, the last pair wins.
            Do Until EOF(archivo)
                linea = LineInput(archivo)
                vectorcadena = Split(linea, "-")
                TextCLV1.Text = Trim(vectorcadena(0))
                TextCLV2.Text = Trim(vectorcadena(1))
                TextCLV3.Text = Trim(vectorcadena(2))
                TextCLV4.Text = Trim(vectorcadena(3))
                linea = LineInput(archivo)
                vectorcadena = Split(linea, "-")
                TextCLV5.Text = Trim(vectorcadena(0))
                TextCLV6.Text = Trim(vectorcadena(1))
                TextCLV7.Text = Trim(vectorcadena(2))
                TextCLV8.Text = Trim(vectorcadena(3))
            Loop
            FileClose(archivo)
        End If
    End Sub
    Private Sub Button_GenerarFichero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GenerarFichero.Click
        Dim archivo As Integer
        Dim fichero As String
        Dim cadeti As String
        Panel1.Focus()
        If Trim(nomfichID.Text) = "" Then
            MsgBox(frase4, MsgBoxStyle.Information, frase0)
            Exit Sub
        End If
        archivo = FreeFile()
        fichero = nomfichID.Text
        'apertura del fichero
        FileOpen(archivo, fichero, OpenMode.Output)
        cadeti = Textid1.Text & "-" & Textid2.Text & "-" & Textid3.Text & "-" & Textid4.Text
        PrintLine(archivo, cadeti)
        cadeti = Textid5.Text & "-" & Textid6.Text & "-" & Textid7.Text & "-" & Textid8.Text
        PrintLine(archivo, cadeti)
        FileClose(archivo)
        MsgBox(frase5 & fichero & frase6, MsgBoxStyle.Information, frase0)
        Panel1.Focus()
    End Sub
    Private Sub Button_Ampliar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ampliar.Click
        Dim i As String
        Dim contenido, idhasp_llave, dat1, dat2 As String
        Dim encontrada As Boolean
        Dim pais, aniopais, recuIDhaspcliente As String
        Dim mi1, mi2, bi1, bi2, ai1, ai2 As String
        Dim mf1, mf2, af1, af2, bf1, bf2, ef1, df1f, df2f, df3f, d1, d2, d4, di1, di2, di3, x1, x2, x3 As String
        Panel1.Focus()
        ' Joins the four boxes of the first reply line. forma drops the trailing key digit, so
        ' contenido is one character shorter than i.
        i = TextCLV1.Text & TextCLV2.Text & TextCLV3.Text & TextCLV4.Text
        'decodifica la cadena clv
        contenido = ""
        idhasp_llave = ""
        forma(i, contenido)
        ' Characters 4-6, 9-11 and 17-20 of the decoded text must equal the padded key ID. The
        ' gaps at 7-8, 15-16 and 23-26 carry x1, x2 and x3.
        i = Mid(contenido, 4, 3) & Mid(contenido, 9, 3) & Mid(contenido, 17, 4)
        x1 = Mid(contenido, 7, 2)
        x2 = Mid(contenido, 15, 2)
        x3 = Mid(contenido, 23, 4)
        'comprueba cadena con idhasp localizado
        idhasp_llave = ""
        ' encontrada is not checked here. If no key is found, the ID pads to "0000000000" before
        ' the comparison.
        recupera_IdHasp_llave(idhasp_llave, encontrada)
        While Len(idhasp_llave) < 10
            idhasp_llave = idhasp_llave & "0"
        End While

        If Trim(i) <> Trim(idhasp_llave) Then
            MsgBox(frase7, MsgBoxStyle.Critical, frase0)
            Exit Sub
        End If

        pais = ""
        aniopais = ""
        recuIDhaspcliente = ""
        mi1 = ""
        mi2 = ""
        bi1 = ""
        bi2 = ""
        ai1 = ""
        ai2 = ""
        Obtener_FechasLicencia_clau(pais, aniopais, recuIDhaspcliente, mi1, mi2, bi1, bi2, ai1, ai2)
        'fecha limite
        d1 = Mid(aniopais, 1, 2)
        d4 = Mid(aniopais, 4, 2)
        d2 = Mid(aniopais, 7, 4)
        di1 = d1
        di2 = d4
        di3 = d2
        bi1 = "00"
        bi2 = "00"
        dat1 = d1 & d4 & d2 & x1 & x2 & x3 & di1 & di2 & di3 & bi1 & bi2 & pais
        i = TextCLV5.Text & TextCLV6.Text & TextCLV7.Text & TextCLV8.Text
        'decodifica la cadena CLV
        contenido = ""
        ' The second reply line is decoded the same way, and its pieces are reordered by position
        ' into dat2. Positions 1-2 and 4-31 are used, 30 characters in all, and position 3 is
        ' dropped.
        forma(i, contenido)
        mf1 = Mid(contenido, 1, 2)
        af2 = Mid(contenido, 22, 2)
        af1 = Mid(contenido, 14, 2)
        bf1 = Mid(contenido, 16, 4)
        mf2 = Mid(contenido, 4, 2)
        bf2 = Mid(contenido, 12, 2)
        ef1 = Mid(contenido, 30, 2)
        ai1 = Mid(contenido, 24, 4)
        df1f = Mid(contenido, 10, 2)
        df2f = Mid(contenido, 20, 2)
        df3f = Mid(contenido, 28, 2)
        ai2 = Mid(contenido, 6, 4)
        dat2 = mf1 & af2 & af1 & bf1 & mf2 & bf2 & ef1 & ai1 & df1f & df2f & df3f & ai2
        grabar_llave(dat1, dat2)
        MsgBox(frase8, MsgBoxStyle.Information, frase0)
    End Sub
    ''' <summary>
    ''' Encodes a string whose last character must be a digit, because CInt fails otherwise. That
    ''' digit picks the shift j through the table below, which overrides the value computed from
    ''' 3*codigo for every digit 0-9. Every other character is shifted up by a position-dependent
    ''' amount plus j, and the digit is appended unchanged, so the output length equals the input
    ''' length. Example: last digit 7 gives j = 5, and a first character "4" (52) becomes 52+24+5 =
    ''' 81, "Q".
    ''' </summary>
    Private Sub deform(ByVal textocompleto As String, ByRef frase As String)
        Dim i, j, codigo, valor As Integer
        Dim fraseresult As String
        codigo = CInt(Mid(textocompleto, Len(textocompleto), 1))
        j = CInt((Mid(Str(3 * codigo), Len(Str(3 * codigo)), 1)))
        If codigo = 0 Then
            j = 2
        End If
        If codigo = 1 Then
            j = 4
        End If
        If codigo = 2 Then
            j = 8
        End If
        If codigo = 3 Then
            j = 3
        End If
        If codigo = 4 Then
            j = 1
        End If
        If codigo = 5 Then
            j = 0
        End If
        If codigo = 6 Then
            j = 9
        End If
        If codigo = 7 Then
            j = 5
        End If
        If codigo = 8 Then
            j = 6
        End If
        If codigo = 9 Then
            j = 7
        End If
        frase = ""
        ' Positions 2 and 6 are left unshifted. Positions 1, 3, 4-5, 7-9, 10-15 and 16 onward add
        ' 24, 52, 51, 21, 57 and 17 plus j. forma subtracts the same amounts.
        For i = 1 To Len(textocompleto) - 1
            fraseresult = Mid(textocompleto, i, 1)
            valor = Asc(fraseresult)
            If i = 1 Then
                valor = valor + 24 + j
            End If
            If i = 2 Then
                valor = valor
            End If
            If i = 3 Then
                valor = valor + 52 + j
            End If
            If i >= 4 And i < 6 Then
                valor = valor + 51 + j
            End If
            If i = 6 Then
                valor = valor
            End If
            If i > 6 And i < 10 Then
                valor = valor + 21 + j
            End If
            If i >= 10 And i < 16 Then
                valor = valor + 57 + j
            End If
            If i >= 16 Then
                valor = valor + 17 + j
            End If
            If valor < 35 Then
                Stop
                valor = 35 + i + j
            End If
            fraseresult = Chr(valor)
            frase = frase & fraseresult
        Next
        ' Str pads positive numbers with a leading space, so Trim keeps just the digit.
        frase = frase & Trim(Str(codigo))
    End Sub
    ''' <summary>
    ''' Reverses deform using the same digit-to-j table, taken from the last character that deform
    ''' appended. The digit itself is not copied, so the output is one character shorter. Example:
    ''' "Q" (81) in position 1 with key 7 gives 81-24-5 = 52, "4".
    ''' </summary>
    Private Sub forma(ByVal textocompleto As String, ByRef frase As String)
        Dim i, j, codigo As Integer
        Dim fraseresult As String
        codigo = CInt(Mid(textocompleto, Len(textocompleto), 1))
        j = CInt(Mid(Str(3 * codigo), Len(Str(3 * codigo)), 1))
        If codigo = 0 Then
            j = 2
        End If
        If codigo = 1 Then
            j = 4
        End If
        If codigo = 2 Then
            j = 8
        End If
        If codigo = 3 Then
            j = 3
        End If
        If codigo = 4 Then
            j = 1
        End If
        If codigo = 5 Then
            j = 0
        End If
        If codigo = 6 Then
            j = 9
        End If
        If codigo = 7 Then
            j = 5
        End If
        If codigo = 8 Then
            j = 6
        End If
        If codigo = 9 Then
            j = 7
        End If
        frase = ""

        For i = 1 To Len(textocompleto) - 1
            fraseresult = Mid(textocompleto, i, 1)
            ' codigo is reused here as the character value, which is safe because j has already
            ' been fixed from the key digit.
            codigo = Asc(fraseresult)
            If i = 1 Then
                codigo = codigo - 24 - j
            End If
            If i = 2 Then
                codigo = codigo
            End If
            If i = 3 Then
                codigo = codigo - 52 - j
            End If
            If i >= 4 And i < 6 Then
                codigo = codigo - 51 - j
            End If
            If i = 6 Then
                codigo = codigo
            End If
            If i > 6 And i < 10 Then
                codigo = codigo - 21 - j
            End If
            If i >= 10 And i < 16 Then
                codigo = codigo - 57 - j
            End If
            If i >= 16 Then
                codigo = codigo - 17 - j
            End If
            If codigo < 35 Then
                Stop
                codigo = 35 - i - j
            End If
            fraseresult = Chr(codigo)
            frase = frase & fraseresult
        Next
    End Sub
    ''' <summary>
    ''' Every label and message is looked up in section "Amplia_licencias" by key. The frase fields
    ''' filled here serve as the message titles, texts and file dialog filters used by the handlers
    ''' above.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        'hay que modificar la etiqueta y los botones
        Me.Text = leeretiqueta("Amplia_licencias", "me")
        grupo1.Text = leeretiqueta("Amplia_licencias", "grupo1")
        Button_GenerarID.Text = leeretiqueta("Amplia_licencias", "generarID")
        grupo2.Text = leeretiqueta("Amplia_licencias", "grupo2")
        Button_GenerarFichero.Text = leeretiqueta("Amplia_licencias", "generar")
        grupo3.Text = leeretiqueta("Amplia_licencias", "grupo3")
        Button_Ampliar.Text = leeretiqueta("Amplia_licencias", "ampliar")
        Button_Salir.Text = leeretiqueta("Amplia_licencias", "salir")
        frase0 = leeretiqueta("Amplia_licencias", "frase0")
        frase3 = leeretiqueta("Amplia_licencias", "frase3")
        frase4 = leeretiqueta("Amplia_licencias", "frase4")
        frase5 = leeretiqueta("Amplia_licencias", "frase5")
        frase6 = leeretiqueta("Amplia_licencias", "frase6")
        frase7 = leeretiqueta("Amplia_licencias", "frase7")
        frase8 = leeretiqueta("Amplia_licencias", "frase8")
        frase9 = leeretiqueta("Amplia_licencias", "frase9")
        frase10 = leeretiqueta("Amplia_licencias", "frase10")
    End Sub

End Class
