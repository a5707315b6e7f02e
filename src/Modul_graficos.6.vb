Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Modul_graficos


    'variables globales para la captura de la coordenada actual del raton y teclado
    'variables global para indicar la accion que esta llevando a cabo el usu  0 . Estado normal(esperando), 1013 . Boton cerrar Trazo Fondo
    'estas están para la realización de acciones de múltiples pasos
    'coordenadas del click desde donde parte la acción multi-paso en coordenadas plana


    'instanciamiento de las listas que van a contener los elementos graficos de la aplicacion.


    ' D E C L A R A C I O N    D E    V A R I A B L E S   A   N I V E L   D E   M O D U L O

    '  F I N   D E C L A R A C I O N    D E    V A R I A B L E S   A   N I V E L   D E   M O D U L O


    'S U B    D E S H A B I L I T A R   A C C I O N E S
    ' esta funcio sirve para deshabilitar acciones activadas por teclado  tipo ESC(ESCAPE) y otras
    ' se diferen 2 tipos de acciones:
    'a) Las acciones discretas, que son la mayoria, incluyen las que se accionan con el teclado,  menu o menu contextual.
    'b) Algunas acciones son CONTINUAS , porque van asociadas al mvimiento del R a t o n,todas necesitan de la intervención de las coordenadas
    'del mouse, generalmente para mostrar las cordenadas del mouse, medir entre puntos, dibujar cuadros,etc....
    ' Ejemplos: ... , poder hacer zoom dinámico con el mouse, o distancias,cuadros,circulos o cruces

    Public Sub rut_deshabilitar_acciones(ByRef oMov As cMoviles) 'rutimod
        '
        'accionmom modificada o determinada por la accion en el menu contextual del botom derecho del raton
        '
        'para deshabilitar la MEDICION dinamica. Accionmom debe ser anulado , y debe anularse tb el menu contextual del botom derecho del R a t o n  
        If accionmom = 1012 Or accionmom = 2012 Then

            ' Only the measuring modes 1012/2012 and the zoom box 2010 are cancelled here. Any
            ' other accionmom value is left untouched.
            Form1.dinamicDist.Visible = False
            accionmom = 0
            Form1.ToolProceso1.Text = ""
            'borrar los mensajes que traigan las barras de estado
            Form1.ToolText1.Visible = False
            Form1.ToolInfo1.Visible = False
            Form1.ToolInfo1.Text = ""
            Form1.ToolText2.Visible = False
            Form1.ToolInfo2.Visible = False
            Form1.ToolInfo2.Text = ""
            Form1.ToolText3.Visible = False
            Form1.ToolInfo3.Visible = False
            Form1.ToolInfo3.Text = ""
            Form1.ToolText4.Visible = False
            Form1.ToolInfo4.Visible = False
            Form1.ToolInfo4.Text = ""
            Form1.ventaplan.Cursor = Cursors.Default
            Form1.ventaplan.Refresh()

            'para deshabilitar la medicion dinámica
            oMov.Medicionactivo = False
            'hacer invisible el macro cursor 
            oMov.circulocapturaactivo = False
            ' Both snap markers are switched off before the redraw, so neither stays on screen
            ' after leaving measuring mode.
            oMov.cuadrocapturaactivo = False
            oMov.dibujar_Moviles()

        End If
        'cancelar zoom dinámico con el mouse
        If accionmom = 2010 Then
            ' Clearing accionmom and the zoom flag before redrawing removes the rubber-band box.
            accionmom = 0
            oMov.cuadrozoomactivo = False
            oMov.dibujar_Moviles()
        End If

    End Sub

    ''' <summary>
    ''' Finds the visible stake-out point, GPS point or background line end nearest to (coordenadax,
    ''' coordenaday), and says whether it lies within Npixels on screen. tipoextrem is one of
    ''' "puntosReplanteo", "puntosGPS", "fondo1_ext1", "fondo1_ext2", "fondo2_ext1" or
    ''' "fondo2_ext2". Index is the position in the matching list.
    ''' </summary>
    Public Sub rut_buscarextremo_puntos_trazofondo(ByVal coordenadax As Double, ByVal coordenaday As Double, ByRef Xextrem As Double, ByRef Yextrem As Double, ByRef tipoextrem As String, ByRef Index As Integer, ByRef capturado As Boolean)
        'funcio que busca el objeto dibujado mas cercano de los puntos de trazo y los datos de fondo a las coordenadas del raton
        'coordenadax,coordenaday en el array list correspondiente en funcion de lo visible y seleccionado en el menu de opciones del punto de replanteo
        'devuelve el punto mas cercano en cordenadas Xextrem,Yextrem 
        ' y si esta capturado el punto mas cercano dentro del umbral y visible

        Dim a As Integer 'variable de contador
        Dim d1 As Double
        Dim dist12 As Double
        Dim puntmascercanoreplant As regispuntosReplanteo
        Dim puntmascercanoGPS As regispuntosGPS
        Dim fond As regisfondo
        Dim x1, y1, z1, x2, y2, z2 As Double
        Dim Oextremcapturado As String '  E S T E   D A T O   P O S I B L E   V A L O R E S "recta","arco","circulo","," "  o "" vacio".
        '"punto" , Punto de replanteo
        '"punto" , Punto capturado por GPS
        '"circulo,extremo1" Circu centro extremo1.  "circulo,cerramiento"  Circu centro cerramiento proximo al extremo
        '"arco,extremo1"   "arco,extremo2"   "arco,intermedio"   "arco,cerramiento"  
        '"recta,extremo1"   "recta,extremo2"   "recta,cerramiento"
        ' Aqui selecciono el objeto con un punto mas cercano a visionado y visible ,y devuelvo la distancia minima
        Dim r1 As Integer
        Dim rpunt As Integer
        Dim gpspunt As Integer
        Dim rfond As Integer

        ' 99999 marks "nothing found" for the coordinates and for the running minimum. With no
        ' candidate, dist12 stays 99999, and only escala*99999 >= Npixels makes that a
        ' non-capture.
        Xextrem = 99999 'no existe el objeto
        Yextrem = 99999
        d1 = 99999

        dist12 = 99999
        rpunt = 0
        gpspunt = 0
        ' Each index is read only when Oextre names its own list, so these starting values never
        ' reach the caller.
        rfond = -1
        a = 0
        Dim z As Integer
        Dim Oextre As String = ""

        puntmascercanoreplant = New regispuntosReplanteo
        puntmascercanoGPS = New regispuntosGPS
        fond = New regisfondo

        ' r e c o r r e m o s    el array list que contiene los puntos de replanteo
        If oProyecto.puntosReplanteo_mostrarPuntos = "true" And alist3.Count <> 0 Then
            ' A layer takes part only when its project flag is the string "true" and its list is
            ' not empty.
            a = 0
            r1 = alist3.Count - 1

            For z = a To r1
                puntmascercanoreplant = alist3.Item(z)
                x1 = puntmascercanoreplant.coorx
                y1 = puntmascercanoreplant.coory
                'calculo la distancia entre el punto de coordenadas coordenadax,coordenadaY y el punto x1,y1
                d1 = Math.Sqrt((coordenadax - x1) ^ 2 + (coordenaday - y1) ^ 2)
                ' Strict < keeps the earlier candidate on equal distances. The lists are searched
                ' stake-out, GPS, fondo1, fondo2, so on a tie a stake-out point wins.
                If d1 < dist12 Then
                    dist12 = d1
                    rpunt = z
                    Oextre = "puntosReplanteo"
                End If
            Next
        End If
        If oProyecto.puntosGPS_mostrarPuntos = "true" And alist4.Count <> 0 Then
            a = 0
            r1 = alist4.Count - 1
            For z = a To r1
                puntmascercanoGPS = alist4.Item(z)
                x1 = puntmascercanoGPS.coorx
                y1 = puntmascercanoGPS.coory
                'calculo la distancia entre el punto de coordenadas coordenadax,coordenadaY y el punto x1,y1
                d1 = Math.Sqrt((coordenadax - x1) ^ 2 + (coordenaday - y1) ^ 2)
                If d1 < dist12 Then
                    dist12 = d1
                    gpspunt = z
                    Oextre = "puntosGPS"
                End If
            Next
        End If



        If oProyecto.fondo1_mostrar = "true" And alist1.Count <> 0 Then

            ' r e c o r r e m o s    el array list que contiene los objetos del layer con el fondo 1
            a = 0
            r1 = alist1.Count - 1
            For z = a To r1
                ' The list item is assigned to a regisfondo variable. Under Option Strict Off, an
                ' item of another type in this list fails at run time here.
                fond = alist1.Item(z)
                ' Only entries whose ftipo is "recta" are tested, at both ends. The distance is
                ' planar; the z values do not take part.
                Oextremcapturado = fond.ftipo
                x1 = fond.fx1
                y1 = fond.fy1
                z1 = fond.fz1
                x2 = fond.fx2
                y2 = fond.fy2
                z2 = fond.fz2

                'arco o recta, o circulo
                If Oextremcapturado = "recta" Then

                    'calculo la distancia entre el punto de coordenadas coordenadax,coordenadaY y el punto x1,y1
                    d1 = Math.Sqrt((coordenadax - x1) ^ 2 + (coordenaday - y1) ^ 2)
                    If d1 < dist12 Then
                        dist12 = d1
                        rfond = z

                        Oextre = "fondo1_ext1"
                    End If
                    'calculo la distancia entre el punto de coordenadas coordenadax,coordenadaY y el punto x2,y2
                    d1 = Math.Sqrt((coordenadax - x2) ^ 2 + (coordenaday - y2) ^ 2)
                    If d1 < dist12 Then
                        dist12 = d1
                        rfond = z

                        Oextre = "fondo1_ext2"
                    End If

                End If
            Next
        End If
        If oProyecto.fondo2_mostrar = "true" And alist2.Count <> 0 Then

            ' r e c o r r e m o s    el array list que contiene los objetos del layer con el fondo 2
            a = 0
            r1 = alist2.Count - 1
            For z = a To r1
                fond = alist2.Item(z)
                Oextremcapturado = fond.ftipo
                x1 = fond.fx1
                y1 = fond.fy1
                z1 = fond.fz1
                x2 = fond.fx2
                y2 = fond.fy2
                z2 = fond.fz2

                'arco o recta, o circulo
                If Oextremcapturado = "recta" Then

                    'calculo la distancia entre el punto de coordenadas coordenadax,coordenadaY y el punto x1,y1
                    d1 = Math.Sqrt((coordenadax - x1) ^ 2 + (coordenaday - y1) ^ 2)
                    If d1 < dist12 Then
                        dist12 = d1
                        rfond = z

                        Oextre = "fondo2_ext1"
                    End If
                    'calculo la distancia entre el punto de coordenadas coordenadax,coordenadaY y el punto x2,y2
                    d1 = Math.Sqrt((coordenadax - x2) ^ 2 + (coordenaday - y2) ^ 2)
                    If d1 < dist12 Then
                        dist12 = d1
                        rfond = z

                        Oextre = "fondo2_ext2"
                    End If

                End If

            Next
        End If

        ' Calculo del crosshair
        If escala * Math.Abs(dist12) < Npixels Then

            ' Reached only when escala*dist12 < Npixels, so escala acts as pixels per plane unit
            ' here. For example, escala 20 and Npixels 10 snap within 0.5 plane units. Oextre
            ' names the last list that improved dist12, and only that list's index variable is
            ' read.
            If Oextre = "puntosReplanteo" Then
                puntmascercanoreplant = alist3.Item(rpunt)
                Xextrem = puntmascercanoreplant.coorx
                Yextrem = puntmascercanoreplant.coory
                tipoextrem = "puntosReplanteo"
                Index = rpunt
            End If
            If Oextre = "puntosGPS" Then
                puntmascercanoGPS = alist4.Item(gpspunt)
                Xextrem = puntmascercanoGPS.coorx
                Yextrem = puntmascercanoGPS.coory
                tipoextrem = "puntosGPS"
                Index = gpspunt
            End If
            If Oextre = "fondo1_ext1" Then
                fond = alist1.Item(rfond)
                Xextrem = fond.fx1
                Yextrem = fond.fy1
                tipoextrem = "fondo1_ext1"
                'un circu, arco o recta, siempre captura el centro y el extremo1 real y la referencia de indice selecc
                Index = rfond
            End If
            If Oextre = "fondo1_ext2" Then
                fond = alist1.Item(rfond)
                Xextrem = fond.fx2
                Yextrem = fond.fy2
                tipoextrem = "fondo1_ext2"
                'un circu, arco o recta, captura el centro y el extremo1 real y la referencia de indice selecc
                Index = rfond
            End If
            If Oextre = "fondo2_ext1" Then
                fond = alist2.Item(rfond)
                Xextrem = fond.fx1
                Yextrem = fond.fy1
                tipoextrem = "fondo2_ext1"
                'un circu, arco o recta, siempre captura el centro y el extremo1 real y la referencia de indice selecc
                Index = rfond
            End If
            If Oextre = "fondo2_ext2" Then
                fond = alist2.Item(rfond)
                Xextrem = fond.fx2
                Yextrem = fond.fy2
                tipoextrem = "fondo2_ext2"
                'un circu, arco o recta, captura el centro y el extremo1 real y la referencia de indice selecc
                Index = rfond
            End If

            ' tipoextrem and Index are written only on a capture. When nothing is in range they
            ' keep whatever the caller passed in.
            capturado = True
        Else
            Xextrem = 99999
            Yextrem = 99999
            capturado = False
        End If


    End Sub

    'Subrutina que halla el angulo centesimal formado por los puntos (x1,y1) y (x2,y2).
    Public Sub halla_angulo_centesimal(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByRef angulcen As Double)

        ' Returns through angulcen an azimuth in gon (0–400) from (x1,y1) towards (x2,y2). Two
        ' equal points come back as 100 gon, because dx becomes 0.000001 and dy is 0.
        Dim angulradian As Double 'Angulo en radianes
        Dim angulcentesimal As Double
        Dim pi As Double
        Dim difcoory As Double 'y2-y1
        Dim difcoorx As Double 'x2-x1

        pi = 3.141592653589793
        difcoory = y2 - y1
        difcoorx = x2 - x1


        'La tangente del angulo debiera ser una aclaraci n:
        If difcoorx = 0 Then difcoorx = 0.000001
        'El angulo entre -PI/2 y PI/2
        Dim tanal As Double
        ' Because difcoorx was replaced by 0.000001 just above, a vertical direction gives a very
        ' large tangent and an angle just under π/2, not exactly π/2. It then lands in the range
        ' formulas below, giving a value near 0 or 200 gon.
        tanal = difcoory / difcoorx
        'Este resultado es absoluto.
        If tanal < 0 Then tanal = (-(tanal))
        ' The atan of the absolute tangent gives a reference angle in [0, π/2). The lines below
        ' unfold it into a counterclockwise angle from +X in [0, 2π).
        angulradian = Math.Atan(tanal)

        'Ahora se pasa al cuadrante 2,3 o 4 si es preciso.
        If difcoorx < 0 And difcoory > 0 Then angulradian = pi - angulradian
        If difcoorx < 0 And difcoory < 0 Then angulradian = pi + angulradian
        If difcoorx > 0 And difcoory < 0 Then angulradian = 2 * pi - angulradian
        If difcoorx = 0 And difcoory > 0 Then angulradian = pi / 2
        If difcoorx = 0 And difcoory < 0 Then angulradian = 3 * pi / 2
        If difcoory = 0 And difcoorx > 0 Then angulradian = 0
        If difcoory = 0 And difcoorx < 0 Then angulradian = pi

        'Transformaci n a grados centesimales
        If (angulradian = 0) Then angulcentesimal = 100
        ' These exact equalities only match angles assigned exactly above, such as a purely
        ' horizontal direction. Near-axis directions go through the range formulas instead.
        If (angulradian = pi / 2) Then angulcentesimal = 0
        If (angulradian = pi) Then angulcentesimal = 300
        If angulradian = 1.5 * pi Then angulcentesimal = 200

        ' 0.01570796327 is π/200, the radians in one gon. The result is an azimuth clockwise from
        ' +Y: east 100, south 200, west 300, north 0. For example, π/4 (north-east) gives 100 - 50
        ' = 50 gon, and 3π/4 gives 400 - 50 = 350.
        If ((angulradian > 0) And (angulradian < (pi / 2))) Then angulcentesimal = 100 - angulradian / 0.01570796327
        If ((angulradian > (pi / 2)) And (angulradian < pi)) Then angulcentesimal = 400 - (angulradian - pi / 2) / 0.01570796327
        If ((angulradian > pi) And (angulradian < (1.5 * pi))) Then angulcentesimal = 300 - (angulradian - pi) / 0.01570796327
        If ((angulradian > (1.5 * pi)) And (angulradian < (2 * pi))) Then angulcentesimal = 200 - (angulradian - 1.5 * pi) / 0.01570796327

        angulcen = angulcentesimal

    End Sub

    ''' <summary>
    ''' Sets the global view window to the box around (xx1,yy1) and (xx2,yy2) plus margins, and
    ''' redraws the background only under the condition below.
    ''' </summary>
    Public Sub dibujaencuadre_datos_replanteo(ByVal oMov As cMoviles, ByVal oEquip As cEquipo, ByVal oequip2 As cEquipo, ByVal xx1 As Double, ByVal yy1 As Double, ByVal xx2 As Double, ByVal yy2 As Double)


        Dim largox, largoy As Double
        Dim escalax, escalay As Double
        Dim rx, ry As Double

        'calculamos el enmarcado correcto pero siempre aumentado en la coordenada mas pequeña 
        'visualizamos el rectangulo que contiene los dos puntos con el ancho y alto de pantalla enmarcado con rotacion 
        If xx1 < xx2 Then
            ' The global view extents are replaced here whether or not the redraw below happens.
            cxxmin = xx1 'coordenada plana de la esquina sup izq del plano
            cxxmax = xx2 'coordenada plana de la esquina inf der del plano
        Else
            cxxmin = xx2
            cxxmax = xx1
        End If

        If yy1 < yy2 Then
            cyymin = yy1
            cyymax = yy2
        Else
            cyymin = yy2 'coordenada plana de la esquina sup izq del plano
            cyymax = yy1 'coordenada plana de la esquina inf der del plano
        End If

        'obtengo las longitudes y largos
        largox = cxxmax - cxxmin
        largoy = cyymax - cyymin
        'calculamos los margenes necesarios en coordenadas planas
        rx = largox / 8 : ry = largoy / 8
        'calculamos los maximos y minimos correspondientes
        cxxmin = cxxmin - rx
        cxxmax = cxxmax + rx
        cyymin = cyymin - ry
        cyymax = cyymax + ry
        'calculo de nuevo los largos y anchos de la consulta optimos y las escalas
        largox = cxxmax - cxxmin
        largoy = cyymax - cyymin
        ' escalax and escalay hold the full width and height of the fixed extent, not scale
        ' factors.
        escalax = (xmaxfijo - xminfijo)
        escalay = (ymaxfijo - yminfijo)

        ' And binds before Or. The view is redrawn when both spans are under half of the fixed
        ' extent, or when either point lies outside the fixed extent. Otherwise nothing is
        ' redrawn, but cxxmin..cyymax have already been overwritten above.
        If largox < (escalax / 2) And largoy < (escalay / 2) Or xx1 < xminfijo Or xx2 < xminfijo Or xx1 > xmaxfijo Or xx2 > xmaxfijo Or yy1 < yminfijo Or yy2 < yminfijo Or yy1 > ymaxfijo Or yy2 > ymaxfijo Then
            'nuevos calculos de cxxmax y escala para no representar el punto en el centro 
            accionmom = 0 ' quita los menus de opciones no disponibles actualmente para la configuracion actual
            zoom = 3
            dibuja_fondo(oMov, oEquip, oequip2, oGrua, True, "tot")
        End If


    End Sub


    'Subrutina generica que contiene diferentes procciones agrupadas
    'con el mouse
    Public Sub rutinas_movimiento_mouse(ByRef oMov As cMoviles) 'rutimod OK


        ' Dispatches on accionmom and accion: 2010 zoom box, 1012 snap only, 2012 measure, 0 plain
        ' snapping with a coordinate label, 1016 RTK capture. It reads the globals
        ' coordenadax/coordenaday for the current mouse position.
        Dim largox As Double
        Dim largoy As Double
        Dim dist12 As Double
        Dim difx As Double
        Dim dify As Double
        Dim alphacen As Double
        Dim angulocarril As Double
        Dim Oextrem As String = "" 'tipo de geometria capturada 
        Dim vali As Boolean = False
        Dim puntcapturadox As Double
        Dim puntcapturadoy As Double
        Dim index As Integer

        Dim xMin, xMax, yMin, yMax As Single

        'rutina que determina el ZOOM por recuadro,activado por botón derecho de raton seleccionando
        If accionmom = 2010 Then
            ' determino cuadro que  delimita el Zoom por 2 puntos  : punto1 =cxx2mom ,cyy2mom  y punto2 = CooridenadaX,Coordendaya
            largox = coordenadax
            largoy = coordenaday

            ' The two plane points come back as screen pixels. Their order depends on the drag
            ' direction, so the swaps below keep xMin,yMin as the top-left corner with a
            ' non-negative width and height.
            conversion_coordenadas(cxx2mom, cyy2mom, largox, largoy, xMin, yMin, xMax, yMax)

            If xMax < xMin Then
                Dim ts As Single
                ts = xMax
                xMax = xMin
                xMin = ts
            End If

            If yMax < yMin Then
                Dim ts2 As Single
                ts2 = yMax
                yMax = yMin
                yMin = ts2
            End If

            'orden los puntos
            ' y cálculo del Area de ventana de ZOOM  para zoom físico
            dify = yMax - yMin
            difx = xMax - xMin

            ' The zoom box is stored in screen pixels, not plane coordinates.
            oMov.xextremo1cuadrozoom = xMin
            oMov.yextremo1cuadrozoom = yMin
            oMov.anchuracuadrozoom = difx
            oMov.alturacuadrozoom = dify

            oMov.colorcuadrozoom = Drawing.Color.Blue
            oMov.tipolineacuadrozoom = 1
            oMov.grosorcuadrozoom = 2
            oMov.cuadrozoomactivo = True

            oMov.dibujar_Moviles()


        End If
        'determinando Medici n con el mouse y activado por el click del  bot n derecho.
        ' o bien la medicion con botol izquierdo
        If accionmom = 1012 Then
            'determino cual es la primera y la segunda coordenada de medicion
            'coordencadax , coordenaday  que son las variables  globales y las cxx2mom, cyy2mom  globales que son las coordenadas del punto de vista plano 
            ' en el que se ha hecho click, para la realizacion de acciones multipaso

            Dim Pen1 As New Pen(Color.Orange, 1.0F)
            Dim Pen2 As New Pen(Color.Red, 1.0F)
            'Para medir con el mouse captura del extremo mas cercano  para el boton derecho
            largox = coordenadax
            largoy = coordenaday
            Dim coordcaptx As Double
            Dim coordcapty As Double

            ' In mode 1012 only the snap marker follows the mouse. The measuring line and the
            ' status readouts are drawn only in mode 2012.
            If (oMov.capturar) Then
                'rutinas para captura de extremos si los hay  tanto para coordenadas como con texto

                rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, coordcaptx, coordcapty, Oextrem, index, vali)
                If vali Then
                    Dim cooridenadax1 As Single
                    Dim cooridenaday1 As Single

                    conversion_coordenadas(coordcaptx, coordcapty, cooridenadax1, cooridenaday1)
                    If Oextrem = "puntosReplanteo" Or Oextrem = "puntosGPS" Then
                        oMov.xextremo1circulocaptura = cooridenadax1
                        oMov.yextremo1circulocaptura = cooridenaday1
                        ' Points get a 6 px circle centred on them. Background line ends get a 12
                        ' × 12 px square, shifted by 6 px so it is centred on the end.
                        oMov.radiocirculocaptura = 6
                        oMov.colorcirculocaptura = Color.Red
                        oMov.tipolineacirculocaptura = 1 'linea continua
                        oMov.grosorcirculocaptura = 2
                        oMov.circulocapturaactivo = True
                        oMov.cuadrocapturaactivo = False

                        oMov.dibujar_Moviles()

                    End If
                    ' The five-letter prefix matches all four fondo tags returned by the search.
                    If Mid(Oextrem, 1, 5) = "fondo" Then
                        oMov.circulocapturaactivo = False
                        oMov.xextremo1cuadrocaptura = cooridenadax1 - 6
                        oMov.yextremo1cuadrocaptura = cooridenaday1 - 6
                        oMov.anchuracuadrocaptura = 12
                        oMov.alturacuadrocaptura = 12
                        oMov.colorcuadrocaptura = Color.Red
                        oMov.tipolineacuadrocaptura = 1 'linea continua
                        oMov.grosorcuadrocaptura = 2
                        oMov.cuadrocapturaactivo = True

                        oMov.dibujar_Moviles()
                    End If

                    ' When a point is snapped, the measured end moves from the raw mouse position
                    ' to the snapped coordinates.
                    largox = coordcaptx
                    largoy = coordcapty

                Else
                    oMov.circulocapturaactivo = False
                    oMov.cuadrocapturaactivo = False
                    oMov.dibujar_Moviles()
                End If
            End If
        End If
        If accionmom = 2012 Then
            Dim Pen1 As New Pen(Color.Orange, 1.0F)
            Dim Pen2 As New Pen(Color.Red, 1.0F)
            'Para medir con el mouse captura del extremo mas cercano  para el boton derecho
            largox = coordenadax
            largoy = coordenaday

            Dim coordcaptx As Double
            Dim coordcapty As Double

            If (oMov.capturar) Then
                'rutinas para captura de extremos si los hay  tanto para coordenadas como con texto

                rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, coordcaptx, coordcapty, Oextrem, index, vali)
                If vali Then
                    Dim cooridenadax1 As Single
                    Dim cooridenaday1 As Single

                    conversion_coordenadas(coordcaptx, coordcapty, cooridenadax1, cooridenaday1)
                    If Oextrem = "puntosReplanteo" Or Oextrem = "puntosGPS" Then
                        oMov.xextremo1circulocaptura = cooridenadax1
                        oMov.yextremo1circulocaptura = cooridenaday1
                        oMov.radiocirculocaptura = 6
                        oMov.colorcirculocaptura = Color.Red
                        oMov.tipolineacirculocaptura = 1 'linea continua
                        oMov.grosorcirculocaptura = 2
                        oMov.circulocapturaactivo = True

                        oMov.cuadrocapturaactivo = False
                        oMov.dibujar_Moviles()

                    End If
                    If Mid(Oextrem, 1, 5) = "fondo" Then
                        oMov.circulocapturaactivo = False
                        oMov.xextremo1cuadrocaptura = cooridenadax1 - 6
                        oMov.yextremo1cuadrocaptura = cooridenaday1 - 6
                        oMov.anchuracuadrocaptura = 12
                        oMov.alturacuadrocaptura = 12
                        oMov.colorcuadrocaptura = Color.Red
                        oMov.tipolineacuadrocaptura = 1 'linea continua
                        oMov.grosorcuadrocaptura = 2
                        oMov.cuadrocapturaactivo = True

                        oMov.dibujar_Moviles()
                    End If

                    largox = coordcaptx
                    largoy = coordcapty

                Else
                    oMov.circulocapturaactivo = False
                    oMov.cuadrocapturaactivo = False
                    oMov.dibujar_Moviles()
                End If
            End If

            'calculo de distancia,diferencias de coordenadas,angulos en cento y la distancia entre E1 y A
            conversion_coordenadas(cxx2mom, cyy2mom, largox, largoy, oMov.xextremo1medir, oMov.yextremo1medir, oMov.xextremo2medir, oMov.yextremo2medir)

            ' difx and dify are the second end relative to the first click (cxx2mom, cyy2mom), in
            ' plane units.
            dify = largoy - cyy2mom  'diferencia de coordenadas   E2-l1=cyymom
            difx = largox - cxx2mom
            ' alphacen comes back in gon, and the reading shown is alphacen*0.9, which is
            ' sexagesimal degrees. For example, 50 gon becomes 45.000 º.
            halla_angulo_centesimal(cxx2mom, cyy2mom, largox, largoy, alphacen)
            ' A zero-length measurement would otherwise read 100 gon (see
            ' halla_angulo_centesimal), so it is forced to 0.
            If cxx2mom = largox And cyy2mom = largoy Then alphacen = 0

            'calculo del angulo en cento	
            angulocarril = (alphacen * 0.9)
            'calculo de la distancia por pitagoras
            dist12 = Math.Sqrt((cxx2mom - largox) ^ 2 + (cyy2mom - largoy) ^ 2)

            oMov.colormedir = Color.Orange
            oMov.tipolineamedir = 1
            oMov.grosormedir = 1
            oMov.Medicionactivo = True

            oMov.dibujar_Moviles() 'dibuja mediciones del mouse hasta extremo  del pixel ,medidos plano


            Form1.Refresh()

            ' mostramos los valores en las barras de estado
            Form1.ToolInfo1.Text = Format(difx, "0.000") & " m" 'Coordenada X relativa del extremo 2
            Form1.ToolInfo2.Text = Format(dify, "0.000") & " m" 'Coordenada y relativa del extremo 2
            Form1.ToolInfo3.Text = Format(angulocarril, "0.000") & " º" 'angulo
            Form1.ToolInfo4.Text = Format(dist12, "0.000") & " m" 'distancia

            ' At zero distance the label is not touched, so it keeps its previous text and
            ' visibility.
            If dist12 <> 0 Then
                Form1.dinamicDist.Visible = True
                Form1.dinamicDist.Text = "dist: " & Format(dist12, "0.000") & " m"
                ' dinamicDist is placed in Form1 coordinates, so the ventaplan offset is added to
                ' the pixel position of end 2. It sits 20 px right of and above that end.
                Form1.dinamicDist.Top = oMov.yextremo2medir + Form1.ventaplan.Top - 20
                Form1.dinamicDist.Left = oMov.xextremo2medir + 20 + Form1.ventaplan.Left
            End If



        End If
        ' aqui se muestra el texto de localizaci n de puntos capturados y se capta el punto RTK ----------------------
        ' CAPTURA SIMPLE
        If accion = 0 And accionmom = 0 Then
            'y si he capturado o no algun punto
            If oMov.capturar Then
                Dim Pen2 As New Pen(Color.Red, 1.0F)
                rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, puntcapturadox, puntcapturadoy, Oextrem, index, vali)
                ' In this branch Oextrem is still empty when nothing is in range, since the search
                ' writes tipoextrem only on capture. So tipoPuntcapturado is cleared.
                oMov.tipoPuntcapturado = Oextrem

                If vali Then
                    'aqui para puntos de replanteo, fondos y otros puntos capturados (todo antes de medir)
                    Dim cooridenadax1 As Single
                    Dim cooridenaday1 As Single

                    conversion_coordenadas(puntcapturadox, puntcapturadoy, cooridenadax1, cooridenaday1)
                    If Oextrem = "puntosReplanteo" Or Oextrem = "puntosGPS" Then

                        oMov.xextremo1circulocaptura = cooridenadax1
                        oMov.yextremo1circulocaptura = cooridenaday1
                        oMov.radiocirculocaptura = 6
                        oMov.colorcirculocaptura = Color.Red
                        oMov.tipolineacirculocaptura = 1 'linea continua
                        oMov.grosorcirculocaptura = 2
                        oMov.circulocapturaactivo = True
                        oMov.cuadrocapturaactivo = False

                        oMov.dibujar_Moviles()
                    End If
                    If Mid(Oextrem, 1, 5) = "fondo" Then
                        oMov.circulocapturaactivo = False
                        oMov.xextremo1cuadrocaptura = cooridenadax1 - 6
                        oMov.yextremo1cuadrocaptura = cooridenaday1 - 6
                        oMov.anchuracuadrocaptura = 12
                        oMov.alturacuadrocaptura = 12
                        oMov.colorcuadrocaptura = Color.Red
                        oMov.tipolineacuadrocaptura = 1 'linea continua
                        oMov.grosorcuadrocaptura = 2
                        oMov.cuadrocapturaactivo = True
                        oMov.dibujar_Moviles()
                    End If
                    ' The label shows the snapped plane coordinates, placed 10 px right of and
                    ' below the marker.
                    Form1.dinamicDist.Visible = True
                    Form1.dinamicDist.Text = Format(puntcapturadox, "0.000") & " , " & Format(puntcapturadoy, "0.000") & " (m)"
                    Form1.dinamicDist.Top = cooridenaday1 + Form1.ventaplan.Top + 10
                    Form1.dinamicDist.Left = cooridenadax1 + Form1.ventaplan.Left + 10
                Else
                    oMov.circulocapturaactivo = False
                    oMov.cuadrocapturaactivo = False
                    oMov.dibujar_Moviles()
                    Form1.dinamicDist.Visible = False
                End If
            End If
        End If


        'coordenadas en RTK, capto directamente las coordenadas del RTK
        If accion = 0 And accionmom = 1016 Then
            'y si he capturado o no algun punto
            If oProyecto.puntosReplanteo__replanteando = True Then
                ' RTK capture runs only while staking out. Otherwise the markers and label are
                ' left as they were.
                Dim Pen2 As New Pen(Color.Red, 1.0F)
                rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, puntcapturadox, puntcapturadoy, Oextrem, index, vali)
                ' tipoPuntcapturado takes the found type even if the checks below reject the
                ' capture.
                oMov.tipoPuntcapturado = Oextrem

                ' Stake-out points are always accepted. GPS points and background ends are
                ' accepted only when their project flags allow it.
                If vali = True And Oextrem = "puntosGPS" And oProyecto.puntosReplanteo_ReplanPuntsGPS = False Then
                    vali = False 'No puedo capturar, porque no me dejan todos
                End If
                If vali = True And Mid(Oextrem, 1, 5) = "fondo" And oProyecto.puntosReplanteo_ReplanentidadesFondo = False Then
                    vali = False 'No puedo capturar el fondo, porque no me dejan
                End If

                If vali Then
                    'aqui para puntos de replanteo, fondos y otros puntos capturados (todo antes de medir)
                    Dim cooridenadax1 As Single
                    Dim cooridenaday1 As Single

                    conversion_coordenadas(puntcapturadox, puntcapturadoy, cooridenadax1, cooridenaday1)
                    If Oextrem = "puntosReplanteo" Or Oextrem = "puntosGPS" Then

                        oMov.xextremo1circulocaptura = cooridenadax1
                        oMov.yextremo1circulocaptura = cooridenaday1
                        oMov.radiocirculocaptura = 6
                        oMov.colorcirculocaptura = Color.Red
                        oMov.tipolineacirculocaptura = 1 'linea continua
                        oMov.grosorcirculocaptura = 2
                        oMov.circulocapturaactivo = True
                        oMov.cuadrocapturaactivo = False


                        oMov.dibujar_Moviles()
                    End If
                    If Mid(Oextrem, 1, 5) = "fondo" Then
                        oMov.circulocapturaactivo = False
                        oMov.xextremo1cuadrocaptura = cooridenadax1 - 6
                        oMov.yextremo1cuadrocaptura = cooridenaday1 - 6
                        oMov.anchuracuadrocaptura = 12
                        oMov.alturacuadrocaptura = 12
                        oMov.colorcuadrocaptura = Color.Red
                        oMov.tipolineacuadrocaptura = 1 'linea continua
                        oMov.grosorcuadrocaptura = 2
                        oMov.cuadrocapturaactivo = True
                        oMov.dibujar_Moviles()
                    End If
                    Form1.dinamicDist.Visible = True
                    Form1.dinamicDist.Text = Format(puntcapturadox, "0.000") & " , " & Format(puntcapturadoy, "0.000") & " (m)"
                    Form1.dinamicDist.Top = cooridenaday1 + Form1.ventaplan.Top + 10
                    Form1.dinamicDist.Left = cooridenadax1 + Form1.ventaplan.Left + 10
                Else
                    oMov.circulocapturaactivo = False
                    oMov.cuadrocapturaactivo = False
                    oMov.dibujar_Moviles()
                    Form1.dinamicDist.Visible = False
                End If
            End If
        End If

    End Sub


End Module
