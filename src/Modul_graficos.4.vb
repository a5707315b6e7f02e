' Reads an ASCII DXF drawing as group-code/value line pairs and turns its geometry into regisfondo
' records appended to alist, while adding each entity layer name it meets to matcapas. The TABLES
' section is scanned first to build a table in dat_tablas that maps layer names to color numbers;
' only the POLYLINE and LWPOLYLINE handlers use that table as their default color. In the ENTITIES
' section, label 10 reads a new pair and label 15 dispatches on the pair just read. Each entity
' handler reads until the next group code 0, then jumps to 15 to dispatch that pair as the next
' entity, or to 10 to read on. Coordinates, color, layer and text sit in procedure-wide variables
' shared by all handlers and are not reset between entities, so a code missing from one entity
' leaves the previous entity's value in its record.
Partial Module Modul_graficos


    ''' <summary>
    ''' matcapas is used from index 1 and totcapas is its current count; each new layer name is
    ''' written at totcapas + 1 and the count raised, and a name already present is not added again.
    ''' The caller must size matcapas for the extra names, since an index past its bounds raises an
    ''' error that goes to the errores handler.
    ''' </summary>
    Public Sub cargar_fondoDXF_matcapas(ByVal nomfondotot As String, ByRef alist As ArrayList, ByRef totcapas As Integer, ByRef matcapas() As String)
        ' Holds the LWPOLYLINE group 70 flags; the closing segment is added only when this is
        ' exactly 1.
        Dim tip_grosorpolyline As Integer
        ' Set from group 370 in a POLYLINE, or from group 43 times 10 in an LWPOLYLINE, and
        ' written to fgrosor by both polyline handlers; every other entity type writes a fixed 10
        ' instead.
        Dim grosorpolylinew As Double
        ' suma counts the vertices already read in the current LWPOLYLINE and totvert holds its
        ' group 90 vertex count; the closing test compares the two.
        Dim suma, totvert As Integer
        Dim x1, y1, x2, y2, ang_rotacion, z1, z2, radio As Double
        ' A single record variable is refilled field by field and passed to alist.Add for every
        ' shape emitted.
        Dim regfon As New regisfondo
        ' Starts as "-", so the table color lookup in the POLYLINE loop matches nothing until a
        ' group 8 pair has been read, unless a layer is literally named "-".
        Dim capatext As String = "-"


        ' capaacid is the layer name searched for in matcapas, capa is the color text read from a
        ' layer record, and textoacot keeps the group 1 text of TEXT and MTEXT until the record is
        ' emitted.
        Dim capaacid, capa, textoacot As String
        Dim colornum As Integer
        ' cont is the number of rows filled in dat_tablas; i2 indexes those rows in the LWPOLYLINE
        ' color lookup.
        Dim cont, i2, canfile As Integer
        Dim temp As Integer
        textoacot = ""
        capaacid = ""

        Dim capatextpY As String = ""
        cont = 0
        ' Rows 1 to cont are used, with the layer name in column 1 and its color number as a
        ' string in column 2; a 1001st layer record would raise an index error.
        Dim dat_tablas(1000, 2) As String
        ' Any runtime error, such as a missing file or an array index out of range, jumps to
        ' errores, which shows the error description.
        On Error GoTo errores
        canfile = FreeFile()
        ' Opened for sequential input so that LineInput can return one line at a time.
        FileOpen(canfile, nomfondotot, OpenMode.Input)
        Cursor.Current = Cursors.WaitCursor
        Dim campo1, campo2, campova1, campova2 As String
        Dim xpauxi, ypauxi As Double
        Dim polylineact As Boolean
        Dim a As Integer
        ' The top loop reads single lines and reacts only to the section names TABLES and
        ' ENTITIES, skipping every other line, so it cannot fall out of step with the code/value
        ' pairing; the layer table scan comes back here through label 5000.
        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
            campova2 = LineInput(canfile)
            If campova2 = "TABLES" Then
                campova1 = ""
                capa = ""
                While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                    ' Every DXF item is two lines, a group code then its value; codes are trimmed
                    ' before comparing because they may carry padding spaces.
                    campo1 = LineInput(canfile)
                    campo2 = LineInput(canfile)
