' Declares record layouts for background entities, GPS readings and stake-out points, and draws
' the stake-out guidance panel in Form1.ventaBrujulaAprox. dibujar_replanteo first converts the
' stake-out point and the tracking line to pixels and redraws the moving objects through oMov. It
' then builds a new bitmap: a rotated arrow when the target is more than 5 m away, otherwise a
' one-metre grid with the target, a tolerance circle, text and a small rotated compass.
' conversion_pixel_coordenada maps a plan-window pixel back to world coordinates using
' module-level scale and offset values. rut_hallacoordenadasCorteMarco uses rut_ecuacionRecta and
' rut_ecuacionCorteRectas to find where a line crosses the border of Form1.ventaplan.
Partial Module Modul_graficos

    ''' <summary>
    ''' VBFixedString gives ftipo, ftexto, fcapa and ftipoori fixed lengths for VB file record I/O,
    ''' so every record has the same size; the trailing numbers count the fields in order.
    ''' </summary>
    Public Structure regisfondo
        Dim factivado As Boolean '1
        <VBFixedString(20)> Dim ftipo As String '2
        Dim fx1 As Double  '3
        Dim fy1 As Double  '4
        Dim fz1 As Double  '5
        Dim fx2 As Double  '6
        Dim fy2 As Double  '7
        Dim fz2 As Double  '8
        Dim fxcorte As Double  '9
        Dim fycorte As Double  '10
        Dim fgrosor As Double  '11
        Dim frotacion As Double  '12
        <VBFixedString(30)> Dim ftexto As String '13
        Dim fnumcolor As Integer '14
        <VBFixedString(30)> Dim fcapa As String '15
        <VBFixedString(20)> Dim ftipoori As String '16
    End Structure

    ''' <summary>
    ''' Holds two parallel GPS blocks, suffixes 1 and 2, each with state, satellite count, latitude,
    ''' longitude and elevation; tipo and nomPuntReplan have no VBFixedString length, unlike the
    ''' first string fields.
    ''' </summary>
    Structure regispuntosGPS
        <VBFixedString(15)> Dim npunto As String
        Dim coorx As Double
        Dim coory As Double
        Dim coorz As Double
        <VBFixedString(20)> Dim fecha As String
        <VBFixedString(20)> Dim hora As String
        Dim estadoGPS1 As Integer
        Dim NsatelitesGPS1 As Integer
        Dim LatGPS1 As Double
        Dim LongGPS1 As Double
        Dim ElevGPS1 As Double

        Dim estadoGPS2 As Integer
        Dim NsatelitesGPS2 As Integer
        Dim LatGPS2 As Double
        Dim LongGPS2 As Double
        Dim ElevGPS2 As Double
        Dim orientacion As Single
        Dim colorBloque As Double
        Dim largo As Single
        Dim ancho As Single
        Dim presentacion As Integer 'Entero: solo punto, solo tracking, punto y tracking
        Dim tipo As String
        Dim nomPuntReplan As String
        Dim difX As Double
        Dim difY As Double
        Dim distancia As Double

    End Structure

    ''' <summary>
    ''' The point name and code use fixed lengths of 15 and 20 characters, matching npunto in
    ''' regispuntosGPS.
    ''' </summary>
    Structure regispuntosReplanteo
        <VBFixedString(15)> Dim npunto As String
        Dim coorx As Double
        Dim coory As Double
        Dim coorz As Double
        <VBFixedString(20)> Dim codic As String
    End Structure

    ''' <summary>
    ''' Redraws the whole panel on each call. The pixel conversion and oMov.dibujar_Moviles run
    ''' before the width check, so moving objects are updated even when the panel cannot be drawn.
    ''' The two drawing branches test the same distance with &gt; 5 and &lt;= 5, so exactly one
    ''' runs, and a distance of exactly 5 gets the grid plan.
    ''' </summary>
    Sub dibujar_replanteo(ByRef oProyec As cProyecto, ByRef oMov As cMoviles, ByRef ogru As cGrua)

        Dim mi, canglo As Integer
        Dim acimut As Single
        Dim cdibujar, cFondoWindows As System.Drawing.Color
        Dim distRuedas, diststacklo As Double
        Dim comafija As Integer
        Dim pako, anotextbrujula, anotextlecturaD, anotextlecturaA As String
        Dim iang As Single
        Dim estadoCeldaCarga As Boolean
        Dim estilant As Drawing2D.DashStyle
        Dim anchoIni, altoIni As Single


        Dim escala_tam_letra As Integer
        Dim anchobrujula As Single
        Dim virtualCanvas As Bitmap
        Dim virtualCanvasG As Graphics

        Const pi As Double = 3.1415926535
        Dim xcentro, ycentro, radio As Single
        Dim xcentro1, ycentro1, xcentro2, ycentro2 As Double
        Dim xpunto1, ypunto1 As Single
        Dim textoelev, textoazimut As String
        Dim grados As Double
        Dim distzoom As Double
        Dim colorRejilla, colorPtoRepla As Drawing.Color


        Dim opaco As Integer = 255
        Dim colorDibujo As Color = Color.White
        Dim grosor As Integer = 3
        ' distzoom and acimut are read once here; acimut is used directly as the rotation angle in
        ' degrees for the arrow, and in the plan branch it is divided by 180 and multiplied by pi
        ' for Cos and Sin.
        distzoom = oProyec.puntosreplanteo_distancia
        acimut = oProyec.puntosreplanteo_acimut
        pako = oProyecto.puntosReplanteo_NPunto
        Dim posicion As Integer
        Dim textoescala, textodistacimut, textoazimutocimut As String
        Dim brushTexto As New SolidBrush(Color.White)

        anotextlecturaD = ""
        textoazimutocimut = ""
        colorRejilla = Nothing
        textoelev = ""
        textoazimut = ""
        colorPtoRepla = Nothing
        grados = oGrua.angEjegrua
        textodistacimut = ""
        textoescala = ""


        'que sea negro si lo visualizacion es negro y blanco sino
        'elige automaticamente el color de las lineas auxiliares, si el fondo es negro lineas blancas
        Form1.ventaBrujulaAprox.BackColor = Form1.ventaplan.BackColor
        ' Only an exact match with opaque black gives white lines and text; any other background,
        ' including a near-black one, gets black drawing.
        Dim colorCamdiocolor As Integer = Form1.ventaBrujulaAprox.BackColor.ToArgb
        If colorCamdiocolor = Color.Black.ToArgb Then
            colorDibujo = Color.White
            brushTexto.Color = Color.White
        Else
            colorDibujo = Color.Black
            brushTexto.Color = Color.Black
        End If

        'calculo coordenadas en pixels
        conversion_coordenadas(oProyecto.puntosreplanteo_X, oProyecto.puntosreplanteo_Y, oMov.xpuntoReplan, oMov.ypuntoReplan)
        ' The second call passes the tracking coordinates together with the stake-out coordinates
        ' and receives two pixel endpoint pairs in oMov, which the tracking line drawn by
        ' dibujar_Moviles uses.
        conversion_coordenadas(ogru.coordenadaX_tracking, ogru.coordenadaY_tracking, oProyecto.puntosreplanteo_X, oProyecto.puntosreplanteo_Y, oMov.xextremo1replan, _
                 oMov.yextremo1replan, oMov.xextremo2replan, oMov.yextremo2replan)

        ' The project stores the line colour as a number that CInt turns into an ARGB value; style
        ' and width are fixed at 1, and visibility follows the verlineatracking flag. These fields
        ' must be set before dibujar_Moviles runs.
        oMov.colorOrientaReplanteo = Color.FromArgb(CInt(oProyec.color_Replanteolineatracking))
        oMov.tipolineaOrientaReplanteo = 1
        oMov.grosorOrientaReplanteo = 1
        If oProyec.puntosReplanteo_verlineatracking Then
            oMov.OrientaReplanteoactivo = True
        Else
            oMov.OrientaReplanteoactivo = False
        End If


        oMov.dibujar_Moviles()


        ' A Bitmap with zero width throws ArgumentException, so nothing is drawn while the panel
        ' has no width.
        If Form1.ventaBrujulaAprox.Width = 0 Then
        Else
            If oProyec.puntosreplanteo_distancia > 5 Then


                '-------Dibujo Brujula Inicial------------'
                Dim imagenAnterior As Drawing.Image = Form1.ventaBrujulaAprox.Image
                ' A fresh bitmap is built on each call, so nothing from the previous frame
                ' survives.
                bmp_brujula = New Drawing.Bitmap(Form1.ventaBrujulaAprox.Width, Form1.ventaBrujulaAprox.Height)
                gr = Graphics.FromImage(bmp_brujula)
                Form1.ventaBrujulaAprox.Image = bmp_brujula
                ' The old image is disposed only after the new bitmap is assigned, so the
                ' PictureBox never holds a disposed image.
                If imagenAnterior IsNot Nothing Then imagenAnterior.Dispose()

                xcentro = Form1.ventaBrujulaAprox.Width / 2
                ycentro = Form1.ventaBrujulaAprox.Height / 2
                ' The radius is a third of the smaller side: a 300 x 600 panel gives radio 100,
                ' leaving margins above and below for the two text lines.
                If (Form1.ventaBrujulaAprox.Width) < (Form1.ventaBrujulaAprox.Height) Then
                    radio = Form1.ventaBrujulaAprox.Width / 3
                Else
                    radio = Form1.ventaBrujulaAprox.Height / 3
                End If

                xcentro1 = xcentro
                ycentro1 = ycentro
                xcentro2 = xcentro1
                ycentro2 = ycentro1
                'cambio de sistema de coordenadas para dibujar
                gr.TranslateTransform(-xcentro2, -ycentro2, Drawing2D.MatrixOrder.Append)
                ' With Append order this moves the panel centre to the origin, rotates by acimut
                ' and moves back, so the arrow turns about the centre; acimut 90 turns the upward
                ' arrow to point right, because screen Y grows downward.
                gr.RotateTransform(acimut, Drawing2D.MatrixOrder.Append)
                gr.TranslateTransform(xcentro2, ycentro2, Drawing2D.MatrixOrder.Append)

                pinta_circulo3(gr, xcentro1, ycentro1, radio, 2, 1, colorDibujo, 255)

                'colocar lineas centrales de puntos cardinales 
                pinta_recta3(gr, xcentro1, ycentro1 - radio, xcentro1 - 20, ycentro1 - radio / 2, 1, 3, colorDibujo, 255)
                ' The arrow tip sits on the circle top; the head spans 20 px either side at half
                ' the radius, steps in to 10 px, and the shaft runs down to the circle bottom.
                pinta_recta3(gr, xcentro1 - 20, ycentro1 - radio / 2, xcentro1 - 10, ycentro1 - radio / 2, 1, 3, colorDibujo, 255)

                pinta_recta3(gr, xcentro1, ycentro1 - radio, xcentro1 + 20, ycentro1 - radio / 2, 1, 3, colorDibujo, 255)
                pinta_recta3(gr, xcentro1 + 20, ycentro1 - radio / 2, xcentro1 + 10, ycentro1 - radio / 2, 1, 3, colorDibujo, 255)

                pinta_recta3(gr, xcentro1 - 10, ycentro1 - radio / 2, xcentro1 - 10, ycentro1 + radio, 1, 3, colorDibujo, 255)
                pinta_recta3(gr, xcentro1 + 10, ycentro1 - radio / 2, xcentro1 + 10, ycentro1 + radio, 1, 3, colorDibujo, 255)

                'volver al sist coordenadas anterior
                gr.TranslateTransform(-xcentro2, -ycentro2, Drawing2D.MatrixOrder.Append)
                ' Appending the inverse steps cancels the rotation, so the text drawn next is
                ' upright.
                gr.RotateTransform(-acimut, Drawing2D.MatrixOrder.Append)
                gr.TranslateTransform(xcentro2, ycentro2, Drawing2D.MatrixOrder.Append)

                escala_tam_letra = 24

                textoazimutocimut = "Punto: " & Trim(pako)
                anotextlecturaD = Format(distzoom, "0.000") & " m"

                Dim xtexto1, ytexto1, xtexto2, ytexto2 As Single
                ' Centring assumes each character is 0.7 times the font size wide: "Punto: P1" has
                ' 9 characters, so at size 24 it is 151.2 px, and on a 400 px panel it starts at x
                ' 124.4.
                xtexto1 = (Form1.ventaBrujulaAprox.Width - Len(textoazimutocimut) * (escala_tam_letra * 0.7)) / 2
                ' (Height - 2 * radio) * 0.25 is the middle of the band above the circle: with
                ' height 600 and radio 100 that is 100, minus half the font size gives y 88.
                ytexto1 = (Form1.ventaBrujulaAprox.Height - radio * 2) * 0.25 - escala_tam_letra * 0.5
                xtexto2 = (Form1.ventaBrujulaAprox.Width - Len(anotextlecturaD) * (escala_tam_letra * 0.7)) / 2
                ' Mirrors the top label into the band below the circle: 600 - 100 - 24 gives y 476
                ' for the distance text.
                ytexto2 = Form1.ventaBrujulaAprox.Height - (Form1.ventaBrujulaAprox.Height - radio * 2) * 0.25 - escala_tam_letra

                nuevoDrawRotatedText(gr, "Arial", escala_tam_letra, brushTexto, textoazimutocimut, xtexto1, ytexto1, 0)
                nuevoDrawRotatedText(gr, "Arial", escala_tam_letra, brushTexto, anotextlecturaD, xtexto2, ytexto2, 0)
                ' Only the Graphics object is released; bmp_brujula stays in use as the PictureBox
                ' image.
                gr.Dispose()

            End If

            ' Plan view for targets within 5 m, drawn at a fixed metre scale.
            If oProyec.puntosreplanteo_distancia <= 5 Then
                '-------Dibujo Plano------------'
                Dim imagenAnterior As Drawing.Image = Form1.ventaBrujulaAprox.Image
                ' Same replace-then-dispose sequence as the arrow view.
                bmp_brujula = New Drawing.Bitmap(Form1.ventaBrujulaAprox.Width, Form1.ventaBrujulaAprox.Height)
                gr = Graphics.FromImage(bmp_brujula)
                Form1.ventaBrujulaAprox.Image = bmp_brujula
                If imagenAnterior IsNot Nothing Then imagenAnterior.Dispose()

                colorRejilla = Color.FromArgb(CInt(oProyecto.color_rejilla))
                xcentro = Form1.ventaBrujulaAprox.Width / 2
                ycentro = Form1.ventaBrujulaAprox.Height / 2


                Dim alto As Integer = Form1.ventaBrujulaAprox.Height
                Dim ancho1 As Integer = Form1.ventaBrujulaAprox.Width

                ' One grid cell is one metre, and the scale bar below is labelled "1m". A 600 px
                ' high panel gives 60 px per metre.
                Dim espamministra As Single = (alto) / 10

                Dim ii As Integer
                ' Draws ten horizontal lines from y 0 to nine cells down, starting at x 1; no line
                ' is drawn at the bottom edge.
                For ii = 1 To 10
                    pinta_recta3(gr, 1, (ii - 1) * espamministra, ancho1, (ii - 1) * espamministra, 1, 1, colorRejilla, 255)
                Next
                ' Vertical lines are laid out outward from the centre line. A 400 px width with 60
                ' px cells gives numlin 6 and four steps, placing lines at 200 plus or minus 0,
                ' 60, 120 and 180. The first step draws the centre line twice.
                Dim numlin As Integer = Math.Truncate((ancho1) / espamministra)
                For ii = 1 To numlin / 2 + 1
                    pinta_recta3(gr, xcentro + (ii - 1) * (espamministra), 1, xcentro + (ii - 1) * (espamministra), alto, 1, 1, colorRejilla, 255)
                    pinta_recta3(gr, xcentro - (ii - 1) * (espamministra), 1, xcentro - (ii - 1) * (espamministra), alto, 1, 1, colorRejilla, 255)
                Next

                '----------ESCALA------------------------
                pinta_recta3(gr, xcentro + 2 * (espamministra), ycentro + 4 * espamministra, xcentro + 3 * (espamministra), ycentro + 4 * espamministra, 1, 3, colorDibujo, 255)
                ' The scale bar runs from two to three cells right of centre, four cells below it,
                ' with 8 px end ticks.
                pinta_recta3(gr, xcentro + 2 * (espamministra), ycentro + 4 * espamministra - 8, xcentro + 2 * (espamministra), ycentro + 4 * espamministra + 8, 1, 2, colorDibujo, 255)
                pinta_recta3(gr, xcentro + 3 * (espamministra), ycentro + 4 * espamministra - 8, xcentro + 3 * (espamministra), ycentro + 4 * espamministra + 8, 1, 2, colorDibujo, 255)
                'escala texto---------------------
                escala_tam_letra = 16
                textoescala = "1m"
                nuevoDrawRotatedText(gr, "Arial", escala_tam_letra, brushTexto, textoescala, xcentro + 2 * (espamministra) + espamministra / 4, ycentro + 4 * espamministra - escala_tam_letra - 8, 0)

                '--------------------------------------------------

                pinta_recta3(gr, xcentro - espamministra / 5, ycentro, xcentro + espamministra / 5, ycentro, 1, 2, colorDibujo, 255)
                ' The crosshair marks the current position at the panel centre, with arms one
                ' fifth of a cell long.
                pinta_recta3(gr, xcentro, ycentro - espamministra / 5, xcentro, ycentro + espamministra / 5, 1, 2, colorDibujo, 255)

                'dibujar tolerancia
                If oProyecto.puntosReplanteo_vertolerancia Then
                    ' Tolerance in metres times pixels per metre: 0.5 m with 60 px cells gives a
                    ' 30 px circle.
                    radio = oProyecto.puntosReplanteo_tolerancia * espamministra
                    pinta_circulo3(gr, xcentro, ycentro, radio, 2, 1, colorDibujo, 255)
                End If

                Dim x, y, distR As Double
                ' x is the forward component and y the sideways one. Forward maps to screen up and
                ' sideways to screen right: distance 2 at acimut 90 gives x near 0 and y 2, so the
                ' target is drawn 120 px right of centre with 60 px cells.
                x = distzoom * (Math.Cos(acimut / 180.0F * pi))
                y = distzoom * (Math.Sin(acimut / 180.0F * pi))
                xpunto1 = y * espamministra
                ypunto1 = x * espamministra
                ' The colour depends only on distance against tolerance, even when the tolerance
                ' circle is hidden; a distance equal to the tolerance counts as inside.
                If oProyecto.puntosreplanteo_distancia <= oProyecto.puntosReplanteo_tolerancia Then

                    'pintar punto En tolerancia
                    colorPtoRepla = Color.LimeGreen

                Else
                    'pintar punto fuera tolerancia
                    colorPtoRepla = Color.Red

                End If
                ' radio keeps this value for the label offset used after the marker is drawn.
                radio = espamministra / 5
                pinta_circulo3(gr, xcentro + xpunto1, ycentro - ypunto1, radio, 1, 2, colorPtoRepla, 255)
                pinta_circulo3(gr, xcentro + xpunto1, ycentro - ypunto1, radio * 2, 1, 2, colorPtoRepla, 255)

                Dim ytextoorien1, ytextoorien2, ytextodistacimut1, ytextodistacimut2 As Single
                ' Four text rows are placed at 100, 150, 200 and 250 px above the bottom edge.
                ytextoorien1 = Form1.ventaBrujulaAprox.Height - 100
                ytextoorien2 = Form1.ventaBrujulaAprox.Height - 150
                ytextodistacimut1 = Form1.ventaBrujulaAprox.Height - 200
                ytextodistacimut2 = Form1.ventaBrujulaAprox.Height - 250

                ' When only distance and azimuth are shown, they move down into the two lowest
                ' rows, which the differentials would otherwise fill.
                If Not CBool(oProyecto.puntosReplanteo_verdiferenciales) And CBool(oProyecto.puntosReplanteo_verdistanciaacimut) Then
                    'situo fila distancia-acimut en la banda inferior
                    ytextodistacimut1 = Form1.ventaBrujulaAprox.Height - 100
                    ytextodistacimut2 = Form1.ventaBrujulaAprox.Height - 150

                End If

                ' A positive x means forward and a positive y means right. Negative values are
                ' shown as positive magnitudes with the opposite word, so x = -1.25 gives "Ir
                ' hacia atras 1.250m".
                If oProyecto.puntosReplanteo_verdiferenciales Then
                    escala_tam_letra = 24
                    If x = 0 Then
                        textoelev = "Ir hacia adelante 0.000m"
                    End If
                    If x > 0 Then
                        textoelev = "Ir hacia adelante " & Format(x, "0.000") & "m"
                    End If
                    If x < 0 Then
                        textoelev = "Ir hacia atras " & Format(-x, "0.000") & "m"
                    End If

                    If y = 0 Then
                        textoazimut = "Ir a izqda. 0.000m"
                    End If
                    If y < 0 Then
                        textoazimut = "Ir a izqda. " & Format(-y, "0.000") & "m"
                    End If
                    If y > 0 Then
                        textoazimut = "Ir a drcha. " & Format(y, "0.000") & "m"
                    End If

                    nuevoDrawRotatedText(gr, "Arial", escala_tam_letra, brushTexto, textoelev, 50, ytextoorien2, 0)
                    ' The forward/back text goes on the upper row and the left/right text on the
                    ' lower row.
                    nuevoDrawRotatedText(gr, "Arial", escala_tam_letra, brushTexto, textoazimut, 50, ytextoorien1, 0)


                End If

                If oProyecto.puntosReplanteo_verdistanciaacimut Then
                    escala_tam_letra = 24
                    anotextlecturaD = "Distancia " & Format(distzoom, "0.000") & "m"
                    ' The azimuth shown is the raw acimut value with three decimals and a "g"
                    ' suffix.
                    textodistacimut = "Acimut " & Format(acimut, "0.000") & "g"

                    nuevoDrawRotatedText(gr, "Arial", escala_tam_letra, brushTexto, anotextlecturaD, 50, ytextodistacimut2, 0)
                    nuevoDrawRotatedText(gr, "Arial", escala_tam_letra, brushTexto, textodistacimut, 50, ytextodistacimut1, 0)

                End If

                '---- pinta punto en superior central

                textoazimutocimut = "Punto: " & Trim(pako)
                escala_tam_letra = 24
                Dim xtextoazimut As Single
                ' Uses the same 0.7 width-per-character estimate as the arrow view to centre the
                ' title at y 30.
                xtextoazimut = (Form1.ventaBrujulaAprox.Width - Len(textoazimutocimut) * (escala_tam_letra * 0.7)) / 2
                Dim ytexto1 As Single = 30
                nuevoDrawRotatedText(gr, "Arial", escala_tam_letra, brushTexto, textoazimutocimut, xtextoazimut, ytexto1, 0)

                '----- pintar punto en replanteo junto al icono
                textoazimutocimut = Trim(pako)

                x = distzoom * (Math.Cos(acimut / 180.0F * pi))
                y = distzoom * (Math.Sin(acimut / 180.0F * pi))
                xpunto1 = y * espamministra
                ypunto1 = x * espamministra


                ' The label is centred under the target marker, 3 px below the outer ring, because
                ' radio still holds one fifth of a cell.
                nuevoDrawRotatedText(gr, "Arial", escala_tam_letra, brushTexto, textoazimutocimut, xcentro + xpunto1 - Len(textoazimutocimut) * (escala_tam_letra * 0.7) / 2, ycentro - ypunto1 + radio * 2 + 3, 0)

                '-----Dibujo brujula
                xcentro = 100
                ' The small compass is fixed at (100, 100) with radius 50, whatever the panel
                ' size.
                ycentro = 100
                radio = 50
                xcentro1 = xcentro
                ycentro1 = ycentro
                xcentro2 = xcentro1
                ycentro2 = ycentro1
                grados = oGrua.angEjegrua
                ' The crane axis angle is scaled by -0.9 before rotating: angEjegrua 100 turns the
                ' needle 90 degrees counter-clockwise on screen.
                acimut = -1 * grados * 0.9

                'cambio de sistema de coordenadas para dibujar
                gr.TranslateTransform(-xcentro2, -ycentro2, Drawing2D.MatrixOrder.Append)
                gr.RotateTransform(acimut, Drawing2D.MatrixOrder.Append)
                gr.TranslateTransform(xcentro2, ycentro2, Drawing2D.MatrixOrder.Append)

                pinta_circulo3(gr, xcentro1, ycentro1, radio, 2, 1, colorDibujo, 255)
                Dim colorText As New SolidBrush(colorDibujo)
                ' Two sides and a base form a needle triangle whose apex touches the circle top;
                ' the "N" label is drawn 35 px above the apex and turns with it.
                pinta_recta3(gr, xcentro1, ycentro1 - radio, xcentro1 - 10, ycentro1 + radio, 1, 3, colorDibujo, 255)
                pinta_recta3(gr, xcentro1, ycentro1 - radio, xcentro1 + 10, ycentro1 + radio, 1, 3, colorDibujo, 255)

                pinta_recta3(gr, xcentro1 - 10, ycentro1 + radio, xcentro1 + 10, ycentro1 + radio, 1, 3, colorDibujo, 255)
                nuevoDrawRotatedText(gr, "Arial", escala_tam_letra, colorText, "N", xcentro1 - escala_tam_letra * 0.7, ycentro1 - radio - 35, 0)

                'volver al sist coordenadas anterior
                gr.TranslateTransform(-xcentro2, -ycentro2, Drawing2D.MatrixOrder.Append)
                ' Undoes the compass rotation in the same order as the arrow view; the Graphics is
                ' then released.
                gr.RotateTransform(-acimut, Drawing2D.MatrixOrder.Append)
                gr.TranslateTransform(xcentro2, ycentro2, Drawing2D.MatrixOrder.Append)
                gr.Dispose()

            End If
        End If

    End Sub

    '-------Rutina para pasar el pixel del Form1.ventaplan.al sistema de coordenadas Form1.ventaplan.----------- '
    Public Sub conversion_pixel_coordenada(ByVal Xpixel As Integer, ByVal Ypixel As Integer, ByVal Xmediopixel As Integer, ByVal Ymediopixel As Integer, ByVal angulo As Single, _
                ByRef Xcoor As Double, ByRef Ycoor As Double)
        Dim x, y As Double
        Dim x1, y1, X_cor1, Y_cor1 As Single

        ' Rotates the pixel about (Xmediopixel, Ymediopixel) by angulo in radians, because
        ' Math.Cos and Math.Sin take radians. It then removes the module-level offsets increx and
        ' increy, divides by escala and adds xmin or ymin.
        x = Xpixel - Xmediopixel
        y = Ypixel - Ymediopixel
        x1 = x * Math.Cos(angulo) - y * Math.Sin(angulo)
        y1 = x * Math.Sin(angulo) + y * Math.Cos(angulo)
        X_cor1 = x1 + Xmediopixel
        Y_cor1 = y1 + Ymediopixel
        ' Example with angulo 0: Xpixel 250, increx 10, escala 2 and xmin 1000 give Xcoor 1120. Y
        ' is measured up from alturaventana because pixel rows grow downward, with a further 3 px
        ' subtracted.
        Xcoor = (X_cor1 - increx) / escala + xmin
        Ycoor = (alturaventana - Y_cor1 - 3 - increy) / escala + ymin
    End Sub

    '-------Rutina para calcular las coordenadas donde la recta corta al marco.----------- '
    Private Sub rut_hallacoordenadasCorteMarco(ByVal xextremo1 As Double, ByVal yextremo1 As Double, ByVal xextremo2 As Double, ByVal yextremo2 As Double, _
                       ByRef xcorte1 As Double, ByRef ycorte1 As Double, ByRef xcorte2 As Double, ByRef ycorte2 As Double)

        ' Each border and the input line are written as y = m x + n in ventaplan pixels, and the
        ' line is intersected with each border in turn. Accepted points go into datos from row 1,
        ' and the first two become the outputs. If fewer than two are accepted, the unfilled rows
        ' remain 0.
        Dim aha, aht, ndpc, indice As Double
        Dim cpc As Integer
        Dim m, n As Double
        Dim alto, ancho As Integer
        Dim p, y, x, ycorte, xcorte As Double
        Dim datos(4, 2) As Double
        Dim mA, nA, mB, nB, mL1, nL1, mL2, nL2, mL3, nL3, mL4, nL4 As Double
        Dim dpc As Single
        Dim ml0, nl0, ml5, nl5, xa, ya As Double
        Dim ml6, nl6 As Double
        Dim M1, n1, alturaventana, anchuraventana As Double

        ' cpc counts accepted crossings; dpc is a margin of 0.001 added in some of the bounds
        ' tests after rounding to two decimals.
        cpc = 0
        dpc = 0.001
        alto = Form1.ventaplan.Height
        ancho = Form1.ventaplan.Width

        ' When both ends match to three decimals, no line is defined and the ByRef outputs keep
        ' whatever the caller passed in.
        If Math.Round(xextremo1, 3) = Math.Round(xextremo2, 3) And Math.Round(yextremo1, 3) = Math.Round(yextremo2, 3) Then
        Else
            'recta lateral izqda
            rut_ecuacionRecta(0.0, 0.0, 0.0, Form1.ventaplan.Height, ml0, nl0)
            ' The left border is vertical, so rut_ecuacionRecta gives it a very steep slope: m =
            ' -Height * 1e7 and n = 0, a line that crosses y = 0 at x = 0.
            mL1 = ml0
            nL1 = nl0
            'recta inferior
            ' is you want to know why is correct you have to understand that pixels coordinates are upside down
            rut_ecuacionRecta(0, Form1.ventaplan.Height, Form1.ventaplan.Width, Form1.ventaplan.Height, ml0, nl0)
            mL2 = ml0
            nL2 = nl0
            'recta lateral derecha
            rut_ecuacionRecta(Form1.ventaplan.Width, Form1.ventaplan.Height, Form1.ventaplan.Width, 0, ml0, nl0)
            mL3 = ml0
            nL3 = nl0
            'recta superior
            rut_ecuacionRecta(Form1.ventaplan.Width, 0, 0, 0, ml0, nl0)
            mL4 = ml0
            nL4 = nl0

            'recta sobre 2 extremos
            rut_ecuacionRecta(xextremo1, yextremo1, xextremo2, yextremo2, ml0, nl0)
            ' The line through the two given ends, intersected below with each of the four
            ' borders.
            mA = ml0
            nA = nl0
            cpc = 0
            'corte lateral izqda
            rut_ecuacionCorteRectas(mA, nA, mL1, nL1, xa, ya)
            ' The left and top tests accept x or y within the margin of 0 on the rounded value.
            ' The bottom and right tests require the rounded value to equal Height or Width
            ' exactly.
            If 0.0 <= Math.Round(xa, 2) + dpc And Math.Round(xa, 2) - dpc <= 0 And 0.0 <= Math.Round(ya, 2) + dpc And Math.Round(ya, 2) <= Form1.ventaplan.Height Then
                cpc = cpc + 1
                datos(cpc, 1) = xa
                datos(cpc, 2) = ya
            End If
            'corte inferior
            rut_ecuacionCorteRectas(mA, nA, mL2, nL2, xa, ya)
            ' The bottom border has slope 0 and n = Height, so a crossing found here always has y
            ' equal to Height, and only x decides.
            If 0.0 <= Math.Round(xa, 2) + dpc And Math.Round(xa, 2) <= Form1.ventaplan.Width And Form1.ventaplan.Height <= Math.Round(ya, 2) And Math.Round(ya, 2) <= Form1.ventaplan.Height Then
                cpc = cpc + 1
                datos(cpc, 1) = xa
                datos(cpc, 2) = ya
            End If
            'corte lateral dcha
            rut_ecuacionCorteRectas(mA, nA, mL3, nL3, xa, ya)
            ' The right border comes out as y = Height * 1e7 * (x - Width), so crossings land at x
            ' very close to Width.
            If Form1.ventaplan.Width <= Math.Round(xa, 2) And Math.Round(xa, 2) <= Form1.ventaplan.Width And 0.0 <= Math.Round(ya, 2) And Math.Round(ya, 2) <= Form1.ventaplan.Height Then
                cpc = cpc + 1
                datos(cpc, 1) = xa
                datos(cpc, 2) = ya
            End If
            'corte superior
            rut_ecuacionCorteRectas(mA, nA, mL4, nL4, xa, ya)
            If 0.0 <= Math.Round(xa, 2) + dpc And Math.Round(xa, 2) <= Form1.ventaplan.Width And 0.0 <= Math.Round(ya, 2) + dpc And Math.Round(ya, 2) - dpc <= 0 Then
                cpc = cpc + 1
                datos(cpc, 1) = xa
                datos(cpc, 2) = ya
            End If
            ' If the line passes through a corner, both adjacent borders can accept it, and the
            ' two outputs may be the same point.
            xcorte1 = datos(1, 1)
            ycorte1 = datos(1, 2)
            xcorte2 = datos(2, 1)
            ycorte2 = datos(2, 2)
        End If
    End Sub

    '-------Rutina para calcular la ecuacion de la recta que pasa por dos puntos.----------- '
    Private Sub rut_ecuacionRecta(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByRef m As Double, ByRef n As Double)

        ' Slope and intercept come from the two points: n = (x1*y2 - x2*y1) / (x1 - x2) equals y1
        ' - m*x1. For (0, 0) and (400, 0) this gives m 0 and n 0.
        If x1 <> x2 Then
            m = (y1 - y2) / (x1 - x2)
            n = (x1 * y2 - x2 * y1) / (x1 - x2)
        Else
            ' For a vertical line, dividing by 1e-7 gives a huge finite slope instead of a
            ' division by zero, so callers can still intersect it.
            m = (y1 - y2) / 0.0000001
            n = (x1 * y2 - x2 * y1) / 0.0000001
        End If

    End Sub

    '--------Rutina para calcular las coordenadas del punto de corte de dos rectas.-------------- '
    Private Sub rut_ecuacionCorteRectas(ByVal mA As Double, ByVal nA As Double, ByVal mB As Double, ByVal nB As Double, ByRef xcorte As Double, ByRef ycorte As Double)
        ' Solves mA x + nA = mB x + nB: for mA 1, nA 0 and mB 0, nB 400, xcorte is 400 and ycorte
        ' is 400.
        If mA <> mB Then
            xcorte = (nA - nB) / (mB - mA)
        Else
            ' Parallel lines divide by 1e-7 instead of zero, which gives a very large x rather
            ' than an error.
            xcorte = (nA - nB) / 0.0000001
        End If
        ' y is taken from line A, so the point always lies on the first line passed in.
        ycorte = nA + mA * xcorte
    End Sub


End Module
