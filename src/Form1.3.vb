' Main window of the crane program: on load it builds the shared project, two equipment objects,
' log, movables and crane objects, reads the configuration, lays out the plan view, sets language,
' tables and visibility checks, then checks the licence and marks the title as demo when it fails.
' Zoom buttons, function keys and resizing all end in dibuja_fondo with the same shared objects,
' using the zoom field as a one-shot mode. NMEA sentences from either equipment object are
' time-stamped into the log, and closing saves the configuration only when licensed.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Codi generat pel Windows Form Designer "


#End Region
#Region " variables"

    'Se cargan los datos del formulario
    Private WithEvents oEquipo As cEquipo
    ''' <summary>
    ''' Both equipment objects raise Datos_NMEA_Recibidos into the same handler, so their raw
    ''' sentences share one log.
    ''' </summary>
    Private WithEvents oEquipo2 As cEquipo
#End Region

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim q As Integer
        ' An enabled Timer1 is taken as an active connection: Yes clicks Toolconectar before
        ' closing, No cancels the close and skips the save below.
        If Timer1.Enabled = True Then
            q = MsgBox(frase33, MsgBoxStyle.YesNo, frase0)
            If q = MsgBoxResult.Yes Then
                Me.Toolconectar.PerformClick()
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' The configuration is written back only when the licence check left Bo_ok as "Bo", so
        ' demo sessions do not persist their settings.
        If Bo_ok = "Bo" Then
            oProyecto.GuardarConfiguracion(oProyecto.archivoini)
        End If
        Me.Hide()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim base_datos As String = ""
        Dim nomDXF1 As String = ""
        Dim nomDXF2 As String = ""
        oProyecto = New cProyecto
        oEquipo = New cEquipo
        oEquipo2 = New cEquipo
        oLog = New cLog
        oMoviles = New cMoviles
        oGrua = New cGrua

        ' The configuration must be read before anything below uses oProyecto's colour, display
        ' flags or orientation.
        oProyecto.LeerConfiguracion(oProyecto.archivoini)
        Me.ventaplan.BackColor = Color.FromArgb(CInt(oProyecto.color_fondo))
        Application.DoEvents()

        '4 ventanas
        Me.ventaplan.Left = 170
        ' Plan view starts at x=170 and fills the rest of the form; with a form 1024 wide it gets
        ' 1024 - 18 - 170 = 836, and its height is the form height minus 138.
        Me.ventaplan.Width = Me.Width - 18 - Me.ventaplan.Left
        Me.ventaplan.Height = Me.Height - 68 - 70
        Me.ventaBrujulaAprox.Left = Me.ventaplan.Left + Me.ventaplan.Width
        ' Placed at the plan's right edge with zero width, the approach compass takes no space.
        Me.ventaBrujulaAprox.Width = 0  ' no es visible

        Application.DoEvents()

        'Versión
        oProyecto.PGMversion = My.Application.Info.Version.Major & "." & _
        My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & _
        My.Application.Info.Version.MinorRevision
        Me.Text = "Norleto Neptune Crane v" & oProyecto.PGMversion

        'Idioma
        Call cargar_listaIdiomas()
        Call rut_cargarIdioma()

        Call cargar_tabla() 'Funcion de carga de las caracteristicas de las grúas de la base de datos.
        Call cargar_tabla_elipsoides() ' Funcion de carga de las caracteristicas de los Elipsoides de la base de datos.

        'Los Checks de visibilidad
        If oProyecto.grid_mostrar = "true" Then
            Me.tlp5checkGrid.Checked = True
        Else
            Me.tlp5checkGrid.Checked = False
        End If
        If oProyecto.GPS_mostrar = "true" Then
            Me.tlp5checkGPS.Checked = True
        Else
            Me.tlp5checkGPS.Checked = False
        End If
        If oProyecto.puntosGPS_mostrarPuntos = "true" Then
            Me.tlp5checkPuntsGPS.Checked = True
        Else
            Me.tlp5checkPuntsGPS.Checked = False
        End If
        If oProyecto.puntosGPS_mostrarBloques = "true" Then
            Me.tlp5checkBloques.Checked = True
        Else
            Me.tlp5checkBloques.Checked = False
        End If
        If oProyecto.fondo1_mostrar = "true" Then
            Me.tlp5checkFondo1.Checked = True
        Else
            Me.tlp5checkFondo1.Checked = False
        End If
        If oProyecto.fondo2_mostrar = "true" Then
            Me.tlp5checkFondo2.Checked = True
        Else
            Me.tlp5checkFondo2.Checked = False
        End If

        If oProyecto.puntosReplanteo_mostrarPuntos = "true" Then
            Me.tlp5checkPuntsReplanteo.Checked = True
        Else
            Me.tlp5checkPuntsReplanteo.Checked = False
        End If
        'Cargamos el proyecto

        Me.ToolText1.Visible = False
        Me.ToolInfo1.Visible = False
        Me.ToolInfo1.Text = ""
        Me.ToolText2.Visible = False
        Me.ToolInfo2.Visible = False
        Me.ToolInfo2.Text = ""
        Me.ToolText3.Visible = False
        Me.ToolInfo3.Visible = False
        Me.ToolInfo3.Text = ""
        Me.ToolText4.Visible = False
        Me.ToolInfo4.Visible = False
        Me.ToolInfo4.Text = ""
        dinamicDist.Text = ""
        dinamicDist.Visible = False

        ' Stake-out state starts cleared so no replanteo or captured point carries over from a
        ' previous session.
        oProyecto.puntosReplanteo__replanteando = False
        oProyecto.puntosReplanteo_puntoCapturado = False

        oProyecto.CargarConfiguracion()
        ' halla_nombre fills the given variable with a name derived from the stored path, which
        ' then becomes the tooltip of the matching check.
        halla_nombre(oProyecto.nomASC_puntosGPS, base_datos)
        ToolTip1.SetToolTip(Me.tlp5checkPuntsGPS, base_datos)
        halla_nombre(oProyecto.nomDXF_1, nomDXF1)
        ToolTip1.SetToolTip(Me.tlp5checkFondo1, nomDXF1)
        halla_nombre(oProyecto.nomDXF_2, nomDXF2)
        ToolTip1.SetToolTip(Me.tlp5checkFondo2, nomDXF2)


        Me.ToolStripLabel_GPS1.Visible = False
        Me.ToolStripLabel_GPS2.Visible = False

        formulariocargado = True


        ' PARA MACHACAR LA CARGA DE Configuracion.ini:
        PuedeDibujaFondo = True
        If oProyecto.orientacion_opcion = 0 Then
            ' A fixed orientation in degrees becomes a negated angle in radians; 90 gives
            ' -(90·π)/180 ≈ -1.5708.
            angulogiroRad = -(oProyecto.orientacion_valorfijo * Math.PI) / 180.0
            Me.Angrota.Text = CStr(oProyecto.orientacion_valorfijo)
            Me.ToolIncrementGiro.Enabled = True
        End If

        Call distribucion_ventanas()

        Me.ToolVentaIz.Enabled = False
        Me.ToolVentaCen.Enabled = False
        Me.ToolVentaDe.Enabled = False


        'Comprobamos la licencia
        comprovar_clau(Bo_ok)

        ' On "NoBo" the licence information item is clicked and the key checked again; still
        ' failing shows frase34 and a [DEMO] title, while an initial "NoClau" goes straight to
        ' [DEMO] without a message.
        If Bo_ok = "NoBo" Then
            'Intentamos con Is_Prelicencia
            Me.InformaciónLicenciasToolStripMenuItem.PerformClick()
            comprovar_clau(Bo_ok)
            If Bo_ok = "NoBo" Or Bo_ok = "NoClau" Then
                mensaje(frase34, "A", frase0, 0)
                Me.Text = "Norleto Neptune Crane v" & oProyecto.PGMversion & " [DEMO]"
            End If
        ElseIf Bo_ok = "NoClau" Then
            Me.Text = "Norleto Neptune Crane v" & oProyecto.PGMversion & " [DEMO]"
        End If
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Me.Toolconectar.PerformClick()
        End If
        ' F4 saves a GPS point only while its button is enabled, so the key cannot bypass the
        ' disabled state.
        If e.KeyCode = Keys.F4 And Me.ToolguardarpuntoGPS.Enabled = True Then
            Me.ToolguardarpuntoGPS.PerformClick()
        End If
        If e.KeyCode = Keys.F5 Then
            Me.Toolzoommenos.PerformClick()
        End If
        If e.KeyCode = Keys.F6 Then
            Me.Toolzoommas.PerformClick()
        End If
        If e.KeyCode = Keys.F7 Then
            Me.Toolzoomtot.PerformClick()
        End If
        If e.KeyCode = Keys.F8 Then
            Me.ToolcentradoGPS.PerformClick()
        End If
    End Sub

    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call distribucion_ventanas()
        ' A resize lays the windows out again and redraws everything, using whatever zoom mode is
        ' currently stored.
        Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
    End Sub

    ' aviso de trama recibida
    Private Sub Datos_NMEA_Recibidos(ByVal sCadena As String) Handles oEquipo.Datos_NMEA_Recibidos, oEquipo2.Datos_NMEA_Recibidos
        ' Each raw sentence is logged with a type such as "14:05:09,RAWDATA," followed by the
        ' sentence itself.
        Dim sCadena_hora As String = Date.Now.ToString("HH:mm:ss")
        Dim oLogElement As cLogElement

        oLogElement = New cLogElement()
        oLogElement.Tipus = sCadena_hora & ",RAWDATA,"
        oLogElement.Cadena = sCadena
        Me.oLog.AddLogElement(oLogElement)

    End Sub

    Private Sub Toolzoommenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolzoommenos.Click
        ' Zoom out sets mode 2 for one redraw only; resetting to -1 afterwards keeps later
        ' redraws, such as on resize, from zooming again.
        zoom = 2
        Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
        zoom = -1
    End Sub

    Private Sub Toolzoommas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolzoommas.Click
        ' Zoom in uses mode 1 with the same one-shot reset to -1.
        zoom = 1
        Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
        zoom = -1
    End Sub

    Private Sub Toolzoomtot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolzoomtot.Click
        ' Zoom total also clears the current action and cursor; its mode 0 is left set after the
        ' redraw rather than reset to -1.
        accion = 0
        ventaplan.Cursor = Cursors.Default
        zoom = 0
        Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
    End Sub

    Private Sub Toolzoomventana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolzoomventana.Click
        ' Window zoom only arms mode 3 and action 1010 with a cross cursor; no redraw happens
        ' here.
        zoom = 3
        accionmom = 1010
        ventaplan.Cursor = Cursors.Cross
    End Sub

    Private Sub ToolcentradoGPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolcentradoGPS.Click
        ' Toggles GPS centring and swaps the button icon to show the new state.
        If centradoGPSactivo = False Then
            centradoGPSactivo = True
            Me.ToolcentradoGPS.Image = My.Resources.centrargps_2
        Else
            centradoGPSactivo = False
            Me.ToolcentradoGPS.Image = My.Resources.centrargps_OEM
        End If
    End Sub


End Class
