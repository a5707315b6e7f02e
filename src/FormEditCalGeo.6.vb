' Handlers and loaders for a geodetic-parameters edit form. Angle and parameter boxes are
' reformatted when focus leaves them, and two boxes feed a derived value computed as A/(A-B). Two
' loaders fill form-level tables from a header-led, bar-separated text file and then from an
' optional fixed-record file. The projection loader fills mattabla and totmattabla. The ellipsoid
' loader fills mattablaelipsoides, totmattablaelipsoidesori and totmattablaelipsoides. The
' ellipsoid combo handler reads totmattablaelipsoidesori as its separator index, and the UTM zone
' and hemisphere combos only trigger a lookup while checkUTM has enabled them.
Partial Class FormEditCalGeo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handler and the four after it differ only in the box they pass to rut_decimales. Each
    ''' runs when focus leaves its box, so the call sees the finished entry rather than every
    ''' keystroke.
    ''' </summary>
    Private Sub textSde_LostFocus(sender As Object, e As EventArgs) Handles textSde.LostFocus
        rut_decimales(3, 8, textSde.Text)
    End Sub

    Private Sub textRotXa_LostFocus(sender As Object, e As EventArgs) Handles textRotXa.LostFocus
        rut_decimales(3, 8, textRotXa.Text)
    End Sub

    Private Sub textRotYa_LostFocus(sender As Object, e As EventArgs) Handles textRotYa.LostFocus
        rut_decimales(3, 8, textRotYa.Text)
    End Sub

    Private Sub textRotZa_LostFocus(sender As Object, e As EventArgs) Handles textRotZa.LostFocus
        rut_decimales(3, 8, textRotZa.Text)
    End Sub

    Private Sub textSa_LostFocus(sender As Object, e As EventArgs) Handles textSa.LostFocus
        rut_decimales(3, 8, textSa.Text)
    End Sub

    Private Sub comboElipL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboElipL.SelectedIndexChanged
        ' Keeps the selection off the separator, which follows the built-in ellipsoids, by moving it
        ' to the last built-in one. The second event this raises sees that index and changes nothing.
        If comboElipL.SelectedIndex = totmattablaelipsoidesori Then
            comboElipL.SelectedIndex = totmattablaelipsoidesori - 1
        End If
        ' Under Mono a DropDownList combo raises no TextChanged when its selection changes, so the
        ' lookup that comboElipL_TextChanged does runs here as well.
        If AplicaOrigen = False Then buscarEnseñar_datosElipsoide()
    End Sub

    ''' <summary>
    ''' This path is gated by the same AplicaOrigen test as the SelectedIndexChanged path. While
    ''' that flag is True, no selection change runs buscarEnseñar_datosElipsoide from either
    ''' handler.
    ''' </summary>
    Private Sub comboElipL_TextChanged(sender As Object, e As EventArgs) Handles comboElipL.TextChanged
        If AplicaOrigen = False Then
            buscarEnseñar_datosElipsoide()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the derived box as 1/((A-B)/A), which is A/(A-B), and shows it with six decimals.
    ''' Example: A=6378137 and B=6356752.314 give A-B=21384.686, so the box shows about 298.257.
    ''' </summary>
    Private Sub textAlocal_TextChanged(sender As Object, e As EventArgs) Handles textAlocal.TextChanged
        Dim textaaux As String
        Dim textbaux As String
        Dim textachatalocal2 As Double
        textaaux = textAlocal.Text
        textbaux = textBlocal.Text
        ' The quotient is computed before the emptiness test. With an empty box, Val gives 0 and
        ' Double division returns NaN or infinity instead of throwing, and the Else branch then
        ' discards that result.
        textachatalocal2 = (Val(textaaux) - Val(textbaux)) / Val(textaaux)
        If textAlocal.Text <> "" And textBlocal.Text <> "" Then
            textachatalocal.Text = Format(1 / textachatalocal2, "0.000000")
            textachatalocal.BackColor = Color.LightGray
        Else
            ' If either box is empty the derived box shows zero. Both branches paint it light
            ' gray.
            textachatalocal.Text = Format(0, "0.000000")
            textachatalocal.BackColor = Color.LightGray
        End If
        rutpunto(textachatalocal.Text)
    End Sub

    ''' <summary>
    ''' Same computation as textAlocal_TextChanged, so the derived box follows whichever of the two
    ''' inputs changes.
    ''' </summary>
    Private Sub textBlocal_TextChanged(sender As Object, e As EventArgs) Handles textBlocal.TextChanged
        Dim textaaux As String
        Dim textbaux As String
        Dim textachatalocal2 As Double
        textaaux = textAlocal.Text
        textbaux = textBlocal.Text
        textachatalocal2 = (Val(textaaux) - Val(textbaux)) / Val(textaaux)
        If textAlocal.Text <> "" And textBlocal.Text <> "" Then
            textachatalocal.Text = Format(1 / textachatalocal2, "0.000000")
            textachatalocal.BackColor = Color.LightGray
        Else
            textachatalocal.Text = Format(0, "0.000000")
            textachatalocal.BackColor = Color.LightGray
        End If
        rutpunto(textachatalocal.Text)
    End Sub

    ''' <summary>
    ''' Builds mattabla, one row per projection entry. Rows come first from geodesica.tab and then
    ''' from Geodesica2.tab when it exists, and totmattabla ends up as the total row count.
    ''' </summary>
    Private Sub cargar_tabla()
        Dim Regis As New regisCalGeo
        Dim strinter(36) As String
        Dim inter1 As String
        Dim inter11 As Integer
        Dim nnn As Integer
        Dim Interorigen As Integer
        Dim longitudRegis1 As Integer
        Dim Interdes As Integer
        Dim linea As String
        Dim longitudregis As Integer
        Dim numcamposfijos As Integer
        Dim indcampo As Integer
        Dim cp As Integer
        Dim contar As Integer
        Dim valor_campolibre As String
        Dim aux_reading() As Integer  'Matriz Auxiliar de lectura de datos
        Dim num_records_reading_int As Integer

        '''''''''   Inicio cargar tabla proyecciones ''''''''''''''''''''''''''''
        Interorigen = FreeFile()
        Dim inter0 As Integer
        ' Opens the text table for sequential reading under a file number from FreeFile, which is
        ' released by the FileClose below.
        FileOpen(Interorigen, oProyecto.direccionbase & "\Geoides\geodesica.tab", OpenMode.Input)
        inter0 = 0
        numcamposfijos = 0
        contar = 0
        Do Until EOF(Interorigen)
            inter1 = LineInput(Interorigen)
            inter0 = inter0 + 1
            ' The first line read is treated as a header and skipped.
            If inter0 = 1 Then
            Else
                ' Blank lines are skipped without producing a row or consuming a row index.
                If Trim(inter1) = "" Then
                    Continue Do
                End If
                longitudregis = Len(inter1)
                indcampo = 1

                ' cp starts at -1, so the first field of a line lands in strinter(0). The copy
                ' loops start at 1, so mattabla columns 1 to 36 come from the second through
                ' thirty-seventh fields.
                cp = -1
                valor_campolibre = ""
                Do Until indcampo > (longitudregis)    'recorre los valores de las casillas
                    linea = Mid(inter1, indcampo, 1)
                    inter11 = Asc(linea)
                    ' An eight-character line with a tab at a field start or at a bar is dropped
                    ' whole without adding a row.
                    If longitudregis = 8 And inter11 = 9 Then
                        GoTo siguiente_linea
                    End If
                    ' A bar only advances the position. Two bars in a row therefore produce no
                    ' field, and the values after them move down one index.
                    If linea = "|" Then
                        indcampo = indcampo + 1
                    Else    ' campos fijos
                        cp = cp + 1
                        Do
                            linea = Mid(inter1, indcampo, 1)
                            inter11 = Asc(linea)

                            ' Tabs inside a field become spaces; Trim later removes them only at
                            ' the ends.
                            If inter11 = 9 Then
                                linea = " "
                            End If
                            ' Leaving indcampo on the bar lets the outer loop consume it and start
                            ' the next field.
                            If linea = "|" Then
                                valor_campolibre = ""
                                Exit Do
                            Else
                                valor_campolibre = valor_campolibre & linea
                            End If
                            ' The value is stored after every character, so a last field with no
                            ' closing bar is still kept.
                            strinter(cp) = valor_campolibre
                            indcampo = indcampo + 1
                        Loop While indcampo <= longitudregis
                    End If
                Loop
                For nnn = 1 To 36
                    rutpunto(strinter(nnn))
                Next
                contar = contar + 1
                ' Rows are 1-based, and contar is the index of the row just filled.
                For nnn = 1 To 36
                    mattabla(contar, nnn) = Trim(strinter(nnn))
                Next
                ' Clearing stops a shorter next line from inheriting this line's trailing values.
                For nnn = 1 To 36
                    strinter(nnn) = ""
                Next
            End If
