''' <summary>
''' This dialog sets the stake-out point display, the stake-out sources, the data shown and the
''' tolerance. On Aceptar it writes these to oProyecto and the project file.
''' </summary>
Public Class Form_configReplanteo

    ''' <summary>
    ''' Copies the current view (xmin, ymin, escala, increx, increy) into the matching *ant values
    ''' before anything else. Button_Aceptar_Click later puts the view back from these copies. The
    ''' rest of the handler only fills the controls from oProyecto and writes nothing back.
    ''' </summary>
    Private Sub Form_configReplanteo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '''''''''''''''''''''
        'pseudo undo zoom
        xminant = xmin
        yminant = ymin
        escalaant = escala
        increxant = increx
        increyant = increy
        '''''''''''''''''''''

        ' VISUALIZACION PUNTOS DE REPLANTEO

        If oProyecto.puntosReplanteo_modo = 1 Then opcionReplanteopunto.Checked = True
        ' Modes 1, 2 and 3 select the punto, cruz and aspa options. Any other stored value leaves
        ' the three radio buttons as they were set in the designer.
        If oProyecto.puntosReplanteo_modo = 2 Then opcionReplanteocruz.Checked = True
        If oProyecto.puntosReplanteo_modo = 3 Then opcionReplanteoaspa.Checked = True
        ' Flags are stored as the strings "true" and "false". Any other value loads as unchecked.
        If oProyecto.puntosReplanteo_vercota = "true" Then
            CheckvercotaReplanteo.Checked = True
        Else
            CheckvercotaReplanteo.Checked = False
        End If
        If oProyecto.puntosReplanteo_verNP = "true" Then
            CheckverNPReplanteo.Checked = True
        Else
            CheckverNPReplanteo.Checked = False
        End If
        If oProyecto.puntosReplanteo_verlineatracking = "true" Then
            CheckverLineaReplanteo.Checked = True
        Else
            CheckverLineaReplanteo.Checked = False
        End If
        'colores de los puntos
        colReplanteoCota.BackColor = Color.FromArgb(oProyecto.color_ReplanteoCota)
        ' The colours are stored as 32-bit ARGB integers, so the alpha comes from the top byte.
        ' For example, &HFFFF0000 shows as opaque red, while a stored value whose top byte is 0
        ' shows as fully transparent.
        colReplanteoNP.BackColor = Color.FromArgb(oProyecto.color_ReplanteoNP)
        colReplanteoLineaTracking.BackColor = Color.FromArgb(oProyecto.color_Replanteolineatracking)



        ' CHECKS : REPLANTEAR
        ' ===================
        If oProyecto.puntosReplanteo_ReplanPuntsGPS = "true" Then
            checkReplanGPS.Checked = True
        Else
            checkReplanGPS.Checked = False
        End If
        If oProyecto.puntosReplanteo_ReplanentidadesFondo = "true" Then
            checkReplanFondo.Checked = True
        Else
            checkReplanFondo.Checked = False
        End If


        ' CHECKS : VER DATOS
        ' ==================
        If oProyecto.puntosReplanteo_verdiferenciales = "true" Then
            checkVerDiferenciales.Checked = True
        Else
            checkVerDiferenciales.Checked = False
        End If
        If oProyecto.puntosReplanteo_verdistanciaacimut = "true" Then
            checkVerDistanciaAcimut.Checked = True
        Else
            checkVerDistanciaAcimut.Checked = False
        End If


        ' TEXTBOX : TOLERANCIA REPLANTEO
        ' =============================
        txtReplanTolerancia.Text = Format(oProyecto.puntosReplanteo_tolerancia, "0.000")
        ' The tolerance written just above has three decimals in the current culture's format. For
        ' example, 0.05 shows as 0.050, or as 0,050 where the culture uses a comma.
        If oProyecto.puntosReplanteo_vertolerancia = "true" Then
            checkVerCirculoTolerancia.Checked = True
        Else
            checkVerCirculoTolerancia.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' The three colour buttons share ColorDialog1, and a picked colour lives only in the button's
    ''' BackColor. It reaches oProyecto only when Aceptar copies it, so Cancelar throws picks away.
    ''' </summary>
    Private Sub colReplanteoCota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colReplanteoCota.Click

        ' The dialog opens on the current colour. If it is cancelled, the button keeps its colour.
        ColorDialog1.Color = colReplanteoCota.BackColor

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            colReplanteoCota.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as colReplanteoCota_Click, for the NP colour.
    ''' </summary>
    Private Sub colReplanteoNP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colReplanteoNP.Click

        ColorDialog1.Color = colReplanteoNP.BackColor

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            colReplanteoNP.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as colReplanteoCota_Click, for the tracking-line colour.
    ''' </summary>
    Private Sub colReplanteoLineaTracking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colReplanteoLineaTracking.Click

        ColorDialog1.Color = colReplanteoLineaTracking.BackColor

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            colReplanteoLineaTracking.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Copies every control into oProyecto, saves, re-syncs the main-window toggles and redraws.
    ''' </summary>
    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click

        '''''''''''''''''''''''''''''''''''''''''
        ' VARIABLES
        '''''''''''''''''''''''''''''''''''''''''
        Dim oMoviles As New cMoviles
        ' These are fresh instances. They are used only as arguments to the dibuja_fondo calls at
        ' the end of this handler.
        Dim oEquipoMovil1 As New cEquipo
        Dim oEquipoMovil2 As New cEquipo
        '''''''''''''''''''''''''''''''''''''''''

        '''''''''''''''''''''''''''''''''''''''''
        ' REGISTRO
        '''''''''''''''''''''''''''''''''''''''''

        ' puntos de replanteo
        ' ===================
        If opcionReplanteopunto.Checked Then oProyecto.puntosReplanteo_modo = 1
        ' If none of the three options is checked, puntosReplanteo_modo keeps the value it had
        ' before.
        If opcionReplanteocruz.Checked Then oProyecto.puntosReplanteo_modo = 2
        If opcionReplanteoaspa.Checked Then oProyecto.puntosReplanteo_modo = 3
        If CheckvercotaReplanteo.Checked = True Then
            oProyecto.puntosReplanteo_vercota = "true"
        Else
            oProyecto.puntosReplanteo_vercota = "false"
        End If
        If CheckverNPReplanteo.Checked = True Then
            oProyecto.puntosReplanteo_verNP = "true"
        Else
            oProyecto.puntosReplanteo_verNP = "false"
        End If
        If CheckverLineaReplanteo.Checked = True Then
            oProyecto.puntosReplanteo_verlineatracking = "true"
        Else
            oProyecto.puntosReplanteo_verlineatracking = "false"
        End If
        'colores de los puntos
        oProyecto.color_ReplanteoCota = colReplanteoCota.BackColor.ToArgb
        ' ToArgb keeps the alpha byte, the mirror of FromArgb in the Load handler. A colour that
        ' is not changed therefore round-trips to the same integer.
        oProyecto.color_ReplanteoNP = colReplanteoNP.BackColor.ToArgb
        oProyecto.color_Replanteolineatracking = colReplanteoLineaTracking.BackColor.ToArgb


        ' replantear
        ' ==========
        If checkReplanGPS.Checked = True Then
            ' Each flag is written back as the exact string "true" or "false", the same strings
            ' the Load handler tests for.
            oProyecto.puntosReplanteo_ReplanPuntsGPS = "true"
        Else
            oProyecto.puntosReplanteo_ReplanPuntsGPS = "false"
        End If
        If checkReplanFondo.Checked = True Then
            oProyecto.puntosReplanteo_ReplanentidadesFondo = "true"
        Else
            oProyecto.puntosReplanteo_ReplanentidadesFondo = "false"
        End If

        ' VER DATOS
        ' ===========
        If checkVerDiferenciales.Checked = True Then
            oProyecto.puntosReplanteo_verdiferenciales = "true"
        Else
            oProyecto.puntosReplanteo_verdiferenciales = "false"
        End If
        If checkVerDistanciaAcimut.Checked = True Then
            oProyecto.puntosReplanteo_verdistanciaacimut = "true"
        Else
            oProyecto.puntosReplanteo_verdistanciaacimut = "false"
        End If


        ' TEXT BOX : TOLERANCIAS REPLANTEO
        ' ================================
        rutpunto(txtReplanTolerancia.Text)
        ' Val reads only "." as the decimal point and stops at the first other character, so
        ' "0,050" gives 0 and an empty box gives 0.
        oProyecto.puntosReplanteo_tolerancia = Val(txtReplanTolerancia.Text)
        ' The tolerance value is stored above before this flag. Both are in oProyecto before
        ' GuardarConfiguracion writes the file.
        If checkVerCirculoTolerancia.Checked = True Then
            oProyecto.puntosReplanteo_vertolerancia = "true"
        Else
            oProyecto.puntosReplanteo_vertolerancia = "false"
        End If

        ' Guardar los cambios en el archivo INI
        ' =====================================
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)

        '''''''''''''''''''''''''''''''''''''''''
        ' CAMBIO EN PUNTOS REPLANTEO
        '''''''''''''''''''''''''''''''''''''''''
        If oProyecto.grid_mostrar = "true" Then
            ' None of these six toggles is edited by this dialog. They are copied from oProyecto
            ' so that the main window's checkboxes match the settings after the save.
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

        '''''''''''''''''''''''
        'pseudo unZoom
        If escala = 0 Then
            ' When escala is 0, the view is redrawn whole with zoom 0. The resulting view is then
            ' copied into the *ant values, so the next restore starts from it.
            zoom = 0
            dibuja_fondo(oMoviles, oEquipoMovil1, oEquipoMovil2, oGrua, True, "tot")

            xminant = xmin
            yminant = ymin
            escalaant = escala
            increxant = increx
            increyant = increy
        Else
            'zoom-
            zoom = -1
            ' Otherwise the view saved when the dialog loaded is put back with zoom -1 before the
            ' redraw. For example, if escala was 2.5 on load, it is 2.5 again when dibuja_fondo
            ' runs.
            xmin = xminant
            ymin = yminant
            escala = escalaant
            increx = increxant
            increy = increyant
            dibuja_fondo(oMoviles, oEquipoMovil1, oEquipoMovil2, oGrua, True, "tot")
        End If
        '''''''''''''''''''''''

        Me.Hide()
        ' Aceptar always ends with the redraw above done, so the main window already shows the new
        ' settings when the dialog goes away.
        Me.Close()

    End Sub

    Private Sub Button_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click

        ' Nothing is copied to oProyecto and nothing is saved. The project keeps its earlier
        ' settings and the view is not redrawn.
        Me.Hide()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Keys are checked one at a time, so a text such as 1.2.3, with several separators, can still
    ''' be typed. Char.IsNumber also accepts Unicode number characters that are not plain digits.
    ''' </summary>
    Private Sub txtReplanTolerancia_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReplanTolerancia.KeyPress

        ' Digits, "." and "," are let through because the box is filled with the current culture's
        ' separator on load. Control characters pass so Backspace and Ctrl shortcuts still work.
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Runs on MouseUp, after the click has placed the caret. This way the selection set here is
    ''' not undone by the click.
    ''' </summary>
    Private Sub txtReplanTolerancia_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtReplanTolerancia.MouseUp
        ' Selecting all on click lets a typed value replace the old one.
        txtReplanTolerancia.SelectAll()
    End Sub

End Class
