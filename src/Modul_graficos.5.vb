' Reads two kinds of comma-separated point files into ArrayLists, converts between numeric colour
' codes and System.Drawing colours, and computes the X/Y extents of point and drawing-element
' lists. Both loaders open the path held in oProyecto rather than their file-name parameter. They
' report problems by setting msgretorno to "vacio" or "inadecuado" and raising the shared
' finalizar flag, and they append records to the caller's list. When the GPS point file does not
' exist, its loader creates it with a header block that later reads validate. The three
' hallar_minmax routines take lists of the loaders' record types or of regisfondo elements, and
' leave their outputs untouched when the list is empty.
Imports System.Drawing.Drawing2D
Imports System.IO
Partial Module Modul_graficos

    ''' <summary>
    ''' Appends one regispuntosReplanteo per non-blank line of the file named by
    ''' oProyecto.nomASC_puntosReplanteo; nomficheroreplanteo is not read. When that path is empty
    ''' nothing is opened and msgretorno keeps the caller's value. Example: "P7,100.5,200.25,12"
    ''' gives npunto "P7", coordinates 100.5, 200.25 and 12, and no code.
    ''' </summary>
    Public Sub cargar_Replanteo_puntos(ByVal nomficheroreplanteo As String, _
                                       ByRef alist As ArrayList, _
                                       ByRef msgretorno As String)

        Dim registropuntos As regispuntosReplanteo
        Dim linea As String
        Dim npuntos As Integer
        Dim nfic As Integer
        Dim ndato() As String
        Dim datos() As String

        registropuntos = New regispuntosReplanteo
        ReDim datos(20)

        ReDim ndato(70)
        npuntos = 0

        If oProyecto.nomASC_puntosReplanteo <> "" Then

            nfic = FreeFile()
            FileOpen(nfic, oProyecto.nomASC_puntosReplanteo, OpenMode.Input)
            msgretorno = ""
            ' An empty file is reported as "vacio" here, so the Do loop, which reads a line before
            ' testing EOF, never starts on an empty file.
            If EOF(nfic) = True Then
                msgretorno = "vacio"
                FileClose(nfic)
                finalizar = True
                Exit Sub
            End If

            Do
                linea = LineInput(nfic)
                linea = Trim(linea)
                ' Blank lines jump to the label placed just before the loop test, so they add no
                ' record.
                If linea = "" Then
                    GoTo SIGUIENTE
                End If

                ' Split replaces the pre-sized ndato array, so its earlier ReDim size sets no
                ' limit on the field count.
                ndato = Split(linea, ",")
                npuntos = ndato.Length

                ' Only rows of 4 or 5 fields are accepted. Any other count aborts the whole load,
                ' closing the file and setting finalizar, while records from earlier rows stay in
                ' alist. A comma inside a name therefore rejects the row.
                If npuntos < 4 Or npuntos > 5 Then
                    msgretorno = "inadecuado"
                    FileClose(nfic)
                    finalizar = True
                    Exit Sub
                End If

                ' Each row starts a new record and codic is only assigned on 5-field rows, so a 4-field
                ' row has no code.
                registropuntos = New regispuntosReplanteo
                registropuntos.npunto = ndato(0)
                ' Val reads the leading number with a period as the decimal separator and gives 0
                ' for text it cannot parse, so a malformed coordinate becomes 0 rather than an
                ' error.
                registropuntos.coorx = Val(ndato(1))
                registropuntos.coory = Val(ndato(2))
                registropuntos.coorz = Val(ndato(3))
                If npuntos = 5 Then
                    registropuntos.codic = Trim(ndato(4))
                End If
                alist.Add(registropuntos)