siguiente_linea:
        Loop
        ' FileClose takes a list of file numbers, here a one-element array.
        ReDim aux_reading(0)
        aux_reading(0) = Interorigen
        FileClose(aux_reading)

        ' Dir returns an empty string when the file is absent, so the fixed-record file is
        ' optional.
        inter1 = Dir(oProyecto.direccionbase & "\Geoides\Geodesica2.tab")

        If Not (inter1 = "") Then
            longitudRegis1 = Len(Regis)
            Interdes = FreeFile()

            ' Random access with the record length set to Len(Regis), so record n is read directly
            ' by number.
            FileOpen(Interdes, oProyecto.direccionbase & "\Geoides\Geodesica2.tab", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, longitudRegis1)
            FileGet(Interdes, Regis, 1)
            ' Record 1 is a header whose cgPais holds the count including itself. N yields records
            ' 2 to N, which is N-1 rows, and a count of 0 or 1 reads nothing.
            num_records_reading_int = Val(Regis.cgPais)
            For nnn = 2 To num_records_reading_int
                FileGet(Interdes, Regis, nnn)
                ' These rows are appended after the text-file rows, continuing the same index.
                contar = contar + 1
                mattabla(contar, 1) = Regis.cgPais
                mattabla(contar, 2) = Regis.cgLocalizacion
                mattabla(contar, 3) = Regis.cgProyeccion
                mattabla(contar, 4) = Regis.cgElipsoide
                mattabla(contar, 5) = Regis.cgZona
                mattabla(contar, 6) = Regis.cgLatCentral
                mattabla(contar, 7) = Regis.cgHemisferio
                mattabla(contar, 8) = Regis.cgLonCentral
                mattabla(contar, 9) = Regis.cgLongitud
                mattabla(contar, 10) = Regis.cgFalsoNorte
                mattabla(contar, 11) = Regis.cgFalsoEste
                mattabla(contar, 12) = Regis.cgFacEscala
                mattabla(contar, 13) = Regis.cgLatPositiva
                mattabla(contar, 14) = Regis.cgLonPositiva
                mattabla(contar, 15) = Regis.cgDirecAcimut
                mattabla(contar, 16) = Regis.cgParalelo1
                mattabla(contar, 17) = Regis.cgParalelo2
                mattabla(contar, 18) = Regis.cgDDatum
                mattabla(contar, 19) = Regis.cgMetodo
                mattabla(contar, 20) = Regis.cgXdeWGS84
                mattabla(contar, 21) = Regis.cgYdeWGS84
                mattabla(contar, 22) = Regis.cgZdeWGS84
                mattabla(contar, 23) = Regis.cgRotXdeWGS84
                mattabla(contar, 24) = Regis.cgRotYdeWGS84
                mattabla(contar, 25) = Regis.cgRotZdeWGS84
                mattabla(contar, 26) = Regis.cgSdeWGS84
                mattabla(contar, 27) = Regis.cgXaWGS84
                mattabla(contar, 28) = Regis.cgYaWGS84
                mattabla(contar, 29) = Regis.cgZaWGS84
                mattabla(contar, 30) = Regis.cgRotXaWGS84
                mattabla(contar, 31) = Regis.cgRotYaWGS84
                mattabla(contar, 32) = Regis.cgRotZaWGS84
                mattabla(contar, 33) = Regis.cgSaWGS84
                mattabla(contar, 34) = Regis.cgGeoide1
                mattabla(contar, 35) = Regis.cgGeoide2
                mattabla(contar, 36) = Regis.cgGeoide3
                ' Only this loop writes columns 37 and 38; rows from the text file get nothing in
                ' them here.
                mattabla(contar, 37) = Trim(Regis.cgUTM)
                mattabla(contar, 38) = Trim(Regis.cgHUSO)
            Next
            ReDim aux_reading(0)
            aux_reading(0) = Interdes
            FileClose(aux_reading)
        End If
        ' totmattabla counts rows from both sources.
        totmattabla = contar

    End Sub

    ''' <summary>
    ''' Fills mattablaelipsoides with a name and two values per row, using the same bar parser as
    ''' cargar_tabla and then the optional Elipsoide2.tab records.
    ''' </summary>
    Private Sub cargar_tabla_elipsoides()
        Dim Regis As New regisElipsoide
        Dim strinter(20) As String
        Dim inter1 As String
        Dim inter11 As Integer
        Dim nnn As Integer
        Dim Interorigen As Integer
        Dim longitudRegis1 As Integer
        Dim Interdes As Integer
        Dim linea As String
        Dim longitudregis As Integer
        Dim numcamposfijos As Integer
        Dim indcampo As Integer
        Dim cp As Integer
        Dim contar As Integer
        Dim valor_campolibre As String
        Dim aux_reading() As Integer  'Matriz Auxiliar de lectura de datos
        Dim num_records_reading_int As Integer

        '''''''''   Inicio cargar tabla Elipsoides ''''''''''''''''''''''''''''
        Interorigen = FreeFile()
        Dim inter0 As Integer
        FileOpen(Interorigen, oProyecto.direccionbase & "\Geoides\elipsoide.tab", OpenMode.Input)
        inter0 = 0
        numcamposfijos = 0
        contar = 0

        Do Until EOF(Interorigen)
            inter1 = LineInput(Interorigen)

            inter0 = inter0 + 1
            If inter0 = 1 Then
            Else

                If Trim(inter1) = "" Then
                    Continue Do
                End If
                longitudregis = Len(inter1)
                indcampo = 1

                ' Unlike cargar_tabla, cp starts at 0 here, so the first field goes to strinter(1)
                ' and is kept.
                cp = 0
                valor_campolibre = ""
                Do Until indcampo > (longitudregis)    'recorre los valores de las casillas
                    linea = Mid(inter1, indcampo, 1)
                    inter11 = Asc(linea)
                    If longitudregis = 8 And inter11 = 9 Then
                        GoTo siguiente_linea
                    End If

                    If linea = "|" Then
                        indcampo = indcampo + 1
                    Else    ' campos fijos
                        cp = cp + 1
                        Do
                            linea = Mid(inter1, indcampo, 1)
                            inter11 = Asc(linea)

                            If inter11 = 9 Then
                                linea = " "
                            End If

                            If linea = "|" Then
                                valor_campolibre = ""
                                Exit Do
                            Else
                                valor_campolibre = valor_campolibre & linea
                            End If
                            strinter(cp) = valor_campolibre
                            indcampo = indcampo + 1
                        Loop While indcampo <= longitudregis

                    End If
                Loop
                ' rutpunto runs on fields 1 to 10, but only the first three are stored below.
                For nnn = 1 To 10
                    rutpunto(strinter(nnn))
                Next
                contar = contar + 1

                mattablaelipsoides(contar, 1) = Trim(strinter(1))
                mattablaelipsoides(contar, 2) = Trim(strinter(2))
                mattablaelipsoides(contar, 3) = Trim(strinter(3))
                ' Only fields 1 to 6 are cleared, which covers the three that are stored.
                strinter(1) = ""
                strinter(2) = ""
                strinter(3) = ""
                strinter(4) = ""
                strinter(5) = ""
                strinter(6) = ""
            End If
