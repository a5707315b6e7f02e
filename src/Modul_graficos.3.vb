' Draws lines, circles, plain and rotated rectangles, and rotated text on a GDI+ Graphics, and
' converts world points and angles for that drawing. The shape routines build a pen whose alpha is
' visibilidad and whose width is grosor, style it through rut_estilo_linea, and dispose the pen
' and brush on the way out. The rotated routines append a rotation about a pivot to the Graphics
' transform, draw, and then append the inverse rotation, so the caller's transform comes back up
' to rounding. conversion_coordenadas maps world points to window pixels through shared view
' values (xmin, xmax, ymin, ymax, angulogiroRad, escala, increx, increy, alturaventana), which
' must be set before it is called. The remaining routines translate angles between conventions.
Option Strict Off
Option Explicit On
Partial Module Modul_graficos


    ''' <summary>
    ''' Draws one segment between two points already in Graphics coordinates. visibilidad is the
    ''' alpha from 0 to 255 laid over color; Color.FromArgb throws for values outside that range.
    ''' </summary>
    Public Sub pinta_recta3(ByVal gggdibu As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal tipolinea As Integer, ByVal grosor As Integer, ByVal color As System.Drawing.Color, ByVal visibilidad As Integer)
        Using myPen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(visibilidad, color), grosor)
            rut_estilo_linea(myPen, tipolinea)

            ' If any coordinate lies beyond plus or minus 982000000, the whole segment is dropped
            ' rather than clipped. Leaving the Using block through Exit Sub still disposes the
            ' pen.
            If (x1 > 982000000.0# Or x2 > 982000000.0# Or y1 > 982000000.0# Or y2 > 982000000.0#) Then
                Exit Sub
            End If
            If (x1 < -982000000.0# Or x2 < -982000000.0# Or y1 < -982000000.0# Or y2 < -982000000.0#) Then
                Exit Sub
            End If

            gggdibu.DrawLine(myPen, x1, y1, x2, y2)
        End Using
    End Sub

    ''' <summary>
    ''' Gives the pen the style of line type tipolinea: 1 solid, 2 to 5 a custom dash pattern.
    ''' </summary>
    Private Sub rut_estilo_linea(ByVal myPen As System.Drawing.Pen, ByVal tipolinea As Integer)
        ' Each pattern is dash, gap, dash, gap. GDI+ multiplies every entry by the pen width, so
        ' with grosor 2, type 2 gives 40-unit dashes and 16-unit gaps. Any tipolinea outside 1 to
        ' 5 leaves the pen as it came, and a new Pen starts solid.
        Dim dashValues As Single() = New Single(3) {}

        If tipolinea = 1 Then
            myPen.DashStyle = Drawing2D.DashStyle.Solid
        End If
        If tipolinea = 2 Then
            dashValues(0) = 20
            dashValues(1) = 8
            dashValues(2) = 20
            dashValues(3) = 8
            myPen.DashStyle = Drawing2D.DashStyle.Custom
            myPen.DashPattern = dashValues
        End If
        If tipolinea = 3 Then
            dashValues(0) = 20
            dashValues(1) = 8
            dashValues(2) = 4
            dashValues(3) = 8
            myPen.DashStyle = Drawing2D.DashStyle.Custom
            myPen.DashPattern = dashValues
        End If
        If tipolinea = 4 Then
            dashValues(0) = 4
            dashValues(1) = 8
            dashValues(2) = 4
            dashValues(3) = 8
            myPen.DashStyle = Drawing2D.DashStyle.Custom
            myPen.DashPattern = dashValues
        End If
        If tipolinea = 5 Then
            dashValues(0) = 4
            dashValues(1) = 16
            dashValues(2) = 4
            dashValues(3) = 16
            myPen.DashStyle = Drawing2D.DashStyle.Custom
            myPen.DashPattern = dashValues
        End If
    End Sub

    ''' <summary>
    ''' Draws a largo by ancho rectangle centred on (x1, y1) and turned by orientacion_grados about
    ''' that centre. presentacion 1 gives a styled outline with an inner peak; any other value gives
    ''' a filled box with a one-unit border.
    ''' </summary>
    Public Sub nuevoDrawRotatedRectangulo(ByVal gr As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal largo As Single, ByVal ancho As Single, ByVal tipolinea As Integer, ByVal grosor As Integer, ByVal presentacion As Integer, ByVal colordibu As System.Drawing.Color, ByVal colorborde As System.Drawing.Color, ByVal visibilidad As Integer, ByVal orientacion_grados As Single)

        Dim myPen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(visibilidad, colordibu), grosor)
        Dim myPen2 As New System.Drawing.Pen(System.Drawing.Color.FromArgb(visibilidad, colordibu), 1)
        Dim myPenborde As New System.Drawing.Pen(System.Drawing.Color.FromArgb(visibilidad, colorborde), 1)
        Dim myBrushOprim As New System.Drawing.SolidBrush(colordibu)
        Dim xcentro As Double
        Dim ycentro As Double

        xcentro = x1
        ycentro = y1

        rut_estilo_linea(myPen, tipolinea)

        ' With Append, the steps run after the transform gr already holds: move the pivot to the
        ' origin, rotate, and move it back. The pivot is therefore (x1, y1) in the coordinates
        ' that the existing transform produces.
        gr.TranslateTransform(CType(-xcentro, Single), CType(-ycentro, Single), System.Drawing.Drawing2D.MatrixOrder.Append)
        gr.RotateTransform(orientacion_grados, System.Drawing.Drawing2D.MatrixOrder.Append)
        gr.TranslateTransform(CType(xcentro, Single), CType(ycentro, Single), System.Drawing.Drawing2D.MatrixOrder.Append)

        ' Example: with centre (100,50), largo 40, ancho 10 and 90 degrees, the box shows 10 wide
        ' and 40 tall around (100,50).
        If presentacion = 1 Then

            gr.DrawRectangle(myPen, x1 - largo / 2, y1 - ancho / 2, largo, ancho)
            ' These two one-unit lines run from both corners at y1 + ancho/2 to the middle of the
            ' y1 - ancho/2 edge, so they draw a peak inside the rectangle.
            gr.DrawLine(myPen2, x1 - largo / 2, y1 + ancho / 2, x1, y1 - ancho / 2)
            gr.DrawLine(myPen2, x1 + largo / 2, y1 + ancho / 2, x1, y1 - ancho / 2)

        Else

            ' The brush takes colordibu with its own alpha, not visibilidad; only the border pen
            ' uses visibilidad.
            gr.FillRectangle(myBrushOprim, x1 - largo / 2, y1 - ancho / 2, largo, ancho)
            gr.DrawRectangle(myPenborde, x1 - largo / 2, y1 - ancho / 2, largo, ancho)

        End If

        ' These steps mirror the first three with the opposite angle and must keep this order.
        ' Together they cancel the rotation, so later drawing on gr is not turned.
        gr.TranslateTransform(CType(-xcentro, Single), CType(-ycentro, Single), System.Drawing.Drawing2D.MatrixOrder.Append)
        gr.RotateTransform(-orientacion_grados, System.Drawing.Drawing2D.MatrixOrder.Append)
        gr.TranslateTransform(CType(xcentro, Single), CType(ycentro, Single), System.Drawing.Drawing2D.MatrixOrder.Append)

        myPen.Dispose()
        myPen2.Dispose()
        myPenborde.Dispose()
        myBrushOprim.Dispose()
    End Sub

    ''' <summary>
    ''' Writes txt with its top-left corner at (x, y), turned by angle_degrees about that corner.
    ''' tamtex is the size of the fuentetex font in points, the Font default unit.
    ''' </summary>
    Public Sub nuevoDrawRotatedText(ByVal gr As System.Drawing.Graphics, ByVal fuentetex As String, ByVal tamtex As Integer, ByVal the_brush As System.Drawing.Brush, ByVal txt As String, ByVal x As Integer, ByVal y As Integer, ByVal angle_degrees As Single)

        Dim the_format As New System.Drawing.StringFormat()
        Dim myFontcar As New System.Drawing.Font(fuentetex, tamtex)

        ' This uses the same append, rotate and undo pattern as nuevoDrawRotatedRectangulo, with
        ' (x, y) as the pivot.
        gr.TranslateTransform(CType(0 - x, Single), CType(0 - y, Single), System.Drawing.Drawing2D.MatrixOrder.Append)
        gr.RotateTransform(angle_degrees, System.Drawing.Drawing2D.MatrixOrder.Append)
        gr.TranslateTransform(CType(x, Single), CType(y, Single), System.Drawing.Drawing2D.MatrixOrder.Append)


        the_format.Alignment = Drawing.StringAlignment.Near
        the_format.LineAlignment = Drawing.StringAlignment.Near
        ' This hint stays set on gr after the call returns, and it affects any later text drawn on
        ' gr.
        gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        gr.DrawString(txt, myFontcar, the_brush, x, y, the_format)


        gr.TranslateTransform(CType(0 - x, Single), CType(0 - y, Single), System.Drawing.Drawing2D.MatrixOrder.Append)
        gr.RotateTransform(-angle_degrees, System.Drawing.Drawing2D.MatrixOrder.Append)
        gr.TranslateTransform(CType(x, Single), CType(y, Single), System.Drawing.Drawing2D.MatrixOrder.Append)

        myFontcar.Dispose()
        the_format.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a circle of radius radio around (x1, y1). tipolinea greater than 0 draws the outline
    ''' and 0 or less fills it. visibilidad sets the alpha of both the pen and the brush.
    ''' </summary>
    Public Sub pinta_circulo3(ByVal gggdibu As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal radio As Single, ByVal tipolinea As Integer, ByVal grosor As Integer, ByVal color As System.Drawing.Color, ByVal visibilidad As Integer)
        Using myPen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(visibilidad, color), grosor)
            Dim extremox As Single, extremoy As Single
            Dim anchura As Single, altura As Single
            Using myBrush As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(visibilidad, color))


                ' tipolinea 0 fills the circle; a higher one draws the outline in that line type.
                rut_estilo_linea(myPen, tipolinea)

                ' The ellipse box is given by its top-left corner and size. For example, centre
                ' (100,50) with radius 10 gives the box (90, 40, 20, 20).
                extremox = x1 - radio
                extremoy = y1 - radio
                anchura = 2 * radio
                altura = 2 * radio


                If (x1 > 982000000.0# Or y1 > 982000000.0#) Then
                    Exit Sub
                End If
                If (x1 < -982000000.0# Or y1 < -982000000.0#) Then
                    Exit Sub
                End If

                ' A radius below 0.5, negative ones included, gives a diameter under 1, so nothing
                ' is drawn.
                If altura < 1 Or anchura < 1 Then Exit Sub

                If tipolinea > 0 Then
                    gggdibu.DrawArc(myPen, extremox, extremoy, anchura, altura, 0, 360)
                Else
                    gggdibu.FillEllipse(myBrush, extremox, extremoy, anchura, altura)
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Draws a rectangle outline whose top-left corner is (x1, y1). Unlike
    ''' nuevoDrawRotatedRectangulo, the point here is a corner, not a centre.
    ''' </summary>
    Public Sub pinta_cuadro3(ByVal gggdibu As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal ancho As Single, ByVal alto As Single, ByVal tipolinea As Integer, ByVal grosor As Integer, ByVal color As System.Drawing.Color, ByVal visibilidad As Integer)
        Using myPen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(visibilidad, color), grosor)
            rut_estilo_linea(myPen, tipolinea)

            ' Only the corner is range-checked; ancho and alto go to DrawRectangle unchecked.
            If (x1 > 982000000.0# Or y1 > 982000000.0#) Then
                Exit Sub
            End If
            If (x1 < -982000000.0# Or y1 < -982000000.0#) Then
                Exit Sub
            End If

            gggdibu.DrawRectangle(myPen, x1, y1, ancho, alto)
        End Using

    End Sub

    ''' <summary>
    ''' Turns world point (xx1, yy1) into window pixels. The point is rotated by angulogiroRad about
    ''' the middle of the xmin to xmax, ymin to ymax window, then scaled by escala, shifted by
    ''' increx and increy, and flipped so that y grows downward.
    ''' </summary>
    Public Sub conversion_coordenadas(ByVal xx1 As Double, ByVal yy1 As Double, ByRef xextremo1 As Double, ByRef yextremo1 As Double)
        Dim difx As Double, dify As Double
        Dim xpunto As Double, ypunto As Double
        Dim xcentroPantalla As Double
        Dim ycentroPantalla As Double
        Dim xmodif As Double
        Dim ymodif As Double
        Dim angulorad As Double

        xcentroPantalla = (xmax - xmin) / 2.0#
        ycentroPantalla = (ymax - ymin) / 2.0#
        angulorad = angulogiroRad

        ' The x and y centre values hold half the window extent, so subtracting xmin and then that
        ' half makes the point relative to the window's middle. The rotation is counterclockwise
        ' and then undone by adding the half back. Example: a window of 0 to 100 by 0 to 50, angle
        ' 0, escala 2, no increments and alturaventana 200. Point (10,20) becomes (-40,-5), then
        ' (10,20), then (20,40), and finally (20,157).
        xmodif = xx1 - xmin - xcentroPantalla
        ymodif = yy1 - ymin - ycentroPantalla
        difx = xmodif * Math.Cos(angulorad) - ymodif * Math.Sin(angulorad)
        dify = xmodif * Math.Sin(angulorad) + ymodif * Math.Cos(angulorad)
        difx = difx + xcentroPantalla
        dify = dify + ycentroPantalla


        xpunto = difx * escala + increx
        ypunto = dify * escala + increy
        xextremo1 = xpunto
        yextremo1 = ypunto
        ' This is the flip from y-up world to y-down pixels, with a further 3-pixel upward shift.
        yextremo1 = alturaventana - yextremo1 - 3.0#
    End Sub

    ''' <summary>
    ''' Applies the same mapping to two points at once, which gives the same result as calling the
    ''' single-point overload for each point.
    ''' </summary>
    Public Sub conversion_coordenadas(ByVal xx1 As Double, ByVal yy1 As Double, ByVal xx2 As Double, ByVal yy2 As Double, ByRef xextremo1 As Double, ByRef yextremo1 As Double, ByRef xextremo2 As Double, ByRef yextremo2 As Double)

        Dim difx As Double, dify As Double
        Dim xpunto1 As Double, ypunto1 As Double, xpunto2 As Double, ypunto2 As Double
        Dim xcentroPantalla As Double
        Dim ycentroPantalla As Double
        Dim xmodif As Double
        Dim ymodif As Double
        Dim angulorad As Double


        xcentroPantalla = (xmax - xmin) / 2.0#
        ycentroPantalla = (ymax - ymin) / 2.0#
        angulorad = angulogiroRad

        xmodif = xx1 - xmin - xcentroPantalla
        ymodif = yy1 - ymin - ycentroPantalla
        difx = xmodif * Math.Cos(angulorad) - ymodif * Math.Sin(angulorad)
        dify = xmodif * Math.Sin(angulorad) + ymodif * Math.Cos(angulorad)
        difx = difx + xcentroPantalla
        dify = dify + ycentroPantalla
        xpunto1 = difx * escala + increx
        ypunto1 = dify * escala + increy

        xmodif = xx2 - xmin - xcentroPantalla
        ymodif = yy2 - ymin - ycentroPantalla
        difx = xmodif * Math.Cos(angulorad) - ymodif * Math.Sin(angulorad)
        dify = xmodif * Math.Sin(angulorad) + ymodif * Math.Cos(angulorad)
        difx = difx + xcentroPantalla
        dify = dify + ycentroPantalla
        xpunto2 = difx * escala + increx
        ypunto2 = dify * escala + increy

        xextremo1 = xpunto1
        yextremo1 = ypunto1
        xextremo2 = xpunto2
        yextremo2 = ypunto2

        yextremo1 = alturaventana - yextremo1 - 3.0#
        yextremo2 = alturaventana - yextremo2 - 3.0#

    End Sub

    ''' <summary>
    ''' Every branch computes 360 minus ang; for example 120 gives 270 minus 30, which is 240. At
    ''' ang exactly 180, or outside 0 to 360, no branch applies and angimagen keeps the value the
    ''' caller passed in.
    ''' </summary>
    Public Sub imagen_angul(ByVal ang As Double, ByRef angimagen As Double)

        If ang >= 0.0# And ang <= 90.0# Then angimagen = 360.0# - ang
        If ang >= 270.0# And ang <= 360.0# Then angimagen = 360.0# - ang
        If ang > 90.0# And ang < 180.0# Then angimagen = 270.0# - (ang - 90.0#)
        If ang > 180.0# And ang < 270.0# Then angimagen = 90.0# + (270.0# - ang)

    End Sub

    ''' <summary>
    ''' Returns the direction from (xcentro, ycentro) to (xcirculo, ycirculo) in radians, from 0 up
    ''' to 2 pi, counted counterclockwise from +x with y taken as upward.
    ''' </summary>
    Public Sub halla_ang_rad(ByVal xcentro As Double, ByVal ycentro As Double, ByVal xcirculo As Double, ByVal ycirculo As Double, ByRef angulorad As Double)

        Dim pi As Double, difY As Double, difX As Double, division As Double

        pi = 3.1415926535
        difY = ycirculo - ycentro
        difX = xcirculo - xcentro
        ' A tiny non-zero difX avoids dividing by zero. A straight-up point then gives an angle
        ' close to pi/2, a straight-down point one close to 3 pi/2, and coincident points give 0.
        If difX = 0 Then difX = 0.000001

        division = difY / difX
        If division < 0.0# Then division = -division

        'Calcular los angulos en  el primer cuadrante

        'el radian es distinto de 0 y 90
        angulorad = Math.Atan(division)

        ' los cuatro angulos+++++++++++
        If (difX < 0.0# And difY > 0.0#) Then angulorad = pi - angulorad
        ' Atan of the absolute ratio gives the reference angle from 0 to pi/2, and these lines
        ' move it into the right quadrant. For example, (-1, 1) from the origin gives atan 1 =
        ' pi/4, and then pi - pi/4 = 3 pi/4.
        If (difX < 0.0# And difY < 0.0#) Then angulorad = pi + angulorad
        If (difX > 0.0# And difY < 0.0#) Then angulorad = 2 * pi - angulorad

        ' On the y axis the angle problem +++++++++++
        If (difX = 0.0# And difY > 0.0#) Then angulorad = pi / 2.0#
        If (difX = 0.0# And difY < 0.0#) Then angulorad = 3 * pi / 2.0#
        'On the x axis the angle problem +++++++++++
        If (difY = 0.0# And difX > 0.0#) Then angulorad = 0.0#
        If (difY = 0.0# And difX < 0.0#) Then angulorad = pi

        Exit Sub

    End Sub

    ''' <summary>
    ''' Converts gradians, 400 to a turn, into degrees by multiplying by 0.9. It then returns 90
    ''' minus that value, wrapped into 0 to 360. Inputs outside 0 to 400 gradians leave angulsexa
    ''' unchanged.
    ''' </summary>
    Public Sub conver_cente_sexa(ByVal angulcen As Single, ByRef angulsexa As Single)
        Dim angulsexa2 As Single
        angulsexa2 = angulcen * 0.9

        If angulsexa2 = 0.0# Or angulsexa2 = 360.0# Then angulsexa = 90.0#
        If angulsexa2 = 90.0# Then angulsexa = 0.0#
        If angulsexa2 = 180.0# Then angulsexa = 270.0#
        If angulsexa2 = 270.0# Then angulsexa = 180.0#
        ' Example: 150 gradians is 135 degrees, which falls in the second open range and gives 360
        ' - 45 = 315, the same as 90 - 135 wrapped into 0 to 360.
        If (angulsexa2 > 0.0# And angulsexa2 < 90.0# = True) Then angulsexa = 90.0# - angulsexa2
        If (angulsexa2 > 90.0# And angulsexa2 < 180.0# = True) Then angulsexa = 360.0# - (angulsexa2 - 90.0#)
        If (angulsexa2 > 180.0# And angulsexa2 < 270.0# = True) Then angulsexa = 270.0# - (angulsexa2 - 180.0#)
        If (angulsexa2 > 270.0# And angulsexa2 < 360.0# = True) Then angulsexa = 180.0# - (angulsexa2 - 270.0#)

    End Sub

End Module