5:
                    ' Reaching the end of a table at this level is ignored; only the start of a
                    ' new table is acted on.
                    If Trim(campo1) = "0" And campo2 = "ENDTAB" Then

                    ElseIf Trim(campo1) = "0" And campo2 = "TABLE" Then
                        ' Pairs are skipped until a table whose name (group 2) is LAYER, so the
                        ' contents of any table read before it are passed over.
                        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                            campo1 = LineInput(canfile)
                            campo2 = LineInput(canfile)
                            If Trim(campo1) = "2" And campo2 = "LAYER" Then
415:
                                ' Label 415 waits for the start of each layer record; the end of
                                ' the table jumps to 5000, back to the top loop, which goes on to
                                ' look for ENTITIES.
                                While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                                    campo1 = LineInput(canfile)
                                    campo2 = LineInput(canfile)
                                    If Trim(campo1) = "0" And campo2 = "ENDTAB" Then
                                        GoTo 5000
                                    ElseIf Trim(campo1) = "0" And campo2 = "LAYER" Then
420:
                                        ' Label 420 collects the layer name from group 2 and its
                                        ' color from group 62. Example: pairs 2 EJES, 70 0, 62 5
                                        ' store the row EJES, 5 as soon as the 62 pair is read.
                                        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                                            campo1 = LineInput(canfile)
                                            campo2 = LineInput(canfile)
                                            If Trim(campo1) = "0" And campo2 = "ENDTAB" Then
                                                GoTo 5000
                                            ElseIf Trim(campo1) = "0" And campo2 = "LAYER" Then
                                                campova1 = ""
                                                capa = ""
                                                GoTo 420
                                            Else
                                                If Trim(campo1) = "2" Then
                                                    campova1 = Trim(campo2)
                                                End If
                                                If Trim(campo1) = "62" Then
                                                    capa = Trim(campo2)
                                                End If
                                                ' Once both values are known the row is stored and
                                                ' control jumps to 415, so the rest of that layer
                                                ' record is skipped until the next record starts.
                                                If campova1 <> "" And capa <> "" Then
                                                    cont = cont + 1
                                                    dat_tablas(cont, 1) = campova1
                                                    dat_tablas(cont, 2) = capa
                                                    campova1 = ""
                                                    capa = ""
                                                    GoTo 415
                                                End If
                                            End If

                                        End While
                                    End If


                                End While
                            End If
100:
                        End While
                    End If
200:
                End While
            End If

            If campova2 = "ENTITIES" Then
10:
                ' Label 10 reads a fresh pair; label 15 below is where handlers that already read
                ' the next entity's 0 pair re-enter, so that entity is not lost. Entity types
                ' without a handler, such as ARC, pass through every test, and their pairs are
                ' skipped until the next code 0.
                While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                    campo1 = LineInput(canfile)
                    campo2 = LineInput(canfile)
15:
                    ' The end of ENTITIES ends the whole routine, so no later section is read.
                    If Trim(campo1) = "0" And campo2 = "ENDSEC" Then
                        FileClose(canfile)
                        GoTo salirdfdx
                    ElseIf Trim(campo1) = "0" And campo2 = "POLYLINE" Then
                        ' polylineact True means the first vertex of this polyline has not been
                        ' read yet; it goes False once that vertex's group 30 is read.
                        polylineact = True