siguiente_linea:
        Loop
        ReDim aux_reading(0)
        aux_reading(0) = Interorigen
        FileClose(aux_reading)
        ' totmattablaelipsoidesori is set before the fixed-record rows are appended. It counts
        ' only the text-file ellipsoids, which is the boundary comboElipL_SelectedIndexChanged
        ' treats as the separator index.
        totmattablaelipsoidesori = contar
        ' Lectura del fichero Elipsoide2.tab
        inter1 = Dir(oProyecto.direccionbase & "\Geoides\Elipsoide2.tab")

        If Not (inter1 = "") Then
            longitudRegis1 = Len(Regis)
            Interdes = FreeFile()

            FileOpen(Interdes, oProyecto.direccionbase & "\Geoides\Elipsoide2.tab", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, longitudRegis1)
            FileGet(Interdes, Regis, 1)
            ' The count convention matches Geodesica2.tab: the header record counts itself, so N
            ' gives N-1 rows.
            num_records_reading_int = Val(Regis.ecgElipsoide)
            For nnn = 2 To num_records_reading_int
                FileGet(Interdes, Regis, nnn)

                contar = contar + 1
                ' The name is trimmed, but ecgA and ecgB are stored exactly as read.
                mattablaelipsoides(contar, 1) = Trim(Regis.ecgElipsoide)
                mattablaelipsoides(contar, 2) = Regis.ecgA
                mattablaelipsoides(contar, 3) = Regis.ecgB

            Next
            ReDim aux_reading(0)
            aux_reading(0) = Interdes
            FileClose(aux_reading)
        End If
        ' totmattablaelipsoides covers both sources, while totmattablaelipsoidesori covers only
        ' the first.
        totmattablaelipsoides = contar

    End Sub


    ''' <summary>
    ''' These eight handlers pass a control's Text to a ByRef parameter. Visual Basic copies the
    ''' rewritten string back into the property, so the box shows the formatted angle.
    ''' </summary>
    Private Sub textLonCentral_LostFocus(sender As Object, e As EventArgs) Handles textLonCentral.LostFocus
        rut_darformato_geodesica(textLonCentral.Text, "longitud")
    End Sub
    Private Sub textLadCentral_LostFocus(sender As Object, e As EventArgs) Handles textLadCentral.LostFocus
        rut_darformato_geodesica(textLadCentral.Text, "latitud")
    End Sub
    Private Sub textLonCentral1sp_LostFocus(sender As Object, e As EventArgs) Handles textLonCentral1sp.LostFocus
        rut_darformato_geodesica(textLonCentral1sp.Text, "longitud")
    End Sub
    Private Sub textLadCentral1sp_LostFocus(sender As Object, e As EventArgs) Handles textLadCentral1sp.LostFocus
        rut_darformato_geodesica(textLadCentral1sp.Text, "latitud")
    End Sub
    Private Sub textLonCentral2sp_LostFocus(sender As Object, e As EventArgs) Handles textLonCentral2sp.LostFocus
        rut_darformato_geodesica(textLonCentral2sp.Text, "longitud")
    End Sub
    Private Sub textLadCentral2sp_LostFocus(sender As Object, e As EventArgs) Handles textLadCentral2sp.LostFocus
        rut_darformato_geodesica(textLadCentral2sp.Text, "latitud")
    End Sub
    Private Sub textParalelo12sp_LostFocus(sender As Object, e As EventArgs) Handles textParalelo12sp.LostFocus
        rut_darformato_geodesica(textParalelo12sp.Text, "latitud")
    End Sub
    Private Sub textParalelo22sp_LostFocus(sender As Object, e As EventArgs) Handles textParalelo22sp.LostFocus
        rut_darformato_geodesica(textParalelo22sp.Text, "latitud")
    End Sub

    ''' <summary>
    ''' Splits texto into degrees, minutes and seconds, caps the degrees, and rewrites it as DDº MM'
    ''' SS.SSSSS". Example: "40 25 30.5" becomes 40º 25' 30.50000".
    ''' </summary>
    Private Sub rut_darformato_geodesica(ByRef texto As String, ByVal tipo As String)
        Dim ini1 As Integer
        Dim fin1 As Integer
        Dim ini2 As Integer
        Dim fin2 As Integer
        Dim ini3 As Integer
        Dim fin3 As Integer
        Dim dim_aux As Integer
        Dim parte1 As String
        Dim parte2 As String
        Dim parte3 As String
        Dim textoaux As String
        Dim ind As Integer

        ' An empty or blank box stays as it is instead of becoming 00º 00' 00.00000".
        If Trim(texto) = "" Then
            Exit Sub
        End If
        rutpunto(texto)
        dim_aux = Len(texto)
        textoaux = ""
        parte1 = ""
        parte2 = ""
        parte3 = ""
        ' Finds the first non-space character. For a string of only spaces, ini1 and fin1 keep 0.
        For ind = 1 To dim_aux
            If Mid(texto, ind, 1) <> " " Then
                ini1 = ind
                fin1 = ind
                GoTo salirbucle
            End If
        Next
