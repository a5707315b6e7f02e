''' <summary>
''' Holds the positions, styles and on/off flags for the overlays drawn over Form1.ventaplan, and
''' redraws them in dibujar_Moviles. Each call builds a new bitmap the size of the picture box,
''' swaps it in, and copies Bmp_copia onto it as the background. It then draws the GPS antenna
''' marks, the eje, base, L1 and L2 lines, the tracking and safety circles, the stake-out marks, the
''' measuring line and the capture and zoom rectangles. Each overlay is gated by its own flag
''' together with oProyecto settings. Callers set the public fields before calling, and dibufin is
''' set True whether drawing finishes or throws.
''' </summary>
Public Class cMoviles
    'DIBUJAR------------------------------------------------------------------------------------------------
    Public xextremo1GPS1 As Double = 0
    Public yextremo1GPS1 As Double = 0
    Public xextremo2GPS1 As Double = 0
    Public yextremo2GPS1 As Double = 0
    Public xextremo1GPS2 As Double
    Public yextremo1GPS2 As Double
    Public xextremo2GPS2 As Double
    Public yextremo2GPS2 As Double
    ''' <summary>
    ''' Endpoints of the eje, base, L1 and L2 lines, which are all drawn in one colour chosen from
    ''' the GPS state.
    ''' </summary>
    Public xextremo1eje As Single = 0
    Public yextremo1eje As Single = 0
    Public xextremo2eje As Single = 0
    Public yextremo2eje As Single = 0
    Public xextremo1base As Single = 0
    Public yextremo1base As Single = 0
    Public xextremo2base As Single = 0
    Public yextremo2base As Single = 0
    Public xextremo1L1 As Single = 0
    Public yextremo1L1 As Single = 0
    Public xextremo2L1 As Single = 0
    Public yextremo2L1 As Single = 0
    Public xextremo1L2 As Single = 0
    Public yextremo1L2 As Single = 0
    Public xextremo2L2 As Single = 0
    Public yextremo2L2 As Single = 0
    Public xextremo1corteGPS1 As Single = 0
    Public yextremo1corteGPS1 As Single = 0
    Public xextremo2corteGPS1 As Single = 0
    Public yextremo2corteGPS1 As Single = 0
    Public xextremo1corteGPS2 As Single = 0
    Public yextremo1corteGPS2 As Single = 0
    Public xextremo2corteGPS2 As Single = 0
    Public yextremo2corteGPS2 As Single = 0
    Public xextremo1segur As Single = 0
    Public yextremo1segur As Single = 0
    Public xextremo2segur As Single = 0
    Public yextremo2segur As Single = 0
    Public xextremo1tracking As Single = 0
    Public yextremo1tracking As Single = 0
    Public xextremo2tracking As Single = 0
    Public yextremo2tracking As Single = 0
    ''' <summary>
    ''' Radius of the circle around xextremo1segur; it is drawn only when oProyecto.grua_seguridad
    ''' is non-zero.
    ''' </summary>
    Public radioseguridad As Double = 0
    Public radiotracking As Integer = 0
    ''' <summary>
    ''' Serves as both the circle radius and half the cross arm. For a centre at (100, 50) with
    ''' radioGPS 6, the horizontal arm runs from x 94 to x 106.
    ''' </summary>
    Public radioGPS As Integer = 0
    Public grosorlineaGPS As Integer = 0
    Public colorGPS1 As New Color
    Public colorGPS2 As New Color
    ''' <summary>
    ''' Colour of the four lines in the normal state. When a GPS has ModoEstadoMinimo False, the
    ''' lines are drawn in orange instead.
    ''' </summary>
    Public coloreje As Color
    Public colorgrua As New Color
    Public colorcorte As New Color
    Public colorseguridad As New Color
    Public colortracking As New Color
    Public tipolineaGPS As Integer = 0
    Public tipolineacruz As Integer = 0
    Public tipolineadireccionGPS As Integer = 0
    Public tipolineaeje As Integer = 0
    Public grosoreje As Integer = 0
    Public visibilidad As Integer = 0
    Public tipolineabase As Integer = 0
    Public grosorbase As Integer = 0
    Public tipolineaLado As Integer = 0
    Public grosorLado As Integer = 0
    Public tipolineasegur As Integer = 0
    Public grosorsegur As Integer = 0
    Public tipolineatracking As Integer = 0
    Public grosortracking As Integer = 0
    Public tipolineacorte As Integer = 0
    Public grosorcorte As Integer = 0
    Public grosorGPS As Integer = 0
    Public grosorCruz As Integer = 0
    ''' <summary>
    ''' Centre of the stake-out marks: two concentric circles, one of radius radiocirculocaptura and
    ''' one of twice that radius.
    ''' </summary>
    Public xpuntoReplan As Double
    Public ypuntoReplan As Double
    Public xextremo1replan As Double = 0
    Public yextremo1replan As Double = 0
    Public xextremo2replan As Double = 0
    Public yextremo2replan As Double = 0
    Public colorOrientaReplanteo As New Color
    Public tipolineaOrientaReplanteo As Integer = 0
    Public grosorOrientaReplanteo As Integer = 0
    Public xextremo1medir As Double = 0
    Public yextremo1medir As Double = 0
    Public xextremo2medir As Double = 0
    Public yextremo2medir As Double = 0
    Public colormedir As New Color
    Public tipolineamedir As Integer = 0
    Public grosormedir As Integer = 0
    ''' <summary>
    ''' Capture circle; its radius and line style are shared with the stake-out circles.
    ''' </summary>
    Public xextremo1circulocaptura As Double = 0
    Public yextremo1circulocaptura As Double = 0
    Public radiocirculocaptura As Double = 0
    Public colorcirculocaptura As New Color
    Public tipolineacirculocaptura As Integer = 0
    Public grosorcirculocaptura As Integer = 0
    Public xextremo1cuadrocaptura As Double = 0
    Public yextremo1cuadrocaptura As Double = 0
    Public anchuracuadrocaptura As Double = 0
    Public alturacuadrocaptura As Double = 0
    Public colorcuadrocaptura As New Color
    Public tipolineacuadrocaptura As Integer = 0
    Public grosorcuadrocaptura As Integer = 0
    Public capturar As Boolean = False
    Public tipoPuntcapturado As String
    Public xextremo1cuadrozoom As Double = 0
    Public yextremo1cuadrozoom As Double = 0
    Public anchuracuadrozoom As Double = 0
    Public alturacuadrozoom As Double = 0
    Public colorcuadrozoom As New Color
    Public tipolineacuadrozoom As Integer = 0
    Public grosorcuadrozoom As Integer = 0
    'activando
    Public GPSactivo As Boolean = False
    Public OrientaReplanteoactivo As Boolean = False
    Public Medicionactivo As Boolean = False
    Public circulocapturaactivo As Boolean = False
    Public cuadrocapturaactivo As Boolean = False
    Public cuadrozoomactivo As Boolean = False
    ''' <summary>
    ''' An antenna with its flag False is not drawn, and the lines need it too in the modes that use
    ''' it.
    ''' </summary>
    Public GPS1_util As Boolean
    Public GPS2_util As Boolean
    Public Sub dibujar_Moviles()
        Dim modo As Integer = oProyecto.grua_Modalidad
        Dim perseguridad As Double = oProyecto.grua_seguridad
        ' A zero-sized picture box would make the Bitmap constructor throw, so the redraw is
        ' skipped, leaving dibufin unchanged.
        If Form1.ventaplan.Width = 0 Or Form1.ventaplan.Height = 0 Then Exit Sub
        Try
            Dim Bmp As Bitmap
            Dim red As Drawing.Color
            Bmp = New Bitmap(Form1.ventaplan.Width, Form1.ventaplan.Height)
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Bmp)
                ' Shows the new bitmap, then disposes the one it replaces unless that is
                ' Bmp_copia, which is reused as the background on every call.
                Dim anterior As Image = Form1.ventaplan.Image
                Form1.ventaplan.Image = Bmp
                If anterior IsNot Nothing AndAlso anterior IsNot Bmp_copia Then anterior.Dispose()
                ' Bmp now refers to Bmp_copia while g still targets the new bitmap. The background
                ' is therefore copied once at the origin and the overlays are drawn on top of it.
                Bmp = Bmp_copia
                g.DrawImage(Bmp, New Point(0, 0))
                If GPSactivo Then
                    ' GPS_mostrar is compared with the exact string "true", so any other value
                    ' hides the antenna marks.
                    If oProyecto.GPS_mostrar = "true" Then
                        If GPS1_util Then
                            pinta_circulo3(g, xextremo1GPS1, yextremo1GPS1, radioGPS, tipolineaGPS, grosorGPS, colorGPS1, 255)
                            pinta_recta3(g, xextremo1GPS1 - radioGPS, yextremo1GPS1, xextremo1GPS1 + radioGPS, yextremo1GPS1, tipolineacruz, grosorCruz, colorGPS1, 255)
                            pinta_recta3(g, xextremo1GPS1, yextremo1GPS1 - radioGPS, xextremo1GPS1, yextremo1GPS1 + radioGPS, tipolineacruz, grosorCruz, colorGPS1, 255)
                        End If
                        ' The second antenna is drawn only in modo 3.
                        If modo = 3 And GPS2_util Then
                            pinta_circulo3(g, xextremo1GPS2, yextremo1GPS2, radioGPS, tipolineaGPS, grosorGPS, colorGPS2, 255)
                            pinta_recta3(g, xextremo1GPS2 - radioGPS, yextremo1GPS2, xextremo1GPS2 + radioGPS, yextremo1GPS2, tipolineacruz, grosorCruz, colorGPS2, 255)
                            pinta_recta3(g, xextremo1GPS2, yextremo1GPS2 - radioGPS, xextremo1GPS2, yextremo1GPS2 + radioGPS, tipolineacruz, grosorCruz, colorGPS2, 255)
                        End If
                    End If
                    ' The lines need modo 2 with GPS1 usable, or modo 3 with both antennas usable;
                    ' any other modo draws none of them.
                    If (modo = 2 And GPS1_util) Or (modo = 3 And GPS1_util And GPS2_util) Then
                        ' In modo 2 only GPS1_ModoEstadoMinimo matters. With it True, the lines
                        ' use coloreje even if GPS2_ModoEstadoMinimo is False.
                        If GPS1_ModoEstadoMinimo = False Or (modo = 3 And GPS2_ModoEstadoMinimo = False) Then
                            red = Color.Orange
                        Else
                            red = coloreje
                        End If
                        pinta_recta3(g, xextremo1eje, yextremo1eje, xextremo2eje, yextremo2eje, tipolineaeje, grosoreje, red, 255)
                        pinta_recta3(g, xextremo1base, yextremo1base, xextremo2base, yextremo2base, tipolineabase, grosorbase, red, 255)
                        pinta_recta3(g, xextremo1L1, yextremo1L1, xextremo2L1, yextremo2L1, tipolineaLado, grosorLado, red, 255)
                        pinta_recta3(g, xextremo1L2, yextremo1L2, xextremo2L2, yextremo2L2, tipolineaLado, grosorLado, red, 255)
                        ' The tracking and safety circles keep their own colours rather than the
                        ' line colour.
                        pinta_circulo3(g, xextremo1tracking, yextremo1tracking, radiotracking, tipolineatracking, grosortracking, colortracking, 255)
                        If perseguridad <> 0 Then
                            pinta_circulo3(g, xextremo1segur, yextremo1segur, radioseguridad, tipolineasegur, grosorsegur, colorseguridad, 255)
                        End If
                    End If
                End If
                ' The stake-out marks do not depend on GPSactivo.
                If oProyecto.puntosReplanteo__replanteando And oProyecto.puntosReplanteo_puntoCapturado Then
                    pinta_circulo3(g, xpuntoReplan, ypuntoReplan, radiocirculocaptura, tipolineacirculocaptura, grosorcirculocaptura, colorcirculocaptura, 255)
                    pinta_circulo3(g, xpuntoReplan, ypuntoReplan, radiocirculocaptura * 2, tipolineacirculocaptura, grosorcirculocaptura, colorcirculocaptura, 255)
                End If
                ' The orientation line also needs GPS1 usable and a captured point.
                If GPS1_util And OrientaReplanteoactivo And oProyecto.puntosReplanteo_puntoCapturado Then pinta_recta3(g, xextremo1replan, yextremo1replan, xextremo2replan, yextremo2replan, tipolineaOrientaReplanteo, grosorOrientaReplanteo, colorOrientaReplanteo, 255)
                If Medicionactivo Then pinta_recta3(g, xextremo1medir, yextremo1medir, xextremo2medir, yextremo2medir, tipolineamedir, grosormedir, colormedir, 255)
                If circulocapturaactivo Then pinta_circulo3(g, xextremo1circulocaptura, yextremo1circulocaptura, radiocirculocaptura, tipolineacirculocaptura, grosorcirculocaptura, colorcirculocaptura, 255)
                If cuadrocapturaactivo Then pinta_cuadro3(g, xextremo1cuadrocaptura, yextremo1cuadrocaptura, anchuracuadrocaptura, alturacuadrocaptura, tipolineacuadrocaptura, grosorcuadrocaptura, colorcuadrocaptura, 255)
                If cuadrozoomactivo Then pinta_cuadro3(g, xextremo1cuadrozoom, yextremo1cuadrozoom, anchuracuadrozoom, alturacuadrozoom, tipolineacuadrozoom, grosorcuadrozoom, colorcuadrozoom, 255)
            End Using

            ' Set True here and again in the Catch, so dibufin ends True after every call that
            ' passes the size check.
            dibufin = True
        Catch ex As Exception
            ' An exception stops the remaining overlays without any message. If it happens after
            ' the swap, the picture box keeps the new bitmap with whatever was drawn so far.
            dibufin = True
            Exit Sub
        End Try
    End Sub
  End Class
