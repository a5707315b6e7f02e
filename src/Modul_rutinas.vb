' Shared helper routines for number formatting, path splitting, text cleaning, localized labels
' and message boxes. Most routines hand back their result through a ByRef parameter, so the
' caller's variable is overwritten in place. rut_decimales calls rutpunto to normalize the decimal
' separator before splitting the number. mensaje calls leeretiqueta for each button caption, and
' leeretiqueta picks the language INI file from oProyecto.Fichidioma. INI values are read through
' CIniArray.IniGet with an empty default.
Imports System.IO
Imports VB = Microsoft.VisualBasic

Module Modul_rutinas


    'convertir las comas en puntos
    Public Sub rutpunto(ByRef cadena As String)
        Dim i, j As Integer
        j = 1
        Dim long1 As Integer
        long1 = Len(cadena)
        For i = j To long1
            ' The Mid statement overwrites one character in place, so the length never changes;
            ' "1,5" becomes "1.5".
            If Mid(cadena, i, 1) = "," Then Mid(cadena, i, 1) = "."
        Next
    End Sub


    Public Sub añadir_espacios(ByRef sscadena As String, ByVal tamaño As Integer, ByRef ssposicion As String)

        ' Adds one space per pass until the length reaches tamaño; "d" prepends and so
        ' right-aligns, "a" appends, e.g. "42" with 5 and "d" gives "   42"; strings already at or
        ' over tamaño are left as they are.
        Do While Len(sscadena) < tamaño
            If ssposicion = "d" Then sscadena = " " & sscadena
            If ssposicion = "a" Then sscadena = sscadena & " "
        Loop

    End Sub
    'Obtiene el path de un nombre de fichero con path
    Sub halla_path(ByVal nomtot As String, ByRef solopath As String)
        Dim nlen As Integer
        nlen = Len(nomtot)
        ' Scans backwards for the last backslash; "C:\a\b.txt" gives "C:\a\" with the trailing
        ' backslash kept.
        Do While nlen >= 1
            If Mid(nomtot, nlen, 1) = "\" Then
                solopath = Mid(nomtot, 1, nlen)
                Exit Sub
            End If
            nlen = nlen - 1
        Loop
        ' With no backslash the whole input is returned as the path.
        solopath = nomtot

    End Sub
    'Obtiene el nombre de un nombre de fichero con path
    Sub halla_nombre(ByVal nomtot As String, ByRef solonombre As String)
        Dim nlen As Integer
        nlen = Len(nomtot)
        Do While nlen >= 1
            If Mid(nomtot, nlen, 1) = "\" Then
                ' Takes everything after the last backslash, so "C:\a\b.txt" gives "b.txt"; a name
                ' ending in a backslash yields an empty string, and one without any backslash is
                ' returned whole.
                solonombre = Mid(nomtot, nlen + 1, Len(nomtot) - nlen)
                Exit Sub
            End If
            nlen = nlen - 1
        Loop
        solonombre = nomtot

    End Sub

    'comrprueba que el archivo importado es del programa informes
    Sub comprobación_fichero_importado(ByVal nomCFGtot As String, ByRef respuesta As Boolean)
        Dim archconfig As New CIniArray
        ' True only when key programa in section Config equals movimiento_Bloques; a missing key
        ' returns the empty default and gives False.
        If archconfig.IniGet(nomCFGtot, "Config", "programa", "") = "movimiento_Bloques" Then
            respuesta = True
        Else
            respuesta = False
        End If

    End Sub

    'rutina que pasa una variable de tipo string a moneda
    Public Sub rut_decimales(ByVal decimin As Integer, ByVal decimax As Integer, ByRef palabra As String)

        Dim pospunto As Integer
        ' Empty input is treated as zero, so with decimin 2 it becomes "0.00".
        If palabra = "" Then palabra = "0.0"
        Dim pdec, pent As String
        Dim i As Integer
        ' Commas are turned into points first, so both separators are split the same way.
        rutpunto(palabra)
        pospunto = InStr(1, palabra, ".", CompareMethod.Text)
        If pospunto = 0 Then
            palabra = palabra & ".0"
        End If
        pospunto = InStr(1, palabra, ".", CompareMethod.Text)
        pent = Mid(palabra, 1, pospunto - 1)
        pdec = Mid(palabra, pospunto, Len(palabra) - pospunto + 1)
        ' The decimal part carries the point, hence the +1; extra digits are cut, not rounded:
        ' decimin 2, decimax 4 and "3,14159" give "3.1415".
        If Len(pdec) > decimax + 1 Then pdec = Mid(pdec, 1, decimax + 1)
        ' Pads zeros up to decimin digits, so "5" with decimin 2 becomes "5.00".
        Do While Len(pdec) < decimin + 1
            pdec = pdec & "0"
        Loop

        ' Strips trailing zeros beyond decimin: "1.5000" with decimin 1 gives "1.5"; with decimin
        ' 0 the point itself stays, so "7" becomes "7.".
        Do While Len(pdec) > decimin + 1 And Mid(pdec, Len(pdec), 1) = "0"
            pdec = Mid(pdec, 1, Len(pdec) - 1)
        Loop
        palabra = Trim(pent) & Trim(pdec)


    End Sub

    Public Sub rutquitaTAB(ByRef texto As String)
        Dim letra As String
        Dim i As Integer
        Dim salida As String = ""

        ' After trimming, keeps only the text before the first tab (code 9); an empty string stays
        ' empty.
        texto = Trim(texto)
        If texto = "" Then
        Else
            For i = 1 To Len(texto)
                letra = Mid(texto, i, 1)
                If Asc(letra) = 9 Then
                    texto = salida
                    Exit Sub
                Else
                    salida = salida & letra
                End If
            Next i
            texto = salida
        End If
    End Sub

    Public Sub limpiar_cadena(ByRef texto As String)
        Dim letra As String
        Dim i As Integer
        Dim salida As String = ""

        texto = Trim(texto)
        If texto = "" Then
        Else
            For i = 1 To Len(texto)
                letra = Mid(texto, i, 1)
                ' Copying stops at the first character outside codes 32 to 122 and only what
                ' precedes it is kept; characters such as "{", "|" or "~" end the copy.
                If Asc(letra) >= 32 And Asc(letra) <= 122 Then
                    salida = salida & letra
                Else
                    texto = salida
                    Exit Sub
                End If
            Next i
            texto = salida
        End If
    End Sub


    Sub mensaje(ByRef frase As String, ByRef tipo As String, ByRef rotulo As String, ByRef respuesta As Integer)
        'tipos: A=Aceptar; AC=aceptar cancelar; ACR= aceptar, cancelar, reintentar
        'SN= si, no; SNC= si, no, cancelar
        'tipos modificados: ATC, ASC

        Dim msg1 As New FormMsgBox
        Dim boton1 As String = ""
        Dim boton2 As String = ""
        Dim boton3 As String = ""
        Dim boton4 As String = ""
        Dim boton5 As String = ""
        Dim boton6 As String = ""
        Dim boton7 As String = ""
        Dim boton8 As String = ""

        ' Captions are read from the language file on every call; a missing key leaves that button
        ' with an empty caption.
        boton1 = leeretiqueta("mensajes", "Aceptar")
        boton2 = leeretiqueta("mensajes", "Cancelar")
        boton3 = leeretiqueta("mensajes", "Reintentar")
        boton4 = leeretiqueta("mensajes", "Si")
        boton5 = leeretiqueta("mensajes", "No")
        boton6 = leeretiqueta("mensajes", "AceptarTodos")
        boton7 = leeretiqueta("mensajes", "Añadir")
        boton8 = leeretiqueta("mensajes", "Substituir")

        ' Each tipo sets visibility and captions of the three buttons; a tipo not listed leaves
        ' them as the form defines them. ATC adds an accept-all third button, ASC shows add,
        ' substitute and cancel.
        If tipo = "A" Then
            msg1.boton1.Visible = True
            msg1.boton2.Visible = False
            msg1.boton3.Visible = False
            msg1.boton1.Text = boton1
            msg1.boton2.Text = ""
            msg1.boton3.Text = ""
        End If

        If tipo = "AC" Then
            msg1.boton1.Visible = True
            msg1.boton2.Visible = True
            msg1.boton3.Visible = False
            msg1.boton1.Text = boton1
            msg1.boton2.Text = boton2
            msg1.boton3.Text = ""
        End If
        If tipo = "ACR" Then
            msg1.boton1.Visible = True
            msg1.boton2.Visible = True
            msg1.boton3.Visible = True
            msg1.boton1.Text = boton1
            msg1.boton2.Text = boton2
            msg1.boton3.Text = boton3
        End If
        If tipo = "ATC" Then
            msg1.boton1.Visible = True
            msg1.boton2.Visible = True
            msg1.boton3.Visible = True
            msg1.boton1.Text = boton1
            msg1.boton2.Text = boton2
            msg1.boton3.Text = boton6
        End If

        If tipo = "SN" Then
            msg1.boton1.Visible = True
            msg1.boton2.Visible = True
            msg1.boton3.Visible = False
            msg1.boton1.Text = boton4
            msg1.boton2.Text = boton5
            msg1.boton3.Text = ""
        End If
        If tipo = "SNC" Then
            msg1.boton1.Visible = True
            msg1.boton2.Visible = True
            msg1.boton3.Visible = True
            msg1.boton1.Text = boton4
            msg1.boton2.Text = boton5
            msg1.boton3.Text = boton2
        End If
        If tipo = "ASC" Then
            msg1.boton1.Visible = True
            msg1.boton2.Visible = True
            msg1.boton3.Visible = True
            msg1.boton1.Text = boton7
            msg1.boton2.Text = boton8
            msg1.boton3.Text = boton2
        End If

        ' The title is indented by three spaces; ShowDialog blocks until the form closes, and
        ' respuestaMSG is read before Dispose releases it.
        msg1.rotulo = "   " & rotulo
        msg1.frase = Trim(frase)
        msg1.ShowDialog()
        respuesta = msg1.respuestaMSG
        msg1.Dispose()
    End Sub


    Public Function leeretiqueta(ByVal grupo As String, ByVal etiqueta As String)

        Dim archconfig As New CIniArray
        Dim filetxtproyecto As String
        Dim nomfichlang As String

        filetxtproyecto = Application.StartupPath
        ' Needs oProyecto to be assigned; a blank Fichidioma falls back to ES.ini in the Idiomas
        ' folder beside the executable.
        If Not (Trim(oProyecto.Fichidioma) = "") Then
            nomfichlang = filetxtproyecto & "\Idiomas\" & oProyecto.Fichidioma
        Else
            nomfichlang = filetxtproyecto & "\Idiomas\ES.ini"
        End If
        ' No return type is declared, so the value comes back as Object; a missing key yields "".
        leeretiqueta = archconfig.IniGet(nomfichlang, grupo, etiqueta, "")

    End Function

    Public Function comprobar_fichero_abierto(ByVal nombrefichero As String)

        Dim fileinstreamABIERTO As FileStream
        Dim fichabierto As Boolean = False

        Try
            ' Opening for write and closing at once tests whether the file is held elsewhere; only
            ' an IOException marks it as open, other exceptions reach the caller, and a file that
            ' does not exist is created by OpenWrite and reported as not open.
            fileinstreamABIERTO = File.OpenWrite(nombrefichero)
            fileinstreamABIERTO.Close()
        Catch eABIERTO As IOException
            fichabierto = True
        End Try
        comprobar_fichero_abierto = fichabierto

    End Function

End Module