salirbucle:
        ' A single meaningful character at the very end is the whole degrees part, and minutes and
        ' seconds stay empty.
        If fin1 = dim_aux Then
            parte1 = Mid(texto, ini1, (fin1 - ini1 + 1))
        Else
            ' Degrees end before a space, at a º sign (kept), or at the end of the text. Reaching
            ' the end skips straight to formatting.
            For ind = ini1 To dim_aux
                If Mid(texto, ind, 1) = " " Then
                    fin1 = ind - 1
                    parte1 = Mid(texto, ini1, (fin1 - ini1 + 1))
                    GoTo salirbucle1
                ElseIf Mid(texto, ind, 1) = "º" Then
                    fin1 = ind
                    parte1 = Mid(texto, ini1, (fin1 - ini1 + 1))
                    GoTo salirbucle1
                ElseIf dim_aux = ind Then
                    fin1 = ind
                    parte1 = Mid(texto, ini1, (fin1 - ini1 + 1))
                    GoTo salirbucle2
                End If

            Next
salirbucle1:
            ' Minutes start after the degrees and use the same skip-spaces-then-scan rule, ending
            ' at a space, an apostrophe (kept) or the end of the text.
            ini2 = fin1 + 1
            For ind = ini2 To dim_aux
                If Mid(texto, ind, 1) <> " " Then
                    ini2 = ind
                    fin2 = ind
                    GoTo salirbucle3
                End If
            Next
