''' <summary>
''' Loads coordinate-system definitions into shared tables and turns geographic coordinates into
''' projected ones. Definitions come from a pipe-separated text table and, when present, a
''' fixed-record file of added entries that is appended after it. The country, projection and datum
''' lists shown in combo boxes or arrays are drawn from those rows, and a selected row later fills
''' the module's transformation and projection fields. A conversion runs from geodetic to geocentric
''' on the global ellipsoid, shifts by the row's datum method, converts back to geodetic on the
''' local ellipsoid and then projects with Transverse Mercator or Lambert. Geoid undulation is
''' interpolated from EGM96 or EGM08 grid files, with the last four grid values cached in public
''' fields. cargar_tabla must run before the list routines, and the transformation parameters,
''' projection fields and local ellipsoid axes must be set before either calcular routine.
''' </summary>
Module Modul_geodesia
    ''' <summary>
    ''' numpaisori ends as the zero-based list index of the last country taken from the text table.
    ''' The lookups below treat a selected index at or below it as a text-table country and a higher
    ''' one as an added country. totmediocalgeo holds the record count read from the first record of
    ''' Geodesica2.tab.
    ''' </summary>
    Dim totmediocalgeo, numpaisori As Integer
    ''' <summary>
    ''' One row per definition, columns 1 to 38, with column 0 unused. Rows 1 to totmattablaori come
    ''' from geodesica.tab and rows after that up to totmattabla come from Geodesica2.tab. The
    ''' record mapping in cargar_tabla gives the columns: 1 country, 3 projection, 4 ellipsoid, 5
    ''' zone, 6 to 9 central latitude and longitude with their letters, 10 to 12 false northing,
    ''' false easting and scale, 16 and 17 standard parallels, 18 datum, 19 method, 20 to 33 the two
    ''' parameter sets. More than 1600 rows would overrun the array.
    ''' </summary>
    Public mattabla(1600, 38) As String
    ''' <summary>
    ''' Ellipsoid rows, 1-based: column 1 is the name, 2 the semi-major axis and 3 the semi-minor
    ''' axis, all kept as text. Text-file rows come first, then record-file rows.
    ''' </summary>
    Public mattablaelipsoides(250, 3) As String
    ''' <summary>
    ''' Filled by buscar_Pais_Proyeccion_mayoritaria with rows 1-based in combo order. Column 0
    ''' holds the list entry, columns 1 and 2 the first and last mattabla row of that country as Str
    ''' text, and column 3 the projection chosen for it.
    ''' </summary>
    Dim tablaPais_Proyeccion(1000, 3) As String
    Public mat_listaPaises(300) As String
    ''' <summary>
    ''' Holds at most five projections, indexes 0 to 4. actualizar_ListaProyecciones writes into
    ''' this module array rather than into its own array parameter.
    ''' </summary>
    Public mat_listaProyecciones(4) As String
    Public mat_listaDatums(120) As String
    ''' <summary>
    ''' When True, actualizar_Pais selects the last list entry instead of the first and then resets
    ''' the flag.
    ''' </summary>
    Dim nuevopais, CalOndulacionFets As Boolean
    ''' <summary>
    ''' TipoUso passes the editing mode to the edit dialog and back. TipoGeoide must read 'ninguno',
    ''' 'EGM96' or 'EGM08', the spellings that every geoid test here compares against.
    ''' </summary>
    Public TipoUso, Hemi11, NombrePais, TipoGeoide As String
    ''' <summary>
    ''' Cache of the last grid cell read by calcul_ondulacio: its two column numbers, its two row
    ''' numbers and the four undulations at its corners. For a latitude from -90 to 90 and a
    ''' longitude above -360, the column and row numbers computed there are at least 1. The initial
    ''' zeros therefore never match, and the first call reads the file.
    ''' </summary>
    Public LonPant, LonP1ant, LatPant, LatP1ant, NN11ant, NN21ant, NN12ant, NN22ant As Double
    ''' <summary>
    ''' Orthometric height settled by FFtrans_Geodesicas_Geocentricas on each call. Both calcular
    ''' routines return it as Zproyec.
    ''' </summary>
    Dim Zortogeneral As Double
    Dim metodo As String
    ''' <summary>
    ''' Datum shift set by rut_halla_Metodo from columns 19 to 33: the method name, then
    ''' translations, rotations and scale for set 1 and for set 2. Set 1 is used in the 'Glo_Loc'
    ''' direction and set 2 in any other direction. The values keep their old contents when no row
    ''' matches.
    ''' </summary>
    Dim dX1, dY1, dZ1, rX1, rY1, rZ1, S1, dX2, dY2, dZ2, rX2, rY2, rZ2, S2 As Double
    ''' <summary>
    ''' True when the row being edited comes from the text table, and False for an added row or a
    ''' new country. It is set just before the edit dialog opens.
    ''' </summary>
    Public AplicaOrigen As Boolean
    ''' <summary>
    ''' posi is the mattabla row handed to the edit dialog. posi2 is that row's record number in
    ''' Geodesica2.tab, counting the header as record 1, so the first added row has posi2 = 2. Each
    ''' tot pair marks where the text rows end (the ori value) and where all rows end.
    ''' </summary>
    Public posi, posi2, totmattablaori, totmattabla, totmattablaelipsoides, totmattablaelipsoidesori As Integer
    ''' <summary>
    ''' Ellipsoid axes in metres. Each calcular routine resets the global pair to the WGS84 values
    ''' at its start. The local pair must already hold the selected datum's axes, because every
    ''' 'local' step reads it.
    ''' </summary>
    Public facElipALocal, facElipBLocal, facElipAGlobal, facElipBGlobal As Double
    ''' <summary>
    ''' Hemisphere letters of the input point. In the calcular routines, 'W' negates each nonzero
    ''' longitude part and 'S' negates each nonzero latitude part.
    ''' </summary>
    Public OrientaEW, OrientaNS As String
    ''' <summary>
    ''' Zone numbers compared in the Transverse Mercator branch. When one is 59 or 60 and the other
    ''' is 1 or 2, the longitude difference is taken across the 180º meridian. Huso1 also gives the
    ''' zone for the UTM inverse in calcular_ProyectadasLoc.
    ''' </summary>
    Public usocen, Huso1 As Integer
    ''' <summary>
    ''' The first letter of each sets an output sign in Transverse Mercator: 'S' negates Y, and 'O'
    ''' or 'W' negates X.
    ''' </summary>
    Public LatitudPositiva, LongitudPositiva As String
    ''' <summary>
    ''' Read by both calcular routines. These combine each angle as ((s / 60) + m) / 60 + d, so
    ''' every nonzero degree, minute and second part must carry the angle's sign.
    ''' </summary>
    Public latcentragrad, latcentramin, latcentraseg, loncentragrad, loncentramin, loncentraseg, falsonorte, falsoeste, factorescala As Double
    Public paralelo1grad, paralelo1min, paralelo1seg, paralelo2grad, paralelo2min, paralelo2seg As Double
    ''' <summary>
    ''' Projection name matched by exact string in FFtrans_Geodesicas_Proyectadas: 'Transversal
    ''' Mercator', 'Lambert (1SP)' or 'Lambert (2SP)'. Any other value leaves that routine's outputs
    ''' untouched.
    ''' </summary>
    Public tipoproyectadas As String
    ''' <summary>
    ''' Rebuilds mattabla with the text rows first, numbered from 1, and the optional record file
    ''' appended after them. Both counts are left in totmattablaori and totmattabla, and every
    ''' lookup below relies on them. geodesica.tab must exist in the project's Geoides folder, or
    ''' FileOpen throws. Rows left over from a longer earlier load are not cleared, but they fall
    ''' outside the new counts.
    ''' </summary>
    Public Sub cargar_tabla()
        Dim RegGeo As New regisCalGeo()
        Dim campos(38) As String
        Dim coma As String
        Dim i, j, conta_linea, posicoma, punterolinea As Integer
        Dim linea As String
        Dim longlinea, posi2, dato_linea, largoreg, conta_reghoy As Integer
        Dim numarchivo As Integer
        numarchivo = FreeFile()
        FileOpen(numarchivo, oProyecto.direccionbase & "\Geoides\" & "geodesica.tab", OpenMode.Input)
        conta_linea = 0
        posicoma = 0
        punterolinea = 0
        Do While Not EOF(numarchivo)
            linea = LineInput(numarchivo)
            conta_linea = conta_linea + 1
            If conta_linea = 1 Then
            Else
                ' Blank lines take no row, so punterolinea counts only data lines.
                If Trim(linea) = "" Then
                    GoTo siguiente_linea
                End If
                longlinea = Len(linea)
                i = 1
                ' posi2 starts at -1, so the first field lands in campos(0), which is never
                ' copied. A line 'x|A|B' therefore stores A in column 1 and B in column 2. The
                ' ellipsoid loader starts at 0 instead and keeps its first field.
                posi2 = -1
                Dim XX As String = ""
                ' Character scanner: a pipe only advances i, and any other character starts a
                ' field that the inner loop fills up to the next pipe or the line end. Two pipes
                ' in a row therefore open no empty field, and the later fields move one column
                ' left.
                Do
                    coma = Mid(linea, i, 1)
                    dato_linea = Asc(coma)
                    ' An eight-character line is dropped as soon as the scan meets a tab at a
                    ' field start.
                    If longlinea = 8 And dato_linea = 9 Then
                        GoTo siguiente_linea
                    End If
                    If coma = "|" Then
                        i = i + 1
                        If i <= longlinea Then
                            GoTo salir
                        End If
                    Else
                        ' A new field starts here. Its text is built in XX and written into
                        ' campos(posi2) after each character, so the slot always holds the part of
                        ' the field read so far.
                        posi2 = posi2 + 1
                        Do
                            coma = Mid(linea, i, 1)
                            dato_linea = Asc(coma)
                            ' Tabs inside a field become spaces. The Trim at storage removes those
                            ' at the ends.
                            If dato_linea = 9 Then
                                coma = " "
                            End If
                            ' The pipe is left unconsumed and XX is cleared. The outer loop then
                            ' sees the pipe and steps past it.
                            If coma = "|" Then
                                XX = ""
                                GoTo salir
                            End If
                            XX = XX + coma
                            campos(posi2) = XX

                            i = i + 1
                            ' The field continues while characters remain. At the line end the
                            ' inner loop ends, and the outer loop ends with it.
                            If i <= longlinea Then
                                GoTo salir1
                            End If
                            Exit Do
salir1:
                        Loop
                    End If
salir:
                Loop While i <= longlinea
                ' Fields 1 to 36 pass through rutpunto before they are stored. Columns 37 and 38
                ' do not.
                For j = 1 To 36
                    rutpunto(campos(j))
                Next
                ' Each data line takes the next row. With more than 1600 data lines the array
                ' index overruns.
                punterolinea = punterolinea + 1
                For j = 1 To 38
                    mattabla(punterolinea, j) = Trim(campos(j))
                Next
                ' Clearing columns 1 to 38 keeps a line with fewer fields from inheriting the
                ' values of the line before.
                For j = 1 To 38
                    campos(j) = ""
                Next
            End If
siguiente_linea:
        Loop
        FileClose(numarchivo)
        ' The text rows end here. Record rows, if any, follow from totmattablaori + 1.
        totmattablaori = punterolinea

        Dim direccionfilebase As String
        ' Dir returns an empty string when the file is absent, and then only the text rows are
        ' loaded.
        direccionfilebase = Dir(oProyecto.direccionbase & "\Geoides\Geodesica2.tab")
        If direccionfilebase <> "" Then
            ' The record length comes from the fixed widths of regisCalGeo, so the file must use
            ' exactly that layout.
            largoreg = Len(RegGeo)
            numarchivo = FreeFile()
            FileOpen(numarchivo, oProyecto.direccionbase & "\Geoides\Geodesica2.tab", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, largoreg)
            'leemos el registro cero
            FileGet(numarchivo, RegGeo, 1)
            'tamaño en registros del archivo a leer
            totmediocalgeo = Val(RegGeo.cgPais)
            ' Record 1 carries the total record count as text in cgPais, and records 2 up to that
            ' count hold data. A count of 5 appends four rows, and a count below 2 appends none.
            For conta_reghoy = 2 To totmediocalgeo
                FileGet(numarchivo, RegGeo, conta_reghoy)
                punterolinea = punterolinea + 1
                ' Fields are copied by position to columns 1 to 38 and trimmed of the padding that
                ' fixed-length strings carry. This order defines what each mattabla column means.
                mattabla(punterolinea, 1) = Trim(RegGeo.cgPais)
                mattabla(punterolinea, 2) = Trim(RegGeo.cgLocalizacion)
                mattabla(punterolinea, 3) = Trim(RegGeo.cgProyeccion)
                mattabla(punterolinea, 4) = Trim(RegGeo.cgElipsoide)
                mattabla(punterolinea, 5) = Trim(RegGeo.cgZona)
                mattabla(punterolinea, 6) = Trim(RegGeo.cgLatCentral)
                mattabla(punterolinea, 7) = Trim(RegGeo.cgHemisferio)
                mattabla(punterolinea, 8) = Trim(RegGeo.cgLonCentral)
                mattabla(punterolinea, 9) = Trim(RegGeo.cgLongitud)
                mattabla(punterolinea, 10) = Trim(RegGeo.cgFalsoNorte)
                mattabla(punterolinea, 11) = Trim(RegGeo.cgFalsoEste)
                mattabla(punterolinea, 12) = Trim(RegGeo.cgFacEscala)
                mattabla(punterolinea, 13) = Trim(RegGeo.cgLatPositiva)
                mattabla(punterolinea, 14) = Trim(RegGeo.cgLonPositiva)
                mattabla(punterolinea, 15) = Trim(RegGeo.cgDirecAcimut)
                mattabla(punterolinea, 16) = Trim(RegGeo.cgParalelo1)
                mattabla(punterolinea, 17) = Trim(RegGeo.cgParalelo2)
                mattabla(punterolinea, 18) = Trim(RegGeo.cgDDatum)
                mattabla(punterolinea, 19) = Trim(RegGeo.cgMetodo)
                mattabla(punterolinea, 20) = Trim(RegGeo.cgXdeWGS84)
                mattabla(punterolinea, 21) = Trim(RegGeo.cgYdeWGS84)
                mattabla(punterolinea, 22) = Trim(RegGeo.cgZdeWGS84)
                mattabla(punterolinea, 23) = Trim(RegGeo.cgRotXdeWGS84)
                mattabla(punterolinea, 24) = Trim(RegGeo.cgRotYdeWGS84)
                mattabla(punterolinea, 25) = Trim(RegGeo.cgRotZdeWGS84)
                mattabla(punterolinea, 26) = Trim(RegGeo.cgSdeWGS84)
                mattabla(punterolinea, 27) = Trim(RegGeo.cgXaWGS84)
                mattabla(punterolinea, 28) = Trim(RegGeo.cgYaWGS84)
                mattabla(punterolinea, 29) = Trim(RegGeo.cgZaWGS84)
                mattabla(punterolinea, 30) = Trim(RegGeo.cgRotXaWGS84)
                mattabla(punterolinea, 31) = Trim(RegGeo.cgRotYaWGS84)
                mattabla(punterolinea, 32) = Trim(RegGeo.cgRotZaWGS84)
                mattabla(punterolinea, 33) = Trim(RegGeo.cgSaWGS84)
                mattabla(punterolinea, 34) = Trim(RegGeo.cgGeoide1)
                mattabla(punterolinea, 35) = Trim(RegGeo.cgGeoide2)
                mattabla(punterolinea, 36) = Trim(RegGeo.cgGeoide3)
                mattabla(punterolinea, 37) = Trim(RegGeo.cgUTM)
                mattabla(punterolinea, 38) = Trim(RegGeo.cgHUSO)
            Next
            'cerramos el archivo
            FileClose(numarchivo)
        End If
        ' totmattabla counts all rows. When no record file exists, it equals totmattablaori.
        totmattabla = punterolinea
    End Sub
    ''' <summary>
    ''' Does the same two-source load as cargar_tabla, but for ellipsoids. Each row keeps the name,
    ''' the semi-major axis and the semi-minor axis in mattablaelipsoides, and the counts go to
    ''' totmattablaelipsoidesori and totmattablaelipsoides.
    ''' </summary>
    Public Sub cargar_tabla_elipsoides()
        Dim RegGeo As New regisElipsoide()
        Dim campos(20) As String
        Dim coma As String
        Dim i, j, conta_linea, posicoma, punterolinea As Integer
        Dim linea As String
        Dim longlinea, posi2, dato_linea, largoreg, conta_reghoy As Integer
        Dim totelipsoides As Integer
        Dim numarchivo As Integer
        numarchivo = FreeFile()
        FileOpen(numarchivo, oProyecto.direccionbase & "\Geoides\" & "elipsoide.tab", OpenMode.Input)
        conta_linea = 0
        posicoma = 0
        punterolinea = 0
        Do While Not EOF(numarchivo)
            linea = LineInput(numarchivo)
            conta_linea = conta_linea + 1
            If conta_linea = 1 Then
            Else
                If Trim(linea) = "" Then
                    GoTo siguiente_linea
                End If
                longlinea = Len(linea)
                i = 1
                ' posi2 starts at 0 here, so the first field goes to slot 1. A line 'Name|a|b'
                ' stores the name, a and b in columns 1 to 3.
                posi2 = 0
                Dim XX As String = ""
                Do
                    coma = Mid(linea, i, 1)
                    dato_linea = Asc(coma)
                    If longlinea = 8 And dato_linea = 9 Then
                        GoTo siguiente_linea
                    End If
                    If coma = "|" Then
                        i = i + 1
                        If i <= longlinea Then
                            GoTo salir
                        End If
                    Else
                        posi2 = posi2 + 1
                        Do
                            coma = Mid(linea, i, 1)
                            dato_linea = Asc(coma)
                            If dato_linea = 9 Then
                                coma = " "
                            End If
                            If coma = "|" Then
                                XX = ""
                                GoTo salir
                            End If
                            XX = XX + coma
                            campos(posi2) = XX
                            i = i + 1
                            If i <= longlinea Then
                                GoTo salir1
                            End If
                            Exit Do
salir1:
                        Loop
                    End If
salir:
                Loop While i <= longlinea

                ' Fields 1 to 10 pass through rutpunto, but only the first three are stored.
                For j = 1 To 10
                    rutpunto(campos(j))
                Next
                punterolinea = punterolinea + 1
                mattablaelipsoides(punterolinea, 1) = Trim(campos(1))
                mattablaelipsoides(punterolinea, 2) = Trim(campos(2))
                mattablaelipsoides(punterolinea, 3) = Trim(campos(3))
                ' Clearing the kept slots stops a line with fewer fields from reusing values of
                ' the previous one.
                campos(1) = ""
                campos(2) = ""
                campos(3) = ""
                campos(4) = ""
                campos(5) = ""
                campos(6) = ""
            End If
siguiente_linea:
        Loop
        FileClose(numarchivo)
        ' Ellipsoid text rows end here. Record rows are appended after them.
        totmattablaelipsoidesori = punterolinea

        Dim direccionfilebase As String
        direccionfilebase = Dir(oProyecto.direccionbase & "\Geoides\Elipsoide2.tab")
        If direccionfilebase <> "" Then
            largoreg = Len(RegGeo)
            numarchivo = FreeFile()
            FileOpen(numarchivo, oProyecto.direccionbase & "\Geoides\Elipsoide2.tab", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, largoreg)
            'leemos el registro cero
            FileGet(numarchivo, RegGeo, 1)
            'tamaño en registros del archivo a leer
            totelipsoides = Val(RegGeo.ecgElipsoide)
            ' Record 1 holds the total record count in its name field, and data sits in records 2
            ' up to that count.
            For conta_reghoy = 2 To totelipsoides
                FileGet(numarchivo, RegGeo, conta_reghoy)
                punterolinea = punterolinea + 1
                mattablaelipsoides(punterolinea, 1) = Trim(RegGeo.ecgElipsoide)
                mattablaelipsoides(punterolinea, 2) = Trim(RegGeo.ecgA)
                mattablaelipsoides(punterolinea, 3) = Trim(RegGeo.ecgB)
            Next
            'cerramos el archivo
            FileClose(numarchivo)
        End If
        totmattablaelipsoides = punterolinea
    End Sub
    ''' <summary>
    ''' Fills the country combo with the text-table names in table order, then a dashed separator if
    ''' added rows exist, then the added names. A text name is skipped only when it equals the name
    ''' on the row just before it, so names A, A, B, A give A, B, A. numpaisori ends as the index of
    ''' the last text name, the separator sits at numpaisori + 1, and added names start at
    ''' numpaisori + 2.
    ''' </summary>
    Public Sub actualizar_Pais(ByRef ComboPais As ComboBox)
        Dim i, j As Integer
        Dim palabra, palabra1 As String
        numpaisori = 0
        ComboPais.Items.Clear()
        ' Row 1 is added unconditionally as list index 0, which is why numpaisori starts at 0
        ' rather than counting it.
        palabra = Trim(mattabla(1, 1))
        ComboPais.Items.Add(palabra)
        palabra1 = palabra
        For i = 2 To totmattablaori
            palabra = Trim(mattabla(i, 1))
            If palabra <> palabra1 Then
                numpaisori = numpaisori + 1
                ComboPais.Items.Add(palabra)
                palabra1 = palabra
            End If
        Next
        If totmattabla > totmattablaori Then
            ComboPais.Items.Add("-----------------------------------------------------------------")
        End If
        ' Each added name is checked against every earlier added row, not just the previous one,
        ' so it appears once even when its rows are scattered.
        For i = totmattablaori + 1 To totmattabla
            palabra = Trim(mattabla(i, 1))
            For j = totmattablaori + 1 To i - 1
                If palabra = Trim(mattabla(j, 1)) Then GoTo salir
            Next
            ComboPais.Items.Add(palabra)
salir:
        Next

        ' Normally the first country is selected. Once nuevopais has been set, the last entry is
        ' chosen and the flag is cleared.
        If nuevopais = False Then
            ComboPais.SelectedIndex = 0
        Else
            nuevopais = False
            ComboPais.SelectedIndex = ComboPais.Items.Count - 1
        End If
    End Sub
    ''' <summary>
    ''' Array form of actualizar_Pais. Entries start at index 0, and totlistaPaises returns the last
    ''' used index, not a count. With two text names and one added name it returns 3: names at 0 and
    ''' 1, the separator at 2 and the added name at 3. The array parameter hides the module field of
    ''' the same name.
    ''' </summary>
    Public Sub actualizar_ListaPaises(ByRef mat_listaPaises As Array, ByRef totlistaPaises As Integer)
        Dim i, j As Integer
        Dim palabra, palabra1 As String
        numpaisori = 0
        palabra = Trim(mattabla(1, 1))
        mat_listaPaises(numpaisori) = palabra
        palabra1 = palabra
        For i = 2 To totmattablaori
            palabra = Trim(mattabla(i, 1))
            If palabra <> palabra1 Then
                numpaisori = numpaisori + 1
                mat_listaPaises(numpaisori) = palabra
                palabra1 = palabra
            End If
        Next
        totlistaPaises = numpaisori
        If totmattabla > totmattablaori Then
            totlistaPaises = totlistaPaises + 1
            mat_listaPaises(totlistaPaises) = "---------------------------"
        End If
        For i = totmattablaori + 1 To totmattabla
            palabra = Trim(mattabla(i, 1))
            For j = totmattablaori + 1 To i - 1
                If palabra = Trim(mattabla(j, 1)) Then GoTo salir
            Next
            totlistaPaises = totlistaPaises + 1
            mat_listaPaises(totlistaPaises) = palabra
salir:
        Next
    End Sub
    ''' <summary>
    ''' Copies the combo entries into tablaPais_Proyeccion. For each entry it then finds the first
    ''' contiguous block of mattabla rows with that exact name and counts how often each of the
    ''' three projections occurs there. The chosen projection goes to column 3 and is read back by
    ''' actualizar_Proyeccion_masusada.
    ''' </summary>
    Public Sub buscar_Pais_Proyeccion_mayoritaria(ByRef ComboPais As ComboBox)
        Dim i, j, w As Integer
        Dim numproyecciones(2) As Integer
        Dim indiceini, indicefin As Integer
        Dim palabraPais, palabraproyec As String
        w = 0
        For i = 0 To ComboPais.Items.Count - 1
            palabraPais = CStr(ComboPais.Items(i))
            w = w + 1
            tablaPais_Proyeccion(w, 0) = palabraPais
        Next
        For i = 1 To w
            palabraPais = tablaPais_Proyeccion(i, 0)
            numproyecciones(0) = 0
            numproyecciones(1) = 0
            numproyecciones(2) = 0
            indiceini = 0
            indicefin = 0
            ' The scan stops at the first row after the block, so a country whose rows are split
            ' has only its first block counted.
            For j = 1 To totmattabla
                If indiceini = 0 And mattabla(j, 1) = palabraPais Then
                    indiceini = j
                ElseIf indiceini <> 0 And mattabla(j, 1) <> palabraPais Then
                    indicefin = j - 1
                    tablaPais_Proyeccion(i, 1) = Str(indiceini)
                    tablaPais_Proyeccion(i, 2) = Str(indicefin)
                    Exit For
                ElseIf indiceini <> 0 And j = totmattabla Then
                    indicefin = totmattabla
                    tablaPais_Proyeccion(i, 1) = Str(indiceini)
                    tablaPais_Proyeccion(i, 2) = Str(indicefin)
                    Exit For
                End If
            Next
        Next
        For i = 1 To w
            ' Val reads back the Str text, which carries a leading space in place of a sign.
            indiceini = Val(tablaPais_Proyeccion(i, 1))
            indicefin = Val(tablaPais_Proyeccion(i, 2))
            numproyecciones(0) = 0
            numproyecciones(1) = 0
            numproyecciones(2) = 0
            For j = indiceini To indicefin
                palabraproyec = Trim(mattabla(j, 3))
                If palabraproyec = "Transversal Mercator" Then numproyecciones(0) = numproyecciones(0) + 1
                If palabraproyec = "Lambert (1SP)" Then numproyecciones(1) = numproyecciones(1) + 1
                If palabraproyec = "Lambert (2SP)" Then numproyecciones(2) = numproyecciones(2) + 1
            Next
            ' Ties favour Transverse Mercator, then Lambert (1SP). Counts 2, 2, 0 pick Transverse
            ' Mercator, and counts 0, 1, 1 pick Lambert (1SP). With all counts 0 the first test
            ' passes, so Transverse Mercator is the default.
            If numproyecciones(0) >= numproyecciones(1) And numproyecciones(0) >= numproyecciones(2) Then
                tablaPais_Proyeccion(i, 3) = "Transversal Mercator"
            ElseIf numproyecciones(1) > numproyecciones(0) And numproyecciones(1) >= numproyecciones(2) Then
                tablaPais_Proyeccion(i, 3) = "Lambert (1SP)"
            ElseIf numproyecciones(2) > numproyecciones(0) And numproyecciones(2) >= numproyecciones(1) Then
                tablaPais_Proyeccion(i, 3) = "Lambert (2SP)"
            End If
        Next

    End Sub
    ''' <summary>
    ''' Sets the projection text of the configuration form to the projection stored for the selected
    ''' entry, and the last matching row wins. buscar_Pais_Proyeccion_mayoritaria must have run on
    ''' the same combo contents, because rows here are walked by list position from 1 to Count.
    ''' </summary>
    Public Sub actualizar_Proyeccion_masusada(ByVal paisselec As String)
        Dim i As Integer
        For i = 1 To Form_configGeodesia.ComboPais.Items.Count
            If paisselec = tablaPais_Proyeccion(i, 0) Then
                Form_configGeodesia.ComboProyec.Text = tablaPais_Proyeccion(i, 3)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Lists the distinct projections of one country in the order their rows first appear. Only
    ''' rows from the part of mattabla that the selected combo index belongs to are used. Empty
    ''' projection fields are left out.
    ''' </summary>
    Public Sub actualizar_Proyeccion(ByVal paisselec As String, ByRef ComboPais As ComboBox, ByRef ComboProyec As ComboBox)
        Dim i, j, posi5ini, posi5fin As Integer
        Dim palabra, palabra1 As String
        ' An index at or below numpaisori means a text-table country. Anything above, including
        ' the separator, searches only the added rows.
        If ComboPais.SelectedIndex <= numpaisori Then
            posi5ini = 1
            posi5fin = totmattablaori
        Else
            posi5ini = totmattablaori + 1
            posi5fin = totmattabla
        End If

        ComboProyec.Items.Clear()
        ' The first matching row seeds the list, so its projection becomes item 0 and the default
        ' selection.
        For i = posi5ini To posi5fin
            palabra = Trim(mattabla(i, 1))
            palabra1 = Trim(mattabla(i, 3))
            If palabra = paisselec Then
                If Trim(palabra1) <> "" Then ComboProyec.Items.Add(palabra1)
                Exit For
            End If
        Next
        For i = posi5ini To posi5fin
            palabra = Trim(mattabla(i, 1))
            palabra1 = Trim(mattabla(i, 3))
            If palabra = paisselec Then
                ' A linear duplicate check against the items already in the combo.
                For j = 0 To ComboProyec.Items.Count - 1
                    If palabra1 = ComboProyec.Items(j) Then
                        GoTo salir_ProyecExistente
                    End If
                Next
                If Trim(palabra1) <> "" Then ComboProyec.Items.Add(palabra1)
            End If
salir_ProyecExistente:
        Next
        If ComboProyec.Items.Count <> 0 Then ComboProyec.SelectedIndex = 0
        ' Editing is offered only while the country has fewer than three projections. The button
        ' image is fetched from the project's resources by name.
        If ComboProyec.Items.Count < 3 Then
            Form_configGeodesia.EditProyec.Enabled = True
            Form_configGeodesia.EditProyec.BackgroundImage = My.Resources.ResourceManager.GetObject("llapis_OK-OEM")
        Else
            Form_configGeodesia.EditProyec.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Array form of actualizar_Proyeccion, writing into the module array mat_listaProyecciones.
    ''' Index 0 gets the projection of the country's first row, and later distinct projections go to
    ''' 1, 2 and so on. geo_pais takes the role of the selected combo index when choosing text or
    ''' added rows. A sixth distinct projection would overrun the five slots.
    ''' </summary>
    Public Sub actualizar_ListaProyecciones(ByRef mat_listaPaises As Array, ByVal paisselec As String, ByVal geo_pais As Integer)
        Dim i, j, cont_proye, posi5ini, posi5fin As Integer
        Dim palabra, palabra1 As String
        cont_proye = 0
        If geo_pais <= numpaisori Then
            posi5ini = 1
            posi5fin = totmattablaori
        Else
            posi5ini = totmattablaori + 1
            posi5fin = totmattabla
        End If
        For i = posi5ini To posi5fin
            palabra = Trim(mattabla(i, 1))
            palabra1 = Trim(mattabla(i, 3))
            If palabra = paisselec Then
                If Trim(palabra1) <> "" Then mat_listaProyecciones(0) = palabra1
                Exit For
            End If
        Next
        For i = posi5ini To posi5fin
            palabra = Trim(mattabla(i, 1))
            palabra1 = Trim(mattabla(i, 3))
            If palabra = paisselec Then
                ' The check covers indexes 0 to cont_proye, so the first projection, already at 0,
                ' is not added again.
                For j = 0 To cont_proye
                    If palabra1 = mat_listaProyecciones(j) Then
                        GoTo salir_ProyecExistente
                    End If
                Next
                If Trim(palabra1) <> "" Then
                    cont_proye = cont_proye + 1
                    mat_listaProyecciones(cont_proye) = palabra1
                End If
            End If
salir_ProyecExistente:
        Next
    End Sub
    ''' <summary>
    ''' Lists the distinct zone/datum keys for one country and projection. A key is column 5 and
    ''' column 18 joined by a slash, so fields 'A' and 'B' give 'A/B'. This same key is what
    ''' actualizar_valor_elipsoide, rut_halla_Metodo, busca_LongitudCentral and
    ''' rut_buscardatos_proyectada expect as their datum argument.
    ''' </summary>
    Public Sub actualizar_Datum(ByVal paisselec As String, ByVal proyecselec As String, ByRef ComboPais As ComboBox, ByRef ComboDatum As ComboBox)
        Dim i, j, posi7ini, posi7fin As Integer
        Dim palabra1, palabra2, palabraiguala As String


        ' An empty country returns before the combo is cleared, so its old items stay.
        If Trim(paisselec) = "" Then Exit Sub
        If ComboPais.SelectedIndex <= numpaisori Then
            posi7ini = 1
            posi7fin = totmattablaori
        Else
            posi7ini = totmattablaori + 1
            posi7fin = totmattabla
        End If

        ComboDatum.Items.Clear()
        ' The first matching row becomes item 0, the default selection.
        For i = posi7ini To posi7fin
            palabra1 = Trim(mattabla(i, 1))
            palabra2 = Trim(mattabla(i, 3))
            palabraiguala = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18))
            If palabra1 = paisselec And palabra2 = proyecselec Then
                ComboDatum.Items.Add(palabraiguala)
                Exit For
            End If
        Next
        For i = posi7ini To posi7fin
            palabra1 = Trim(mattabla(i, 1))
            palabra2 = Trim(mattabla(i, 3))
            palabraiguala = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18))
            If palabra1 = paisselec And palabra2 = proyecselec Then
                ' Skips keys that are already in the combo, so each key is listed once.
                For j = 0 To ComboDatum.Items.Count - 1
                    If palabraiguala = ComboDatum.Items(j) Then
                        GoTo salir_DatumExistente
                    End If
                Next
                ComboDatum.Items.Add(palabraiguala)
