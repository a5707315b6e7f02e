' Manages the main window's left information panel and the plan drawing around it.
' reordenar_ventana switches between the full panel TableLayout1 and the narrow strip
' reduccionInforma, recorded in oProyecto.tablelayout1activado, then sizes the plan view and the
' compass view into the remaining space. The section buttons fold rows of the panel open or shut.
' The layer checkboxes store their state in oProyecto and redraw through dibuja_fondo. The rest
' builds the language menu from ini files, loads the interface texts and steps the plan rotation
' by quarter turns, sharing module-level state such as zoom, accion and the rotation angles.
Option Explicit On
Imports Neptune_Crane.Modul_variables

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Each call flips between the full panel and the collapsed strip, both placed at Left 1, Top
    ''' 68, and the plan view then starts to the right of whichever is visible. Sizing and redrawing
    ''' run only once formulariocargado is set, so a call made earlier only swaps the panels.
    ''' </summary>
    Private Sub reordenar_ventana()
        Dim botonera1Y As Integer = 388
        ' The three vertical offsets are all 68, so the panel, the plan view and the compass view
        ' share one top edge.
        Dim canvasY2 As Integer = 68
        Dim botonera1Y2 As Integer = 68
        Dim canvasY3 As Integer = 68

        If Not oProyecto.tablelayout1activado Then
            TableLayout1.Width = 168
            TableLayout1.Left = 1
            TableLayout1.Top = canvasY2
            TableLayout1.Visible = True
            reduccionInforma.Visible = False
            oProyecto.tablelayout1activado = True
        Else
            ' The strip copies the panel's height before the panel is hidden, so both cover the
            ' same vertical span.
            reduccionInforma.Height = Me.TableLayout1.Height
            reduccionInforma.Left = 1
            reduccionInforma.Top = canvasY2
            Me.TableLayout1.Visible = False
            reduccionInforma.Visible = True
            oProyecto.tablelayout1activado = False
        End If

        ' Read after the toggle above, so it reflects the state that was just chosen: 170 clears
        ' the 168-wide panel, and 23 clears the strip.
        If oProyecto.tablelayout1activado = True Then
            ventaplan.Left = 170
        Else
            ventaplan.Left = 23
        End If

        If formulariocargado Then
            If oProyecto.puntosReplanteo__replanteando Then
                ventaplan.Top = botonera1Y2
                ' Stake-out mode splits the free width in two. With a form width of 1200 and the
                ' panel shown, (1200 - 18 - 170) / 2 = 506, so the plan view spans 170 to 676 and
                ' the compass view starts at 676 with the same width. '/' yields a Double that is
                ' rounded into the Integer property.
                ventaplan.Width = (Me.Width - 18 - ventaplan.Left) / 2
                ' The 67 is kept free below the views. A form height of 800 gives 800 - 68 - 67 =
                ' 665.
                ventaplan.Height = Me.Height - botonera1Y2 - 67
                ventaBrujulaAprox.Top = canvasY3
                ventaBrujulaAprox.Left = ventaplan.Left + ventaplan.Width
                ventaBrujulaAprox.Width = (Me.Width - 18 - ventaplan.Left) / 2
                ventaBrujulaAprox.Height = Me.Height - canvasY3 - 67
            Else
                ventaplan.Top = botonera1Y2
                ' Outside stake-out mode the plan view takes the whole free width. The compass
                ' view keeps its position but gets width 0 instead of being hidden.
                ventaplan.Width = Me.Width - 18 - ventaplan.Left
                ventaplan.Height = Me.Height - botonera1Y2 - 67
                ventaBrujulaAprox.Top = canvasY3
                ventaBrujulaAprox.Left = ventaplan.Left + ventaplan.Width
                ventaBrujulaAprox.Width = 0
                ventaBrujulaAprox.Height = Me.Height - canvasY3 - 67
            End If
        End If


        If formulariocargado Then
            ' accion is cleared and zoom is set to 7 right before a full redraw. zoom is left at 7
            ' here.
            accion = 0
            zoom = 7
            dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
        End If

    End Sub


    ''' <summary>
    ''' Toggles the panel, then redraws with zoom 7 and afterwards sets zoom to -1, so later draws
    ''' do not keep the 7. Once the form is loaded, this click draws twice, once inside
    ''' reordenar_ventana and once here.
    ''' </summary>
    Private Sub botonTLP1info_Click(sender As Object, e As EventArgs) Handles botonTLP1info.Click
        reordenar_ventana()

        ' Panel grafico. dibuja planta
        zoom = 7
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
        zoom = -1
    End Sub

    ''' <summary>
    ''' Flips desPuntoTraking and opens or closes row 2 of the panel: height 0 hides the section and
    ''' 44 shows it. ImageIndex 3 marks closed and 4 marks open, the same pair that the other
    ''' section buttons use.
    ''' </summary>
    Private Sub botonTLP1traking_Click(sender As Object, e As EventArgs) Handles botonTLP1traking.Click
        If desPuntoTraking Then
            desPuntoTraking = False
            botonTLP1traking.ImageIndex = 3
            ' SizeType is set to Absolute on every toggle so that Height is taken as pixels,
            ' whatever style the row had before.
            TableLayout1.RowStyles(2).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(2).Height = 0
        Else
            desPuntoTraking = True
            botonTLP1traking.ImageIndex = 4
            TableLayout1.RowStyles(2).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(2).Height = 44
        End If
    End Sub
    ''' <summary>
    ''' Same toggle for desGPS1 on row 4, whose open height is 154.
    ''' </summary>
    Private Sub botonTLP1gps1_Click(sender As Object, e As EventArgs) Handles botonTLP1gps1.Click
        If desGPS1 Then
            desGPS1 = False
            botonTLP1gps1.ImageIndex = 3
            TableLayout1.RowStyles(4).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(4).Height = 0
        Else
            desGPS1 = True
            botonTLP1gps1.ImageIndex = 4
            TableLayout1.RowStyles(4).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(4).Height = 154
        End If
    End Sub
    ''' <summary>
    ''' Same toggle for desGPS2 on row 6, also 154 when open.
    ''' </summary>
    Private Sub botonTLP1gps2_Click(sender As Object, e As EventArgs) Handles botonTLP1gps2.Click
        If desGPS2 Then
            desGPS2 = False
            botonTLP1gps2.ImageIndex = 3
            TableLayout1.RowStyles(6).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(6).Height = 0
        Else
            desGPS2 = True
            botonTLP1gps2.ImageIndex = 4
            TableLayout1.RowStyles(6).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(6).Height = 154
        End If
    End Sub
    ''' <summary>
    ''' Same toggle for desCapas on row 8, the layer checkbox section.
    ''' </summary>
    Private Sub botonTLP1capas_Click(sender As Object, e As EventArgs) Handles botonTLP1capas.Click
        ' visibles 8,110 noVisible:0
        If desCapas Then
            desCapas = False
            botonTLP1capas.ImageIndex = 3
            TableLayout1.RowStyles(8).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(8).Height = 0
        Else
            desCapas = True
            botonTLP1capas.ImageIndex = 4
            TableLayout1.RowStyles(8).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(8).Height = 110
        End If
    End Sub

    ''' <summary>
    ''' Each layer checkbox writes its state into oProyecto as the text "true" or "False", not as a
    ''' Boolean, and then redraws the whole plan with the same arguments.
    ''' </summary>
    Private Sub tlp5checkGrid_CheckedChanged(sender As Object, e As EventArgs) Handles tlp5checkGrid.CheckedChanged
        If tlp5checkGrid.Checked Then
            oProyecto.grid_mostrar = "true"
        Else
            oProyecto.grid_mostrar = "False"
        End If
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
    End Sub

    ''' <summary>
    ''' Only stores the flag; unlike the other layer checkboxes, it does not trigger a redraw.
    ''' </summary>
    Private Sub tlp5checkGPS_CheckedChanged(sender As Object, e As EventArgs) Handles tlp5checkGPS.CheckedChanged
        If tlp5checkGPS.Checked Then
            oProyecto.GPS_mostrar = "true"
        Else
            oProyecto.GPS_mostrar = "False"
        End If

    End Sub

    Private Sub tlp5checkPuntsGPS_CheckedChanged(sender As Object, e As EventArgs) Handles tlp5checkPuntsGPS.CheckedChanged
        If tlp5checkPuntsGPS.Checked Then
            oProyecto.puntosGPS_mostrarPuntos = "true"
        Else
            oProyecto.puntosGPS_mostrarPuntos = "False"
        End If
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
    End Sub

    Private Sub tlp5checkBloques_CheckedChanged(sender As Object, e As EventArgs) Handles tlp5checkBloques.CheckedChanged
        If tlp5checkBloques.Checked Then
            oProyecto.puntosGPS_mostrarBloques = "true"
        Else
            oProyecto.puntosGPS_mostrarBloques = "False"
        End If
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
    End Sub

    Private Sub tlp5checkFondo1_CheckedChanged(sender As Object, e As EventArgs) Handles tlp5checkFondo1.CheckedChanged
        If tlp5checkFondo1.Checked Then
            oProyecto.fondo1_mostrar = "true"
        Else
            oProyecto.fondo1_mostrar = "False"
        End If
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
    End Sub
    Private Sub tlp5checkFondo2_CheckedChanged(sender As Object, e As EventArgs) Handles tlp5checkFondo2.CheckedChanged
        If tlp5checkFondo2.Checked Then
            oProyecto.fondo2_mostrar = "true"
        Else
            oProyecto.fondo2_mostrar = "False"
        End If
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
    End Sub
    Private Sub tlp5checkPuntsReplanteo_CheckedChanged(sender As Object, e As EventArgs) Handles tlp5checkPuntsReplanteo.CheckedChanged
        If tlp5checkPuntsReplanteo.Checked Then
            oProyecto.puntosReplanteo_mostrarPuntos = "true"
        Else
            oProyecto.puntosReplanteo_mostrarPuntos = "False"
        End If
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
    End Sub

    ''' <summary>
    ''' These four handlers step increXmom and increYmom by one unit each. They have no Handles
    ''' clause, so an event reaches them only through AddHandler.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        increXmom -= 1
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        increXmom += 1
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        increYmom += 1
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs)
        increYmom -= 1
    End Sub

    ''' <summary>
    ''' Fills the Idioma submenu with one entry per language file and ticks the entry named in the
    ''' saved configuration. listLenguajes keeps the file name in column 1 and the language name in
    ''' column 2, from row 1 onward.
    ''' </summary>
    Private Sub cargar_listaIdiomas()
        Dim inif As New CIniArray
        Dim arch As String = ""
        Dim i As Integer
        Dim numarch As Integer = 0
        Dim arch_i(15) As String
        Dim lengua As String
        ' linguas disponibles
        Dim numlenguas As Integer = 0
        Dim lens As Integer
        Dim menumodificar As ToolStripMenuItem
        Dim idioma As String

        lens = 0

        idioma = ""
        ' Dir$ with a pattern starts a new enumeration. Each later argument-less Dir$() returns
        ' the next match, and an empty string ends the list, so with no files found no menu is
        ' built.
        arch = Dir$(Trim$(oProyecto.direccionbase & "\Idiomas\*.ini"))
        If arch = "" Then Exit Sub
        Do While arch <> ""
            numarch += 1
            ' Files are stored from index 1. The array grows when the folder holds more files.
            If numarch > UBound(arch_i) Then ReDim Preserve arch_i(numarch)
            arch_i(numarch) = arch
            arch = Dir$()
        Loop
        ' ReDim without Preserve discards earlier contents and runs only when more files are found
        ' than the current upper bound. Row 0 is never filled.
        If numarch > UBound(listLenguajes) Then ReDim listLenguajes(numarch, 2)

        For i = 1 To numarch
            arch = arch_i(i)
            lengua = ""
            lengua = inif.IniGet(oProyecto.direccionbase & "\Idiomas\" & arch, "idioma", "lenguaje", "")

            ' A file without the lenguaje key in section idioma is skipped, so numlenguas can be
            ' smaller than numarch. With three files, one lacking the key, only rows 1 and 2 are
            ' filled.
            If lengua <> "" Then
                numlenguas += 1
                listLenguajes(numlenguas, 1) = arch
                listLenguajes(numlenguas, 2) = lengua
            End If
        Next

        For i = 1 To numlenguas
            lengua = listLenguajes(i, 2)
            ToolStripIdioma.DropDownItems.Add(lengua)

            lens = ToolStripIdioma.DropDownItems.Count
            ' The item's Name is the language name, which is what the match against the saved
            ' idioma below compares.
            ToolStripIdioma.DropDownItems(lens - 1).Name = lengua
            menumodificar = ToolStripIdioma.DropDownItems(lens - 1)
            ' The item ends unchecked, because CheckState Unchecked overrides Checked True.
            ' CheckOnClick False means a click does not tick it by itself.
            menumodificar.Checked = True
            menumodificar.CheckOnClick = False
            menumodificar.CheckState = CheckState.Unchecked
        Next

        ' The saved choice comes from BlocsCFG.ini in the base folder. An item is ticked only when
        ' its Name equals that value, so an empty value or an unknown language leaves all of them
        ' unticked.
        idioma = inif.IniGet(oProyecto.direccionbase & "\BlocsCFG.ini", "Config", "idioma", "")
        lens = ToolStripIdioma.DropDownItems.Count
        ' Covers every item in the drop-down, including any added before this call, and treats
        ' each one as a ToolStripMenuItem.
        For i = 0 To lens - 1
            menumodificar = ToolStripIdioma.DropDownItems(i)
            If menumodificar.Name = idioma Then
                menumodificar.CheckState = CheckState.Checked
            End If

        Next


    End Sub

    ''' <summary>
    ''' Replaces each menu caption, toolbar tooltip, panel label and frase message with the text
    ''' leeretiqueta returns for section Form1 and a literal key. Keys do not always match control
    ''' names (tlp5checkGrid reads tlp5Grid), so renaming a control does not change its key.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        ' cargo todos los valores
        Dim archive As String
        Dim inif As New CIniArray
        archive = oProyecto.archivoini

        ' Both language settings are stored in oProyecto from the project ini file before any
        ' caption lookup below.
        oProyecto.idioma = inif.IniGet(archive, "Config", "idioma", "")
        oProyecto.Fichidioma = inif.IniGet(archive, "Config", "Fichidioma", "")

        '============================================================================
        ' Modificación de textos MENU
        '============================================================================

        ' archivo
        ToolStripDropArchivo.Text = leeretiqueta("Form1", "ts0Archivo")
        ImportarConfiguraciónToolStripMenuItem.Text = leeretiqueta("Form1", "ts0ArchivoImport")
        ExportarConfiguraciónToolStripMenuItem.Text = leeretiqueta("Form1", "ts0ArchivoExport")
        SalirToolStripMenuItem.Text = leeretiqueta("Form1", "ts0ArchivoSalir")

        ' configurar
        ToolStripDropConfiguracion.Text = leeretiqueta("Form1", "ts0Configuracion")
        ToolStripComunicacion.Text = leeretiqueta("Form1", "tsoConfigComunicacion")
        ToolStripFicheros.Text = leeretiqueta("Form1", "ts0ConfigFicheros")
        ToolStripVisualizacion.Text = leeretiqueta("Form1", "ts0ConfigVisualización")
        ToolStripGrua.Text = leeretiqueta("Form1", "ts0ConfigGrua")
        ToolStripBloque.Text = leeretiqueta("Form1", "ts0ConfigBloque")
        ToolStripGeodesia.Text = leeretiqueta("Form1", "ts0ConfigGeodesia")
        ToolStripIdioma.Text = leeretiqueta("Form1", "ts0ConfigIdioma")

        ' ver
        ToolStripDropVer.Text = leeretiqueta("Form1", "ts0Ver")
        ToolStripCentrarGPS.Text = leeretiqueta("Form1", "ts0VerCentrarGPS")
        ToolStripZoomMenos.Text = leeretiqueta("Form1", "ts0VerZmenos")
        ToolStripZoomMas.Text = leeretiqueta("Form1", "ts0VerZmas")
        ToolStripZoomTotal.Text = leeretiqueta("Form1", "ts0VerZtot")

        ' herramientas
        ToolStripDropHerramientas.Text = leeretiqueta("Form1", "ts0Herramientas")
        ToolStripConectarDesconectar.Text = leeretiqueta("Form1", "ts0HerrConectar")
        ToolStripGuadarPosicion.Text = leeretiqueta("Form1", "ts0HerrGuardaVertido")
        ToolStripGuardarFicheroLOG.Text = leeretiqueta("Form1", "ts0HerrGuardarLog")
        ToolStripMedirDistancia.Text = leeretiqueta("Form1", "ts0HerrMedir")
        ToolStripCapturarPunto.Text = leeretiqueta("Form1", "ts0HerrCapturar")

        ToolStripDropAyuda.Text = leeretiqueta("Form1", "ts0Ayuda")
        AcercaDeToolStripMenuItem.Text = leeretiqueta("Form1", "ts0AyudaAcerca")
        InformaciónLicenciasToolStripMenuItem.Text = leeretiqueta("Form1", "ts0AyudaLicencias")
        '============================================================================
        ' Modificación de textos MENU INFERIOR
        '============================================================================

        ' Herramientas y zoom
        Toolconectar.ToolTipText = leeretiqueta("Form1", "ts2Conectar")
        ToolconfigComunicaciones.ToolTipText = leeretiqueta("Form1", "ts2Comunicaciones")
        ToolconfigArchivos.ToolTipText = leeretiqueta("Form1", "ts2ConfigArchivo")
        ToolconfigGraficos.ToolTipText = leeretiqueta("Form1", "ts2ConfigGraficos")
        ToolconfigGrua.ToolTipText = leeretiqueta("Form1", "ts2ConfigGrua")
        ToolconfigBloque.ToolTipText = leeretiqueta("Form1", "ts2ConfigBloque")
        ToolconfigGeodesia.ToolTipText = leeretiqueta("Form1", "ts2ConfigGeodesia")
        ToolcentradoGPS.ToolTipText = leeretiqueta("Form1", "ts2CentradoGPS")
        ToolMedir.ToolTipText = leeretiqueta("Form1", "ts2Medir")
        ToolCaptura.ToolTipText = leeretiqueta("Form1", "ts2Capturar")
        Toolzoommenos.ToolTipText = leeretiqueta("Form1", "ts2Zmenos")
        Toolzoommas.ToolTipText = leeretiqueta("Form1", "ts2Zmas")
        Toolzoomtot.ToolTipText = leeretiqueta("Form1", "ts2Ztot")
        Toolzoomventana.ToolTipText = leeretiqueta("Form1", "ts2Zventana")
        ToolGrabacion.ToolTipText = leeretiqueta("Form1", "ToolTipTextGrabacion")
        ToolIncrementGiro.ToolTipText = leeretiqueta("Form1", "ToolTipTextIncrementoGiro")

        '============================================================================
        ' Modificación de textos MENU PANTALLA BLOQUE
        '============================================================================
        tlp1Info.Text = leeretiqueta("Form1", "tlp1Info")

        labtl2_1.Text = leeretiqueta("Form1", "labtl2_1")
        labtl2_2.Text = leeretiqueta("Form1", "labtl2_2")


        labtl3_1.Text = leeretiqueta("Form1", "labtl3_1")
        labtl3_2.Text = leeretiqueta("Form1", "labtl3_2")
        labtl3_3.Text = leeretiqueta("Form1", "labtl3_3")

        labtl4_1.Text = leeretiqueta("Form1", "labtl4_1")
        labtl4_2.Text = leeretiqueta("Form1", "labtl4_2")
        labtl4_3.Text = leeretiqueta("Form1", "labtl4_3")

        tlp5Capas.Text = leeretiqueta("Form1", "tlp5Capas")
        tlp5checkGrid.Text = leeretiqueta("Form1", "tlp5Grid")
        tlp5checkPuntsGPS.Text = leeretiqueta("Form1", "tlp5PuntsGPS")
        tlp5checkBloques.Text = leeretiqueta("Form1", "tlp5Bloques")
        tlp5checkFondo1.Text = leeretiqueta("Form1", "tlp5Fondo1")
        tlp5checkFondo2.Text = leeretiqueta("Form1", "tlp5Fondo2")

        '============================================================================
        ' mensages varios
        '============================================================================
        frase0 = leeretiqueta("Form1", "frase0")
        ' The frase fields are filled only here, so a change of language reaches those messages
        ' only when this routine runs again.
        frase1 = leeretiqueta("Form1", "frase1")
        frase2 = leeretiqueta("Form1", "frase2")
        frase3 = leeretiqueta("Form1", "frase3")

        frase4 = leeretiqueta("Form1", "frase4")
        frase5 = leeretiqueta("Form1", "frase5")
        frase6 = leeretiqueta("Form1", "frase6")
        frase7 = leeretiqueta("Form1", "frase7")
        frase8 = leeretiqueta("Form1", "frase8")
        frase9 = leeretiqueta("Form1", "frase9")
        frase10 = leeretiqueta("Form1", "frase10")
        frase11 = leeretiqueta("Form1", "frase11")
        frase12 = leeretiqueta("Form1", "frase12")
        frase13 = leeretiqueta("Form1", "frase13")
        frase14 = leeretiqueta("Form1", "frase14")
        frase16 = leeretiqueta("Form1", "frase16")
        frase18 = leeretiqueta("Form1", "frase18")
        frase19 = leeretiqueta("Form1", "frase19")
        frase22 = leeretiqueta("Form1", "frase22")
        frase26 = leeretiqueta("Form1", "frase26")
        frase27 = leeretiqueta("Form1", "frase27")
        frase28 = leeretiqueta("Form1", "frase28")
        frase29 = leeretiqueta("Form1", "frase29")
        frase30 = leeretiqueta("Form1", "frase30")
        frase31 = leeretiqueta("Form1", "frase31")
        frase32 = leeretiqueta("Form1", "frase32")
        frase33 = leeretiqueta("Form1", "frase33")
        frase34 = leeretiqueta("Form1", "frase34")
        frase35 = leeretiqueta("Form1", "frase35")
        frase36 = leeretiqueta("Form1", "frase36")
        frase37 = leeretiqueta("Form1", "frase37")
        frase38 = leeretiqueta("Form1", "frase38")
    End Sub

    ''' <summary>
    ''' Turns the plan a quarter turn per click and keeps two readouts in step: the button shows the
    ''' degree step and Angrota shows the angle derived from the radian value.
    ''' </summary>
    Private Sub ToolIncrementGiro_Click(sender As Object, e As EventArgs) Handles ToolIncrementGiro.Click

        ' Cycles 0, 90, 180, 270, then back to 0.
        incrementgiro += 90

        If incrementgiro >= 360 Then
            incrementgiro -= 360
        End If

        ToolIncrementGiro.Text = incrementgiro

        ' The radian angle moves the opposite way. Starting at 0 it becomes -π/2, -π, -3π/2 and
        ' -2π, and the next step, -5π/2, falls below -2π and is lifted back to -π/2.
        angulogiroRad -= (90 * Math.PI / 180)
        If angulogiroRad < (-2 * Math.PI) Then
            angulogiroRad += (2 * Math.PI)
        End If

        Dim giroFloat As Single
        ' Negating and converting those steps gives 90, 180, 270 and 360, and 360 is folded to 0.
        ' From a zero start, Angrota therefore shows the same cycle as the button text.
        giroFloat = -angulogiroRad * 180 / Math.PI
        If giroFloat >= 360 Then
            giroFloat -= 360
        End If
        Angrota.Text = giroFloat

        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")

    End Sub

    Private Sub Form1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' With a debugger attached, any key press raised on the form halts execution at Stop.
        ' Without one, the handler does nothing.
        If System.Diagnostics.Debugger.IsAttached Then Stop
    End Sub

End Class
