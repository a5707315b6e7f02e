' Lets the user choose two DXF background drawings, a GPS points file, a Replanteo points file and
' a log file for playback, then loads whatever is pending when Aceptar is pressed. The chooser and
' remove buttons only change oProyecto names and the shared flags fondo1cargado, fondo2cargado,
' puntosGPScargado and puntosReplanteocargado. Button_Aceptar_Click loads every file whose flag is
' False and whose name is set, fills alist1 to alist4 and their bounds, and saves the
' configuration. It then syncs the checkboxes on Form1 and redraws. Load must run first, because
' it snapshots the view variables and fills the localised frase strings that every handler uses.
Imports System.IO

Public Class Form_configArchivos
    ''' <summary>
    ''' Localised message strings filled by rut_cargarIdioma during Load; frase0 is passed as the
    ''' title to every MsgBox and to most mensaje calls here.
    ''' </summary>
    Dim frase0, frase1, frase2, frase3, frase4, frase5, frase6, frase7 As String
    Dim frase8, frase9, frase10, frase11, frase12, frase13, frase14, frase15 As String
    Dim frase16, frase17, frase18, frase19, frase20, frase21 As String


    Private Sub Form_configArchivos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Copies xmin, ymin, escala, increx and increy into their *ant copies.
        ' Button_Aceptar_Click restores these before redrawing when escala is non-zero, so the
        ' redraw uses the values that were current when the form opened.
        xminant = xmin
        yminant = ymin
        escalaant = escala
        increxant = increx
        increyant = increy
        ' Must run before any handler below, because the frase strings stay Nothing until it fills
        ' them.
        rut_cargarIdioma()


        ' A loaded slot shows its current name on white. Otherwise the remembered ultimoFich name
        ' is copied back into nomDXF_1, so Aceptar will try to load it, and a non-blank pending
        ' name is tinted LightPink. Example: flag False and ultimoFich_fondosDXF1 = "plano.dxf"
        ' gives a pink box, and Aceptar loads plano.dxf.
        If fondo1cargado = True Then
            txtFondo1.Text = oProyecto.nomDXF_1
            txtFondo1.BackColor = Color.White
        Else
            oProyecto.nomDXF_1 = oProyecto.ultimoFich_fondosDXF1
            txtFondo1.Text = oProyecto.nomDXF_1
            If Trim(oProyecto.nomDXF_1) <> "" Then
                txtFondo1.BackColor = Color.LightPink
            End If
        End If
        If fondo2cargado = True Then
            txtFondo2.Text = oProyecto.nomDXF_2
            txtFondo2.BackColor = Color.White
        Else
            oProyecto.nomDXF_2 = oProyecto.ultimoFich_fondosDXF2
            txtFondo2.Text = oProyecto.nomDXF_2
            If Trim(oProyecto.nomDXF_2) <> "" Then
                txtFondo2.BackColor = Color.LightPink
            End If
        End If


        ' The points slots follow the same rule as the backgrounds: a loaded file shows white, and
        ' a remembered but unloaded file is written back into the project name and tinted pink.
        If puntosGPScargado = True Then
            txtFicheroPuntosGPS.Text = oProyecto.nomASC_puntosGPS
            txtFicheroPuntosGPS.BackColor = Color.White
        Else
            oProyecto.nomASC_puntosGPS = oProyecto.ultimoFich_puntosGPS
            txtFicheroPuntosGPS.Text = oProyecto.nomASC_puntosGPS
            If Trim(oProyecto.nomASC_puntosGPS) <> "" Then
                txtFicheroPuntosGPS.BackColor = Color.LightPink
            End If
        End If
        If puntosReplanteocargado = True Then
            txtFicheroPuntosReplanteo.Text = oProyecto.nomASC_puntosReplanteo
            txtFicheroPuntosReplanteo.BackColor = Color.White
        Else
            oProyecto.nomASC_puntosReplanteo = oProyecto.ultimoFich_puntosReplanteo
            txtFicheroPuntosReplanteo.Text = oProyecto.nomASC_puntosReplanteo
            If Trim(oProyecto.nomASC_puntosReplanteo) <> "" Then
                txtFicheroPuntosReplanteo.BackColor = Color.LightPink
            End If
        End If
        ' The log file and the playback switch have no loaded flag; they are shown exactly as
        ' stored in oProyecto.
        txtFicheroLog.Text = oProyecto.Simulacion_Fichero
        CheckReproducirLog.Checked = oProyecto.Simulacion_Activada
        CheckReproducirLog.Select()

    End Sub


    ''' <summary>
    ''' Steps run in this order: set Form1 checkbox enabling from the current flags, load pending
    ''' files, store the log settings, check the playback file, save the configuration, sync the
    ''' checkboxes, redraw, set tooltips and close. A missing playback file stops the method before
    ''' the save, but loads already done are kept.
    ''' </summary>
    Private Sub Button_Aceptar_Click(sender As Object, e As EventArgs) Handles Button_Aceptar.Click


        ' Fichero (indexes 0 to 2000) and n are only handed to cargar_fondoDXF_matcapas as working
        ' arguments; nothing here reads them afterwards.
        Dim Fichero(2000) As String
        Dim nomfich, nomfichfond1, nomfichfond2 As String
        ' These objects are created fresh for each click and are used only as arguments to
        ' dibuja_fondo; As New gives each of the two cEquipo variables its own instance.
        Dim oIntro As New cMoviles
        Dim oGruaAux, oGruaTemp As New cEquipo
        Dim callback, i, n As Integer
        Dim aBot, intro, intro1 As String
        nomfich = ""
        nomfichfond1 = ""
        nomfichfond2 = ""
        intro = ""
        intro1 = ""

        ' Checkbox enabling is set from the flags before loading. Each successful load below
        ' re-enables its own checkbox, so a file that fails or is absent leaves its checkbox
        ' disabled.
        If puntosGPScargado = False Then
            Form1.tlp5checkPuntsGPS.Enabled = False
        Else
            Form1.tlp5checkPuntsGPS.Enabled = True
        End If

        If puntosReplanteocargado = False Then
            Form1.tlp5checkPuntsReplanteo.Enabled = False
        Else
            Form1.tlp5checkPuntsReplanteo.Enabled = True
        End If
        If fondo1cargado = False Then
            Form1.tlp5checkFondo1.Enabled = False
        Else
            Form1.tlp5checkFondo1.Enabled = True
        End If
        If fondo2cargado = False Then
            Form1.tlp5checkFondo2.Enabled = False
        Else
            Form1.tlp5checkFondo2.Enabled = True
        End If



        ' Runs only for a slot that is not loaded and has a name. If the file does not exist, it
        ' is skipped without a message, and the flag and the pink tint stay as they were.
        If fondo1cargado = False And oProyecto.nomDXF_1 <> "" Then
            Dim xxx As Boolean
            xxx = File.Exists(oProyecto.nomDXF_1)
            If xxx = True Then
                alist1.Clear()
                Labproceso.Text = frase1
                ' DoEvents lets the status label repaint before the load blocks the UI thread.
                Application.DoEvents()
                cargar_fondoDXF_matcapas(oProyecto.nomDXF_1, alist1, n, Fichero)
                ' The bounds of the freshly filled alist1 go into the xminDXF1 to ymaxDXF1
                ' variables, so they always describe the drawing that was loaded last.
                hallar_minmaxDXF(alist1, xminDXF1, yminDXF1, xmaxDXF1, ymaxDXF1)
                txtFondo1.BackColor = Color.White
                fondo1cargado = True
                Labproceso.Text = ""
                Application.DoEvents()
                ' Remembering the name lets the next Load offer this file again if the flag is
                ' ever cleared.
                oProyecto.ultimoFich_fondosDXF1 = oProyecto.nomDXF_1
                Form1.tlp5checkFondo1.Enabled = True
            End If

        End If
        If fondo2cargado = False And oProyecto.nomDXF_2 <> "" Then
            Dim xxx As Boolean
            xxx = File.Exists(oProyecto.nomDXF_2)
            If xxx = True Then
                alist2.Clear()
                Labproceso.Text = frase2
                Application.DoEvents()
                cargar_fondoDXF_matcapas(oProyecto.nomDXF_2, alist2, n, Fichero)
                hallar_minmaxDXF(alist2, xminDXF2, yminDXF2, xmaxDXF2, ymaxDXF2)
                txtFondo2.BackColor = Color.White
                fondo2cargado = True
                Labproceso.Text = ""
                Application.DoEvents()
                oProyecto.ultimoFich_fondosDXF2 = oProyecto.nomDXF_2
                Form1.tlp5checkFondo2.Enabled = True
            End If

        End If

        If puntosGPScargado = False And oProyecto.nomASC_puntosGPS <> "" Then
            Dim xxx As Boolean
            xxx = File.Exists(oProyecto.nomASC_puntosGPS)
            If xxx = True Then
                alist4.Clear()

                ' While the GPS file loads, the status line shows frase12.
                xxx = System.IO.File.Exists(oProyecto.nomASC_puntosGPS)
                If xxx = False Then
                    Labproceso.Text = frase3
                    Application.DoEvents()
                End If
                xxx = System.IO.File.Exists(oProyecto.nomASC_puntosGPS)
                If xxx = True Then
                    Labproceso.Text = frase12
                    Application.DoEvents()
                End If

                ' cargar_GPS_puntos reports problems through intro, and an empty string means
                ' success. "inadecuado" shows frase20; any other non-empty value shows nothing. On
                ' every failure the flag stays False and the status label keeps its loading text.
                cargar_GPS_puntos(oProyecto.nomASC_puntosGPS, alist4, intro)
                If intro <> "" Then
                    If intro = "inadecuado" Then
                        mensaje(frase20, "A", frase0, callback)

                    End If
                Else
                    hallar_minmaxPuntosGPS(alist4, xminpuntosGPS, yminpuntosGPS, xmaxpuntosGPS, ymaxpuntosGPS)
                    txtFicheroPuntosGPS.BackColor = Color.White
                    puntosGPScargado = True
                    Labproceso.Text = ""
                    Application.DoEvents()
                    oProyecto.ultimoFich_puntosGPS = oProyecto.nomASC_puntosGPS
                    Form1.tlp5checkPuntsGPS.Enabled = True
                End If
            End If

        End If


        If puntosReplanteocargado = False And oProyecto.nomASC_puntosReplanteo <> "" Then
            Dim xxx As Boolean
            xxx = File.Exists(oProyecto.nomASC_puntosReplanteo)
            If xxx = True Then
                alist3.Clear()
                Labproceso.Text = frase15
                Application.DoEvents()
                ' Same protocol as the GPS load: "vacio" shows frase18 and "inadecuado" shows
                ' frase19. Only an empty intro marks the file as loaded and computes its bounds.
                cargar_Replanteo_puntos(oProyecto.nomASC_puntosReplanteo, alist3, intro)
                If intro <> "" Then
                    If intro = "vacio" Then
                        mensaje(frase18, "A", frase0, callback)
                    End If
                    If intro = "inadecuado" Then
                        mensaje(frase19, "A", frase0, callback)
                    End If
                Else
                    hallar_minmaxPuntosReplanteo(alist3, xminpuntosReplanteo, yminpuntosReplanteo, xmaxpuntosReplanteo, ymaxpuntosReplanteo)
                    txtFicheroPuntosReplanteo.BackColor = Color.White
                    puntosReplanteocargado = True
                    Labproceso.Text = ""
                    Application.DoEvents()
                    oProyecto.ultimoFich_puntosReplanteo = oProyecto.nomASC_puntosReplanteo
                    Form1.tlp5checkPuntsReplanteo.Enabled = True
                End If
            End If
        End If

        ' An empty text box leaves the stored Simulacion_Fichero unchanged instead of clearing it.
        If txtFicheroLog.Text <> "" Then
            oProyecto.Simulacion_Fichero = txtFicheroLog.Text
        End If

        ' When playback is checked and the file is missing, the warning is shown and the method
        ' exits before GuardarConfiguracion, so the form stays open. Otherwise a new cSimula
        ' replaces oSimula and imports the file.
        If CheckReproducirLog.Checked = True Then
            Dim existe As Boolean
            existe = System.IO.File.Exists(oProyecto.Simulacion_Fichero)

            If existe = False Then
                mensaje(frase13 & "  " & oProyecto.Simulacion_Fichero & "  " & frase14, "A", "Atención", callback)
                Exit Sub
            Else
                oProyecto.Simulacion_Activada = True
                oSimula = New cSimula()
                oSimula.Importar(oProyecto.Simulacion_Fichero)
            End If
        Else
            oProyecto.Simulacion_Activada = False

        End If

        ' The configuration is saved only after the playback check passes, so the ultimoFich names
        ' set by the loads above are stored here.
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)

        ' Each *_mostrar setting is a string compared with "true"; any other value unchecks the
        ' matching Form1 checkbox.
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

        ' When escala is 0, zoom is set to 0 and the whole drawing ("tot") is drawn, then the
        ' resulting view is snapshotted into the *ant copies. Otherwise zoom is set to -1 and the
        ' values saved in Load are restored before the same redraw. Example: the form opens with
        ' escala 2.5, so that escala and its xmin and ymin are put back before drawing.
        If escala = 0 Then

            zoom = 0
            dibuja_fondo(oIntro, oGruaAux, oGruaTemp, oGrua, True, "tot")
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
            dibuja_fondo(oIntro, oGruaAux, oGruaTemp, oGrua, True, "tot")
        End If

        ' halla_nombre takes the full path and writes the name shown as the tooltip; only the GPS
        ' and the two background checkboxes get tooltips here.
        halla_nombre(oProyecto.nomASC_puntosGPS, nomfich)
        Form1.ToolTip1.SetToolTip(Form1.tlp5checkPuntsGPS, nomfich)
        halla_nombre(oProyecto.nomDXF_1, nomfichfond1)
        Form1.ToolTip1.SetToolTip(Form1.tlp5checkFondo1, nomfichfond1)
        halla_nombre(oProyecto.nomDXF_2, nomfichfond2)
        Form1.ToolTip1.SetToolTip(Form1.tlp5checkFondo2, nomfichfond2)


        ' Hide runs before Close, so the form disappears before Form1 is touched again.
        Hide()
        Me.Close()

    End Sub


    ''' <summary>
    ''' Choosing a file only records it: the name goes into nomDXF_1 and the flag is cleared, so
    ''' Aceptar loads it. halla_path stores its folder in ruta_fondosDXF, which both background
    ''' choosers share as their starting folder. Reset first clears any settings left from an
    ''' earlier use of the dialog.
    ''' </summary>
    Private Sub eligeFondo1_Click(sender As Object, e As EventArgs) Handles eligeFondo1.Click

        dialogoDXF_1.Reset()

        dialogoDXF_1.InitialDirectory = oProyecto.ruta_fondosDXF
        dialogoDXF_1.Filter = frase4 & " (.dxf)|*.dxf"

        If dialogoDXF_1.ShowDialog = Windows.Forms.DialogResult.OK Then
            oProyecto.nomDXF_1 = dialogoDXF_1.FileName
            halla_path(dialogoDXF_1.FileName, oProyecto.ruta_fondosDXF)
            txtFondo1.Text = oProyecto.nomDXF_1
            fondo1cargado = False
            txtFondo1.BackColor = Color.White

        End If
    End Sub

    ''' <summary>
    ''' After confirmation, the name, the remembered name, the list and the flag are all cleared, so
    ''' Load offers nothing for this slot and Aceptar disables its checkbox.
    ''' </summary>
    Private Sub eliminaFichFondo1_Click(sender As Object, e As EventArgs) Handles eliminaFichFondo1.Click
        If MsgBox(frase5, MsgBoxStyle.YesNo, frase0) = MsgBoxResult.Yes Then
            oProyecto.nomDXF_1 = ""
            oProyecto.ultimoFich_fondosDXF1 = ""
            alist1.Clear()
            fondo1cargado = False
            txtFondo1.BackColor = Color.White
            txtFondo1.Text = ""
        End If


    End Sub


    ''' <summary>
    ''' Same as eligeFondo1_Click for the second slot, sharing ruta_fondosDXF as its starting
    ''' folder.
    ''' </summary>
    Private Sub eligeFondo2_Click(sender As Object, e As EventArgs) Handles eligeFondo2.Click

        dialogoDXF_2.Reset()

        dialogoDXF_2.InitialDirectory = oProyecto.ruta_fondosDXF
        dialogoDXF_2.Filter = frase4 & " (.dxf)|*.dxf"

        If dialogoDXF_2.ShowDialog = Windows.Forms.DialogResult.OK Then
            oProyecto.nomDXF_2 = dialogoDXF_2.FileName
            halla_path(dialogoDXF_2.FileName, oProyecto.ruta_fondosDXF)
            txtFondo2.Text = oProyecto.nomDXF_2
            fondo2cargado = False
            txtFondo2.BackColor = Color.White
        End If


    End Sub

    ''' <summary>
    ''' Same as eliminaFichFondo1_Click, clearing the second background slot.
    ''' </summary>
    Private Sub eliminaFichFondo2_Click(sender As Object, e As EventArgs) Handles eliminaFichFondo2.Click
        If MsgBox(frase6, MsgBoxStyle.YesNo, frase0) = MsgBoxResult.Yes Then
            oProyecto.nomDXF_2 = ""
            oProyecto.ultimoFich_fondosDXF2 = ""
            alist2.Clear()
            fondo2cargado = False
            txtFondo2.BackColor = Color.White
            txtFondo2.Text = ""
        End If

    End Sub


    Private Sub eligePuntosGPS_Click(sender As Object, e As EventArgs) Handles eligePuntosGPS.Click
        Dim resp As Integer
        Dim intro As String
        intro = ""
        Dim nomAnteriorGPS As String = oProyecto.nomASC_puntosGPS
        ' The name is cleared before the dialog and put back if the dialog is cancelled.
        oProyecto.nomASC_puntosGPS = ""

        ' CheckFileExists False lets the user type the name of a file that does not exist yet;
        ' that case is handled below.
        dialogoascGPS.CheckFileExists = False
        dialogoascGPS.FileName = ""

        dialogoascGPS.InitialDirectory = oProyecto.ruta_puntosGPS
        dialogoascGPS.Filter = frase7 & "(.gps)|*.gps|" & frase8 & "(*.*)|*.*"

        If dialogoascGPS.ShowDialog = Windows.Forms.DialogResult.OK Then
            oProyecto.nomASC_puntosGPS = dialogoascGPS.FileName
            halla_path(dialogoascGPS.FileName, oProyecto.ruta_puntosGPS)
            txtFicheroPuntosGPS.Text = oProyecto.nomASC_puntosGPS
            puntosGPScargado = False

            ' An existing file is only recorded here; clearing the flag makes Aceptar load it.
            If File.Exists(oProyecto.nomASC_puntosGPS) = False Then
                ' mensaje with "SN" returns the user's answer in resp as a MsgBoxResult. No leaves
                ' the file unloaded. Yes loads it at once, sets puntosGPS_mostrarPuntos to "true",
                ' checks the Form1 box and saves the configuration. The bounds are computed
                ' whatever cargar_GPS_puntos reports in intro.
                mensaje(frase21, "SN", frase0, resp)
                If resp = MsgBoxResult.No Then
                    puntosGPScargado = False
                    txtFicheroPuntosGPS.BackColor = Color.White
                    Exit Sub
                End If
                If resp = MsgBoxResult.Yes Then
                    txtFicheroPuntosGPS.Text = oProyecto.nomASC_puntosGPS
                    txtFicheroPuntosGPS.BackColor = Color.White
                    cargar_GPS_puntos(oProyecto.nomASC_puntosGPS, alist4, intro)
                    hallar_minmaxPuntosGPS(alist4, xminpuntosGPS, yminpuntosGPS, xmaxpuntosGPS, ymaxpuntosGPS)
                    puntosGPScargado = True
                    oProyecto.ultimoFich_puntosGPS = oProyecto.nomASC_puntosGPS
                    Form1.tlp5checkPuntsGPS.Enabled = True

                    oProyecto.puntosGPS_mostrarPuntos = "true"
                    Form1.tlp5checkPuntsGPS.Checked = True
                    oProyecto.GuardarConfiguracion(oProyecto.archivoini)
                End If

            End If

        Else
            oProyecto.nomASC_puntosGPS = nomAnteriorGPS
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, clears the GPS name, the remembered name, alist4 and the flag, so
    ''' Aceptar disables the GPS checkbox.
    ''' </summary>
    Private Sub eliminaFichGPS_Click(sender As Object, e As EventArgs) Handles eliminaFichGPS.Click
        If MsgBox(frase10, MsgBoxStyle.YesNo, frase0) = MsgBoxResult.Yes Then
            oProyecto.nomASC_puntosGPS = ""
            oProyecto.ultimoFich_puntosGPS = ""
            alist4.Clear()
            puntosGPScargado = False
            txtFicheroPuntosGPS.BackColor = Color.White
            txtFicheroPuntosGPS.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Records the path only, like the background choosers; Aceptar loads it because the flag is
    ''' cleared.
    ''' </summary>
    Private Sub eligePuntosReplanteo_Click(sender As Object, e As EventArgs) Handles eligePuntosReplanteo.Click

        Dim nomAnteriorReplanteo As String = oProyecto.nomASC_puntosReplanteo
        ' The name is cleared before the dialog and put back if the dialog is cancelled.
        oProyecto.nomASC_puntosReplanteo = ""
        dialogoascReplanteo.FileName = ""

        dialogoascReplanteo.InitialDirectory = oProyecto.ruta_puntosReplanteo
        ' This filter text is fixed and is not taken from the localised frase strings.
        dialogoascReplanteo.Filter = "ascii(.asc)|*.asc|texto(.txt)|*.txt|todos los archivos(*.*)|*.*"

        If dialogoascReplanteo.ShowDialog = Windows.Forms.DialogResult.OK Then
            oProyecto.nomASC_puntosReplanteo = dialogoascReplanteo.FileName

            halla_path(dialogoascReplanteo.FileName, oProyecto.ruta_puntosReplanteo)
            txtFicheroPuntosReplanteo.Text = oProyecto.nomASC_puntosReplanteo
            puntosReplanteocargado = False
            txtFicheroPuntosReplanteo.BackColor = Color.White
        Else
            oProyecto.nomASC_puntosReplanteo = nomAnteriorReplanteo
        End If
    End Sub

    ''' <summary>
    ''' Besides clearing the file state, this also ends any Replanteo in progress and resets the
    ''' Form1 toolbar image to the "replanteo-4" resource.
    ''' </summary>
    Private Sub eliminaFichReplanteo_Click(sender As Object, e As EventArgs) Handles eliminaFichReplanteo.Click
        If MsgBox(frase9, MsgBoxStyle.YesNo, frase0) = MsgBoxResult.Yes Then
            oProyecto.nomASC_puntosReplanteo = ""
            oProyecto.ultimoFich_puntosReplanteo = ""
            alist3.Clear()
            puntosReplanteocargado = False
            oProyecto.puntosReplanteo__replanteando = False
            oProyecto.puntosReplanteo_puntoCapturado = False
            Form1.ToolReplanteo.Image = My.Resources.ResourceManager.GetObject("replanteo-4")
            txtFicheroPuntosReplanteo.BackColor = Color.White
            txtFicheroPuntosReplanteo.Text = ""
        End If

    End Sub


    ''' <summary>
    ''' Stores the choice in nomfichLOG and in the text box; Simulacion_Fichero is updated only from
    ''' the text box when Aceptar is pressed.
    ''' </summary>
    Private Sub eligeFicheroLog_Click(sender As Object, e As EventArgs) Handles eligeFicheroLog.Click

        dialogoReproductor.Reset()

        dialogoReproductor.InitialDirectory = oProyecto.ruta_ficherosLOG
        dialogoReproductor.Filter = frase11 & "(.log)|*.log|" & frase8 & "(*.*)|*.*"

        If dialogoReproductor.ShowDialog = Windows.Forms.DialogResult.OK Then
            oProyecto.nomfichLOG = dialogoReproductor.FileName
            halla_path(dialogoReproductor.FileName, oProyecto.ruta_ficherosLOG)
            txtFicheroLog.Text = oProyecto.nomfichLOG
        End If
    End Sub

    ''' <summary>
    ''' Every caption and message is read from section "cfgArchivos" by key; lab3 and lab4 share the
    ''' key "nombre".
    ''' </summary>
    Private Sub rut_cargarIdioma()


        Me.Text = leeretiqueta("cfgArchivos", "me")
        grup1.Text = leeretiqueta("cfgArchivos", "grup1")
        lab1.Text = leeretiqueta("cfgArchivos", "lab1")
        lab2.Text = leeretiqueta("cfgArchivos", "lab2")
        grup2.Text = leeretiqueta("cfgArchivos", "grup2")
        lab3.Text = leeretiqueta("cfgArchivos", "nombre")
        grup3.Text = leeretiqueta("cfgArchivos", "grup3")
        CheckReproducirLog.Text = leeretiqueta("cfgArchivos", "CheckReproducirLog")
        lab4.Text = leeretiqueta("cfgArchivos", "nombre")


        frase0 = leeretiqueta("cfgArchivos", "frase0")
        frase1 = leeretiqueta("cfgArchivos", "frase1")
        frase2 = leeretiqueta("cfgArchivos", "frase2")
        frase3 = leeretiqueta("cfgArchivos", "frase3")
        frase4 = leeretiqueta("cfgArchivos", "frase4")
        frase5 = leeretiqueta("cfgArchivos", "frase5")
        frase6 = leeretiqueta("cfgArchivos", "frase6")
        frase7 = leeretiqueta("cfgArchivos", "frase7")
        frase8 = leeretiqueta("cfgArchivos", "frase8")
        frase9 = leeretiqueta("cfgArchivos", "frase9")
        frase10 = leeretiqueta("cfgArchivos", "frase10")
        frase11 = leeretiqueta("cfgArchivos", "frase11")
        frase12 = leeretiqueta("cfgArchivos", "frase12")
        frase13 = leeretiqueta("cfgArchivos", "frase13")
        frase14 = leeretiqueta("cfgArchivos", "frase14")
        frase15 = leeretiqueta("cfgArchivos", "frase15")
        frase16 = leeretiqueta("cfgArchivos", "frase16")
        frase17 = leeretiqueta("cfgArchivos", "frase17")
        frase18 = leeretiqueta("cfgArchivos", "frase18")
        frase19 = leeretiqueta("cfgArchivos", "frase19")
        frase20 = leeretiqueta("cfgArchivos", "frase20")
        frase21 = leeretiqueta("cfgArchivos", "frase21")

        Button_Aceptar.Text = leeretiqueta("cfgArchivos", "Aceptar")


    End Sub


End Class