SIGUIENTE:
            Loop Until EOF(nfic) = True

            FileClose(nfic)

        End If

    End Sub

    ''' <summary>
    ''' Either creates the GPS point file named by oProyecto.nomASC_puntosGPS with a header and
    ''' column line, leaving alist unchanged, or, when the file exists, checks its header and
    ''' appends one regispuntosGPS per data row. nomficheroGPS is not read, and nothing happens when
    ''' the path is empty.
    ''' </summary>
    Public Sub cargar_GPS_puntos(ByVal nomficheroGPS As String, _
                                 ByRef alist As ArrayList, _
                                 ByRef msgretorno As String)

        Dim registropuntos As regispuntosGPS
        Dim linea As String
        Dim npuntos As Integer
        Dim ncar As Integer
        Dim nfic As Integer
        Dim existe_vers As String
        Dim existe_mode As String

        Dim ndato() As String
        Dim arregloorig() As String
        Dim coort As Integer
        Dim linea1 As String
        Dim desplaxX1, desplaY1 As String
        Dim X1 As String
        Dim valfx, valfy As String
        Dim X2, Y2 As String
        Dim X3gg, Y3gg As String


        registropuntos = New regispuntosGPS
        ReDim ndato(30)
        ReDim arregloorig(30)

        msgretorno = ""

        FileClose(nfic)
        If oProyecto.nomASC_puntosGPS <> "" Then

            If File.Exists(oProyecto.nomASC_puntosGPS) = False Then

                nfic = FreeFile()

                ' Append mode creates the missing file. The header written here is what the read
                ' branch later checks: its first "#" line must be VERSION and its second MODE.
                FileOpen(nfic, oProyecto.nomASC_puntosGPS, OpenMode.Append)

                ' Print adds no line end, so each header line carries its own vbCrLf.
                existe_vers = "# VERSION," & oProyecto.PGMversion & vbCrLf
                Print(nfic, existe_vers)
                ' Str puts a leading space before a non-negative number, so a grua_Modalidad of 2
                ' is written as "# MODE, 2".
                existe_mode = "# MODE," & Str(oProyecto.grua_Modalidad) & vbCrLf
                Print(nfic, existe_mode)

                ' Each measurement is formatted with three decimals (1.5 becomes "1.500") and
                ' passed through rutpunto before being joined with commas; the offset lines end
                ' with a fixed Z of 0.000.
                desplaxX1 = Format(oProyecto.grua_distlateralGPS1, "0.000")
                desplaY1 = Format(oProyecto.grua_distfrontalGPS1, "0.000")
                rutpunto(desplaxX1)
                rutpunto(desplaY1)
                X1 = "# OFF_GPS1," & desplaxX1 & "," & desplaY1 & ",0.000" & vbCrLf
                Print(nfic, X1)

                desplaxX1 = Format(oProyecto.grua_distlateralGPS2, "0.000")
                desplaY1 = Format(oProyecto.grua_distfrontalGPS2, "0.000")
                rutpunto(desplaxX1)
                rutpunto(desplaY1)
                X1 = "# OFF_GPS2," & desplaxX1 & "," & desplaY1 & ",0.000" & vbCrLf
                Print(nfic, X1)

                desplaxX1 = Format(oProyecto.grua_distlateralTracking, "0.000")
                desplaY1 = Format(oProyecto.grua_distfrontalTracking, "0.000")
                rutpunto(desplaxX1)
                rutpunto(desplaY1)
                X1 = "# OFF_TRACKING," & desplaxX1 & "," & desplaY1 & ",0.000" & vbCrLf
                Print(nfic, X1)

                desplaxX1 = Format(oProyecto.grua_anchura, "0.000")
                desplaY1 = Format(oProyecto.grua_longitud, "0.000")
                rutpunto(desplaxX1)
                rutpunto(desplaY1)
                X1 = "# DIM_GRUA," & desplaxX1 & "," & desplaY1 & vbCrLf
                Print(nfic, X1)

                valfx = Format(oProyecto.grua_Xcentro, "0.000")
                valfy = Format(oProyecto.grua_Ycentro, "0.000")
                rutpunto(valfx)
                rutpunto(valfy)

                X2 = Format(oProyecto.grua_Xpunto1, "0.000")
                Y2 = Format(oProyecto.grua_Ypunto1, "0.000")
                rutpunto(X2)
                rutpunto(Y2)

                X3gg = Format(oProyecto.grua_Xpunto2, "0.000")
                Y3gg = Format(oProyecto.grua_Ypunto2, "0.000")
                rutpunto(X3gg)
                rutpunto(Y3gg)
                Dim X4 As String
                Dim Y4 As String
                X4 = Format(oProyecto.grua_Xpunto3, "0.000")
                Y4 = Format(oProyecto.grua_Ypunto3, "0.000")
                rutpunto(X4)
                rutpunto(Y4)


                ' CENT_GRUA holds eight values: the centre X/Y followed by three point X/Y pairs,
                ' in that order.
                X1 = "# CENT_GRUA," & valfx & "," & valfy & "," & X2 & "," & Y2 & "," & X3gg & "," & Y3gg & "," & X4 & "," & Y4 & vbCrLf
                Print(nfic, X1)

                desplaxX1 = Format(oProyecto.grua_seguridad, "0.000")
                rutpunto(desplaxX1)
                X1 = "# DIST_SEGUR," & desplaxX1 & vbCrLf
                Print(nfic, X1)

                desplaxX1 = Format(oProyecto.puntosGPS_blocklargo, "0.000")
                desplaY1 = Format(oProyecto.puntosGPS_blockancho, "0.000")
                rutpunto(desplaxX1)
                rutpunto(desplaY1)
                X1 = "# BLOCK," & desplaxX1 & "," & desplaY1 & vbCrLf
                Print(nfic, X1)

                ' The blank line separates the header block from the column line.
                X1 = vbCrLf
                Print(nfic, X1)

                ' The column line starts with "#", so the reader skips it like any later header
                ' line. Its 26 names match indices 0 to 25 as they are read below.
                linea = "#NP,X,Y,Z,dia,hora,estado gps1,nºsat 1, LAT gps1, LONG gps1, ELEV gps1,estado gps2,nºsat 2, LAT gps2, LONG gps2, ELEV gps2, orienta,col_Bloque,Largo,Ancho,Modo,Tipo,NPreplanteo,difX,difY,distancia" & vbCrLf
                Print(nfic, linea)

                linea1 = 0
            Else
                nfic = FreeFile()

                FileOpen(nfic, oProyecto.nomASC_puntosGPS, OpenMode.Input)
                ' linea1 counts "#" lines. It is a String, so the increment and the comparisons
                ' with 1 and 2 rely on implicit conversion.
                linea1 = 0
                Do
                    linea = LineInput(nfic)
                    linea = Trim(linea)
                    If linea = "" Then
                        GoTo SIGUIENTE
                    End If

                    If Mid(linea, 1, 1) = "#" Then

                        linea1 = linea1 + 1

                        ' And binds tighter than Or, so this rejects the file only when the first
                        ' "#" line is not "# VERSION" or the second is not "# MODE". Later "#"
                        ' lines, including the column line, are skipped, and data rows met before
                        ' any "#" line are not checked.
                        If linea1 = 1 And Mid(linea, 1, 9) <> "# VERSION" _
                        Or linea1 = 2 And Mid(linea, 1, 6) <> "# MODE" Then

                            msgretorno = "inadecuado"
                            FileClose(nfic)
                            finalizar = True
                            Exit Sub

                        Else
                            GoTo SIGUIENTE
                        End If
                    End If

                    ncar = Len(linea)
                    ' Empty lines were already skipped above, so this test drops only
                    ' one-character rows.
                    If ncar = 0 Or ncar = 1 Then
                        GoTo SIGUIENTE
                    End If

                    ndato = Split(linea, ",")
                    npuntos = ndato.Length

                    ' Fields are copied into arregloorig, whose slots run from 0 to 30; slots past
                    ' 25 are never read.
                    For coort = 0 To npuntos - 1
                        arregloorig(coort) = ndato(coort)
                    Next

                    ' Short rows are padded with empty strings, so missing numeric fields become 0
                    ' through Val and missing text fields become empty. Example: "P3,10,20,5"
                    ' fills npunto and the coordinates, and every GPS, block and difference field
                    ' is 0 or empty.
                    If npuntos <> 26 Then
                        For coort = npuntos To 25
                            arregloorig(coort) = ""
                        Next
                    End If


                    ' The same registropuntos variable is filled for every row before being added,
                    ' and the field order follows the column line written in the creation branch.
                    registropuntos.npunto = arregloorig(0)
                    registropuntos.coorx = Val(arregloorig(1))
                    registropuntos.coory = Val(arregloorig(2))
                    registropuntos.coorz = Val(arregloorig(3))
                    registropuntos.fecha = arregloorig(4)
                    registropuntos.hora = arregloorig(5)
                    ' CInt rounds the Val result to the nearest integer, and halves go to the even
                    ' neighbour.
                    registropuntos.estadoGPS1 = CInt(Val(arregloorig(6)))
                    registropuntos.NsatelitesGPS1 = CInt(Val(arregloorig(7)))
                    registropuntos.LatGPS1 = Val(arregloorig(8))
                    registropuntos.LongGPS1 = Val(arregloorig(9))
                    registropuntos.ElevGPS1 = Val(arregloorig(10))
                    registropuntos.estadoGPS2 = CInt(Val(arregloorig(11)))
                    registropuntos.NsatelitesGPS2 = CInt(Val(arregloorig(12)))
                    registropuntos.LatGPS2 = Val(arregloorig(13))
                    registropuntos.LongGPS2 = Val(arregloorig(14))
                    registropuntos.ElevGPS2 = Val(arregloorig(15))
                    registropuntos.orientacion = CSng(Val(arregloorig(16)))
                    registropuntos.colorBloque = Val(arregloorig(17))
                    registropuntos.largo = CSng(Val(arregloorig(18)))
                    registropuntos.ancho = CSng(Val(arregloorig(19)))
                    registropuntos.presentacion = CInt(Val(arregloorig(20)))
                    registropuntos.tipo = arregloorig(21)
                    registropuntos.nomPuntReplan = arregloorig(22)
                    registropuntos.difX = Val(arregloorig(23))
                    registropuntos.difY = Val(arregloorig(24))
                    registropuntos.distancia = Val(arregloorig(25))
                    alist.Add(registropuntos)