20:
                        ' Label 20 is the polyline-level loop, entered at the POLYLINE header,
                        ' again after the first vertex's coordinates, and again after each segment
                        ' emitted on a vertex flag pair.
                        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                            campo1 = LineInput(canfile)
                            campo2 = LineInput(canfile)
                            If Trim(campo1) = "0" And campo2 = "ENDSEC" Then
                                FileClose(canfile)
                                GoTo salirdfdx
                            ElseIf Trim(campo1) = "0" And campo2 = "SEQEND" Then
                                GoTo 10
                            ElseIf Trim(campo1) = "370" Then
                                grosorpolylinew = Val(campo2)
                            End If
                            ' Layer registration: a linear search of matcapas(1 to totcapas),
                            ' appending the name only when absent; every handler below repeats
                            ' this with its own jump label.
                            If Trim(campo1) = "8" Then
                                capatext = Trim(campo2)
                                capaacid = capatext
                                For a = 1 To totcapas
                                    If matcapas(a) = capaacid Then
                                        GoTo 402
                                    End If
                                Next
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capaacid
402:
                            End If
                            ' Runs on every pair read at this level, not only after a layer code,
                            ' and the last matching row wins; with no match colornum keeps its
                            ' previous value. When control comes back here from the vertex loop,
                            ' this overwrites a color taken from a vertex's group 62.
                            For a = 1 To cont
                                If dat_tablas(a, 1) = capatext Then
                                    colornum = Val(dat_tablas(a, 2))
                                End If
                            Next
                            ' Label 25 reads the fields of one vertex.
                            If Trim(campo1) = "0" And campo2 = "VERTEX" Then
25:
                                While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                                    campo1 = LineInput(canfile)
                                    campo2 = LineInput(canfile)
                                    ' A SEQEND before the first vertex is complete ends the
                                    ' polyline without output.
                                    If Trim(campo1) = "0" And campo2 = "SEQEND" And polylineact Then
                                        GoTo 10
                                    ElseIf Trim(campo1) = "62" Then
                                        colornum = Val(campo2)
                                    End If
                                    ' While polylineact is True, the first vertex fills x1, y1,
                                    ' z1; its group 30 switches polylineact off and returns to
                                    ' label 20 to wait for the next VERTEX, so the first vertex
                                    ' emits nothing.
                                    If Trim(campo1) = "10" And polylineact Then
                                        x1 = Val(campo2)
                                        GoTo 25
                                    ElseIf Trim(campo1) = "20" And polylineact Then
                                        y1 = Val(campo2)
                                        GoTo 25
                                    ElseIf Trim(campo1) = "30" And polylineact Then
                                        z1 = Val(campo2)
                                        polylineact = False
                                        GoTo 20
                                    End If
                                    ' Later vertices fill x2, y2, z2; group 30 does not jump, so
                                    ' the same pair goes on through the tests below, none of which
                                    ' match code 30.
                                    If Trim(campo1) = "10" And polylineact = False Then
                                        x2 = Val(campo2)
                                        GoTo 25
                                    ElseIf Trim(campo1) = "20" And polylineact = False Then
                                        y2 = Val(campo2)
                                        GoTo 25
                                    ElseIf Trim(campo1) = "30" And polylineact = False Then
                                        z2 = Val(campo2)


                                    End If
                                    ' A vertex flags pair (group 70) completes a later vertex: the
                                    ' segment from the previous point to this one is emitted and
                                    ' this point becomes the new start. Only x and y carry over,
                                    ' so z1 keeps the first vertex's elevation. Example: vertices
                                    ' (0,0), (5,0), (5,3) give segments (0,0)-(5,0) and
                                    ' (5,0)-(5,3).
                                    If Trim(campo1) = "70" And polylineact = False Then
                                        regfon.factivado = True
                                        regfon.ftipo = "recta"
                                        regfon.fx1 = x1
                                        regfon.fy1 = y1
                                        regfon.fz1 = z1
                                        regfon.fx2 = x2
                                        regfon.fy2 = y2
                                        regfon.fz2 = z2
                                        regfon.fgrosor = grosorpolylinew
                                        regfon.ftexto = ""
                                        regfon.fnumcolor = colornum
                                        regfon.ftipoori = "Polyline"
                                        regfon.fcapa = capatext
                                        alist.Add(regfon)
                                        x1 = x2
                                        y1 = y2

                                        GoTo 20
                                    End If
                                    ' A VERTEX that starts while still inside label 25 (the
                                    ' previous vertex had no 70 pair) emits the pending segment
                                    ' and stays at 25 to read the new vertex.
                                    If Trim(campo1) = "0" And campo2 = "VERTEX" And polylineact = False Then
                                        regfon.factivado = True
                                        regfon.ftipo = "recta"
                                        regfon.fx1 = x1
                                        regfon.fy1 = y1
                                        regfon.fz1 = z1
                                        regfon.fx2 = x2
                                        regfon.fy2 = y2
                                        regfon.fz2 = z2
                                        regfon.fgrosor = grosorpolylinew
                                        regfon.ftexto = ""
                                        regfon.fnumcolor = colornum
                                        regfon.ftipoori = "Polyline"
                                        regfon.fcapa = capatext
                                        alist.Add(regfon)
                                        x1 = x2
                                        y1 = y2
                                        GoTo 25
                                    End If
                                    ' Reached only when the last vertex had no 70 pair, since
                                    ' after a 70 pair control is back at label 20, whose SEQEND
                                    ' test returns to the main loop without emitting.
                                    If Trim(campo1) = "0" And campo2 = "SEQEND" And polylineact = False Then
                                        regfon.factivado = True
                                        regfon.ftipo = "recta"
                                        regfon.fx1 = x1
                                        regfon.fy1 = y1
                                        regfon.fz1 = z1
                                        regfon.fx2 = x2
                                        regfon.fy2 = y2
                                        regfon.fz2 = z2
                                        regfon.fgrosor = grosorpolylinew
                                        regfon.ftexto = ""
                                        regfon.fnumcolor = colornum
                                        regfon.ftipoori = "Polyline"
                                        regfon.fcapa = capatext
                                        alist.Add(regfon)
                                        x1 = x2
                                        y1 = y2
                                        GoTo 10
                                    End If
                                End While
                            End If

                        End While
                    End If
                    ' Label 520 reads the LWPOLYLINE header pairs; here every vertex is a 10/20
                    ' pair inside the entity itself rather than a separate VERTEX entity.
                    If Trim(campo1) = "0" And campo2 = "LWPOLYLINE" Then
