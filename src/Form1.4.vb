' Handles the toolbar actions that start and stop the GPS receiver links, record a captured GPS
' point, and open the communications settings dialog. Toolconectar_Click toggles on the shared
' ConectarEquipos flag. On connect it fills oEquipo (and oEquipo2 in pluma_salto mode) from the
' oProyecto settings and calls Conectar, or in simulation mode only marks them as connected. On
' disconnect it restores the toolbar, clears the status panels and calls Desconectar.
' ToolguardarpuntoGPS_Click reads the crane coordinates from oGrua and receiver data from
' oEquipo/oEquipo2, appends one comma-separated line to the file in oProyecto.nomASC_puntosGPS,
' and adds the same point to alist4.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Programa GPS,GNSS, arduino, sonar"

    ' ************************************************************************
    ' ************************************************************************
    ' gestiones de GPS, gnss y arduino
    ' ************************************************************************
    ' ************************************************************************
    Private Sub Toolconectar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolconectar.Click
        Dim T As Integer
        ' The same button both connects and disconnects: ConectarEquipos False means the click
        ' connects, True means it disconnects. Other handlers rely on this toggle through
        ' PerformClick.
        If ConectarEquipos = False Then
            ' comprovar_clau fills Bo_ok. The values "NoBo" and "NoClau" mark the program as
            ' running in demo mode, and the window title gets a demo suffix.
            Call comprovar_clau(Bo_ok)
            If Bo_ok = "NoBo" Or Bo_ok = "NoClau" Then
                Me.Text = "Norleto Neptune Crane v" & oProyecto.PGMversion & " [DEMO]"
                ' In demo mode only simulation may connect. Without simulation the handler warns,
                ' keeps the GPS labels hidden and leaves ConectarEquipos False, so the next click
                ' tries to connect again.
                If oProyecto.Simulacion_Activada = False Then
                    MsgBox(frase36 & vbCrLf & frase37, MsgBoxStyle.Information, frase0)
                    ConectarEquipos = False
                    ToolStripLabel_GPS1.Visible = False
                    ToolStripLabel_GPS2.Visible = False
                    Exit Sub
                End If
            Else
                Me.Text = "Norleto Neptune Crane v" & oProyecto.PGMversion
            End If

            ' A missing GPS1 address or TCP port stops the connection unless simulation is on.
            ' Nothing has been changed yet, so there is nothing to undo.
            If (oProyecto.GPS1_IP = "" Or oProyecto.GPS1_PuertoTCP = "") And oProyecto.Simulacion_Activada = False Then
                Call mensaje("GPS1: " & frase6, "A", frase0, T)
                Exit Sub
            Else
                ToolStripLabel_GPS1.Text = "CONNECT"
                ToolStripLabel_GPS1.BackColor = Color.Orange
            End If
            ' This GPS2 check is not limited to pluma_salto mode, so an empty GPS2 address or port
            ' also stops the connection in the other crane modes when simulation is off.
            If (oProyecto.GPS2_IP = "" Or oProyecto.GPS2_PuertoTCP = "") And oProyecto.Simulacion_Activada = False Then
                Call mensaje("GPS2: " & frase6, "A", frase0, T)
                Exit Sub
            Else
                ' The second receiver's label only appears in pluma_salto mode, the only mode in
                ' this code that uses oEquipo2.
                If oProyecto.grua_Modalidad = enumCraneMode.pluma_salto Then
                    ToolStripLabel_GPS2.Text = "CONNECT"
                    ToolStripLabel_GPS2.BackColor = Color.Orange
                End If
            End If
            ToolStripLabel_GPS1.Visible = True
            If oProyecto.grua_Modalidad = enumCraneMode.pluma_salto Then
                ToolStripLabel_GPS2.Visible = True
            End If

            ' The flag is set before any connection attempt. A receiver that then fails to connect
            ' still leaves the handler in the connected state, and the next click runs the
            ' disconnect branch.
            ConectarEquipos = True

            ' DoEvents lets the orange CONNECT labels repaint before the slower connection work
            ' starts.
            Application.DoEvents()
            ' Simulation never calls Conectar. It only writes "Conectado" into EstadoConnexion and
            ' fills the receiver settings, so other code that checks that text treats the
            ' receivers as connected.
            If oProyecto.Simulacion_Activada = True Then
                ToolStripLabel_GPS1.Visible = True
                oEquipo.EstadoConnexion = "Conectado"
                ssEstadoGPS1 = Trim(frase9)
                oEquipo.nombreSensor = "GPS1"
                oEquipo.tipoSensor = "GPS"
                oEquipo.IP = oProyecto.GPS1_IP
                ' CStr(CInt(...)) normalises the port text, for example "05017" becomes 5017 and
                ' then "5017". Text that is not numeric throws here, and this simulation branch
                ' has no Try around it.
                oEquipo.Puerto = CStr(CInt(oProyecto.GPS1_PuertoTCP))
                oEquipo.ComPort = oProyecto.GPS1_PuertoSerie
                oEquipo.Baudrate = oProyecto.GPS1_Baudios
                oEquipo.TipoComunicacion = CInt(oProyecto.GPS1_tipoConexion)
                If oProyecto.grua_Modalidad = enumCraneMode.pluma_salto Then
                    ToolStripLabel_GPS2.Visible = True
                    oEquipo2.EstadoConnexion = "Conectado"
                    ssEstadoGPS2 = Trim(frase9)
                    oEquipo2.nombreSensor = "GPS2"
                    oEquipo2.tipoSensor = "GPS"
                    oEquipo2.IP = oProyecto.GPS2_IP
                    oEquipo2.Puerto = CStr(CInt(oProyecto.GPS2_PuertoTCP))
                    oEquipo2.ComPort = oProyecto.GPS1_PuertoSerie
                    oEquipo2.Baudrate = oProyecto.GPS1_Baudios
                    oEquipo2.TipoComunicacion = CInt(oProyecto.GPS2_tipoConexion)
                End If
                Application.DoEvents()
                ' Timer1 runs only while connected. The disconnect branch stops it.
                Timer1.Enabled = True

                ' The configuration buttons are disabled while connected so the settings used to
                ' build the receivers cannot change under a live link. The GPS actions are enabled
                ' instead.
                ToolconfigComunicaciones.Enabled = False
                ToolconfigArchivos.Enabled = False
                ToolconfigGraficos.Enabled = False
                ToolconfigGrua.Enabled = False
                ToolconfigBloque.Enabled = False
                ToolconfigReplanteo.Enabled = False

                ToolconfigGeodesia.Enabled = False
                Toolconectar.Image = My.Resources.connectar_2
                ToolcentradoGPS.Enabled = True
                ToolguardarpuntoGPS.Enabled = True
                ToolReplanteo.Enabled = True
                labEstado.Text = frase11
                tlp3_valConexion.Text = ssEstadoGPS1 & "  "
            Else
                ' Real connection branch: it enables the same timer and toolbar state as
                ' simulation, then opens each receiver inside its own Try.
                Timer1.Enabled = True

                ToolconfigComunicaciones.Enabled = False
                ToolconfigArchivos.Enabled = False
                ToolconfigGraficos.Enabled = False
                ToolconfigGrua.Enabled = False
                ToolconfigBloque.Enabled = False
                ToolconfigGeodesia.Enabled = False
                Toolconectar.Image = My.Resources.connectar_2
                ToolcentradoGPS.Enabled = True
                ToolguardarpuntoGPS.Enabled = True
                ToolReplanteo.Enabled = True

                ' Any exception while filling or connecting GPS1, including a non-numeric port in
                ' CInt, is caught and only shows a red ERROR label. The handler then goes on to
                ' GPS2.
                Try
                    ToolStripLabel_GPS1.Visible = True
                    oEquipo.nombreSensor = "GPS1"
                    oEquipo.tipoSensor = "GPS"
                    oEquipo.IP = oProyecto.GPS1_IP
                    oEquipo.Puerto = CStr(CInt(oProyecto.GPS1_PuertoTCP))
                    oEquipo.ComPort = oProyecto.GPS1_PuertoSerie
                    oEquipo.Baudrate = oProyecto.GPS1_Baudios
                    oEquipo.TipoComunicacion = CInt(oProyecto.GPS1_tipoConexion)

                    ' The "connecting" status text is set and DoEvents is called first, so the
                    ' status bar shows it while Conectar blocks.
                    labEstado.Text = frase12
                    Application.DoEvents()
                    ' Conectar returns False on failure without throwing. That case also turns
                    ' Label_EstadoConexion red, which the exception path does not do.
                    If oEquipo.Conectar = True Then
                        labEstado.Text = frase11
                        tlp3_valConexion.Text = ssEstadoGPS1 & "  "
                    Else
                        ToolStripLabel_GPS1.Text = "ERROR"
                        ToolStripLabel_GPS1.BackColor = Color.Red
                        Label_EstadoConexion.Text = frase10
                        Label_EstadoConexion.BackColor = Color.Red
                        tlp3_valConexion.Text = ssEstadoGPS1 & "  "
                    End If
                Catch ex As Exception
                    ToolStripLabel_GPS1.Text = "ERROR"
                    ToolStripLabel_GPS1.BackColor = Color.Red
                End Try
                Application.DoEvents()
                ' The second receiver is only configured and connected in pluma_salto mode. Its
                ' failure is reported the same way but does not undo the GPS1 connection.
                If oProyecto.grua_Modalidad = enumCraneMode.pluma_salto Then
                    Try
                        ToolStripLabel_GPS2.Visible = True
                        oEquipo2.nombreSensor = "GPS2"
                        oEquipo2.tipoSensor = "GPS"
                        oEquipo2.IP = oProyecto.GPS2_IP
                        oEquipo2.Puerto = CStr(CInt(oProyecto.GPS2_PuertoTCP))
                        oEquipo2.ComPort = oProyecto.GPS2_PuertoSerie
                        oEquipo2.Baudrate = oProyecto.GPS2_Baudios
                        oEquipo2.TipoComunicacion = CInt(oProyecto.GPS2_tipoConexion)

                        Application.DoEvents()
                        If oEquipo2.Conectar = True Then
                            tlp4_valConexion.Text = ssEstadoGPS2 & "  "
                        Else
                            ToolStripLabel_GPS2.Text = "ERROR"
                            ToolStripLabel_GPS2.BackColor = Color.Red
                            tlp4_valConexion.Text = ssEstadoGPS2 & "  "
                        End If
                    Catch ex As Exception
                        ToolStripLabel_GPS2.Text = "ERROR"
                        ToolStripLabel_GPS2.BackColor = Color.Red
                    End Try
                End If

                Application.DoEvents()
            End If
        Else

            ' Disconnect branch: the flag is cleared and the timer stopped first. Then the
            ' configuration buttons are enabled again and the GPS actions disabled, the reverse of
            ' the connect branches.
            ConectarEquipos = False
            Timer1.Enabled = False
            ToolStripLabel_GPS1.Visible = False
            ToolStripLabel_GPS2.Visible = False
            ToolconfigComunicaciones.Enabled = True
            ToolconfigArchivos.Enabled = True
            ToolconfigGraficos.Enabled = True
            ToolconfigGrua.Enabled = True
            ToolconfigBloque.Enabled = True

            ToolconfigReplanteo.Enabled = True

            ToolconfigGeodesia.Enabled = True

            ToolcentradoGPS.Enabled = False
            ToolguardarpuntoGPS.Enabled = False
            ToolReplanteo.Enabled = False
            ' An active stake-out (replanteo) is cancelled because it needs live positions. The
            ' same reset block is also run after a point is saved in ToolguardarpuntoGPS_Click.
            If oProyecto.puntosReplanteo__replanteando = True Then
                oProyecto.puntosReplanteo__replanteando = False
                oProyecto.puntosReplanteo_puntoCapturado = False
                ToolReplanteo.Image = My.Resources.replanteo_4
                oMoviles.OrientaReplanteoactivo = False
                Call distribucion_ventanas()
                ToolVentaIz.Enabled = False
                ToolVentaCen.Enabled = False
                ToolVentaDe.Enabled = False
                accionmom = enumAccion.ninguna
                ToolProceso1.Text = ""
            End If
            Toolconectar.Image = My.Resources.desconnectar_OEM
            ' Turning off GPSactivo before dibujar_Moviles makes the redraw happen without the
            ' live GPS state.
            oMoviles.GPSactivo = False
            oMoviles.OrientaReplanteoactivo = False

            oMoviles.dibujar_Moviles()

            reduccionInforma.BackColor = Color.Gainsboro
            botonTLP1gps1.BackColor = Color.Gainsboro
            tlp3valGPS1.BackColor = Color.Gainsboro
            TableLayout3.BackColor = Color.WhiteSmoke
            botonTLP1gps2.BackColor = Color.Gainsboro
            tlp4valGPS2.BackColor = Color.Gainsboro
            TableLayout4.BackColor = Color.WhiteSmoke
            ' "--" placeholders replace every coordinate, satellite and status value, so no stale
            ' reading stays on screen after the link is dropped.
            tlp2valX.Text = "--  "
            tlp2valY.Text = "--  "

            tlp3_valEthSerie.Text = "--  "
            tlp3_valConexion.Text = "--  "
            tlp3_valSat.Text = "--  "
            tlp3_valEstado.Text = "--  "
            tlp3_valX.Text = "--  "
            tlp3_valY.Text = "--  "
            tlp3_valElev.Text = "--  "
            tlp4_valEthSerie.Text = "--  "
            tlp4_valConexion.Text = "--  "
            tlp4_valSat.Text = "--  "
            tlp4_valEstado.Text = "--  "
            tlp4_valX.Text = "--  "
            tlp4_valY.Text = "--  "
            tlp4_valElev.Text = "--  "
            ' In simulation there is no real link to close, so only the status text is set to
            ' disconnected and the handler returns before Desconectar.
            If oProyecto.Simulacion_Activada = True Then
                oEquipo.EstadoConnexion = "Desconectado"
                ssEstadoGPS1 = Trim(frase10)
                oEquipo2.EstadoConnexion = "Desconectado"
                ssEstadoGPS2 = Trim(frase10)
                Exit Sub
            End If

            ' Both receivers are closed in one Try. An exception from the first Desconectar skips
            ' the second and is reported with its message.
            Try
                oEquipo.Desconectar()
                oEquipo2.Desconectar()
            Catch ex As Exception
                Dim texto As String = frase8 & "  " & ex.Message
                Call mensaje(texto, "A", frase0, T)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Saves the current crane position and receiver data as a new GPS point. The point goes both
    ''' to the point file and to the in-memory list alist4, and its number is one more than the
    ''' list's current count.
    ''' </summary>
    Private Sub ToolguardarpuntoGPS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolguardarpuntoGPS.Click

        Dim fich As Integer
        Dim coorx As Double
        Dim coory As Double

        Dim registro As regispuntosGPS = New regispuntosGPS

        Dim strarchivo As String

        Dim konta As String
        Dim contagrua As Integer = oProyecto.grua_Modalidad
        Dim RepPunNpunto As String = oProyecto.puntosReplanteo_NPunto
        Dim RepPunDX As Double = oProyecto.puntosreplanteo_difX
        Dim RepPunDY As Double = oProyecto.puntosreplanteo_difY
        Dim RepPundist As Double = oProyecto.puntosreplanteo_distancia
        Dim nosenecesita As String = ""
        Dim fecha As String
        Dim hora As String
        Dim Sgps1 As String
        Dim Sgps2 As String
        Dim NsatGps1 As String
        Dim NsatGps2 As String
        Dim LatGps1 As String
        Dim LongGps1 As String
        Dim ElevGps1 As String
        Dim LatGps2 As String
        Dim LongGps2 As String
        Dim ElevGps2 As String
        Dim eslonguitudbloque As String
        Dim esanchuradbloque As String
        Dim sacarbloque As String
        Dim orientaciondbloque As String
        Dim colorbloque As String
        Dim replan As String
        Dim nom_rep As String
        Dim strrepDX As String
        Dim strrepDY As String
        Dim strrepdist As String
        Dim xstr As String
        Dim ystr As String
        Dim zstr As String
        Dim lista() As String
        Dim bms As Integer

        ' Nothing happens unless the first receiver reports a state above Desconectado. The button
        ' is only enabled while connected.
        If oEquipo.Estado > cEquipo.e_estados.Desconectado Then
            ' With no point file chosen yet, the user is asked whether to choose one. Answering No
            ' abandons the save.
            If Trim(oProyecto.nomASC_puntosGPS) = "" And Trim(oProyecto.ultimoFich_puntosGPS) = "" Then
                Call mensaje(frase26, "SN", frase0, bms)
                If bms = MsgBoxResult.No Then
                    Exit Sub
                End If
                If bms = MsgBoxResult.Yes Then
                    ' This PerformClick runs while connected, so it disconnects the receivers
                    ' before the file dialog opens. They are reconnected later, either at the
                    ' "Desconectado" check below or by the PerformClick on cancel.
                    Toolconectar.PerformClick()
                    oProyecto.nomASC_puntosGPS = ""
                    ' CheckFileExists is False so a new file name can be typed. A file that does
                    ' not exist yet is then created by the append open below.
                    dialogoascGPS.CheckFileExists = False
                    dialogoascGPS.FileName = ""
                    dialogoascGPS.InitialDirectory = oProyecto.ruta_puntosGPS
                    dialogoascGPS.Filter = frase27 & "(.gps)|*.gps|" & frase16 & "(*.*)|*.*"
                    If dialogoascGPS.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        oProyecto.nomASC_puntosGPS = dialogoascGPS.FileName
                        ' halla_path stores the chosen file's folder in ruta_puntosGPS, so the
                        ' next dialog starts there.
                        Call halla_path(dialogoascGPS.FileName, oProyecto.ruta_puntosGPS)
                        alist4.Clear()
                        If System.IO.File.Exists(oProyecto.nomASC_puntosGPS) = False Then
                            ToolProceso1.Text = frase28
                            Application.DoEvents()
                        End If
                        If System.IO.File.Exists(oProyecto.nomASC_puntosGPS) = True Then
                            ToolProceso1.Text = frase29
                            Application.DoEvents()
                        End If
                        ' Any points already in the file are loaded into alist4 before the new one
                        ' is added, so numbering continues from the existing count. If
                        ' nosenecesita comes back non-empty, the min/max bounds and the saved
                        ' configuration are not updated.
                        Call cargar_GPS_puntos(oProyecto.nomASC_puntosGPS, alist4, nosenecesita)
                        If Not nosenecesita = "" Then
                            If nosenecesita = "inadecuado" Then
                                Call mensaje(frase38, "A", frase0, bms)
                            End If

                        Else
                            ' For a usable file, the point extents are recalculated, the points
                            ' layer is shown, and the file name is saved in the configuration so
                            ' later saves skip the dialog.
                            Call hallar_minmaxPuntosGPS(alist4, xminpuntosGPS, yminpuntosGPS, xmaxpuntosGPS, ymaxpuntosGPS)
                            puntosGPScargado = True
                            oProyecto.ultimoFich_puntosGPS = oProyecto.nomASC_puntosGPS
                            tlp5checkPuntsGPS.Enabled = True
                            oProyecto.puntosGPS_mostrarPuntos = "true"
                            tlp5checkPuntsGPS.Checked = True
                            oProyecto.GuardarConfiguracion(oProyecto.archivoini)
                        End If
                    Else
                        ' When the dialog is cancelled, this second click reconnects the link
                        ' dropped before the dialog, and the save is abandoned.
                        Toolconectar.PerformClick()

                        Exit Sub
                    End If
                End If
            End If

            fich = FreeFile()
            ' The file is opened in Append mode, so each save adds one line and never rewrites
            ' earlier points.
            FileOpen(fich, oProyecto.nomASC_puntosGPS, OpenMode.Append)
            ' This restores the link after the dialog path above. In simulation mode
            ' EstadoConnexion is also set to "Desconectado" by a disconnect.
            If oEquipo.EstadoConnexion = "Desconectado" Then
                Toolconectar.PerformClick()
            End If
            ' Plain pluma mode takes the GPS1 coordinates. pluma_planta and pluma_salto take the
            ' tracking coordinates. Any other mode leaves coorx and coory at 0.
            Select Case contagrua
                Case enumCraneMode.pluma
                    coorx = oGrua.coordenadaX_GPS1
                    coory = oGrua.coordenadaY_GPS1
                Case enumCraneMode.pluma_planta, enumCraneMode.pluma_salto
                    coorx = oGrua.coordenadaX_tracking
                    coory = oGrua.coordenadaY_tracking
            End Select

            ' A NaN or infinite X means no usable position. The open file is closed and the
            ' handler returns without writing a line or adding to alist4.
            If Double.IsNaN(coorx) Then
                FileClose(fich)
                Exit Sub
            End If
            If Double.IsNegativeInfinity(coorx) Then
                FileClose(fich)
                Exit Sub
            End If
            If Double.IsPositiveInfinity(coorx) Then
                FileClose(fich)
                Exit Sub
            End If

            ' With Option Strict Off, the text from Str is added to 1 as a number and stored back
            ' as text. For example, 4 points give " 4" + 1 = 5, so the new point is "5".
            konta = Str(alist4.Count) + 1

            ' Coordinates and elevation are written with three decimals, for example 431250.12345
            ' becomes "431250.123".
            xstr = Format(coorx, "0.000")
            ystr = Format(coory, "0.000")
            zstr = Format(oEquipo.UTM_CotaOrtometrica, "0.000")

            ' Assigning the date and time to String fields converts them using the current
            ' culture's formats. These same strings are stored in the record below.
            fecha = Date.Now.Date
            hora = TimeOfDay
            Sgps1 = Str(oEquipo.Estado)
            NsatGps1 = Trim(Str(oEquipo.Satelites))
            LatGps1 = Trim(oEquipo.Latitud_Str)
            LongGps1 = Trim(oEquipo.Longitud_Str)
            ElevGps1 = Trim(Str(oEquipo.GEO_CotaElipsoidal))

            ' The GPS2 fields stay empty in the file unless the crane is in pluma_salto mode. The
            ' field count of each line stays the same either way.
            Sgps2 = ""
            NsatGps2 = ""
            LatGps2 = ""
            LongGps2 = ""
            ElevGps2 = ""
            If contagrua = enumCraneMode.pluma_salto Then
                Sgps2 = Str(oEquipo2.Estado)
                NsatGps2 = Trim(Str(oEquipo2.Satelites))
                LatGps2 = Trim(oEquipo2.Latitud_Str)
                LongGps2 = Trim(oEquipo2.Longitud_Str)
                ElevGps2 = Trim(Str(oEquipo2.GEO_CotaElipsoidal))
            End If
            ' Block fields are only filled when puntosGPS_Bloque is "true". Block type 1 writes
            ' length and width. Any other type writes the radius in the length field and 0.000 for
            ' width.
            If oProyecto.puntosGPS_Bloque = "true" Then
                orientaciondbloque = Trim(Str(oProyecto.puntosGPS_blockOientagrados))
                colorbloque = Str(oProyecto.color_GPSBloque)
                sacarbloque = Trim(Str(oProyecto.puntosGPS_blockPresentacion))
                If oProyecto.puntosGPS_blockTipo = 1 Then
                    eslonguitudbloque = Format(oProyecto.puntosGPS_blocklargo, "0.000")
                    esanchuradbloque = Format(oProyecto.puntosGPS_blockancho, "0.000")
                Else
                    eslonguitudbloque = Format(oProyecto.puntosGPS_blockradio, "0.000")
                    esanchuradbloque = Format(0, "0.000")
                End If
            Else
                orientaciondbloque = Trim(Str(0))
                colorbloque = Str(0)
                eslonguitudbloque = Format(0, "0.000")
                esanchuradbloque = Format(0, "0.000")
                sacarbloque = Trim(Str(0))
            End If
            ' A point is marked "R" only when stake-out is active and a target point has been
            ' captured. Otherwise it is "P", and the target name and distances are left empty.
            If oProyecto.puntosReplanteo__replanteando = True And oProyecto.puntosReplanteo_puntoCapturado = True Then
                replan = "R"
            Else
                replan = "P"
            End If

            If replan = "R" Then
                nom_rep = RepPunNpunto
            Else
                nom_rep = ""
            End If
            If replan = "R" Then
                strrepdist = Format(RepPundist, "0.000")
            Else
                strrepdist = ""
            End If

            If replan = "R" Then
                strrepDX = Format(RepPunDX, "0.000")
            Else
                strrepDX = ""
            End If

            If replan = "R" Then
                strrepDY = Format(RepPunDY, "0.000")
            Else
                strrepDY = ""
            End If

            ToolProceso1.Text = frase30 & " " & konta
            ' Each numeric or text field is passed through rutpunto before the line is joined with
            ' commas.
            Call rutpunto(xstr)
            Call rutpunto(ystr)
            Call rutpunto(zstr)
            Call rutpunto(LatGps1)
            Call rutpunto(LongGps1)
            Call rutpunto(ElevGps1)
            Call rutpunto(LatGps2)
            Call rutpunto(LongGps2)
            Call rutpunto(ElevGps2)

            Call rutpunto(eslonguitudbloque)
            Call rutpunto(esanchuradbloque)
            Call rutpunto(orientaciondbloque)
            Call rutpunto(strrepdist)
            Call rutpunto(strrepDX)
            Call rutpunto(strrepDY)

            ' One line holds 26 comma-separated fields: number, X, Y, Z, date, time, five GPS1
            ' fields, five GPS2 fields, five block fields, type, target name, DX, DY and distance.
            ' It ends in CRLF.
            lista = {konta, ",", xstr, ",", ystr, ",", zstr, ",", fecha, ",", hora, ",", Sgps1, ",", NsatGps1, ",", LatGps1, ",", LongGps1, _
                     ",", ElevGps1, ",", Sgps2, ",", NsatGps2, ",", LatGps2, ",", LongGps2, ",", ElevGps2, _
                     ",", orientaciondbloque, ",", colorbloque, ",", eslonguitudbloque, ",", esanchuradbloque, ",", sacarbloque, ",", replan, ",", nom_rep, ",", strrepDX, _
                     ",", strrepDY, ",", strrepdist, vbCrLf}
            strarchivo = String.Concat(lista)
            Print(fich, strarchivo)
            FileClose(fich)


            ' The record keeps numeric values. Val turns the latitude, longitude and elevation
            ' text back into Double, and an empty GPS2 text gives 0.
            registro.npunto = Trim(konta)
            registro.coorx = coorx
            registro.coory = coory
            registro.coorz = oEquipo.UTM_CotaOrtometrica
            registro.fecha = fecha
            registro.hora = hora
            registro.estadoGPS1 = oEquipo.Estado
            registro.NsatelitesGPS1 = oEquipo.Satelites
            registro.LatGPS1 = Val(LatGps1)
            registro.LongGPS1 = Val(LongGps1)
            registro.ElevGPS1 = Val(ElevGps1)

            registro.estadoGPS2 = oEquipo2.Estado
            registro.NsatelitesGPS2 = oEquipo2.Satelites
            registro.LatGPS2 = Val(LatGps2)
            registro.LongGPS2 = Val(LongGps2)
            registro.ElevGPS2 = Val(ElevGps2)

            ' The in-memory record takes its block values straight from oProyecto instead of from
            ' the strings written to the file.
            If oProyecto.puntosGPS_Bloque = "true" Then
                If oProyecto.puntosGPS_blockTipo = 1 Then
                    registro.orientacion = oProyecto.puntosGPS_blockOientagrados
                    registro.colorBloque = oProyecto.color_GPSBloque
                    registro.largo = oProyecto.puntosGPS_blocklargo
                    registro.ancho = oProyecto.puntosGPS_blockancho
                    registro.presentacion = oProyecto.puntosGPS_blockPresentacion
                Else
                    registro.orientacion = 0
                    registro.colorBloque = oProyecto.color_GPSBloque
                    registro.largo = oProyecto.puntosGPS_blockradio
                    registro.ancho = 0
                    registro.presentacion = oProyecto.puntosGPS_blockPresentacion
                End If
            Else
                registro.orientacion = 0
                registro.colorBloque = 0
                registro.largo = 0
                registro.ancho = 0
                registro.presentacion = 0
            End If
            registro.tipo = replan
            registro.nomPuntReplan = oProyecto.puntosReplanteo_NPunto
            registro.difX = oProyecto.puntosreplanteo_difX
            registro.difY = oProyecto.puntosreplanteo_difY
            registro.distancia = oProyecto.puntosreplanteo_distancia
            ' Adding to alist4 after the write keeps the next point number, taken from
            ' alist4.Count, one past this one.
            alist4.Add(registro)

            ' Saving a point ends any active stake-out, using the same reset block as the
            ' disconnect branch.
            If oProyecto.puntosReplanteo__replanteando = True Then
                oProyecto.puntosReplanteo__replanteando = False
                oProyecto.puntosReplanteo_puntoCapturado = False
                ToolReplanteo.Image = My.Resources.replanteo_4
                oMoviles.OrientaReplanteoactivo = False
                Call distribucion_ventanas()
                ToolVentaIz.Enabled = False
                ToolVentaCen.Enabled = False
                ToolVentaDe.Enabled = False
                accionmom = enumAccion.ninguna
                ToolProceso1.Text = ""
            End If

            ' The background is redrawn with the GPS layer so the new point appears at once.
            Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, False, "GPS")
        End If
    End Sub

    ''' <summary>
    ''' Opens the communications settings as a modal dialog.
    ''' </summary>
    Private Sub ToolconfigComunicaciones_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolconfigComunicaciones.Click
        Dim FORMcomunicaciones As New Form_configComunicaciones

        ' The connect button stays disabled until the dialog closes. It is enabled again whatever
        ' the dialog result.
        Toolconectar.Enabled = False
        FORMcomunicaciones.ShowDialog()
        Toolconectar.Enabled = True

    End Sub
#End Region
End Class
