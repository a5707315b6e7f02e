' Builds one frame of the crane display from two GPS receivers and the project settings, then
' hands it to the moving-object drawer. The single routine decides which receivers are usable,
' draws or recentres the background when needed, and converts crane geometry from the shared oGrua
' object into screen points with conversion_coordenadas. All results are written into fields of
' the cMoviles object before dibujar_Moviles is called, and the module-level flag dibufin brackets
' the whole operation.
Partial Module Modul_graficos

#Region "VARIABLES"
#End Region

#Region "FUNCIONES"
    ''' <summary>
    ''' Which parts get drawn depends on grua_Modalidad: value 2 needs only GPS1 for the crane
    ''' outline, value 3 needs both receivers and also draws the GPS2 marker and its cut line.
    ''' </summary>
    Public Sub dibujar_GPS1_GPS2_Grua(ByRef oMov As cMoviles, ByRef oEquip As cEquipo, ByRef oEquip2 As cEquipo, ByRef oProyec As cProyecto)

        Dim XcentroGrua, YcentroGrua, AnchuraGrua, LongitudGrua, ColorGrua, LineWidthGrua, Risk_Zone_Grua, ColorRisk_Zone_Grua As Double
        Dim linewidthRisk_Zone_Grua, Tracking_Grua, ColorTracking_Grua, roadrunner As Double
        Dim conectadoGPS1, conectadoGPS2 As Boolean

        Dim pi As Double = 3.1415926535
        Dim modalidadgrua As Integer = oProyecto.grua_Modalidad

        Dim estadoGPS1, estadoGPS2 As Integer
        Dim utme, utmn, Rumbog, colorGPS1, distfrontalGPS1, distlateralGPS1 As Double
        ' Snapshot of receiver and project values taken once, so the whole frame uses consistent
        ' numbers.
        estadoGPS1 = oEquip.Estado
        utme = oEquip.UTM_Este
        utmn = oEquip.UTM_Norte
        Rumbog = oEquip.Rumbo_NorteV
        colorGPS1 = oProyec.color_GPS1
        distfrontalGPS1 = oProyecto.grua_distfrontalGPS1
        distlateralGPS1 = oProyecto.grua_distlateralGPS1
        estadoGPS2 = oEquip2.Estado
        Dim utme2, utmn2, rumbog2, ColorGPS2, distfrontalGPS2, distlateralGPS2 As Double
        utme2 = oEquip2.UTM_Este
        utmn2 = oEquip2.UTM_Norte
        rumbog2 = oEquip2.Rumbo_NorteV
        ColorGPS2 = oProyec.color_GPS2
        distfrontalGPS2 = oProyecto.grua_distfrontalGPS2
        distlateralGPS2 = oProyecto.grua_distlateralGPS2
        XcentroGrua = oProyecto.grua_Xcentro
        YcentroGrua = oProyecto.grua_Ycentro
        AnchuraGrua = oProyecto.grua_anchura
        LongitudGrua = oProyecto.grua_longitud
        ColorGrua = oProyecto.color_Grua
        LineWidthGrua = oProyecto.grosorlinea_Grua
        Risk_Zone_Grua = oProyecto.grua_seguridad
        ColorRisk_Zone_Grua = oProyecto.color_Seguridad
        linewidthRisk_Zone_Grua = oProyecto.grosorlinea_Seguridad
        roadrunner = oProyecto.grua_distfrontalTracking
        Tracking_Grua = oProyecto.grua_distlateralTracking
        ColorTracking_Grua = oProyecto.color_Tracking
        conectadoGPS1 = False : conectadoGPS2 = False
        ' Stays False until dibujar_Moviles returns; if anything below throws, it is left False.
        dibufin = False


        ' A receiver counts as usable only with position data, the exact text "Conectado" and a
        ' positive Estado; VB And evaluates all three operands.
        If oEquip.Posicion_Data And oEquip.EstadoConnexion = "Conectado" And oEquip.Estado > 0 Then
            conectadoGPS1 = True
        Else
            conectadoGPS1 = False
        End If

        If oEquip2.Posicion_Data And oEquip2.EstadoConnexion = "Conectado" And oEquip2.Estado > 0 Then
            conectadoGPS2 = True
        Else
            conectadoGPS2 = False
        End If

        ' Stored on the drawing object so the drawer knows which receivers are live this frame.
        oMov.GPS1_util = conectadoGPS1
        oMov.GPS2_util = conectadoGPS2

        ' All four view limits at zero means no background exists yet, so the full background
        ' ("tot") is drawn before anything is placed on it.
        If xmin = 0 And xmax = 0 And ymin = 0 And ymax = 0 Then
            dibuja_fondo(oMov, oEquip, oEquip2, oGrua, True, "tot") 'Dado que no hay fondo se pide dibuja el fondo por primera vez.
        End If

        ' Auto-centring follows the crane tip, converted from world coordinates to panel pixels.
        If conectadoGPS1 And centradoGPSactivo Then
            Dim XcentroFONDO, YcentroFONDO, XcentroGPS, YcentroGPS As Double
            conversion_coordenadas(oGrua.coordenadaX_puntaGrua, oGrua.coordenadaY_puntaGrua, XcentroGPS, YcentroGPS)

            ' For orientation options other than 1, the view is only moved once the tip leaves the
            ' visible panel area.
            If oProyecto.orientacion_opcion <> 1 Then 'NO ES UNA GRUA
                If XcentroGPS < 0 Or XcentroGPS > Form1.ventaplan.Width _
                    Or YcentroGPS < 0 Or YcentroGPS > Form1.ventaplan.Height Then
                    ' Offset is tip minus the middle of the fixed extent, e.g. xminfijo 100,
                    ' xmaxfijo 300, tip X 250 gives -(200-250) = 50; zoom is reset to 4 before
                    ' redrawing.
                    xxxx2 = -(((xmaxfijo + xminfijo) / 2) - oGrua.coordenadaX_puntaGrua)
                    yyyy2 = -(((ymaxfijo + yminfijo) / 2) - oGrua.coordenadaY_puntaGrua)
                    zoom = 4
                    dibuja_fondo(oMov, oEquip, oEquip2, oGrua, True, "tot")
                End If
            Else 'ES UNA GRUA
                ' For option 1 the screen position of the background centre is compared with the
                ' tip instead of the panel edges.
                Dim XmedioFONDO, YmedioFONDO As Double
                XmedioFONDO = (xmaxfijo + xminfijo) / 2
                YmedioFONDO = (ymaxfijo + yminfijo) / 2
                conversion_coordenadas(XmedioFONDO, YmedioFONDO, XcentroFONDO, YcentroFONDO)
                ' A tolerance of 3 pixels on either axis avoids redrawing the background for tiny
                ' movements.
                If XcentroGPS + 3 < XcentroFONDO Or XcentroFONDO < XcentroGPS - 3 _
                     Or YcentroGPS + 3 < YcentroFONDO Or YcentroFONDO < YcentroGPS - 3 Then
                    xxxx2 = -(XmedioFONDO - oGrua.coordenadaX_puntaGrua)
                    yyyy2 = -(YmedioFONDO - oGrua.coordenadaY_puntaGrua)
                    zoom = 4
                    dibuja_fondo(oMov, oEquip, oEquip2, oGrua, True, "tot")
                End If
            End If
        End If

        ' Fixed styling for the GPS circle, cross and heading line, applied every frame regardless
        ' of project settings.
        oMov.radioGPS = 8 'Este radio ahora se le da desde programacion
        oMov.tipolineaGPS = 1 'Visibilidad 0 = No visible | 1 = Visible
        oMov.grosorGPS = 2 'Grosor del circulo
        oMov.tipolineacruz = 1
        oMov.grosorCruz = 1

        ' Length in pixels of the heading line drawn from each GPS marker.
        Dim longitudLineaGPS As Integer = 16
        oMov.tipolineadireccionGPS = 1 'Codigo = 1 es una linea Vb.Dash
        oMov.grosorlineaGPS = 2

        oMov.grosorsegur = oProyecto.grosorlinea_Grua
        oMov.tipolineasegur = 2
        oMov.colorgrua = Color.FromArgb(ColorGrua)
        oMov.colorseguridad = Color.FromArgb(ColorRisk_Zone_Grua)
        oMov.colortracking = Color.FromArgb(ColorTracking_Grua)

        ' When GPS1 is not usable its marker fields keep whatever the previous frame stored.
        If conectadoGPS1 Then
            Dim xextremo1, yextremo1 As Double
            xextremo1 = oGrua.coordenadaX_GPS1
            yextremo1 = oGrua.coordenadaY_GPS1
            conversion_coordenadas(xextremo1, yextremo1, oMov.xextremo1GPS1, oMov.yextremo1GPS1) '(cm en px, px en Metros, m en Utm)

            oMov.colorGPS1 = Color.FromArgb(colorGPS1)
            ' 0.0174532925199 converts degrees to radians; heading is clockwise from north, so x
            ' uses Sin and y uses minus Cos because screen y grows downward. Rumbog 0 gives a
            ' point 16 px straight up, 90 gives 16 px to the right.
            oMov.xextremo2GPS1 = longitudLineaGPS * Math.Sin(Rumbog * 0.0174532925199) + oMov.xextremo1GPS1
            oMov.yextremo2GPS1 = -longitudLineaGPS * Math.Cos(Rumbog * 0.0174532925199) + oMov.yextremo1GPS1
        End If

        ' GPS2 marker is only prepared in modality 3.
        If modalidadgrua = 3 And conectadoGPS2 Then
            Dim xextremo1, yextremo1 As Double
            xextremo1 = oGrua.coordenadaX_GPS2
            yextremo1 = oGrua.coordenadaY_GPS2
            conversion_coordenadas(xextremo1, yextremo1, oMov.xextremo1GPS2, oMov.yextremo1GPS2) '(cm en px, px en Metros, m en Utm)

            oMov.colorGPS2 = Color.FromArgb(ColorGPS2)
            oMov.xextremo2GPS2 = longitudLineaGPS * Math.Sin(rumbog2 * 0.0174532925199) + oMov.xextremo1GPS2
            oMov.yextremo2GPS2 = -longitudLineaGPS * Math.Cos(rumbog2 * 0.0174532925199) + oMov.yextremo1GPS2
        End If

        ' Outline requires GPS1 in modality 2 or both receivers in modality 3; otherwise the eje,
        ' base, side, tracking and safety fields are not updated this frame.
        If (modalidadgrua = 2 And conectadoGPS1) Or (modalidadgrua = 3 And (conectadoGPS1 And conectadoGPS2)) Then

            'EJE
            Dim x1eje, y1eje, x2eje, y2eje As Double
            ' Axis line from the centre of the base to the tip; each conversion_coordenadas
            ' overload here fills both endpoints in pixels at once.
            x1eje = oGrua.coordenadaX_centrobaseGrua
            y1eje = oGrua.coordenadaY_centrobaseGrua
            x2eje = oGrua.coordenadaX_puntaGrua
            y2eje = oGrua.coordenadaY_puntaGrua
            conversion_coordenadas(x1eje, y1eje, x2eje, y2eje, oMov.xextremo1eje, oMov.yextremo1eje, oMov.xextremo2eje, oMov.yextremo2eje)
            oMov.tipolineaeje = 3
            oMov.grosoreje = 1
            oMov.visibilidad = 255
            oMov.coloreje = oMov.colorgrua

            'BASE
            Dim x1base, y1base, x2base, y2base As Double
            ' Base segment joins the two base corners; together with the two sides below it closes
            ' a triangle ending at the tip.
            x1base = oGrua.coordenadaX_baseDeGrua
            y1base = oGrua.coordenadaY_baseDeGrua
            x2base = oGrua.coordenadaX_baseIzGrua
            y2base = oGrua.coordenadaY_baseIzGrua
            conversion_coordenadas(x1base, y1base, x2base, y2base, oMov.xextremo1base, oMov.yextremo1base, oMov.xextremo2base, oMov.yextremo2base)
            oMov.tipolineabase = 1
            oMov.grosorbase = LineWidthGrua
            oMov.visibilidad = 255
            oMov.coloreje = oMov.colorgrua

            'LADO 1
            Dim x1l1, y1l1, x2l1, y2l1 As Double
            ' Each side runs from one base corner to the tip and shares the grua line width.
            x1l1 = oGrua.coordenadaX_baseDeGrua
            y1l1 = oGrua.coordenadaY_baseDeGrua
            x2l1 = oGrua.coordenadaX_puntaGrua
            y2l1 = oGrua.coordenadaY_puntaGrua
            conversion_coordenadas(x1l1, y1l1, x2l1, y2l1, oMov.xextremo1L1, oMov.yextremo1L1, oMov.xextremo2L1, oMov.yextremo2L1)
            oMov.tipolineaLado = 1
            oMov.grosorLado = LineWidthGrua
            oMov.visibilidad = 255
            oMov.coloreje = oMov.colorgrua

            'LADO 2
            Dim x1l2, y1l2, x2l2, y2l2 As Double
            x1l2 = oGrua.coordenadaX_baseIzGrua
            y1l2 = oGrua.coordenadaY_baseIzGrua
            x2l2 = oGrua.coordenadaX_puntaGrua
            y2l2 = oGrua.coordenadaY_puntaGrua
            conversion_coordenadas(x1l2, y1l2, x2l2, y2l2, oMov.xextremo1L2, oMov.yextremo1L2, oMov.xextremo2L2, oMov.yextremo2L2)
            oMov.tipolineaLado = 1
            oMov.grosorLado = LineWidthGrua
            oMov.visibilidad = 255
            oMov.coloreje = oMov.colorgrua

            'Corte GPS1
            Dim x1corteGPS1, y1corteGPS1, x2corteGPS1, y2corteGPS1 As Double
            ' Segment from the GPS1 antenna to its cut point stored in oGrua, drawn in the crane
            ' colour.
            x1corteGPS1 = oGrua.coordenadaX_GPS1
            y1corteGPS1 = oGrua.coordenadaY_GPS1
            x2corteGPS1 = oGrua.Xcorte_GPS1
            y2corteGPS1 = oGrua.Ycorte_GPS1
            conversion_coordenadas(x1corteGPS1, y1corteGPS1, x2corteGPS1, y2corteGPS1,
                                   oMov.xextremo1corteGPS1, oMov.yextremo1corteGPS1, oMov.xextremo2corteGPS1, oMov.yextremo2corteGPS1)
            oMov.tipolineacorte = 1
            oMov.grosorcorte = 1
            oMov.visibilidad = 255
            oMov.colorcorte = oMov.colorgrua

            'Tracking
            Dim x1tracking, y1tracking, x2tracking, y2tracking As Double
            ' Tracking line ends at the same cut point as the GPS1 segment, reusing its world
            ' coordinates.
            x1tracking = oGrua.coordenadaX_tracking
            y1tracking = oGrua.coordenadaY_tracking
            x2tracking = x2corteGPS1
            y2tracking = y2corteGPS1
            conversion_coordenadas(x1tracking, y1tracking, x2tracking, y2tracking, oMov.xextremo1tracking, oMov.yextremo1tracking, oMov.xextremo2tracking, oMov.yextremo2tracking)
            oMov.radiotracking = 4
            oMov.grosortracking = 1
            oMov.tipolineatracking = 0

            'Seguridad
            If Not Risk_Zone_Grua = 0 Then
                Dim x1segur, y1segur As Double
                x1segur = oGrua.coordenadaX_centrobaseGrua
                y1segur = oGrua.coordenadaY_centrobaseGrua
                conversion_coordenadas(x1segur, y1segur, oMov.xextremo1segur, oMov.yextremo1segur)
                ' Radius is the crane's safety distance multiplied by escala to get pixels,
                ' centred on the base centre.
                oMov.radioseguridad = oGrua.distseguridad_Grua * escala
                oMov.grosorsegur = linewidthRisk_Zone_Grua
                oMov.tipolineasegur = 2
            End If
        End If

        ' Checked independently of the outline block, so in modality 3 the GPS2 cut line is
        ' prepared even when GPS1 is not usable; it shares the cut style fields with GPS1.
        If modalidadgrua = 3 And conectadoGPS2 Then
            'Corte GPS2
            Dim x1corteGPS2, y1corteGPS2, x2corteGPS2, y2corteGPS2 As Double
            x1corteGPS2 = oGrua.coordenadaX_GPS2
            y1corteGPS2 = oGrua.coordenadaY_GPS2
            x2corteGPS2 = oGrua.Xcorte_GPS2
            y2corteGPS2 = oGrua.Ycorte_GPS2
            conversion_coordenadas(x1corteGPS2, y1corteGPS2, x2corteGPS2, y2corteGPS2,
                                   oMov.xextremo1corteGPS2, oMov.yextremo1corteGPS2, oMov.xextremo2corteGPS2, oMov.yextremo2corteGPS2)
            oMov.tipolineacorte = 1
            oMov.grosorcorte = 1
            oMov.visibilidad = 255
            oMov.colorcorte = oMov.colorgrua
        End If

        oMov.GPSactivo = True

        ' Renders everything from the fields set above; it must come after all of them are filled.
        oMov.dibujar_Moviles()

        ' Set only after drawing succeeds, marking the frame as complete for code that waits on
        ' dibufin.
        dibufin = True

    End Sub
#End Region

End Module