520:
                        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                            campo1 = LineInput(canfile)
                            campo2 = LineInput(canfile)
                            If Trim(campo1) = "0" And campo2 = "ENDSEC" Then
                                FileClose(canfile)
                                GoTo salirdfdx
                            ElseIf Trim(campo1) = "0" Then
                                GoTo 15
                            ElseIf Trim(campo1) = "43" Then
                                ' Group 43 is the constant width, scaled by 10; for example 0.5
                                ' becomes a thickness of 5.
                                grosorpolylinew = Val(campo2) * 10
                            End If
                            If Trim(campo1) = "70" Then
                                tip_grosorpolyline = Val(campo2)
                            End If
                            ' Group 38 is the elevation; it becomes the z of both ends of every
                            ' segment of this polyline.
                            If Trim(campo1) = "38" Then
                                z1 = Val(campo2)
                            End If

                            ' The layer's table color becomes the default here, compared with both
                            ' sides trimmed; a group 62 read later replaces it. The same group 8
                            ' pair is also handled by the registration block below.
                            If Trim(campo1) = "8" Then
                                capatextpY = campo2
                                If cont <> 0 Then
                                    For i2 = 1 To cont
                                        If Trim(capatextpY) = Trim(dat_tablas(i2, 1)) Then
                                            colornum = Val(dat_tablas(i2, 2))

                                        End If
                                    Next
                                End If
                            End If
                            If Trim(campo1) = "62" Then
                                colornum = Val(campo2)
                            End If
                            If Trim(campo1) = "90" Then
                                totvert = Val(campo2)
                            End If

                            If Trim(campo1) = "8" Then
                                capatext = Trim(campo2)
                                capaacid = capatext
                                For a = 1 To totcapas
                                    If matcapas(a) = capaacid Then
                                        GoTo 404
                                    End If
                                Next
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capaacid
404:
                            End If
                            ' First vertex: the pair after the 10 is read without checking its
                            ' code and taken as y. The start point is saved in xpauxi and ypauxi
                            ' for the closing segment, and suma starts at 1.
                            If Trim(campo1) = "10" Then
                                x1 = Val(campo2)
                                xpauxi = x1
                                campo1 = LineInput(canfile)
                                campo2 = LineInput(canfile)
                                y1 = Val(campo2)
                                ypauxi = y1
                                suma = 1

