' Keeps the shared view state for the plan window and draws it into an off-screen bitmap. The
' state covers the extents of the two backgrounds, the stake-out points and the GPS points, the
' current world window, the zoom flag and the Graphics object. dibuja_fondo is the entry point.
' When limpiar is True it first uses hallar_valoresMaxMin_InicialesExistentes to settle the world
' window, creates Bmp and g, and runs calculos_zoom. It then paints the layers in a fixed order:
' grid, GPS blocks, GPS points, stake-out points, DXF1, DXF2, compass, equipment and crane. The
' layer routines all draw through the module-level g, so a call with limpiar False reuses the
' bitmap from an earlier full redraw. The four ArrayLists hold DXF1 traces, DXF2 traces, stake-out
' records and GPS records, in that order.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Drawing.Printing
Partial Module Modul_graficos

    '**********************************************************************************************************************************************'
    '                Variables para la ventana de marco 1:                                                                                     
    Public xminDXF1 As Double
    Public yminDXF1 As Double
    Public xmaxDXF1 As Double
    Public ymaxDXF1 As Double

    ''' <summary>
    ''' World extents of the second background, kept separately so they can be merged into the view
    ''' window independently of the first.
    ''' </summary>
    Public xminDXF2 As Double
    Public yminDXF2 As Double
    Public xmaxDXF2 As Double
    Public ymaxDXF2 As Double


    'estas son las coordenadas máximas y mínimas absolutas de todos los puntos '
    Public xminpuntosReplanteo As Double
    Public yminpuntosReplanteo As Double
    Public xmaxpuntosReplanteo As Double
    Public ymaxpuntosReplanteo As Double
    Public xminpuntosGPS As Double
    Public yminpuntosGPS As Double
    Public xmaxpuntosGPS As Double
    Public ymaxpuntosGPS As Double


    ''' <summary>
    ''' Current world window. hallar_valoresMaxMin_InicialesExistentes sets it, and all four values
    ''' at zero means "not yet set", which makes dibuja_fondo exit without drawing.
    ''' </summary>
    Public xmin As Double
    Public ymin As Double
    Public xmax As Double
    Public ymax As Double
    Public increx As Double
    Public increy As Double
    Public escala As Double
    ''' <summary>
    ''' A zero value makes hallar_valoresMaxMin_InicialesExistentes recompute the window from the
    ''' loaded data; any other value keeps the window the user has zoomed to.
    ''' </summary>
    Public zoom As Integer

    Public xxxx2 As Double
    Public yyyy2 As Double

    Public cxxmin As Double
    Public cyymin As Double
    Public cxxmax As Double
    Public cyymax As Double
    Public coordenadax As Double
    Public coordenaday As Double

    ''' <summary>
    ''' Loaded flags; together with the matching "mostrar" project settings they decide which data
    ''' sets contribute to the initial window.
    ''' </summary>
    Public fondo1cargado As Boolean
    Public fondo2cargado As Boolean
    Public puntosReplanteocargado As Boolean
    Public puntosGPScargado As Boolean
    'variables para hacer un zoom con una ventana:
    Public accion As Integer 'los valores serán: 0-nada, 1-> área , 2-> desplazamiento
    ''' <summary>
    ''' dibuja_fondo compares this against 2012 and 2010 to decide whether the measuring and
    ''' zoom-box flags survive a redraw.
    ''' </summary>
    Public accionmom As Integer
    Public coorXant As Double
    Public coorYant As Double
    Public cxx2mom As Double
    Public cyy2mom As Double
    Public cxx4 As Double
    Public cyy4 As Double

    ''' <summary>
    ''' While False, with accion = 1009 and the middle button up, dibuja_fondo draws each background
    ''' trace list a second time.
    ''' </summary>
    Public dibujocompletado As Boolean

    ''' <summary>
    ''' A nonzero pair seeds a 400 by 400 window centred on it when no points or backgrounds are
    ''' loaded.
    ''' </summary>
    Public coordenadaX_UTM As Double
    Public coordenadaY_UTM As Double

    '  centrado en el grafico:
    Public increxant As Double
    Public increyant As Double
    Public escalaant As Double
    Public xminant As Double
    Public yminant As Double

    'variables para realizar el dibujo en 2ºplano '
    Public g As Graphics
    ''' <summary>
    ''' Off-screen bitmap that g draws into; it is rebuilt on every full redraw and assigned to
    ''' ventaplan.Image.
    ''' </summary>
    Public Bmp As Bitmap
    ''' <summary>
    ''' After the background layers are drawn, this is set to Bmp itself, so both names then refer
    ''' to the same bitmap object.
    ''' </summary>
    Public Bmp_copia As Bitmap
    ''' <summary>
    ''' Window size in pixels, re-read from ventaplan at the start of every dibuja_fondo call.
    ''' </summary>
    Dim alturaventana As Integer
    Dim anchuraventana As Integer
    Dim xminventa As Double
    Dim xmaxventa As Double
    Dim yminventa As Double
    Dim ymaxventa As Double
    ''' <summary>
    ''' Copy of the window last computed by hallar_valoresMaxMin_InicialesExistentes, written at
    ''' each of its exits that set the window.
    ''' </summary>
    Dim xminplan As Double
    Dim xmaxplan As Double
    Dim yminplan As Double
    Dim ymaxplan As Double

    Public gr As Graphics 'objeto gráfico para pintar la brújula 
    Public bmp_brujula As Bitmap
    Public increXmom As Double
    Public increYmom As Double
    ''' <summary>
    ''' Trace list for the first background, drawn by dibuja_trazos_fondo.
    ''' </summary>
    Public alist1 As New ArrayList()
    ''' <summary>
    ''' Trace list for the second background.
    ''' </summary>
    Public alist2 As New ArrayList()
    ''' <summary>
    ''' Stake-out point list; dibuja_puntos_replanteo reads each item as a regispuntosReplanteo
    ''' record.
    ''' </summary>
    Public alist3 As New ArrayList()
    ''' <summary>
    ''' GPS point list; fewer than two entries triggers the padded-window case in
    ''' hallar_valoresMaxMin_InicialesExistentes.
    ''' </summary>
    Public alist4 As New ArrayList()

    Public centradoGPSactivo As Boolean = False
    Public Npixels As Integer = 20
    Public dibufin As Boolean = True
    Public pararlecturasGPS As Boolean = False
    ''' <summary>
    ''' Master gate: while False, dibuja_fondo returns before touching the window or the bitmap.
    ''' </summary>
    Public PuedeDibujaFondo As Boolean = False
    ''' <summary>
    ''' View rotation in radians; dibuja_Grid turns it into degrees and only labels grid lines when
    ''' it is zero.
    ''' </summary>
    Public angulogiroRad As Double = 0
    Public incrementgiro As Single = 0
    ''' <summary>
    ''' Cases are tried in order and the first match wins. With nothing loaded and no UTM position,
    ''' the window is left as it is. With only a UTM position, the window is the position ±200. With
    ''' a single data set of fewer than two points, that set's bounds are padded by 200 on each
    ''' side, because one point would otherwise give a zero-size window. Otherwise, when the window
    ''' is unset or zoom is 0, the window becomes the union of all visible data.
    ''' </summary>
    Private Sub hallar_valoresMaxMin_InicialesExistentes()
        If puntosReplanteocargado = False And puntosGPScargado = False And fondo1cargado = False And _
            fondo2cargado = False And ((coordenadaX_UTM = 0 And coordenadaY_UTM = 0)) Then
            Exit Sub
        End If

        ' Requires both UTM coordinates to be nonzero and every point list to be absent or empty;
        ' zoom is reset so later calls keep recomputing until data arrive.
        If xmin = 0 And xmax = 0 And ymin = 0 And ymax = 0 And _
           (puntosReplanteocargado = False Or (puntosReplanteocargado = True And alist3.Count = 0)) And _
           (puntosGPScargado = False Or (puntosGPScargado = True And alist4.Count = 0)) And fondo1cargado = False And _
           fondo2cargado = False And ((coordenadaX_UTM <> 0 And coordenadaY_UTM <> 0)) Then
            xmin = coordenadaX_UTM - 200
            xmax = coordenadaX_UTM + 200
            ymin = coordenadaY_UTM - 200
            ymax = coordenadaY_UTM + 200
            xminplan = xmin
            yminplan = ymin
            xmaxplan = xmax
            ymaxplan = ymax
            zoom = 0
            Exit Sub
        End If

        ' This case does not look at the current window or at zoom, so while it holds, every call
        ' resets the view to the padded GPS bounds.
        If puntosReplanteocargado = False And puntosGPScargado = True And alist4.Count < 2 And fondo1cargado = False And _
            fondo2cargado = False And ((coordenadaX_UTM = 0 And coordenadaY_UTM = 0)) Then
            ' Example: one GPS point at (500, 800) gives xmin 300, xmax 700, ymin 600, ymax 1000.
            xmin = xminpuntosGPS - 200
            xmax = xmaxpuntosGPS + 200
            ymin = yminpuntosGPS - 200
            ymax = ymaxpuntosGPS + 200
            xminplan = xmin
            yminplan = ymin
            xmaxplan = xmax
            ymaxplan = ymax
            zoom = 0
            Exit Sub
        End If
        If puntosReplanteocargado = True And alist3.Count < 2 And puntosGPScargado = False And fondo1cargado = False And _
            fondo2cargado = False And ((coordenadaX_UTM = 0 And coordenadaY_UTM = 0)) Then
            xmin = xminpuntosReplanteo - 200
            xmax = xmaxpuntosReplanteo + 200
            ymin = yminpuntosReplanteo - 200
            ymax = ymaxpuntosReplanteo + 200
            xminplan = xmin
            yminplan = ymin
            xmaxplan = xmax
            ymaxplan = ymax
            zoom = 0
            Exit Sub
        End If

        ' Start from the first visible source in priority order: stake-out, GPS, DXF1, DXF2. If
        ' none is visible, the previous window is kept as the starting box.
        If (xmin = 0 And xmax = 0 And ymin = 0 And ymax = 0) Or zoom = 0 Then
            If puntosReplanteocargado = True And oProyecto.puntosReplanteo_mostrarPuntos = "true" Then
                xmin = xminpuntosReplanteo
                xmax = xmaxpuntosReplanteo
                ymin = yminpuntosReplanteo
                ymax = ymaxpuntosReplanteo
            ElseIf puntosGPScargado = True And oProyecto.puntosGPS_mostrarPuntos = "true" And xminpuntosGPS <> 0 And xmaxpuntosGPS <> 0 And _
            yminpuntosGPS <> 0 And ymaxpuntosGPS <> 0 Then
                xmin = xminpuntosGPS
                xmax = xmaxpuntosGPS
                ymin = yminpuntosGPS
                ymax = ymaxpuntosGPS
            ElseIf fondo1cargado = True And oProyecto.fondo1_mostrar = "true" Then
                xmin = xminDXF1
                xmax = xmaxDXF1
                ymin = yminDXF1
                ymax = ymaxDXF1
            ElseIf fondo2cargado = True And oProyecto.fondo2_mostrar = "true" Then
                xmin = xminDXF2
                xmax = xmaxDXF2
                ymin = yminDXF2
                ymax = ymaxDXF2
            Else
            End If

            ' Grow the starting box to the union. Example: stake-out x range 100 to 200 and DXF1 x
            ' range 50 to 150 give xmin 50 and xmax 200.
            If puntosReplanteocargado = True And oProyecto.puntosReplanteo_mostrarPuntos = "true" Then
                If xminpuntosReplanteo < xmin Then xmin = xminpuntosReplanteo
                If xmaxpuntosReplanteo > xmax Then xmax = xmaxpuntosReplanteo
                If yminpuntosReplanteo < ymin Then ymin = yminpuntosReplanteo
                If ymaxpuntosReplanteo > ymax Then ymax = ymaxpuntosReplanteo
            End If
            If puntosGPScargado = True And oProyecto.puntosGPS_mostrarPuntos = "true" And (xminpuntosGPS <> 0 And xmaxpuntosGPS <> 0 And _
            yminpuntosGPS <> 0 And ymaxpuntosGPS <> 0) Then
                If xminpuntosGPS < xmin Then xmin = xminpuntosGPS
                If xmaxpuntosGPS > xmax Then xmax = xmaxpuntosGPS
                If yminpuntosGPS < ymin Then ymin = yminpuntosGPS
                If ymaxpuntosGPS > ymax Then ymax = ymaxpuntosGPS
            End If
            ' Unlike the starting-box choice, backgrounds join the union whenever they are loaded,
            ' whether or not they are set to be shown.
            If fondo1cargado = True Then
                If xminDXF1 < xmin Then xmin = xminDXF1
                If xmaxDXF1 > xmax Then xmax = xmaxDXF1
                If yminDXF1 < ymin Then ymin = yminDXF1
                If ymaxDXF1 > ymax Then ymax = ymaxDXF1
            End If
            If fondo2cargado = True Then
                If xminDXF2 < xmin Then xmin = xminDXF2
                If xmaxDXF2 > xmax Then xmax = xmaxDXF2
                If yminDXF2 < ymin Then ymin = yminDXF2
                If ymaxDXF2 > ymax Then ymax = ymaxDXF2
            End If
            xminplan = xmin
            yminplan = ymin
            xmaxplan = xmax
            ymaxplan = ymax
        End If
    End Sub
    ''' <summary>
    ''' modo "tot" paints every layer. "GPS" paints only the GPS blocks and points. Any other value
    ''' paints only the compass, equipment and stake-out overlay. The overlay after the compass is
    ''' painted in every mode.
    ''' </summary>
    Sub dibuja_fondo(ByRef oMov As cMoviles, ByRef oEquip As cEquipo, ByRef oEquip2 As cEquipo, ByRef oGru As cGrua, Optional ByVal limpiar As Boolean = True, Optional ByVal modo As String = "tot")
        Dim otro As Integer
        Dim tipoPunto As Integer
        Dim colorGPS, colorremplazo As Double
        Dim col2 As Boolean
        Dim colorpunto, colorNP, colorCota, colorGPSCota, colorGPSNP, colorGPSData As Double
        Dim colordata As Boolean
        Dim PintarCota, PintaNP As Boolean
        Dim coloratras As Color
        Dim colorrejilla As Color
        Dim visibilidad As Integer

        Dim colorTrazoFijo As Double
        'fuerza una recolección de objetos en la memoria
        System.GC.Collect()

        'e instruye al recolector de basura para detener el subproceso 
        'actual hasta que todos los finalizadores terminen

        System.GC.WaitForPendingFinalizers()

        ' Checked before the window is read, so a disabled redraw leaves the window untouched.
        If PuedeDibujaFondo = False Then Exit Sub

        alturaventana = Form1.ventaplan.Height
        anchuraventana = Form1.ventaplan.Width
        ' Project colours are stored as ARGB integers and converted with Color.FromArgb.
        coloratras = Color.FromArgb(oProyecto.color_fondo)
        colorrejilla = Color.FromArgb(oProyecto.color_rejilla)
        Form1.ventaplan.BackColor = coloratras

        ' A zero-sized window is skipped, since a Bitmap cannot be created with a zero dimension.
        If anchuraventana = 0 Or alturaventana = 0 Then Exit Sub

        If limpiar = True Then 'inicializo todas las variables:

            ' Exiting here with the window still all zero also skips creating Bmp and g, so the
            ' layer code below only ever runs on a bitmap from this or an earlier full redraw.
            hallar_valoresMaxMin_InicialesExistentes()
            If xmin = 0 And xmax = 0 And ymin = 0 And ymax = 0 Then Exit Sub

            ' primero creo el fondo:
            Form1.ventaplan.BackColor = coloratras

            ' Fresh bitmaps sized to the current window, so a resize is picked up on the next full
            ' redraw.
            Bmp = New Bitmap(anchuraventana, alturaventana)
            Bmp_copia = New Bitmap(anchuraventana, alturaventana)
            g = Graphics.FromImage(Bmp)

            Form1.ventaplan.Image = Bmp
        End If
        ' Needs the window settled by hallar_valoresMaxMin_InicialesExistentes first, which is why
        ' it comes after the bitmap setup.
        If limpiar = True Then calculos_zoom()
        '****DIBUJAR LOS ELEMENTOS (rejilla, trazos..) EN ESTE ORDEN:

        If oProyecto.grid_mostrar = "true" And modo = "tot" Then dibuja_Grid(colorrejilla)

        'dibujar Bloques Puntos GPS**************************************************************************************'
        If oProyecto.puntosGPS_mostrarBloques = "true" And (modo = "tot" Or modo = "GPS") Then '(En el caso de que queramos mostrar los bloques de puntos GPS)
            If alist4.Count <> 0 Then 'pintar la lista de Bloques_GPS
                If oProyecto.puntosGPS_Bloque = "true" Then
                    col2 = True
                Else
                    col2 = False
                End If

                colorremplazo = oProyecto.color_GPSBloque
                ' Only the list is passed; colorremplazo and col2 are set just above but not
                ' handed on.
                dibuja_Bloques_GPS(alist4)
            End If
        End If

        'DIBUJAR LOS PUNTOS GPS: 2ºPASO DIBUJAR PUNTOS GPS ****************************************************************'
        If oProyecto.puntosGPS_mostrarPuntos = "true" And (modo = "tot" Or modo = "GPS") Then
            If alist4.Count <> 0 Then
                ' tipoPunto selects the marker shape; the same codes are used for stake-out
                ' points.
                tipoPunto = oProyecto.puntosGPS_modo ' es: 1->CIRCULO, 2->Cruz, 3->Aspa

                colorGPS = oProyecto.color_puntoGPS

                If oProyecto.puntosGPS_cota = "true" Then
                    PintarCota = 1
                Else
                    PintarCota = 0
                End If
                If oProyecto.puntosGPS_NP = "true" Then
                    PintaNP = 1
                Else
                    PintaNP = 0
                End If
                If oProyecto.puntosGPS_Data = "true" Then
                    colordata = True
                Else
                    colordata = False
                End If
                colorGPSCota = oProyecto.color_GPSCota
                colorGPSNP = oProyecto.color_GPSNP
                colorGPSData = oProyecto.color_GPSData

                ' Overwrites the point colour with the point-number colour, so GPS markers are
                ' drawn in the point-number colour.
                colorGPS = oProyecto.color_GPSNP

                'se pinta la lista de puntos GPS:
                dibuja_puntos_GPS(alist4, tipoPunto, colorGPS, PintarCota, PintaNP, colordata, colorGPSCota, colorGPSNP, colorGPSData)
            End If
        End If


        'DIBUJO DE PUNTOS**************************************************************
        If oProyecto.puntosReplanteo_mostrarPuntos = "true" And modo = "tot" Then
            If alist3.Count <> 0 Then
                tipoPunto = oProyecto.puntosReplanteo_modo ' es: 1->CIRCULO, 2->Cruz, 3->Aspa
                If oProyecto.puntosReplanteo_vercota = "true" Then
                    PintarCota = 1
                Else
                    PintarCota = 0
                End If
                If oProyecto.puntosReplanteo_verNP = "true" Then
                    PintaNP = 1
                Else
                    PintaNP = 0
                End If

                colorCota = oProyecto.color_ReplanteoCota
                colorNP = oProyecto.color_ReplanteoNP
                ' Stake-out markers likewise take the point-number colour.
                colorpunto = oProyecto.color_ReplanteoNP

                dibuja_puntos_replanteo(alist3, tipoPunto, colorpunto, PintarCota, PintaNP, colorCota, colorNP)
            End If


        End If


        '****DIBUJO DEL DXF1 ***************************************************************************************************'
        If oProyecto.fondo1_mostrar = "true" And modo = "tot" Then
            If alist1.Count <> 0 Then
                ' otro is 0 when the layer's own colours are used and 1 when colorTrazoFijo is to
                ' be used; visibilidad and the text flag go straight to dibuja_trazos_fondo.
                visibilidad = oProyecto.fondo_visibilidad1
                If oProyecto.fondo_modocolor1 = "true" Then
                    otro = 0
                Else
                    otro = 1
                End If
                colorTrazoFijo = oProyecto.color_trazofijo1
                If oProyecto.fondo_vertexto1 = "true" Then
                    PintarCota = True
                Else
                    PintarCota = False
                End If
                dibuja_trazos_fondo(alist1, visibilidad, otro, colorTrazoFijo, PintarCota)

                'para que se dibuje por pedazos:
                If accion = 1009 And Control.MouseButtons <> System.Windows.Forms.MouseButtons.Middle And dibujocompletado = False Then
                    ' Repeats the same draw call under the condition above, so the trace list is
                    ' processed twice in that state.
                    dibuja_trazos_fondo(alist1, visibilidad, otro, colorTrazoFijo, PintarCota)
                End If
            End If

        End If

        ' ****************DIBUJO DEL DXF2 '
        If oProyecto.fondo2_mostrar = "true" And modo = "tot" Then
            If alist2.Count <> 0 Then
                visibilidad = oProyecto.fondo_visibilidad2
                If oProyecto.fondo_modocolor2 = "true" Then
                    otro = 0
                Else
                    otro = 1
                End If

                colorTrazoFijo = oProyecto.color_trazofijo2
                If oProyecto.fondo_vertexto2 = "true" Then
                    PintarCota = True
                Else
                    PintarCota = False
                End If


                dibuja_trazos_fondo(alist2, visibilidad, otro, colorTrazoFijo, PintarCota)
                'para q se dibuje por pedazos:
                If accion = 1009 And Control.MouseButtons <> System.Windows.Forms.MouseButtons.Middle And dibujocompletado = False Then
                    dibuja_trazos_fondo(alist2, visibilidad, otro, colorTrazoFijo, PintarCota)
                End If
            End If
        End If

        ',**************************************************************************************************'
        ',********* En esta parte: dibujo de 2ºPLANO,dibujo de equipos etc... ******************************'
        ',**************************************************************************************************'

        dibuja_brujulaNorte()
        ' Clears any transform left on g by the compass drawing, so the equipment and overlay
        ' below are drawn in plain pixel coordinates.
        g.ResetTransform()

        Bmp_copia = Bmp

        'dibujar los equipos GPS: *******************************************************************************************'
        If oMov.GPSactivo Then
            'en esta función se hace todos los cálculos de los 2 equipos y la grua:
            oGrua.calculos_GPS1_GPS2_Grua(oMov, oEquip, oEquip2, oProyecto)
            ' Inside the GPS branch, the stake-out displacement is computed only once the target
            ' point has been captured.
            If oProyecto.puntosReplanteo__replanteando = True And oProyecto.puntosReplanteo_puntoCapturado = True Then
                'en esta función se hace los cálculos del desplazamiento de la grua a pinchar el punto:
                oGrua.calculos_replanteo(oProyecto, oMov)
            End If
        End If

        ' Mouse handling runs after the backgrounds and before the capture flags below are
        ' cleared, so it still sees the flags from the previous redraw.
        rutinas_movimiento_mouse(oMov)

        '***************************************************************************************************'
        'dibujar los círculos, rectángulos que se van capturando con el mouse
        '*********************************'
        If accionmom <> 2012 Then oMov.Medicionactivo = False
        ' These capture flags are cleared on every redraw; the measuring and zoom-box flags
        ' survive only while accionmom holds their respective values.
        oMov.circulocapturaactivo = False
        oMov.cuadrocapturaactivo = False
        If accionmom <> 2010 Then oMov.cuadrozoomactivo = False

        dibujar_GPS1_GPS2_Grua(oMov, oEquip, oEquip2, oProyecto)

        ' Stake-out is computed and drawn whenever stake-out is active, even without GPS, so with
        ' GPS active and a point captured calculos_replanteo runs twice.
        If oProyecto.puntosReplanteo__replanteando = True Then

            oGrua.calculos_replanteo(oProyecto, oMov)

            dibujar_replanteo(oProyecto, oMov, oGru)
        End If

        'fuerza una recolección de objetos en la memoria
        System.GC.Collect()

        'e instruye al recolector de basura para detener el subproceso 
        'actual hasta que todos los finalizadores terminen

        System.GC.WaitForPendingFinalizers()

    End Sub
    ''' <summary>
    ''' Picks a grid spacing, then draws vertical and then horizontal lines across the fixed
    ''' extents. Each line is converted and clipped to the frame before it is painted. Labels are
    ''' drawn only when the view is not rotated.
    ''' </summary>
    Private Sub dibuja_Grid(ByVal colorrejilla As Color)
        Dim numlinea As String
        Dim SolidBrush As New SolidBrush(colorrejilla)
        Dim xminGrid, yminGrid, increGridx, increGridy As Double
        Dim ind As Single
        Dim resto As Double
        Dim incregrides As Single
        Dim sentidogiroGrad As Single
        Dim xxx, xsup1, xsup2, xsup3, xinf2, xinf3, ysup2, ysup3, yinf1, yinf2, yinf3, yy As Double
        ' Rotation in degrees with the sign flipped; one wrap at 360 is applied, and the value is
        ' only compared against zero below.
        sentidogiroGrad = -(angulogiroRad * 180) / Math.PI
        If sentidogiroGrad >= 360 Then
            sentidogiroGrad = sentidogiroGrad - 360
        End If

        Dim xx As Double
        ' The shorter side of the fixed extents drives the automatic spacing, so lines never
        ' become too dense in the narrow direction.
        Dim anchura As Double = xmaxfijo - xminfijo
        Dim altura As Double = ymaxfijo - yminfijo
        If anchura < altura Then
            xx = anchura
        Else
            xx = altura
        End If

        If oProyecto.grid_modo = "true" Then
            ' Raw step is the shorter side divided by the requested line count. It is then snapped
            ' to a 1, 2, 5 series per decade. Example: side 1500 with 10 lines gives 150, which
            ' lies in 130 to 300 and so becomes 200. Steps over 1000 are truncated to whole
            ' thousands, e.g. 3700 becomes 3000. A raw step under 0.01 exits without drawing a
            ' grid.
            incregrides = xx / oProyecto.grid_lineasfijas

            'Elegir los intervalos del grid:
            If incregrides > 1000 Then
                incregrides = Fix(incregrides / 1000)
                incregrides = incregrides * 1000

            ElseIf incregrides < 1000 And incregrides >= 100 Then
                If incregrides < 130 Then incregrides = 100
                If incregrides >= 130 And incregrides <= 300 Then incregrides = 200
                If incregrides > 300 And incregrides < 800 Then incregrides = 500
                If incregrides >= 800 Then incregrides = 1000

            ElseIf incregrides < 100 And incregrides >= 10 Then
                If incregrides < 13 Then incregrides = 10
                If incregrides >= 13 And incregrides <= 30 Then incregrides = 20
                If incregrides > 30 And incregrides < 80 Then incregrides = 50
                If incregrides >= 80 Then incregrides = 100
            ElseIf incregrides < 10 And incregrides >= 1 Then
                If incregrides < 1.3 Then incregrides = 1
                If incregrides >= 1.3 And incregrides <= 3 Then incregrides = 2
                If incregrides > 3 And incregrides < 8 Then incregrides = 5
                If incregrides >= 8 Then incregrides = 10

            ElseIf incregrides < 1 And incregrides >= 0.1 Then
                If incregrides < 0.13 Then incregrides = 0.1
                If incregrides >= 0.13 And incregrides <= 0.3 Then incregrides = 0.2
                If incregrides > 0.3 And incregrides < 0.8 Then incregrides = 0.5
                If incregrides >= 0.8 Then incregrides = 1
            ElseIf incregrides < 0.1 And incregrides >= 0.01 Then
                If incregrides < 0.013 Then incregrides = 0.01
                If incregrides >= 0.013 And incregrides <= 0.03 Then incregrides = 0.02
                If incregrides > 0.03 And incregrides < 0.08 Then incregrides = 0.05
                If incregrides >= 0.08 Then incregrides = 0.1
            Else
                Exit Sub
            End If

            'Incremento el centro del grid hacia  el siguiente cuadrado más cercano según su línea, 
            'quitando una distancia comprendida entre 1-3 el incremento del grid
            xminGrid = Fix(xminfijo / incregrides)
            xminGrid = Fix(xminGrid * incregrides)
            xminGrid = xminGrid - (3 * incregrides)
            increGridx = incregrides
            yminGrid = Fix(yminfijo / incregrides)
            yminGrid = Fix(yminGrid * incregrides)
            yminGrid = yminGrid - (3 * incregrides)
            increGridy = incregrides
        Else
            ' Fixed-interval mode. The start is one interval below the multiple containing the
            ' minimum. Example: xminfijo 1234 with interval 100 gives ind 12 and start 1100. In
            ' this mode incregrides stays 0, so the loop tests below carry no extra margin.
            If Not oProyecto.grid_lineasintervalo = 0 Then
                increGridx = oProyecto.grid_lineasintervalo
                increGridy = oProyecto.grid_lineasintervalo
                ind = Fix(xminfijo / increGridx)
                xminGrid = (ind - 1) * increGridx
                resto = Fix(xminGrid / increGridx)
                xminGrid = resto * increGridx
                ind = Fix(yminfijo / increGridy)
                yminGrid = (ind - 1) * increGridy
                resto = Fix(yminGrid / increGridy)
                yminGrid = resto * increGridy
            End If
        End If
        ' No exit lies between this line and the matching subtraction at the end, so the offset is
        ' always removed before returning.
        angulogiroRad = angulogiroRad + 0.000001 ' esto se hace para que el asunto de los cálculos salga mejor

        ' The step is added before the test, so the first line drawn is one step past the start.
        ' Lines continue while their position minus three steps is below xmaxfijo, which can
        ' overshoot the right edge; clipping trims the overshoot.
        Do
            xminGrid = xminGrid + increGridx
            If Not (xminGrid - 3 * incregrides < xmaxfijo) Then Exit Do
            xsup1 = xminGrid
            yinf1 = yminfijo
            xxx = xminGrid
            yy = ymaxfijo
            ' A line whose endpoints coincide to three decimals is skipped, which happens only
            ' when the fixed extents have zero height.
            If Math.Round(xsup1, 3) = Math.Round(xxx, 3) And Math.Round(yinf1, 3) = Math.Round(yy, 3) Then
            Else
                conversion_coordenadas(xsup1, yinf1, xxx, yy, xsup3, xinf3, ysup3, yinf3)
                rut_hallacoordenadasCorteMarco(xsup3, xinf3, ysup3, yinf3, xsup2, xinf2, ysup2, yinf2)
                pinta_recta3(g, xsup2, xinf2, ysup2, yinf2, 1, 1, colorrejilla, 255)
                numlinea = Format(xminGrid, "0.000")
                If sentidogiroGrad = 0 Then
                    ' Vertical-line labels are rotated 270 degrees so they read along the line.
                    nuevoDrawRotatedText(g, "Arial", 8, SolidBrush, "  " & numlinea, xsup2, xinf2, sentidogiroGrad + 270)
                End If
            End If
        Loop

        Do 'Horizontales
            yminGrid = yminGrid + increGridy
            ' Horizontal lines follow the same rule as the vertical loop, running from xminfijo to
            ' xmaxfijo at each y.
            If Not (yminGrid - 3 * incregrides < ymaxfijo) Then Exit Do
            xsup1 = xminfijo
            yinf1 = yminGrid
            xxx = xmaxfijo
            yy = yminGrid
            If Math.Round(xsup1, 3) = Math.Round(xxx, 3) And Math.Round(yinf1, 3) = Math.Round(yy, 3) Then
            Else
                conversion_coordenadas(xsup1, yinf1, xxx, yy, xsup3, xinf3, ysup3, yinf3)
                rut_hallacoordenadasCorteMarco(xsup3, xinf3, ysup3, yinf3, xsup2, xinf2, ysup2, yinf2)
                pinta_recta3(g, xsup2, xinf2, ysup2, yinf2, 1, 1, colorrejilla, 255)
                numlinea = Format(yminGrid, "0.000")
                ' A label is skipped when the clipped start x is exactly 0.
                If sentidogiroGrad = 0 And Not xsup2 = 0 Then
                    nuevoDrawRotatedText(g, "Arial", 8, SolidBrush, numlinea, xsup2, xinf2, sentidogiroGrad)
                End If
            End If
        Loop
        angulogiroRad = angulogiroRad - 0.000001 ' lo deshago al final
    End Sub

    ''' <summary>
    ''' Draws a marker for each stake-out record at its converted pixel position. The point number
    ''' is placed to the right of the marker and the elevation one text line above it. VB names are
    ''' case-insensitive, so PintaNP in the body is this pintaNP parameter.
    ''' </summary>
    Private Sub dibuja_puntos_replanteo(ByVal alist As ArrayList, ByVal tipoPunto As Integer, ByVal colorpunto As Double, _
                                        ByVal pintacota As Boolean, ByVal pintaNP As Boolean, ByVal colorCota As Double, ByVal colorNP As Double)
        Dim tamañopunto As Integer
        Dim brushCota, brushNP As SolidBrush
        Dim colertexto As System.Drawing.Color
        Dim zz As String
        Dim xxx, yyy, zzz As Double
        Dim regispuntosRepla As regispuntosReplanteo
        Dim xinf1, yinf1 As Double
        Dim xsup2, ysup2, xinf2, yinf2 As Double
        Dim angulete As Single
        Dim npunto, codigo As String
        Dim sizeletraNP, sizeletraCota As Integer

        ' Brushes are built once per call from the ARGB values and shared by every point in the
        ' list.
        brushNP = New SolidBrush(Color.FromArgb(colorNP))
        brushCota = New SolidBrush(Color.FromArgb(colorCota))
        colertexto = Color.FromArgb(colorpunto)
        Dim Iniciales, final, espacio, ndx As Integer
        espacio = 1
        Iniciales = 0
        ' For an empty list final is -1, so the loop body never runs.
        final = alist.Count - 1

        'ejecución para el caso de CUALQUIER circuilo del alist:
        For ndx = Iniciales To final
            ' Each item must be a regispuntosReplanteo record; its number, x, y, z and code are
            ' read from it.
            regispuntosRepla = alist(ndx)
            npunto = regispuntosRepla.npunto
            xxx = regispuntosRepla.coorx
            yyy = regispuntosRepla.coory
            zzz = regispuntosRepla.coorz
            codigo = regispuntosRepla.codic

            ' The marker is drawn at xsup2, ysup2 as produced by this call.
            conversion_coordenadas(xxx, yyy, xinf1, yinf1, xsup2, ysup2, xinf2, yinf2)

            ' Points whose world coordinates or xinf1, yinf1 lie beyond ±982000000 are skipped
            ' without drawing anything.
            If xxx > 982000000 Or xinf1 > 982000000 Or yyy > 982000000 Or yinf1 > 982000000 Then
                Continue For
            ElseIf xxx < -982000000 Or xinf1 < -982000000 Or yyy < -982000000 Or yinf1 < -982000000 Then
                Continue For
            End If

            ' Code 1 is a small circle, 2 a plus sign and 3 an X, each with 4-pixel arms; any
            ' other code draws no marker but the labels are still drawn.
            If tipoPunto = 1 Then 'circulito
                tamañopunto = 1
                pinta_circulo3(g, xsup2, ysup2, tamañopunto, 1, espacio, colertexto, 255)
            End If
            If tipoPunto = 2 Then 'senyal
                pinta_recta3(g, xsup2 - 4, ysup2, xsup2 + 4, ysup2, 1, espacio, colertexto, 255)
                pinta_recta3(g, xsup2, ysup2 - 4, xsup2, ysup2 + 4, 1, espacio, colertexto, 255)
            End If
            If tipoPunto = 3 Then
                pinta_recta3(g, xsup2 - 4, ysup2 - 4, xsup2 + 4, ysup2 + 4, 1, espacio, colertexto, 255)
                pinta_recta3(g, xsup2 - 4, ysup2 + 4, xsup2 + 4, ysup2 - 4, 1, espacio, colertexto, 255)
            End If
            If PintaNP = True Then
                zz = npunto
                sizeletraNP = 8
                angulete = 0
                ' With font size 8 the number's top sits at ysup2 - 4 - 3 = ysup2 - 7, six pixels
                ' right of the marker centre.
                nuevoDrawRotatedText(g, "Arial", sizeletraNP, brushNP, zz, xsup2 + 6, ysup2 - sizeletraNP / 2 - 3, angulete)
            End If
            If pintacota = True Then
                ' The elevation is formatted to two decimals and set at ysup2 - 17, a further 8
                ' plus 2 pixels above the point-number label.
                zz = Format(zzz, "0.00")
                sizeletraCota = 8
                angulete = 0
                nuevoDrawRotatedText(g, "Arial", sizeletraCota, brushCota, zz, xsup2 + 6, ysup2 - sizeletraCota / 2 - 3 - sizeletraCota - 2, angulete)
            End If


        Next ndx
    End Sub

End Module
