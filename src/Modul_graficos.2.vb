' Converts plan-coordinate records into drawing on the shared Graphics g: GPS point markers and
' labels, GPS blocks, the lines joining consecutive GPS points, background CAD traces and a
' rotating north compass. Every plan position goes through conversion_coordenadas, which relies on
' the module-wide escala and window extents. calculos_zoom and the calculo_tamaño_* helpers
' recompute those extents, so they must run before the drawing routines for a redraw to match the
' current view. The view rotation angulogiroRad is shared by the block and compass drawing.
' dibujocompletado and accion let a background redraw stop early when the mouse moves.
Imports Neptune_Crane.Modul_variables
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Partial Module Modul_graficos

    'Coordenadas en coordenadas de planos


    Private Sub dibuja_puntos_GPS(ByVal alist As ArrayList, _
                                  ByVal tipoPunto As Integer, _
                                  ByVal colorpunto As Double, _
                                  ByVal pintacota As Boolean, _
                                  ByVal pintaNP As Boolean, _
                                  ByVal pintadata As Boolean, _
                                  ByVal colorCota As Double, _
                                  ByVal colorNP As Double, _
                                  ByVal colorData As Double)
        ' Draws one marker per regispuntosGPS record in alist, plus up to three optional text
        ' labels (name, elevation, date/time). Each label has its own colour. Nothing is returned;
        ' all output goes to g.
        Dim coorx1 As Double, coory1 As Double, coorx2 As Double, coory2 As Double
        Dim xxx2 As Double, yyy2 As Double
        Dim temptxt As Single
        Dim diametro As Integer
        Dim colortexto As System.Drawing.Color
        Dim colorCotaSolidBrush As System.Drawing.SolidBrush
        Dim colorDataSolidBrush As System.Drawing.SolidBrush
        Dim colorNPSolidBrush As System.Drawing.SolidBrush

        Dim regispunto As New regispuntosGPS

        ' Each colour arrives as a Double and is narrowed to an Integer ARGB value by FromArgb.
        ' The three label brushes are created once for the whole list and disposed after the loop.
        colorNPSolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(colorNP))
        colorCotaSolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(colorCota))
        colorDataSolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(colorData))

        colortexto = System.Drawing.Color.FromArgb(colorpunto)
        Dim grosor As Integer = 1
        For i As Integer = 0 To alist.Count - 1
            ' Each element is converted to regispuntosGPS on assignment, so alist must hold only
            ' those records.
            regispunto = alist(i)
            Dim nombrepunto As String = regispunto.npunto
            Dim xxx1 As Double = regispunto.coorx
            Dim yyy1 As Double = regispunto.coory
            Dim zzz1 As Double = regispunto.coorz
            ' The date and time fields are joined with a single space to form the third label.
            Dim data1 As String = regispunto.fecha & " " & regispunto.hora

            ' A point is skipped when its X or Y lies beyond ±982000000. xxx2 and yyy2 are never
            ' assigned in this method and stay at zero, so only the point's own coordinates
            ' decide.
            If xxx1 > 982000000 Or _
               xxx2 > 982000000 Or _
               yyy1 > 982000000 Or _
               yyy2 > 982000000 Then Continue For
            If xxx1 < -982000000 Or _
              xxx2 < -982000000 Or _
              yyy1 < -982000000 Or _
              yyy2 < -982000000 Then Continue For

            'Añadimos conversiones de coordenadas reales en X e Y
            Call conversion_coordenadas(xxx1, yyy1, xxx2, yyy2, coorx1, coory1, coorx2, coory2)

            'Punto cruz
            If tipoPunto = 1 Then
                ' tipoPunto 1 draws a circle of diameter 1, 2 an upright cross and 3 a diagonal
                ' cross. Both crosses span 4 pixels either side of the converted point. Any other
                ' value draws no marker, but the labels below are still written.
                diametro = 1
                Call pinta_circulo3(g, CType(coorx1, Single), CType(coory1, Single), diametro, 1, grosor, colortexto, 255)
            End If
            If tipoPunto = 2 Then
                pinta_recta3(g, CType(coorx1 - 4, Single), CType(coory1, Single), CType(coorx1 + 4, Single), CType(coory1, Single), 1, grosor, colortexto, 255)
                pinta_recta3(g, CType(coorx1, Single), CType(coory1 - 4, Single), CType(coorx1, Single), CType(coory1 + 4, Single), 1, grosor, colortexto, 255)
            End If
            If tipoPunto = 3 Then
                pinta_recta3(g, CType(coorx1 - 4, Single), CType(coory1 - 4, Single), CType(coorx1 + 4, Single), CType(coory1 + 4, Single), 1, grosor, colortexto, 255)
                pinta_recta3(g, CType(coorx1 - 4, Single), CType(coory1 + 4, Single), CType(coorx1 + 4, Single), CType(coory1 - 4, Single), 1, grosor, colortexto, 255)
            End If

            'Punto NP
            If pintaNP = True Then
                ' Labels start 6 px right of the point in 8-point rows 10 px apart. The name's y
                ' is coory1 - 4 - 3 = coory1 - 7, the elevation row sits 10 px above it (coory1 -
                ' 17) and the date row 10 px below (coory1 + 3).
                Dim tamtexto As Integer = 8
                Dim texto As String
                texto = nombrepunto
                temptxt = 0
                nuevoDrawRotatedText(g, "Arial", tamtexto, colorNPSolidBrush, texto, (coorx1 + 6), (coory1 - (tamtexto / 2) - 3), temptxt)
            End If
            'Cota
            If pintacota = True Then
                Dim tamtexto As Integer = 8
                Dim texto As String
                ' The elevation is formatted with two decimals, so 12.3 is shown as "12.30".
                texto = Format(zzz1, "0.00")
                temptxt = 0
                nuevoDrawRotatedText(g, "Arial", tamtexto, colorCotaSolidBrush, texto, (coorx1 + 6), CType(coory1 - (tamtexto / 2) - 3 - tamtexto - 2, Integer), temptxt)
            End If
            'DATA
            If pintadata = True Then
                Dim tamtexto As Integer = 8
                Dim texto As String
                texto = data1
                temptxt = 0
                nuevoDrawRotatedText(g, "Arial", tamtexto, colorDataSolidBrush, texto, (coorx1 + 6), CType(coory1 - (tamtexto / 2) - 3 + tamtexto + 2, Integer), temptxt)
            End If
        Next
        colorNPSolidBrush.Dispose()
        colorCotaSolidBrush.Dispose()
        colorDataSolidBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Draws each GPS record that has a size as either a rotated rectangle or a circle centred on
    ''' its converted position. The colour and presentation mode come from the record, and the line
    ''' width comes from the project's block setting.
    ''' </summary>
    Private Sub dibuja_Bloques_GPS(ByVal alist As ArrayList)
        Dim coorx1 As Double, coory1 As Double, coorx2 As Double, coory2 As Double
        Dim xxx2 As Double, yyy2 As Double
        Dim rotacion As Single = 0
        Dim colorgris As System.Drawing.Color
        ' The view rotation is converted from radians to degrees with its sign reversed. Only one
        ' 360 is subtracted, so an angulogiroRad of -π/2 gives 90.
        rotacion = (-1 * angulogiroRad * 180 / Math.PI)
        If rotacion >= 360 Then
            rotacion = rotacion - 360
        End If
        Dim grosor = 1

        Dim regispunto As New regispuntosGPS

        For i As Integer = 0 To alist.Count - 1
            regispunto = alist(i)
            Dim nombrepunto As String = regispunto.npunto
            Dim xxx1 As Double = regispunto.coorx
            Dim yyy1 As Double = regispunto.coory
            Dim zzz1 As Double = regispunto.coorz
            Dim data As String = regispunto.fecha & " " & regispunto.hora
            Dim colorbloque As Double = regispunto.colorBloque
            Dim largo As Double = regispunto.largo
            Dim ancho As Double = regispunto.ancho
            Dim orientacion As Double = regispunto.orientacion
            Dim presentacion As Integer = regispunto.presentacion

            ' A record with largo zero is not drawn. A non-zero largo with a non-zero ancho gives
            ' a rectangle, and a non-zero largo with a zero ancho gives a circle of diameter
            ' largo.
            If largo <> 0 Then
                If xxx1 > 982000000 Or _
                   xxx2 > 982000000 Or _
                   yyy1 > 982000000 Or _
                   yyy2 > 982000000 Then Continue For
                If xxx1 < -982000000 Or _
                  xxx2 < -982000000 Or _
                  yyy1 < -982000000 Or _
                  yyy2 < -982000000 Then Continue For

                'Añadimos conversiones de coordenadas reales en X e Y
                Call conversion_coordenadas(xxx1, yyy1, xxx2, yyy2, coorx1, coory1, coorx2, coory2)

                'Caso de bloque definido (Cuadrado)
                If largo <> 0 And ancho <> 0 Then
                    ' Plan sizes become pixels by multiplying by escala, the pixels-per-unit
                    ' factor set by the zoom routines.
                    Dim largoDRT As Single = largo * escala
                    Dim anchoDRT As Single = ancho * escala
                    Dim colortextoR As System.Drawing.Color
                    colortextoR = System.Drawing.Color.FromArgb(colorbloque)
                    colorgris = System.Drawing.Color.Gray
                    Dim grosolineabloque As Integer = oProyecto.grosorlinea_Bloque
                    'Lanzamos pintar rectangulo
                    Dim orientacion2 As Single = orientacion + rotacion
                    If orientacion2 > 360 Then
                        orientacion2 = orientacion2 - 360
                    End If
                    If orientacion2 < 0 Then
                        orientacion2 = orientacion2 + 360
                    End If
                    Call nuevoDrawRotatedRectangulo(g, coorx1, coory1, largoDRT, anchoDRT, 1, grosolineabloque, presentacion, colortextoR, colorgris, 255, orientacion2)
                End If

                If largo <> 0 And ancho = 0 Then
                    Dim diamDRT As Single = largo * escala
                    Dim colortextoR1 As System.Drawing.Color
                    colortextoR1 = System.Drawing.Color.FromArgb(colorbloque)
                    Dim colorgris1 = System.Drawing.Color.Gray
                    Dim grosolineabloque As Integer = oProyecto.grosorlinea_Bloque
                    'Lanzamos pintar circulo
                    If presentacion = 1 Then
                        Call pinta_circulo3(g, CType(coorx1, Single), CType(coory1, Single), diamDRT, 1, grosolineabloque, colortextoR1, 255)
                    End If
                    ' presentacion 2 first draws in mode 0 in the block colour, then draws a gray
                    ' mode-1 circle at the block line width on top. Any other presentacion value
                    ' draws no circle.
                    If presentacion = 2 Then
                        Call pinta_circulo3(g, CType(coorx1, Single), CType(coory1, Single), diamDRT, 0, 1, colortextoR1, 255)
                        Call pinta_circulo3(g, CType(coorx1, Single), CType(coory1, Single), diamDRT, 1, grosolineabloque, colorgris1, 255)
                    End If
                End If
            End If

        Next


    End Sub
    Private Sub dibuja_lineasunion_puntos_GPS(ByVal alist As ArrayList, _
                                              ByVal colorUnion As Double)

        ' Joins each point to the next in list order with a 1-pixel line in colorUnion. The loop
        ' stops at Count - 2, so lists of zero or one point draw nothing. Unlike the point
        ' drawing, no coordinate range filter is applied here.
        Dim regispunto As New regispuntosGPS
        Dim colorU As System.Drawing.Color
        colorU = System.Drawing.Color.FromArgb(colorUnion)
        Dim grosor As Integer = 1

        For i As Integer = 0 To alist.Count - 2
            regispunto = alist(i)
            Dim xxx1 As Double = regispunto.coorx
            Dim yyy1 As Double = regispunto.coory
            regispunto = alist(i + 1)
            Dim xxx1_1 As Double = regispunto.coorx
            Dim yyy1_1 As Double = regispunto.coory
            Dim coorx3, coory3 As Double
            Dim coorx4, coory4 As Double
            Call conversion_coordenadas(xxx1, yyy1, xxx1_1, yyy1_1, coorx3, coory3, coorx4, coory4)
            Call pinta_recta3(g, CType(coorx3, Single), CType(coory3, Single), CType(coorx4, Single), CType(coory4, Single), 1, grosor, colorU, 255)
        Next

    End Sub
    Private Sub dibuja_trazos_fondo(ByVal alist As ArrayList, _
                                    ByVal visibilidadfondo As Integer, _
                                    ByVal modocolor As Integer, _
                                    ByVal colortrazofijo As Double, _
                                    ByVal vertexto As Boolean)
        ' Draws background CAD elements of type "recta", "circulo", "texto", "Mtexto" and
        ' "texto_cota", using the mapped or fixed colour and visibilidadfondo as the alpha. Text
        ' types are drawn only when vertexto is True. The method can be cut short by mouse
        ' movement, and reports through dibujocompletado whether it finished.
        Dim regisfondo As New regisfondo
        Dim colorproy As System.Drawing.Color
        Dim cont As Integer = 0
        Dim mazimocontador As Integer = 2
        Dim rotacion As Double
        Dim rotacion2 As Single
        Dim valrad0 As Double
        Dim valrad As Double
        Dim pi As Double = 3.1415926535

        ' dibujocompletado stays False until a full set of passes ends. It is also reset to False
        ' when the mouse interrupt below fires, so callers can tell whether the background is
        ' complete.
        dibujocompletado = False
        For cont = 0 To mazimocontador
            Dim colorAUTOCAD As System.Drawing.Color
            Dim color_inicial As System.Drawing.Color
            Dim color_final As System.Drawing.Color
            Dim grosor As Integer, capa_proyecto As String = ""
            ' The inner loop steps by mazimocontador (2). Pass cont=0 visits indices 0, 2, 4… and
            ' pass cont=1 visits 1, 3, 5…, so the first pass covers every other element across the
            ' whole list.
            For i As Integer = cont To alist.Count - 1 Step mazimocontador
                regisfondo = alist(i)

                Dim fx1 As Double = regisfondo.fx1
                Dim fy1 As Double = regisfondo.fy1
                Dim fz1 As Double = regisfondo.fz1
                Dim fx2 As Double = regisfondo.fx2
                Dim fy2 As Double = regisfondo.fy2
                Dim fz2 As Double = regisfondo.fz2
                Dim tipoelemento As String = regisfondo.ftipo
                Dim textoelemento As String = regisfondo.ftexto
                Dim grosor_real As Double = regisfondo.fgrosor
                Dim numcolor As Integer = regisfondo.fnumcolor
                capa_proyecto = regisfondo.fcapa
                rotacion = regisfondo.frotacion
                colorAUTOCAD = System.Drawing.Color.White
                Dim normativa As String = "AutoCad-VB"
                ' The record's numeric colour is mapped to a Color under the "AutoCad-VB" table.
                ' modocolor 1 replaces it with the single colour colortrazofijo for every element.
                Call rut_equivalencia_colores(normativa, numcolor, colorAUTOCAD)
                If modocolor = 1 Then
                    colorAUTOCAD = System.Drawing.Color.FromArgb(colortrazofijo)
                End If
                color_final = colorAUTOCAD
                colorproy = colorAUTOCAD
                If color_inicial = color_final And color_inicial = System.Drawing.Color.White Then
                    color_final = System.Drawing.Color.Black
                End If
                If color_inicial = color_final And color_inicial = System.Drawing.Color.Black Then
                    color_final = System.Drawing.Color.White
                End If

                ' The text brush combines the chosen colour with visibilidadfondo as its alpha. It
                ' is created per element and disposed at the end of the iteration.
                Dim brushfondo As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(visibilidadfondo, color_final))

                If tipoelemento = "recta" Then
                    Dim coorx1 As Double, coory1 As Double, coorx2 As Double, coory2 As Double
                    Call conversion_coordenadas(fx1, fy1, fx2, fy2, coorx1, coory1, coorx2, coory2)

                    ' The stored line weight is bucketed into pixel widths. Below 26 gives 1, 26
                    ' up to 99 gives 2, and 100 or more gives 4, so a weight of 50 draws 2 px
                    ' wide.
                    If grosor_real < 26 Then
                        grosor = 1
                    End If
                    If grosor_real >= 26 And grosor_real < 100 Then
                        grosor = 2
                    End If
                    If grosor_real >= 100 Then
                        grosor = 4
                    End If


                    Call pinta_recta3(g, CType(coorx1, Single), CType(coory1, Single), CType(coorx2, Single), CType(coory2, Single), 1, grosor, colorproy, visibilidadfondo)

                End If

                If tipoelemento = "circulo" Then
                    Dim diam As Double
                    ' For circles, fx2 holds the diameter in plan units rather than a second
                    ' point. Only the converted centre (coorx1, coory1) is used.
                    diam = fx2 * escala

                    Dim coorx1 As Double, coory1 As Double, coorx2 As Double, coory2 As Double
                    Call conversion_coordenadas(fx1, fy1, fx2, fy2, coorx1, coory1, coorx2, coory2)

                    If grosor_real < 26 Then
                        grosor = 1
                    Else
                        grosor = 2
                    End If

                    Call pinta_circulo3(g, CType(coorx1, Single), CType(coory1, Single), diam, 1, grosor, colorproy, visibilidadfondo)
                End If

                If vertexto = True Then
                    If tipoelemento = "texto" Then
                        Dim coorx1 As Double, coory1 As Double, coorx2 As Double, coory2 As Double
                        Call conversion_coordenadas(fx1, fy1, fx2, fy2, coorx1, coory1, coorx2, coory2)

                        ' The record's rotation is passed through imagen_angul, and the resulting
                        ' valrad0 is the angle handed to the text routine.
                        rotacion2 = CType(rotacion, Single)
                        Call imagen_angul(rotacion2, valrad0)


                        ' Text is drawn only when its anchor lies strictly inside the ventaplan
                        ' control, so anchors on or past the edge are dropped.
                        If coorx1 > 0 And coorx1 < Form1.ventaplan.Width And coory1 > 0 And coory1 < Form1.ventaplan.Height Then
                            nuevoDrawRotatedText(g, "Arial", 8, brushfondo, textoelemento, coorx1, coory1, CType(valrad0, Single))
                        End If
                    End If
                End If
                If vertexto = True Then
                    If tipoelemento = "Mtexto" Then
                        Dim coorx1 As Double, coory1 As Double, coorx2 As Double, coory2 As Double
                        'Convertimos la posicion de x2,y2 en angulo
                        Call halla_ang_rad(0, 0, fx2, fy2, valrad)
                        rotacion2 = CSng(valrad * 360 / (2 * pi))
                        Call imagen_angul(rotacion2, valrad0)
                        Call conversion_coordenadas(fx1, fy1, fx2, fy2, coorx1, coory1, coorx2, coory2)
                        If coorx1 > 0 And coorx1 < Form1.ventaplan.Width And coory1 > 0 And coory1 < Form1.ventaplan.Height Then
                            nuevoDrawRotatedText(g, "Arial", 8, brushfondo, textoelemento, coorx1, coory1, CType(valrad0, Single))
                        End If
                    End If
                End If

                'Pintamos las cotas
                If vertexto = True Then
                    If tipoelemento = "texto_cota" Then
                        Dim coorx1 As Double, coory1 As Double, coorx2 As Double, coory2 As Double

                        Call conversion_coordenadas(fx1, fy1, fx2, fy2, coorx1, coory1, coorx2, coory2)
                        ' Dimension texts are prefixed with "_ " before drawing, with the same
                        ' rotation handling and visibility test as plain text.
                        textoelemento = "_ " & textoelemento
                        rotacion2 = CType(rotacion, Single)
                        Call imagen_angul(rotacion2, valrad0)
                        If coorx1 > 0 And coorx1 < Form1.ventaplan.Width And coory1 > 0 And coory1 < Form1.ventaplan.Height Then
                            nuevoDrawRotatedText(g, "Arial", 8, brushfondo, textoelemento, coorx1, coory1, CType(valrad0, Single))
                        End If

                    End If
                End If

                ' The brush is released every iteration, whichever element type was drawn.
                brushfondo.Dispose()

                'Activamos interrupcion al mover el raton
                If accion = 1009 Then
                    ' While accion is 1009, each element checks the current screen mouse position
                    ' against coorXant/coorYant. Any difference clears dibujocompletado and
                    ' abandons the rest of the drawing.
                    Dim posicionmouse As Point
                    posicionmouse = Control.MousePosition
                    Dim coori As Single = CType(posicionmouse.X, Single)
                    posicionmouse = Control.MousePosition
                    Dim coorj As Single = CType(posicionmouse.Y, Single)

                    If coori <> coorXant Or coorj <> coorYant Then
                        dibujocompletado = False
                        Exit Sub
                    End If
                End If
            Next
            ' After the odd-index pass (cont=1) this condition holds, so the method marks
            ' completion and returns. A cont=2 pass is never reached.
            If (cont + 1) >= mazimocontador Then
                dibujocompletado = True
                Exit Sub
            End If
        Next
        dibujocompletado = True
    End Sub
    ''' <summary>
    ''' Draws a north arrow with an "N" near the top-right corner of ventaplan, rotated about its
    ''' own centre by the view rotation. It then undoes that rotation so later drawing on g is
    ''' unaffected.
    ''' </summary>
    Public Sub dibuja_brujulaNorte()
        Dim blanco As System.Drawing.Color = System.Drawing.Color.White
        Dim color_dibujo As Double = oProyecto.color_fondo
        ' The compass is white on a black background and black on any other background colour.
        If color_dibujo = System.Drawing.Color.Black.ToArgb() Then
            blanco = System.Drawing.Color.White
        Else
            blanco = System.Drawing.Color.Black
        End If

        ' The compass centre is 45 px from the right edge and 45 px from the top of ventaplan.
        Dim x0 As Integer = (Form1.ventaplan.Width - 45)
        Dim y0 As Integer = 45
        Dim radio As Integer = 18
        Dim radio2 As Integer = 10
        Dim temptxtr As Single
        Dim coorxr1 As Double
        Dim cooryr1 As Double

        temptxtr = (-1 * angulogiroRad * 180 / Math.PI)
        If temptxtr >= 360 Then
            temptxtr = temptxtr - 360
        End If

        coorxr1 = x0
        cooryr1 = y0
        Dim xgiro As Double = coorxr1
        Dim ygiro As Double = cooryr1

        'Giro de la brujula alrededor de su centro
        g.TranslateTransform(-xgiro, -ygiro, MatrixOrder.Append)
        ' With Append order, the three steps move the compass centre to the origin, rotate by
        ' temptxtr degrees, then move back. The result is a rotation about (x0, y0) applied after
        ' whatever transform g already had.
        Call g.RotateTransform(temptxtr, MatrixOrder.Append)
        g.TranslateTransform(xgiro, ygiro, MatrixOrder.Append)

        Dim lapices As New SolidBrush(blanco)
        ' The ring diameter is radio * 3 / 4 = 13.5 pixels.
        Call pinta_circulo3(g, CType(coorxr1, Single), CType(cooryr1, Single), radio * 3 / 4, 1, 1, blanco, 255)

        ' These three 3-pixel lines form a triangle. Its tip is at radio + 4 = 22 px above the
        ' centre, and its base runs from 10 px left to 10 px right of the centre, 18 px below it.
        Call pinta_recta3(g, CType(coorxr1, Single), CType(cooryr1 - radio - 4, Single), CType(coorxr1 - 10, Single), CType(cooryr1 + radio, Single), 1, 3, blanco, 255)
        Call pinta_recta3(g, CType(coorxr1, Single), CType(cooryr1 - radio - 4, Single), CType(coorxr1 + 10, Single), CType(cooryr1 + radio, Single), 1, 3, blanco, 255)
        Call pinta_recta3(g, CType(coorxr1 - 10, Single), CType(cooryr1 + radio, Single), CType(coorxr1 + 10, Single), CType(cooryr1 + radio, Single), 1, 3, blanco, 255)

        Dim tamtexto2 As Integer = radio2
        ' The "N" uses the size radio2 (10). It is shifted left by 0.7 × size = 7 px and placed 38
        ' px above the centre, inside the rotated frame so it turns with the arrow.
        Call nuevoDrawRotatedText(g, "Arial", tamtexto2, lapices, "N", coorxr1 - (tamtexto2 * 0.7), cooryr1 - radio - 20, 0)
        lapices.Dispose()

        ' The same translate/rotate/translate sequence with the negated angle reverses the
        ' rotation applied above.
        g.TranslateTransform(-xgiro, -ygiro, MatrixOrder.Append)
        Call g.RotateTransform(-temptxtr, MatrixOrder.Append)        'se deshace la rotación
        g.TranslateTransform(xgiro, ygiro, MatrixOrder.Append)       'se desplaza el sistema para situar el punto a rotar, en su posición original

    End Sub
    ''' <summary>
    ''' Dispatches on the shared zoom code to recompute the plan window. It sets
    ''' xmin/xmax/ymin/ymax, then escala and the *ventana extents through a calculo_tamaño_* helper,
    ''' and finally stores the result as the *fijo window that later zoom steps start from. Codes 4,
    ''' 5 and 6 reset zoom to -1 after acting.
    ''' </summary>
    Private Sub calculos_zoom()
        Dim despx As Double
        Dim despy As Double
        Dim desp As Double
        Dim realizar As Boolean = False

        ' Code 0 fits the full plan extents into the window with a margin. It also seeds the *fijo
        ' window from that fit.
        If zoom = 0 Then 'zoom inicial
            xmin = xminplan
            xmax = xmaxplan
            ymin = yminplan
            ymax = ymaxplan
            Call calculo_tamaño_visu()
            xminfijo = xminventa
            xmaxfijo = xmaxventa
            yminfijo = yminventa
            ymaxfijo = ymaxventa
            desp = escala
        End If

        If zoom = 1 Then 'zoom más
            'se come por la mitad
            Call comprobacion_minimo_maximos_zoom(realizar)
            If realizar = False Then Exit Sub
            Dim idexmas As Double
            Dim idewmas As Double
            ' Zooming in trims a quarter of the fixed width and height from each side. For
            ' example, a fixed X range of 0..1000 becomes 250..750, half the size around the same
            ' centre.
            idexmas = (xmaxfijo - xminfijo) / 4
            idewmas = (ymaxfijo - yminfijo) / 4
            xmin = xminfijo + idexmas
            xmax = xmaxfijo - idexmas
            ymin = yminfijo + idewmas
            ymax = ymaxfijo - idewmas
            Call calculo_tamaño_proporcional()
            ' The new window is accepted only if it is wider and taller than 0.05 plan units.
            ' Otherwise the *fijo window is left as it was.
            If xmaxventa - xminventa > 0.05 And ymaxventa - yminventa > 0.05 Then
                xminfijo = xminventa
                xmaxfijo = xmaxventa
                yminfijo = yminventa
                ymaxfijo = ymaxventa
            Else
                'No puede minimizar mas
                Exit Sub
            End If

        End If

        If zoom = 2 Then 'zoom menos
            Call comprobacion_minimo_maximos_zoom(realizar)
            If realizar = False Then Exit Sub
            ' Zooming out is refused once escala is below 0.00001 pixels per unit.
            If escala < 0.00001 Then
                Exit Sub
            End If
            Dim idexmas As Double
            Dim idewmas As Double
            ' Zooming out adds half the fixed width and height to each side. For example, 0..1000
            ' becomes -500..1500, twice the size around the same centre.
            idexmas = (xmaxfijo - xminfijo) / 2
            idewmas = (ymaxfijo - yminfijo) / 2
            xmin = xminfijo - idexmas
            xmax = xmaxfijo + idexmas
            ymin = yminfijo - idewmas
            ymax = ymaxfijo + idewmas
            Call calculo_tamaño_proporcional()
            xminfijo = xminventa
            xmaxfijo = xmaxventa
            yminfijo = yminventa
            ymaxfijo = ymaxventa
        End If


        If zoom = 3 Then 'ventana
            If Form1.Toolzoommas.Enabled = False Then
                Exit Sub
            End If
            Call comprobacion_minimo_maximos_zoom(realizar)
            If realizar = False Then Exit Sub
            Dim xxxs1 As Double
            Dim yyys1 As Double
            Dim xxxs2 As Double
            Dim yyys2 As Double
            Dim escalaant As Double
            xxxs1 = xmin
            yyys1 = ymin
            xxxs2 = xmax
            yyys2 = ymax
            escalaant = escala
            ' Code 3 zooms to the rectangle held in cxxmin..cxxmax and cyymin..cyymax. It runs
            ' only while the zoom-in button is enabled.
            xmin = cxxmin
            xmax = cxxmax
            ymin = cyymin
            ymax = cyymax
            Call calculo_tamaño_proporcional()
            If xmaxventa - xminventa > 0.05 And ymaxventa - yminventa > 0.05 Then
                xminfijo = xminventa
                xmaxfijo = xmaxventa
                yminfijo = yminventa
                ymaxfijo = ymaxventa
            Else
                ' If the chosen rectangle would give a window of 0.05 units or less, the previous
                ' extents and escala are restored.
                xmin = xxxs1
                ymin = yyys1
                xmax = xxxs2
                ymax = yyys2
                escala = escalaant
            End If
        End If

        If zoom = 4 Then 'código autocad (desplazamiento)
            ' Code 4 shifts the window by the offsets xxxx2/yyyy2 without changing its size before
            ' refitting.
            xmin = xmin + xxxx2
            xmax = xmax + xxxx2
            ymin = ymin + yyyy2
            ymax = ymax + yyyy2
            Call calculo_tamaño_proporcional()
            xminfijo = xminventa
            xmaxfijo = xmaxventa
            yminfijo = yminventa
            ymaxfijo = ymaxventa
            ' One pan per redraw: a later redraw that sets no zoom code must not pan again.
            zoom = -1
        End If

        If zoom = 5 Then 'zoom rueda arriba (ha de estar contemplado en mouse_wheel)
            If Form1.Toolzoommas.Enabled = False Then
                Exit Sub
            End If
            Call comprobacion_minimo_maximos_zoom(realizar)
            If realizar = False Then Exit Sub
            Dim xxxs1 As Double
            Dim yyys1 As Double
            Dim xxxs2 As Double
            Dim yyys2 As Double
            Dim escalaant As Double
            xxxs1 = xmin
            yyys1 = ymin
            xxxs2 = xmax
            yyys2 = ymax
            escalaant = escala
            ' A wheel-up step halves the distance from the cursor point (coordenadax, coordenaday)
            ' to each fixed edge, so the point under the cursor stays put. With fixed X 0..1000
            ' and the cursor at 200, the range becomes 100..600.
            despx = (coordenadax - xminfijo) / 2
            xmin = coordenadax - despx
            despx = (xmaxfijo - coordenadax) / 2
            xmax = coordenadax + despx
            despy = (coordenaday - yminfijo) / 2
            ymin = coordenaday - despy
            despy = (ymaxfijo - coordenaday) / 2
            ymax = coordenaday + despy
            ' escala is doubled directly rather than refitted. calculo_tamaño_rueda then derives
            ' the window from xmin/ymin at that scale.
            escala = escala * 2
            Call calculo_tamaño_rueda()
            If xmaxventa - xminventa > 0.05 And ymaxventa - yminventa > 0.05 Then
                xminfijo = xminventa
                xmaxfijo = xmaxventa
                yminfijo = yminventa
                ymaxfijo = ymaxventa
            Else
                xmin = xxxs1
                ymin = yyys1
                xmax = xxxs2
                ymax = yyys2
                escala = escalaant
            End If
            zoom = -1
        End If

        If zoom = 6 Then 'zoom rueda abajo (ha de estar contemplado en mouse_wheel)
            If Form1.Toolzoommenos.Enabled = False Then
                Exit Sub
            End If
            Call comprobacion_minimo_maximos_zoom(realizar)
            If realizar = False Then Exit Sub
            If escala < 0.00001 Then
                Exit Sub
            End If
            ' A wheel-down step doubles the distance from the cursor to each fixed edge. With
            ' fixed X 0..1000 and the cursor at 200, the range becomes -200..2200, and escala is
            ' halved to match.
            despx = (coordenadax - xminfijo) * 2
            xmin = coordenadax - despx
            despx = (xmaxfijo - coordenadax) * 2
            xmax = coordenadax + despx
            despy = (coordenaday - yminfijo) * 2
            ymin = coordenaday - despy
            despy = (ymaxfijo - coordenaday) * 2
            ymax = coordenaday + despy
            escala = escala / 2
            Call calculo_tamaño_rueda()
            xminfijo = xminventa
            xmaxfijo = xmaxventa
            yminfijo = yminventa
            ymaxfijo = ymaxventa
            zoom = -1
        End If

        If zoom = 7 Then 'desplazar con los cursores del teclado
            ' Code 7 refits the unchanged extents, which recomputes escala and the fixed window
            ' for the current window size.
            xmin = xmin + 0
            xmax = xmax + 0
            ymin = ymin + 0
            ymax = ymax + 0
            Call calculo_tamaño_proporcional()
            xminfijo = xminventa
            xmaxfijo = xmaxventa
            yminfijo = yminventa
            ymaxfijo = ymaxventa
        End If

    End Sub
    ''' <summary>
    ''' Decides from the fixed window's width whether a zoom may proceed, and updates the enabled
    ''' state of the zoom buttons and menu items. Widths strictly between 1 and 50000 enable
    ''' everything and allow the zoom.
    ''' </summary>
    Private Sub comprobacion_minimo_maximos_zoom(ByRef realizar As Boolean)
        realizar = True
        If xmaxfijo - xminfijo > 1 And xmaxfijo - xminfijo < 50000 Then
            Form1.Toolzoommas.Enabled = True
            Form1.ToolStripZoomMas.Enabled = True
            Form1.Toolzoommenos.Enabled = True
            Form1.ToolStripZoomMenos.Enabled = True
            Form1.Toolzoomventana.Enabled = True
            Form1.ToolStripZoomVentana.Enabled = True
            realizar = True
        ElseIf Form1.Toolzoommas.Enabled = True And xmaxfijo - xminfijo < 1 Then
            Form1.Toolzoommas.Enabled = False
            Form1.ToolStripZoomMas.Enabled = False
            Form1.Toolzoomventana.Enabled = False
            Form1.ToolStripZoomVentana.Enabled = False
            Form1.Toolzoommenos.Enabled = True
            Form1.ToolStripZoomMenos.Enabled = True
            realizar = False
        ElseIf Form1.Toolzoommenos.Enabled = True And xmaxfijo - xminfijo > 50000 Then
            Form1.Toolzoommenos.Enabled = False
            Form1.ToolStripZoomMenos.Enabled = False
            Form1.Toolzoommas.Enabled = True
            Form1.ToolStripZoomMas.Enabled = True
            Form1.Toolzoomventana.Enabled = True
            Form1.ToolStripZoomVentana.Enabled = True
            realizar = False
        End If
    End Sub

    ''' <summary>
    ''' Fits xmin..xmax × ymin..ymax into the window with a 20-pixel margin on every side. It uses
    ''' the smaller axis scale and centres the plan in the remaining space. For example, a 840×640
    ''' window and a 400×200 plan give escala 2, increx 20 and increy 120.
    ''' </summary>
    Private Sub calculo_tamaño_visu()
        Dim EscalaX As Object
        Dim EscalaY As Object
        Dim anchura As Object
        Dim altura As Object
        Dim dimx As Object
        Dim dimy As Object
        dimx = xmax - xmin
        dimy = ymax - ymin
        anchura = anchuraventana - 40
        altura = alturaventana - 40
        EscalaX = anchura / dimx
        EscalaY = altura / dimy
        If EscalaY < EscalaX Then
            escala = EscalaY
        Else
            escala = EscalaX
        End If
        increx = ((anchura - dimx * escala) / 2) + 20
        increy = ((altura - dimy * escala) / 2) + 20

        ' The visible plan extents follow from the pixel offsets. In the example, X runs from 0 -
        ' 20/2 = -10 to (840 - 20)/2 = 410, and Y runs from -120/2 = -60 to (640 - 120)/2 = 260.
        xminventa = ((-increx) / escala) + xmin
        xmaxventa = ((anchuraventana - increx) / escala) + xmin
        yminventa = ((alturaventana - alturaventana - increy) / escala) + ymin
        ymaxventa = ((alturaventana - 0 - increy) / escala) + ymin

    End Sub
    ''' <summary>
    ''' Fits the requested extents into the whole window with no margin, using the smaller axis
    ''' scale and centring the other axis.
    ''' </summary>
    Private Sub calculo_tamaño_proporcional()
        Dim EscalaX As Object
        Dim EscalaY As Object
        Dim anchura As Object
        Dim altura As Object
        Dim dimx As Object
        Dim dimy As Object
        dimx = xmax - xmin
        dimy = ymax - ymin
        anchura = anchuraventana
        altura = alturaventana

        ' A zero-width or zero-height request returns early, leaving escala and the window extents
        ' unchanged.
        If dimx = 0 Or dimy = 0 Then
            Exit Sub
        End If

        EscalaX = anchura / dimx
        EscalaY = altura / dimy
        If EscalaY < EscalaX Then
            escala = EscalaY
        Else
            escala = EscalaX
        End If

        ' For an 800×600 window and X 250..750, Y 0..300: escala is min(1.6, 2) = 1.6, increx is 0
        ' and increy is (600 - 480)/2 = 60. The visible Y range is then -37.5..337.5.
        increy = ((altura - dimy * escala) / 2)
        increx = ((anchura - dimx * escala) / 2)
        xminventa = ((-increx) / escala) + xmin
        xmaxventa = ((anchuraventana - increx) / escala) + xmin
        yminventa = ((alturaventana - alturaventana - increy) / escala) + ymin
        ymaxventa = ((alturaventana - increy) / escala) + ymin
    End Sub
    ''' <summary>
    ''' Derives the visible extents from the current escala with xmin/ymin at the window's corner
    ''' and no centring offset. With escala 2, an 800-wide window and xmin 100, the visible X range
    ''' is 100..500.
    ''' </summary>
    Private Sub calculo_tamaño_rueda()
        increx = (0)
        increy = (0)
        xminventa = ((-increx) / escala) + xmin
        xmaxventa = ((anchuraventana - increx) / escala) + xmin
        yminventa = ((alturaventana - alturaventana - increy) / escala) + ymin
        ymaxventa = ((alturaventana - increy) / escala) + ymin
    End Sub


End Module