525:
                                ' Label 525 reads the remaining vertices of this LWPOLYLINE.
                                While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                                    campo1 = LineInput(canfile)
                                    campo2 = LineInput(canfile)
                                    If Trim(campo1) = "0" And campo2 = "ENDSEC" Then
                                        FileClose(canfile)
                                        GoTo salirdfdx
                                    ElseIf Trim(campo1) = "0" Then
                                        polylineact = True
                                        GoTo 15
                                    End If
                                    ' A new x is stored and reading goes on; the group 20 y falls
                                    ' through to the emission below, while group 42 (bulge) is
                                    ' skipped, so arcs between vertices become straight segments.
                                    If Trim(campo1) = "10" Then
                                        x2 = Val(campo2)
                                        GoTo 525
                                    End If
                                    If Trim(campo1) = "20" Then
                                        y2 = Val(campo2)

                                    End If
                                    If Trim(campo1) = "42" Then
                                        GoTo 525
                                    End If
                                    ' Every pair reaching this point, that is any code other than
                                    ' 0, 10 and 42 such as the 20 that completes a vertex, counts
                                    ' as one more vertex and emits a segment from the previous
                                    ' point, with z1 at both ends.
                                    suma = suma + 1
                                    regfon.factivado = True
                                    regfon.ftipo = "recta"
                                    regfon.fx1 = x1
                                    regfon.fy1 = y1
                                    regfon.fz1 = z1
                                    regfon.fx2 = x2
                                    regfon.fy2 = y2
                                    regfon.fz2 = z1
                                    regfon.fgrosor = grosorpolylinew
                                    regfon.ftexto = ""
                                    regfon.fnumcolor = colornum
                                    regfon.ftipoori = "LWpolyline"
                                    regfon.fcapa = capatext
                                    alist.Add(regfon)
                                    x1 = x2
                                    y1 = y2

                                    ' Example with totvert 4 and flags 1: suma is 1 at the first
                                    ' vertex, segments are emitted at suma 2, 3 and 4, and at 4 a
                                    ' closing segment back to the saved start is added before
                                    ' control returns to 520 to read to the next code 0. If
                                    ' totvert is 0 or 1, suma never equals it, and the loop ends
                                    ' only at the next code 0, with no closing segment.
                                    If suma = totvert Then

                                        ' The closing segment does not set fz1 or fz2, so they
                                        ' keep the values written for the previous segment.
                                        If tip_grosorpolyline = 1 Then
                                            regfon.factivado = True
                                            regfon.ftipo = "recta"
                                            regfon.fx1 = x1
                                            regfon.fy1 = y1
                                            regfon.fx2 = xpauxi
                                            regfon.fy2 = ypauxi
                                            regfon.fgrosor = grosorpolylinew
                                            regfon.ftexto = ""
                                            regfon.fnumcolor = colornum
                                            regfon.ftipoori = "LWpolyline"
                                            regfon.fcapa = capatext
                                            alist.Add(regfon)
                                        End If
                                        GoTo 520
                                    Else
                                        GoTo 525
                                    End If

                                End While
                            End If

                        End While
                    End If
                    ' Label 620 reads an INSERT; only inserts of a block named COTA or COTAS
                    ' produce a record.
                    If Trim(campo1) = "0" And campo2 = "INSERT" Then
