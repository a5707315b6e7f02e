''' <summary>
''' Loads the project's GPS point and block display settings from oProyecto into the form's
''' controls, lets the user edit them, and on Accept writes them back, saves the configuration file,
''' resyncs the main form's view checkboxes and redraws. Load must call rut_cargarIdioma before
''' filling the combos, because the combo items are the localized frase strings. The view globals
''' (xmin, ymin, escala, increx, increy) are copied into their "ant" counterparts on Load and
''' restored from them on Accept. Which fields are enabled is worked out both in Load and in the
''' change handlers, so the two must keep the same rules.
''' </summary>
Public Class Form_configBloque

    ''' <summary>
    ''' Localized phrases filled by rut_cargarIdioma; frase1 and frase2 become the first two
    ''' orientation items and frase3 and frase4 the two area items.
    ''' </summary>
    Dim frase0 As String
    Dim frase1 As String
    Dim frase2 As String
    Dim frase3 As String
    Dim frase4 As String

    '-------------------------------------------------------------
    Private Sub Form_configBloque_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Actualizar la escala
        xminant = xmin : yminant = ymin
        ' Together with the line above, this snapshots the current view so that Accept can restore
        ' the same view before redrawing when escala is nonzero.
        escalaant = escala : increxant = increx : increyant = increy
        ' Must run before the combos are filled, otherwise the frase fields are still Nothing when
        ' they are added as items.
        rut_cargarIdioma()
        comboOrientacion.Items.Clear()
        ' Item order fixes the mapping used by Load and Accept: index 0 is blockTipoOienta 1,
        ' index 1 is 2 (manual degrees), index 2 ("GPS") is 3.
        comboOrientacion.Items.Add(Trim(frase1))
        comboOrientacion.Items.Add(Trim(frase2))
        comboOrientacion.Items.Add("GPS")
        comboArea.Items.Clear()
        ' Index 0 corresponds to blockPresentacion 1 and index 1 to any other value, which Accept
        ' stores as 2.
        comboArea.Items.Add(Trim(frase3))
        comboArea.Items.Add(Trim(frase4))
        txtLargo.Text = oProyecto.puntosGPS_blocklargo
        txtAncho.Text = oProyecto.puntosGPS_blockancho
        txtRadio.Text = oProyecto.puntosGPS_blockradio
        txtOrientagrados.Text = oProyecto.puntosGPS_blockOientagrados
        If oProyecto.puntosGPS_blockPresentacion = 1 Then
            comboArea.SelectedIndex = 0
        Else
            comboArea.SelectedIndex = 1
        End If
        ' A stored value outside 1..3 leaves SelectedIndex at -1; Accept then matches none of its
        ' three branches, so blockTipoOienta keeps its old value while the degrees text is still
        ' saved.
        If oProyecto.puntosGPS_blockTipoOienta = 1 Then
            comboOrientacion.SelectedIndex = 0
        End If
        If oProyecto.puntosGPS_blockTipoOienta = 2 Then
            comboOrientacion.SelectedIndex = 1
        End If
        If oProyecto.puntosGPS_blockTipoOienta = 3 Then
            comboOrientacion.SelectedIndex = 2
        End If
        '
        If oProyecto.puntosGPS_blockTipo = 1 Then
            ' Only blockTipo 1 means block; every other value shows as cylinder, and Accept will
            ' then store 2.
            opcionBloque.Checked = True
        Else
            opcionCilindro.Checked = True
        End If
        '
        If oProyecto.puntosGPS_Bloque = "true" Then
            ' Flags are kept as the strings "true" and "false"; any other text, including a
            ' different casing, shows as unchecked and is saved back as "false".
            CheckActivarBloqueGPS.Checked = True
        Else
            CheckActivarBloqueGPS.Checked = False
        End If
        '
        If oProyecto.puntosGPS_modo = 1 Then
            ' For a modo outside 1..3 the radio buttons keep their designer state, and Accept
            ' leaves modo unchanged unless one of them is checked.
            opcionGPSpunto.Checked = True
        End If
        If oProyecto.puntosGPS_modo = 2 Then
            opcionGPScruz.Checked = True
        End If
        If oProyecto.puntosGPS_modo = 3 Then
            opcionGPSaspa.Checked = True
        End If
        '
        If oProyecto.puntosGPS_cota = "true" Then
            CheckvercotaGPS.Checked = True
        Else
            CheckvercotaGPS.Checked = False
        End If
        If oProyecto.puntosGPS_NP = "true" Then
            CheckverNPGPS.Checked = True
        Else
            CheckverNPGPS.Checked = False
        End If
        If oProyecto.puntosGPS_Data = "true" Then
            CheckverDataGPS.Checked = True
        Else
            CheckverDataGPS.Checked = False
        End If
        '
        ' Cargamos colores
        colGPSCota.BackColor = System.Drawing.Color.FromArgb(oProyecto.color_GPSCota)
        colGPSNP.BackColor = System.Drawing.Color.FromArgb(oProyecto.color_GPSNP)
        colGPSData.BackColor = System.Drawing.Color.FromArgb(oProyecto.color_GPSData)
        ' Colors are stored as ARGB integers; Accept writes them back with ToArgb, so alpha
        ' survives the round trip.
        colGPSbloque.BackColor = System.Drawing.Color.FromArgb(oProyecto.color_GPSBloque)
        ' Grosor línea bloque
        If oProyecto.grosorlinea_Bloque > 0 Then
            ' A stored width of 0 or less is shown as 1, so Accept will save 1 unless the user
            ' changes it.
            NumericGrosorlineaBloque.Value = oProyecto.grosorlinea_Bloque
        Else
            NumericGrosorlineaBloque.Value = 1
        End If
        ' The CheckedChanged handler only fires on a change, so if the loaded flag matches the
        ' designer default the groups would otherwise keep the wrong state.
        If CheckActivarBloqueGPS.Checked = True Then
            grup2.Enabled = True
            grup3.Enabled = True
            grup4.Enabled = True
        Else
            grup2.Enabled = False
            grup3.Enabled = False
            grup4.Enabled = False
        End If
        ' Only the manual orientation (index 1) lets the user type degrees; the other choices
        ' ignore or overwrite that value on Accept.
        If comboOrientacion.SelectedIndex = 1 Then
            lab3.Enabled = True
            txtOrientagrados.Enabled = True
        Else
            lab3.Enabled = False
            txtOrientagrados.Enabled = False
        End If
        ' The line width applies only to the first area presentation, matching
        ' comboArea_SelectedIndexChanged.
        If comboArea.SelectedIndex = 0 Then
            lab6.Enabled = True
            NumericGrosorlineaBloque.Enabled = True
        Else
            lab6.Enabled = False
            NumericGrosorlineaBloque.Enabled = False
        End If
    End Sub

    Private Sub Button_Cancelar_Click(sender As Object, e As System.EventArgs) Handles Button_Cancelar.Click
        ' Cancel changes nothing in oProyecto, because edits live only in the controls until
        ' Accept copies them.
        Me.Hide()
        Close()
    End Sub

    Private Sub Button_Aceptar_Click(sender As Object, e As System.EventArgs) Handles Button_Aceptar.Click
        ' These fresh objects are used only as arguments to dibuja_fondo below.
        Dim oMobil As New Neptune_Crane.cMoviles
        Dim ogruaver As New cEquipo
        Dim ocurvaver As New cEquipo
        Dim xblockLargo As Double
        Dim yblockAncho As Double
        Dim zBlockOrientacion As Double
        Dim xblockRadio As Double
        If opcionGPSpunto.Checked = True Then
            oProyecto.puntosGPS_modo = 1
        End If
        If opcionGPScruz.Checked = True Then
            oProyecto.puntosGPS_modo = 2
        End If
        If opcionGPSaspa.Checked = True Then
            oProyecto.puntosGPS_modo = 3
        End If
        If CheckvercotaGPS.Checked = True Then
            oProyecto.puntosGPS_cota = "true"
        Else
            oProyecto.puntosGPS_cota = "false"
        End If
        If CheckverNPGPS.Checked = True Then
            oProyecto.puntosGPS_NP = "true"
        Else
            oProyecto.puntosGPS_NP = "false"
        End If
        If CheckverDataGPS.Checked = True Then
            oProyecto.puntosGPS_Data = "true"
        Else
            oProyecto.puntosGPS_Data = "false"
        End If
        ' The block color is stored separately, after the orientation fields.
        oProyecto.color_GPSCota = colGPSCota.BackColor.ToArgb
        oProyecto.color_GPSNP = colGPSNP.BackColor.ToArgb
        oProyecto.color_GPSData = colGPSData.BackColor.ToArgb
        If opcionBloque.Checked = True Then
            oProyecto.puntosGPS_blockTipo = 1
        Else
            oProyecto.puntosGPS_blockTipo = 2
        End If
        If CheckActivarBloqueGPS.Checked = True Then
            oProyecto.puntosGPS_Bloque = "true"
        Else
            oProyecto.puntosGPS_Bloque = "false"
        End If
        '
        ' Rutinas
        '
        rutpunto(txtLargo.Text)
        rutpunto(txtAncho.Text)
        rutpunto(txtOrientagrados.Text)
        rutpunto(txtRadio.Text)
        '
        zBlockOrientacion = Val(txtOrientagrados.Text)
        ' Only one turn is removed: 370 becomes 10, but 725 becomes 365; 360 itself and negative
        ' angles are kept as typed.
        If zBlockOrientacion > 360 Then
            zBlockOrientacion = zBlockOrientacion - 360
        End If
        xblockLargo = Val(txtLargo.Text)
        yblockAncho = Val(txtAncho.Text)
        xblockRadio = Val(txtRadio.Text)
        '
        oProyecto.puntosGPS_blocklargo = xblockLargo
        oProyecto.puntosGPS_blockancho = yblockAncho
        oProyecto.puntosGPS_blockradio = xblockRadio
        oProyecto.puntosGPS_blockOientagrados = zBlockOrientacion
        '
        If comboOrientacion.SelectedIndex = 0 Then
            ' Index 0 overrides the degrees just saved with 0, index 1 keeps the typed value, and
            ' index 2 keeps the typed value even though its field was disabled.
            oProyecto.puntosGPS_blockTipoOienta = 1
            oProyecto.puntosGPS_blockOientagrados = 0
        End If
        If comboOrientacion.SelectedIndex = 1 Then
            oProyecto.puntosGPS_blockTipoOienta = 2
            oProyecto.puntosGPS_blockOientagrados = zBlockOrientacion
        End If
        If comboOrientacion.SelectedIndex = 2 Then
            oProyecto.puntosGPS_blockTipoOienta = 3
        End If
        If comboArea.SelectedIndex = 0 Then
            ' This is the reverse of the Load mapping: index 0 gives 1 and any other index,
            ' including -1, gives 2.
            oProyecto.puntosGPS_blockPresentacion = 1
        Else
            oProyecto.puntosGPS_blockPresentacion = 2
        End If
        '
        oProyecto.color_GPSBloque = colGPSbloque.BackColor.ToArgb
        oProyecto.grosorlinea_Bloque = NumericGrosorlineaBloque.Value
        ' Called only after every setting above has been assigned to oProyecto, so anything it
        ' persists from oProyecto includes this form's edits.
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)

        ' actualizar el ckeckbox 
        If oProyecto.grid_mostrar = "true" Then
            ' The main form's view checkboxes are refreshed from project flags that this form
            ' never edits; setting Checked here can raise their own change handlers on Form1.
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
        ' Volvemos a pintar lo que hubiese
        If escala = 0 Then
            ' escala 0 is treated as no view yet: draw with zoom 0, then snapshot the resulting
            ' view as the new "ant" values.
            zoom = 0 : dibuja_fondo(oMobil, ogruaver, ocurvaver, oGrua, True, "tot")
            xminant = xmin : yminant = ymin
            escalaant = escala : increxant = increx : increyant = increy
        Else
            ' With an existing view, the snapshot taken in Load is restored before drawing with
            ' zoom -1, so the redraw keeps the view the user had.
            zoom = -1
            xmin = xminant : ymin = yminant
            escala = escalaant : increx = increxant : increy = increyant
            dibuja_fondo(oMobil, ogruaver, ocurvaver, oGrua, True, "tot")
        End If
        ' Cerrar
        Me.Hide()
        Close()
    End Sub

    Private Sub CheckActivarBloqueGPS_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckActivarBloqueGPS.CheckedChanged
        ' Same rule as in Load; this covers changes the user makes while the form is open.
        If CheckActivarBloqueGPS.Checked = True Then
            grup2.Enabled = True
            grup3.Enabled = True
            grup4.Enabled = True
        Else
            grup2.Enabled = False
            grup3.Enabled = False
            grup4.Enabled = False
        End If
    End Sub

    Private Sub comboOrientacion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboOrientacion.SelectedIndexChanged
        If comboOrientacion.SelectedIndex = 1 Then
            lab3.Enabled = True
            txtOrientagrados.Enabled = True
        Else
            lab3.Enabled = False
            txtOrientagrados.Enabled = False
        End If
    End Sub

    Private Sub comboArea_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboArea.SelectedIndexChanged
        If comboArea.SelectedIndex = 0 Then
            lab6.Enabled = True
            NumericGrosorlineaBloque.Enabled = True
        Else
            lab6.Enabled = False
            NumericGrosorlineaBloque.Enabled = False
        End If
    End Sub

    Private Sub opcionBloque_CheckedChanged(sender As Object, e As System.EventArgs) Handles opcionBloque.CheckedChanged
        ' Exactly one set of dimensions is editable: largo and ancho for a block, radio for a
        ' cylinder. Accept still saves all three texts whichever shape is chosen.
        If opcionBloque.Checked = True Then
            lab1.Enabled = True
            txtLargo.Enabled = True
            lab7.Enabled = True
            txtAncho.Enabled = True
            lab8.Enabled = False
            txtRadio.Enabled = False
        Else
            lab1.Enabled = False
            txtLargo.Enabled = False
            lab7.Enabled = False
            txtAncho.Enabled = False
            lab8.Enabled = True
            txtRadio.Enabled = True
        End If
    End Sub

    Private Sub colGPSCota_Click(sender As Object, e As System.EventArgs) Handles colGPSCota.Click
        ' All four swatches share ColorDialog1; presetting its color means a cancelled dialog
        ' leaves the swatch as it was. The new color only reaches oProyecto on Accept.
        ColorDialog1.Color = colGPSCota.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colGPSCota.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colGPSNP_Click(sender As Object, e As System.EventArgs) Handles colGPSNP.Click
        ColorDialog1.Color = colGPSNP.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colGPSNP.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colGPSData_Click(sender As Object, e As System.EventArgs) Handles colGPSData.Click
        ColorDialog1.Color = colGPSData.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colGPSData.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colGPSbloque_Click(sender As Object, e As System.EventArgs) Handles colGPSbloque.Click
        ColorDialog1.Color = colGPSbloque.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colGPSbloque.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub rut_cargarIdioma()
        ' Cargar el idioma adecuado
        Me.Text = leeretiqueta("cfgBloques", "me")
        grup1.Text = leeretiqueta("cfgBloques", "grup1")
        opcionGPSpunto.Text = leeretiqueta("cfgBloques", "opcionGPSpunto")
        opcionGPScruz.Text = leeretiqueta("cfgBloques", "opcionGPScruz")
        opcionGPSaspa.Text = leeretiqueta("cfgBloques", "opcionGPSaspa")
        CheckvercotaGPS.Text = leeretiqueta("cfgBloques", "CheckvercotaGPS")
        CheckverNPGPS.Text = leeretiqueta("cfgBloques", "CheckverNPGPS")
        CheckverDataGPS.Text = leeretiqueta("cfgBloques", "CheckverDataGPS")
        CheckActivarBloqueGPS.Text = leeretiqueta("cfgBloques", "CheckActivarBloqueGPS")
        grup2.Text = leeretiqueta("cfgBloques", "grup2")
        opcionBloque.Text = leeretiqueta("cfgBloques", "opcionBloque")
        opcionCilindro.Text = leeretiqueta("cfgBloques", "opcionCilindro")
        lab1.Text = leeretiqueta("cfgBloques", "lab1")
        lab8.Text = leeretiqueta("cfgBloques", "lab8")
        grup3.Text = leeretiqueta("cfgBloques", "grup3")
        lab2.Text = leeretiqueta("cfgBloques", "lab2")
        lab3.Text = leeretiqueta("cfgBloques", "lab3")
        grup4.Text = leeretiqueta("cfgBloques", "grup4")
        lab4.Text = leeretiqueta("cfgBloques", "lab4")
        lab5.Text = leeretiqueta("cfgBloques", "lab5")
        lab6.Text = leeretiqueta("cfgBloques", "lab6")
        frase0 = leeretiqueta("cfgBloques", "frase0")
        frase1 = leeretiqueta("cfgBloques", "frase1")
        frase2 = leeretiqueta("cfgBloques", "frase2")
        frase3 = leeretiqueta("cfgBloques", "frase3")
        frase4 = leeretiqueta("cfgBloques", "frase4")
        Button_Aceptar.Text = leeretiqueta("cfgBloques", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("cfgBloques", "Cancelar")
    End Sub

End Class