salirbucle3:
            If fin2 = dim_aux Then
                parte2 = Mid(texto, ini2, (fin2 - ini2 + 1))
                GoTo salirbucle2
            Else
                For ind = ini2 To dim_aux
                    If Mid(texto, ind, 1) = " " Then
                        fin2 = ind - 1
                        parte2 = Mid(texto, ini2, (fin2 - ini2 + 1))
                        GoTo salirbucle4
                    ElseIf Mid(texto, ind, 1) = "'" Then
                        fin2 = ind
                        parte2 = Mid(texto, ini2, (fin2 - ini2 + 1))
                        GoTo salirbucle4
                    ElseIf dim_aux = ind Then
                        fin2 = ind
                        parte2 = Mid(texto, ini2, (fin2 - ini2 + 1))
                        GoTo salirbucle2
                    End If

                Next
            End If
salirbucle4:
            ' Seconds start after the minutes.
            ini3 = fin2 + 1
            For ind = ini3 To dim_aux
                If Mid(texto, ind, 1) <> " " Then
                    ini3 = ind
                    fin3 = ind
                    GoTo salirbucle5
                End If
            Next
salirbucle5:
            If fin3 = dim_aux Then
                parte3 = Mid(texto, ini3, (fin3 - ini3 + 1))
                GoTo salirbucle2
            Else
                ' Seconds end only at a space or the end of the text, so a trailing quote stays in
                ' parte3. Val stops at that quote when reading the number.
                For ind = ini3 To dim_aux
                    If Mid(texto, ind, 1) = " " Then

                        fin3 = ind - 1
                        parte3 = Mid(texto, ini3, (fin3 - ini3 + 1))
                        GoTo salirbucle2
                    ElseIf dim_aux = ind Then

                        fin3 = ind
                        parte3 = Mid(texto, ini3, (fin3 - ini3 + 1))
                        GoTo salirbucle2
                    End If
                Next
            End If
        End If