620:
                        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                            campo1 = LineInput(canfile)
                            campo2 = LineInput(canfile)
                            If Trim(campo1) = "0" And campo2 = "ENDSEC" Then
                                FileClose(canfile)
                                GoTo salirdfdx
                            ElseIf Trim(campo1) = "8" Then
                                capatext = Trim(campo2)
                                capaacid = capatext

                                For a = 1 To totcapas
                                    If matcapas(a) = capaacid Then
                                        GoTo 406
                                    End If
                                Next
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capaacid
406:
                            End If
                            If Trim(campo1) = "62" Then
                                colornum = Val(campo2)
                            End If
                            ' Any other block name sends control to the main loop, which skips the
                            ' rest of this INSERT's pairs.
                            If Trim(campo1) = "2" And campo2 <> "COTA" And campo2 <> "COTAS" Then
                                GoTo 10
                            ElseIf Trim(campo1) = "2" And (campo2 = "COTA" Or campo2 = "COTAS") Then
622:
                                ' Label 622 reads the insertion point, which becomes the position
                                ' of the text record.
                                While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                                    campo1 = LineInput(canfile)
                                    campo2 = LineInput(canfile)
                                    If Trim(campo1) = "0" And campo2 = "ENDSEC" Then
                                        FileClose(canfile)
                                        GoTo salirdfdx
                                    ElseIf Trim(campo1) = "10" Then
                                        x1 = Val(campo2)
                                        GoTo 622
                                    ElseIf Trim(campo1) = "20" Then
                                        y1 = Val(campo2)
                                        GoTo 622


                                    End If

                                    ' An entity other than TEXT ends the insert with no record and
                                    ' is dispatched at 15.
                                    If Trim(campo1) = "0" And campo2 <> "TEXT" Then
                                        GoTo 15
                                    ElseIf Trim(campo1) = "0" And campo2 = "TEXT" Then
625:
                                        ' Label 625 consumes the TEXT entity that follows the
                                        ' insert. At its group 1 it emits one texto_cota record at
                                        ' the insertion point, with the layer and color of the
                                        ' INSERT, since this loop reads none of the TEXT's own 8
                                        ' or 62 pairs. Jumping to 10 lets the main loop skip the
                                        ' rest of that TEXT, so it is not also emitted as a plain
                                        ' texto record.
                                        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                                            campo1 = LineInput(canfile)
                                            campo2 = LineInput(canfile)
                                            If Trim(campo1) = "1" Then

                                                regfon.factivado = True
                                                regfon.ftipo = "texto_cota"
                                                regfon.fx1 = x1
                                                regfon.fy1 = y1
                                                regfon.fx2 = 0
                                                regfon.fy2 = 0
                                                regfon.fgrosor = 10
                                                regfon.ftexto = Trim(campo2)
                                                regfon.fnumcolor = colornum
                                                regfon.fcapa = capatext
                                                alist.Add(regfon)
                                                GoTo 10
                                            End If
                                        End While
                                    End If
                                End While
                            End If

                        End While
                    End If
                    If Trim(campo1) = "0" And campo2 = "TEXT" Then
