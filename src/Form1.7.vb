' Handles the main window's menus, toolbar buttons and mouse events: importing and exporting
' configuration, forwarding menu items to toolbar buttons, the ToolStripIdioma choice, and laying
' out ventaplan beside ventaBrujulaAprox. The mouse handlers form a small state machine over
' shared module fields. ventaplan_MouseMove converts the pointer into coordenadax/coordenaday, and
' ventaplan_MouseDown reads those values rather than e.X/e.Y, so a click acts on the position of
' the latest move. The integer codes in accionmom and accion select which click or drag sequence
' is in progress. Each redraw sets zoom to a mode code before calling dibuja_fondo.
Imports System.IO
Imports System.IO.Ports
Imports System
Imports System.Environment
Imports System.Math
Imports System.Drawing.Imaging

Imports System.IO.Compression.ZipFile
Imports System.Windows.Forms.Application
Imports Neptune_Crane.Modul_variables
Imports Neptune_Crane.Modul_graficos
Imports Neptune_Crane.clases
Imports Neptune_Crane.Form_Parámetros
Imports Neptune_Crane.Modul_rutinas
Imports Neptune_Crane.cMoviles

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Proceeds only when comprobación_fichero_importado reports the chosen .cfg acceptable through
    ''' comprobacion. The file is then read into oProyecto and written back to oProyecto.archivoini,
    ''' so the imported settings become the stored ones before CargarConfiguracion applies them. On
    ''' a failed check nothing is loaded and frase3 is shown instead.
    ''' </summary>
    Private Sub ImportarConfiguraciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarConfiguraciónToolStripMenuItem.Click
        Dim nomfichexport As String
        Dim yanopregunto As Boolean
        Dim comprobacion As Boolean

        dialogoimport.FileName = ""
        dialogoimport.Filter = Me.frase31 & "|*.cfg"

        If dialogoimport.ShowDialog() = Windows.Forms.DialogResult.OK Then

            nomfichexport = dialogoimport.FileName
            comprobación_fichero_importado(nomfichexport, comprobacion)
            If comprobacion = True Then
                yanopregunto = False
                oProyecto.LeerConfiguracion(nomfichexport)
                oProyecto.GuardarConfiguracion(oProyecto.archivoini)
                ' Scale and extents are cleared before reloading. ventaplan_MouseMove shows a zero
                ' coordinate while escala and xmin (or ymin) are zero and the matching increment
                ' is also zero.
                Modul_graficos.escala = 0
                Modul_graficos.xmin = 0
                Modul_graficos.xmax = 0
                Modul_graficos.ymin = 0
                Modul_graficos.ymax = 0

                oProyecto.CargarConfiguracion()
                If oProyecto.orientacion_opcion = 0 Then
                    ' With orientacion_opcion 0 the fixed orientation in degrees becomes a negated
                    ' radian angle, e.g. 90 gives -(90*pi)/180 = -1.5708. This angulogiroRad is
                    ' what every pixel-to-coordinate conversion in the mouse handlers receives.
                    angulogiroRad = -(oProyecto.orientacion_valorfijo * pi) / 180
                    Angrota.Text = oProyecto.orientacion_valorfijo
                    ToolIncrementGiro.Enabled = True
                End If

                ' Any pending click action and zoom mode are cleared, so the redraw starts from
                ' zoom code 0.
                accion = 0
                ventaplan.Cursor = Cursors.Default
                zoom = 0

                dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua)


                mensaje(frase2, "A", frase1, yanopregunto)

            Else
                mensaje(frase3, "A", frase1, yanopregunto)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the configuration to the chosen .cfg, then gathers the loaded background and point
    ''' files into a zip with the same base name beside it. The .cfg itself is not put into the zip.
    ''' </summary>
    Private Sub ExportarConfiguraciónToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                             ByVal e As System.EventArgs) _
                                                             Handles ExportarConfiguraciónToolStripMenuItem.Click
        Dim nomfichexport As String
        Dim dirfichexport As String = ""
        Dim nomfichexp As String = ""
        Dim carpfichexport As String
        Dim b As Integer
        Dim a As Integer
        Dim yanopregunto As Boolean
        ' Slots 1 to 4 are used, one per file source below; a counts how many are filled.
        Dim nomarch(6) As String
        Dim iguales As Boolean
        Dim nombre_archivo_tmp As String
        Dim nomzip As String = ""
        Dim nomficheroZip As String = ""

        nombre_archivo_tmp = ""
        a = 0
        dialogoexport.FileName = ""
        dialogoexport.Filter = Me.frase31 & "|*.cfg"

        If dialogoexport.ShowDialog() = Windows.Forms.DialogResult.OK Then
            nomfichexport = dialogoexport.FileName

            ' The .cfg is written at once, so it exists even if the zip step below exits early or
            ' fails.
            oProyecto.GuardarConfiguracion(nomfichexport)
            carpfichexport = System.Windows.Forms.Application.StartupPath

            dirfichexport = carpfichexport & "\Neptune_TMP"

            ' Any leftover Neptune_TMP folder under the startup path is removed first, so files
            ' from an earlier export cannot end up in this zip.
            If System.IO.Directory.Exists(dirfichexport) = True Then
                My.Computer.FileSystem.DeleteDirectory(dirfichexport, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            If System.IO.Directory.Exists(dirfichexport) = False Then
                ' CREAMOS DIRECTORIO DE EXPORTACION
                System.IO.Directory.CreateDirectory(dirfichexport)
            End If

            ' COPIAMOS ARCHIVOS DE FONDO Y DE PUNTOS EN DIRECTORIO DE EXPORTACION
            If fondo1cargado = True And oProyecto.nomDXF_1 <> "" Then
                ' A file is included only when its source is flagged as loaded and has a non-empty
                ' name.
                a += 1
                nomarch(a) = oProyecto.nomDXF_1
            End If
            If fondo2cargado = True And oProyecto.nomDXF_2 <> "" Then
                a += 1
                nomarch(a) = oProyecto.nomDXF_2
            End If
            If puntosGPScargado = True And oProyecto.nomASC_puntosGPS <> "" Then
                a += 1
                nomarch(a) = oProyecto.nomASC_puntosGPS
            End If
            If puntosReplanteocargado = True And oProyecto.nomASC_puntosReplanteo <> "" Then
                a += 1
                nomarch(a) = oProyecto.nomASC_puntosReplanteo
            End If

            ' With no files to pack the method ends here. The .cfg is already written, but no zip
            ' is made and no message is shown.
            If a = 0 Then
                Exit Sub
            End If

            For b = 1 To a
                ' Only the file name is kept, so all files land flat in the temporary folder
                ' whatever their original folders.
                nombre_archivo_tmp = IO.Path.GetFileName(nomarch(b))
                FileCopy(nomarch(b), dirfichexport & "\" & nombre_archivo_tmp)
            Next

            ' EXPORTAMOS FICHERO ZIP
            carpfichexport = System.IO.Path.GetDirectoryName(nomfichexport)
            ' The zip sits next to the .cfg with the same base name, e.g. C:\datos\a.cfg gives
            ' C:\datos\a.zip.
            nomficheroZip = System.IO.Path.GetFileNameWithoutExtension(nomfichexport)

            nomzip = carpfichexport & "\" & nomficheroZip & ".zip"

            ' ZipFile.CreateFromDirectory throws if the target file exists, so an older zip of the
            ' same name is deleted first.
            If System.IO.File.Exists(nomzip) Then
                'Eliminamos el fichero
                File.Delete(nomzip)
            End If

            ' The archive holds the temporary folder's contents without the folder itself, and the
            ' folder is deleted afterwards.
            CreateFromDirectory(dirfichexport, nomzip)

            ' BORRAMOS DIRECTORIO DE EXPORTACION
            My.Computer.FileSystem.DeleteDirectory(dirfichexport, FileIO.DeleteDirectoryOption.DeleteAllContents)


            mensaje(frase5, "A", frase4, yanopregunto)
        End If


    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each menu handler from here to ToolStripCapturarPunto_Click forwards to its toolbar button
    ''' with PerformClick, so the button's Click handler holds the only copy of the action.
    ''' ToolStripGuardarFicheroLOG_Click is the exception and calls oLog directly.
    ''' </summary>
    Private Sub ToolStripComunicacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComunicacion.Click
        ToolconfigComunicaciones.PerformClick()
    End Sub

    Private Sub ToolStripFicheros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripFicheros.Click
        ToolconfigArchivos.PerformClick()
    End Sub

    Private Sub ToolStripVisualizacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripVisualizacion.Click
        ToolconfigGraficos.PerformClick()
    End Sub

    Private Sub ToolStripGrua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripGrua.Click
        ToolconfigGrua.PerformClick()
    End Sub

    Private Sub ToolStripBloque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBloque.Click
        ToolconfigBloque.PerformClick()
    End Sub

    Private Sub ToolStripGeodesia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripGeodesia.Click
        ToolconfigGeodesia.PerformClick()
    End Sub

    Private Sub ToolStripCentrarGPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripCentrarGPS.Click
        ToolcentradoGPS.PerformClick()
    End Sub

    Private Sub ToolStripZoomMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripZoomMenos.Click
        Toolzoommenos.PerformClick()
    End Sub

    Private Sub ToolStripZoomMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripZoomMas.Click
        Toolzoommas.PerformClick()
    End Sub

    Private Sub ToolStripZoomTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripZoomTotal.Click
        Toolzoomtot.PerformClick()
    End Sub

    Private Sub ToolStripZoomVentana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripZoomVentana.Click
        Toolzoomventana.PerformClick()
    End Sub

    Private Sub ToolStripConectarDesconectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripConectarDesconectar.Click
        Toolconectar.PerformClick()
    End Sub

    Private Sub ToolStripGuadarPosicion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripGuadarPosicion.Click
        ToolguardarpuntoGPS.PerformClick()
    End Sub

    Private Sub ToolStripGuardarFicheroLOG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripGuardarFicheroLOG.Click
        oLog.Grabar_Log()
    End Sub

    Private Sub ToolStripMedirDistancia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMedirDistancia.Click
        ToolMedir.PerformClick()
    End Sub

    Private Sub ToolStripCapturarPunto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripCapturarPunto.Click
        ToolCaptura.PerformClick()
    End Sub

    Private Sub ToolStripInforme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripInforme.Click
        ' Form_Informe opens modally, blocking this form until it closes; FormAyuda and
        ' Form_Licencias below behave the same way.
        Dim formulario As Form_Informe
        formulario = New Form_Informe
        formulario.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toggles replanteo mode. Switching on sets accionmom to 1016, so the next left click in
    ''' ventaplan_MouseDown takes the point-capture branch. Switching off clears the capture, and
    ''' distribucion_ventanas then gives ventaplan the full width and ventaBrujulaAprox zero width,
    ''' while the three layout buttons are disabled.
    ''' </summary>
    Private Sub ToolReplanteo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolReplanteo.Click
        If Not oProyecto.puntosReplanteo__replanteando Then
            oProyecto.puntosReplanteo__replanteando = True
            oProyecto.puntosReplanteo_puntoCapturado = False
            ToolReplanteo.Image = My.Resources.ResourceManager.GetObject("replanteo-2")
            ' OrientaReplanteoactivo is cleared in both directions, so toggling never leaves it
            ' on.
            oMoviles.OrientaReplanteoactivo = False
            accionmom = 1016
            ToolProceso1.Text = "Señalar punto de replanteo"
        Else
            oProyecto.puntosReplanteo__replanteando = False
            oProyecto.puntosReplanteo_puntoCapturado = False
            ToolReplanteo.Image = My.Resources.ResourceManager.GetObject("replanteo-4")
            oMoviles.OrientaReplanteoactivo = False
            distribucion_ventanas()
            ToolVentaIz.Enabled = False
            ToolVentaCen.Enabled = False
            ToolVentaDe.Enabled = False
            accionmom = 0
            ToolProceso1.Text = ""
        End If
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        Dim formulario As FormAyuda
        formulario = New FormAyuda
        formulario.ShowDialog()
    End Sub

    Private Sub InformaciónLicenciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformaciónLicenciasToolStripMenuItem.Click
        Dim formulario As Form_Licencias
        formulario = New Form_Licencias
        formulario.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only wheel events whose pointer lies strictly inside ventaplan's bounds redraw, e.g. with
    ''' Left 170 and Width 600, X must be 171 to 769. A positive Delta selects zoom code 5, a
    ''' negative one code 6, and a Delta of 0 does nothing.
    ''' </summary>
    Private Sub Form1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If e.Location.X > ventaplan.Left And e.Location.X < ventaplan.Left + ventaplan.Width Then
            If e.Location.Y > ventaplan.Top And e.Location.Y < ventaplan.Top + ventaplan.Height Then
                If e.Delta > 0 Then
                    zoom = 5
                    dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua)
                ElseIf e.Delta < 0 Then
                    zoom = 6
                    dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only a middle-button double-click counts. It drops any pending action, redraws with zoom
    ''' code 0 and restores the cross cursor.
    ''' </summary>
    Private Sub ventaplan_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ventaplan.MouseDoubleClick
        If e.Button = MouseButtons.Middle Then
            accion = 0
            zoom = 0
            dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua)
            ventaplan.Cursor = Cursors.Cross
        End If
    End Sub

    ''' <summary>
    ''' Reads Control.MouseButtons, the buttons held right now, not e.Button, and acts on
    ''' coordenadax/coordenaday as last set by ventaplan_MouseMove. Each left-button branch matches
    ''' one accionmom state and exits, so at most one state step happens per click.
    ''' </summary>
    Private Sub ventaplan_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ventaplan.MouseDown
        Dim xmin2 As Double
        Dim ymin2 As Double
        Dim puntoGPS As New regispuntosGPS
        Dim puntoReplanteo As New regispuntosReplanteo
        Dim digrafica As String = ""
        Dim Xcapturada As Double
        Dim Ycapturada As Double

        If Control.MouseButtons = MouseButtons.Left Then
            ' In this two-click sequence, state 1010 stores the first corner and moves to 2010.
            If accionmom = 1010 Then
                cxx2mom = coordenadax
                cyy2mom = coordenaday
                accionmom = 2010
                Exit Sub
            End If
            If accionmom = 2010 Then
                xmin2 = coordenadax
                ymin2 = coordenaday
                ' The second click's corner and the stored one are sorted per axis, e.g. first
                ' (10, 50) then (4, 20) gives cxxmin 4, cxxmax 10, cyymin 20, cyymax 50. Zoom code
                ' 3 is then set, the view is redrawn and accionmom returns to 0.
                If cxx2mom < xmin2 Then
                    cxxmin = cxx2mom
                    cxxmax = xmin2
                Else
                    cxxmin = xmin2
                    cxxmax = cxx2mom
                End If
                If cyy2mom < ymin2 Then
                    cyymin = cyy2mom
                    cyymax = ymin2
                Else
                    cyymin = ymin2
                    cyymax = cyy2mom
                End If
                accionmom = 0
                zoom = 3
                ventaplan.Cursor = Cursors.Default
                dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua)
                Exit Sub
            Else
                ' State 1012 takes the first point of a two-click sequence and moves to 2012. When
                ' oMoviles.capturar is set, the point snaps to what
                ' rut_buscarextremo_puntos_trazofondo finds. A result of 99999 in either
                ' coordinate keeps the raw click instead.
                If accionmom = 1012 Then
                    cxx2mom = coordenadax
                    cyy2mom = coordenaday
                    accionmom = 2012
                    If oMoviles.capturar = True Then
                        rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, _
                                                       Xcapturada, Ycapturada, digrafica, IndexPuntcapturado, puntocapturado)
                        If Xcapturada <> 99999 And Ycapturada <> 99999 Then
                            cxx2mom = Xcapturada
                            cyy2mom = Ycapturada
                        End If
                    End If
                    ToolProceso1.Text = frase22
                    Exit Sub
                Else
                    ' State 2012 takes the second point with the same snapping, hides dinamicDist
                    ' and returns to 1012. The next click starts a new pair, while cxx2mom/cyy2mom
                    ' keep the last point.
                    If accionmom = 2012 Then
                        dinamicDist.Visible = False
                        cxx2mom = coordenadax
                        cyy2mom = coordenaday
                        accionmom = 2012
                        If oMoviles.capturar = True Then
                            rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, _
                                                           Xcapturada, Ycapturada, digrafica, IndexPuntcapturado, puntocapturado)
                            If Xcapturada <> 99999 And Ycapturada <> 99999 Then
                                cxx2mom = Xcapturada
                                cyy2mom = Ycapturada
                            End If
                        End If
                        ToolProceso1.Text = frase18
                        ventaplan.Refresh()
                        accionmom = 1012
                        Exit Sub
                    End If
                End If

                ' State 1016 always searches for a nearby point, whatever oMoviles.capturar says.
                If accionmom = 1016 Then
                    cxx2mom = coordenadax
                    cyy2mom = coordenaday

                    rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, _
                                                       Xcapturada, Ycapturada, digrafica, IndexPuntcapturado, puntocapturado)

                    ' Si el punto que se va a capturar es el de fondo y no está permitido
                    ' no se captura nada y se sale
                    If puntocapturado = True And Mid(digrafica, 1, 5) = "fondo" _
                        And Not CBool(oProyecto.puntosReplanteo_ReplanentidadesFondo) Then
                        ' Leaving here keeps accionmom at 1016, so the user can simply click
                        ' again; the same holds when the search finds nothing.
                        Exit Sub
                    End If

                    If Xcapturada <> 99999 And Ycapturada <> 99999 Then
                        cxx2mom = Xcapturada
                        cyy2mom = Ycapturada
                        oProyecto.puntosReplanteo_NPunto = ""
                        ' The point number is taken from alist3 or alist4 according to which
                        ' source digrafica names, using IndexPuntcapturado as the index; for any
                        ' other source it stays empty.
                        If digrafica = "puntosReplanteo" Then
                            puntoReplanteo = alist3(IndexPuntcapturado)
                            oProyecto.puntosReplanteo_NPunto = puntoReplanteo.npunto
                        End If
                        If digrafica = "puntosGPS" Then
                            puntoGPS = alist4(IndexPuntcapturado)
                            oProyecto.puntosReplanteo_NPunto = puntoGPS.npunto
                        End If

                        ' After the capture is stored, distribucion_ventanas lays the panels out
                        ' according to verventana, since replanteo mode is on. The three layout
                        ' buttons are then enabled with their icons switched, and accionmom
                        ' returns to 0.
                        oProyecto.puntosreplanteo_X = Xcapturada
                        oProyecto.puntosreplanteo_Y = Ycapturada
                        oProyecto.puntosReplanteo_puntoCapturado = True
                        distribucion_ventanas()
                        ToolVentaIz.Enabled = True
                        ToolVentaIz.Image = My.Resources.ResourceManager.GetObject("left_screen-4")
                        ToolVentaCen.Enabled = True
                        ToolVentaCen.Image = My.Resources.ResourceManager.GetObject("double_screen-2")
                        ToolVentaDe.Enabled = True
                        ToolVentaDe.Image = My.Resources.ResourceManager.GetObject("right_screen-4")

                        accionmom = 0
                        ToolProceso1.Text = ""
                        dinamicDist.Visible = False
                        ventaplan.Refresh()
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' A right click during a measurement restores the ToolMedir icon;
        ' rut_deshabilitar_acciones is called whatever the state.
        If Control.MouseButtons = MouseButtons.Right Then
            If accionmom = 1012 Or accionmom = 2012 Then
                ToolMedir.Image = My.Resources.ResourceManager.GetObject("mesurar-OEM")
            End If
            rut_deshabilitar_acciones(oMoviles)
        End If

        ' A middle press starts a drag. accion 1009 is picked up by MouseMove and MouseUp, with
        ' the current coordinate stored in cxx4/cyy4 as the anchor.
        If Control.MouseButtons = MouseButtons.Middle Then
            accion = 1009
            cxx4 = coordenadax
            cyy4 = coordenaday
            ventaplan.Cursor = Cursors.Hand
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Converts the pointer to coordinates on every move, updating the shared
    ''' coordenadax/coordenaday that MouseDown relies on. It also carries out the middle-button drag
    ''' started in MouseDown.
    ''' </summary>
    Private Sub ventaplan_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ventaplan.MouseMove
        Dim digrafica As String = ""
        Dim valor As String
        Dim valor2 As String
        Dim cx1frac As Double
        Dim cy1frac As Double
        ventaplan.Select()
        ' The centre pixel is half the size rounded by CInt, which rounds halves to even, e.g. a
        ' width of 801 gives 400.5 and then 400.
        Dim cxcentro As Integer = CInt(ventaplan.Width / 2)
        Dim cycentro As Integer = CInt(ventaplan.Height / 2)
        Dim xmoment As Integer
        Dim ymoment As Integer

        ' While the middle button is held, the offset from the anchor cxx4/cyy4 to the current
        ' coordinate goes into xxxx2/yyyy2 and zoom code 4 redraws. The anchor is not moved, so
        ' the offset is always measured from the press point.
        If accion = 1009 Then
            If Control.MouseButtons = MouseButtons.Middle Then
                ' ventaplan is disabled while drawing, and DoEvents lets pending messages run
                ' first; it is enabled again after the loop.
                ventaplan.Enabled = False

                coorXant = Control.MousePosition.X
                coorYant = Control.MousePosition.Y

                xmoment = e.X
                ymoment = e.Y

                conversion_pixel_coordenada(xmoment, ymoment, _
                                                cxcentro, cycentro, _
                                                angulogiroRad, _
                                                coordenadax, coordenaday)

                System.Windows.Forms.Application.DoEvents()
                ' The loop draws at most twice. If the middle button has been released and
                ' dibujocompletado is still False, the flag is set, accion is cleared and one more
                ' draw is made. On the next pass the flag is True and the loop exits.
                Do
                    cx1frac = coordenadax
                    cy1frac = coordenaday
                    xxxx2 = cxx4 - cx1frac
                    yyyy2 = cyy4 - cy1frac
                    zoom = 4
                    dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua)
                    If Control.MouseButtons <> MouseButtons.Middle And Not (dibujocompletado) Then
                        dibujocompletado = True
                        accion = 0
                    Else
                        Exit Do
                    End If
                Loop
                ventaplan.Enabled = True
                ventaplan.Refresh()
            Else
                ' The middle button is no longer held, so the drag ends here as in MouseUp: the
                ' anchor moves to the current point and accion is cleared.
                cx1frac = coordenadax
                cy1frac = coordenaday
                xxxx2 = cxx4 - cx1frac
                yyyy2 = cyy4 - cy1frac
                cxx4 = cx1frac
                cyy4 = cy1frac
                ventaplan.Cursor = Cursors.Cross
                accion = 0
                ' And binds tighter than Or, so this reads (xxxx2 <> 0 And yyyy2 <> 0) Or
                ' dibujocompletado = False. For example, a purely horizontal drag with yyyy2 = 0
                ' redraws only while dibujocompletado is False.
                If xxxx2 <> 0 And yyyy2 <> 0 Or dibujocompletado = False Then
                    accion = 0
                    zoom = 4
                    dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua)
                    ventaplan.Refresh()
                End If
            End If
        End If
        ' Checked after the block above, so a drag ended in the same event falls through to the
        ' coordinate display.
        If accion <> 1009 Then
            xmoment = e.X
            ymoment = e.Y
            conversion_pixel_coordenada(xmoment, ymoment, _
                                            cxcentro, cycentro, _
                                            angulogiroRad, _
                                            coordenadax, coordenaday)
            ' With no scale, extents or increments yet, the coordinate is shown as 0 instead of a
            ' converted value.
            If increx = 0 And escala = 0 And xmin = 0 Then
                coordenadax = 0
            End If
            If increy = 0 And escala = 0 And ymin = 0 Then
                coordenaday = 0
            End If
            ' Each value gets three decimals, e.g. 12.3456 becomes 12.346, with the current
            ' culture's separator, before rutpunto is applied. The status text then reads x  ,  y
            ' (m).
            valor = Format(coordenadax, "0.000")
            rutpunto(valor)
            valor2 = Format(coordenaday, "0.000")
            rutpunto(valor2)

            ToolCoordenadas.Text = valor & "  ,  " & valor2 & " (m)"
            ventaplan.Refresh()
            Me.Refresh()
        End If

        ' rutinas_movimiento_mouse runs on every move, whatever the state.
        rutinas_movimiento_mouse(oMoviles)

    End Sub


    ''' <summary>
    ''' Finishes a middle-button drag at the release point, with the same offset and redraw rule as
    ''' the matching branch in MouseMove. If MouseMove already ended the drag, accion is 0 and
    ''' nothing happens here.
    ''' </summary>
    Private Sub ventaplan_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ventaplan.MouseUp
        Dim cxcentro As Integer = CInt(ventaplan.Width / 2)
        Dim cycentro As Integer = CInt(ventaplan.Height / 2)
        Dim xmomento As Integer
        Dim ymomento As Integer
        Dim cx1frac As Double
        Dim cy1frac As Double


        If accion = 1009 Then
            xmomento = e.X
            ymomento = e.Y
            conversion_pixel_coordenada(xmomento, ymomento, _
                                            cxcentro, cycentro, _
                                            angulogiroRad, _
                                            coordenadax, coordenaday)
            cx1frac = coordenadax
            cy1frac = coordenaday
            xxxx2 = cxx4 - cx1frac
            yyyy2 = cyy4 - cy1frac
            cxx4 = cx1frac
            cyy4 = cy1frac
            ventaplan.Cursor = Cursors.Cross
            accion = 0

            If xxxx2 <> 0 And yyyy2 <> 0 Or dibujocompletado = False Then
                accion = 0
                zoom = 4
                dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua)
            End If
        End If

    End Sub


    ''' <summary>
    ''' The panel's visibility follows the check box.
    ''' </summary>
    Private Sub CheckBox_RawData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox_RawData.Checked = True Then
            Panel_RawData.Visible = True
        Else
            Panel_RawData.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Items are matched by Name: the clicked one is checked and all others unchecked. Each item is
    ''' assigned to a ToolStripMenuItem, so every dropdown entry must be one.
    ''' </summary>
    Private Sub ToolStripIdioma_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStripIdioma.DropDownItemClicked

        Dim f As Integer
        Dim continuar As Boolean
        Dim itemidioma As System.Windows.Forms.ToolStripMenuItem
        Dim c As Integer
        Dim ini As New CIniArray
        Dim nombre_metodo As String
        Dim nombreElementoSet As String

        nombreElementoSet = e.ClickedItem.Name
        c = ToolStripIdioma.DropDownItems.Count
        For f = 0 To c - 1
            itemidioma = ToolStripIdioma.DropDownItems(f)
            nombre_metodo = itemidioma.Name
            If nombre_metodo = nombreElementoSet Then
                itemidioma.CheckState = CheckState.Checked
                oProyecto.idioma = nombreElementoSet
                ' Row f + 1 of listLenguajes matches dropdown index f, e.g. the first item (index
                ' 0) uses row 1. The choice is saved to oProyecto.archivoini before
                ' rut_cargarIdioma is called.
                oProyecto.Fichidioma = listLenguajes(f + 1, 1)
                oProyecto.GuardarConfiguracion(oProyecto.archivoini)
                rut_cargarIdioma()
            Else
                itemidioma.CheckState = CheckState.Unchecked
            End If
        Next

    End Sub

    ''' <summary>
    ''' After reordenar_ventana, zoom code 7 redraws and zoom is then set to -1, so the mode does
    ''' not stay at 7 afterwards.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        reordenar_ventana()
        zoom = 7
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua)
        zoom = -1
    End Sub


    Private Sub reduccionInforma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reduccionInforma.Click
        reordenar_ventana()
    End Sub
    ' Gestión de ventanas
    Private Sub distribucion_ventanas()
        ' Sizes ventaplan and ventaBrujulaAprox inside the form. Before formulariocargado is set,
        ' only ventaplan.Left is changed, to 170. Afterwards Left is 170 or 23 depending on
        ' tablelayout1activado, then width and height are set and the view is redrawn with zoom
        ' code 7.
        Dim alturaventana As Integer
        If formulariocargado Then
            If oProyecto.tablelayout1activado Then
                ventaplan.Left = 170
            Else
                ventaplan.Left = 23
            End If
        Else
            ventaplan.Left = 170
        End If
        If formulariocargado Then
            If oProyecto.puntosReplanteo__replanteando Then
                ' In replanteo mode verventana picks the split. centrada halves the width between
                ' the two panels, izquierda gives it all to ventaplan, and derecha gives it all to
                ' ventaBrujulaAprox. Any other value leaves the sizes untouched.
                If verventana = "centrada" Then
                    alturaventana = 68
                    ventaplan.Top = alturaventana
                    ' Width is the form width less 18 and less Left, halved here. A 1200 by 800
                    ' form with Left 170 gives 506 per panel and a height of 800 - 68 - 70 = 662.
                    ' An odd remainder such as 1013 / 2 = 506.5 becomes 506 on assignment, since
                    ' halves round to even.
                    ventaplan.Width = (Me.Width - 18 - ventaplan.Left) / 2
                    ventaplan.Height = Me.Height - alturaventana - 70
                    ventaBrujulaAprox.Top = alturaventana
                    ventaBrujulaAprox.Left = ventaplan.Left + ventaplan.Width
                    ventaBrujulaAprox.Width = ventaplan.Width
                    ventaBrujulaAprox.Height = ventaplan.Height
                End If
                If verventana = "izquierda" Then
                    alturaventana = 68
                    ventaplan.Top = alturaventana
                    ventaplan.Width = (Me.Width - 18 - ventaplan.Left)
                    ventaplan.Height = Me.Height - alturaventana - 70
                    ventaBrujulaAprox.Top = alturaventana
                    ventaBrujulaAprox.Left = ventaplan.Left + ventaplan.Width
                    ventaBrujulaAprox.Width = 0
                    ventaBrujulaAprox.Height = ventaplan.Height
                End If

                If verventana = "derecha" Then
                    alturaventana = 68
                    ventaplan.Top = alturaventana
                    ventaplan.Width = 0
                    ventaplan.Height = Me.Height - alturaventana - 70
                    ventaBrujulaAprox.Top = alturaventana
                    ventaBrujulaAprox.Left = ventaplan.Left
                    ventaBrujulaAprox.Width = Me.Width - 18 - ventaplan.Left
                    ventaBrujulaAprox.Height = ventaplan.Height
                End If

            Else
                ' Outside replanteo mode, ventaplan always takes the full width and
                ' ventaBrujulaAprox gets none.
                alturaventana = 68
                ventaplan.Top = alturaventana
                ventaplan.Width = (Me.Width - 18 - ventaplan.Left)
                ventaplan.Height = Me.Height - alturaventana - 70
                ventaBrujulaAprox.Top = alturaventana
                ventaBrujulaAprox.Left = ventaplan.Left + ventaplan.Width
                ventaBrujulaAprox.Width = 0
                ventaBrujulaAprox.Height = ventaplan.Height
            End If

        End If

        If formulariocargado Then
            accion = 0
            zoom = 7
            dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua)

        End If

    End Sub

End Class
