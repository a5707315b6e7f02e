''' <summary>
''' Lets the user edit the graphics settings held in the shared oProyecto object: background and
''' grid colours, grid mode, map orientation and two background layers. Load copies oProyecto into
''' the controls and snapshots the current view globals (xmin, ymin, escala, increx, increy) into
''' their *ant copies. Accept writes the controls back to oProyecto, saves it to
''' oProyecto.archivoini, mirrors the result into Form1's toolbar and rotation, and redraws through
''' dibuja_fondo. Cancel writes nothing, so every edit lives only in the controls until accept, and
''' yes/no settings are stored as the strings "true" and "false".
''' </summary>
Public Class Form_configGraficos

    Private Sub Form_configGraficos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The view is snapshotted before anything else so that accept can put these exact values
        ' back before it redraws, when escala is nonzero.
        xminant = xmin
        yminant = ymin
        escalaant = escala
        increxant = increx
        increyant = increy


        rut_cargarIdioma()


        ' The list is cleared first so that loading again never duplicates entries. The combo's
        ' Text is set later from the stored interval, which can be a value that is not in this
        ' list.
        ComboGridintervalo.Items.Clear()
        ComboGridintervalo.Items.Add("50")
        ComboGridintervalo.Items.Add("100")
        ComboGridintervalo.Items.Add("200")
        ComboGridintervalo.Items.Add("400")
        ComboGridintervalo.Items.Add("500")
        ComboGridintervalo.Items.Add("1000")
        ComboGridintervalo.Items.Add("2000")


        ' Colours are kept in oProyecto as ARGB integers and turned back into Color here. ToArgb
        ' on accept reverses this.
        colfondo.BackColor = System.Drawing.Color.FromArgb(oProyecto.color_fondo)
        colrejilla.BackColor = System.Drawing.Color.FromArgb(oProyecto.color_rejilla)
        ' Only the exact string "true" checks the box, and any other stored value unchecks it.
        If oProyecto.grid_mostrar = "true" Then
            CheckGrid.Checked = True
        Else
            CheckGrid.Checked = False
        End If

        ' "true" selects the fixed-number-of-lines mode and anything else selects interval mode.
        If oProyecto.grid_modo = "true" Then
            nfijo.Checked = True
        Else
            intervalo.Checked = True
        End If
        ' Str puts a leading space before non-negative numbers, so 10 shows as " 10". The combo
        ' text is trimmed but this box is not, and Val on accept skips the space anyway.
        numfijo.Text = Str(oProyecto.grid_lineasfijas)
        ComboGridintervalo.Text = Trim(Str(oProyecto.grid_lineasintervalo))

        ' An orientacion_opcion of 0 selects the fixed orientation, and any other value selects
        ' opcionOrientaGrua.
        If Val(oProyecto.orientacion_opcion) = 0 Then
            opcionOrientaFija.Checked = True
        Else
            opcionOrientaGrua.Checked = True
        End If
        ' Three decimals are always shown, so 45 appears as "45.000".
        gradosgirofijo.Text = Format(oProyecto.orientacion_valorfijo, "0.000")

        If oProyecto.fondo1_mostrar = "true" Then
            CheckFondo1.Checked = True
        Else
            CheckFondo1.Checked = False
        End If
        ' TrackBar.Value throws ArgumentOutOfRangeException if the stored visibility is outside
        ' the bar's Minimum..Maximum.
        TrackBarVisibilidad1.Value = oProyecto.fondo_visibilidad1
        If oProyecto.fondo_vertexto1 = "true" Then
            CheckVerTextoFondo1.Checked = True
        Else
            CheckVerTextoFondo1.Checked = False
        End If
        If oProyecto.fondo_modocolor1 = "true" Then
            colortrazofondoorigen1.Checked = True
        Else
            colortrazofondofijo1.Checked = True
        End If
        coltrazofijo1.BackColor = System.Drawing.Color.FromArgb(oProyecto.color_trazofijo1)


        If oProyecto.fondo2_mostrar = "true" Then
            CheckFondo2.Checked = True
        Else
            CheckFondo2.Checked = False
        End If
        TrackBarVisibilidad2.Value = oProyecto.fondo_visibilidad2
        If oProyecto.fondo_vertexto2 = "true" Then
            CheckVerTextoFondo2.Checked = True
        Else
            CheckVerTextoFondo2.Checked = False
        End If
        If oProyecto.fondo_modocolor2 = "true" Then
            colortrazofondoorigen2.Checked = True
        Else
            colortrazofondofijo2.Checked = True
        End If
        coltrazofijo2.BackColor = System.Drawing.Color.FromArgb(oProyecto.color_trazofijo2)


    End Sub

    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click
        ' These are new instances made here only to be passed to dibuja_fondo at the end of this
        ' handler.
        Dim oMoviles As New cMoviles
        Dim oPointTemps, oPointsNOrdenados As New cEquipo
        Dim rotacion As Single
        rotacion = 0

        oProyecto.color_fondo = colfondo.BackColor.ToArgb()
        oProyecto.color_rejilla = colrejilla.BackColor.ToArgb()
        If CheckGrid.Checked = True Then
            oProyecto.grid_mostrar = "true"
        Else
            oProyecto.grid_mostrar = "false"
        End If
        If nfijo.Checked = True Then
            oProyecto.grid_modo = "true"
        Else
            oProyecto.grid_modo = "false"
        End If
        ' Val returns 0 for text that does not start with a number, so a bad entry is stored as 0
        ' lines.
        oProyecto.grid_lineasfijas = Val(numfijo.Text)
        oProyecto.grid_lineasintervalo = Val(ComboGridintervalo.Text)

        rutpunto(gradosgirofijo.Text)
        If opcionOrientaFija.Checked Then
            oProyecto.orientacion_opcion = 0
            ' With a fixed orientation the increment is reset, so the rotation computed below is
            ' just orientacion_valorfijo.
            incrementgiro = 0
        Else
            oProyecto.orientacion_opcion = 1
        End If
        ' Val reads only up to the first character it cannot parse and uses "." as the decimal
        ' point, so "45,5" is stored as 45.
        oProyecto.orientacion_valorfijo = Val(gradosgirofijo.Text)

        If CheckFondo1.Checked = True Then
            oProyecto.fondo1_mostrar = "true"
        Else
            oProyecto.fondo1_mostrar = "false"
        End If
        oProyecto.fondo_visibilidad1 = Val(TrackBarVisibilidad1.Value)
        If CheckVerTextoFondo1.Checked = True Then
            oProyecto.fondo_vertexto1 = "true"
        Else
            oProyecto.fondo_vertexto1 = "false"
        End If
        If colortrazofondoorigen1.Checked = True Then
            oProyecto.fondo_modocolor1 = "true"
        Else
            oProyecto.fondo_modocolor1 = "false"
        End If
        oProyecto.color_trazofijo1 = coltrazofijo1.BackColor.ToArgb()

        If CheckFondo2.Checked = True Then
            oProyecto.fondo2_mostrar = "true"
        Else
            oProyecto.fondo2_mostrar = "false"
        End If
        oProyecto.fondo_visibilidad2 = Val(TrackBarVisibilidad2.Value)
        If CheckVerTextoFondo2.Checked = True Then
            oProyecto.fondo_vertexto2 = "true"
        Else
            oProyecto.fondo_vertexto2 = "false"
        End If
        If colortrazofondoorigen2.Checked = True Then
            oProyecto.fondo_modocolor2 = "true"
        Else
            oProyecto.fondo_modocolor2 = "false"
        End If
        oProyecto.color_trazofijo2 = coltrazofijo2.BackColor.ToArgb()
        ' Settings are persisted before Form1 is touched, so the file holds them even though the
        ' steps below only refresh the display.
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)


        ' Form1's toolbar checks are re-synced from oProyecto. That includes the replanteo, GPS
        ' and block flags, which this form never edits.
        If oProyecto.grid_mostrar = "true" Then
            Form1.tlp5checkGrid.Checked = True
        Else
            Form1.tlp5checkGrid.Checked = False
        End If
        If oProyecto.puntosReplanteo_mostrarPuntos = "true" Then
            Form1.tlp5checkPuntsReplanteo.Checked = True
        Else
            Form1.tlp5checkPuntsReplanteo.Checked = False
        End If
        If oProyecto.puntosGPS_mostrarPuntos = "true" Then
            Form1.tlp5checkPuntsGPS.Checked = True
        Else
            Form1.tlp5checkPuntsGPS.Checked = False
        End If
        If oProyecto.puntosGPS_mostrarBloques = "true" Then
            Form1.tlp5checkBloques.Checked = True
        Else
            Form1.tlp5checkBloques.Checked = False
        End If
        If oProyecto.fondo1_mostrar = "true" Then
            Form1.tlp5checkFondo1.Checked = True
        Else
            Form1.tlp5checkFondo1.Checked = False
        End If
        If oProyecto.fondo2_mostrar = "true" Then
            Form1.tlp5checkFondo2.Checked = True
        Else
            Form1.tlp5checkFondo2.Checked = False
        End If

        If oProyecto.orientacion_opcion = 0 Then
            rotacion = oProyecto.orientacion_valorfijo + incrementgiro
            If rotacion > 360 Then rotacion = rotacion - 360
            angulogiroRad = (-rotacion * Math.PI) / 180 'grados a radianes
            ' The Single is converted implicitly to text for the display box.
            Form1.Angrota.Text = rotacion
            Form1.ToolIncrementGiro.Enabled = True
            Form1.ToolIncrementGiro.Text = "0"
        End If
        If oProyecto.orientacion_opcion = 1 Then
            ' In the other orientation mode the manual increment tool is disabled and
            ' angulogiroRad is left unchanged.
            Form1.ToolIncrementGiro.Enabled = False
        End If

        ' An escala of 0 is treated as having no established view. zoom is set to 0, a full redraw
        ' computes a view, and that view is then snapshotted. Otherwise zoom is set to -1 and the
        ' view captured at load is restored before redrawing, so any change these globals went
        ' through in between is discarded.
        If escala = 0 Then
            zoom = 0
            dibuja_fondo(oMoviles, oPointTemps, oPointsNOrdenados, oGrua, True, "tot")
            xminant = xmin
            yminant = ymin
            escalaant = escala
            increxant = increx
            increyant = increy
        Else
            zoom = -1
            xmin = xminant
            ymin = yminant
            escala = escalaant
            increx = increxant
            increy = increyant
            dibuja_fondo(oMoviles, oPointTemps, oPointsNOrdenados, oGrua, True, "tot")
        End If

        ' The form is hidden before being closed, which is the same order Cancel uses.
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub Button_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click
        ' Nothing is written back, so oProyecto, the settings file and the view globals all stay
        ' as they were when the form opened.
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub colfondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colfondo.Click
        ' This only toggles between black and white, so any other stored background turns black on
        ' the first click. Like the other colours, it is written to oProyecto only on accept.
        If colfondo.BackColor.ToArgb() = Color.Black.ToArgb() Then
            Me.colfondo.BackColor = Color.White
        Else
            Me.colfondo.BackColor = Color.Black
        End If
    End Sub

    Private Sub colrejilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colrejilla.Click
        ' The dialog is seeded with the swatch's current colour, so cancelling the dialog keeps
        ' it. Only OK changes the swatch, and oProyecto still changes only on accept.
        ColorDialog1.Color = colrejilla.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colrejilla.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub coltrazofijo1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles coltrazofijo1.Click
        ' This follows the same pattern as the grid colour: the dialog is seeded from the swatch,
        ' and only OK changes it.
        ColorDialog1.Color = coltrazofijo1.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            coltrazofijo1.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub coltrazofijo2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles coltrazofijo2.Click
        ' This follows the same pattern for the second layer's fixed trace colour.
        ColorDialog1.Color = coltrazofijo2.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            coltrazofijo2.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' The grid sub-options are enabled only while the grid is shown. CheckedChanged fires only
    ''' when the value actually changes, so if Load sets Checked to the value it already had, this
    ''' does not run and the controls keep their designer Enabled state.
    ''' </summary>
    Private Sub CheckGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckGrid.CheckedChanged
        If CheckGrid.Checked = True Then
            nfijo.Enabled = True
            numfijo.Enabled = True
            intervalo.Enabled = True
            ComboGridintervalo.Enabled = True
        Else
            nfijo.Enabled = False
            numfijo.Enabled = False
            intervalo.Enabled = False
            ComboGridintervalo.Enabled = False
        End If
    End Sub

    Private Sub CheckFondo1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFondo1.CheckedChanged
        ' Turning layer 1 off disables all of its options and greys its label to DimGray. The same
        ' rule about firing only on change applies to its state at load.
        If CheckFondo1.Checked = True Then
            LabVisibilidad1.ForeColor = Color.Black
            TrackBarVisibilidad1.Enabled = True
            CheckVerTextoFondo1.Enabled = True
            colortrazofondoorigen1.Enabled = True
            colortrazofondofijo1.Enabled = True
            coltrazofijo1.Enabled = True
        Else
            LabVisibilidad1.ForeColor = Color.DimGray
            TrackBarVisibilidad1.Enabled = False
            CheckVerTextoFondo1.Enabled = False
            colortrazofondoorigen1.Enabled = False
            colortrazofondofijo1.Enabled = False
            coltrazofijo1.Enabled = False
        End If
    End Sub
    Private Sub CheckFondo2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFondo2.CheckedChanged
        ' This mirrors layer 1's handler for the second background layer.
        If CheckFondo2.Checked = True Then
            LabVisibilidad2.ForeColor = Color.Black
            TrackBarVisibilidad2.Enabled = True
            CheckVerTextoFondo2.Enabled = True
            colortrazofondoorigen2.Enabled = True
            colortrazofondofijo2.Enabled = True
            coltrazofijo2.Enabled = True
        Else
            LabVisibilidad2.ForeColor = Color.DimGray
            TrackBarVisibilidad2.Enabled = False
            CheckVerTextoFondo2.Enabled = False
            colortrazofondoorigen2.Enabled = False
            colortrazofondofijo2.Enabled = False
            coltrazofijo2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Every caption is looked up under section "cfgGraficos". The Visibilidad, Ver_texto,
    ''' Colores_originales and Color_fijo keys are shared by both layers, so each pair of controls
    ''' always shows the same text. Load calls this before filling in the values.
    ''' </summary>
    Private Sub rut_cargarIdioma()

        Me.Text = leeretiqueta("cfgGraficos", "me")
        grup1.Text = leeretiqueta("cfgGraficos", "grup1")
        lab1.Text = leeretiqueta("cfgGraficos", "lab1")
        lab2.Text = leeretiqueta("cfgGraficos", "lab2")
        CheckGrid.Text = leeretiqueta("cfgGraficos", "CheckGrid")
        nfijo.Text = leeretiqueta("cfgGraficos", "nfijo")
        intervalo.Text = leeretiqueta("cfgGraficos", "intervalo")
        grup2.Text = leeretiqueta("cfgGraficos", "grup2")
        opcionOrientaFija.Text = leeretiqueta("cfgGraficos", "opcionOrientaFija")
        opcionOrientaGrua.Text = leeretiqueta("cfgGraficos", "opcionOrientaGrua")
        CheckFondo1.Text = leeretiqueta("cfgGraficos", "CheckFondo1")
        LabVisibilidad1.Text = leeretiqueta("cfgGraficos", "Visibilidad")
        CheckVerTextoFondo1.Text = leeretiqueta("cfgGraficos", "Ver_texto")
        colortrazofondoorigen1.Text = leeretiqueta("cfgGraficos", "Colores_originales")
        colortrazofondofijo1.Text = leeretiqueta("cfgGraficos", "Color_fijo")
        CheckFondo2.Text = leeretiqueta("cfgGraficos", "CheckFondo2")
        LabVisibilidad2.Text = leeretiqueta("cfgGraficos", "Visibilidad")
        CheckVerTextoFondo2.Text = leeretiqueta("cfgGraficos", "Ver_texto")
        colortrazofondoorigen2.Text = leeretiqueta("cfgGraficos", "Colores_originales")
        colortrazofondofijo2.Text = leeretiqueta("cfgGraficos", "Color_fijo")

        Button_Aceptar.Text = leeretiqueta("cfgGraficos", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("cfgGraficos", "Cancelar")

    End Sub



End Class