salir_DatumExistente:
            End If
        Next
        If ComboDatum.Items.Count <> 0 Then ComboDatum.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Array form of actualizar_Datum. Index 0 holds the first key, and cont_datum counts the extra
    ''' distinct keys written after it. geo_pais picks text or added rows as the combo index does.
    ''' No count is returned to the caller.
    ''' </summary>
    Public Sub actualizar_ListaDatums(ByRef mat_listaDatums As Array, ByVal paisselec As String, ByVal proyecselec As String, ByVal geo_pais As Integer)
        Dim i, j, cont_datum, posi7ini, posi7fin As Integer
        Dim palabra1, palabra2, palabraiguala As String
        cont_datum = 0
        If Trim(paisselec) = "" Then Exit Sub
        If geo_pais <= numpaisori Then
            posi7ini = 1
            posi7fin = totmattablaori
        Else
            posi7ini = totmattablaori + 1
            posi7fin = totmattabla
        End If
        For i = posi7ini To posi7fin
            palabra1 = Trim(mattabla(i, 1))
            palabra2 = Trim(mattabla(i, 3))
            palabraiguala = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18))
            If palabra1 = paisselec And palabra2 = proyecselec Then
                mat_listaDatums(0) = palabraiguala
                Exit For
            End If
        Next
        For i = posi7ini To posi7fin
            palabra1 = Trim(mattabla(i, 1))
            palabra2 = Trim(mattabla(i, 3))
            palabraiguala = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18))
            If palabra1 = paisselec And palabra2 = proyecselec Then
                For j = 0 To cont_datum
                    If palabraiguala = mat_listaDatums(j) Then
                        GoTo salir_DatumExistente
                    End If
                Next
                cont_datum = cont_datum + 1
                mat_listaDatums(cont_datum) = palabraiguala
salir_DatumExistente:
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fixed geoid choices whose texts match the TipoGeoide comparisons. The project's geo_Geoide
    ''' value is used directly as the index: 0 is none, 1 is EGM96 and 2 is EGM08. A value outside
    ''' -1 to 2 makes the ComboBox throw.
    ''' </summary>
    Public Sub actualizar_Geoide(ByRef ComboGeoide As ComboBox)
        ComboGeoide.Items.Clear()
        ComboGeoide.Items.Add("ninguno")
        ComboGeoide.Items.Add("EGM96")
        ComboGeoide.Items.Add("EGM08")
        ComboGeoide.SelectedIndex = oProyecto.geo_Geoide
    End Sub
    ''' <summary>
    ''' Finds the first row, across text and added rows, whose country, projection and zone/datum
    ''' key all match, and returns its column 4 ellipsoid name. ElipsoPais keeps its value when
    ''' nothing matches.
    ''' </summary>
    Public Sub actualizar_valor_elipsoide(ByVal paisselec As String, ByVal proyecselec As String, ByVal datumselec As String, ByRef ElipsoPais As String)
        Dim i As Integer
        Dim palabra0, palabra1, palabradatum As String
        For i = 1 To totmattabla
            palabra0 = Trim(mattabla(i, 1))
            palabra1 = Trim(mattabla(i, 3))
            palabradatum = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18))
            If palabra0 = paisselec And palabra1 = proyecselec And palabradatum = datumselec Then
                ElipsoPais = Trim(mattabla(i, 4))
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Asks for a new country name and opens a new instance of the edit dialog in 'creandopais'
    ''' mode. Afterwards it rebuilds the country combo from mattabla and selects its last entry.
    ''' </summary>
    Public Sub Creacion_de_Pais()
        Dim i As Integer
        Dim FormSelec_1 As New FormSelec_1
        Dim frmEditCalGeo As New FormEditCalGeo
        FormSelec_1.cabeceraForm = "Incorporación."
        FormSelec_1.rotuloForm = "Nombre de la Región/Pais a incorporar:"
        FormSelec_1.txtpasswordForm = False
        FormSelec_1.ShowDialog()
        ' An empty answer ends here with nothing changed.
        If FormSelec_1.txtrespuestaForm = "" Then Exit Sub
        NombrePais = FormSelec_1.txtrespuestaForm
        ' The duplicate check ignores case and compares only against added rows, so a name that
        ' exists only in the text table is accepted.
        For i = totmattablaori + 1 To totmattabla
            If Trim(UCase(mattabla(i, 1))) = Trim(UCase(NombrePais)) Then
                MsgBox("Esta Región/Pais ya existe.", MsgBoxStyle.Exclamation, "Atención")
                Exit Sub
            End If
        Next
        ' AplicaOrigen False marks the entry as not coming from the text table.
        TipoUso = "creandopais"
        AplicaOrigen = False
        ' This is a fresh instance of the form, whereas Editor_de_Proyeccion shows the form's
        ' default instance.
        frmEditCalGeo.ShowDialog()
        With Form_configGeodesia
            actualizar_Pais(.ComboPais)
        End With
        Form_configGeodesia.ComboPais.SelectedIndex = Form_configGeodesia.ComboPais.Items.Count - 1
    End Sub
    ''' <summary>
    ''' Opens the edit dialog on the row that matches the country, projection and zone/datum texts
    ''' selected on the configuration form. Text-table countries open with AplicaOrigen True, and
    ''' nothing is rebuilt afterwards. Added countries open with AplicaOrigen False and posi2 set,
    ''' and the country list is rebuilt afterwards. The separator entry at numpaisori + 1 matches
    ''' neither branch and does nothing.
    ''' </summary>
    Public Sub Editor_de_Proyeccion()
        Dim i As Integer
        Dim palabra1, palabra2, palabraiguala As String
        Dim palabra4mod, palabra3mod As String
        Dim longpalabra3mod, longpalabra2mod As Integer
        Dim indicelista As Integer
        ' The index is kept so the same entry can be reselected after the list is rebuilt.
        indicelista = Form_configGeodesia.ComboPais.SelectedIndex
        If Form_configGeodesia.ComboPais.SelectedIndex <= numpaisori Then
            ' Although the country is a text one, all rows are scanned, and the first full match
            ' wins.
            For i = 1 To totmattabla
                palabra1 = Trim(mattabla(i, 1))
                palabra2 = Trim(mattabla(i, 3))
                palabraiguala = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18))
                If Trim(palabra1) = Trim(Form_configGeodesia.ComboPais.Text) And Trim(palabra2) = Trim(Form_configGeodesia.ComboProyec.Text) And Trim(palabraiguala) = Trim(Form_configGeodesia.ComboDatum.Text) Then
                    posi = i
                    AplicaOrigen = True
                    TipoUso = ""
                    FormEditCalGeo.ShowDialog()
                    Exit Sub
                End If
            Next
        End If


        ' Added countries start at numpaisori + 2, after the separator.
        If Form_configGeodesia.ComboPais.SelectedIndex > numpaisori + 1 Then
            For i = totmattablaori + 1 To totmattabla
                palabra1 = Trim(mattabla(i, 1))
                palabra2 = Trim(mattabla(i, 3))
                palabraiguala = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18))
                palabra4mod = Trim(palabraiguala)
                ' Both datum keys pass through rutquitaTAB and limpiar_cadena before they are
                ' compared. This comparison therefore ignores whatever those routines remove,
                ' while the other lookups compare keys exactly as stored.
                rutquitaTAB(palabra4mod)
                palabra3mod = Trim(Form_configGeodesia.ComboDatum.Text)
                rutquitaTAB(palabra3mod)
                If Trim(palabra1) = Trim(Form_configGeodesia.ComboPais.Text) Then
                    If Trim(palabra2) = Trim(Form_configGeodesia.ComboProyec.Text) Then
                        limpiar_cadena(palabra4mod)
                        longpalabra2mod = Len(palabra4mod)
                        limpiar_cadena(palabra3mod)
                        longpalabra3mod = Len(palabra3mod)
                        rutquitaTAB(palabra4mod)
                        longpalabra2mod = Len(palabra4mod)
                        rutquitaTAB(palabra3mod)
                        longpalabra3mod = Len(palabra3mod)
                        If Trim(palabra4mod) = Trim(palabra3mod) Then
                            NombrePais = Trim(palabra1)
                            posi = i
                            ' This is the row's record number in Geodesica2.tab. The first added
                            ' row is record 2, because record 1 holds the count.
                            posi2 = i - totmattablaori + 1
                            AplicaOrigen = False
                            TipoUso = ""
                            FormEditCalGeo.ShowDialog()
                            With Form_configGeodesia
                                actualizar_Pais(.ComboPais)
                            End With
                            ' The dialog may change TipoUso. For '' or 'creandopais_modifi' the
                            ' previous entry is reselected by index; otherwise the last entry is
                            ' selected.
                            If TipoUso = "" Or TipoUso = "creandopais_modifi" Then
                                Form_configGeodesia.ComboPais.SelectedIndex = indicelista
                            Else
                                Form_configGeodesia.ComboPais.SelectedIndex = Form_configGeodesia.ComboPais.Items.Count - 1
                            End If
                            Exit Sub
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Loads the datum method and both parameter sets from the row matching the country, projection
    ''' and zone/datum key. The scan does not stop at a match, so when several rows match the last
    ''' one wins. Val turns an empty field into 0, and with no match the previous values remain.
    ''' </summary>
    Public Sub rut_halla_Metodo(ByVal paisselec As String, ByVal proyecselec As String, ByVal datumselec As String)
        Dim i As Integer
        Dim palabra0, palabra1, palabradatum As String
        For i = 1 To totmattabla
            palabra0 = Trim(mattabla(i, 1))
            palabra1 = Trim(mattabla(i, 3))
            palabradatum = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18))
            If palabra0 = paisselec And palabra1 = proyecselec And palabradatum = datumselec Then
                metodo = Trim(mattabla(i, 19))
                dX1 = Val(Trim(mattabla(i, 20)))
                dY1 = Val(Trim(mattabla(i, 21)))
                dZ1 = Val(Trim(mattabla(i, 22)))
                rX1 = Val(Trim(mattabla(i, 23)))
                rY1 = Val(Trim(mattabla(i, 24)))
                rZ1 = Val(Trim(mattabla(i, 25)))
                S1 = Val(Trim(mattabla(i, 26)))
                dX2 = Val(Trim(mattabla(i, 27)))
                dY2 = Val(Trim(mattabla(i, 28)))
                dZ2 = Val(Trim(mattabla(i, 29)))
                rX2 = Val(Trim(mattabla(i, 30)))
                rY2 = Val(Trim(mattabla(i, 31)))
                rZ2 = Val(Trim(mattabla(i, 32)))
                S2 = Val(Trim(mattabla(i, 33)))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the signed central longitude in decimal degrees from the first matching row, reading
    ''' column 8 for the value and column 9 for the E/W letter. LonCen is left unchanged when no row
    ''' matches.
    ''' </summary>
    Public Sub busca_LongitudCentral(ByVal paisselec As String, ByVal proyecselec As String, ByVal datumselec As String, ByRef LonCen As Double)
        Dim j As Integer
        Dim palabra5, palabra6 As String
        Dim grado, minuto, segundo As Double
        Dim cor, barra, com As Integer
        For j = 1 To totmattabla
            Dim palabra0, palabra1, palabra2 As String
            palabra0 = Trim(mattabla(j, 1))
            palabra1 = Trim(mattabla(j, 3))
            palabra2 = Trim(mattabla(j, 5)) & "/" & Trim(mattabla(j, 18))
            If palabra0 = paisselec And palabra1 = proyecselec And palabra2 = datumselec Then
                palabra5 = Trim(mattabla(j, 8))
                palabra6 = Trim(mattabla(j, 9))
                cor = InStr(1, palabra5, "º", CompareMethod.Text)
                barra = InStr(1, palabra5, "'", CompareMethod.Text)
                com = InStr(1, palabra5, "''", CompareMethod.Text)
                ' A plain number such as 3.5 is read by Val, which always uses '.' as the decimal
                ' point. A value carrying degree or minute marks is split by
                ' rut_descomponer_grados and recombined, so 3 degrees and 30 minutes give 3.5.
                If cor = 0 And barra = 0 And com = 0 Then
                    LonCen = Val(palabra5)
                Else
                    rut_descomponer_grados(palabra5, grado, minuto, segundo)
                    LonCen = ((segundo / 60 + minuto) / 60 + grado)
                End If
                ' A west letter, 'O' or 'W', makes the result negative, turning 3.5 into -3.5.
                If palabra6 = "O" Or palabra6 = "W" Then
                    LonCen = -LonCen
                End If
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads the projection parameters of the first row whose country and zone/datum key match. The
    ''' projection itself is not part of the match; it is returned in tipoproyectadas. Results go
    ''' out through the ByRef parameters, which share their names with the module fields that the
    ''' calcular routines read, so the caller decides where they land.
    ''' </summary>
    Public Sub rut_buscardatos_proyectada(ByVal PaisSelec As String, ByVal DatumSelec As String, ByRef tipoproyectadas As String, ByRef latcentragrad As Double, ByRef latcentramin As Double, ByRef latcentraseg As Double, _
                                          ByRef loncentragrad As Double, ByRef loncentramin As Double, ByRef loncentraseg As Double, _
                                          ByRef falsonorte As Double, ByRef falsoeste As Double, ByRef factorescala As Double, _
                                          ByRef paralelo1grad As Double, ByRef paralelo1min As Double, ByRef paralelo1seg As Double, _
                                          ByRef paralelo2grad As Double, ByRef paralelo2min As Double, ByRef paralelo2seg As Double)
        Dim i As Integer
        ' These are local hemisphere letters, so the module fields OrientaEW and OrientaNS are not
        ' touched here.
        Dim OrientaEW, OrientaNS As String
        Dim latcentra, loncentra, paralelo1, paralelo2 As String
        Dim palabra3 As String
        Dim eliminar, palabra4 As String
        Dim grado, minuto, segundo As Double

        eliminar = ""
        palabra4 = ""
        For i = 1 To totmattabla
            palabra3 = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18))
            If Trim(mattabla(i, 1)) = PaisSelec And palabra3 = DatumSelec Then
                'bloque de captura de parametros para las diferentes proyecciones
                tipoproyectadas = Trim(mattabla(i, 3))
                latcentra = Trim(mattabla(i, 6))
                OrientaNS = Trim(mattabla(i, 7))
                loncentra = Trim(mattabla(i, 8))
                OrientaEW = Trim(mattabla(i, 9))
                ' Val reads the numbers, with an empty field giving 0. The text round trip ends in
                ' an implicit conversion back to Double.
                falsonorte = Trim(CStr(Val(mattabla(i, 10))))
                falsoeste = Trim(CStr(Val(mattabla(i, 11))))
                factorescala = Trim(CStr(Val(mattabla(i, 12))))
                paralelo1 = Trim(mattabla(i, 16))
                paralelo2 = Trim(mattabla(i, 17))


                ' Each nonzero part of a southern latitude is negated on its own, so the parts add
                ' up with a single sign. For example, 40º 30' S gives -40 and -30, which later
                ' combine to -40.5. Zero parts stay 0.
                rut_descomponer_grados(latcentra, grado, minuto, segundo)
                If OrientaNS = "S" And Not (grado = 0) Then
                    latcentragrad = -grado
                Else
                    latcentragrad = grado
                End If
                If OrientaNS = "S" And Not (minuto = 0) Then
                    latcentramin = -minuto
                Else
                    latcentramin = minuto
                End If
                If OrientaNS = "S" And Not (segundo = 0) Then
                    latcentraseg = -segundo
                Else
                    latcentraseg = segundo
                End If

                ' The same handling applies to longitude, with 'O' or 'W' meaning west.
                rut_descomponer_grados(loncentra, grado, minuto, segundo)
                If (OrientaEW = "O" Or OrientaEW = "W") And Not (grado = 0) Then
                    loncentragrad = -grado
                Else
                    loncentragrad = grado
                End If
                If (OrientaEW = "O" Or OrientaEW = "W") And Not (minuto = 0) Then
                    loncentramin = -minuto
                Else
                    loncentramin = minuto
                End If
                If (OrientaEW = "O" Or OrientaEW = "W") And Not (segundo = 0) Then
                    loncentraseg = -segundo
                Else
                    loncentraseg = segundo
                End If

                ' For a standard parallel, the hemisphere is the last letter of the field itself.
                ' An empty field leaves the caller's values for that parallel as they were.
                If Not Trim(paralelo1) = "" Then
                    rut_descomponer_grados(paralelo1, grado, minuto, segundo)
                    If Mid(paralelo1, Len(paralelo1), 1) = "S" Then
                        paralelo1grad = -grado
                        paralelo1min = -minuto
                        paralelo1seg = -segundo
                    Else
                        paralelo1grad = grado
                        paralelo1min = minuto
                        paralelo1seg = segundo
                    End If
                End If

                If Not Trim(paralelo2) = "" Then
                    rut_descomponer_grados(paralelo2, grado, minuto, segundo)
                    If Mid(paralelo2, Len(paralelo2), 1) = "S" Then
                        paralelo2grad = -grado
                        paralelo2min = -minuto
                        paralelo2seg = -segundo
                    Else
                        paralelo2grad = grado
                        paralelo2min = minuto
                        paralelo2seg = segundo
                    End If
                End If
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Splits a text angle into unsigned degree, minute and second numbers. A trailing N, S, E, O
    ''' or W is dropped without affecting the sign. The text 40º30'15''N gives 40, 30 and 15, while
    ''' 40º30' gives 40, 30 and 0. A bare number is read whole into degrees, and an empty string
    ''' gives zeros.
    ''' </summary>
    Private Sub rut_descomponer_grados(ByVal palabra As String, ByRef grados As Double, ByRef minutos As Double, ByRef segundos As Double)
        'grados minutos y segundos
        Dim posicion1, posicion2, posicion3, posicion4 As Integer
        Dim vgrado, vminuto, vsegundo As String
        vgrado = ""
        vminuto = ""
        vsegundo = ""
        'Busqueda correspondiente a descomponer los grados, minutos y segundos
        palabra = Trim(palabra)
        If palabra = "" Then
            grados = 0
            minutos = 0
            segundos = 0
        Else
            ' The hemisphere letter is stripped so the remaining text ends in a mark or a digit.
            If Mid(palabra, Len(palabra), 1) = "N" Or Mid(palabra, Len(palabra), 1) = "S" Or Mid(palabra, Len(palabra), 1) = "E" Or Mid(palabra, Len(palabra), 1) = "O" Or Mid(palabra, Len(palabra), 1) = "W" Then
                palabra = Trim(Mid(palabra, 1, Len(palabra) - 1))
            End If
            ' The seconds mark is two apostrophes or, failing that, a double quote. InStr finds
            ' the first apostrophe pair, which comes after the single minute apostrophe. In
            ' 40º30'15'' the marks sit at positions 3, 6 and 9, so the seconds are characters 7
            ' and 8.
            posicion1 = InStr(1, palabra, "º", CompareMethod.Text)
            posicion2 = InStr(1, palabra, "'", CompareMethod.Text)
            posicion3 = InStr(1, palabra, "''", CompareMethod.Text)
            If posicion3 = 0 Then posicion3 = InStr(1, palabra, Chr(34), CompareMethod.Text)
            posicion4 = InStr(1, palabra, ".", CompareMethod.Text)
            If Not posicion1 = 0 And Not posicion2 = 0 And Not posicion3 = 0 Then
                vgrado = Trim(Mid(palabra, 1, posicion1 - 1))
                vminuto = Trim(Mid(palabra, posicion1 + 1, posicion2 - 1 - posicion1))
                vsegundo = Trim(Mid(palabra, posicion2 + 1, posicion3 - 1 - posicion2))
            End If
            If Not posicion1 = 0 And Not posicion2 = 0 And posicion3 = 0 Then
                vgrado = Mid(palabra, 1, posicion1 - 1)
                vminuto = Mid(palabra, posicion1 + 1, posicion2 - 1 - posicion1)
            End If
            If Not posicion1 = 0 And posicion2 = 0 And posicion3 = 0 Then
                vgrado = Mid(palabra, 1, posicion1 - 1)
            End If
            ' Text with a minute mark but no degree mark matches none of these cases and gives 0,
            ' 0 and 0.
            If posicion1 = 0 And posicion2 = 0 And posicion3 = 0 Then
                vgrado = palabra
            End If
            ' Val reads leading digits and '.' only, so 30.5 gives 30.5 and any trailing text is
            ' ignored.
            grados = Val(vgrado)
            minutos = Val(vminuto)
            segundos = Val(vsegundo)
        End If
    End Sub
    ''' <summary>
    ''' Converts one point given in packed degree-minute form to projected coordinates. The steps
    ''' are: hemisphere signs from OrientaEW and OrientaNS; geocentric coordinates on the global
    ''' ellipsoid with geoid handling; the datum shift with parameter set 1; back to geodetic on the
    ''' local ellipsoid; then projection with the module's projection fields. Hproyec is the height
    ''' on the local ellipsoid, and Zproyec is the orthometric height settled in the first step.
    ''' </summary>
    Public Sub calcular_Proyectadas(ByVal longitud As Double, ByVal latitud As Double, ByVal Helip As Double, ByVal Zorto As Double, ByRef Xproyec As Double, ByRef Yproyec As Double, ByRef Hproyec As Double, ByRef Zproyec As Double, ByRef NN As Double)
        Dim lonentrada, latentrada As Double
        Dim PosNumeroLg As Integer
        Dim grado, kk, wwgrad, wwmin, wwseg As Double
        Dim longrad, longmin, lonseg As Double
        Dim LonIgm, LatIgm, Oro, Zz As Double
        ' The global axes are reset to WGS84 on every call, so the 'global' steps always use it.
        facElipAGlobal = 6378137.0
        facElipBGlobal = 6356752.314245
        lonentrada = longitud
        PosNumeroLg = Math.Truncate(lonentrada)
        Oro = lonentrada - PosNumeroLg
        ' The integer part holds the degrees above its last two digits and the minutes in them. The
        ' fraction, times 60, becomes seconds. Example: 330.5 gives 3º 30' 30''.
        longrad = PosNumeroLg \ 100
        longmin = PosNumeroLg Mod 100
        lonseg = Oro * 60
        latentrada = latitud
        PosNumeroLg = Math.Truncate(latentrada)
        Oro = latentrada - PosNumeroLg
        Dim latgrad, latmin, latseg As Double
        ' Latitude likewise: 4030.25 gives 40º 30' 15''. The packed input carries no sign; the
        ' hemisphere comes from OrientaNS below.
        latgrad = PosNumeroLg \ 100
        latmin = PosNumeroLg Mod 100
        latseg = Oro * 60
        ' Zero parts are not negated, so only real parts take the western or southern sign.
        If OrientaEW = "W" Then
            If Not longrad = 0 Then longrad = -longrad
            If Not longmin = 0 Then longmin = -longmin
            If Not lonseg = 0 Then lonseg = -lonseg
        End If
        If OrientaNS = "S" Then
            If Not latgrad = 0 Then latgrad = -latgrad
            If Not latmin = 0 Then latmin = -latmin
            If Not latseg = 0 Then latseg = -latseg
        End If
        ' Variables are reused as plain slots along the chain. LonIgm, LatIgm and Oro receive
        ' geocentric X, Y and Z. Zz, kk and wwgrad receive the shifted X, Y and Z, and grado
        ' receives the local ellipsoidal height. The last step then overwrites kk with the scale
        ' factor and wwgrad, wwmin and wwseg with the angle it returns.
        FFtrans_Geodesicas_Geocentricas("global", longrad, longmin, lonseg, latgrad, latmin, latseg, Helip, Zorto, LonIgm, LatIgm, Oro, NN)
        ' The direction 'Glo_Loc' selects parameter set 1.
        FFtrans_Geocentricas_Geocentricas("Glo_Loc", LonIgm, LatIgm, Oro, metodo, dX1, dY1, dZ1, rX1, rY1, rZ1, S1, dX2, dY2, dZ2, rX2, rY2, rZ2, S2, Zz, kk, wwgrad)
        FFtrans_Geocentricas_Geodesicas("local", Zz, kk, wwgrad, longrad, longmin, lonseg, latgrad, latmin, latseg, grado)
        FFtrans_Geodesicas_Proyectadas("local", longrad, longmin, lonseg, latgrad, latmin, latseg, grado, tipoproyectadas, latcentragrad, latcentramin, latcentraseg, _
                               loncentragrad, loncentramin, loncentraseg, falsonorte, falsoeste, factorescala, paralelo1grad, paralelo1min, _
                               paralelo1seg, paralelo2grad, paralelo2min, paralelo2seg, Xproyec, Yproyec, Hproyec, kk, wwgrad, wwmin, wwseg)
        Zproyec = Zortogeneral
    End Sub
    ''' <summary>
    ''' Runs the same chain as calcular_Proyectadas, taking the point in one of two forms. With
    ''' 'geodesicas' it arrives as separate unsigned degree, minute and second parts, signed here by
    ''' OrientaEW and OrientaNS. With 'proyectadas' it arrives as UTM easting and northing on the
    ''' global ellipsoid, using the module's Huso1 and Hemi11. Any other tipoentrada leaves the
    ''' parts at 0, which is the point at latitude 0, longitude 0.
    ''' </summary>
    Public Sub calcular_ProyectadasLoc(ByVal tipoentrada As String, ByVal XproGlo As Double, ByVal YproGlo As Double, ByVal vgradoslon As Double, ByVal vminutoslon As Double, ByVal vsegundoslon As Double, ByVal vgradoslat As Double, ByVal vminutoslat As Double, ByVal vsegundoslat As Double, ByVal Helip As Double, ByVal Zorto As Double, ByRef Xproyec As Double, ByRef Yproyec As Double, ByRef Hproyec As Double, ByRef Zproyec As Double, ByRef NN As Double)
        Dim longrad, longmin, lonseg As Double
        Dim latgrad, latmin, latseg As Double
        Dim grado, kk, wwgrad, wwmin, wwseg As Double
        Dim LonGeocen, LatGeocen, OroGeocen As Double
        Dim LonGeoclo, LatGeoclo, OroGeoclo As Double
        facElipAGlobal = 6378137.0
        facElipBGlobal = 6356752.314245
        If tipoentrada = "geodesicas" Then
            longrad = vgradoslon
            longmin = vminutoslon
            lonseg = vsegundoslon
            latgrad = vgradoslat
            latmin = vminutoslat
            latseg = vsegundoslat
            If OrientaEW = "W" Then
                If Not longrad = 0 Then longrad = -longrad
                If Not longmin = 0 Then longmin = -longmin
                If Not lonseg = 0 Then lonseg = -lonseg
            End If
            If OrientaNS = "S" Then
                If Not latgrad = 0 Then latgrad = -latgrad
                If Not latmin = 0 Then latmin = -latmin
                If Not latseg = 0 Then latseg = -latseg
            End If
        End If

        ' The UTM inverse already returns signed parts, so no hemisphere negation follows.
        If tipoentrada = "proyectadas" Then
            FFtrans_ProyectadasUTM_Geodesicas("global", XproGlo, YproGlo, Helip, Zorto, Huso1, Hemi11, latcentragrad, latcentramin, latcentraseg, _
                                          loncentragrad, loncentramin, loncentraseg, falsonorte, falsoeste, factorescala, _
                                          paralelo1grad, paralelo1min, paralelo1seg, paralelo2grad, paralelo2min, paralelo2seg, _
                                          longrad, longmin, lonseg, latgrad, latmin, latseg, grado, Zorto, kk, wwgrad, wwmin, wwseg)
        End If
        ' Here the geocentric values get their own variables instead of reused slots.
        FFtrans_Geodesicas_Geocentricas("global", longrad, longmin, lonseg, latgrad, latmin, latseg, Helip, Zorto, LonGeocen, LatGeocen, OroGeocen, NN)
        FFtrans_Geocentricas_Geocentricas("Glo_Loc", LonGeocen, LatGeocen, OroGeocen, metodo, dX1, dY1, dZ1, rX1, rY1, rZ1, S1, dX2, dY2, dZ2, rX2, rY2, rZ2, S2, LonGeoclo, LatGeoclo, OroGeoclo)
        FFtrans_Geocentricas_Geodesicas("local", LonGeoclo, LatGeoclo, OroGeoclo, longrad, longmin, lonseg, latgrad, latmin, latseg, grado)
        FFtrans_Geodesicas_Proyectadas("local", longrad, longmin, lonseg, latgrad, latmin, latseg, grado, _
                           tipoproyectadas, latcentragrad, latcentramin, latcentraseg, _
                               loncentragrad, loncentramin, loncentraseg, falsonorte, falsoeste, factorescala, _
                               paralelo1grad, paralelo1min, paralelo1seg, paralelo2grad, paralelo2min, paralelo2seg, _
                               Xproyec, Yproyec, Hproyec, kk, wwgrad, wwmin, wwseg)
        Zproyec = Zortogeneral
    End Sub
    ''' <summary>
    ''' Inverse Transverse Mercator for UTM. The scale is forced to 0.9996, 500000 m is taken off
    ''' the easting, and outside hemisphere 'N' 10000000 m is taken off the northing. It returns
    ''' signed degree, minute and second parts, passes both heights through, and gives the local
    ''' scale factor in kk and an angle in wwgrad, wwmin and wwseg. Of the projection arguments,
    ''' only the zone and hemisphere affect the result.
    ''' </summary>
    Private Sub FFtrans_ProyectadasUTM_Geodesicas(ByVal ambito As String, ByVal Xentra As Double, ByVal Yentra As Double, ByVal Zentra As Double, ByVal ZZentra As Double, ByVal Huso11 As Integer, ByVal Hemi11 As String, _
                                       ByVal latcentragrad As Double, ByVal latcentramin As Double, ByVal latcentraseg As Double, _
                                       ByVal loncentragrad As Double, ByVal loncentramin As Double, ByVal loncentraseg As Double, _
                                       ByVal falsonorte As Double, ByVal falsoeste As Double, ByVal factorescala As Double, _
                                       ByVal paralelo1grad As Double, ByVal paralelo1min As Double, ByVal paralelo1seg As Double, _
                                       ByVal paralelo2grad As Double, ByVal paralelo2min As Double, ByVal paralelo2seg As Double, _
                                       ByRef longrad As Double, ByRef lonmin As Double, ByRef lonseg As Double, ByRef latgrad As Double, ByRef latmin As Double, ByRef latseg As Double, ByRef cotaelip As Double, ByRef zorto As Double, ByRef kk As Double, ByRef wwgrad As Double, ByRef wwmin As Double, ByRef wwseg As Double)
        Dim PI As Double
        Dim aGlo, bGlo As Double
        Dim EsquareEGlo, ExcenteGlo, Excent2Glo, ExcenteLocal As Double
        Dim Xfalsonorte, Yfalsoeste As Double
        Dim Huso1 As Double
        Dim A1, A2, J2, J4, J6, betap As Double
        Dim B, D, E, C, F, G, N As Double
        Dim K, K1, K2, K4, VN As Double
        Dim Zzeta, Zzeta2, Zzeta4, Zzeta6, Zzeta8, VXentra As Double
        Dim wwrad, wwgradord, Zzetagrad, VXentragrad As Double
        Dim lonrad, latrad, longradord, latgradord As Double
        PI = 3.1415926535897931
        'Calculo de los parametros elipsoidales necesarios
        If ambito = "global" Then
            aGlo = facElipAGlobal
            bGlo = facElipBGlobal
        Else
            aGlo = facElipALocal
            bGlo = facElipBLocal
        End If
        ' Any factorescala passed in is replaced by the UTM value.
        factorescala = 0.9996
        EsquareEGlo = (aGlo ^ 2 - bGlo ^ 2) / aGlo ^ 2
        ExcenteGlo = EsquareEGlo ^ 0.5
        Excent2Glo = (aGlo ^ 2 - bGlo ^ 2) / bGlo ^ 2
        ExcenteLocal = Excent2Glo ^ 0.5
        Xfalsonorte = Xentra - 500000
        If Hemi11 = "N" Then
            Yfalsoeste = Yentra
        Else
            Yfalsoeste = Yentra - 10000000
        End If
        ' Central meridian in degrees: zone 30 gives -3º, and zone 31 gives 3º.
        Huso1 = (Huso11 - 30) * 6 - 3
        ' Coefficients of the meridian-arc series in powers of the eccentricity. The arc is arc(φ)
        ' = a(1 - e²)(A1 φ - A2/2 sin 2φ + J2/4 sin 4φ - J4/6 sin 6φ + J6/8 sin 8φ).
        A1 = 1 + 3 / 4 * ExcenteGlo ^ 2 + 45 / 64 * ExcenteGlo ^ 4 + 175 / 256 * ExcenteGlo ^ 6 + 11025 / 16384 * ExcenteGlo ^ 8
        A2 = 3 / 4 * ExcenteGlo ^ 2 + 15 / 16 * ExcenteGlo ^ 4 + 525 / 512 * ExcenteGlo ^ 6 + 2205 / 2048 * ExcenteGlo ^ 8
        J2 = 15 / 64 * ExcenteGlo ^ 4 + 105 / 256 * ExcenteGlo ^ 6 + 2205 / 4096 * ExcenteGlo ^ 8
        J4 = 35 / 512 * ExcenteGlo ^ 6 + 315 / 2048 * ExcenteGlo ^ 8
        J6 = 315 / 16384 * ExcenteGlo ^ 8
        ' B is the meridian arc that the northing stands for, and D is a first latitude guess from
        ' the series' leading term. Each of the next three steps corrects the latitude by
        ' (arc(latitude) - B) / (a(1 - e²)A1). This fixed-point iteration leaves betap as the
        ' footpoint latitude.
        B = Yfalsoeste / factorescala
        D = B / (aGlo * (1 - EsquareEGlo) * A1)
        E = aGlo * (1 - EsquareEGlo) * (A1 * D - A2 / 2 * Math.Sin(2 * D) + J2 / 4 * Math.Sin(4 * D) - J4 / 6 * Math.Sin(6 * D) + J6 / 8 * Math.Sin(8 * D))
        betap = D - (E - B) / (aGlo * (1 - EsquareEGlo) * A1)
        C = aGlo * (1 - EsquareEGlo) * (A1 * betap - A2 / 2 * Math.Sin(2 * betap) + J2 / 4 * Math.Sin(4 * betap) - J4 / 6 * Math.Sin(6 * betap) + J6 / 8 * Math.Sin(8 * betap))
        betap = betap - (C - B) / (aGlo * (1 - EsquareEGlo) * A1)
        F = aGlo * (1 - EsquareEGlo) * (A1 * betap - A2 / 2 * Math.Sin(2 * betap) + J2 / 4 * Math.Sin(4 * betap) - J4 / 6 * Math.Sin(6 * betap) + J6 / 8 * Math.Sin(8 * betap))
        betap = betap - (F - B) / (aGlo * (1 - EsquareEGlo) * A1)
        G = aGlo * (1 - EsquareEGlo) * (A1 * betap - A2 / 2 * Math.Sin(2 * betap) + J2 / 4 * Math.Sin(4 * betap) - J4 / 6 * Math.Sin(6 * betap) + J6 / 8 * Math.Sin(8 * betap))
        betap = betap - (G - B) / (aGlo * (1 - EsquareEGlo) * A1)
        ' N is the prime-vertical radius at the footpoint, and VN is the second-eccentricity term
        ' e' cos φ that the series use.
        N = aGlo / (1 - EsquareEGlo * Math.Sin(betap) ^ 2) ^ 0.5
        VN = ExcenteLocal * Math.Cos(betap)
        ' Angle series in powers of the easting offset. Only its degree, minute and second split
        ' below is returned.
        wwrad = Xfalsonorte / (N * factorescala) * Math.Tan(betap) - Xfalsonorte ^ 3 / (3 * N ^ 3 * factorescala ^ 3) * Math.Tan(betap) * (1 + Math.Tan(betap) ^ 2 - VN ^ 2 - 2 * VN ^ 4) + Xfalsonorte ^ 5 / (15 * N ^ 5 * factorescala ^ 5) * Math.Tan(betap) * (2 + 5 * Math.Tan(betap) ^ 2 + 3 * Math.Tan(betap) ^ 4)
        wwgradord = wwrad * 180 / PI
        K = 1 / (N * Math.Cos(betap))
        K1 = 1 / (6 * N ^ 3 * Math.Cos(betap)) * (1 + 2 * Math.Tan(betap) ^ 2 + VN ^ 2)
        K2 = 1 / (120 * N ^ 5 * Math.Cos(betap)) * (5 + 28 * Math.Tan(betap) ^ 2 + 24 * Math.Tan(betap) ^ 4 + 6 * VN ^ 2 + 8 * VN ^ 2 * Math.Tan(betap) ^ 2)
        K4 = 1 / (5040 * N ^ 7 * Math.Cos(betap)) * (61 + 662 * Math.Tan(betap) ^ 2 + 1320 * Math.Tan(betap) ^ 4 + 720 * Math.Tan(betap) ^ 6)
        ' Zzeta is the latitude correction and VXentra the longitude difference from the central
        ' meridian. Both are in radians and are series in the easting offset divided by the scale.
        Zzeta2 = (Math.Tan(betap) / (2 * N ^ 2)) * (1 + VN ^ 2)
        Zzeta4 = Math.Tan(betap) / (24 * N ^ 4) * (5 + 3 * Math.Tan(betap) ^ 2 + 6 * VN ^ 2 - 6 * VN ^ 2 * Math.Tan(betap) ^ 2 - 3 * VN ^ 4 - 9 * VN ^ 4 * Math.Tan(betap) ^ 2)
        Zzeta6 = Math.Tan(betap) / (720 * N ^ 6) * (61 + 90 * Math.Tan(betap) ^ 2 + 45 * Math.Tan(betap) ^ 4 + 107 * VN ^ 2 - 162 * VN ^ 2 * Math.Tan(betap) ^ 2 - 45 * VN ^ 2 * Math.Tan(betap) ^ 4)
        Zzeta8 = Math.Tan(betap) / (40320 * N ^ 8) * (1385 + 3633 * Math.Tan(betap) ^ 2 + 4095 * Math.Tan(betap) ^ 4 + 1575 * Math.Tan(betap) ^ 6)
        Zzeta = -Zzeta2 * (Xfalsonorte / factorescala) ^ 2 + Zzeta4 * (Xfalsonorte / factorescala) ^ 4 - Zzeta6 * (Xfalsonorte / factorescala) ^ 6 + Zzeta8 * (Xfalsonorte / factorescala) ^ 8
        VXentra = K * (Xfalsonorte / factorescala) - K1 * (Xfalsonorte / factorescala) ^ 3 + K2 * (Xfalsonorte / factorescala) ^ 5 - K4 * (Xfalsonorte / factorescala) ^ 7
        Zzetagrad = Zzeta * 180 / PI
        VXentragrad = VXentra * 180 / PI
        ' Adding the central meridian and the correction gives the geodetic longitude and latitude
        ' in radians.
        lonrad = Huso1 * PI / 180 + VXentra
        latrad = betap + Zzeta
        longradord = lonrad * 180 / PI
        latgradord = latrad * 180 / PI

        wwgrad = Math.Truncate(wwgradord)
        wwmin = Math.Truncate((wwgradord - wwgrad) * 60)
        wwseg = ((wwgradord - wwgrad) * 60 - wwmin) * 60

        'Calculo de K, factor de escala local
        kk = factorescala * (1 + (VXentra ^ 2 / 2) * (Math.Cos(latrad) ^ 2) * (1 - (Math.Tan(latrad) ^ 2) + VN ^ 2)) * (1 + (VXentra ^ 2 / 2) * Math.Sin(latrad) ^ 2)
        ' Truncate works toward zero, so a negative angle gives parts that all carry the minus
        ' sign. For example, -3.5º becomes -3, -30 and 0, which the forward routines recombine to
        ' -3.5.
        longrad = Math.Truncate(longradord)
        lonmin = Math.Truncate((longradord - longrad) * 60)
        lonseg = ((longradord - longrad) * 60 - lonmin) * 60

        latgrad = Math.Truncate(latgradord)
        latmin = Math.Truncate((latgradord - latgrad) * 60)
        latseg = ((latgradord - latgrad) * 60 - latmin) * 60

        ' The planar inverse does not change heights, so they are passed through.
        cotaelip = Zentra
        zorto = ZZentra

    End Sub
    ''' <summary>
    ''' Computes geocentric X, Y and Z from signed degree, minute and second parts and an
    ''' ellipsoidal height, settling the two heights first. In the 'global' scope with a geoid
    ''' chosen, the undulation NN is interpolated, and the missing height is derived from it.
    ''' Zortogeneral keeps the orthometric height for the callers.
    ''' </summary>
    Private Sub FFtrans_Geodesicas_Geocentricas(ByVal ambito As String, ByVal longrados As Double, ByVal lonminutos As Double, ByVal lonsegundos As Double, _
    ByVal latgrados As Double, ByVal latminutos As Double, ByVal latsegundos As Double, ByVal Helip As Double, ByVal Zorto As Double, _
    ByRef Xsal As Double, ByRef Ysal As Double, ByRef Zsal As Double, ByRef NN As Double)
        Dim PI As Double
        Dim longitud, nn1, latitud As Double
        Dim a, b As Double
        Dim xxx, yyy, Zz As Double
        PI = 3.1415926535897931
        ' Only the 'global' step with a geoid chosen interpolates NN. If the grid lookup sets
        ' finalizar, the routine returns before computing X, Y and Z.
        If ambito = "global" And Trim(TipoGeoide) <> "ninguno" Then
            ' Cleared first: a points file that failed to load also leaves it set.
            finalizar = False
            calcul_ondulacio(ambito, longrados, lonminutos, lonsegundos, latgrados, latminutos, latsegundos, NN)
            If finalizar = True Then
                Exit Sub
            End If
        End If
        ' Height rules with a geoid: an ellipsoidal height alone gives Zorto = Helip - NN, and an
        ' orthometric height alone gives Helip = NN + Zorto. For example, NN 50 and Zorto 100 give
        ' Helip 150. When both heights are nonzero, they stay as given.
        If Not Helip = 0 And Zorto = 0 And Not Trim(TipoGeoide) = "ninguno" Then
            Zorto = Helip - NN
        End If
        If Helip = 0 And Not Zorto = 0 And Not Trim(TipoGeoide) = "ninguno" Then
            Helip = NN + Zorto
        End If
        ' When both heights are zero, Helip is set to NN. Without a geoid, NN is whatever value
        ' the caller passed in.
        If Helip = 0 And Zorto = 0 Then
            Helip = NN + Zorto
        End If
        Zortogeneral = Zorto
        If ambito = "global" Then
            'Para el ambito global pasamos los valores a la global.
            a = facElipAGlobal
            b = facElipBGlobal
        Else
            'Para el ambito local pasamos los valores a la local.
            a = facElipALocal
            b = facElipBLocal
        End If
        ' Parts are combined as ((s / 60) + m) / 60 + d, which is why every part must carry the
        ' same sign.
        xxx = ((lonsegundos / 60) + lonminutos) / 60 + longrados
        yyy = ((latsegundos / 60) + latminutos) / 60 + latgrados
        longitud = xxx * (PI / 180)
        latitud = yyy * (PI / 180)
        Zz = Helip
        ' Prime-vertical radius a² / sqrt(a² cos² φ + b² sin² φ). At latitude 0, longitude 0 and
        ' height 0, the result is X = a, Y = 0 and Z = 0.
        nn1 = a ^ 2 / ((a ^ 2 * Math.Cos(latitud) ^ 2 + b ^ 2 * Math.Sin(latitud) ^ 2) ^ 0.5)
        Xsal = (nn1 + Helip) * Math.Cos(latitud) * Math.Cos(longitud)
        Ysal = (nn1 + Helip) * Math.Cos(latitud) * Math.Sin(longitud)
        ' b²/a² times N equals (1 - e²) N, the usual Z term.
        Zsal = ((b ^ 2 / a ^ 2) * nn1 + Helip) * Math.Sin(latitud)
    End Sub
    ''' <summary>
    ''' Applies the row's datum method to geocentric coordinates. 'Sin transformación' or an empty
    ''' name copies the input, 'Molodensky' here only adds the translation, and 'Siete parámetros'
    ''' applies translation, small rotations and scale. 'Glo_Loc' uses set 1 and any other direction
    ''' uses set 2. An unknown method name leaves the outputs as the caller passed them.
    ''' </summary>
    Private Sub FFtrans_Geocentricas_Geocentricas(ByVal direccion As String, ByVal Xentra As Double, ByVal Yentra As Double, ByVal Zentra As Double, ByVal metodo As String, ByVal dX1 As Double, ByVal dY1 As Double, ByVal dZ1 As Double, ByVal rX1 As Double, ByVal rY1 As Double, ByVal rZ1 As Double, ByVal S1 As Double, _
    ByVal dX2 As Double, ByVal dY2 As Double, ByVal dZ2 As Double, ByVal rX2 As Double, ByVal rY2 As Double, ByVal rZ2 As Double, ByVal S2 As Double, _
    ByRef Xsal As Double, ByRef Ysal As Double, ByRef Zsal As Double)
        Dim difX, difY, difZ As Double
        Dim s, raoX, PI As Double
        PI = 3.1415926535897931
        If metodo = "Sin transformación" Or metodo = "" Then
            Xsal = Xentra
            Ysal = Yentra
            Zsal = Zentra
        End If
        If metodo = "Molodensky" Then
            If direccion = "Glo_Loc" Then
                difX = Xentra + dX1
                difY = Yentra + dY1
                difZ = Zentra + dZ1
                Xsal = difX
                Ysal = difY
                Zsal = difZ
            Else
                difX = Xentra + dX2
                difY = Yentra + dY2
                difZ = Zentra + dZ2
                Xsal = difX
                Ysal = difY
                Zsal = difZ
            End If
        End If
        If metodo = "Siete parámetros" Then
            If direccion = "Glo_Loc" Then
                ' Rotations are stored in arc-seconds and scale in parts per million. So rX1 = 1
                ' becomes about 4.848e-6 rad, and S1 = 2 makes the factor 1.000002.
                raoX = PI / 180
                s = S1 / 1000000
                ' X' = dX + (1 + s)(X + Y rZ - Z rY), and Y' and Z' follow the same cyclic
                ' pattern.
                difX = dX1 + (1 + s) * (Xentra + (Yentra * (rZ1 / 3600) * raoX) - (Zentra * (rY1 / 3600) * raoX))
                difY = dY1 + (1 + s) * (Yentra + (Zentra * (rX1 / 3600) * raoX) - (Xentra * (rZ1 / 3600) * raoX))
                difZ = dZ1 + (1 + s) * (Zentra + (Xentra * (rY1 / 3600) * raoX) - (Yentra * (rX1 / 3600) * raoX))
                Xsal = difX
                Ysal = difY
                Zsal = difZ
            Else
                raoX = PI / 180
                s = S2 / 1000000
                difX = dX2 + (1 + s) * (Xentra + (Yentra * (rZ2 / 3600) * raoX) - (Zentra * (rY2 / 3600) * raoX))
                difY = dY2 + (1 + s) * (Yentra + (Zentra * (rX2 / 3600) * raoX) - (Xentra * (rZ2 / 3600) * raoX))
                difZ = dZ2 + (1 + s) * (Zentra + (Xentra * (rY2 / 3600) * raoX) - (Yentra * (rX2 / 3600) * raoX))
                Xsal = difX
                Ysal = difY
                Zsal = difZ
            End If
        End If
    End Sub
    ''' <summary>
    ''' Converts geocentric to geodetic coordinates with Bowring's closed formula. k is the
    ''' parametric latitude atan(Z a / (p b)), where p is the distance from the Z axis, and the
    ''' latitude follows in one step. The ellipsoidal height is p / cos φ - N. Results come back as
    ''' truncated degree, minute and second parts that all carry the angle's sign.
    ''' </summary>
    Private Sub FFtrans_Geocentricas_Geodesicas(ByVal ambito As String, ByVal Xentra As Double, ByVal Yentra As Double, ByVal Zentra As Double, _
    ByRef longrad As Double, ByRef lonmin As Double, ByRef lonseg As Double, ByRef latgrad As Double, ByRef latmin As Double, ByRef latseg As Double, ByRef cotaelip As Double)
        Dim ExcentE As Double
        Dim ExcentEcua As Double
        Dim longitud, latitud, latrad As Double
        Dim PI As Double
        Dim a, b, e, f As Double
        Dim jj, k, hrad, irad As Double
        PI = 3.1415926535897931
        If ambito = "global" Then
            'Para el ambito global pasamos los valores a la global.
            a = facElipAGlobal
            b = facElipBGlobal
        Else
            'Para el ambito local pasamos los valores a la local.
            a = facElipALocal
            b = facElipBLocal
        End If
        e = (a ^ 2 - b ^ 2) / (a ^ 2)
        ExcentE = e ^ 0.5
        f = (a ^ 2 - b ^ 2) / (b ^ 2)
        ExcentEcua = f ^ 0.5
        jj = (Xentra ^ 2 + Yentra ^ 2) ^ 0.5
        k = Math.Atan((Zentra * a) / (jj * b))
        ' atan(Y / X) only covers -90º to 90º, so the fixes below move it into the correct half
        ' plane by the sign of Y. For example, X = -1 and Y = 1 give -45º, which is shifted by
        ' 180º to 135º.
        irad = Math.Atan(Yentra / Xentra)
        If (Yentra > 0 And irad > 0) Or (Yentra < 0 And irad < 0) Then
            irad = irad
        End If
        If Yentra > 0 And irad < 0 Then
            irad = irad + PI
        End If
        If Yentra < 0 And irad > 0 Then
            irad = irad - PI
        End If
        'fin de las correciones
        latrad = Math.Atan((Zentra + (f * b * (Math.Sin(k) ^ 3))) / (jj - (e * a * (Math.Cos(k)) ^ 3)))
        longitud = irad * (180 / PI)
        latitud = latrad * (180 / PI)
        ' hrad is the prime-vertical radius N at the computed latitude.
        hrad = ((a ^ 2) / ((a ^ 2 * Math.Cos(latrad) ^ 2 + b ^ 2 * Math.Sin(latrad) ^ 2)) ^ 0.5)
        cotaelip = jj / Math.Cos(latrad) - hrad
        ' Same truncated split as in the UTM inverse.
        longrad = Math.Truncate(longitud)
        lonmin = Math.Truncate((longitud - longrad) * 60)
        lonseg = ((longitud - longrad) * 60 - lonmin) * 60
        latgrad = Math.Truncate(latitud)
        latmin = Math.Truncate((latitud - latgrad) * 60)
        latseg = ((latitud - latgrad) * 60 - latmin) * 60
    End Sub
    ''' <summary>
    ''' Projects signed geodetic parts using the module's projection type and parameters. Transverse
    ''' Mercator uses series around the central meridian, and Lambert (1SP) uses the cone constant
    ''' sin φ0 together with the scale factor. Lambert (2SP) takes its cone constant from the two
    ''' standard parallels and applies no scale factor. Each branch also returns a local scale
    ''' factor in kk and an angle split into wwgrad, wwmin and wwseg, while Zsal passes the height
    ''' through.
    ''' </summary>
    Private Sub FFtrans_Geodesicas_Proyectadas(ByVal ambito As String, ByVal longrados As Double, ByVal lonminutos As Double, ByVal lonsegundos As Double, _
   ByVal latgrados As Double, ByVal latminutos As Double, ByVal latsegundos As Double, ByVal Helip As Double, _
   ByVal tipoproyectadas As String, ByVal latcentragrad As Double, ByVal latcentramin As Double, ByVal latcentraseg As Double, _
   ByVal loncentragrad As Double, ByVal loncentramin As Double, ByVal loncentraseg As Double, _
   ByVal falsonorte As Double, ByVal falsoeste As Double, ByVal factorescala As Double, _
   ByVal paralelo1grad As Double, ByVal paralelo1min As Double, ByVal paralelo1seg As Double, _
   ByVal paralelo2grad As Double, ByVal paralelo2min As Double, ByVal paralelo2seg As Double, _
   ByRef Xsal As Double, ByRef Ysal As Double, ByRef Zsal As Double, ByRef kk As Double, ByRef wwgrad As Double, ByRef wwmin As Double, ByRef wwseg As Double)
        Dim PI As Double
        Dim ExcentE As Double
        Dim ExcentEcua As Double
        Dim EsquareE As Double
        Dim EsquareEcua As Double
        Dim aElip, bElip As Double
        Dim LonCentral, LatCentral, LonCentralrad, ELatitud As Double
        Dim longitud, latitud, longradord, latgradord As Double
        Dim TT0, CC0, AA0, RN, OroGrad1 As Double
        Dim TT, CC, AA, nn, OroGrad2, VN As Double
        Dim Grinter, Grcor, Grgrad As Double
        Dim radio, ENorth1, ENorth2 As Double
        Dim Prlat1grad, Prlat2grad, Prlat1rad, Prlat2rad As Double
        Dim m1, m2, t1, t1C, t2C, t0, Nuu, FF, radio1, radio2, QQ, Lnoorigen As Double
        'Constantes
        PI = 3.1415926535897931
        ' Transverse Mercator: M is the meridian arc (OroGrad2 at the point, OroGrad1 at the
        ' latitude of origin), T = tan² φ, C = e'² cos² φ, and A is the longitude difference times
        ' cos φ.
        If tipoproyectadas = "Transversal Mercator" Then
            LonCentral = ((loncentraseg / 60) + loncentramin) / 60 + loncentragrad
            LatCentral = ((latcentraseg / 60) + latcentramin) / 60 + latcentragrad
            LonCentralrad = LonCentral * (PI / 180)
            ELatitud = LatCentral * (PI / 180)
            longitud = ((lonsegundos / 60) + lonminutos) / 60 + longrados
            latitud = ((latsegundos / 60) + latminutos) / 60 + latgrados
            longradord = longitud * (PI / 180)
            latgradord = latitud * (PI / 180)
            If ambito = "global" Then
                'Para el ambito global pasamos los valores a la global.
                aElip = facElipAGlobal
                bElip = facElipBGlobal
            Else
                'Para el ambito local pasamos los valores a la local.
                aElip = facElipALocal
                bElip = facElipBLocal
            End If
            EsquareE = (aElip ^ 2 - bElip ^ 2) / aElip ^ 2
            ExcentE = EsquareE ^ 0.5
            EsquareEcua = (aElip ^ 2 - bElip ^ 2) / bElip ^ 2
            ExcentEcua = EsquareEcua ^ 0.5
            TT0 = Math.Tan(ELatitud) ^ 2
            CC0 = EsquareE * Math.Cos(ELatitud) ^ 2 / (1 - EsquareE)
            AA0 = (longradord - LonCentralrad) * Math.Cos(ELatitud)
            ' Across the 180º meridian: with usocen 59 or 60 and Huso1 1 or 2, the difference
            ' becomes 360 - LonCentral + longitud, so LonCentral 177 and longitud -177 give 6º. In
            ' the opposite case, longitud - LonCentral - 360 is used, so LonCentral -177 and
            ' longitud 177 give -6º.
            If (((usocen = 60) Or (usocen = 59)) And ((Huso1 = 1) Or (Huso1 = 2))) Then
                AA0 = (180 - LonCentral + 180 + longitud) * PI / 180 * Math.Cos(ELatitud)
            End If
            If (((usocen = 1) Or (usocen = 2)) And ((Huso1 = 60) Or (Huso1 = 59))) Then
                AA0 = (longradord - PI - (LonCentralrad + PI)) * Math.Cos(ELatitud)
            End If
            RN = aElip / (1 - EsquareE * Math.Sin(ELatitud) ^ 2) ^ 0.5
            OroGrad1 = aElip * ((1 - ExcentE ^ 2 / 4 - 3 * ExcentE ^ 4 / 64 - 5 * ExcentE ^ 6 / 256) * ELatitud - (3 * ExcentE ^ 2 / 8 + 3 * ExcentE ^ 4 / 32 + 45 * ExcentE ^ 6 / 1024) * Math.Sin(2 * ELatitud) + (15 * ExcentE ^ 4 / 256 + 45 * ExcentE ^ 6 / 1024) * Math.Sin(4 * ELatitud) - 35 * ExcentE ^ 6 / 3072 * Math.Sin(6 * ELatitud))
            TT = Math.Tan(latgradord) ^ 2
            CC = EsquareE * Math.Cos(latgradord) ^ 2 / (1 - EsquareE)
            AA = (longradord - LonCentralrad) * Math.Cos(latgradord)
            If (((usocen = 60) Or (usocen = 59)) And ((Huso1 = 1) Or (Huso1 = 2))) Then
                AA = (180 - LonCentral + 180 + longitud) * PI / 180 * Math.Cos(latgradord)
            End If
            If (((usocen = 1) Or (usocen = 2)) And ((Huso1 = 60) Or (Huso1 = 59))) Then
                AA = (longradord - PI - (LonCentralrad + PI)) * Math.Cos(latgradord)
            End If
            nn = aElip / (1 - EsquareE * Math.Sin(latgradord) ^ 2) ^ 0.5
            OroGrad2 = aElip * ((1 - ExcentE ^ 2 / 4 - 3 * ExcentE ^ 4 / 64 - 5 * ExcentE ^ 6 / 256) * latgradord - (3 * ExcentE ^ 2 / 8 + 3 * ExcentE ^ 4 / 32 + 45 * ExcentE ^ 6 / 1024) * Math.Sin(2 * latgradord) + (15 * ExcentE ^ 4 / 256 + 45 * ExcentE ^ 6 / 1024) * Math.Sin(4 * latgradord) - 35 * ExcentE ^ 6 / 3072 * Math.Sin(6 * latgradord))
            VN = ExcentEcua * Math.Cos(latgradord)
            Grinter = (longitud - LonCentral) * PI / 180
            If (((usocen = 60) Or (usocen = 59)) And ((Huso1 = 1) Or (Huso1 = 2))) Then
                Grinter = (180 - LonCentral + 180 + longitud) * PI / 180
            End If
            If (((usocen = 1) Or (usocen = 2)) And ((Huso1 = 60) Or (Huso1 = 59))) Then
                Grinter = longradord - PI - (LonCentralrad + PI)
            End If
            ' Angle series in the longitude difference. Grgrad is that angle in degrees, split
            ' into parts below.
            Grcor = Grinter * Math.Sin(latgradord) + Grinter ^ 3 / 3 * Math.Sin(latgradord) * Math.Cos(latgradord) ^ 2 * (1 + 3 * VN ^ 2 + 2 * VN ^ 4) + Grinter ^ 5 / 15 * Math.Sin(latgradord) * Math.Cos(latgradord) ^ 4 * (2 - Math.Tan(latgradord)) ^ 2
            Grgrad = Grcor * 180 / PI
            'Calculo de kk, factor de escala local
            kk = factorescala * (1 + Grinter ^ 2 / 2 * Math.Cos(latgradord) ^ 2 * (1 - Math.Tan(latgradord) ^ 2 + VN ^ 2)) * (1 + Grinter ^ 2 / 2 * Math.Sin(latgradord) ^ 2)
            wwgrad = Math.Truncate(Grgrad)
            wwmin = Math.Truncate((Grgrad - wwgrad) * 60)
            wwseg = ((Grgrad - wwgrad) * 60 - wwmin) * 60
            'calcul coordenadas X e Y
            Xsal = falsoeste + factorescala * nn * (AA + (1 - TT + CC) * AA ^ 3 / 6 + (5 - 18 * TT + TT ^ 2 + 72 * CC - 58 * EsquareEcua) * AA ^ 5 / 120)
            ' On the central meridian A is 0. X then equals falsoeste, and Y equals falsonorte
            ' plus k0 times the meridian arc from the latitude of origin to the point.
            Ysal = falsonorte + factorescala * (OroGrad2 - OroGrad1 + nn * Math.Tan(latgradord) * (AA ^ 2 / 2 + (5 - TT + 9 * CC + 4 * CC ^ 2) * AA ^ 4 / 24 + (61 - 58 * TT + TT ^ 2 + 600 * CC - 330 * EsquareEcua) * AA ^ 6 / 720))
            Zsal = Helip
            ' The output signs follow LatitudPositiva and LongitudPositiva after the projection.
            If Mid(LatitudPositiva, 1, 1) = "S" Then
                Ysal = -Ysal
            End If
            If Mid(LongitudPositiva, 1, 1) = "O" Or Mid(LongitudPositiva, 1, 1) = "W" Then
                Xsal = -Xsal
            End If
        End If
        ' Lambert (1SP): the cone constant is n = sin φ0, and the radius at the origin is r0 = N0
        ' cot φ0. ENorth1 is r0 divided by t0^n, and ENorth2 = r0 (t / t0)^n is the radius r at
        ' the point. At the origin r equals r0, so with zero longitude difference the point maps
        ' to (falsoeste, falsonorte). The latitude of origin cannot be 0, because its cotangent is
        ' used.
        If tipoproyectadas = "Lambert (1SP)" Then
            LonCentral = ((loncentraseg / 60) + loncentramin) / 60 + loncentragrad
            LatCentral = ((latcentraseg / 60) + latcentramin) / 60 + latcentragrad
            LonCentralrad = LonCentral * (PI / 180)
            ELatitud = LatCentral * (PI / 180)
            longitud = ((lonsegundos / 60) + lonminutos) / 60 + longrados
            latitud = ((latsegundos / 60) + latminutos) / 60 + latgrados
            longradord = longitud * (PI / 180)
            latgradord = latitud * (PI / 180)
            If ambito = "global" Then
                'Para el ambito global pasamos los valores a la global.
                aElip = facElipAGlobal
                bElip = facElipBGlobal
            Else
                'Para el ambito local pasamos los valores a la local.
                aElip = facElipALocal
                bElip = facElipBLocal
            End If
            EsquareE = (aElip ^ 2 - bElip ^ 2) / aElip ^ 2
            ExcentE = EsquareE ^ 0.5
            EsquareEcua = (aElip ^ 2 - bElip ^ 2) / bElip ^ 2
            ExcentEcua = EsquareEcua ^ 0.5
            RN = aElip / (1 - EsquareE * Math.Sin(ELatitud) ^ 2) ^ 0.5
            radio = RN * 1 / Math.Tan(ELatitud)
            ENorth1 = RN * (1 / Math.Tan(ELatitud)) * (Math.Tan(PI / 4 + ELatitud / 2) * ((1 - ExcentE * Math.Sin(ELatitud)) / (1 + ExcentE * Math.Sin(ELatitud))) ^ (ExcentE / 2)) ^ Math.Sin(ELatitud)
            ENorth2 = ENorth1 * (Math.Tan(PI / 4 - latgradord / 2) * ((1 + ExcentE * Math.Sin(latgradord)) / (1 - ExcentE * Math.Sin(latgradord))) ^ (ExcentE / 2)) ^ Math.Sin(ELatitud)
            nn = aElip / (1 - EsquareE * Math.Sin(latgradord) ^ 2) ^ 0.5
            Grcor = (longradord - LonCentralrad) * Math.Sin(ELatitud)
            Grgrad = Grcor * 180 / PI
            'calcul coordenadas X e Y
            Xsal = falsoeste + factorescala * ENorth2 * Math.Sin((longradord - LonCentralrad) * Math.Sin(ELatitud))
            ' Y = FN + k0 (r0 - r cos(n Δλ)), matching X = FE + k0 r sin(n Δλ) on the line above.
            Ysal = falsonorte + factorescala * (radio - ENorth2 * Math.Cos((longradord - LonCentralrad) * Math.Sin(ELatitud)))
            Zsal = Helip
            ' The scale factor is k0 r n / (N cos φ).
            kk = factorescala * ENorth2 / (nn * Math.Cos(latgradord)) * Math.Sin(ELatitud)
            wwgrad = Math.Truncate(Grgrad)
            wwmin = Math.Truncate((Grgrad - wwgrad) * 60)
            wwseg = ((Grgrad - wwgrad) * 60 - wwmin) * 60
        End If

        ' Lambert (2SP): m and t are computed for the point, both standard parallels and the
        ' latitude of origin. t1 belongs to the point, while t1C and t2C belong to the parallels.
        ' n = (ln m1 - ln m2) / (ln t1C - ln t2C) and F = m1 / (n t1C^n), and the radii of the
        ' point and of the origin are a F t^n and a F t0^n. The two parallels must differ, or n
        ' becomes 0 / 0.
        If tipoproyectadas = "Lambert (2SP)" Then
            LonCentral = ((loncentraseg / 60) + loncentramin) / 60 + loncentragrad
            LatCentral = ((latcentraseg / 60) + latcentramin) / 60 + latcentragrad
            LonCentralrad = LonCentral * (PI / 180)
            ELatitud = LatCentral * (PI / 180)
            longitud = ((lonsegundos / 60) + lonminutos) / 60 + longrados
            latitud = ((latsegundos / 60) + latminutos) / 60 + latgrados
            longradord = longitud * (PI / 180)
            latgradord = latitud * (PI / 180)
            Prlat1grad = ((paralelo1seg / 60) + paralelo1min) / 60 + paralelo1grad
            Prlat2grad = ((paralelo2seg / 60) + paralelo2min) / 60 + paralelo2grad
            Prlat1rad = Prlat1grad * (PI / 180)
            Prlat2rad = Prlat2grad * (PI / 180)
            If ambito = "global" Then
                'Para el ambito global pasamos los valores a la global.
                aElip = facElipAGlobal
                bElip = facElipBGlobal
            Else
                'Para el ambito local pasamos los valores a la local.
                aElip = facElipALocal
                bElip = facElipBLocal
            End If
            EsquareE = (aElip ^ 2 - bElip ^ 2) / aElip ^ 2
            ExcentE = EsquareE ^ 0.5
            'calculos auxiliares constantes a utilizar posteriormente.
            m1 = Math.Cos(Prlat1rad) / (1 - ExcentE ^ 2 * Math.Sin(Prlat1rad) ^ 2) ^ 0.5
            t1 = Math.Tan(PI / 4 - latgradord / 2) / ((1 - ExcentE * Math.Sin(latgradord)) / (1 + ExcentE * Math.Sin(latgradord))) ^ (ExcentE / 2)
            t1C = Math.Tan(PI / 4 - Prlat1rad / 2) / ((1 - ExcentE * Math.Sin(Prlat1rad)) / (1 + ExcentE * Math.Sin(Prlat1rad))) ^ (ExcentE / 2)
            m2 = Math.Cos(Prlat2rad) / (1 - ExcentE ^ 2 * Math.Sin(Prlat2rad) ^ 2) ^ 0.5
            t0 = Math.Tan(PI / 4 - ELatitud / 2) / ((1 - ExcentE * Math.Sin(ELatitud)) / (1 + ExcentE * Math.Sin(ELatitud))) ^ (ExcentE / 2)
            t2C = Math.Tan(PI / 4 - Prlat2rad / 2) / ((1 - ExcentE * Math.Sin(Prlat2rad)) / (1 + ExcentE * Math.Sin(Prlat2rad))) ^ (ExcentE / 2)
            ' n comes from the two parallels only, so the latitude of origin affects only the
            ' origin radius radio2.
            Nuu = (Math.Log(m1) - Math.Log(m2)) / (Math.Log(t1C) - Math.Log(t2C))
            FF = m1 / (Nuu * t1C ^ Nuu)
            radio1 = aElip * FF * t1 ^ Nuu * 1
            QQ = Nuu * (longradord - LonCentralrad)
            radio2 = aElip * FF * t0 ^ Nuu * 1
            Lnoorigen = 0 * PI / 180
            ' Here nn is m at the point, not a radius, and kk = r n / (a m).
            nn = Math.Cos(latgradord) / (1 - EsquareE * Math.Sin(latgradord) ^ 2) ^ 0.5
            ' The cone angle is θ = n Δλ. Lnoorigen is 0, so X = FE + r sin θ and Y = FN + r0 - r
            ' cos θ.
            Xsal = falsoeste + radio1 * Math.Sin(QQ - Lnoorigen)
            Ysal = falsonorte + radio2 - radio1 * Math.Cos(QQ - Lnoorigen)
            Zsal = Helip
            kk = radio1 * Nuu / (aElip * nn)
            Grgrad = QQ * 180 / PI
            wwgrad = Math.Truncate(Grgrad)
            wwmin = Math.Truncate((Grgrad - wwgrad) * 60)
            wwseg = ((Grgrad - wwgrad) * 60 - wwmin) * 60
        End If
    End Sub
    ''' <summary>
    ''' Interpolates the geoid undulation NN at a point from the EGM96 grid (0.25º) or the EGM08
    ''' grid (1'). The grid runs from longitude 0 to 360 and from latitude 90 down to -90. The four
    ''' surrounding nodes are fetched through rut_obtener_ondulaciones unless they belong to the
    ''' same cell as last time, and are then combined bilinearly.
    ''' </summary>
    Private Sub calcul_ondulacio(ByVal ambito As String, ByVal longrados As Double, ByVal lonminutos As Double, ByVal lonsegundos As Double, _
    ByVal latgrados As Double, ByVal latminutos As Double, ByVal latsegundos As Double, ByRef NN As Double)
        Dim PI As Double
        Dim lonorigengrad, lonorigenmin, lonorigenseg, latorigengrad, latorigenmin, latorigenseg As Double
        Dim lonfingrad, lonfinmin, lonfinseg, latfingrad, latfinmin, latfinseg As Double
        Dim LonOrigen, LonOrigenrad, LatOrigen, LatOrigenrad, LonFin, LonFinrad, LatFin, LatFinrad As Double
        Dim NumeroGeoides, longincre2, latincre1, longincre1 As Double
        Dim NumeroColumnas, NumeroFilas, TotPuntos As Double
        Dim longitud, longradord, latitud, latradrad As Double
        Dim inc_col, inc_fil, colorigen, colfin, filaorigen, filafin As Double
        Dim latmaxcolorigen, latmaxcolfin, longmaxcolorigen, longmaxcolfin As Double
        Dim latminorigen, longminorigen, latminfin, longminfin As Double
        Dim NN11, NN12, NN21, NN22, NN1, NN2 As Double
        PI = 3.1415926535897931
        lonorigengrad = 0
        lonorigenmin = 0
        lonorigenseg = 0
        latorigengrad = 90
        latorigenmin = 0
        latorigenseg = 0
        LonOrigen = ((lonorigenseg / 60) + lonorigenmin) / 60 + lonorigengrad
        LonOrigenrad = LonOrigen * (PI / 180)
        LatOrigen = ((latorigenseg / 60) + latorigenmin) / 60 + latorigengrad
        LatOrigenrad = LatOrigen * (PI / 180)
        lonfingrad = 360
        lonfinmin = 0
        lonfinseg = 0
        latfingrad = -90
        latfinmin = 0
        latfinseg = 0
        LonFin = ((lonfinseg / 60) + lonfinmin) / 60 + lonfingrad
        LonFinrad = LonFin * (PI / 180)
        LatFin = ((latfinseg / 60) + latfinmin) / 60 + latfingrad
        LatFinrad = LatFin * (PI / 180)
        If Trim(TipoGeoide) = "EGM96" Then
            'datos del Modelo EGM96 con mallas de 15 minutos
            NumeroGeoides = 15
            longincre2 = 0.25
            latincre1 = 15
            longincre1 = 0.25
        End If

        If Trim(TipoGeoide) = "EGM08" Then
            'datos del Modelo EGM08 con mallas de 1 minuto
            NumeroGeoides = 1
            longincre2 = (1 / 60)
            latincre1 = 1
            longincre1 = (1 / 60)
        End If
        'busqueda de paramentros del geoide longradcal, latcentral, col_origen y lat_fin
        longitud = ((lonsegundos / 60) + lonminutos) / 60 + longrados
        latitud = ((latsegundos / 60) + latminutos) / 60 + latgrados
        longradord = longitud * (PI / 180)
        latradrad = latitud * (PI / 180)
        ' NumeroColumnas counts latitude nodes and NumeroFilas counts longitude nodes. For EGM96
        ' these are 180 / 0.25 + 1 = 721 and 360 / 0.25 + 1 = 1441.
        If Trim(TipoGeoide) = "EGM96" Then
            NumeroColumnas = 721
            NumeroFilas = 1441
        End If
        If Trim(TipoGeoide) = "EGM08" Then
            NumeroColumnas = 10801
            NumeroFilas = 21600
        End If
        TotPuntos = NumeroColumnas * NumeroFilas
        ' Negative longitudes are moved into the 0 to 360 range, so -3 becomes 357.
        If longitud < 0 Then
            longitud = 360 + longitud
        End If
        ''calculo que tramo pasar a la funcion interpola para obtener la cota del punto solicitado
        inc_col = (LonFin - LonOrigen) / (NumeroFilas - 1)
        ' For EGM96 the steps are 360 / 1440 = 0.25 along longitude and -180 / 720 = -0.25 along
        ' latitude. The minus sign makes rows count southwards from 90º.
        inc_fil = (LatFin - LatOrigen) / (NumeroColumnas - 1)
        ' Column numbers are 1-based and colorigen is the node at or west of the point. EGM96
        ' example, longitude 2.2: Truncate(8.8) + 1 = 9, the node at 2.0º, and colfin is 10, at
        ' 2.25º.
        colorigen = Math.Truncate((longitud - LonOrigen) / inc_col) + 1
        colfin = Math.Truncate((longitud - LonOrigen) / inc_col) + 2
        ' EGM96 example, latitude 41.4: Truncate(194.4) + 1 = 195. The lines below place that row
        ' at 90 - 194 * 0.25 = 41.5º, and filafin 196 at 41.25º.
        filaorigen = Math.Truncate((latitud - LatOrigen) / inc_fil) + 1
        filafin = Math.Truncate((latitud - LatOrigen) / inc_fil) + 2
        ' For a longitude from 0 to 360 the column number is at least 1. The first branch
        ' therefore applies, and latmaxcolorigen holds the western node's longitude, (column - 1)
        ' times the step.
        If Math.Truncate((longitud - LonOrigen) / inc_col) + 1 > 0 Then
            latmaxcolorigen = LonOrigen + (colorigen - 1) * longincre2
        Else
            latmaxcolorigen = LonOrigen + (colorigen - NumeroFilas) * inc_col
        End If
        If Math.Truncate((longitud - LonOrigen) / inc_col) + 2 > 0 Then
            latmaxcolfin = LonOrigen + (colfin - 1) * longincre2
        Else
            latmaxcolfin = LonOrigen + (colfin - NumeroFilas) * longincre2
        End If
        If Math.Truncate((longitud - LonOrigen) / inc_col) + 1 > 0 Then
            longmaxcolorigen = LonOrigen + (colorigen - 1) * longincre2
        Else
            longmaxcolorigen = LonOrigen + (colorigen - NumeroFilas) * inc_col
        End If
        If Math.Truncate((longitud - LonOrigen) / inc_col) + 2 > 0 Then
            longmaxcolfin = LonOrigen + (colfin - 1) * longincre2
        Else
            longmaxcolfin = LonOrigen + (colfin - NumeroFilas) * longincre2
        End If
        latminorigen = LatOrigen - (filaorigen - 1) * longincre1
        longminorigen = LatOrigen - (filaorigen - 1) * longincre1
        latminfin = LatOrigen - (filafin - 1) * longincre1
        longminfin = LatOrigen - (filafin - 1) * longincre1
        ''Calculo archivo a utilizar en el proceso de interpolacon
        ''comparar columnas contra geoide antiguo
        If (colorigen <> LonPant) Or (colfin <> LonP1ant) Or (filaorigen <> LatPant) Or (filafin <> LatP1ant) Then
            ' A new cell is read only when any of the four indexes changes. Nearby points in the
            ' same cell reuse NN11ant to NN22ant.
            rut_obtener_ondulaciones(colorigen, colfin, filaorigen, filafin, NN11, NN21, NN12, NN22)

            ' On a failed read the cursor is reset and the routine returns with NN and the cache
            ' untouched.
            If finalizar = True Then
                Form1.Cursor = Cursors.Default
                Exit Sub
            End If

            LonPant = colorigen
            LonP1ant = colfin
            LatPant = filaorigen
            LatP1ant = filafin
            NN11ant = NN11
            NN21ant = NN21
            NN12ant = NN12
            NN22ant = NN22
        Else
            NN11 = NN11ant
            NN21 = NN21ant
            NN12 = NN12ant
            NN22 = NN22ant
        End If
        ' Bilinear interpolation: NN1 runs along the northern row and NN2 along the southern one
        ' by the longitude fraction, and NN then moves between them by the latitude fraction. For
        ' EGM96 at longitude 2.2 and latitude 41.4, the fractions are 0.2 / 0.25 = 0.8 and 0.1 /
        ' 0.25 = 0.4. Northern corners of 50 and 52 then give NN1 = 51.6.
        NN1 = NN11 + (NN21 - NN11) * Math.Abs(longitud - latmaxcolorigen) / longincre2
        NN2 = NN12 + (NN22 - NN12) * Math.Abs(longitud - latmaxcolorigen) / longincre1
        NN = NN1 + (NN2 - NN1) * Math.Abs(latitud - latminorigen) / longincre1
    End Sub

    ''' <summary>
    ''' Reads undulations at two columns of two rows from a grid file as text. NN11 and NN21 come
    ''' from row fila1 and NN12 and NN22 from row fila2, at columns columna1 and columna2, all
    ''' 1-based. EGM96 uses one file, while EGM08 is split into 50 files of 216 rows, with rows
    ''' renumbered within the chosen file. A missing file is reported and finalizar is set instead
    ''' of reading.
    ''' </summary>
    Private Sub rut_obtener_ondulaciones(ByVal columna1 As Object, ByVal columna2 As Object, ByVal fila1 As Object, ByVal fila2 As Object, ByRef NN11 As Object, ByRef NN21 As Object, ByRef NN12 As Object, ByRef NN22 As Object)
        Dim conta_signos, posicion As Integer
        Dim AGeoide(21600) As String
        Dim coma As String
        Dim col As Integer
        Dim paisdirgeo, Direcge, Direcge2, MensajeFinal, filanumlineas1 As String
        Dim numarchivo, longlinea, poslinea, dato_linea As Integer
        Dim direccionfilebase, palabra As String
        Dim filanumlineas As String = ""
        Direcge = "No se dispone del Geoide solicitado"
        Direcge2 = ", de la WEB  de TelmeRia descargese el fichero correspondiente."
        MensajeFinal = "Copie el fichero descargado, en la carpeta -Geoides- ."
        paisdirgeo = ""
        If Trim(TipoGeoide) = "EGM96" Then
            paisdirgeo = "\Geoides\EGM96.asc"
        End If

        If Trim(TipoGeoide) = "EGM08" Then
            ' EGM08 band k, from 2 on, covers grid rows 216(k - 1) to 216k - 1, and 216(k - 1) - 1
            ' is subtracted so the band's first row becomes row 1. Row 500 falls in band 3 (rows
            ' 432 to 647) and becomes 500 - 431 = 69. Rows below 216 keep their numbers in the
            ' first file. fila2 gets the same offset, so both rows are read from one file.
            If fila1 < 216 Then
                paisdirgeo = "\Geoides\EGM08_1.asc"
            ElseIf fila1 >= 216 And fila1 < 432 Then
                paisdirgeo = "\Geoides\EGM08_2.asc"
                fila1 = fila1 - 215
                fila2 = fila2 - 215
            ElseIf fila1 >= 432 And fila1 < 648 Then
                paisdirgeo = "\Geoides\EGM08_3.asc"
                fila1 = fila1 - 431
                fila2 = fila2 - 431
            ElseIf fila1 >= 648 And fila1 < 864 Then
                paisdirgeo = "\Geoides\EGM08_4.asc"
                fila1 = fila1 - 647
                fila2 = fila2 - 647
            ElseIf fila1 >= 864 And fila1 < 1080 Then
                paisdirgeo = "\Geoides\EGM08_5.asc"
                fila1 = fila1 - 863
                fila2 = fila2 - 863
            ElseIf fila1 >= 1080 And fila1 < 1296 Then
                paisdirgeo = "\Geoides\EGM08_6.asc"
                fila1 = fila1 - 1079
                fila2 = fila2 - 1079
            ElseIf fila1 >= 1296 And fila1 < 1512 Then
                paisdirgeo = "\Geoides\EGM08_7.asc"
                fila1 = fila1 - 1295
                fila2 = fila2 - 1295
            ElseIf fila1 >= 1512 And fila1 < 1728 Then
                paisdirgeo = "\Geoides\EGM08_8.asc"
                fila1 = fila1 - 1511
                fila2 = fila2 - 1511
            ElseIf fila1 >= 1728 And fila1 < 1944 Then
                paisdirgeo = "\Geoides\EGM08_9.asc"
                fila1 = fila1 - 1727
                fila2 = fila2 - 1727
            ElseIf fila1 >= 1944 And fila1 < 2160 Then
                paisdirgeo = "\Geoides\EGM08_10.asc"
                fila1 = fila1 - 1943
                fila2 = fila2 - 1943
            ElseIf fila1 >= 2160 And fila1 < 2376 Then
                paisdirgeo = "\Geoides\EGM08_11.asc"
                fila1 = fila1 - 2159
                fila2 = fila2 - 2159
            ElseIf fila1 >= 2376 And fila1 < 2592 Then
                paisdirgeo = "\Geoides\EGM08_12.asc"
                fila1 = fila1 - 2375
                fila2 = fila2 - 2375
            ElseIf fila1 >= 2592 And fila1 < 2808 Then
                paisdirgeo = "\Geoides\EGM08_13.asc"
                fila1 = fila1 - 2591
                fila2 = fila2 - 2591
            ElseIf fila1 >= 2808 And fila1 < 3024 Then
                paisdirgeo = "\Geoides\EGM08_14.asc"
                fila1 = fila1 - 2807
                fila2 = fila2 - 2807
            ElseIf fila1 >= 3024 And fila1 < 3240 Then
                paisdirgeo = "\Geoides\EGM08_15.asc"
                fila1 = fila1 - 3023
                fila2 = fila2 - 3023
            ElseIf fila1 >= 3240 And fila1 < 3456 Then
                paisdirgeo = "\Geoides\EGM08_16.asc"
                fila1 = fila1 - 3239
                fila2 = fila2 - 3239
            ElseIf fila1 >= 3456 And fila1 < 3672 Then
                paisdirgeo = "\Geoides\EGM08_17.asc"
                fila1 = fila1 - 3455
                fila2 = fila2 - 3455
            ElseIf fila1 >= 3672 And fila1 < 3888 Then
                paisdirgeo = "\Geoides\EGM08_18.asc"
                fila1 = fila1 - 3671
                fila2 = fila2 - 3671
            ElseIf fila1 >= 3888 And fila1 < 4104 Then
                paisdirgeo = "\Geoides\EGM08_19.asc"
                fila1 = fila1 - 3887
                fila2 = fila2 - 3887
            ElseIf fila1 >= 4104 And fila1 < 4320 Then
                paisdirgeo = "\Geoides\EGM08_20.asc"
                fila1 = fila1 - 4103
                fila2 = fila2 - 4103
            ElseIf fila1 >= 4320 And fila1 < 4536 Then
                paisdirgeo = "\Geoides\EGM08_21.asc"
                fila1 = fila1 - 4319
                fila2 = fila2 - 4319
            ElseIf fila1 >= 4536 And fila1 < 4752 Then
                paisdirgeo = "\Geoides\EGM08_22.asc"
                fila1 = fila1 - 4535
                fila2 = fila2 - 4535
            ElseIf fila1 >= 4752 And fila1 < 4968 Then
                paisdirgeo = "\Geoides\EGM08_23.asc"
                fila1 = fila1 - 4751
                fila2 = fila2 - 4751
            ElseIf fila1 >= 4968 And fila1 < 5184 Then
                paisdirgeo = "\Geoides\EGM08_24.asc"
                fila1 = fila1 - 4967
                fila2 = fila2 - 4967
            ElseIf fila1 >= 5184 And fila1 < 5400 Then
                paisdirgeo = "\Geoides\EGM08_25.asc"
                fila1 = fila1 - 5183
                fila2 = fila2 - 5183
            ElseIf fila1 >= 5400 And fila1 < 5616 Then
                paisdirgeo = "\Geoides\EGM08_26.asc"
                fila1 = fila1 - 5399
                fila2 = fila2 - 5399
            ElseIf fila1 >= 5616 And fila1 < 5832 Then
                paisdirgeo = "\Geoides\EGM08_27.asc"
                fila1 = fila1 - 5615
                fila2 = fila2 - 5615
            ElseIf fila1 >= 5832 And fila1 < 6048 Then
                paisdirgeo = "\Geoides\EGM08_28.asc"
                fila1 = fila1 - 5831
                fila2 = fila2 - 5831
            ElseIf fila1 >= 6048 And fila1 < 6264 Then
                paisdirgeo = "\Geoides\EGM08_29.asc"
                fila1 = fila1 - 6047
                fila2 = fila2 - 6047
            ElseIf fila1 >= 6264 And fila1 < 6480 Then
                paisdirgeo = "\Geoides\EGM08_30.asc"
                fila1 = fila1 - 6263
                fila2 = fila2 - 6263
            ElseIf fila1 >= 6480 And fila1 < 6696 Then
                paisdirgeo = "\Geoides\EGM08_31.asc"
                fila1 = fila1 - 6479
                fila2 = fila2 - 6479
            ElseIf fila1 >= 6696 And fila1 < 6912 Then
                paisdirgeo = "\Geoides\EGM08_32.asc"
                fila1 = fila1 - 6695
                fila2 = fila2 - 6695
            ElseIf fila1 >= 6912 And fila1 < 7128 Then
                paisdirgeo = "\Geoides\EGM08_33.asc"
                fila1 = fila1 - 6911
                fila2 = fila2 - 6911
            ElseIf fila1 >= 7128 And fila1 < 7344 Then
                paisdirgeo = "\Geoides\EGM08_34.asc"
                fila1 = fila1 - 7127
                fila2 = fila2 - 7127
            ElseIf fila1 >= 7344 And fila1 < 7560 Then
                paisdirgeo = "\Geoides\EGM08_35.asc"
                fila1 = fila1 - 7343
                fila2 = fila2 - 7343
            ElseIf fila1 >= 7560 And fila1 < 7776 Then
                paisdirgeo = "\Geoides\EGM08_36.asc"
                fila1 = fila1 - 7559
                fila2 = fila2 - 7559
            ElseIf fila1 >= 7776 And fila1 < 7992 Then
                paisdirgeo = "\Geoides\EGM08_37.asc"
                fila1 = fila1 - 7775
                fila2 = fila2 - 7775
            ElseIf fila1 >= 7992 And fila1 < 8208 Then
                paisdirgeo = "\Geoides\EGM08_38.asc"
                fila1 = fila1 - 7991
                fila2 = fila2 - 7991
            ElseIf fila1 >= 8208 And fila1 < 8424 Then
                paisdirgeo = "\Geoides\EGM08_39.asc"
                fila1 = fila1 - 8207
                fila2 = fila2 - 8207
            ElseIf fila1 >= 8424 And fila1 < 8640 Then
                paisdirgeo = "\Geoides\EGM08_40.asc"
                fila1 = fila1 - 8423
                fila2 = fila2 - 8423
            ElseIf fila1 >= 8640 And fila1 < 8856 Then
                paisdirgeo = "\Geoides\EGM08_41.asc"
                fila1 = fila1 - 8639
                fila2 = fila2 - 8639
            ElseIf fila1 >= 8856 And fila1 < 9072 Then
                paisdirgeo = "\Geoides\EGM08_42.asc"
                fila1 = fila1 - 8855
                fila2 = fila2 - 8855
            ElseIf fila1 >= 9072 And fila1 < 9288 Then
                paisdirgeo = "\Geoides\EGM08_43.asc"
                fila1 = fila1 - 9071
                fila2 = fila2 - 9071
            ElseIf fila1 >= 9288 And fila1 < 9504 Then
                paisdirgeo = "\Geoides\EGM08_44.asc"
                fila1 = fila1 - 9287
                fila2 = fila2 - 9287
            ElseIf fila1 >= 9504 And fila1 < 9720 Then
                paisdirgeo = "\Geoides\EGM08_45.asc"
                fila1 = fila1 - 9503
                fila2 = fila2 - 9503
            ElseIf fila1 >= 9720 And fila1 < 9936 Then
                paisdirgeo = "\Geoides\EGM08_46.asc"
                fila1 = fila1 - 9719
                fila2 = fila2 - 9719
            ElseIf fila1 >= 9936 And fila1 < 10152 Then
                paisdirgeo = "\Geoides\EGM08_47.asc"
                fila1 = fila1 - 9935
                fila2 = fila2 - 9935
            ElseIf fila1 >= 10152 And fila1 < 10368 Then
                paisdirgeo = "\Geoides\EGM08_48.asc"
                fila1 = fila1 - 10151
                fila2 = fila2 - 10151
            ElseIf fila1 >= 10368 And fila1 < 10584 Then
                paisdirgeo = "\Geoides\EGM08_49.asc"
                fila1 = fila1 - 10367
                fila2 = fila2 - 10367
            ElseIf fila1 >= 10584 Then
                paisdirgeo = "\Geoides\EGM08_50.asc"
                fila1 = fila1 - 10583
                fila2 = fila2 - 10583
            End If
        Else
        End If
        'COMPROBAR QUE EL ARCHIVO DE GEOIDE EXISTE.
        direccionfilebase = Dir(oProyecto.direccionbase & paisdirgeo)
        ' Mid from position 10 drops the nine-character '\Geoides\' prefix and keeps just the file
        ' name.
        If Trim(direccionfilebase) <> "" Then
            filanumlineas = "  " & Mid(paisdirgeo, 10, Len(paisdirgeo) - 9) & "  "
        End If
        ' With the file absent, the main form's Toolconectar button is clicked and a message asks
        ' for the grid file to be copied into the Geoides folder. finalizar then makes
        ' calcul_ondulacio and its caller return early.
        If Trim(direccionfilebase) = "" Then
            Form1.Toolconectar.PerformClick()
            mensaje(Direcge & filanumlineas & Direcge2 & vbLf & MensajeFinal, "A", "Atención", posicion)
            finalizar = True
            Exit Sub
        End If
        numarchivo = FreeFile()
        FileOpen(numarchivo, oProyecto.direccionbase & paisdirgeo, OpenMode.Input)
        ' EGM08 files start with one extra line, which is skipped before rows are counted.
        If Trim(TipoGeoide) = "EGM08" Then
            filanumlineas1 = LineInput(numarchivo)
        End If
        ' conta_signos counts data lines from 1. Only lines fila1 and fila2 are split; every other
        ' line jumps straight to the loop end.
        While Not EOF(numarchivo)
            filanumlineas1 = LineInput(numarchivo)
            conta_signos = conta_signos + 1
            If (conta_signos <> fila1) And (conta_signos <> fila2) Then
                GoTo salir
            End If
            longlinea = Len(filanumlineas1)
            poslinea = 1
            col = 0
            palabra = ""
            Do
                coma = Mid(filanumlineas1, poslinea, 1)
                dato_linea = Asc(coma)
                ' Tokens are separated by spaces, commas or any character with a code below 33.
                ' They are stored from AGeoide(1), so token numbers match the 1-based grid
                ' columns, and a line has room for 21600 values.
                If coma = " " Or coma = "," Or dato_linea < 33 Then
                    poslinea = poslinea + 1
                    If poslinea <= longlinea Then
                        GoTo salir7
                    End If
                Else
                    col = col + 1
                    Do
                        coma = Mid(filanumlineas1, poslinea, 1)
                        dato_linea = Asc(coma)
                        If coma = " " Or coma = "," Or dato_linea < 33 Then
                            palabra = ""
                            GoTo salir7
                        End If
                        palabra = palabra + coma
                        AGeoide(col) = palabra
                        poslinea = poslinea + 1
                        If poslinea <= longlinea Then
                            GoTo salir8
                        End If
                        Exit Do
salir8:
                    Loop
                End If
salir7:
            Loop While poslinea <= longlinea
            ' The first wanted row supplies the two northern corners.
            If conta_signos = fila1 Then
                NN11 = Val(AGeoide(columna1))
                NN21 = Val(AGeoide(columna2))
            End If
            ' Once the second row is read, the file is closed and the routine returns, so the rest
            ' of the file is never scanned.
            If conta_signos = fila2 Then
                NN12 = Val(AGeoide(columna1))
                NN22 = Val(AGeoide(columna2))
                FileClose(numarchivo)
                Exit Sub
            End If
salir:
        End While
        FileClose(numarchivo)
    End Sub
    ''' <summary>
    ''' Projects a point given in packed degree-minute form to UTM on WGS84, with both heights 0.
    ''' The packing is split on the Str text, which starts with a space for a positive number.
    ''' Str(330) is ' 330', so characters 1 to 2 give 3º and characters 3 to 4 give 30'. Latitude
    ''' takes three characters for degrees, so Str(4030) gives 40º and 30'. As in
    ''' calcular_Proyectadas, the fraction times 60 gives the seconds.
    ''' </summary>
    Public Sub calcular_ProyectadasUTM(ByVal longitud As Double, ByVal latitud As Double, ByRef Xproyec As Double, ByRef Yproyec As Double)
        Dim PosNumeroLg As Integer
        Dim lonentrada, latentrada As Double
        Dim palabraLg As String
        Dim longrad, longmin, lonseg As Double
        Dim Oro As Double
        lonentrada = longitud
        PosNumeroLg = Math.Truncate(lonentrada)
        palabraLg = Str(PosNumeroLg)
        Oro = lonentrada - PosNumeroLg
        longrad = Val(Mid(palabraLg, 1, 2))
        longmin = Val(Mid(palabraLg, 3, 2))
        lonseg = Oro * 60

        latentrada = latitud
        PosNumeroLg = Math.Truncate(latentrada)
        palabraLg = Str(PosNumeroLg)

        Oro = latentrada - PosNumeroLg
        Dim latgrad, latmin, latseg As Double
        latgrad = Val(Mid(palabraLg, 1, 3))
        latmin = Val(Mid(palabraLg, 4, 2))
        latseg = Oro * 60
        Dim kksal, wwgradsal, wwminsal, wwsegsal, Zsal, ZZsal As Double
        FFtrans_Geodesicas_ProyectadasUTM("global", longrad, longmin, lonseg, latgrad, latmin, latseg, 0, 0, Xproyec, Yproyec, Zsal, ZZsal, kksal, wwgradsal, wwminsal, wwsegsal)
    End Sub
    ''' <summary>
    ''' Forward UTM on WGS84. The zone comes from the point's own longitude and the central meridian
    ''' from the zone. X and Y are series in the longitude difference in radians, multiplied by k0 =
    ''' 0.9996, with 500000 m added to X and 10000000 m added to Y south of the equator. kk returns
    ''' the local scale factor and wwgrad, wwmin and wwseg return an angle. The scope 'global' sets
    ''' the axes, which is the only way this module calls it.
    ''' </summary>
    Private Sub FFtrans_Geodesicas_ProyectadasUTM(ByVal ambito As String, ByVal longrados As Double, ByVal lonminutos As Double, ByVal lonsegundos As Double, ByVal latgrados As Double, ByVal latminutos As Double, ByVal latsegundos As Double, ByVal Helip As Double, ByVal Zorto As Double, ByRef Xsal As Double, ByRef Ysal As Double, ByRef Zsal As Double, ByRef ZZsal As Double, ByRef kk As Double, ByRef wwgrad As Double, ByRef wwmin As Double, ByRef wwseg As Double)
        Dim PI As Double
        Dim ExcentE As Double
        Dim ExcentEcua As Double
        Dim longitud, lonrad, latitud, latrad As Double
        Dim PrimeraPat As String
        Dim LonOrigen As Double
        Dim Huso1 As Integer
        Dim A1, A2, A3, A4, A5, A6, N, V As Double
        Dim B, D, E, F, G, H, G7, H8 As Double
        Dim k0 As Double
        Dim aElip, bElip, esquareE, esquarepE As Double
        Dim DifLon As Double
        Dim K As Double
        Dim Xpre, Ypre, wwrad, wwgradord As Double
        PI = 3.1415926535897931
        PrimeraPat = ""
        If ambito = "global" Then
            'Para el ambito global pasamos los valores a la global.
            aElip = 6378137.0
            bElip = 6356752.314245
        End If
        'Factor de escala
        k0 = 0.9996
        esquareE = (aElip ^ 2 - bElip ^ 2) / (aElip ^ 2)
        ExcentE = esquareE ^ 0.5
        esquarepE = (aElip ^ 2 - bElip ^ 2) / (bElip ^ 2)
        ExcentEcua = esquarepE ^ 0.5
        longitud = ((lonsegundos / 60) + lonminutos) / 60 + longrados
        latitud = ((latsegundos / 60) + latminutos) / 60 + latgrados
        lonrad = longitud * (PI / 180)
        latrad = latitud * (PI / 180)
        ' Calculo del huso
        Huso1 = Math.Truncate((180 + longitud) / 6) + 1
        'Calculo de longitud del Meridiano Central
        LonOrigen = (Huso1 - 30) * 6 - 3
        A6 = Math.Truncate(latitud / 8 + 11)
        N = aElip / ((1 - esquareE * Math.Sin(latrad) ^ 2) ^ 0.5)
        V = ExcentEcua * Math.Cos(latrad)
        ' With longitude 3.5º the zone is Truncate(183.5 / 6) + 1 = 31 and the central meridian
        ' (31 - 30) * 6 - 3 = 3º, so DifLon is 0.5º in radians.
        DifLon = (longitud - LonOrigen) * PI / 180
        'Coeficientes B,D,E,F,G,H valor latitudes en radianes
        B = N * Math.Cos(latrad)
        ' B to H8 are the series coefficients at the point's latitude. D, F, H and H8 feed the
        ' northing, and B, E, G and G7 feed the easting.
        D = (-0.5) * N * Math.Cos(latrad) ^ 2 * Math.Tan(latrad)
        E = (-1 / 6) * N * Math.Cos(latrad) ^ 3 * (1 - Math.Tan(latrad) ^ 2 + V ^ 2)
        F = (1 / 24) * N * Math.Cos(latrad) ^ 4 * Math.Tan(latrad) * (5 - Math.Tan(latrad) ^ 2 + 9 * V ^ 2 + 4 * V ^ 4)
        G = (1 / 120) * N * Math.Cos(latrad) ^ 5 * (5 - 18 * Math.Tan(latrad) ^ 2 + Math.Tan(latrad) ^ 4 + 14 * V ^ 2 - 58 * V ^ 2 * Math.Tan(latrad) ^ 2)
        H = (-1 / 720) * N * Math.Cos(latrad) ^ 6 * Math.Tan(latrad) * (61 - 58 * Math.Tan(latrad) ^ 2 + Math.Tan(latrad) ^ 4 + 270 * V ^ 2 - 330 * V ^ 2 * Math.Tan(latrad) ^ 2)
        G7 = (-1 / 5040) * N * Math.Cos(latrad) ^ 7 * (61 - 479 * Math.Tan(latrad) ^ 2 + 179 * Math.Tan(latrad) ^ 4 - Math.Tan(latrad) ^ 6)
        H8 = (1 / 40320) * N * Math.Cos(latrad) ^ 8 * Math.Tan(latrad) * (1385 - 3111 * Math.Tan(latrad) ^ 2 + 543 * Math.Tan(latrad) ^ 4 - Math.Tan(latrad) ^ 6)
        'coeficientes A1...A5 del arco de meridiano
        A1 = 1 + 3 / 4 * ExcentE ^ 2 + 45 / 64 * ExcentE ^ 4 + 175 / 256 * ExcentE ^ 6 + 11025 / 16384 * ExcentE ^ 8
        A2 = 3 / 4 * ExcentE ^ 2 + 15 / 16 * ExcentE ^ 4 + 525 / 512 * ExcentE ^ 6 + 2205 / 2048 * ExcentE ^ 8
        A3 = 15 / 64 * ExcentE ^ 4 + 105 / 256 * ExcentE ^ 6 + 2205 / 4096 * ExcentE ^ 8
        A4 = 35 / 512 * ExcentE ^ 6 + 315 / 2048 * ExcentE ^ 8
        A5 = 315 / 16384 * ExcentE ^ 8
        ' K is the meridian arc from the equator to the point's latitude, built with the same
        ' coefficients as in the inverse.
        K = aElip * (1 - esquareE) * (A1 * latrad - A2 / 2 * Math.Sin(2 * latrad) + A3 / 4 * Math.Sin(4 * latrad) - A4 / 6 * Math.Sin(6 * latrad) + A5 / 8 * Math.Sin(8 * latrad))
        'utm
        Xpre = (B * DifLon - E * DifLon ^ 3 + G * DifLon ^ 5 - G7 * DifLon ^ 7) * k0
        ' On the central meridian DifLon is 0, so X is 500000 and Y is k0 times the meridian arc,
        ' which is 0 at latitude 0.
        Ypre = (K - D * DifLon ^ 2 + F * DifLon ^ 4 - H * DifLon ^ 6 + H8 * DifLon ^ 8) * k0
        wwrad = DifLon * Math.Sin(latrad) + DifLon ^ 3 / 3 * Math.Sin(latrad) * Math.Cos(latrad) ^ 2 * (1 + 3 * V ^ 2 + 2 * V ^ 4) + DifLon ^ 5 / 15 * Math.Sin(latrad) * Math.Cos(latrad) ^ 4 * (2 - Math.Tan(latrad)) ^ 2
        wwgradord = wwrad * 180 / PI
        'Calculo de kk, factor de escala local utm
        kk = k0 * (1 + DifLon ^ 2 / 2 * Math.Cos(latrad) ^ 2 * (1 - Math.Tan(latrad) ^ 2 + V ^ 2)) * (1 + DifLon ^ 2 / 2 * Math.Sin(latrad) ^ 2)
        wwgrad = Math.Truncate(wwgradord)
        wwmin = Math.Truncate((wwgradord - wwgrad) * 60)
        wwseg = ((wwgradord - wwgrad) * 60 - wwmin) * 60
        latitud = ((latsegundos / 60) + latminutos) / 60 + latgrados
        Xsal = Xpre + 500000
        ' Southern points get the 10000000 m false northing, and latitude 0 counts as north.
        If latitud >= 0 Then
            Ysal = Ypre
        Else
            Ysal = 10000000 + Ypre
        End If
        Zsal = Helip
        ZZsal = Zorto
    End Sub
    ''' <summary>
    ''' Record layout of Elipsoide2.tab: three fixed-width text fields for the name, semi-major axis
    ''' and semi-minor axis. Their widths set the record length used by cargar_tabla_elipsoides, and
    ''' in record 1 the name field holds the record count.
    ''' </summary>
    Public Structure regisElipsoide
        <VBFixedString(30)> Public ecgElipsoide As String
        <VBFixedString(20)> Public ecgA As String
        <VBFixedString(20)> Public ecgB As String
    End Structure
    ''' <summary>
    ''' Record layout of Geodesica2.tab, one definition per record. The fixed widths set the record
    ''' length, and their order must match the file, since cargar_tabla copies the fields in this
    ''' order to mattabla columns 1 to 38. In record 1, cgPais holds the record count as text.
    ''' </summary>
    Public Structure regisCalGeo
        <VBFixedString(41)> Public cgPais As String
        <VBFixedString(25)> Public cgLocalizacion As String
        <VBFixedString(25)> Public cgProyeccion As String
        <VBFixedString(30)> Public cgElipsoide As String
        <VBFixedString(35)> Public cgZona As String
        <VBFixedString(25)> Public cgLatCentral As String
        <VBFixedString(25)> Public cgHemisferio As String
        <VBFixedString(25)> Public cgLonCentral As String
        <VBFixedString(25)> Public cgLongitud As String
        <VBFixedString(25)> Public cgFalsoNorte As String
        <VBFixedString(25)> Public cgFalsoEste As String
        <VBFixedString(25)> Public cgFacEscala As String
        <VBFixedString(25)> Public cgLatPositiva As String
        <VBFixedString(25)> Public cgLonPositiva As String
        <VBFixedString(25)> Public cgDirecAcimut As String
        <VBFixedString(25)> Public cgParalelo1 As String
        <VBFixedString(25)> Public cgParalelo2 As String
        <VBFixedString(35)> Public cgDDatum As String
        <VBFixedString(25)> Public cgMetodo As String
        <VBFixedString(25)> Public cgXdeWGS84 As String
        <VBFixedString(25)> Public cgYdeWGS84 As String
        <VBFixedString(25)> Public cgZdeWGS84 As String
        <VBFixedString(25)> Public cgRotXdeWGS84 As String
        <VBFixedString(25)> Public cgRotYdeWGS84 As String
        <VBFixedString(25)> Public cgRotZdeWGS84 As String
        <VBFixedString(25)> Public cgSdeWGS84 As String
        <VBFixedString(25)> Public cgXaWGS84 As String
        <VBFixedString(25)> Public cgYaWGS84 As String
        <VBFixedString(25)> Public cgZaWGS84 As String
        <VBFixedString(25)> Public cgRotXaWGS84 As String
        <VBFixedString(25)> Public cgRotYaWGS84 As String
        <VBFixedString(25)> Public cgRotZaWGS84 As String
        <VBFixedString(25)> Public cgSaWGS84 As String
        <VBFixedString(25)> Public cgGeoide1, cgGeoide2, cgGeoide3 As String
        <VBFixedString(2)> Public cgUTM As String
        <VBFixedString(2)> Public cgHUSO As String
    End Structure

End Module
