' Runs one refresh cycle of the crane form on each timer tick. When simulation is on, it first
' feeds recorded NMEA sentences into the receivers. It then projects each connected receiver's
' latitude, longitude and height into grid coordinates and heights, and checks a working-area
' alarm. Next it hands both receiver objects to oGrua for the crane calculations, redraws the
' crane, the stake-out data and the rotated background, and repaints every status label and colour
' for the two receivers. Many later steps read the UTM fields written earlier in the same tick, so
' the block order matters. When recording is on, the tick ends by appending raw and computed
' entries to oLog and saving it.
Imports Neptune_Crane.Modul_variables
Imports Neptune_Crane.Modul_geodesia
Imports Neptune_Crane.Modul_graficos
Imports Neptune_Crane.Modul_rutinas
Imports System.IO.Ports
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Everything runs in one pass. An Exit Sub from the area alarm skips all later blocks,
    ''' including the crane calculations, drawing, status panels and logging.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim gpaux As New Modul_graficos.regispuntosGPS
        Dim oPuntoReplanteo1 As New Modul_graficos.regispuntosReplanteo

        Dim anguloRuedaDes_centesimal As Double
        Dim anguloProyeccion As Double

        Dim coordenadaX As Double, coordenadaY As Double

        Dim cotaElipsoidal As Double, cotaOrtonormal As Double

        ' Local copies of the crane mode and arm length, taken once at the start. Only the area
        ' alarm uses them; the other branches read oProyecto directly.
        Dim grua_Modalidad As Integer = oProyecto.grua_Modalidad
        Dim grua_longitud As Double = oProyecto.grua_longitud

        ' Never assigned in this method, so the single call to mensaje receives 0 for it.
        Dim tipoceros As Integer

        'estado CONEXION
        If oEquipo.EstadoConnexion = "Desconectado" Then
            ' ssEstadoGPS1 is only refreshed further down, in the Select Case on EstadoConnexion.
            ' The connection text written here is therefore the one chosen on the previous tick,
            ' while the label colour reflects the current state.
            Label_EstadoConexion.Text = frase10
            Label_EstadoConexion.BackColor = Color.Red
            tlp3_valConexion.Text = ssEstadoGPS1 + "  "
        ElseIf oEquipo.EstadoConnexion = "Conectando..." Then
            Label_EstadoConexion.Text = frase12
            Label_EstadoConexion.BackColor = Color.Orange
            tlp3_valConexion.Text = ssEstadoGPS1 + "  "
        Else
            Label_EstadoConexion.Text = frase9
            Label_EstadoConexion.BackColor = Color.Green
            tlp3_valConexion.Text = ssEstadoGPS1 + "  "
        End If

        ' Mode 3 is the only mode in which the second receiver is replayed and projected below. As
        ' with GPS1, ssEstadoGPS2 still holds the value set on the previous tick.
        If oProyecto.grua_Modalidad = 3 Then
            If oEquipo2.EstadoConnexion = "Desconectado" Then
                tlp4_valConexion.Text = ssEstadoGPS2 + "  "
            ElseIf oEquipo2.EstadoConnexion = "Conectando..." Then
                tlp4_valConexion.Text = ssEstadoGPS2 + "  "
            Else
                tlp4_valConexion.Text = ssEstadoGPS2 + "  "
            End If
        Else
            tlp4_valConexion.Text = ssEstadoGPS2 + "  "
        End If
        '********************************************************************************************
        'LECTURA de BUFFER/SIMULACION
        '********************************************************************************************

        If oProyecto.Simulacion_Activada Then
            ' SimulacionContador is a 1-based position into oSimula.Lista that persists between
            ' ticks. Zero is treated as the start, so the first replayed entry is position 1.
            If SimulacionContador = 0 Then
                SimulacionContador = 1
            End If
            ' Wraps the replay. With 3 recorded entries the counter runs 1, 2, 3, then reaches 4
            ' here and restarts at 1, so the recording loops.
            If SimulacionContador > oSimula.Lista.Count Then
                SimulacionContador = 1
            End If

            ' Up to three NMEA sentences per receiver are replayed from each entry. Empty fields
            ' are skipped, so nothing is pushed into that receiver's buffer for them.
            If oSimula.Lista(SimulacionContador).GPS1_NMEA <> "" Then
                oEquipo.Cargar_NMEA_Buffer(CStr(oSimula.Lista(SimulacionContador).GPS1_NMEA))
            End If
            If oSimula.Lista(SimulacionContador).VTG1_NMEA <> "" Then
                oEquipo.Cargar_NMEA_Buffer(CStr(oSimula.Lista(SimulacionContador).VTG1_NMEA))
            End If
            If oSimula.Lista(SimulacionContador).GST1_NMEA <> "" Then
                oEquipo.Cargar_NMEA_Buffer(CStr(oSimula.Lista(SimulacionContador).GST1_NMEA))
            End If
            ' Second-receiver sentences are replayed only in mode 3, matching the later processing
            ' of oEquipo2.
            If oProyecto.grua_Modalidad = 3 Then
                If oSimula.Lista(SimulacionContador).GPS2_NMEA <> "" Then
                    oEquipo2.Cargar_NMEA_Buffer(CStr(oSimula.Lista(SimulacionContador).GPS2_NMEA))
                End If
                If oSimula.Lista(SimulacionContador).VTG2_NMEA <> "" Then
                    oEquipo2.Cargar_NMEA_Buffer(CStr(oSimula.Lista(SimulacionContador).VTG2_NMEA))
                End If
                If oSimula.Lista(SimulacionContador).GST2_NMEA <> "" Then
                    oEquipo2.Cargar_NMEA_Buffer(CStr(oSimula.Lista(SimulacionContador).GST2_NMEA))
                End If
            End If

            ' Advanced once per tick, so the replay speed follows the timer interval.
            SimulacionContador += 1
        End If
        '********************************************************************************************
        'CONEXION GPS1 ****************************************************
        If oEquipo.EstadoConnexion = "Conectado" Then

            ' CopiarDatos runs before Estado is tested, so the fix state and coordinate strings
            ' used below come from what it leaves in oEquipo on this tick.
            oEquipo.CopiarDatos()

            ' Estado 0 and -1 (labelled invalid or no data in the status code below) skip
            ' projection, which leaves the previous UTM values on the receiver.
            If oEquipo.Estado > 0 Then

                ' Val returns 0 for a string that is not numeric. The input height is the receiver's
                ' ellipsoidal height; results come back through the ByRef arguments.
                Call calcular_Proyectadas(Val(oEquipo.Longitud_Str), Val(oEquipo.Latitud_Str), oEquipo.GEO_CotaElipsoidal, 0, coordenadaX, coordenadaY, cotaElipsoidal, cotaOrtonormal, anguloProyeccion)
                ' With no geoid model and the constant option set, the orthometric height is the
                ' ellipsoidal height plus the project constant. For example, 52.310 + (-49.800) =
                ' 2.510. With neither it equals the ellipsoidal height. With a geoid model it is the
                ' value returned by calcular_Proyectadas.
                If oProyecto.geo_Geoide = 0 And oProyecto.geo_checkConstante = 1 Then
                    cotaOrtonormal = cotaElipsoidal + Val(oProyecto.geo_Constante)
                ElseIf oProyecto.geo_Geoide = 0 Then
                    cotaOrtonormal = cotaElipsoidal
                End If

                ' Only the first receiver feeds these offset coordinates. The result is the gate
                ' for the area alarm, which is skipped while either value is exactly 0. For
                ' example, 431200.000 + 0.500 gives 431200.500.
                coordenadaX_UTM = coordenadaX + increXmom
                coordenadaY_UTM = coordenadaY + increYmom


                ' The unshifted projection is what gets stored on the receiver; the status panel,
                ' the log and the area alarm all read these fields.
                oEquipo.UTM_Este = coordenadaX
                oEquipo.UTM_Norte = coordenadaY
                oEquipo.UTM_CotaElipsoidal = cotaElipsoidal
                oEquipo.UTM_CotaOrtometrica = cotaOrtonormal

            End If
        End If

        'CONEXION GPS2 ****************************************************
        If oProyecto.grua_Modalidad = 3 And oEquipo2.EstadoConnexion = "Conectado" Then

            oEquipo2.CopiarDatos()

            If oEquipo2.Estado > 0 Then

                ' Reuses the same output locals as the GPS1 block and overwrites them. Nothing
                ' later reads those locals, since GPS1's results were already stored on oEquipo
                ' and in coordenadaX_UTM/coordenadaY_UTM.
                Call calcular_Proyectadas(Val(oEquipo2.Longitud_Str), Val(oEquipo2.Latitud_Str), oEquipo2.GEO_CotaElipsoidal, 0, coordenadaX, coordenadaY, cotaElipsoidal, cotaOrtonormal, anguloProyeccion)
                ' Same orthometric-height rule as for GPS1, driven by the same project geoid
                ' settings.
                If oProyecto.geo_Geoide = 0 And oProyecto.geo_checkConstante = 1 Then
                    cotaOrtonormal = cotaElipsoidal + Val(oProyecto.geo_Constante)
                ElseIf oProyecto.geo_Geoide = 0 Then
                    cotaOrtonormal = cotaElipsoidal
                End If

                oEquipo2.UTM_Este = coordenadaX
                oEquipo2.UTM_Norte = coordenadaY
                oEquipo2.UTM_CotaElipsoidal = cotaElipsoidal
                oEquipo2.UTM_CotaOrtometrica = cotaOrtonormal

            End If
        End If

        '                                                              CONTROL ALARMA
        'control del area de trabajo del trolley.  Solo en modo MOMA
        If oEquipo.Estado > 0 And oEquipo.EstadoConnexion = "Conectado" Then
            ' Requires dibufin and non-zero offset coordinates, so the distance check is skipped
            ' while those coordinates are still 0.
            If dibufin = True And coordenadaX_UTM <> 0 And coordenadaY_UTM <> 0 Then
                If grua_Modalidad = 2 And oEquipo.UTM_Este <> 0 And oEquipo.UTM_Norte <> 0 Then
                    Dim centrogruaX As Double = oProyecto.grua_Xcentro
                    Dim centrogruaY As Double = oProyecto.grua_Ycentro
                    Dim distancia As Double

                    ' Planar distance from the configured crane centre to the receiver. With the
                    ' centre at (1000, 2000) and the receiver at (1030, 2040), it is sqrt(30² +
                    ' 40²) = 50.
                    distancia = Math.Sqrt((oEquipo.UTM_Este - centrogruaX) ^ 2 + (oEquipo.UTM_Norte - centrogruaY) ^ 2)

                    ' Adds a fixed margin of 10 beyond the arm length. With grua_longitud 35 the
                    ' limit is 45, so the distance of 50 above triggers the alarm.
                    If distancia > grua_longitud + 10 Then
                        'SI ES MODO MOMA PARAMOS EL SISTEMA
                        Toolconectar.PerformClick()
                        ' Shown after the toolbar button click has been performed. Exit Sub then
                        ' ends the tick, so the crane calculations, drawing, panels and logging do
                        ' not run this time.
                        mensaje(frase32, "A", frase0, tipoceros)
                        Exit Sub
                    End If
                End If
            End If
        End If

        'CALCULOS MOVILES
        oGrua.calculos_GPS1_GPS2_Grua(oMoviles, oEquipo, oEquipo2, oProyecto)
        'CALCULOS REPLANTEO
        If oProyecto.puntosReplanteo__replanteando = True And oProyecto.puntosReplanteo_puntoCapturado = True Then
            ' Runs after oGrua.calculos_GPS1_GPS2_Grua, which receives the UTM fields written
            ' above. Stake-out calculations need both the stake-out flag and a captured point.
            oGrua.calculos_replanteo(oProyecto, oMoviles)
        End If
        '                                                              GIRA PUENTE
        If oProyecto.grua_Modalidad <> 1 And oProyecto.orientacion_opcion = 1 Then


            'calculo del angulo y pintado del circulo de fondo
            halla_angulo_centesimal(oGrua.coordenadaX_centrobaseGrua, oGrua.coordenadaY_centrobaseGrua, oGrua.coordenadaX_puntaGrua, oGrua.coordenadaY_puntaGrua, anguloRuedaDes_centesimal)

            ' Multiplying by 0.9 maps a 400-unit full turn onto 360 degrees, so 100 becomes 90.
            ' The base-to-tip bearing comes from oGrua's centre and tip coordinates set by the
            ' calculation step.
            Dim angulogiroAux As Double = anguloRuedaDes_centesimal * 0.9

            'repinta el fondo solo si varia el angulo giro  
            If angulogiroAux - oProyecto.orientacion_margen > rumboanterior Or rumboanterior > angulogiroAux + oProyecto.orientacion_margen Then


                ' Dead band. The background is only redrawn when the angle leaves
                ' ±orientacion_margen around the last drawn value, and rumboanterior is updated
                ' only then. With margin 0.5 and a last angle of 90, values from 89.5 to 90.5
                ' cause no repaint.
                rumboanterior = angulogiroAux


                ' Rotation is 360 minus the bearing, then negated in radians. A bearing of 90
                ' gives 270 in Angrota and angulogiroRad = -270·π/180 ≈ -4.712.
                Dim angulogiro2 As Single = (360 - angulogiroAux)
                Angrota.Text = angulogiro2
                angulogiroRad = -(angulogiro2 * Math.PI) / 180
                dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
            End If
        End If

        ' Called on every tick that reaches this point, unlike the background, which is only
        ' repainted when the angle changes.
        dibujar_GPS1_GPS2_Grua(oMoviles, oEquipo, oEquipo2, oProyecto)
        'DIBUJAR REPLANTEO
        If oProyecto.puntosReplanteo__replanteando = True And oProyecto.puntosReplanteo_puntoCapturado = True Then
            dibujar_replanteo(oProyecto, oMoviles, oGrua)
        End If
        '                                                              SECCION GPS1
        'presentacion datos en el panel de control

        'presentacion datos registro Proyecto

        If oProyecto.GPS1_tipoConexion = "0" Then
            ' GPS1_tipoConexion "0" selects the IP:port display; any other value is shown as a
            ' serial port.
            Label26.Text = "IP:"
            tlp3_valEthSerie.Text = oProyecto.GPS1_IP + ":" + oProyecto.GPS1_PuertoTCP + "  "
        Else
            Label26.Text = "COM:"
            ' Keeps everything from the fourth character of the port name onward. For example,
            ' "COM7" at 9600 baud is shown as "COM7:9600".
            tlp3_valEthSerie.Text = "COM" + Mid(oProyecto.GPS1_PuertoSerie, 4, Len(oProyecto.GPS1_PuertoSerie) - 3) + ":" + oProyecto.GPS1_Baudios + "  "
        End If


        'estado CONEXION
        Select Case oEquipo.EstadoConnexion
            Case "Conectado"
                ' Maps the connection state to its display text. An EstadoConnexion string outside
                ' these three leaves the previous text in place.
                ssEstadoGPS1 = frase9
            Case "Conectando..."
                ssEstadoGPS1 = frase12
            Case "Desconectado"
                ssEstadoGPS1 = frase10
        End Select

        'estado GPS1
        If oEquipo.Estado = 0 Or oEquipo.Estado = -1 Or oEquipo.EstadoConnexion = "Desconectado" Then

            ' These colours are provisional. The GPS1_ModoEstadoMinimo and Estado -1 checks
            ' further down run later and set the final panel colours.
            botonTLP1gps1.BackColor = Color.LightSalmon
            tlp3valGPS1.BackColor = Color.LightSalmon
            TableLayout3.BackColor = Color.Pink
            ' Estado -1 or a disconnected receiver shows dashes. Estado 0 with a live connection
            ' state shows a zero satellite count and the invalid text.
            If oEquipo.Estado = -1 Or oEquipo.EstadoConnexion = "Desconectado" Then
                tlp3_valSat.Text = "--  "
                tlp3_valEstado.Text = "--  "
            Else
                ' Str puts a leading space before non-negative numbers, so this reads " 0  ".
                tlp3_valSat.Text = Str(0) + "  "
                tlp3_valEstado.Text = "Inválido  "
            End If
            tlp3_valX.Text = "--  "
            tlp3_valY.Text = "--  "
            tlp3_valElev.Text = "--  "

        Else
            botonTLP1gps1.BackColor = Color.Gainsboro
            tlp3valGPS1.BackColor = Color.Gainsboro
            TableLayout3.BackColor = Color.WhiteSmoke
            tlp3_valConexion.Text = ssEstadoGPS1 + "  "

            ' Only codes 1, 2, 5 and 4 get a state text. Any other code leaves the previous text
            ' showing.
            tlp3_valSat.Text = Str(oEquipo.Satelites) + "  "
            If oEquipo.Estado = 1 Then tlp3_valEstado.Text = "Autónomo  "
            If oEquipo.Estado = 2 Then tlp3_valEstado.Text = "DGPS  "
            If oEquipo.Estado = 5 Then tlp3_valEstado.Text = "RTK Flotante  "
            If oEquipo.Estado = 4 Then tlp3_valEstado.Text = "RTK Fijo  "

            ' Shows the unshifted UTM values stored during projection, to three decimals.
            tlp3_valX.Text = Format(oEquipo.UTM_Este, "0.000") + "  "
            tlp3_valY.Text = Format(oEquipo.UTM_Norte, "0.000") + "  "
            tlp3_valElev.Text = Format(oEquipo.UTM_CotaOrtometrica, "0.000") + "  "
        End If


        ' Sets the toolbar badge and GPS1_ModoEstadoMinimo, which records whether the fix meets
        ' the quality set in GPS1_modo. "Autónomo" accepts codes 1, 2 and 4, "DGPS" accepts 2 and
        ' 4, and "RTK fijo" accepts only 4. Float (5) and invalid (0) never qualify.
        Select Case oEquipo.Estado
            ' Estado -1 leaves GPS1_ModoEstadoMinimo unchanged; the badge depends on the
            ' connection state instead.
            Case -1
                If oEquipo.EstadoConnexion = "Desconectado" Then
                    ToolStripLabel_GPS1.BackColor = Color.Red
                    ToolStripLabel_GPS1.Text = "ERROR"
                End If
                If oEquipo.EstadoConnexion = "Conectando..." Then
                    ToolStripLabel_GPS1.BackColor = Color.Orange
                    ToolStripLabel_GPS1.Text = "CONNECT"
                End If
                If oEquipo.EstadoConnexion = "Conectado" Then
                    ToolStripLabel_GPS1.BackColor = Color.Orange
                    ToolStripLabel_GPS1.Text = "NO DATA"
                End If

            Case 0
                ToolStripLabel_GPS1.BackColor = Color.Red
                GPS1_ModoEstadoMinimo = False
                ToolStripLabel_GPS1.Text = "INVALID," + Trim(Str(oEquipo.Satelites))
            ' If GPS1_modo matches none of the listed strings, neither branch runs, and the badge
            ' colour and the flag keep their previous values.
            Case 1
                If oProyecto.GPS1_modo = "Autónomo" Then
                    ToolStripLabel_GPS1.BackColor = Color.LimeGreen
                    GPS1_ModoEstadoMinimo = True
                End If
                If oProyecto.GPS1_modo = "DGPS" Or oProyecto.GPS1_modo = "RTK fijo" Then
                    ToolStripLabel_GPS1.BackColor = Color.Orange
                    GPS1_ModoEstadoMinimo = False
                End If

                ToolStripLabel_GPS1.Text = "AUT," + Trim(Str(oEquipo.Satelites))
            ' Same fallback as code 1 when GPS1_modo matches no listed string.
            Case 2
                If oProyecto.GPS1_modo = "Autónomo" Or oProyecto.GPS1_modo = "DGPS" Then
                    ToolStripLabel_GPS1.BackColor = Color.LimeGreen
                    GPS1_ModoEstadoMinimo = True
                End If
                If oProyecto.GPS1_modo = "RTK fijo" Then
                    ToolStripLabel_GPS1.BackColor = Color.Orange
                    GPS1_ModoEstadoMinimo = False
                End If

                ToolStripLabel_GPS1.Text = "DGPS," + Trim(Str(oEquipo.Satelites))
            Case 5
                ToolStripLabel_GPS1.BackColor = Color.Orange
                GPS1_ModoEstadoMinimo = False
                ToolStripLabel_GPS1.Text = "FLOAT," + Trim(Str(oEquipo.Satelites))
            ' A fixed RTK solution qualifies whatever mode is configured.
            Case 4
                ToolStripLabel_GPS1.BackColor = Color.LimeGreen
                GPS1_ModoEstadoMinimo = True
                ToolStripLabel_GPS1.Text = "RTK," + Trim(Str(oEquipo.Satelites))
        End Select

        '                                                              SECCION GPS2
        'presentacion datos en el panel de control
        'presentacion datos registro Proyecto

        If oProyecto.GPS2_tipoConexion = "0" Then
            ' Same display rules as GPS1, applied to the second receiver's settings whether or not
            ' mode 3 is active.
            Label48.Text = "IP:"
            tlp4_valEthSerie.Text = oProyecto.GPS2_IP + ":" + oProyecto.GPS2_PuertoTCP + "  "
        Else
            Label48.Text = "COM:"
            tlp4_valEthSerie.Text = "COM" + Mid(oProyecto.GPS2_PuertoSerie, 4, Len(oProyecto.GPS2_PuertoSerie) - 3) + ":" + oProyecto.GPS2_Baudios + "  "
        End If
        'estado CONEXION
        Select Case oEquipo2.EstadoConnexion
            Case "Conectado"
                ssEstadoGPS2 = frase9
            Case "Conectando..."
                ssEstadoGPS2 = frase12
            Case "Desconectado"
                ssEstadoGPS2 = frase10
        End Select

        'Estado GPS2
        If oEquipo2.Estado = 0 Or oEquipo2.Estado = -1 Or oEquipo2.EstadoConnexion = "Desconectado" Then

            ' Mirrors the GPS1 panel logic for oEquipo2. These colours are likewise replaced by
            ' the GPS2_ModoEstadoMinimo checks below.
            botonTLP1gps2.BackColor = Color.LightSalmon
            tlp4valGPS2.BackColor = Color.LightSalmon
            TableLayout4.BackColor = Color.Pink
            If oEquipo2.Estado = -1 Or oEquipo2.EstadoConnexion = "Desconectado" Then

                tlp4_valSat.Text = "--  "
                tlp4_valEstado.Text = "--  "
            Else
                tlp4_valSat.Text = Str(0) + "  "
                tlp4_valEstado.Text = "Inválido  "
            End If
            tlp4_valX.Text = "--  "
            tlp4_valY.Text = "--  "
            tlp4_valElev.Text = "--  "

        Else
            botonTLP1gps2.BackColor = Color.Gainsboro
            tlp4valGPS2.BackColor = Color.Gainsboro
            TableLayout4.BackColor = Color.WhiteSmoke

            tlp4_valConexion.Text = ssEstadoGPS2 + "  "
            tlp4_valSat.Text = Str(oEquipo2.Satelites) + "  "
            If oEquipo2.Estado = 1 Then tlp4_valEstado.Text = "Autónomo  "
            If oEquipo2.Estado = 2 Then tlp4_valEstado.Text = "DGPS  "
            If oEquipo2.Estado = 5 Then tlp4_valEstado.Text = "RTK Flotante  "
            If oEquipo2.Estado = 4 Then tlp4_valEstado.Text = "RTK Fijo  "

            tlp4_valX.Text = Format(oEquipo2.UTM_Este, "0.000") + "  "
            tlp4_valY.Text = Format(oEquipo2.UTM_Norte, "0.000") + "  "
            tlp4_valElev.Text = Format(oEquipo2.UTM_CotaOrtometrica, "0.000") + "  "
        End If
        ' Same acceptance table as for GPS1, checked against GPS2_modo and writing
        ' GPS2_ModoEstadoMinimo.
        Select Case oEquipo2.Estado

            Case -1

                If oEquipo2.EstadoConnexion = "Desconectado" Then
                    ToolStripLabel_GPS2.BackColor = Color.Red
                    ToolStripLabel_GPS2.Text = "ERROR"
                End If
                If oEquipo2.EstadoConnexion = "Conectando..." Then
                    ToolStripLabel_GPS2.BackColor = Color.Orange
                    ToolStripLabel_GPS2.Text = "CONNECT"
                End If
                If oEquipo2.EstadoConnexion = "Conectado" Then
                    ToolStripLabel_GPS2.BackColor = Color.Orange
                    ToolStripLabel_GPS2.Text = "NO DATA"
                End If


            Case 0
                ToolStripLabel_GPS2.BackColor = Color.Red
                GPS2_ModoEstadoMinimo = False
                ToolStripLabel_GPS2.Text = "INVALID," + Trim(Str(oEquipo2.Satelites))
            Case 1 'AUTONOMO
                If oProyecto.GPS2_modo = "Autónomo" Then
                    ToolStripLabel_GPS2.BackColor = Color.LimeGreen
                    GPS2_ModoEstadoMinimo = True
                End If
                If oProyecto.GPS2_modo = "DGPS" Or oProyecto.GPS2_modo = "RTK fijo" Then
                    ToolStripLabel_GPS2.BackColor = Color.Orange
                    GPS2_ModoEstadoMinimo = False
                End If
                ToolStripLabel_GPS2.Text = "AUT," + Trim(Str(oEquipo2.Satelites))
            Case 2 'DGPS
                If oProyecto.GPS2_modo = "Autónomo" Or oProyecto.GPS2_modo = "DGPS" Then
                    ToolStripLabel_GPS2.BackColor = Color.LimeGreen
                    GPS2_ModoEstadoMinimo = True
                End If
                If oProyecto.GPS2_modo = "RTK fijo" Then
                    ToolStripLabel_GPS2.BackColor = Color.Orange
                    GPS2_ModoEstadoMinimo = False
                End If
                ToolStripLabel_GPS2.Text = "DGPS," + Trim(Str(oEquipo2.Satelites))
            Case 5 'FLOAT
                ToolStripLabel_GPS2.BackColor = Color.Orange
                GPS2_ModoEstadoMinimo = False
                ToolStripLabel_GPS2.Text = "FLOAT," + Trim(Str(oEquipo2.Satelites))
            Case 4 'RTK
                ToolStripLabel_GPS2.BackColor = Color.LimeGreen
                GPS2_ModoEstadoMinimo = True
                ToolStripLabel_GPS2.Text = "RTK," + Trim(Str(oEquipo2.Satelites))
        End Select




        ' Runs after both status sections, so these flag-based colours replace those set in the
        ' GPS1 block. An unqualified fix gives SandyBrown rather than Pink.
        If GPS1_ModoEstadoMinimo = False Then
            botonTLP1gps1.BackColor = Color.LightSalmon
            tlp3valGPS1.BackColor = Color.LightSalmon
            TableLayout3.BackColor = Color.SandyBrown
        Else
            botonTLP1gps1.BackColor = Color.Gainsboro
            tlp3valGPS1.BackColor = Color.Gainsboro
            TableLayout3.BackColor = Color.WhiteSmoke
        End If

        ' Estado -1 then overrides: Pink when not connected, SandyBrown when connected with no
        ' data. The second line wins when both conditions hold.
        If oEquipo.Estado = -1 Then TableLayout3.BackColor = Color.Pink
        If oEquipo.Estado = -1 And oEquipo.EstadoConnexion = "Conectado" Then TableLayout3.BackColor = Color.SandyBrown


        If GPS2_ModoEstadoMinimo = False Then
            botonTLP1gps2.BackColor = Color.LightSalmon
            tlp4valGPS2.BackColor = Color.LightSalmon
            TableLayout4.BackColor = Color.SandyBrown
        Else
            botonTLP1gps2.BackColor = Color.Gainsboro
            tlp4valGPS2.BackColor = Color.Gainsboro
            TableLayout4.BackColor = Color.WhiteSmoke
        End If

        ' Same -1 override for the second receiver's panel.
        If oEquipo2.Estado = -1 Then TableLayout4.BackColor = Color.Pink
        If oEquipo2.Estado = -1 And oEquipo2.EstadoConnexion = "Conectado" Then TableLayout4.BackColor = Color.SandyBrown

        ' Summary indicator. It turns salmon when GPS1 is unusable or below its required quality,
        ' or, in mode 3 only, when GPS2 is. For example, mode 2 with GPS1 at code 4 and GPS2
        ' disconnected stays Gainsboro.
        If oEquipo.Estado = 0 Or oEquipo.Estado = -1 Or oEquipo.EstadoConnexion = "Desconectado" Or GPS1_ModoEstadoMinimo = False Or (oProyecto.grua_Modalidad = 3 And (oEquipo2.Estado = 0 Or oEquipo2.Estado = -1 Or oEquipo2.EstadoConnexion = "Desconectado" Or GPS2_ModoEstadoMinimo = False)) Then
            reduccionInforma.BackColor = Color.LightSalmon
        Else
            reduccionInforma.BackColor = Color.Gainsboro
        End If


        ' In mode 1, GPS1's UTM position is copied straight into oGrua's tracking coordinates.
        ' Modes 2 and 3 only display the values oGrua already holds from the calculation step.
        Select Case oProyecto.grua_Modalidad
            Case 1 'tracking
                'copia de datos
                If oEquipo.Estado > 0 Then
                    ' When the fix is lost, these assignments are skipped, so oGrua keeps the last
                    ' valid position while the panel shows dashes.
                    oGrua.coordenadaX_tracking = oEquipo.UTM_Este
                    oGrua.coordenadaY_tracking = oEquipo.UTM_Norte
                    tlp2valX.Text = Format(oGrua.coordenadaX_tracking, "0.000") + "  "
                    tlp2valY.Text = Format(oGrua.coordenadaY_tracking, "0.000") + "  "

                Else

                    tlp2valX.Text = "--  "
                    tlp2valY.Text = "--  "
                End If

            Case 2 'moma
                If oEquipo.Estado > 0 Then

                    tlp2valX.Text = Format(oGrua.coordenadaX_tracking, "0.000") + "  "
                    tlp2valY.Text = Format(oGrua.coordenadaY_tracking, "0.000") + "  "

                Else

                    tlp2valX.Text = "--  "
                    tlp2valY.Text = "--  "

                End If
            Case 3 'Moco
                ' Mode 3 needs a positive fix state on both receivers before it shows coordinates.
                If oEquipo.Estado > 0 And oEquipo2.Estado > 0 Then

                    tlp2valX.Text = Format(oGrua.coordenadaX_tracking, "0.000") + "  "
                    tlp2valY.Text = Format(oGrua.coordenadaY_tracking, "0.000") + "  "
                Else

                    tlp2valX.Text = "--  "
                    tlp2valY.Text = "--  "
                End If
        End Select

        '*****************************************************************************
        If Panel_RawData.Visible Then
            'A PARTIR DE FECHA 190413
            Label_TS_Current.Text = Str(Math.Round(oEquipo.TimeStamp_Current, 3))
            Label_TS_GGA.Text = Str(Math.Round(oEquipo.TimeStamp_GGA, 3))
            Label_TS_VTG.Text = Str(Math.Round(oEquipo.TimeStamp_VTG, 3))
            Label_TS_GST.Text = Str(Math.Round(oEquipo.TimeStamp_GST, 3))

            ' Each difference is how far the last GGA, VTG or GST timestamp trails the current
            ' one, for example 125.480 − 125.280 = 0.2.
            Label_TS_GGA_DIF.Text = Str(Math.Round(oEquipo.TimeStamp_Current - oEquipo.TimeStamp_GGA, 3))
            Label_TS_VTG_DIF.Text = Str(Math.Round(oEquipo.TimeStamp_Current - oEquipo.TimeStamp_VTG, 3))
            Label_TS_GST_DIF.Text = Str(Math.Round(oEquipo.TimeStamp_Current - oEquipo.TimeStamp_GST, 3))


            Label_L_Estado.Text = Str(oEquipo.Estado)
            Label_L_Este.Text = Str(Math.Round(oEquipo.UTM_Este, 5))
            Label_L_Norte.Text = Str(Math.Round(oEquipo.UTM_Norte, 5))
            Label_L_Elipsoidal.Text = Str(oEquipo.UTM_CotaElipsoidal)
            Label_L_Ortometrica.Text = Str(oEquipo.UTM_CotaOrtometrica)


            Label_L_Lat.Text = Str(Math.Round(oEquipo.GEO_Latitud, 10))
            Label_L_Lon.Text = Str(Math.Round(oEquipo.GEO_Longitud, 10))
            Label_L_Sat.Text = Str(oEquipo.Satelites)
            Label_L_HDOP.Text = Str(oEquipo.HDOP)
            Label_L_Edat.Text = Str(oEquipo.EdadCorrec)
            Label_L_Kmh.Text = Str(oEquipo.Velocidad_KmH)
            Label_L_Nudos.Text = Str(oEquipo.Velocidad_Nudos)
            Label_L_RumboNM.Text = Str(oEquipo.Rumbo_NorteM)
            Label_L_NV.Text = Str(oEquipo.Rumbo_NorteV)
            Label_L_ErrorLat.Text = Str(oEquipo.Error_Latitud)
            Label_L_ErrorLon.Text = Str(oEquipo.Error_Longitud)
            Label_L_ErrorCota.Text = Str(oEquipo.Error_Cota)
            Label_L_ErrorHz.Text = Str(Math.Round(oEquipo.Error_Hz, 3))
            ' Each flag colours its sentence indicator green when set and orange otherwise.
            If oEquipo.Posicion_Data Then
                PictureBox_GGA.BackColor = Color.Green
            Else
                PictureBox_GGA.BackColor = Color.Orange
            End If
            If oEquipo.Rumbo_Data Then
                PictureBox_VTG.BackColor = Color.Green
            Else
                PictureBox_VTG.BackColor = Color.Orange
            End If
            If oEquipo.Precision_Data Then
                PictureBox_GST.BackColor = Color.Green
            Else
                PictureBox_GST.BackColor = Color.Orange
            End If
        End If

        '*****************************************************************************
        'REGISTRO DATOS
        '*****************************************************************************

        Dim elemento As cLogElement

        Dim texto As String
        ' Taken once, so every entry of this tick shares the same HH:mm:ss prefix. Ticks within
        ' the same second also share it.
        Dim Registro As Date = Date.Now


        texto = Registro.ToString("HH:mm:ss")


        ' Each recording tick writes a START marker, three raw sentences per receiver and then the
        ' computed DATA lines, and saves the log once at the end.
        If oProyecto.grabar Then

            'inicio sesion
            elemento = New cLogElement
            elemento.Tipus = texto + ",START"
            elemento.Cadena = "DATA"
            oLog.AddLogElement(elemento)

            'datos GPS1
            elemento = New cLogElement
            ' Raw entries are tagged with the sensor name and written whatever the fix state or
            ' mode, so GPS2 sentences are logged even outside mode 3.
            elemento.Tipus = texto + ",RAWDATA," + oEquipo.nombreSensor
            elemento.Cadena = oEquipo.GGA_NMEA
            oLog.AddLogElement(elemento)

            elemento = New cLogElement
            elemento.Tipus = texto + ",RAWDATA," + oEquipo.nombreSensor
            elemento.Cadena = oEquipo.VTG_NMEA
            oLog.AddLogElement(elemento)

            elemento = New cLogElement
            elemento.Tipus = texto + ",RAWDATA," + oEquipo.nombreSensor
            elemento.Cadena = oEquipo.GST_NMEA
            oLog.AddLogElement(elemento)

            'datos GPS2
            elemento = New cLogElement
            elemento.Tipus = texto + ",RAWDATA," + oEquipo2.nombreSensor
            elemento.Cadena = oEquipo2.GGA_NMEA
            oLog.AddLogElement(elemento)

            elemento = New cLogElement
            elemento.Tipus = texto + ",RAWDATA," + oEquipo2.nombreSensor
            elemento.Cadena = oEquipo2.VTG_NMEA
            oLog.AddLogElement(elemento)

            elemento = New cLogElement
            elemento.Tipus = texto + ",RAWDATA," + oEquipo2.nombreSensor
            elemento.Cadena = oEquipo2.GST_NMEA
            oLog.AddLogElement(elemento)

            ' Any Estado other than 0 is logged, including -1. The line holds east, north and
            ' orthometric height (each rounded to 3 decimals), then the fix code and satellite
            ' count. Because Str pads non-negative numbers with a space, it reads like "
            ' 431250.123, 4581200.457, 12.345, 4, 14".
            If oEquipo.Estado <> 0 Then
                elemento = New cLogElement
                elemento.Tipus = texto + ",DATA," + oEquipo.nombreSensor
                elemento.Cadena = Str(Math.Round(oEquipo.UTM_Este, 3)) + "," + Str(Math.Round(oEquipo.UTM_Norte, 3)) + "," + Str(Math.Round(oEquipo.UTM_CotaOrtometrica, 3)) + "," + Str(oEquipo.Estado) + "," + Str(oEquipo.Satelites)
                oLog.AddLogElement(elemento)
            End If

            ' Same DATA line for the second receiver, again written for any Estado except 0.
            If oEquipo2.Estado <> 0 Then
                elemento = New cLogElement
                elemento.Tipus = texto + ",DATA," + oEquipo2.nombreSensor
                elemento.Cadena = Str(Math.Round(oEquipo2.UTM_Este, 3)) + "," + Str(Math.Round(oEquipo2.UTM_Norte, 3)) + "," + Str(Math.Round(oEquipo2.UTM_CotaOrtometrica, 3)) + "," + Str(oEquipo2.Estado) + "," + Str(oEquipo2.Satelites)
                oLog.AddLogElement(elemento)
            End If

            ' Saved on every recording tick, after all of this tick's entries have been added.
            oLog.SaveLog()
        End If
    End Sub


End Class
