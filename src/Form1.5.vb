Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Proceso y conexión con la Estación Total o GPS"
    Private Sub ToolconfigArchivos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolconfigArchivos.Click
        Dim Fconfigarch As New Form_configArchivos
        ' The connect button stays disabled while the modal dialog is open and is enabled again
        ' once it closes.
        Toolconectar.Enabled = False
        Fconfigarch.ShowDialog()
        Toolconectar.Enabled = True
        Fconfigarch.Dispose()
    End Sub

    Private Sub ToolconfigGrua_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolconfigGrua.Click
        Dim Fconfiggrua As New Form_configGrua
        Toolconectar.Enabled = False
        Fconfiggrua.ShowDialog()
        Toolconectar.Enabled = True
    End Sub

    Private Sub ToolconfigBloque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolconfigBloque.Click
        Dim fconfigbloque As New Form_configBloque
        Toolconectar.Enabled = False
        fconfigbloque.ShowDialog()
        Toolconectar.Enabled = True
    End Sub

    Private Sub ToolconfigReplanteo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolconfigReplanteo.Click
        Dim Fconfigreplanteo As New Form_configReplanteo
        Toolconectar.Enabled = False
        Fconfigreplanteo.ShowDialog()
        Toolconectar.Enabled = True
    End Sub


    Private Sub ToolconfigGeodesia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolconfigGeodesia.Click
        Toolconectar.Enabled = False
        ' Unlike the other settings dialogs, this one uses the form's default instance, so every
        ' click shows the same object with whatever its fields held after the last opening.
        Form_configGeodesia.ShowDialog()
        Toolconectar.Enabled = True
    End Sub


    Private Sub ToolconfigGraficos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolconfigGraficos.Click
        Dim fconfiggraf As New Form_configGraficos
        Toolconectar.Enabled = False
        fconfiggraf.ShowDialog()
        Toolconectar.Enabled = True
    End Sub

#End Region

    Private Sub ToolCaptura_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolCaptura.Click


        ' Each click flips the capture flag, and the button image always shows the new state.
        If oMoviles.capturar = False Then
            oMoviles.capturar = True
            'pintamos en azul claro el botón a que tenemos capturas activas
            ToolCaptura.Image = My.Resources.capturar_punt_2
        Else
            oMoviles.capturar = False
            'pintamos en gris CLARO el botón, ya no tenemos capturas activas
            ToolCaptura.Image = My.Resources.capturar_punt_OEM
        End If

    End Sub

    Private Sub ToolMedir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolMedir.Click
        'verificamos que no hayamos tocado fuera de alguna acción de los gráficos, si es así deshabilitamos las acciones del mouse sobre los gráficos
        If (accionmom = 1012) Or (accionmom = 2012) Then
            ToolMedir.Image = My.Resources.mesurar_OEM
            rut_deshabilitar_acciones(oMoviles)
            accionmom = 0
        Else
            ' Any other mouse action on the plan views is cleared before measuring starts, so only
            ' one action is active at a time.
            rut_deshabilitar_acciones(oMoviles)

            Panel1.Focus()
            accionmom = 1012
            ventaplan.Cursor = Cursors.Cross
            'asignamos la frase al panel de proceso
            ToolProceso1.Text = frase18
            ' All four label pairs are shown and emptied here, so no values from an earlier
            ' measurement appear before the first new reading.
            ToolText1.Visible = True
            ToolInfo1.Visible = True
            ToolInfo1.Text = ""
            ToolText2.Visible = True
            ToolInfo2.Visible = True
            ToolInfo2.Text = ""
            ToolText3.Visible = True
            ToolInfo3.Visible = True
            ToolInfo3.Text = ""
            ToolText4.Visible = True
            ToolInfo4.Visible = True
            ToolInfo4.Text = ""
            'pintamos en gris el botón que tenemos medir activo
            ToolMedir.Image = My.Resources.mesurar_2
        End If
    End Sub
    Private Sub ToolVentaIz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolVentaIz.Click
        'indicamos la central de graficación en que ventana se está graficando
        verventana = "izquierda"
        distribucion_ventanas()

        ' All three buttons are left enabled, and the active layout is marked only by its _2
        ' image.
        ToolVentaIz.Enabled = True
        'pintamos en gris el botón activo
        ToolVentaIz.Image = My.Resources.left_screen_2

        ToolVentaCen.Enabled = True
        'pintamos en blanco los botones no activos
        ToolVentaCen.Image = My.Resources.double_screen_4

        ToolVentaDe.Enabled = True
        'pintamos en blanco los botones no activos
        ToolVentaDe.Image = My.Resources.right_screen_4

        ' The stakeout is recalculated before it is redrawn, because the layout of the views has
        ' just changed.
        oGrua.calculos_replanteo(oProyecto, oMoviles)
        dibujar_replanteo(oProyecto, oMoviles, oGrua)
    End Sub

    Private Sub ToolVentaCen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolVentaCen.Click
        'indicamos la central de graficación en que ventana se está graficando
        verventana = "centrada"
        distribucion_ventanas()

        ToolVentaIz.Enabled = True
        'pintamos en blanco el botón si está activo
        ToolVentaIz.Image = My.Resources.left_screen_4


        ToolVentaCen.Enabled = True
        'pintamos en gris el botón sin está activo
        ToolVentaCen.Image = My.Resources.double_screen_2

        ToolVentaDe.Enabled = True
        'pintamos en blanco el botón sin está activo
        ToolVentaDe.Image = My.Resources.right_screen_4


        ' The calculation must come before the drawing, because dibujar_replanteo draws from oGrua
        ' after the recalculation.
        oGrua.calculos_replanteo(oProyecto, oMoviles)
        dibujar_replanteo(oProyecto, oMoviles, oGrua)
    End Sub

    Private Sub ToolVentaDe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolVentaDe.Click
        'indicamos la central de graficación en que ventana se está graficando
        verventana = "derecha"
        distribucion_ventanas()

        ToolVentaIz.Enabled = True
        'pintamos en blanco el botón si está activo
        ToolVentaIz.Image = My.Resources.left_screen_4


        ToolVentaCen.Enabled = True
        'pintamos en blanco el botón sin está activo
        ToolVentaCen.Image = My.Resources.double_screen_4

        ToolVentaDe.Enabled = True
        'pintamos en gris el botón si está activo
        ToolVentaDe.Image = My.Resources.right_screen_2

        oGrua.calculos_replanteo(oProyecto, oMoviles)
        dibujar_replanteo(oProyecto, oMoviles, oGrua)
    End Sub

    Private Sub ToolGrabacion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolGrabacion.Click
        ' Saves the activity log held by oLog.
        oLog.Grabar_Log()
    End Sub


    Private Sub ToolStripIdioma_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripIdioma.Click

    End Sub

End Class
