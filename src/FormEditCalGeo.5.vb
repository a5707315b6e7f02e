' Edits the geodetic calibration parameters: ellipsoid, projection (UTM, Transverse Mercator,
' Lambert 1SP or 2SP) and the datum transformation to and from WGS84. rut_guardarDatosIniciales
' must take its snapshot of the controls before the user edits anything, so that
' rut_compruebaDiferencias can later report which of the three groups changed. The combo setup and
' the event handlers change which groups and fields are shown and whether they are editable. When
' a method is picked, the handlers fill the transformation fields from row posi of the shared
' mattabla. For two methods, they keep each "de" shift equal to the negated "a" shift while the
' user types.
Imports System.Media
Imports System.Math
Imports System.IO.File
Imports System.Resources
Imports System.Data.OleDb
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class FormEditCalGeo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every compared control into its ori* field. Ellipsoid name, semi-axes and HUSO are
    ''' trimmed here and also in rut_compruebaDiferencias; the other values are kept raw on both
    ''' sides. Change the trimming in one place and you must change it in the other, or surrounding
    ''' spaces will be reported as edits.
    ''' </summary>
    Private Sub rut_guardarDatosIniciales()

        'guarda en variables de memoria los datos iniciales de la tabla

        oriElipL = Trim(comboElipL.Text)
        oriAlocal = Trim(textAlocal.Text)
        oriBlocal = Trim(textBlocal.Text)
        oriProyec = ComboProyec.Text
        ' The checkbox is stored as the string "si" or "no". rut_compruebaDiferencias tests for
        ' exactly these two strings, so both routines must use the same literals.
        If checkUTM.Checked = True Then
            oriUTM = "si"
        Else
            oriUTM = "no"
        End If
        oriHUSO = Trim(Huso1.Text)
        orizona = textZona.Text
        oriLocalizacion = comboLocalizacion.Text
        oriLonCentral = textLonCentral.Text
        oriLongitud = comboLongitud.Text
        oriLatCentral = textLadCentral.Text
        oriHemisferio = comboHemisferio.Text
        oriFalsoEste = textFalsoE.Text
        oriFalsoNorte = textFalsoN.Text
        oriFacEscala = textFacEscala.Text
        oriLonPositiva = comboLonPos.Text
        oriLatPositiva = comboLadPos.Text
        oriDirecAcimut = comboDirecAcimut.Text

        ' Only the parallels from the 2SP group are snapshotted, so only those boxes take part in
        ' the projection comparison.
        oriParalelo1 = textParalelo12sp.Text
        oriParalelo2 = textParalelo22sp.Text

        ' The datum section stores the method plus seven values per direction: three shifts, three
        ' rotations and a scale.
        oriDDatum = textDatum.Text
        oriMetodo = comboMetodo.Text
        oriXdeWGS84 = textXde.Text
        oriYdeWGS84 = textYde.Text
        oriZdeWGS84 = textZde.Text
        oriRotXdeWGS84 = textRotXde.Text
        oriRotYdeWGS84 = textRotYde.Text
        oriRotZdeWGS84 = textRotZde.Text
        oriSdeWGS84 = textSde.Text
        oriXaWGS84 = textXa.Text
        oriYaWGS84 = textYa.Text
        oriZaWGS84 = textZa.Text
        oriRotXaWGS84 = textRotXa.Text
        oriRotYaWGS84 = textRotYa.Text
        oriRotZaWGS84 = textRotZa.Text
        oriSaWGS84 = textSa.Text

    End Sub

    ''' <summary>
    ''' Returns three independent flags by reference, each the OR of many string comparisons against
    ''' the snapshot. The comparison is on text, not numbers. For example, textFalsoE changing from
    ''' "500000" to "500000.0" sets DifProyeccion even though the value is numerically the same.
    ''' Call rut_guardarDatosIniciales first, or every field is compared against empty or stale
    ''' values.
    ''' </summary>
    Private Sub rut_compruebaDiferencias(ByRef DifElipsoide As Boolean, ByRef DifProyeccion As Boolean, ByRef DifDatum As Boolean)

        'Inicializa resultados
        DifElipsoide = False
        DifProyeccion = False
        DifDatum = False

        'Elipsoide
        'Compara datos del elipsoide original y actual, si hay alguna diferencia, asigna True para Dif_Elipsoide (diferencia se ha producido)                    
        If oriElipL <> Trim(comboElipL.Text) Or oriAlocal <> Trim(textAlocal.Text) Or _
            oriBlocal <> Trim(textBlocal.Text) Then
            DifElipsoide = True
        End If

        'Parametros Proyeccion
        'UTM
        'Compara datos del UTM original y actual, si hay alguna diferencia, asigna True para Dif_Proyeccion (diferencia se ha producido) 
        If (checkUTM.Checked = True And oriUTM = "no") Or (checkUTM.Checked = False And oriUTM = "si") Then
            DifProyeccion = True
        End If

        ' HUSO is trimmed before comparing; the projection name, zone and location are compared
        ' exactly.
        If oriProyec <> ComboProyec.Text Or oriHUSO <> Trim(Huso1.Text) Or _
                orizona <> textZona.Text Or _
                oriLocalizacion <> comboLocalizacion.Text Then
            DifProyeccion = True
        End If


        'TM
        'Compara datos del TM original y actual, si hay alguna diferencia, asigna True para Dif_Proyeccion (diferencia se ha producido)
        If oriLonCentral <> textLonCentral.Text Or oriLongitud <> comboLongitud.Text Or _
            oriLatCentral <> textLadCentral.Text Or oriHemisferio <> comboHemisferio.Text Then
            DifProyeccion = True
        End If

        'Otros datos generales
        'Compara datos del resto de datos de parámetros guardados originalmente, si hay alguna diferencia, asigna True para Dif_Proyeccion (diferencia se ha producido)
        If oriFalsoEste <> textFalsoE.Text Or oriFalsoNorte <> textFalsoN.Text Or _
            oriFacEscala <> textFacEscala.Text Or oriLonPositiva <> comboLonPos.Text Then
            DifProyeccion = True
        End If

        If oriLatPositiva <> comboLadPos.Text Or oriDirecAcimut <> comboDirecAcimut.Text Or _
            oriParalelo1 <> textParalelo12sp.Text Or oriParalelo2 <> textParalelo22sp.Text Then
            DifProyeccion = True
        End If

        'Datum
        If oriDDatum <> textDatum.Text Or oriMetodo <> comboMetodo.Text Or _
            oriXdeWGS84 <> textXde.Text Or oriYdeWGS84 <> textYde.Text Then
            DifDatum = True
        End If
        If oriZdeWGS84 <> textZde.Text Or oriRotXdeWGS84 <> textRotXde.Text Or _
            oriRotYdeWGS84 <> textRotYde.Text Or oriRotZdeWGS84 <> textRotZde.Text Then
            DifDatum = True
        End If
        If oriSdeWGS84 <> textSde.Text Or oriXaWGS84 <> textXa.Text Or _
            oriYaWGS84 <> textYa.Text Or oriZaWGS84 <> textZa.Text Then
            DifDatum = True
        End If
        If oriRotXaWGS84 <> textRotXa.Text Or oriRotYaWGS84 <> textRotYa.Text Or _
        oriRotZaWGS84 <> textRotZa.Text Or oriSaWGS84 <> textSa.Text Then
            DifDatum = True
        End If


    End Sub

    ''' <summary>
    ''' Each combo is cleared before filling, so calling this again does not duplicate items.
    ''' Setting SelectedIndex to 0 leaves every combo on its first entry, "N" or "E", and replaces
    ''' any earlier selection.
    ''' </summary>
    Private Sub rut_inicializarCombos()

        'TM Transversa de Mercator con 1SP
        Hemi1.Items.Clear()
        Hemi1.Items.Add("N")
        Hemi1.Items.Add("S")
        Hemi1.SelectedIndex = 0


        'LTM Lambert con 1SP  
        comboLocalizacion.Items.Clear()
        comboLocalizacion.Items.Add("N")
        comboLocalizacion.Items.Add("S")
        comboLocalizacion.SelectedIndex = 0

        comboHemisferio.Items.Clear()
        comboHemisferio.Items.Add("N")
        comboHemisferio.Items.Add("S")
        comboHemisferio.SelectedIndex = 0

        comboLongitud.Items.Clear()
        comboLongitud.Items.Add("E")
        comboLongitud.Items.Add("W")
        comboLongitud.SelectedIndex = 0

        comboLadPos.Items.Clear()
        comboLadPos.Items.Add("N")
        comboLadPos.Items.Add("S")
        comboLadPos.SelectedIndex = 0

        comboLonPos.Items.Clear()
        comboLonPos.Items.Add("E")
        comboLonPos.Items.Add("W")
        comboLonPos.SelectedIndex = 0

        comboDirecAcimut.Items.Clear()
        comboDirecAcimut.Items.Add("N")
        comboDirecAcimut.Items.Add("S")
        comboDirecAcimut.SelectedIndex = 0

        'Lambert 1sp
        comboLocalizacion1sp.Items.Clear()
        comboLocalizacion1sp.Items.Add("N")
        comboLocalizacion1sp.Items.Add("S")
        comboLocalizacion1sp.SelectedIndex = 0

        comboHemisferio1sp.Items.Clear()
        comboHemisferio1sp.Items.Add("N")
        comboHemisferio1sp.Items.Add("S")
        comboHemisferio1sp.SelectedIndex = 0

        comboLongitud1sp.Items.Clear()
        comboLongitud1sp.Items.Add("E")
        comboLongitud1sp.Items.Add("W")
        comboLongitud1sp.SelectedIndex = 0

        comboLadPos1sp.Items.Clear()
        comboLadPos1sp.Items.Add("N")
        comboLadPos1sp.Items.Add("S")
        comboLadPos1sp.SelectedIndex = 0

        comboLonPos1sp.Items.Clear()
        comboLonPos1sp.Items.Add("E")
        comboLonPos1sp.Items.Add("W")
        comboLonPos1sp.SelectedIndex = 0

        comboDirecAcimut1sp.Items.Clear()
        comboDirecAcimut1sp.Items.Add("N")
        comboDirecAcimut1sp.Items.Add("S")
        comboDirecAcimut1sp.SelectedIndex = 0

        'Lambert 2sp 
        comboLocalizacion2sp.Items.Clear()
        comboLocalizacion2sp.Items.Add("N")
        comboLocalizacion2sp.Items.Add("S")
        comboLocalizacion2sp.SelectedIndex = 0

        comboHemisferio2sp.Items.Clear()
        comboHemisferio2sp.Items.Add("N")
        comboHemisferio2sp.Items.Add("S")
        comboHemisferio2sp.SelectedIndex = 0

        comboLongitud2sp.Items.Clear()
        comboLongitud2sp.Items.Add("E")
        comboLongitud2sp.Items.Add("W")
        comboLongitud2sp.SelectedIndex = 0

        comboLadPos2sp.Items.Clear()
        comboLadPos2sp.Items.Add("N")
        comboLadPos2sp.Items.Add("S")
        comboLadPos2sp.SelectedIndex = 0

        comboLonPos2sp.Items.Clear()
        ' The E/W pair for the 2SP longitude sign follows the same pattern as the 1SP and TM
        ' groups.
        comboLonPos2sp.Items.Add("E")
        comboLonPos2sp.Items.Add("W")


        comboLonPos2sp.SelectedIndex = 0

        comboDirecAcimut2sp.Items.Clear()
        comboDirecAcimut2sp.Items.Add("N")
        comboDirecAcimut2sp.Items.Add("S")
        comboDirecAcimut2sp.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Linear search of mattablaelipsoides rows 1 to totmattablaelipsoides, matching the trimmed
    ''' name in column 1 and returning columns 2 and 3. The first match wins. If nothing matches,
    ''' ssA and ssB come back empty and posicion keeps whatever value the caller passed. For
    ''' example, looking up a name held only in row 3 returns that row's two values and posicion =
    ''' 3.
    ''' </summary>
    Private Sub rut_localizadatos_elipsoide(ByVal elipsoide As String, ByRef ssA As String, ByRef ssB As String, ByRef posicion As Integer) 'localiza los valores de un elipsoide a partir de su nombre

        Dim i As Integer

        ssA = ""
        ssB = ""

        For i = 1 To totmattablaelipsoides

            If Trim(mattablaelipsoides(i, 1)) = Trim(elipsoide) Then

                ssA = mattablaelipsoides(i, 2)
                ssB = mattablaelipsoides(i, 3)

                posicion = i

                Exit For

            End If

        Next

    End Sub

    ''' <summary>
    ''' Rows 1 to totmattablaelipsoidesori are listed first. Any rows beyond that are appended after
    ''' a dashed separator line. For example, with totmattablaelipsoidesori = 10 and
    ''' totmattablaelipsoides = 12, the list holds 10 names, the separator and 2 names, 13 items in
    ''' all. The separator is an ordinary list item, so choosing it puts that dashed text into
    ''' comboElipL.Text.
    ''' </summary>
    Private Sub rut_llenarlista_elipsoides()

        Dim i As Integer

        ' Resets the combo background to white before the list is rebuilt.
        comboElipL.BackColor = Color.White

        comboElipL.Items.Clear()

        For i = 1 To totmattablaelipsoidesori
            comboElipL.Items.Add(mattablaelipsoides(i, 1))
        Next

        If totmattablaelipsoides > totmattablaelipsoidesori Then
            comboElipL.Items.Add("--------------------")
            For i = totmattablaelipsoidesori + 1 To totmattablaelipsoides
                comboElipL.Items.Add(mattablaelipsoides(i, 1))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Runs in three stages. First, the rotation and scale rows of both directions are shown or
    ''' hidden, and the group boxes are resized between 142 and 283, depending on whether the method
    ''' is frase9 or Molodensky. Next, the shift boxes are either locked at zero, cleared for a new
    ''' entry when TipoUso is "creandopais", or loaded from mattabla row posi. Because the loading
    ''' stage does not depend on the first stage, Molodensky in edit mode still writes rotation and
    ''' scale text into the hidden boxes.
    ''' </summary>
    Private Sub comboMetodo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboMetodo.SelectedIndexChanged

        If comboMetodo.Text = frase9 Or comboMetodo.Text = "Molodensky" Then
            'si no es el de Helmert se ocultan algunos etiquetas, caja de texto, etiquetas con los simbolos de los datos no necesarios y se reduce el
            'tamaño de la etiqueta contenedora
            labelRotXde.Visible = False
            textRotXde.Visible = False
            labelRotxdesign.Visible = False
            labelRotYde.Visible = False
            textRotYde.Visible = False
            labelRotydesign.Visible = False
            labelRotZde.Visible = False
            textRotZde.Visible = False
            labelRotZdesign.Visible = False
            labelSde.Visible = False
            textSde.Visible = False
            labelSdesign.Visible = False
            grupoDE.Height = 142

            labelRotXa.Visible = False
            textRotXa.Visible = False
            labelRotxasign.Visible = False
            labelRotYa.Visible = False
            textRotYa.Visible = False
            labelRotyasign.Visible = False
            labelRotZa.Visible = False
            textRotZa.Visible = False
            labelRotzasign.Visible = False
            labelSa.Visible = False
            textSa.Visible = False
            labelSasign.Visible = False
            grupoA.Height = 142

        Else
            'sino, se vuelven a visualizar los datos y se vuelven a situar las etiquetas contenedoras en su sitio
            labelRotXde.Visible = True
            textRotXde.Visible = True
            labelRotxdesign.Visible = True
            labelRotYde.Visible = True
            textRotYde.Visible = True
            labelRotydesign.Visible = True
            labelRotZde.Visible = True
            textRotZde.Visible = True
            labelRotZdesign.Visible = True
            labelSde.Visible = True
            textSde.Visible = True
            labelSdesign.Visible = True
            grupoDE.Height = 283

            labelRotXa.Visible = True
            textRotXa.Visible = True
            labelRotxasign.Visible = True
            labelRotYa.Visible = True
            textRotYa.Visible = True
            labelRotyasign.Visible = True
            labelRotZa.Visible = True
            textRotZa.Visible = True
            labelRotzasign.Visible = True
            labelSa.Visible = True
            textSa.Visible = True
            labelSasign.Visible = True
            grupoA.Height = 283
        End If

        ' Writing "0.000" here raises each box's TextChanged handler. The mirror logic there acts
        ' only on a focused box, so these assignments do not echo into the opposite direction.
        If comboMetodo.Text = frase9 Then
            'si se ha elegido el método geocéntrico sin conversión, se ponen DX a cero, se inhabilitan las cajas de texto y se cambia su color
            textXde.ReadOnly = True
            textXde.Text = "0.000"
            textXde.BackColor = Color.LightGray
            textYde.ReadOnly = True
            textYde.Text = "0.000"
            textYde.BackColor = Color.LightGray
            textZde.ReadOnly = True
            textZde.Text = "0.000"
            textZde.BackColor = Color.LightGray
            textXa.ReadOnly = True
            textXa.Text = "0.000"
            textXa.BackColor = Color.LightGray
            textYa.ReadOnly = True
            textYa.Text = "0.000"
            textYa.BackColor = Color.LightGray
            textZa.ReadOnly = True
            textZa.Text = "0.000"
            textZa.BackColor = Color.LightGray
        End If

        ' In creation mode, any method other than frase9 starts with empty, editable shift boxes
        ' instead of reading mattabla.
        If TipoUso = "creandopais" And comboMetodo.Text <> frase9 Then
            textXde.ReadOnly = False
            textXde.Text = ""
            textXde.BackColor = Color.White
            textYde.ReadOnly = False
            textYde.Text = ""
            textYde.BackColor = Color.White
            textZde.ReadOnly = False
            textZde.Text = ""
            textZde.BackColor = Color.White
            textXa.ReadOnly = False
            textXa.Text = ""
            textXa.BackColor = Color.White
            textYa.ReadOnly = False
            textYa.Text = ""
            textYa.BackColor = Color.White
            textZa.ReadOnly = False
            textZa.Text = ""
            textZa.BackColor = Color.White
        End If


        ' Editing mode reads the shared table row posi. Columns 20 to 22 hold the "de" shifts, 23
        ' to 25 its rotations and 26 its scale. Columns 27 to 29 hold the "a" shifts, 30 to 32 its
        ' rotations and 33 its scale.
        If TipoUso <> "creandopais" And comboMetodo.Text <> frase9 Then
            'si se ha elegido un método distinto al geocéntrico sin conversión
            'se ponen a cero datos sin valor y se habilitan las cajas de texto del datum elegido
            Dim q As Integer

            ' This rewrites mattabla itself, not just the display. Any cell whose Val is 0 becomes
            ' "0.000": an empty string, "abc" and "0" are all replaced. The change stays in the
            ' table after the form moves on.
            For q = 20 To 33
                If Val(mattabla(posi, q)) = 0 Then mattabla(posi, q) = "0.000"
            Next q

            textXde.ReadOnly = False
            ' Shifts are reformatted to three decimals through Val and Format, so a stored
            ' "1.23456" shows as 1.235. Rotations and scale below are only trimmed and keep their
            ' stored digits. Each assignment raises TextChanged, but the focus check there stops
            ' it from overwriting the opposite box.
            textXde.Text = Format(Val(mattabla(posi, 20)), "0.000") : rutpunto(textXde.Text)
            textXde.BackColor = Color.White
            textYde.ReadOnly = False
            textYde.Text = Format(Val(mattabla(posi, 21)), "0.000") : rutpunto(textYde.Text)
            textYde.BackColor = Color.White
            textZde.ReadOnly = False
            textZde.Text = Format(Val(mattabla(posi, 22)), "0.000") : rutpunto(textZde.Text)
            textZde.BackColor = Color.White
            textXa.ReadOnly = False
            textXa.Text = Format(Val(mattabla(posi, 27)), "0.000") : rutpunto(textXa.Text)
            textXa.BackColor = Color.White
            textYa.ReadOnly = False
            textYa.Text = Format(Val(mattabla(posi, 28)), "0.000") : rutpunto(textYa.Text)
            textYa.BackColor = Color.White
            textZa.ReadOnly = False
            textZa.Text = Format(Val(mattabla(posi, 29)), "0.000") : rutpunto(textZa.Text)
            textZa.BackColor = Color.White
            ' The rotation and scale boxes are never set to ReadOnly in this routine, so they stay
            ' as they were before; only their colour is reset.
            textRotXde.Text = Trim(mattabla(posi, 23)) : rutpunto(textRotXde.Text)
            textRotXde.BackColor = Color.White
            textRotYde.Text = Trim(mattabla(posi, 24)) : rutpunto(textRotYde.Text)
            textRotYde.BackColor = Color.White
            textRotZde.Text = Trim(mattabla(posi, 25)) : rutpunto(textRotZde.Text)
            textRotZde.BackColor = Color.White
            textSde.Text = Trim(mattabla(posi, 26)) : rutpunto(textSde.Text)
            textSde.BackColor = Color.White
            textRotXa.Text = Trim(mattabla(posi, 30)) : rutpunto(textRotXa.Text)
            textRotXa.BackColor = Color.White
            textRotYa.Text = Trim(mattabla(posi, 31)) : rutpunto(textRotYa.Text)
            textRotYa.BackColor = Color.White
            textRotZa.Text = Trim(mattabla(posi, 32)) : rutpunto(textRotZa.Text)
            textRotZa.BackColor = Color.White
            textSa.Text = Trim(mattabla(posi, 33)) : rutpunto(textSa.Text)
            textSa.BackColor = Color.White

        End If

    End Sub

    ''' <summary>
    ''' All three parameter groups are hidden first. Then only the one whose name matches
    ''' ComboProyec.Text exactly is enabled and shown. Every group is placed at the same position
    ''' (55, 21), so they overlap and only one is visible at a time. Any other text, including a
    ''' slightly different spelling, leaves all three hidden.
    ''' </summary>
    Private Sub ComboProyec_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboProyec.SelectedValueChanged

        'Se ocultan los grupos
        grupoTransVersa.Enabled = False
        grupoTransVersa.Visible = False
        grupoLambert1.Enabled = False
        grupoLambert1.Visible = False
        grupoLambert2.Enabled = False
        grupoLambert2.Visible = False

        'y se visualiza el pertinente al método elegido

        If ComboProyec.Text = "Transversal Mercator" Then
            grupoTransVersa.Enabled = True
            grupoTransVersa.Visible = True
            grupoTransVersa.Top = 55
            grupoTransVersa.Left = 21
        End If


        If ComboProyec.Text = "Lambert (1SP)" Then
            grupoLambert1.Enabled = True
            grupoLambert1.Visible = True
            grupoLambert1.Top = 55
            grupoLambert1.Left = 21
        End If

        If ComboProyec.Text = "Lambert (2SP)" Then
            grupoLambert2.Enabled = True
            grupoLambert2.Visible = True
            grupoLambert2.Top = 55
            grupoLambert2.Left = 21
        End If

    End Sub

    ''' <summary>
    ''' The shift boxes pass 3 and 6 to rut_decimales, whereas the rotation boxes below pass 3 and
    ''' 8.
    ''' </summary>
    Private Sub textXde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textXde.LostFocus

        rut_decimales(3, 6, textXde.Text)

    End Sub

    ''' <summary>
    ''' Mirrors the "de" X shift into the "a" X shift as its negation, for frase9 and Molodensky
    ''' only. The Focused test stops a loop: writing textXa raises textXa_TextChanged, but textXa is
    ''' not focused, so it does not write back. Val stops at the first character it cannot read. For
    ''' example, "12.5" gives -12.5 in the opposite box, while "12,5" is read as 12 and gives -12.
    ''' </summary>
    Private Sub textXde_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textXde.TextChanged

        If (comboMetodo.Text = frase9 Or comboMetodo.Text = "Molodensky") And textXde.Focused Then
            textXa.Text = Format(Val(textXde.Text) * -1, "0.000") : rutpunto(textXa.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same 3, 6 arguments as the other shift boxes.
    ''' </summary>
    Private Sub textYde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textYde.LostFocus

        rut_decimales(3, 6, textYde.Text)

    End Sub

    ''' <summary>
    ''' Same negated mirroring as the X pair, applied to Y.
    ''' </summary>
    Private Sub textYde_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textYde.TextChanged

        If (comboMetodo.Text = frase9 Or comboMetodo.Text = "Molodensky") And textYde.Focused Then
            textYa.Text = Format(Val(textYde.Text) * -1, "0.000") : rutpunto(textYa.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same 3, 6 arguments as the other shift boxes.
    ''' </summary>
    Private Sub textZde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textZde.LostFocus

        rut_decimales(3, 6, textZde.Text)

    End Sub

    ''' <summary>
    ''' Same negated mirroring as the X pair, applied to Z.
    ''' </summary>
    Private Sub textZde_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textZde.TextChanged

        If (comboMetodo.Text = frase9 Or comboMetodo.Text = "Molodensky") And textZde.Focused Then
            textZa.Text = Format(Val(textZde.Text) * -1, "0.000") : rutpunto(textZa.Text)
        End If

    End Sub

    Private Sub textXa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textXa.LostFocus

        rut_decimales(3, 6, textXa.Text)

    End Sub

    ''' <summary>
    ''' Reverse direction of the X mirroring: typing in the "a" box updates the "de" box with the
    ''' negated value, guarded by the same method and focus checks.
    ''' </summary>
    Private Sub textXa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textXa.TextChanged

        If (comboMetodo.Text = frase9 Or comboMetodo.Text = "Molodensky") And textXa.Focused Then
            textXde.Text = Format(Val(textXa.Text) * -1, "0.000") : rutpunto(textXde.Text)
        End If

    End Sub

    Private Sub textYa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textYa.LostFocus

        rut_decimales(3, 6, textYa.Text)

    End Sub

    ''' <summary>
    ''' Reverse direction for Y, guarded the same way, so the two Y boxes always end up holding
    ''' opposite values after a typed edit.
    ''' </summary>
    Private Sub textYa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textYa.TextChanged

        If (comboMetodo.Text = frase9 Or comboMetodo.Text = "Molodensky") And textYa.Focused Then
            textYde.Text = Format(Val(textYa.Text) * -1, "0.000") : rutpunto(textYde.Text)
        End If

    End Sub

    Private Sub textZa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textZa.LostFocus

        rut_decimales(3, 6, textZa.Text)

    End Sub

    ''' <summary>
    ''' Reverse direction for Z, guarded the same way.
    ''' </summary>
    Private Sub textZa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textZa.TextChanged

        If (comboMetodo.Text = frase9 Or comboMetodo.Text = "Molodensky") And textZa.Focused Then
            textZde.Text = Format(Val(textZa.Text) * -1, "0.000") : rutpunto(textZde.Text)
        End If

    End Sub

    ''' <summary>
    ''' The rotation boxes pass 8 as the second argument to rut_decimales, unlike the 6 used for the
    ''' shifts. The "de" rotations are not mirrored into the "a" boxes.
    ''' </summary>
    Private Sub textRotXde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textRotXde.LostFocus

        rut_decimales(3, 8, textRotXde.Text)

    End Sub

    Private Sub textRotYde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textRotYde.LostFocus

        rut_decimales(3, 8, textRotYde.Text)

    End Sub

    Private Sub textRotZde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textRotZde.LostFocus

        rut_decimales(3, 8, textRotZde.Text)

    End Sub


End Class
