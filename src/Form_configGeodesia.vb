''' <summary>
''' Geodesy settings: country, projection, datum, geoid and a constant height. The lists come from
''' the geodesy tables through Modul_geodesia. On Aceptar the choice goes to oProyecto, the
''' project file and the live projection.
''' </summary>
Public Class Form_configGeodesia

    ' While Load restores the saved choice, the lists must not jump to their defaults.
    Dim cargando As Boolean

    ''' <summary>
    ''' Each list is built from the choice in the one before it, so the saved country must be
    ''' selected before the projections are listed, and both before the datums; cargando stays True
    ''' through all of it so the change handlers do not rebuild the lists in between.
    ''' </summary>
    Private Sub Form_configGeodesia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rut_cargarIdioma()
        cargando = True
        actualizar_Pais(ComboPais)
        buscar_Pais_Proyeccion_mayoritaria(ComboPais)
        ' A saved index is restored only while it is below the item count; an index past the end
        ' leaves the list with its current selection.
        If oProyecto.geo_Pais < ComboPais.Items.Count Then ComboPais.SelectedIndex = oProyecto.geo_Pais
        actualizar_Proyeccion(ComboPais.Text, ComboPais, ComboProyec)
        If oProyecto.geo_Proyeccion < ComboProyec.Items.Count Then ComboProyec.SelectedIndex = oProyecto.geo_Proyeccion
        actualizar_Datum(ComboPais.Text, ComboProyec.Text, ComboPais, ComboDatum)
        If oProyecto.geo_Datum < ComboDatum.Items.Count Then ComboDatum.SelectedIndex = oProyecto.geo_Datum
        actualizar_Geoide(ComboGeoide)
        ' The setting is kept as 1 or 0, so any value other than 1 leaves the box unchecked.
        checkConstante.Checked = (oProyecto.geo_checkConstante = 1)
        ' Format follows the current culture, so the box may show a decimal comma, as in 1,500.
        txtConstante.Text = Format(oProyecto.geo_Constante, "0.000")
        cargando = False
    End Sub

    Private Sub ComboPais_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPais.SelectedIndexChanged
        ' Without this check, the selection made by Load would refill the projections and datums
        ' and drop the saved indexes restored just after it.
        If cargando Then Exit Sub
        actualizar_Proyeccion(ComboPais.Text, ComboPais, ComboProyec)
        actualizar_Proyeccion_masusada(ComboPais.Text)
        ' The datums depend on both country and projection, so they are rebuilt only after the
        ' projection list has been refilled.
        actualizar_Datum(ComboPais.Text, ComboProyec.Text, ComboPais, ComboDatum)
    End Sub

    Private Sub ComboProyec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboProyec.SelectedIndexChanged
        If cargando Then Exit Sub
        actualizar_Datum(ComboPais.Text, ComboProyec.Text, ComboPais, ComboDatum)
    End Sub

    Private Sub EditProyec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditProyec.Click
        Editor_de_Proyeccion()
    End Sub

    Private Sub Button_NuevoPais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NuevoPais.Click
        Creacion_de_Pais()
    End Sub

    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click
        ' Both the indexes and the texts shown are stored; a list with nothing selected stores -1.
        oProyecto.geo_Pais = ComboPais.SelectedIndex
        oProyecto.geo_Proyeccion = ComboProyec.SelectedIndex
        oProyecto.geo_Datum = ComboDatum.SelectedIndex
        oProyecto.geo_txtPais = ComboPais.Text
        oProyecto.geo_txtProyeccion = ComboProyec.Text
        oProyecto.geo_txtDatum = ComboDatum.Text
        oProyecto.geo_Geoide = ComboGeoide.SelectedIndex
        If checkConstante.Checked Then oProyecto.geo_checkConstante = 1 Else oProyecto.geo_checkConstante = 0
        ' Val reads only a point as the decimal separator and stops at the first other character,
        ' so "1,250" would give 1; rutpunto is called on the box text before Val reads it.
        rutpunto(txtConstante.Text)
        oProyecto.geo_Constante = Val(txtConstante.Text)
        ' The project file is written from the values set above before the projection is applied.
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)
        oProyecto.AplicarGeodesia()
        Me.Close()
    End Sub

    Private Sub Button_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each caption is read from section cfgGeodesia of the labels; this runs before cargando is
    ''' set because it fills no list.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("cfgGeodesia", "me")
        lab1.Text = leeretiqueta("cfgGeodesia", "lab1")
        lab2.Text = leeretiqueta("cfgGeodesia", "lab2")
        lab3.Text = leeretiqueta("cfgGeodesia", "lab3")
        lab4.Text = leeretiqueta("cfgGeodesia", "lab4")
        checkConstante.Text = leeretiqueta("cfgGeodesia", "checkConstante")
        Button_NuevoPais.Text = leeretiqueta("cfgGeodesia", "NuevoPais")
        Button_Aceptar.Text = leeretiqueta("cfgGeodesia", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("cfgGeodesia", "Cancelar")
    End Sub

End Class