28:
                        ' Label 28 collects a TEXT entity; each recognized code stores its value
                        ' and reads on, and only the closing code 0 emits the record.
                        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                            campo1 = LineInput(canfile)
                            campo2 = LineInput(canfile)
                            If Trim(campo1) = "62" Then
                                colornum = Val(campo2)
                            End If
                            If Trim(campo1) = "8" Then
                                capatext = Trim(campo2)
                                capaacid = capatext

                                For a = 1 To totcapas
                                    If matcapas(a) = capaacid Then
                                        GoTo 410
                                    End If
                                Next
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capaacid
410:
                            End If
                            ' Groups 10/20/30 are the first alignment point and 11/21/31 the
                            ' second; both are stored in the record.
                            If Trim(campo1) = "10" Then
                                x1 = Val(campo2)
                                GoTo 28
                            ElseIf Trim(campo1) = "20" Then
                                y1 = Val(campo2)
                                GoTo 28
                            ElseIf Trim(campo1) = "30" Then
                                z1 = Val(campo2)
                                GoTo 28

                            ElseIf Trim(campo1) = "1" Then
                                textoacot = campo2
                                GoTo 28
                            ElseIf Trim(campo1) = "50" Then
                                ' Group 50 is the text rotation angle in degrees; only TEXT
                                ' records set frotacion.
                                ang_rotacion = Val(campo2)
                                GoTo 28

                            ElseIf Trim(campo1) = "11" Then
                                x2 = Val(campo2)
                                GoTo 28
                            ElseIf Trim(campo1) = "21" Then
                                y2 = Val(campo2)
                                GoTo 28
                            ElseIf Trim(campo1) = "31" Then
                                z2 = Val(campo2)
                                GoTo 28
                            End If

                            ' The next entity's code 0 completes this text: the record is emitted
                            ' with the stored text trimmed, and that pair is dispatched at 15.
                            If Trim(campo1) = "0" Then
                                regfon.factivado = True
                                regfon.ftipo = "texto"
                                regfon.fx1 = x1
                                regfon.fy1 = y1
                                regfon.fz1 = z1
                                regfon.fx2 = x2
                                regfon.fy2 = y2
                                regfon.fz2 = z2
                                regfon.fgrosor = 10
                                regfon.ftexto = Trim(textoacot)
                                regfon.frotacion = ang_rotacion
                                regfon.fnumcolor = colornum
                                regfon.fcapa = capatext
                                alist.Add(regfon)
                                GoTo 15
                            End If
                        End While
                    End If
                    ' Label 528 collects an MTEXT the same way as TEXT, except that no rotation is
                    ' read; if several group 1 pairs appear, the last one is kept.
                    If Trim(campo1) = "0" And campo2 = "MTEXT" Then
528:
                        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                            campo1 = LineInput(canfile)
                            campo2 = LineInput(canfile)

                            If Trim(campo1) = "62" Then
                                colornum = Val(campo2)
                            End If
                            If Trim(campo1) = "8" Then
                                capatext = Trim(campo2)
                                capaacid = capatext

                                For a = 1 To totcapas
                                    If matcapas(a) = capaacid Then
                                        GoTo 5410
                                    End If
                                Next
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capaacid
5410:
                            End If
                            If Trim(campo1) = "10" Then
                                x1 = Val(campo2)
                                GoTo 528
                            ElseIf Trim(campo1) = "20" Then
                                y1 = Val(campo2)
                                GoTo 528
                            ElseIf Trim(campo1) = "30" Then
                                z1 = Val(campo2)
                                GoTo 528
                            ElseIf Trim(campo1) = "1" Then
                                textoacot = campo2

                                GoTo 528
                            ElseIf Trim(campo1) = "11" Then
                                x2 = Val(campo2)
                                GoTo 528
                            ElseIf Trim(campo1) = "21" Then
                                y2 = Val(campo2)
                                GoTo 528
                            ElseIf Trim(campo1) = "31" Then
                                z2 = Val(campo2)
                                GoTo 528
                            End If

                            If Trim(campo1) = "0" Then
                                regfon.factivado = True
                                regfon.ftipo = "Mtexto"
                                regfon.fx1 = x1
                                regfon.fy1 = y1
                                regfon.fz1 = z1
                                regfon.fx2 = x2
                                regfon.fy2 = y2
                                regfon.fz2 = z2
                                regfon.fgrosor = 10
                                regfon.ftexto = Trim(textoacot)
                                regfon.fnumcolor = colornum
                                regfon.fcapa = capatext
                                alist.Add(regfon)
                                GoTo 15
                            End If
                        End While
                    End If
                    ' Label 38 collects a LINE: groups 10/20/30 are the start point and 11/21/31
                    ' the end point; the record gets a fixed thickness of 10 instead of a polyline
                    ' width.
                    If Trim(campo1) = "0" And campo2 = "LINE" Then
