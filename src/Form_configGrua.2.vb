' Dialog that edits the crane geometry, GPS antenna and tracking offsets, colours and line widths
' held in oProyecto, and previews them with rut_dibuja_grua. On acceptance it writes them to both
' oProyecto and oGrua and saves the project's configuration file. Load copies the main view's
' extent and scale into the *ant variables before anything is drawn, and the accept handler uses
' those copies to redraw the main drawing afterwards. Values travel as text: Load formats them
' with three decimals, and Aceptar reads them back with Val.
Partial Public Class Form_configGrua
    Inherits System.Windows.Forms.Form

    Private Sub Form_configGrua_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Snapshot of the main view (origin, scale, grid steps) taken before the preview is drawn;
        ' Button_Aceptar_Click restores the view from it when escala is non-zero.
        xminant = xmin
        yminant = ymin
        escalaant = escala
        increXantdefini = increXdefini
        increYantdefini = increYdefini
        rut_cargarIdioma()
        Me.Height = 518
        Me.Width = 728
        grupUbicacionGrua.Height = 72
        grupUbicacionGrua.Width = 410

        ' The three reference points and the centre calculation button start disabled, and nothing
        ' in this class enables them again.
        txtXpunto1.Enabled = False
        txtYpunto1.Enabled = False
        txtXpunto2.Enabled = False
        txtYpunto2.Enabled = False
        txtXpunto3.Enabled = False
        txtYpunto3.Enabled = False
        Button_CalculaCentro.Enabled = False
        ' Combo index is modality minus one: index 0 is one GPS, index 2 is two GPS, and the
        ' middle entry's text is frase1.
        comboModalidad.Items.Clear()
        comboModalidad.Items.Add("1 GPS")
        comboModalidad.Items.Add(frase1)
        comboModalidad.Items.Add("2 GPS")

        ' These clamps are applied straight to oProyecto, so they stay in memory even if the
        ' dialog is cancelled. A width of 0 becomes 1 and a length of 3.2 becomes 5, but a
        ' negative width passes unchanged.
        If oProyecto.grua_anchura = 0 Then oProyecto.grua_anchura = 1
        If oProyecto.grua_longitud < 5 Then oProyecto.grua_longitud = 5
        ' A stored modality outside 1..3 leaves the combo with no selection, and Aceptar then
        ' keeps the old value because none of its three tests match.
        If oProyecto.grua_Modalidad = 1 Then comboModalidad.SelectedIndex = 0
        If oProyecto.grua_Modalidad = 2 Then comboModalidad.SelectedIndex = 1
        If oProyecto.grua_Modalidad = 3 Then comboModalidad.SelectedIndex = 2

        ' With three decimals an offset of 1.23456 shows as 1.235, and Aceptar reads back this
        ' rounded text rather than the stored value.
        txtDistFrontalGPS1.Text = Format(oProyecto.grua_distfrontalGPS1, "0.000")
        txtDistLateralGPS1.Text = Format(oProyecto.grua_distlateralGPS1, "0.000")
        txtDistFrontalGPS2.Text = Format(oProyecto.grua_distfrontalGPS2, "0.000")
        txtDistLateralGPS2.Text = Format(oProyecto.grua_distlateralGPS2, "0.000")
        txtDistFrontalTracking.Text = Format(oProyecto.grua_distfrontalTracking, "0.000")
        txtDistLateralTracking.Text = Format(oProyecto.grua_distlateralTracking, "0.000")
        txtAnchoGrua.Text = Format(oProyecto.grua_anchura, "0.000")
        txtLargoGrua.Text = Format(oProyecto.grua_longitud, "0.000")
        txtDistaSegur.Text = Format(oProyecto.grua_seguridad, "0.000")

        txtXpunto1.Text = Format(oProyecto.grua_Xpunto1, "0.000")
        txtYpunto1.Text = Format(oProyecto.grua_Ypunto1, "0.000")
        txtXpunto2.Text = Format(oProyecto.grua_Xpunto2, "0.000")
        txtYpunto2.Text = Format(oProyecto.grua_Ypunto2, "0.000")
        txtXpunto3.Text = Format(oProyecto.grua_Xpunto3, "0.000")
        txtYpunto3.Text = Format(oProyecto.grua_Ypunto3, "0.000")
        txtXcentroGrua.Text = Format(oProyecto.grua_Xcentro, "0.000")
        txtYcentroGrua.Text = Format(oProyecto.grua_Ycentro, "0.000")

        ' Colours are stored as ARGB integers; FromArgb rebuilds each one here, the inverse of the
        ' ToArgb calls in Aceptar.
        colGrua.BackColor = Color.FromArgb(CInt(oProyecto.color_Grua))
        colSeguridad.BackColor = Color.FromArgb(CInt(oProyecto.color_Seguridad))
        colTracking.BackColor = Color.FromArgb(CInt(oProyecto.color_Tracking))
        colGPS1.BackColor = Color.FromArgb(CInt(oProyecto.color_GPS1))
        colGPS2.BackColor = Color.FromArgb(CInt(oProyecto.color_GPS2))
        numericGrosorLineaGrua.Value = oProyecto.grosorlinea_Grua
        numericGrosorLineaSeguridad.Value = oProyecto.grosorlinea_Seguridad
        ' The flag is raised only after every control has been filled, just before the first
        ' preview is drawn.
        dibujogruaEnabled = True
        rut_dibuja_grua()

    End Sub
    ''' <summary>
    ''' Commits the dialog: passes every numeric box through rutpunto, copies the values to
    ''' oProyecto and oGrua, saves the configuration, resyncs Form1's layer check boxes and GPS
    ''' panel, then redraws the main view.
    ''' </summary>
    Private Sub Button_Aceptar_Click(sender As System.Object, e As System.EventArgs) Handles Button_Aceptar.Click
        Dim oMoviles As New cMoviles
        Dim oEje1, OEje2 As New cEquipo


        ' All seventeen numeric boxes go through rutpunto before any Val call below reads them.
        rutpunto(txtDistFrontalGPS1.Text)
        rutpunto(txtDistLateralGPS1.Text)
        rutpunto(txtDistFrontalGPS2.Text)
        rutpunto(txtDistLateralGPS2.Text)
        rutpunto(txtDistFrontalTracking.Text)
        rutpunto(txtDistLateralTracking.Text)

        rutpunto(txtAnchoGrua.Text)
        rutpunto(txtLargoGrua.Text)
        rutpunto(txtDistaSegur.Text)

        rutpunto(txtXcentroGrua.Text)
        rutpunto(txtYcentroGrua.Text)

        rutpunto(txtXpunto1.Text)
        rutpunto(txtYpunto1.Text)
        rutpunto(txtXpunto2.Text)
        rutpunto(txtYpunto2.Text)
        rutpunto(txtXpunto3.Text)
        rutpunto(txtYpunto3.Text)

        oProyecto.color_GPS1 = colGPS1.BackColor.ToArgb
        oProyecto.color_GPS2 = colGPS2.BackColor.ToArgb

        oProyecto.color_Grua = colGrua.BackColor.ToArgb
        oProyecto.grosorlinea_Grua = numericGrosorLineaGrua.Value
        oProyecto.color_Seguridad = colSeguridad.BackColor.ToArgb
        oProyecto.grosorlinea_Seguridad = numericGrosorLineaSeguridad.Value
        oProyecto.color_Tracking = colTracking.BackColor.ToArgb

        ' Inverse of the Load mapping: index n stores modality n+1. With no selection (-1)
        ' grua_Modalidad keeps its previous value.
        If comboModalidad.SelectedIndex = 0 Then oProyecto.grua_Modalidad = 1
        If comboModalidad.SelectedIndex = 1 Then oProyecto.grua_Modalidad = 2
        If comboModalidad.SelectedIndex = 2 Then oProyecto.grua_Modalidad = 3

        ' Val reads the leading number and ignores the rest, so text such as 2.5m gives 2.5 and an
        ' empty or non-numeric box gives 0. The width clamp from Load is not reapplied here.
        oProyecto.grua_distfrontalGPS1 = Val(txtDistFrontalGPS1.Text)
        oProyecto.grua_distlateralGPS1 = Val(txtDistLateralGPS1.Text)
        oProyecto.grua_distfrontalGPS2 = Val(txtDistFrontalGPS2.Text)
        oProyecto.grua_distlateralGPS2 = Val(txtDistLateralGPS2.Text)
        oProyecto.grua_distfrontalTracking = Val(txtDistFrontalTracking.Text)
        oProyecto.grua_distlateralTracking = Val(txtDistLateralTracking.Text)
        oProyecto.grua_anchura = Val(txtAnchoGrua.Text)
        oProyecto.grua_longitud = Val(txtLargoGrua.Text)
        oProyecto.grua_seguridad = Val(txtDistaSegur.Text)
        oProyecto.grua_Xcentro = Val(txtXcentroGrua.Text)
        oProyecto.grua_Ycentro = Val(txtYcentroGrua.Text)


        ' oGrua receives only the offsets and dimensions; the centre and the three points are kept
        ' only in oProyecto.
        oGrua.distfrontal_GPS1 = Val(txtDistFrontalGPS1.Text)
        oGrua.distlateral_GPS1 = Val(txtDistLateralGPS1.Text)
        oGrua.distfrontal_GPS2 = Val(txtDistFrontalGPS2.Text)
        oGrua.distlateral_GPS2 = Val(txtDistLateralGPS2.Text)
        oGrua.distfrontal_tracking = Val(txtDistFrontalTracking.Text)
        oGrua.distlateral_tracking = Val(txtDistLateralTracking.Text)

        oGrua.largo_Grua = Val(txtLargoGrua.Text)
        oGrua.ancho_Grua = Val(txtAnchoGrua.Text)
        oGrua.distseguridad_Grua = Val(txtDistaSegur.Text)

        ' The assistant's three points go to oProyecto, which the dialog and the .gps and .log
        ' headers read.
        oProyecto.grua_Xpunto1 = Val(txtXpunto1.Text)
        oProyecto.grua_Ypunto1 = Val(txtYpunto1.Text)
        oProyecto.grua_Xpunto2 = Val(txtXpunto2.Text)
        oProyecto.grua_Ypunto2 = Val(txtYpunto2.Text)
        oProyecto.grua_Xpunto3 = Val(txtXpunto3.Text)
        oProyecto.grua_Ypunto3 = Val(txtYpunto3.Text)

        ' Everything assigned above is written to the file at oProyecto.archivoini before Form1 is
        ' updated.
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)

        ' The flags are strings, and only a value equal to "true" checks the matching box; any
        ' other value unchecks it.
        If oProyecto.grid_mostrar = "true" Then Form1.tlp5checkGrid.Checked = True Else Form1.tlp5checkGrid.Checked = False
        If oProyecto.puntosReplanteo_mostrarPuntos = "true" Then Form1.tlp5checkPuntsReplanteo.Checked = True Else Form1.tlp5checkPuntsReplanteo.Checked = False
        If oProyecto.puntosGPS_mostrarPuntos = "true" Then Form1.tlp5checkPuntsGPS.Checked = True Else Form1.tlp5checkPuntsGPS.Checked = False
        If oProyecto.puntosGPS_mostrarBloques = "true" Then Form1.tlp5checkBloques.Checked = True Else Form1.tlp5checkBloques.Checked = False
        If oProyecto.fondo1_mostrar = "true" Then Form1.tlp5checkFondo1.Checked = True Else Form1.tlp5checkFondo1.Checked = False
        If oProyecto.fondo2_mostrar = "true" Then Form1.tlp5checkFondo2.Checked = True Else Form1.tlp5checkFondo2.Checked = False
        ' Rows 5 and 6 of Form1's main layout are shown at 24 and 154 pixels only in modality 3
        ' (two GPS units); the other modalities collapse both rows to zero height.
        If oProyecto.grua_Modalidad = 3 Then '2sistemas GPS en la grua
            Form1.TableLayout1.RowStyles(5).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(5).Height = 24
            Form1.TableLayout1.RowStyles(6).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(6).Height = 154
        Else
            Form1.TableLayout1.RowStyles(5).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(5).Height = 0
            Form1.TableLayout1.RowStyles(6).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(6).Height = 0
        End If
        Form1.ToolStripLabel_GPS1.Visible = False
        Form1.ToolStripLabel_GPS2.Visible = False



        ' When escala is 0, the code redraws at full extent with zoom 0, and the resulting view
        ' becomes the new snapshot. Otherwise it sets zoom to -1 and restores the view saved at
        ' Load before redrawing, so the main drawing keeps its extent and scale. Fresh cMoviles
        ' and cEquipo instances fill dibuja_fondo's first three arguments.
        If escala = 0 Then
            zoom = 0
            dibuja_fondo(oMoviles, oEje1, OEje2, oGrua, True, "tot")
            xminant = xmin
            yminant = ymin
            escalaant = escala
            increXantdefini = increXdefini
            increYantdefini = increYdefini
        Else
            zoom = -1
            xmin = xminant
            ymin = yminant
            escala = escalaant
            increXdefini = increXantdefini
            increYdefini = increYantdefini
            dibuja_fondo(oMoviles, oEje1, OEje2, oGrua, True, "tot")
        End If
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without saving the file or touching oGrua, but the Load clamps and any GPS colours
    ''' picked are already in oProyecto.
    ''' </summary>
    Private Sub Button_Cancelar_Click(sender As System.Object, e As System.EventArgs) Handles Button_Cancelar.Click
        Me.Hide()
        Me.Close()
    End Sub


    ''' <summary>
    ''' The preview is redrawn whether or not a colour was picked, and the crane colour reaches
    ''' oProyecto only through Aceptar.
    ''' </summary>
    Private Sub colGrua_Click(sender As System.Object, e As System.EventArgs) Handles colGrua.Click
        ColorDialog1.Color = colGrua.BackColor
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            colGrua.BackColor = ColorDialog1.Color
        End If
        rut_dibuja_grua()
    End Sub

    Private Sub colSeguridad_Click(sender As System.Object, e As System.EventArgs) Handles colSeguridad.Click
        ColorDialog1.Color = colSeguridad.BackColor
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            colSeguridad.BackColor = ColorDialog1.Color
        End If
        rut_dibuja_grua()
    End Sub

    Private Sub colTracking_Click(sender As System.Object, e As System.EventArgs) Handles colTracking.Click
        ColorDialog1.Color = colTracking.BackColor
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            colTracking.BackColor = ColorDialog1.Color
        End If
        rut_dibuja_grua()
    End Sub
    ''' <summary>
    ''' Unlike the other swatches, the GPS colours are written to oProyecto at once, so the change
    ''' remains in memory after a cancel, though it is not in the file until a save.
    ''' </summary>
    Private Sub colGPS1_Click(sender As System.Object, e As System.EventArgs) Handles colGPS1.Click
        ColorDialog1.Color = colGPS1.BackColor
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            colGPS1.BackColor = ColorDialog1.Color
            oProyecto.color_GPS1 = colGPS1.BackColor.ToArgb
        End If
        rut_dibuja_grua()
    End Sub

    ''' <summary>
    ''' Same as GPS1: the colour goes to oProyecto immediately, then the preview is redrawn.
    ''' </summary>
    Private Sub colGPS2_Click(sender As System.Object, e As System.EventArgs) Handles colGPS2.Click
        ColorDialog1.Color = colGPS2.BackColor
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            colGPS2.BackColor = ColorDialog1.Color
            oProyecto.color_GPS2 = colGPS2.BackColor.ToArgb
        End If
        rut_dibuja_grua()
    End Sub

End Class