salirbucle2:
        ' Only the degrees are capped, and only from above. A longitude of "400" becomes 360º 00'
        ' 00.00000", while latitude "95 10" becomes 90º 10' 00.00000" with its minutes kept.
        If tipo = "longitud" And Val(parte1) > 360 Then
            parte1 = "360"
        End If

        If tipo = "latitud" And Val(parte1) > 90 Then
            parte1 = "90"
        End If

        ' Val reads the leading number and stops at º, ' or ". Format "00" rounds, so 45.7 degrees
        ' becomes 46. Seconds get five decimals.
        parte1 = Format(Val(parte1), "00")
        parte2 = Format(Val(parte2), "00")
        parte3 = Format(Val(parte3), "00.00000")
        ' Each part gets its mark appended: º for degrees, ' for minutes and Chr(34), the double
        ' quote, for seconds.
        If Mid(parte1, Len(parte1) - 1, 1) <> "º" Then
            parte1 = parte1 & "º"
        End If
        If Mid(parte2, Len(parte2) - 1, 1) <> "'" Then
            parte2 = parte2 & "'"
        End If
        If Asc(Mid(parte3, Len(parte3) - 1, 1)) <> 34 Then
            parte3 = parte3 & Chr(34)
        End If
        ' Already formatted text parses back to the same numbers, so leaving a box twice does not
        ' change it.
        texto = parte1 & " " & parte2 & " " & parte3
        rutpunto(texto)
    End Sub

    ''' <summary>
    ''' Checking enables the zone and hemisphere combos. If both already hold text, the matching UTM
    ''' values are looked up and shown. rut_VisualizarDatos runs whether the box is checked or
    ''' cleared.
    ''' </summary>
    Private Sub checkUTM_CheckedChanged(sender As Object, e As EventArgs) Handles checkUTM.CheckedChanged
        Dim ind As Integer
        Dim textoHuso As String
        Dim textohemisferio As String
        If checkUTM.Checked = True Then
            Huso1.Enabled = True
            Hemi1.Enabled = True
            textoHuso = Trim(Huso1.Text)
            textohemisferio = Trim(Hemi1.Text)
            ' ind starts at 0 and goes to rut_localizarValores_UTM and then to enseñardatos_UTM.
            ' Nothing is looked up until both combos have a value.
            If Not (textoHuso = "") And Not (textohemisferio = "") Then
                rut_localizarValores_UTM(textoHuso, textohemisferio, ind)
                enseñardatos_UTM(ind)
            End If
            rut_VisualizarDatos()
        Else
            Huso1.Enabled = False
            Hemi1.Enabled = False
            rut_VisualizarDatos()
        End If
    End Sub

    ''' <summary>
    ''' The Enabled test means selection changes made while checkUTM is cleared trigger no lookup.
    ''' </summary>
    Private Sub Huso1_SelectedValueChanged(sender As Object, e As EventArgs) Handles Huso1.SelectedValueChanged
        Dim ind As Integer
        Dim textoHuso As String
        Dim textohemisferio As String
        If Huso1.Enabled = True Then
            textoHuso = Trim(Huso1.Text)
            textohemisferio = Trim(Hemi1.Text)
            If Not (textoHuso = "") And Not (textohemisferio = "") Then
                rut_localizarValores_UTM(textoHuso, textohemisferio, ind)
                enseñardatos_UTM(ind)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Huso1_SelectedValueChanged, so whichever of the zone or hemisphere combos changes
    ''' last triggers the lookup.
    ''' </summary>
    Private Sub Hemi1_SelectedValueChanged(sender As Object, e As EventArgs) Handles Hemi1.SelectedValueChanged
        Dim ind As Integer
        Dim textoHuso As String
        Dim textohemisferio As String
        If Hemi1.Enabled = True Then
            textoHuso = Trim(Huso1.Text)
            textohemisferio = Trim(Hemi1.Text)
            If Not (textoHuso = "") And Not (textohemisferio = "") Then
                rut_localizarValores_UTM(textoHuso, textohemisferio, ind)
                enseñardatos_UTM(ind)
            End If
        End If
    End Sub

End Class