38:
                        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                            campo1 = LineInput(canfile)
                            campo2 = LineInput(canfile)
                            If Trim(campo1) = "62" Then
                                colornum = Val(campo2)
                            End If
                            If Trim(campo1) = "8" Then
                                capatext = Trim(campo2)
                                capaacid = capatext

                                For a = 1 To totcapas
                                    If matcapas(a) = capaacid Then
                                        GoTo 412
                                    End If
                                Next
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capaacid
412:
                            End If

                            If Trim(campo1) = "10" Then
                                x1 = Val(campo2)
                                GoTo 38
                            ElseIf Trim(campo1) = "20" Then
                                y1 = Val(campo2)
                                GoTo 38
                            ElseIf Trim(campo1) = "30" Then
                                z1 = Val(campo2)
                                GoTo 38
                            ElseIf Trim(campo1) = "11" Then
                                x2 = Val(campo2)
                                GoTo 38
                            ElseIf Trim(campo1) = "21" Then
                                y2 = Val(campo2)
                                GoTo 38
                            ElseIf Trim(campo1) = "31" Then
                                z2 = Val(campo2)
                                GoTo 38
                            End If
                            If Trim(campo1) = "0" Then
                                regfon.factivado = True
                                regfon.ftipo = "recta"
                                regfon.fx1 = x1
                                regfon.fy1 = y1
                                regfon.fz1 = z1
                                regfon.fx2 = x2
                                regfon.fy2 = y2
                                regfon.fz2 = z2
                                regfon.fgrosor = 10
                                regfon.ftexto = ""
                                regfon.fnumcolor = colornum
                                regfon.fcapa = capatext
                                alist.Add(regfon)
                                GoTo 15
                            End If
                        End While
                    End If
                    ' Label 48 collects a CIRCLE: groups 10/20/30 are the center and group 40 is
                    ' the radius, which is stored in fx2. Example: center (2,3) with radius 1.5
                    ' gives fx1 2, fy1 3, fx2 1.5, fy2 0.
                    If Trim(campo1) = "0" And campo2 = "CIRCLE" Then
48:
                        While Not EOF(canfile) ' realiza el bucle hasta el final del fichero
                            campo1 = LineInput(canfile)
                            campo2 = LineInput(canfile)
                            If Trim(campo1) = "62" Then
                                colornum = Val(campo2)
                            End If
                            If Trim(campo1) = "8" Then
                                capatext = Trim(campo2)
                                capaacid = capatext

                                For a = 1 To totcapas
                                    If matcapas(a) = capaacid Then
                                        GoTo 414
                                    End If
                                Next
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capaacid
414:
                            End If

                            If Trim(campo1) = "10" Then
                                x1 = Val(campo2)
                                GoTo 48
                            ElseIf Trim(campo1) = "20" Then
                                y1 = Val(campo2)
                                GoTo 48
                            ElseIf Trim(campo1) = "30" Then
                                z1 = Val(campo2)
                                GoTo 48
                            ElseIf Trim(campo1) = "40" Then
                                radio = Val(campo2)
                                GoTo 48
                            End If
                            If Trim(campo1) = "0" Then
                                regfon.factivado = True
                                regfon.ftipo = "circulo"
                                regfon.fx1 = x1
                                regfon.fy1 = y1
                                regfon.fz1 = z1
                                regfon.fx2 = radio
                                regfon.fy2 = 0
                                regfon.fz2 = 0
                                regfon.fgrosor = 10
                                regfon.ftexto = ""
                                regfon.fnumcolor = colornum
                                regfon.fcapa = capatext
                                alist.Add(regfon)
                                GoTo 15
                            End If
                        End While
                    End If
                End While

            End If
5000:
        End While

' Reached after the end of ENTITIES, or by falling through when the top loop runs out of lines.
salirdfdx:
1000:
        FileClose(canfile)
        Exit Sub
' Records added to alist before the error stay in it; the error description is shown through
' mensaje.
errores:
9000:
        Dim nume As Integer
        Dim texto1 As String
        nume = Err.Number
        texto1 = Err.Description
        mensaje(texto1, "A", "", temp)

    End Sub

End Module
