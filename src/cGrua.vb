''' <summary>
''' Computes the plan-view geometry of a crane from one or two GPS receivers, then derives stake-out
''' figures toward a target point. calculos_GPS1_GPS2_Grua reads positions and link status from two
''' cEquipo objects, and mounting offsets and crane dimensions from oProyecto. It then branches on
''' grua_Modalidad: 1 uses the receiver as the boom tip, 2 uses one receiver plus a known base
''' centre, and 3 uses two receivers. It writes the tip, base centre, base corners, perpendicular
''' cut points and tracking point into oGrua. calculos_replanteo reads the tracking coordinates and
''' angEjegrua, so it depends on that computation having run first. Angles switch between radians
''' and gradians (400 per turn) from step to step.
''' </summary>
Public Class cGrua
    Public distfrontal_GPS1 As Double = 0
    Public distlateral_GPS1 As Double = 0
    Public coordenadaX_GPS1 As Double = 0
    Public coordenadaY_GPS1 As Double = 0
    ''' <summary>
    ''' Cut point is the foot of the perpendicular from the receiver onto the crane axis; mode 2
    ''' writes only the GPS1 pair, while mode 3 writes both.
    ''' </summary>
    Public Xcorte_GPS1 As Double = 0
    Public Ycorte_GPS1 As Double = 0

    Public distfrontal_GPS2 As Double = 0
    Public distlateral_GPS2 As Double = 0
    Public coordenadaX_GPS2 As Double = 0
    Public coordenadaY_GPS2 As Double = 0
    Public Xcorte_GPS2 As Double = 0
    Public Ycorte_GPS2 As Double = 0

    Public distfrontal_tracking As Double = 0
    Public distlateral_tracking As Double = 0
    Public coordenadaX_tracking As Double = 0
    Public coordenadaY_tracking As Double = 0
    Public Xcorte_tracking As Double = 0
    Public Ycorte_tracking As Double = 0

    Public largo_Grua As Double = 0
    Public ancho_Grua As Double = 0

    Public coordenadaX_puntaGrua As Double = 0
    Public coordenadaY_puntaGrua As Double = 0

    Public coordenadaX_centrobaseGrua As Double = 0
    Public coordenadaY_centrobaseGrua As Double = 0

    Public coordenadaX_baseIzGrua As Double = 0
    Public coordenadaY_baseIzGrua As Double = 0

    Public coordenadaX_baseDeGrua As Double = 0
    Public coordenadaY_baseDeGrua As Double = 0

    ''' <summary>
    ''' Copied from the project only when the setting is nonzero, so a zero setting leaves whatever
    ''' value was here before.
    ''' </summary>
    Public distseguridad_Grua As Double = 0

    Public Xpunto1_Grua As Double = 0
    Public Ypunto1_Grua As Double = 0
    Public Xpunto2_Grua As Double = 0
    Public Ypunto2_Grua As Double = 0
    Public Xpunto3_Grua As Double = 0
    Public Ypunto3_Grua As Double = 0

    ''' <summary>
    ''' Axis bearing in gradians, measured clockwise from north (X = sin, Y = cos). Modes 2 and 3
    ''' set it and calculos_replanteo reads it; mode 1 leaves it unchanged.
    ''' </summary>
    Public angEjegrua As Double

    ''' <summary>
    ''' Returns nothing. Every result goes into oGrua fields, and when the receivers a mode needs
    ''' are unavailable, those fields keep their previous values rather than being cleared.
    ''' </summary>
    Public Sub calculos_GPS1_GPS2_Grua(ByRef oMov As cMoviles, ByRef oEquip As cEquipo, ByRef oEquip2 As cEquipo, ByRef oProyec As cProyecto)
        Dim dist_pp_ej, dist_rad_disp_tr, Ang_tr_iz, Ang_tr_de As Double
        Dim dist_GPS1_GPS2, dist_H1_H2 As Double
        Dim AngTrac_Ejegrua, ang_frontTracking As Double
        Dim X_GPS1, Y_GPS1, rumbo_GPS1, X_GPS2, Y_GPS2, rumbo_GPS2 As Double
        Dim dist_rad_fr, dist_rad_lat, dist_rad_frGPS2, dist_rad_latGPS2, dist_rad_frontTracking, dist_rad_latTracking As Double
        Dim rx, ry, rx2, ry2, rx3, ry3, aux, aux1, aux2, aux3, aux4, Ang_base_iz, Ang_base_de As Double
        Dim Xiz1, Yiz1, Xde1, Yde1, Xiz2, Yiz2, Xc, Yc, X, Y, X_centro_base, Y_centro_base As Double
        Dim X_punta_grua, Y_punta_grua As Double
        Dim distSeguridad, AngEjeGrua_cent1, ancho_Grua, largo_Grua As Double
        Dim dist_rad_eje_real, ang_Ej_torre, raux, b, Angulo_centesimal_grua As Double
        Dim A_2, ang1, ang2 As Double
        Dim punto4X, punto4Y, punto5x, punto5y As Double
        Dim Est1, Est2 As Integer
        Dim GPS1_disponible, GPS2_disponible As Boolean
        Dim pi As Double = 3.1415926535
        Dim modalidad_grua As Integer
        ' The mode number selects which of the three computation blocks below runs; any other
        ' value writes only the raw GPS positions.
        modalidad_grua = oProyecto.grua_Modalidad

        Est1 = oEquip.Estado
        X_GPS1 = oEquip.UTM_Este
        Y_GPS1 = oEquip.UTM_Norte
        rumbo_GPS1 = oEquip.Rumbo_NorteV 'GPS1 es el equipo del que toma el rumbo de lectura

        dist_rad_fr = oProyecto.grua_distfrontalGPS1
        dist_rad_lat = oProyecto.grua_distlateralGPS1

        Est2 = oEquip2.Estado
        X_GPS2 = oEquip2.UTM_Este
        Y_GPS2 = oEquip2.UTM_Norte
        rumbo_GPS2 = oEquip2.Rumbo_NorteV

        dist_rad_frGPS2 = oProyecto.grua_distfrontalGPS2
        dist_rad_latGPS2 = oProyecto.grua_distlateralGPS2

        X_centro_base = oProyecto.grua_Xcentro
        Y_centro_base = oProyecto.grua_Ycentro
        ancho_Grua = oProyecto.grua_anchura
        largo_Grua = oProyecto.grua_longitud
        distSeguridad = oProyecto.grua_seguridad

        dist_rad_frontTracking = oProyecto.grua_distfrontalTracking
        dist_rad_latTracking = oProyecto.grua_distlateralTracking

        GPS1_disponible = False
        GPS2_disponible = False

        ' A receiver counts as usable only when it has position data, reports the literal status
        ' "Conectado" and has a positive Estado; all three must hold.
        If oEquip.Posicion_Data = True And oEquip.EstadoConnexion = "Conectado" And oEquip.Estado > 0 Then
            GPS1_disponible = True
        Else
            GPS1_disponible = False
        End If
        If oEquip2.Posicion_Data = True And oEquip2.EstadoConnexion = "Conectado" And oEquip2.Estado > 0 Then
            GPS2_disponible = True
        Else
            GPS2_disponible = False
        End If
        ' Raw positions are stored only for usable receivers, and GPS2's only in mode 3.
        If GPS1_disponible = True Then
            oGrua.coordenadaX_GPS1 = X_GPS1
            oGrua.coordenadaY_GPS1 = Y_GPS1
        End If

        If GPS2_disponible = True And modalidad_grua = 3 Then
            oGrua.coordenadaX_GPS2 = X_GPS2
            oGrua.coordenadaY_GPS2 = Y_GPS2
        End If

        ' The receiver sits on the boom tip, so its position is the tip, and no other geometry is
        ' derived.
        If modalidad_grua = 1 And GPS1_disponible = True Then   '1 GPS modalidad Punta pluma---
            oGrua.coordenadaX_puntaGrua = X_GPS1
            oGrua.coordenadaY_puntaGrua = Y_GPS1
        End If

        ' The base centre is known, and GPS1 sits dist_rad_lat off the axis. This forms a right
        ' triangle: hypotenuse = receiver-to-centre distance, one leg = |lateral offset|, the
        ' other leg = distance along the axis to the cut point.
        If modalidad_grua = 2 And GPS1_disponible = True Then  '1 GPS  modalidad frontal---
            raux = dist_rad_lat
            dist_rad_eje_real = Math.Sqrt(((X_GPS1 - X_centro_base) ^ 2) + ((Y_GPS1 - Y_centro_base) ^ 2)) 'Distancia radio del equipo al centro de ejes base grua
            ' If the receiver is closer to the centre than its lateral offset, Sqrt gets a
            ' negative argument and the geometry becomes NaN. Example: radius 10, lateral 6 gives
            ' sqrt(100 - 36) = 8.
            dist_rad_disp_tr = Math.Sqrt(dist_rad_eje_real ^ 2 - raux ^ 2) 'distancia de radio a disparo

            If raux < 0 Then
                raux = -raux
            End If
            ' Angle at the centre between the receiver line and the axis. Example: asin(6 / 10) ≈
            ' 0.6435 rad, added or subtracted below according to the sign of the lateral offset.
            dist_pp_ej = Math.Asin(raux / dist_rad_eje_real)  'angulo de radio al disparo
            ' Result is used as radians, and the sign correction below rotates it from the
            ' receiver line onto the axis.
            halla_ang_rad(X_centro_base, Y_centro_base, X_GPS1, Y_GPS1, AngEjeGrua_cent1) 'calcula angulo del eje ppal de la grua respecto al eje ppal del origen
            If dist_rad_lat = 0 Then
                ang_Ej_torre = AngEjeGrua_cent1
            ElseIf dist_rad_lat > 0 Then
                ang_Ej_torre = AngEjeGrua_cent1 + dist_pp_ej
            ElseIf dist_rad_lat < 0 Then
                ang_Ej_torre = AngEjeGrua_cent1 - dist_pp_ej
            End If
            ' A single wrap back into 0..2π after applying the correction.
            If ang_Ej_torre > 2 * pi Then
                ang_Ej_torre = ang_Ej_torre - 2 * pi
            End If
            If ang_Ej_torre < 0 Then
                ang_Ej_torre = ang_Ej_torre + 2 * pi
            End If

            '1--Calculo punta pluma
            halla_angulo_centesimal(X_centro_base, Y_centro_base, X_GPS1, Y_GPS1, angEjegrua)
            ' Same correction in gradians, but with the opposite sign, because the radian angle is
            ' used counterclockwise from east (X = cos, Y = sin) while gradian bearings run
            ' clockwise from north.
            If dist_rad_lat > 0 Then
                angEjegrua = angEjegrua - dist_pp_ej * (200 / pi)
            ElseIf dist_rad_lat < 0 Then
                angEjegrua = angEjegrua + dist_pp_ej * (200 / pi)
            End If
            ' Tip distance from the centre is the cut-point distance plus the frontal offset.
            ' Example: 8 + 5 = 13.
            If dist_rad_fr = 0 Then
                dist_rad_eje_real = dist_rad_disp_tr
            Else
                dist_rad_eje_real = dist_rad_disp_tr + dist_rad_fr
            End If
            ' rx3/ry3 locate the tip and rx/ry the GPS1 cut point. They are added to the centre as
            ' X += ry and Y += rx, matching the counterclockwise-from-east convention.
            rx3 = dist_rad_eje_real * Math.Sin(ang_Ej_torre)
            ry3 = dist_rad_eje_real * Math.Cos(ang_Ej_torre)
            rx = dist_rad_disp_tr * Math.Sin(ang_Ej_torre)
            ry = dist_rad_disp_tr * Math.Cos(ang_Ej_torre)
            ' dist_rad_fr is reused here as the distance from the centre to the foot of the
            ' tracking point. Example: 13 - 3 = 10; with lateral 2, b = sqrt(104) ≈ 10.2 and the
            ' angle offset is atan(0.2) ≈ 0.197 rad.
            dist_rad_fr = dist_rad_eje_real - dist_rad_frontTracking
            raux = dist_rad_latTracking
            If raux < 0 Then
                raux = -raux
            End If
            b = Math.Sqrt(dist_rad_fr ^ 2 + raux ^ 2)
            ' If the tracking frontal offset equals the tip distance, this divides by zero: Atan
            ' then returns π/2 for a nonzero lateral offset, or NaN when the lateral offset is
            ' also zero.
            ang_frontTracking = Math.Atan(raux / dist_rad_fr)
            If dist_rad_latTracking = 0 Then
                AngTrac_Ejegrua = ang_Ej_torre
            ElseIf dist_rad_latTracking > 0 Then
                AngTrac_Ejegrua = ang_Ej_torre - ang_frontTracking
            ElseIf dist_rad_latTracking < 0 Then
                AngTrac_Ejegrua = ang_Ej_torre + ang_frontTracking
            End If
            If AngTrac_Ejegrua > 2 * pi Then
                AngTrac_Ejegrua = AngTrac_Ejegrua - 2 * pi
            End If
            If AngTrac_Ejegrua < 0 Then
                AngTrac_Ejegrua = AngTrac_Ejegrua + 2 * pi
            End If
            rx2 = b * Math.Sin(AngTrac_Ejegrua)
            ry2 = b * Math.Cos(AngTrac_Ejegrua)
            X_punta_grua = X_centro_base + ry3
            Y_punta_grua = Y_centro_base + rx3

            'punta pluma y centro de la base de la grua
            oGrua.coordenadaX_puntaGrua = X_punta_grua
            oGrua.coordenadaY_puntaGrua = Y_punta_grua
            oGrua.coordenadaX_centrobaseGrua = X_centro_base
            oGrua.coordenadaY_centrobaseGrua = Y_centro_base

            'calculo bases de la grua
            ang1 = ang_Ej_torre - pi / 2
            If ang1 < 0 Then
                ang1 = ang1 + 2 * pi
            End If
            aux1 = (ancho_Grua / 2) * Math.Sin(ang1)
            aux2 = (ancho_Grua / 2) * Math.Cos(ang1)

            ang2 = ang_Ej_torre + pi / 2
            If ang1 > 2 * pi Then
                ang1 = ang1 - 2 * pi
            End If
            aux3 = (ancho_Grua / 2) * Math.Sin(ang2)
            aux4 = (ancho_Grua / 2) * Math.Cos(ang2)
            Xiz1 = X_centro_base + aux2
            Yiz1 = Y_centro_base + aux1
            Xde1 = X_centro_base + aux4
            Yde1 = Y_centro_base + aux3
            oGrua.coordenadaX_baseDeGrua = Xiz1
            oGrua.coordenadaY_baseDeGrua = Yiz1
            oGrua.coordenadaX_baseIzGrua = Xde1
            oGrua.coordenadaY_baseIzGrua = Yde1

            '2-------Calculo punto de corte GPS1
            Xc = X_centro_base + ry
            Yc = Y_centro_base + rx
            oGrua.Xcorte_GPS1 = Xc
            oGrua.Ycorte_GPS1 = Yc

            ' tracking
            Xiz2 = X_centro_base + ry2
            Yiz2 = Y_centro_base + rx2

            oGrua.coordenadaX_tracking = Xiz2
            oGrua.coordenadaY_tracking = Yiz2
            ' Zero means "not configured", so the stored safety distance is kept.
            If distSeguridad <> 0 Then
                oGrua.distseguridad_Grua = distSeguridad
            End If
        End If


        ' Both receivers are on the boom. The baseline between them and the difference of their
        ' lateral offsets give the axis bearing.
        If modalidad_grua = 3 And GPS1_disponible = True And GPS2_disponible = True Then
            ' Same-side offsets. Example: offsets 2 and 2 at 20 m apart give difference 0, acos(0)
            ' = 100 gon, so Ang_tr_de = 0 and the axis bearing equals the bearing from GPS2 to
            ' GPS1. Offsets 3 and 1 give acos(-0.1) ≈ 106.4 gon, so Ang_tr_de ≈ -6.4.
            If (dist_rad_lat >= 0 And dist_rad_latGPS2 >= 0) Or (dist_rad_lat <= 0 And dist_rad_latGPS2 <= 0) Then
                dist_rad_disp_tr = Math.Sqrt(((X_GPS1 - X_GPS2) ^ 2) + ((Y_GPS1 - Y_GPS2) ^ 2))
                ' The offset difference must not exceed the receiver separation in magnitude, or
                ' Acos returns NaN.
                dist_GPS1_GPS2 = dist_rad_latGPS2 - dist_rad_lat
                dist_H1_H2 = Math.Acos(dist_GPS1_GPS2 / dist_rad_disp_tr) * (200 / pi)
                Ang_tr_de = 100 - dist_H1_H2  'medio pi centesimas

                halla_angulo_centesimal(X_GPS2, Y_GPS2, X_GPS1, Y_GPS1, Angulo_centesimal_grua) 'angulo centesimal desde GPS2 a posicion GPS1
                Ang_tr_iz = Angulo_centesimal_grua

                angEjegrua = Ang_tr_iz + Ang_tr_de  'Angulo entre el ejegrua y el sist. referencia
                ' The perpendicular direction is the axis bearing minus 100 gon, wrapped into
                ' 0..400 and converted to radians. Each receiver's lateral offset is then applied
                ' along it to reach its cut point.
                A_2 = angEjegrua - 100
                If A_2 > 400 Then
                    A_2 = A_2 - 400
                End If
                If A_2 < 0 Then
                    A_2 = A_2 + 400
                End If
                AngEjeGrua_cent1 = A_2 * pi / 200

                Xc = X_GPS1 + dist_rad_lat * Math.Sin(AngEjeGrua_cent1)
                Yc = Y_GPS1 + dist_rad_lat * Math.Cos(AngEjeGrua_cent1)

                'calculo del punto de corte de la perpendicular al ejegrua desde el GPS1
                oGrua.Xcorte_GPS1 = Xc
                oGrua.Ycorte_GPS1 = Yc

                X = X_GPS2 + dist_rad_latGPS2 * Math.Sin(AngEjeGrua_cent1)
                Y = Y_GPS2 + dist_rad_latGPS2 * Math.Cos(AngEjeGrua_cent1)

                oGrua.Xcorte_GPS2 = X
                oGrua.Ycorte_GPS2 = Y
            End If
            ' Opposite-side offsets. When either offset is zero, both this block and the previous
            ' one run, and this block's results are the ones kept.
            If (dist_rad_lat >= 0 And dist_rad_latGPS2 <= 0) Or (dist_rad_lat <= 0 And dist_rad_latGPS2 >= 0) Then
                dist_rad_disp_tr = Math.Sqrt(((X_GPS1 - X_GPS2) ^ 2) + ((Y_GPS1 - Y_GPS2) ^ 2))
                ' The magnitude is taken here, and the sign cases below choose whether the
                ' correction is subtracted or added.
                dist_GPS1_GPS2 = Math.Abs(dist_rad_latGPS2 - dist_rad_lat)

                dist_H1_H2 = Math.Acos(dist_GPS1_GPS2 / dist_rad_disp_tr) * (200 / pi)
                Ang_tr_de = 100 - dist_H1_H2  'medio pi centesimas
                halla_angulo_centesimal(X_GPS2, Y_GPS2, X_GPS1, Y_GPS1, Angulo_centesimal_grua) 'angulo centesimal desde GPS2 a posicion GPS1
                Ang_tr_iz = Angulo_centesimal_grua
                If dist_rad_lat >= 0 And dist_rad_latGPS2 <= 0 Then
                    angEjegrua = Ang_tr_iz - Ang_tr_de  'Angulo entre el ejegrua y el sist. referencia
                End If
                If dist_rad_lat <= 0 And dist_rad_latGPS2 >= 0 Then
                    angEjegrua = Ang_tr_iz + Ang_tr_de  'Angulo entre el ejegrua y el sist. referencia
                End If
                A_2 = angEjegrua - 100
                If A_2 > 400 Then
                    A_2 = A_2 - 400
                End If
                If A_2 < 0 Then
                    A_2 = A_2 + 400
                End If
                AngEjeGrua_cent1 = A_2 * pi / 200

                Xc = X_GPS1 + dist_rad_lat * Math.Sin(AngEjeGrua_cent1)
                Yc = Y_GPS1 + dist_rad_lat * Math.Cos(AngEjeGrua_cent1)

                'calculo del punto de corte de la perpendicular al ejegrua desde el GPS1
                oGrua.Xcorte_GPS1 = Xc
                oGrua.Ycorte_GPS1 = Yc

                X = X_GPS2 + dist_rad_latGPS2 * Math.Sin(AngEjeGrua_cent1)
                Y = Y_GPS2 + dist_rad_latGPS2 * Math.Cos(AngEjeGrua_cent1)

                oGrua.Xcorte_GPS2 = X
                oGrua.Ycorte_GPS2 = Y
            End If

            'calculo de la punta pluma y del centro de la base
            aux = dist_rad_fr
            ' Tip is the GPS1 cut point moved dist_rad_frontal along the axis bearing; in this
            ' mode dist_rad_fr still holds the project value.
            X_punta_grua = Xc + aux * Math.Sin(angEjegrua * pi / 200)    'posicion punta pluma
            Y_punta_grua = Yc + aux * Math.Cos(angEjegrua * pi / 200)
            oGrua.coordenadaX_puntaGrua = X_punta_grua
            oGrua.coordenadaY_puntaGrua = Y_punta_grua

            ' Base centre is the GPS2 cut point moved back toward the base by largo_Grua -
            ' dist_rad_frGPS2. Example: 50 - 45 = 5 m back.
            aux = largo_Grua - dist_rad_frGPS2
            X_centro_base = X - aux * Math.Sin(angEjegrua * pi / 200)
            Y_centro_base = Y - aux * Math.Cos(angEjegrua * pi / 200)

            oGrua.coordenadaX_centrobaseGrua = X_centro_base
            oGrua.coordenadaY_centrobaseGrua = Y_centro_base

            'calculo de las bases
            Ang_base_iz = angEjegrua - 100
            If Ang_base_iz < 0 Then
                Ang_base_iz = Ang_base_iz + 400
            End If
            aux1 = (ancho_Grua / 2) * Math.Sin(Ang_base_iz * pi / 200)
            aux2 = (ancho_Grua / 2) * Math.Cos(Ang_base_iz * pi / 200)
            oGrua.coordenadaX_baseIzGrua = X_centro_base + aux1
            oGrua.coordenadaY_baseIzGrua = Y_centro_base + aux2

            Ang_base_de = angEjegrua + 100
            If Ang_base_de > 400 Then
                Ang_base_de = Ang_base_de - 400
            End If
            aux1 = (ancho_Grua / 2) * Math.Sin(Ang_base_de * pi / 200)
            aux2 = (ancho_Grua / 2) * Math.Cos(Ang_base_de * pi / 200)
            oGrua.coordenadaX_baseDeGrua = X_centro_base + aux1
            oGrua.coordenadaY_baseDeGrua = Y_centro_base + aux2

            'calculo del punto de corte tracking
            punto4X = X_punta_grua - dist_rad_frontTracking * Math.Sin(angEjegrua * pi / 200)
            punto4Y = Y_punta_grua - dist_rad_frontTracking * Math.Cos(angEjegrua * pi / 200)

            ' Tracking cut point is the tip moved back along the axis by the tracking frontal
            ' offset.
            oGrua.Xcorte_tracking = punto4X
            oGrua.Ycorte_tracking = punto4Y

            'tracking izdo
            Ang_tr_iz = angEjegrua + 100
            ' The tracking point is offset at bearing +100 gon, which is to the right when looking
            ' from base to tip, so a negative lateral offset moves it to the left.
            If Ang_tr_iz > 400 Then
                Ang_tr_iz = Ang_tr_iz - 400
            End If
            punto5x = punto4X + dist_rad_latTracking * Math.Sin(Ang_tr_iz * pi / 200)
            punto5y = punto4Y + dist_rad_latTracking * Math.Cos(Ang_tr_iz * pi / 200)
            oGrua.coordenadaX_tracking = punto5x
            oGrua.coordenadaY_tracking = punto5y
            If distSeguridad <> 0 Then
                oGrua.distseguridad_Grua = distSeguridad
            End If
        End If
    End Sub
    ''' <summary>
    ''' Compares the tracking point with the project's stake-out target. The acimut is the target
    ''' bearing minus angEjegrua, converted from gradians to degrees by ×0.9 and not wrapped, so it
    ''' can be negative. Example: target 50 gon, axis 20 gon gives 27°.
    ''' </summary>
    Public Sub calculos_replanteo(ByRef oProyec As cProyecto, ByRef oMov As cMoviles)
        Dim d, ang_grua_G As Double
        ' Plain Euclidean distance from the tracking point to the target.
        d = Math.Sqrt((coordenadaX_tracking - oProyecto.puntosreplanteo_X) ^ 2 + (coordenadaY_tracking - oProyecto.puntosreplanteo_Y) ^ 2)
        halla_angulo_centesimal(coordenadaX_tracking, coordenadaY_tracking, oProyecto.puntosreplanteo_X, oProyecto.puntosreplanteo_Y, ang_grua_G)
        oProyecto.puntosreplanteo_acimut = (ang_grua_G * 0.9 - angEjegrua * 0.9)
        oProyecto.puntosreplanteo_distancia = d
        ' Differences are tracking minus target, so a positive value means the tracking point lies
        ' east or north of the target.
        oProyecto.puntosreplanteo_difX = coordenadaX_tracking - oProyecto.puntosreplanteo_X
        oProyecto.puntosreplanteo_difY = coordenadaY_tracking - oProyecto.puntosreplanteo_Y
    End Sub
End Class