SIGUIENTE:
                    ' Both arrays are reset after every line, skipped ones included. On a skipped
                    ' line npuntos still holds the field count of the last parsed row, or 0 before
                    ' any.
                    For coort = 0 To npuntos - 1
                        ndato(coort) = " "
                    Next
                    For coort = 0 To 25
                        arregloorig(coort) = " "
                    Next

                Loop Until EOF(nfic) = True

            End If

            FileClose(nfic)

        End If

    End Sub

    ''' <summary>
    ''' Converts in place between a numeric colour code and a System.Drawing.Color. With
    ''' "AutoCad-VB" it reads numcolor and sets colorgeneral; with "VB-AutoCad" it reads
    ''' colorgeneral and sets numcolor. A number or colour not in the table, or any other
    ''' tipoconver, leaves the output argument as the caller passed it.
    ''' </summary>
    Public Sub rut_equivalencia_colores(ByVal tipoconver As Object, _
                                         ByRef numcolor As Object, _
                                         ByRef colorgeneral As Object)

        ' Several numbers share a colour: 2 and 50 give Yellow, 30 and 42 give DarkOrange, and 251
        ' and 252 give DimGray.
        If tipoconver = "AutoCad-VB" Then
            If numcolor = 1 Then
                colorgeneral = Color.Red
            End If
            If numcolor = 2 Then
                colorgeneral = Color.Yellow
            End If
            If numcolor = 3 Then
                colorgeneral = Color.Lime
            End If
            If numcolor = 4 Then
                colorgeneral = Color.Cyan
            End If
            If numcolor = 5 Then
                colorgeneral = Color.Blue
            End If
            If numcolor = 6 Then
                colorgeneral = Color.Fuchsia
            End If
            If numcolor = 7 Then
                colorgeneral = Color.White
            End If
            If numcolor = 8 Then
                colorgeneral = Color.Gray
            End If
            If numcolor = 9 Then
                colorgeneral = Color.LightGray
            End If
            If numcolor = 30 Then
                colorgeneral = Color.DarkOrange
            End If
            If numcolor = 40 Then
                colorgeneral = Color.Gold
            End If
            If numcolor = 42 Then
                colorgeneral = Color.DarkOrange
            End If
            If numcolor = 50 Then
                colorgeneral = Color.Yellow
            End If
            If numcolor = 92 Then
                colorgeneral = Color.Green
            End If
            If numcolor = 150 Then
                colorgeneral = Color.DodgerBlue
            End If
            If numcolor = 202 Then
                colorgeneral = Color.DarkOrchid
            End If
            If numcolor = 251 Or numcolor = 252 Then
                colorgeneral = Color.DimGray
            End If

        End If

        ' This branch tests colorgeneral and sets numcolor, using the same table as the
        ' "AutoCad-VB" branch in reverse. A colour that two numbers share gets the first.
        If tipoconver = "VB-AutoCad" Then
            ' Color.Equals also compares the name and known-colour state. A colour built with
            ' Color.FromArgb from the same ARGB values as Red does not match, so numcolor stays
            ' unchanged for it.
            If Color.Red.Equals(colorgeneral) Then
                numcolor = 1
            End If
            If Color.Yellow.Equals(colorgeneral) Then
                numcolor = 2
            End If
            If Color.Lime.Equals(colorgeneral) Then
                numcolor = 3
            End If
            If Color.Cyan.Equals(colorgeneral) Then
                numcolor = 4
            End If
            If Color.Blue.Equals(colorgeneral) Then
                numcolor = 5
            End If
            If Color.Fuchsia.Equals(colorgeneral) Then
                numcolor = 6
            End If
            If Color.White.Equals(colorgeneral) Then
                numcolor = 7
            End If
            If Color.Gray.Equals(colorgeneral) Then
                numcolor = 8
            End If
            If Color.LightGray.Equals(colorgeneral) Then
                numcolor = 9
            End If
            If Color.DarkOrange.Equals(colorgeneral) Then
                numcolor = 30
            End If
            If Color.Gold.Equals(colorgeneral) Then
                numcolor = 40
            End If
            If Color.Green.Equals(colorgeneral) Then
                numcolor = 92
            End If
            If Color.DodgerBlue.Equals(colorgeneral) Then
                numcolor = 150
            End If
            If Color.DarkOrchid.Equals(colorgeneral) Then
                numcolor = 202
            End If

            If Color.DimGray.Equals(colorgeneral) Then
                numcolor = 251
            End If
        End If

    End Sub

    ''' <summary>
    ''' Computes the bounding rectangle of regisfondo elements. A "recta" contributes both endpoints
    ''' (fx1,fy1) and (fx2,fy2), and any other type contributes only (fx1,fy1). Example: a recta
    ''' from (0,5) to (10,2) plus a point at (-3,7) gives minimum (-3,2) and maximum (10,7).
    ''' </summary>
    Public Sub hallar_minmaxDXF(ByRef alist As ArrayList, _
                                ByRef xminDXF As Double, _
                                ByRef yminDXF As Double, _
                                ByRef xmaxDXF As Double, _
                                ByRef ymaxDXF As Double)

        Dim regisdatos As regisfondo
        Dim nombre As String
        Dim xant As Double
        Dim yant As Double
        Dim xmax As Double
        Dim ymax As Double
        Dim xact As Double
        Dim yact As Double
        Dim x4 As Double
        Dim y4 As Double

        Dim i As Integer

        regisdatos = New regisfondo

        ' An empty list returns without writing the four outputs, so the caller's previous values
        ' remain.
        If alist.Count = 0 Then
            Exit Sub
        End If

        ' The search is seeded with the first element's first point, so no sentinel extremes are
        ' needed.
        regisdatos = CType(alist.Item(0), regisfondo)
        xant = regisdatos.fx1
        yant = regisdatos.fy1
        xmax = xant
        ymax = yant

        For i = 0 To alist.Count - 1

            regisdatos = CType(alist.Item(i), regisfondo)
            nombre = regisdatos.ftipo
            If nombre = "recta" Then
                xact = regisdatos.fx1
                yact = regisdatos.fy1
                x4 = regisdatos.fx2
                y4 = regisdatos.fy2
            Else
                xact = regisdatos.fx1
                yact = regisdatos.fy1
                ' Copying the first point into the second lets the endpoint checks below run for
                ' every type without changing the result.
                x4 = xact
                y4 = yact
            End If

            If xact < xant Then
                xant = xact
            End If
            If yact < yant Then
                yant = yact
            End If

            If xact > xmax Then
                xmax = xact
            End If
            If yact > ymax Then
                ymax = yact
            End If

            If x4 < xant Then
                xant = x4
            End If
            If y4 < yant Then
                yant = y4
            End If

            If x4 > xmax Then
                xmax = x4
            End If
            If y4 > ymax Then
                ymax = y4
            End If


        Next

        xminDXF = xant
        yminDXF = yant
        xmaxDXF = xmax
        ymaxDXF = ymax
    End Sub

    ''' <summary>
    ''' Uses the same min/max search as hallar_minmaxDXF over coorx and coory only; coorz is
    ''' ignored. Example: points (5,1), (2,8) and (9,3) give minimum (2,1) and maximum (9,8).
    ''' </summary>
    Public Sub hallar_minmaxPuntosReplanteo(ByVal alist As ArrayList, _
                                            ByRef xminpuntosReplanteo As Double, _
                                            ByRef yminpuntosReplanteo As Double, _
                                            ByRef xmaxpuntosReplanteo As Double, _
                                            ByRef ymaxpuntosReplanteo As Double)

        Dim regisdatos As regispuntosReplanteo
        Dim xant As Double
        Dim yant As Double
        Dim xmax As Double
        Dim ymax As Double
        Dim xact As Double
        Dim yact As Double
        Dim i As Integer

        regisdatos = New regispuntosReplanteo
        If alist.Count = 0 Then
            Exit Sub
        End If

        regisdatos = CType(alist.Item(0), regispuntosReplanteo)
        xant = regisdatos.coorx
        yant = regisdatos.coory
        xmax = xant
        ymax = yant

        For i = 0 To alist.Count - 1
            regisdatos = CType(alist.Item(i), regispuntosReplanteo)
            xact = regisdatos.coorx
            yact = regisdatos.coory

            If xact < xant Then
                xant = xact
            End If
            If yact < yant Then
                yant = yact
            End If

            If xact > xmax Then
                xmax = xact
            End If
            If yact > ymax Then
                ymax = yact
            End If

        Next

        xminpuntosReplanteo = xant
        yminpuntosReplanteo = yant
        xmaxpuntosReplanteo = xmax
        ymaxpuntosReplanteo = ymax

    End Sub

    ''' <summary>
    ''' Uses the same search over the GPS records' coorx and coory. The GPS loader sets these to 0
    ''' for rows whose coordinate fields are missing or non-numeric, so such rows pull the extents
    ''' toward the origin.
    ''' </summary>
    Public Sub hallar_minmaxPuntosGPS(ByVal alist As ArrayList, _
                                      ByRef xminpuntosGPS As Double, _
                                      ByRef yminpuntosGPS As Double, _
                                      ByRef xmaxpuntosGPS As Double, _
                                      ByRef ymaxpuntosGPS As Double)

        Dim regisdatos As regispuntosGPS
        Dim xant As Double
        Dim yant As Double
        Dim xmax As Double
        Dim ymax As Double
        Dim xact As Double
        Dim yact As Double
        Dim i As Integer

        regisdatos = New regispuntosGPS
        If alist.Count = 0 Then
            Exit Sub
        End If

        regisdatos = CType(alist.Item(0), regispuntosGPS)
        xant = regisdatos.coorx
        yant = regisdatos.coory
        xmax = xant
        ymax = yant

        For i = 0 To alist.Count - 1
            regisdatos = CType(alist.Item(i), regispuntosGPS)
            xact = regisdatos.coorx
            yact = regisdatos.coory

            If xact < xant Then
                xant = xact
            End If
            If yact < yant Then
                yant = yact
            End If

            If xact > xmax Then
                xmax = xact
            End If
            If yact > ymax Then
                ymax = yact
            End If

        Next

        xminpuntosGPS = xant
        yminpuntosGPS = yant
        xmaxpuntosGPS = xmax
        ymaxpuntosGPS = ymax

    End Sub

End Module
