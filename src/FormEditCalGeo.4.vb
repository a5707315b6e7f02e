' Loads the geodetic calculator form from row posi of the shared table mattabla, or from blank
' defaults, in one of four modes chosen by AplicaOrigen and TipoUso. When AplicaOrigen is True,
' each combo is cut down to the single stored value and each box turns light gray. Otherwise
' rut_inicializarCombos runs first, and the form is either blanked for a new entry or filled from
' the row with editable white fields. The WGS84 figures always come from
' rut_localizadatos_elipsoide, and where a row is loaded, ComboProyec decides whether the
' Mercator, Lambert 1SP or Lambert 2SP panel is filled. The first call also snapshots the loaded
' state through rut_guardarDatosIniciales.
Partial Public Class FormEditCalGeo
    Inherits System.Windows.Forms.Form

#Region "Rutinas"

#Region "Rutinas del modulo de Calculadora Geodésica"


    ''' <summary>
    ''' Works only through form-level state: posi selects the row of mattabla, AplicaOrigen and
    ''' TipoUso pick the mode, and in the 7-parameter mode the vcadena fields supply the shift
    ''' values. Column use is fixed by position: 2 feeds the localizacion combos and Hemi1, 3 the
    ''' projection, 4 the local ellipsoid, 5 to 15 the projection panel fields, 16 and 17 the 2SP
    ''' parallels, 18 textDatum, 19 comboMetodo, 20 to 33 the shift boxes and 38 Huso1. Every path
    ''' except creandopais indexes mattabla with posi, so posi must be a valid row before the call.
    ''' </summary>
    Private Sub rut_VisualizarDatos()
        ' Valor receives the fourth argument of rut_localizadatos_elipsoide and is later read as a
        ' 1-based position, compared against totmattablaelipsoidesori to choose the comboElipL
        ' index.
        Dim iii, Valor As Integer
        ' aplanamiento is reused for the global and the local ellipsoid. Each display recomputes
        ' it from fresh lookup values just before use, so a value never carries over from one
        ' ellipsoid to the other.
        Dim aplanamiento As Double
        ' These strings are filled by rut_localizadatos_elipsoide and only ever read through Val.
        ' A non-numeric string therefore counts as 0 in every ratio below.
        Dim a As String = "", b As String = ""
        Dim totnomelipsDef As Integer

        ' Read-only view of an existing row. Every combo is cleared and given just the stored
        ' text, and every box is painted light gray, so the user sees the row exactly as stored in
        ' mattabla.
        If AplicaOrigen = True Then
            ' The global ellipsoid is always WGS84, whatever the row holds. Clearing the list
            ' first keeps a repeated call from piling up duplicate items.
            comboElipG.Items.Clear()
            comboElipG.Items.Add("WGS84")
            comboElipG.SelectedIndex = 0
            ' The lookup is keyed by the ellipsoid name. It returns the two figures in a and b and
            ' a count in totnomelipsDef, which this branch does not read again.
            rut_localizadatos_elipsoide("WGS84", a, b, totnomelipsDef)
            ' The ratio is (a − b) / a in Double arithmetic. For example, a = 6378137 and b =
            ' 6356752.314245 give about 0.0033528. If a and b are equal, the ratio is 0. If Val(a)
            ' is 0, the division yields NaN instead of throwing.
            aplanamiento = (Val(a) - Val(b)) / Val(a)
            ' Here the looked-up strings are shown as they are. The other three branches pass them
            ' through Format with six decimals, so the global boxes can look different between
            ' modes.
            textAglobal.Text = a
            textBglobal.Text = b
            ' The reciprocal is what is displayed. With the example ratio 0.0033528…, 1 /
            ' aplanamiento prints as 298.257224. A zero ratio gives Double infinity, which Format
            ' turns into text rather than an exception.
            textachataglobal.Text = Format(1 / aplanamiento, "0.000000")

            'zona unica
            comboElipL.DropDownStyle = ComboBoxStyle.DropDownList
            ' With the DropDownList style set just above, the user cannot type into comboElipL. It
            ' then holds only the row's column 4 name, selected at index 0.
            comboElipL.Items.Clear()
            comboElipL.Items.Add(mattabla(posi, 4))
            comboElipL.SelectedIndex = 0
            comboElipL.BackColor = Color.LightGray
            ' The local ellipsoid name from column 4 drives the same lookup. Unlike the global
            ' boxes in this branch, the local figures are passed through Format with six decimals.
            rut_localizadatos_elipsoide(mattabla(posi, 4), a, b, totnomelipsDef)
            aplanamiento = (Val(a) - Val(b)) / Val(a)
            textAlocal.Text = Format(Val(a), "0.000000")
            textBlocal.Text = Format(Val(b), "0.000000")
            textachatalocal.Text = Format(1 / aplanamiento, "0.000000")

            'zona unica
            ComboProyec.Items.Clear()
            ' ComboProyec holds only the raw column 3 text, so ComboProyec.Text equals that column
            ' exactly. The three projection tests below compare it untrimmed: a value with stray
            ' spaces matches none of them, and no projection panel is filled.
            ComboProyec.Items.Add(mattabla(posi, 3))
            ComboProyec.SelectedIndex = 0
            ComboProyec.BackColor = Color.LightGray

            'zona unica
            If ComboProyec.Text = "Transversal Mercator" Then
                ' In this view, Transversal Mercator hides the UTM selector controls. This is the
                ' only path in the method that hides them; every other branch sets them visible.
                checkUTM.Visible = False
                labelUTM.Visible = False
                labelHuso1.Visible = False
                Huso1.Visible = False
                LabelHemi1.Visible = False
                Hemi1.Visible = False

                ' Columns 5 onward are copied as raw text. This branch sets only BackColor, not
                ' ReadOnly, so these boxes keep whatever ReadOnly state they already had.
                textZona.Text = mattabla(posi, 5)
                textZona.BackColor = Color.LightGray

                comboLocalizacion.Items.Clear()
                ' The location combo receives column 2 as its single item. The other branches
                ' instead map column 2 onto index 0 or 1.
                comboLocalizacion.Items.Add(mattabla(posi, 2))
                comboLocalizacion.SelectedIndex = 0
                comboLocalizacion.BackColor = Color.LightGray

                textLadCentral.Text = mattabla(posi, 6)
                textLadCentral.BackColor = Color.LightGray

                comboHemisferio.Items.Clear()
                comboHemisferio.Items.Add(mattabla(posi, 7))
                comboHemisferio.SelectedIndex = 0
                comboHemisferio.BackColor = Color.LightGray

                textLonCentral.Text = mattabla(posi, 8)
                textLonCentral.BackColor = Color.LightGray

                comboLongitud.Items.Clear()
                ' The comparison is exact and untrimmed. Only the text "E" produces E, while any
                ' other value, such as " E", "e" or a blank, is shown as W.
                If mattabla(posi, 9) = "E" Then
                    comboLongitud.Items.Add("E")
                    comboLongitud.SelectedIndex = 0
                    comboLongitud.BackColor = Color.LightGray
                Else
                    comboLongitud.Items.Add("W")
                    comboLongitud.SelectedIndex = 0
                    comboLongitud.BackColor = Color.LightGray
                End If

                textFalsoN.Text = mattabla(posi, 10)
                textFalsoN.BackColor = Color.LightGray

                textFalsoE.Text = mattabla(posi, 11)
                textFalsoE.BackColor = Color.LightGray

                ' The scale factor in column 12 is used by the Mercator and Lambert 1SP panels but
                ' never by the Lambert 2SP panel.
                textFacEscala.Text = mattabla(posi, 12)
                textFacEscala.BackColor = Color.LightGray

                comboLadPos.Items.Clear()
                comboLadPos.Items.Add(mattabla(posi, 13))
                comboLadPos.SelectedIndex = 0
                comboLadPos.BackColor = Color.LightGray

                comboLonPos.Items.Clear()
                ' Column 14 follows the same rule as column 9: exactly "E" shows E, and anything
                ' else shows W.
                If mattabla(posi, 14) = "E" Then
                    comboLonPos.Items.Add("E")
                    comboLonPos.SelectedIndex = 0
                    comboLonPos.BackColor = Color.LightGray
                Else
                    comboLonPos.Items.Add("W")
                    comboLonPos.SelectedIndex = 0
                    comboLonPos.BackColor = Color.LightGray
                End If

                comboDirecAcimut.Items.Clear()
                ' Column 15 is copied without interpretation, unlike columns 9 and 14, which go
                ' through the E/W test.
                comboDirecAcimut.Items.Add(mattabla(posi, 15))
                comboDirecAcimut.SelectedIndex = 0
                comboDirecAcimut.BackColor = Color.LightGray

            End If

            'zona unica
            If ComboProyec.Text = "Lambert (1SP)" Then

                ' Lambert 1SP reads the same columns 5 to 15 as Mercator, into the *1sp controls.
                ' The UTM selector controls are not touched on this path, so they keep their
                ' previous visibility.
                textZona1sp.Text = mattabla(posi, 5)
                textZona1sp.BackColor = Color.LightGray

                comboLocalizacion1sp.Items.Clear()
                comboLocalizacion1sp.Items.Add(mattabla(posi, 2))
                comboLocalizacion1sp.SelectedIndex = 0
                comboLocalizacion1sp.BackColor = Color.LightGray

                textLadCentral1sp.Text = mattabla(posi, 6)
                textLadCentral1sp.BackColor = Color.LightGray

                comboHemisferio1sp.Items.Clear()
                comboHemisferio1sp.Items.Add(mattabla(posi, 7))
                comboHemisferio1sp.SelectedIndex = 0
                comboHemisferio1sp.BackColor = Color.LightGray

                textLonCentral1sp.Text = mattabla(posi, 8)
                textLonCentral1sp.BackColor = Color.LightGray

                comboLongitud1sp.Items.Clear()
                ' Same untrimmed E/W rule as the Mercator panel: only an exact "E" yields E.
                If mattabla(posi, 9) = "E" Then
                    comboLongitud1sp.Items.Add("E")
                    comboLongitud1sp.SelectedIndex = 0
                    comboLongitud1sp.BackColor = Color.LightGray
                Else
                    comboLongitud1sp.Items.Add("W")
                    comboLongitud1sp.SelectedIndex = 0
                    comboLongitud1sp.BackColor = Color.LightGray
                End If

                textFalsoN1sp.Text = mattabla(posi, 10)
                textFalsoN1sp.BackColor = Color.LightGray

                textFalsoE1sp.Text = mattabla(posi, 11)
                textFalsoE1sp.BackColor = Color.LightGray

                textFacEscala1sp.Text = mattabla(posi, 12)
                textFacEscala1sp.BackColor = Color.LightGray

                comboLadPos1sp.Items.Clear()
                comboLadPos1sp.Items.Add(mattabla(posi, 13))
                comboLadPos1sp.SelectedIndex = 0
                comboLadPos1sp.BackColor = Color.LightGray

                comboLonPos1sp.Items.Clear()
                If mattabla(posi, 14) = "E" Then
                    comboLonPos1sp.Items.Add("E")
                    comboLonPos1sp.SelectedIndex = 0
                    comboLonPos1sp.BackColor = Color.LightGray
                Else
                    comboLonPos1sp.Items.Add("W")
                    comboLonPos1sp.SelectedIndex = 0
                    comboLonPos1sp.BackColor = Color.LightGray
                End If

                comboDirecAcimut1sp.Items.Clear()
                comboDirecAcimut1sp.Items.Add(mattabla(posi, 15))
                comboDirecAcimut1sp.SelectedIndex = 0
                comboDirecAcimut1sp.BackColor = Color.LightGray

            End If

            'zona unica
            If ComboProyec.Text = "Lambert (2SP)" Then

                ' Lambert 2SP reads the same columns as 1SP except column 12, which it skips. It
                ' also adds the two parallels from columns 16 and 17.
                textZona2sp.Text = mattabla(posi, 5)
                textZona2sp.BackColor = Color.LightGray

                comboLocalizacion2sp.Items.Clear()
                comboLocalizacion2sp.Items.Add(mattabla(posi, 2))
                comboLocalizacion2sp.SelectedIndex = 0
                comboLocalizacion2sp.BackColor = Color.LightGray

                textLadCentral2sp.Text = mattabla(posi, 6)
                textLadCentral2sp.BackColor = Color.LightGray

                comboHemisferio2sp.Items.Clear()
                comboHemisferio2sp.Items.Add(mattabla(posi, 7))
                comboHemisferio2sp.SelectedIndex = 0
                comboHemisferio2sp.BackColor = Color.LightGray

                textLonCentral2sp.Text = mattabla(posi, 8)
                textLonCentral2sp.BackColor = Color.LightGray

                comboLongitud2sp.Items.Clear()
                If mattabla(posi, 9) = "E" Then
                    comboLongitud2sp.Items.Add("E")
                    comboLongitud2sp.SelectedIndex = 0
                    comboLongitud2sp.BackColor = Color.LightGray
                Else
                    comboLongitud2sp.Items.Add("W")
                    comboLongitud2sp.SelectedIndex = 0
                    comboLongitud2sp.BackColor = Color.LightGray
                End If

                textFalsoN2sp.Text = mattabla(posi, 10)
                textFalsoN2sp.BackColor = Color.LightGray

                textFalsoE2sp.Text = mattabla(posi, 11)
                textFalsoE2sp.BackColor = Color.LightGray

                comboLadPos2sp.Items.Clear()
                comboLadPos2sp.Items.Add(mattabla(posi, 13))
                comboLadPos2sp.SelectedIndex = 0
                comboLadPos2sp.BackColor = Color.LightGray

                comboLonPos2sp.Items.Clear()
                If mattabla(posi, 14) = "E" Then
                    comboLonPos2sp.Items.Add("E")
                    comboLonPos2sp.SelectedIndex = 0
                    comboLonPos2sp.BackColor = Color.LightGray
                Else
                    comboLonPos2sp.Items.Add("W")
                    comboLonPos2sp.SelectedIndex = 0
                    comboLonPos2sp.BackColor = Color.LightGray
                End If

                comboDirecAcimut2sp.Items.Clear()
                comboDirecAcimut2sp.Items.Add(mattabla(posi, 15))
                comboDirecAcimut2sp.SelectedIndex = 0
                comboDirecAcimut2sp.BackColor = Color.LightGray

                ' Columns 16 and 17 are read only by the Lambert 2SP panels in every branch of
                ' this method.
                textParalelo12sp.Text = mattabla(posi, 16)
                textParalelo12sp.BackColor = Color.LightGray

                textParalelo22sp.Text = mattabla(posi, 17)
                textParalelo22sp.BackColor = Color.LightGray

            End If

            'zona unica
            textDatum.Text = mattabla(posi, 18)
            ' textDatum has just received column 18 as raw text. The editable branches trim it
            ' instead.
            textDatum.BackColor = Color.LightGray

            ' A blank method is replaced by Frase9 inside mattabla itself, not just on screen. The
            ' shared table keeps Frase9 after this call, and the edit branch later maps Frase9 to
            ' comboMetodo index 0.
            If Trim(mattabla(posi, 19)) = "" Then mattabla(posi, 19) = Frase9

            comboMetodo.Items.Clear()
            comboMetodo.Items.Add(mattabla(posi, 19))
            ' comboMetodo holds the single method text. The visibility test below compares the
            ' table value directly, not comboMetodo.Text.
            comboMetodo.SelectedIndex = 0
            comboMetodo.BackColor = Color.LightGray

            ' "Sin transformación", Frase9 and "Molodensky" show only the three translation rows,
            ' so the rotation and scale rows in both groups are hidden. Any other method text, for
            ' example "Siete parámetros" or Frase10, falls to the Else branch and shows them.
            If Trim(mattabla(posi, 19)) = "" Or mattabla(posi, 19) = "Sin transformación" Or mattabla(posi, 19) = Frase9 Or mattabla(posi, 19) = "Molodensky" Then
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

                ' The group heights are set together with the hidden rows. 142 fits the
                ' translation rows only and 283 fits all seven, so a change to either layout must
                ' keep these numbers in step.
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
                ' Any method other than the three listed above shows every rotation and scale row
                ' and enlarges both groups to 283.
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


            ' Columns 20 to 33 are normalised in mattabla itself. Any entry whose leading numeric
            ' part is 0 becomes "0.000": "", "abc" and "0" all turn into "0.000", while "12abc"
            ' reads as 12 and stays unchanged.
            For iii = 20 To 33
                If Val(mattabla(posi, iii)) = 0 Then mattabla(posi, iii) = "0.000"
            Next

            'zona unica
            textXde.Text = mattabla(posi, 20)
            ' Each shift box follows the same order: set the text, pass it to rutpunto, then to
            ' rut_decimales, then paint it gray. The translation boxes use 6 as the second
            ' argument of rut_decimales.
            rutpunto(textXde.Text)
            rut_decimales(3, 6, textXde.Text)
            textXde.BackColor = Color.LightGray

            'zona unica
            textYde.Text = mattabla(posi, 21)
            rutpunto(textYde.Text)
            rut_decimales(3, 6, textYde.Text)
            textYde.BackColor = Color.LightGray

            'zona unica
            textZde.Text = mattabla(posi, 22)
            rutpunto(textZde.Text)
            rut_decimales(3, 6, textZde.Text)
            textZde.BackColor = Color.LightGray

            'zona unica
            textRotXde.Text = mattabla(posi, 23)
            rutpunto(textRotXde.Text)
            ' Rotation and scale boxes pass 8 to rut_decimales instead of 6. Keep this pairing
            ' when adding a parameter to either group.
            rut_decimales(3, 8, textRotXde.Text)
            textRotXde.BackColor = Color.LightGray

            'zona unica
            textRotYde.Text = mattabla(posi, 24)
            rutpunto(textRotYde.Text)
            rut_decimales(3, 8, textRotYde.Text)
            textRotYde.BackColor = Color.LightGray

            'zona unica
            textRotZde.Text = mattabla(posi, 25)
            rutpunto(textRotZde.Text)
            rut_decimales(3, 8, textRotZde.Text)
            textRotZde.BackColor = Color.LightGray

            'zona unica
            textSde.Text = mattabla(posi, 26)
            rutpunto(textSde.Text)
            rut_decimales(3, 8, textSde.Text)
            textSde.BackColor = Color.LightGray

            'zona unica
            textXa.Text = mattabla(posi, 27)
            ' The second group mirrors the first: columns 27 to 29 feed its translation boxes,
            ' using the 6 argument.
            rutpunto(textXa.Text)
            rut_decimales(3, 6, textXa.Text)
            textXa.BackColor = Color.LightGray

            'zona unica
            textYa.Text = mattabla(posi, 28)
            rutpunto(textYa.Text)
            rut_decimales(3, 6, textYa.Text)
            textYa.BackColor = Color.LightGray

            'zona unica
            textZa.Text = mattabla(posi, 29)
            rutpunto(textZa.Text)
            rut_decimales(3, 6, textZa.Text)
            textZa.BackColor = Color.LightGray

            'zona unica
            textRotXa.Text = mattabla(posi, 30)
            ' Columns 30 to 33 feed the second group's rotation and scale boxes, using the 8
            ' argument, matching columns 23 to 26 of the first group.
            rutpunto(textRotXa.Text)
            rut_decimales(3, 8, textRotXa.Text)
            textRotXa.BackColor = Color.LightGray

            'zona unica
            textRotYa.Text = mattabla(posi, 31)
            rutpunto(textRotYa.Text)
            rut_decimales(3, 8, textRotYa.Text)
            textRotYa.BackColor = Color.LightGray

            'zona unica
            textRotZa.Text = mattabla(posi, 32)
            rutpunto(textRotZa.Text)
            rut_decimales(3, 8, textRotZa.Text)
            textRotZa.BackColor = Color.LightGray

            'zona unica
            textSa.Text = mattabla(posi, 33)
            rutpunto(textSa.Text)
            rut_decimales(3, 8, textSa.Text)
            textSa.BackColor = Color.LightGray

        Else
            ' New-entry mode. No row of mattabla is read on this path; every field is blanked or
            ' set to a default.
            If TipoUso = "creandopais" Then

                ' The combos are reset first. The later SelectedIndex = 0 calls on ComboProyec and
                ' comboMetodo need at least one item in each combo, or WinForms throws
                ' ArgumentOutOfRangeException.
                rut_inicializarCombos()

                'buscamos coordenadas iniciales del elipsoide Global
                comboElipG.Items.Clear()
                comboElipG.Items.Add("WGS84")
                comboElipG.SelectedIndex = 0
                ' Same WGS84 lookup as in the read-only view, but the count lands in Valor. Here
                ' the figures are formatted to six decimals.
                rut_localizadatos_elipsoide("WGS84", a, b, Valor)
                aplanamiento = (Val(a) - Val(b)) / Val(a)
                textAglobal.Text = Format(Val(a), "0.000000")
                textBglobal.Text = Format(Val(b), "0.000000")
                textachataglobal.Text = Format(1 / aplanamiento, "0.000000")

                'zona local
                comboElipL.DropDownStyle = ComboBoxStyle.DropDownList
                ' comboElipL is not cleared on this path. Its current Text, whatever
                ' rut_inicializarCombos left, decides the next step.
                comboElipL.BackColor = Color.White
                'buscamos coordenadas iniciales del elipsoide Local
                If Trim(comboElipL.Text) = "" Then
                    ' With no local ellipsoid chosen, the three local boxes are emptied rather
                    ' than computed, so no division takes place.
                    textAlocal.Text = ""
                    textBlocal.Text = ""
                    textachatalocal.Text = ""
                Else
                    ' When a name is already selected, buscarEnseñar_datosElipsoide fills the
                    ' local boxes instead of the inline lookup used by the other branches.
                    Call buscarEnseñar_datosElipsoide()
                End If
                ' The local figures are always gray because they derive from the chosen ellipsoid,
                ' never from typing.
                textAlocal.BackColor = Color.LightGray
                textBlocal.BackColor = Color.LightGray
                textachatalocal.BackColor = Color.LightGray

                ' With checkUTM unchecked, the Mercator parameters are typed by hand: the zone and
                ' parameter boxes become editable and blank, and the Huso1 and Hemi1 selectors are
                ' shown but disabled.
                If checkUTM.Checked = False Then
                    checkUTM.Visible = True
                    labelUTM.Visible = True
                    labelHuso1.Visible = True
                    Huso1.Visible = True
                    LabelHemi1.Visible = True
                    Hemi1.Visible = True

                    Huso1.Enabled = False
                    Huso1.BackColor = Color.LightGray
                    Hemi1.Enabled = False
                    Hemi1.BackColor = Color.LightGray

                    ' Each manual box gets the same three settings in the same order: ReadOnly
                    ' cleared, text emptied, white background.
                    textZona.ReadOnly = False
                    textZona.Text = ""
                    textZona.BackColor = Color.White

                    textLadCentral.ReadOnly = False
                    textLadCentral.Text = ""
                    textLadCentral.BackColor = Color.White

                    textLonCentral.ReadOnly = False
                    textLonCentral.Text = ""
                    textLonCentral.BackColor = Color.White

                    textFalsoN.ReadOnly = False
                    textFalsoN.Text = ""
                    textFalsoN.BackColor = Color.White

                    textFalsoE.ReadOnly = False
                    textFalsoE.Text = ""
                    textFalsoE.BackColor = Color.White

                    textFacEscala.ReadOnly = False
                    textFacEscala.Text = ""
                    textFacEscala.BackColor = Color.White

                Else
                    ' With checkUTM checked, the roles swap: Huso1 and Hemi1 are enabled and the
                    ' manual boxes become read-only and gray.
                    checkUTM.Visible = True
                    labelUTM.Visible = True
                    labelHuso1.Visible = True
                    Huso1.Visible = True
                    LabelHemi1.Visible = True
                    Hemi1.Visible = True

                    Huso1.Enabled = True
                    Huso1.BackColor = Color.White
                    Hemi1.Enabled = True
                    Hemi1.BackColor = Color.White

                    ' The manual boxes are emptied before the UTM lookup below runs, so any values
                    ' they show afterwards come from that lookup.
                    textZona.ReadOnly = True
                    textZona.Text = ""
                    textZona.BackColor = Color.LightGray

                    textLadCentral.ReadOnly = True
                    textLadCentral.Text = ""
                    textLadCentral.BackColor = Color.LightGray

                    textLonCentral.ReadOnly = True
                    textLonCentral.Text = ""
                    textLonCentral.BackColor = Color.LightGray

                    textFalsoN.ReadOnly = True
                    textFalsoN.Text = ""
                    textFalsoN.BackColor = Color.LightGray

                    textFalsoE.ReadOnly = True
                    textFalsoE.Text = ""
                    textFalsoE.BackColor = Color.LightGray

                    textFacEscala.ReadOnly = True
                    textFacEscala.Text = ""
                    textFacEscala.BackColor = Color.LightGray


                    Dim husoe, hemisferioe As String
                    Dim valor1 As Integer
                    ' The selected zone and hemisphere texts are trimmed before the lookup, so
                    ' padding in the combo items does not affect matching.
                    husoe = Trim(Huso1.Text)
                    hemisferioe = Trim(Hemi1.Text)
                    ' valor1 is handed to rut_localizarValores_UTM and then to enseñardatos_UTM.
                    ' The second call depends on whatever the first leaves in it, so the two calls
                    ' must stay in this order.
                    rut_localizarValores_UTM(husoe, hemisferioe, valor1)
                    enseñardatos_UTM(valor1)


                End If

                ' Every Lambert 1SP and 2SP box is blanked and painted white. The *1sp and *2sp
                ' combos are left as rut_inicializarCombos set them.
                textZona1sp.Text = ""
                textZona1sp.BackColor = Color.White

                textLadCentral1sp.Text = ""
                textLadCentral1sp.BackColor = Color.White

                textLonCentral1sp.Text = ""
                textLonCentral1sp.BackColor = Color.White

                textFalsoN1sp.Text = ""
                textFalsoN1sp.BackColor = Color.White

                textFalsoE1sp.Text = ""
                textFalsoE1sp.BackColor = Color.White

                textFacEscala1sp.Text = ""
                textFacEscala1sp.BackColor = Color.White


                textZona2sp.Text = ""
                textZona2sp.BackColor = Color.White

                textLadCentral2sp.Text = ""
                textLadCentral2sp.BackColor = Color.White

                textLonCentral2sp.Text = ""
                textLonCentral2sp.BackColor = Color.White

                textFalsoN2sp.Text = ""
                textFalsoN2sp.BackColor = Color.White

                textFalsoE2sp.Text = ""
                textFalsoE2sp.BackColor = Color.White

                textParalelo12sp.Text = ""
                textParalelo12sp.BackColor = Color.White

                textParalelo22sp.Text = ""
                textParalelo22sp.BackColor = Color.White

                ' A new entry starts on the first projection and the first method in their lists.
                ' These assignments come after the panels are blanked, so any change handler sees
                ' empty boxes.
                ComboProyec.SelectedIndex = 0

                'datum
                textDatum.Text = ""
                textDatum.BackColor = Color.White

                comboMetodo.SelectedIndex = 0

                'parámetros de desplazamiento
                textXde.ReadOnly = True
                ' The first group's translation boxes are fixed at "0.000" and made read-only and
                ' gray.
                textXde.Text = "0.000"
                textXde.BackColor = Color.LightGray

                textYde.ReadOnly = True
                textYde.Text = "0.000"
                textYde.BackColor = Color.LightGray

                textZde.ReadOnly = True
                textZde.Text = "0.000"
                textZde.BackColor = Color.LightGray


                ' The rotation and scale boxes are only blanked and painted white; this path does
                ' not change their ReadOnly state.
                textRotXde.Text = ""
                textRotXde.BackColor = Color.White

                textRotYde.Text = ""
                textRotYde.BackColor = Color.White

                textRotZde.Text = ""
                textRotZde.BackColor = Color.White

                textSde.Text = ""
                textSde.BackColor = Color.White


                'parámetros de desplazamiento
                textXa.ReadOnly = True
                ' The second group gets the same treatment: fixed read-only "0.000" translations,
                ' then blank white rotation and scale boxes.
                textXa.Text = "0.000"
                textXa.BackColor = Color.LightGray

                textYa.ReadOnly = True
                textYa.Text = "0.000"
                textYa.BackColor = Color.LightGray

                textZa.ReadOnly = True
                textZa.Text = "0.000"
                textZa.BackColor = Color.LightGray


                textRotXa.Text = ""
                textRotXa.BackColor = Color.White

                textRotYa.Text = ""
                textRotYa.BackColor = Color.White

                textRotZa.Text = ""
                textRotZa.BackColor = Color.White

                textSa.Text = ""
                textSa.BackColor = Color.White

            End If

            'creación de países con 7 parámetros
            If TipoUso = "CreandoPais_7Param" Then


                ' Seven-parameter mode. The panels are filled from row posi as in the edit branch,
                ' but the shift boxes come from the vcadena fields, and the method is forced to
                ' the third entry.
                rut_inicializarCombos()

                'buscamos coordenadas iniciales del elipsoide Global
                INIzona = Trim(mattabla(posi, 5))
                INIdatum = Trim(mattabla(posi, 18))

                comboElipG.Items.Clear()
                comboElipG.Items.Add("WGS84")
                comboElipG.SelectedIndex = 0
                ' The global lookup is repeated in each branch. Every branch therefore shows WGS84
                ' figures even when called without the read-only view first.
                rut_localizadatos_elipsoide("WGS84", a, b, Valor)

                aplanamiento = (Val(a) - Val(b)) / Val(a)
                textAglobal.Text = Format(Val(a), "0.000000")
                textBglobal.Text = Format(Val(b), "0.000000")
                textachataglobal.Text = Format(1 / aplanamiento, "0.000000")

                'zona local
                comboElipL.DropDownStyle = ComboBoxStyle.DropDownList

                ' The lookup returns in Valor a 1-based position for the column 4 name. The two
                ' tests below turn it into a comboElipL index.
                rut_localizadatos_elipsoide(mattabla(posi, 4), a, b, Valor)
                If Valor <= totmattablaelipsoidesori Then
                    ' For positions within totmattablaelipsoidesori, the index is Valor − 1: with
                    ' Valor 3 and a total of 10, index 2 is selected. A Valor of 0 gives index −1,
                    ' which leaves the combo with no selection.
                    comboElipL.SelectedIndex = Valor - 1
                    comboElipL.BackColor = Color.White
                End If

                If Valor > totmattablaelipsoidesori Then
                    ' Past totmattablaelipsoidesori, Valor is used as the index unchanged: with
                    ' Valor 12 and a total of 10, index 12 is selected. comboElipL must hold more
                    ' than Valor items, or WinForms throws ArgumentOutOfRangeException.
                    comboElipL.SelectedIndex = Valor 'lo añadimos al último y se ve como tal
                    comboElipL.BackColor = Color.White
                End If

                ' The local figures follow the same ratio and reciprocal as the global ones and
                ' are always read-only gray, because they come from the lookup.
                aplanamiento = (Val(a) - Val(b)) / Val(a)
                textAlocal.Text = Format(Val(a), "0.000000")
                textBlocal.Text = Format(Val(b), "0.000000")
                textachatalocal.Text = Format(1 / aplanamiento, "0.000000")
                textAlocal.BackColor = Color.LightGray
                textBlocal.BackColor = Color.LightGray
                textachatalocal.BackColor = Color.LightGray


                'proyeccion Mercator y lambert 1 y 2 paralelos
                If Trim(mattabla(posi, 3)) <> "" Then

                    ' Whenever a projection is stored, Huso1 and Hemi1 start disabled. Only the
                    ' UTM path below enables them again.
                    Huso1.Enabled = False
                    Huso1.BackColor = Color.LightGray
                    Hemi1.Enabled = False
                    Hemi1.BackColor = Color.LightGray

                    If Trim(mattabla(posi, 3)) = "Transversal Mercator" Then
                        ' The trimmed projection name maps to indexes 0, 1 and 2, so the three
                        ' names must stay in that order in ComboProyec. A non-blank name matching
                        ' none of them leaves the earlier selection. Each assignment raises
                        ' SelectedIndexChanged when the index actually changes.
                        ComboProyec.SelectedIndex = 0
                    End If

                    If Trim(mattabla(posi, 3)) = "Lambert (1SP)" Then
                        ComboProyec.SelectedIndex = 1
                    End If

                    If Trim(mattabla(posi, 3)) = "Lambert (2SP)" Then
                        ComboProyec.SelectedIndex = 2
                    End If

                    'mercator 
                    If ComboProyec.Text = "Transversal Mercator" Then

                        ' The state of checkUTM, not the row, decides whether the Mercator
                        ' parameters load into editable boxes or come from Huso1 and Hemi1.
                        If checkUTM.Checked = False Then
                            checkUTM.Visible = True
                            labelUTM.Visible = True
                            labelHuso1.Visible = True
                            Huso1.Visible = True
                            LabelHemi1.Visible = True
                            Hemi1.Visible = True


                            textZona.ReadOnly = False
                            ' The zone is trimmed here but not in the read-only view, so padding
                            ' stored in column 5 never reaches this box.
                            textZona.Text = Trim(mattabla(posi, 5))
                            textZona.BackColor = Color.White

                            ' Column 2 maps onto a two-item combo: a trimmed "N" selects index 0,
                            ' and anything else, such as "S" or a blank, selects index 1.
                            If Trim(mattabla(posi, 2)) = "N" Then
                                comboLocalizacion.SelectedIndex = 0
                                comboLocalizacion.BackColor = Color.White
                            Else
                                comboLocalizacion.SelectedIndex = 1
                                comboLocalizacion.BackColor = Color.White
                            End If

                            textLadCentral.ReadOnly = False
                            textLadCentral.Text = mattabla(posi, 6)
                            textLadCentral.BackColor = Color.White


                            ' Columns 7 and 15 use the same "N" test. Columns 9 and 14 test for
                            ' "E", so any other text selects the second entry.
                            If Trim(mattabla(posi, 7)) = "N" Then
                                comboHemisferio.SelectedIndex = 0
                                comboHemisferio.BackColor = Color.White
                            Else
                                comboHemisferio.SelectedIndex = 1
                                comboHemisferio.BackColor = Color.White
                            End If

                            textLonCentral.ReadOnly = False
                            textLonCentral.Text = mattabla(posi, 8)
                            textLonCentral.BackColor = Color.White


                            If Trim(mattabla(posi, 9)) = "E" Then
                                comboLongitud.SelectedIndex = 0
                                comboLongitud.BackColor = Color.White
                            Else
                                comboLongitud.SelectedIndex = 1
                                comboLongitud.BackColor = Color.White
                            End If

                            ' False north, false east and scale factor come from columns 10, 11
                            ' and 12 as raw, untrimmed text and are left editable.
                            textFalsoN.ReadOnly = False
                            textFalsoN.Text = mattabla(posi, 10)
                            textFalsoN.BackColor = Color.White

                            textFalsoE.ReadOnly = False
                            textFalsoE.Text = mattabla(posi, 11)
                            textFalsoE.BackColor = Color.White

                            textFacEscala.ReadOnly = False
                            textFacEscala.Text = mattabla(posi, 12)
                            textFacEscala.BackColor = Color.White


                            ' Column 13 uses the "N" rule: only a trimmed "N" gives index 0, and
                            ' any other value gives index 1.
                            If Trim(mattabla(posi, 13)) = "N" Then
                                comboLadPos.SelectedIndex = 0
                                comboLadPos.BackColor = Color.White
                            Else
                                comboLadPos.SelectedIndex = 1
                                comboLadPos.BackColor = Color.White
                            End If


                            If Trim(mattabla(posi, 14)) = "E" Then
                                comboLonPos.SelectedIndex = 0
                                comboLonPos.BackColor = Color.White
                            Else
                                comboLonPos.SelectedIndex = 1
                                comboLonPos.BackColor = Color.White
                            End If

                            If Trim(mattabla(posi, 15)) = "N" Then
                                comboDirecAcimut.SelectedIndex = 0
                                comboDirecAcimut.BackColor = Color.White
                            Else
                                comboDirecAcimut.SelectedIndex = 1
                                comboDirecAcimut.BackColor = Color.White
                            End If
                        Else


                            ' In the UTM case, the manual boxes become read-only and gray, but
                            ' their Text is not set on this path.
                            checkUTM.Visible = True
                            labelUTM.Visible = True
                            labelHuso1.Visible = True
                            Huso1.Visible = True
                            LabelHemi1.Visible = True
                            Hemi1.Visible = True

                            textZona.ReadOnly = True
                            textZona.BackColor = Color.LightGray

                            textLadCentral.ReadOnly = True
                            textLadCentral.BackColor = Color.LightGray

                            textLonCentral.ReadOnly = True
                            textLonCentral.BackColor = Color.LightGray

                            textFalsoN.ReadOnly = True
                            textFalsoN.BackColor = Color.LightGray

                            textFalsoE.ReadOnly = True
                            textFalsoE.BackColor = Color.LightGray

                            textFacEscala.ReadOnly = True
                            textFacEscala.BackColor = Color.LightGray


                            ' Huso1 and Hemi1 are re-enabled here after being disabled above, so
                            ' in this path the user can change the zone selection.
                            Huso1.Enabled = True
                            Huso1.BackColor = Color.White
                            Hemi1.Enabled = True
                            Hemi1.BackColor = Color.White

                            ' Column 38 stores a 1-based Huso1 position: "30" selects index 29.
                            ' Non-numeric text gives −1, meaning no selection, and a number larger
                            ' than the item count makes WinForms throw
                            ' ArgumentOutOfRangeException.
                            Huso1.SelectedIndex = Val(mattabla(posi, 38)) - 1

                            ' Hemi1 is driven by column 2, the same column as the localizacion
                            ' combos, using the same "N" rule.
                            If Trim(mattabla(posi, 2)) = "N" Then
                                Hemi1.SelectedIndex = 0
                            Else
                                Hemi1.SelectedIndex = 1
                            End If

                        End If
                    End If

                    'lambert 1 paralelo
                    If ComboProyec.Text = "Lambert (1SP)" Then

                        ' The Lambert 1SP panel gets the Mercator columns 5 to 15 with the same
                        ' N/E mappings. Its boxes are painted white, but their ReadOnly state is
                        ' not changed here.
                        textZona1sp.Text = Trim(mattabla(posi, 5))
                        textZona1sp.BackColor = Color.White

                        If Trim(mattabla(posi, 2)) = "N" Then
                            comboLocalizacion1sp.SelectedIndex = 0
                            comboLocalizacion1sp.BackColor = Color.White
                        Else
                            comboLocalizacion1sp.SelectedIndex = 1
                            comboLocalizacion1sp.BackColor = Color.White
                        End If


                        textLadCentral1sp.Text = mattabla(posi, 6)
                        textLadCentral1sp.BackColor = Color.White


                        If Trim(mattabla(posi, 7)) = "N" Then
                            comboHemisferio1sp.SelectedIndex = 0
                            comboHemisferio1sp.BackColor = Color.White
                        Else
                            comboHemisferio1sp.SelectedIndex = 1
                            comboHemisferio1sp.BackColor = Color.White
                        End If

                        textLonCentral1sp.Text = mattabla(posi, 8)
                        textLonCentral1sp.BackColor = Color.White

                        If Trim(mattabla(posi, 9)) = "E" Then
                            comboLongitud1sp.SelectedIndex = 0
                            comboLongitud1sp.BackColor = Color.White
                        Else
                            comboLongitud1sp.SelectedIndex = 1
                            comboLongitud1sp.BackColor = Color.White
                        End If

                        textFalsoN1sp.Text = mattabla(posi, 10)
                        textFalsoN1sp.BackColor = Color.White

                        textFalsoE1sp.Text = mattabla(posi, 11)
                        textFalsoE1sp.BackColor = Color.White

                        textFacEscala1sp.Text = mattabla(posi, 12)
                        textFacEscala1sp.BackColor = Color.White


                        If Trim(mattabla(posi, 13)) = "N" Then
                            comboLadPos1sp.SelectedIndex = 0
                            comboLadPos1sp.BackColor = Color.White
                        Else
                            comboLadPos1sp.SelectedIndex = 1
                            comboLadPos1sp.BackColor = Color.White
                        End If

                        If Trim(mattabla(posi, 14)) = "E" Then
                            comboLonPos1sp.SelectedIndex = 0
                            comboLonPos1sp.BackColor = Color.White
                        Else
                            comboLonPos1sp.SelectedIndex = 1
                            comboLonPos1sp.BackColor = Color.White
                        End If

                        If Trim(mattabla(posi, 15)) = "N" Then
                            comboDirecAcimut1sp.SelectedIndex = 0
                            comboDirecAcimut1sp.BackColor = Color.White
                        Else
                            comboDirecAcimut1sp.SelectedIndex = 1
                            comboDirecAcimut1sp.BackColor = Color.White
                        End If

                    End If

                    'lambert 2 paralelos
                    If ComboProyec.Text = "Lambert (2SP)" Then

                        ' Lambert 2SP reuses the 1SP mapping, but skips the scale factor and adds
                        ' the parallels.
                        textZona2sp.Text = Trim(mattabla(posi, 5))
                        textZona2sp.BackColor = Color.White

                        If Trim(mattabla(posi, 2)) = "N" Then
                            comboLocalizacion2sp.SelectedIndex = 0
                            comboLocalizacion2sp.BackColor = Color.White
                        Else
                            comboLocalizacion2sp.SelectedIndex = 1
                            comboLocalizacion2sp.BackColor = Color.White
                        End If


                        textLadCentral2sp.Text = mattabla(posi, 6)
                        textLadCentral2sp.BackColor = Color.White

                        If Trim(mattabla(posi, 7)) = "N" Then
                            comboHemisferio2sp.SelectedIndex = 0
                            comboHemisferio2sp.BackColor = Color.White
                        Else
                            comboHemisferio2sp.SelectedIndex = 1
                            comboHemisferio2sp.BackColor = Color.White
                        End If


                        textLonCentral2sp.Text = mattabla(posi, 8)
                        textLonCentral2sp.BackColor = Color.White


                        If Trim(mattabla(posi, 9)) = "E" Then
                            comboLongitud2sp.SelectedIndex = 0
                            comboLongitud2sp.BackColor = Color.White
                        Else
                            comboLongitud2sp.SelectedIndex = 1
                            comboLongitud2sp.BackColor = Color.White
                        End If

                        textFalsoN2sp.Text = mattabla(posi, 10)
                        textFalsoN2sp.BackColor = Color.White

                        textFalsoE2sp.Text = mattabla(posi, 11)
                        textFalsoE2sp.BackColor = Color.White

                        ' Parallels from columns 16 and 17 are copied as raw text into the 2SP
                        ' boxes.
                        textParalelo12sp.Text = mattabla(posi, 16)
                        textParalelo12sp.BackColor = Color.White

                        textParalelo22sp.Text = mattabla(posi, 17)
                        textParalelo22sp.BackColor = Color.White


                        If Trim(mattabla(posi, 13)) = "N" Then
                            comboLadPos2sp.SelectedIndex = 0
                            comboLadPos2sp.BackColor = Color.White
                        Else
                            comboLadPos2sp.SelectedIndex = 1
                            comboLadPos2sp.BackColor = Color.White
                        End If

                        If Trim(mattabla(posi, 14)) = "E" Then
                            comboLonPos2sp.SelectedIndex = 0
                            comboLonPos2sp.BackColor = Color.White
                        Else
                            comboLonPos2sp.SelectedIndex = 1
                            comboLonPos2sp.BackColor = Color.White
                        End If


                        If Trim(mattabla(posi, 15)) = "N" Then
                            comboDirecAcimut2sp.SelectedIndex = 0
                            comboDirecAcimut2sp.BackColor = Color.White
                        Else
                            comboDirecAcimut2sp.SelectedIndex = 1
                            comboDirecAcimut2sp.BackColor = Color.White
                        End If

                    End If

                End If

                ' The datum is trimmed and editable in this mode, unlike the raw gray copy in the
                ' read-only view.
                textDatum.Text = Trim(mattabla(posi, 18))
                textDatum.BackColor = Color.White

                ' The method is fixed at index 2 on this path regardless of column 19, and the
                ' shift boxes below are filled to match.
                comboMetodo.SelectedIndex = 2

                textXde.ReadOnly = False
                ' Each shift value comes from its vcadena field, not from mattabla columns 20 to
                ' 33. rutpunto is applied to the field before it is copied, and rut_decimales is
                ' applied to the box text after, so the field itself is also passed to rutpunto.
                rutpunto(vcadena22)
                textXde.Text = vcadena22
                rut_decimales(3, 6, textXde.Text)
                textXde.BackColor = Color.White

                textYde.ReadOnly = False
                rutpunto(vcadena33)
                textYde.Text = vcadena33
                rut_decimales(3, 6, textYde.Text)
                textYde.BackColor = Color.White

                textZde.ReadOnly = False
                rutpunto(vcadena44)
                textZde.Text = vcadena44
                rut_decimales(3, 6, textZde.Text)
                textZde.BackColor = Color.White

                textRotXde.ReadOnly = False
                ' The rotation and scale values use the 8 argument of rut_decimales, as in the
                ' read-only view, and become editable.
                rutpunto(vcadena55)
                textRotXde.Text = vcadena55
                rut_decimales(3, 8, textRotXde.Text)
                textRotXde.BackColor = Color.White

                textRotYde.ReadOnly = False
                rutpunto(vcadena66)
                textRotYde.Text = vcadena66
                rut_decimales(3, 8, textRotYde.Text)
                textRotYde.BackColor = Color.White


                textRotZde.ReadOnly = False
                rutpunto(vcadena77)
                textRotZde.Text = vcadena77
                rut_decimales(3, 8, textRotZde.Text)
                textRotZde.BackColor = Color.White


                textSde.ReadOnly = False
                rutpunto(vcadena88)
                textSde.Text = vcadena88
                rut_decimales(3, 8, textSde.Text)
                textSde.BackColor = Color.White


                textXa.ReadOnly = False
                ' The second group draws on vcadena222 to vcadena444 for its translations, in the
                ' same order as the first group.
                rutpunto(vcadena222)
                textXa.Text = vcadena222
                rut_decimales(3, 6, textXa.Text)
                textXa.BackColor = Color.White


                textYa.ReadOnly = False
                rutpunto(vcadena333)
                textYa.Text = vcadena333
                rut_decimales(3, 6, textYa.Text)
                textYa.BackColor = Color.White

                textZa.ReadOnly = False
                rutpunto(vcadena444)
                textZa.Text = vcadena444
                rut_decimales(3, 6, textZa.Text)
                textZa.BackColor = Color.White


                textRotXa.ReadOnly = False
                ' vcadena555 to vcadena888 feed the second group's rotation and scale boxes. This
                ' is the last shift value loaded on this path.
                rutpunto(vcadena555)
                textRotXa.Text = vcadena555
                rut_decimales(3, 8, textRotXa.Text)
                textRotXa.BackColor = Color.White


                textRotYa.ReadOnly = False
                rutpunto(vcadena666)
                textRotYa.Text = vcadena666
                rut_decimales(3, 8, textRotYa.Text)
                textRotYa.BackColor = Color.White


                textRotZa.ReadOnly = False
                rutpunto(vcadena777)
                textRotZa.Text = vcadena777
                rut_decimales(3, 8, textRotZa.Text)
                textRotZa.BackColor = Color.White


                textSa.ReadOnly = False
                rutpunto(vcadena888)
                textSa.Text = vcadena888
                rut_decimales(3, 8, textSa.Text)
                textSa.BackColor = Color.White

            End If


            ' Every other TipoUso value edits the existing row. It loads the ellipsoid, projection
            ' and datum exactly as the seven-parameter mode does, but it does not set the shift
            ' boxes.
            If TipoUso <> "creandopais" And TipoUso <> "CreandoPais_7Param" Then
                rut_inicializarCombos()

                'buscamos coordenadas iniciales del elipsoide Global
                INIzona = Trim(mattabla(posi, 5))
                ' As in the seven-parameter mode, INIzona and INIdatum capture the trimmed zone
                ' and datum before any control is touched.
                INIdatum = Trim(mattabla(posi, 18))

                comboElipG.Items.Clear()
                comboElipG.Items.Add("WGS84")
                comboElipG.SelectedIndex = 0
                rut_localizadatos_elipsoide("WGS84", a, b, Valor)
                aplanamiento = (Val(a) - Val(b)) / Val(a)
                textAglobal.Text = Format(Val(a), "0.000000")
                textBglobal.Text = Format(Val(b), "0.000000")
                textachataglobal.Text = Format(1 / aplanamiento, "0.000000")

                'zona local
                comboElipL.DropDownStyle = ComboBoxStyle.DropDownList

                ' Same Valor-to-index rule as above: Valor − 1 up to totmattablaelipsoidesori,
                ' Valor itself beyond it.
                rut_localizadatos_elipsoide(mattabla(posi, 4), a, b, Valor)
                If Valor <= totmattablaelipsoidesori Then
                    comboElipL.SelectedIndex = Valor - 1
                    comboElipL.BackColor = Color.White
                End If

                If Valor > totmattablaelipsoidesori Then
                    comboElipL.SelectedIndex = Valor 'lo añadimos al último y se ve como tal
                    comboElipL.BackColor = Color.White
                End If

                aplanamiento = (Val(a) - Val(b)) / Val(a)
                textAlocal.Text = Format(Val(a), "0.000000")
                textBlocal.Text = Format(Val(b), "0.000000")
                textachatalocal.Text = Format(1 / aplanamiento, "0.000000")

                textAlocal.BackColor = Color.LightGray
                textBlocal.BackColor = Color.LightGray
                textachatalocal.BackColor = Color.LightGray


                ' A blank projection column skips the whole block. The panels, ComboProyec, Huso1
                ' and Hemi1 then stay as rut_inicializarCombos and earlier calls left them.
                If Trim(mattabla(posi, 3)) <> "" Then

                    Huso1.Enabled = False
                    Huso1.BackColor = Color.LightGray
                    Hemi1.Enabled = False
                    Hemi1.BackColor = Color.LightGray

                    If Trim(mattabla(posi, 3)) = "Transversal Mercator" Then
                        ComboProyec.SelectedIndex = 0
                    End If

                    If Trim(mattabla(posi, 3)) = "Lambert (1SP)" Then
                        ComboProyec.SelectedIndex = 1
                    End If

                    If Trim(mattabla(posi, 3)) = "Lambert (2SP)" Then
                        ComboProyec.SelectedIndex = 2
                    End If


                    'mercator 
                    If ComboProyec.Text = "Transversal Mercator" Then

                        ' The Mercator loading below repeats the seven-parameter mode case by
                        ' case. A change to either copy must be made to both.
                        If checkUTM.Checked = False Then
                            checkUTM.Visible = True
                            labelUTM.Visible = True
                            labelHuso1.Visible = True
                            Huso1.Visible = True
                            LabelHemi1.Visible = True
                            Hemi1.Visible = True


                            textZona.ReadOnly = False
                            textZona.Text = Trim(mattabla(posi, 5))
                            textZona.BackColor = Color.White

                            If Trim(mattabla(posi, 2)) = "N" Then
                                comboLocalizacion.SelectedIndex = 0
                                comboLocalizacion.BackColor = Color.White
                            Else
                                comboLocalizacion.SelectedIndex = 1
                                comboLocalizacion.BackColor = Color.White
                            End If

                            textLadCentral.ReadOnly = False
                            textLadCentral.Text = mattabla(posi, 6)
                            textLadCentral.BackColor = Color.White


                            If Trim(mattabla(posi, 7)) = "N" Then
                                comboHemisferio.SelectedIndex = 0
                                comboHemisferio.BackColor = Color.White
                            Else
                                comboHemisferio.SelectedIndex = 1
                                comboHemisferio.BackColor = Color.White
                            End If

                            textLonCentral.ReadOnly = False
                            textLonCentral.Text = mattabla(posi, 8)
                            textLonCentral.BackColor = Color.White


                            If Trim(mattabla(posi, 9)) = "E" Then
                                comboLongitud.SelectedIndex = 0
                                comboLongitud.BackColor = Color.White
                            Else
                                comboLongitud.SelectedIndex = 1
                                comboLongitud.BackColor = Color.White
                            End If

                            textFalsoN.ReadOnly = False
                            textFalsoN.Text = mattabla(posi, 10)
                            textFalsoN.BackColor = Color.White

                            textFalsoE.ReadOnly = False
                            textFalsoE.Text = mattabla(posi, 11)
                            textFalsoE.BackColor = Color.White

                            textFacEscala.ReadOnly = False
                            textFacEscala.Text = mattabla(posi, 12)
                            textFacEscala.BackColor = Color.White


                            If Trim(mattabla(posi, 13)) = "N" Then
                                comboLadPos.SelectedIndex = 0
                                comboLadPos.BackColor = Color.White
                            Else
                                comboLadPos.SelectedIndex = 1
                                comboLadPos.BackColor = Color.White
                            End If


                            If Trim(mattabla(posi, 14)) = "E" Then
                                comboLonPos.SelectedIndex = 0
                                comboLonPos.BackColor = Color.White
                            Else
                                comboLonPos.SelectedIndex = 1
                                comboLonPos.BackColor = Color.White
                            End If

                            If Trim(mattabla(posi, 15)) = "N" Then
                                comboDirecAcimut.SelectedIndex = 0
                                comboDirecAcimut.BackColor = Color.White
                            Else
                                comboDirecAcimut.SelectedIndex = 1
                                comboDirecAcimut.BackColor = Color.White
                            End If
                        Else


                            checkUTM.Visible = True
                            labelUTM.Visible = True
                            labelHuso1.Visible = True
                            Huso1.Visible = True
                            LabelHemi1.Visible = True
                            Hemi1.Visible = True

                            textZona.ReadOnly = True
                            textZona.BackColor = Color.LightGray

                            textLadCentral.ReadOnly = True
                            textLadCentral.BackColor = Color.LightGray

                            textLonCentral.ReadOnly = True
                            textLonCentral.BackColor = Color.LightGray

                            textFalsoN.ReadOnly = True
                            textFalsoN.BackColor = Color.LightGray

                            textFalsoE.ReadOnly = True
                            textFalsoE.BackColor = Color.LightGray

                            textFacEscala.ReadOnly = True
                            textFacEscala.BackColor = Color.LightGray


                            Huso1.Enabled = True
                            Huso1.BackColor = Color.White
                            Hemi1.Enabled = True
                            Hemi1.BackColor = Color.White

                            ' Column 38 is again read as a 1-based Huso1 position, so "30" selects
                            ' index 29.
                            Huso1.SelectedIndex = Val(mattabla(posi, 38)) - 1

                            If Trim(mattabla(posi, 2)) = "N" Then
                                Hemi1.SelectedIndex = 0
                            Else
                                Hemi1.SelectedIndex = 1
                            End If

                        End If
                    End If

                    'lambert 1 paralelo
                    If ComboProyec.Text = "Lambert (1SP)" Then

                        ' The 1SP fields load here exactly as in the seven-parameter mode,
                        ' including the "N" and "E" index rules.
                        textZona1sp.Text = Trim(mattabla(posi, 5))
                        textZona1sp.BackColor = Color.White

                        If Trim(mattabla(posi, 2)) = "N" Then
                            comboLocalizacion1sp.SelectedIndex = 0
                            comboLocalizacion1sp.BackColor = Color.White
                        Else
                            comboLocalizacion1sp.SelectedIndex = 1
                            comboLocalizacion1sp.BackColor = Color.White
                        End If


                        textLadCentral1sp.Text = mattabla(posi, 6)
                        textLadCentral1sp.BackColor = Color.White


                        If Trim(mattabla(posi, 7)) = "N" Then
                            comboHemisferio1sp.SelectedIndex = 0
                            comboHemisferio1sp.BackColor = Color.White
                        Else
                            comboHemisferio1sp.SelectedIndex = 1
                            comboHemisferio1sp.BackColor = Color.White
                        End If

                        textLonCentral1sp.Text = mattabla(posi, 8)
                        textLonCentral1sp.BackColor = Color.White

                        If Trim(mattabla(posi, 9)) = "E" Then
                            comboLongitud1sp.SelectedIndex = 0
                            comboLongitud1sp.BackColor = Color.White
                        Else
                            comboLongitud1sp.SelectedIndex = 1
                            comboLongitud1sp.BackColor = Color.White
                        End If

                        textFalsoN1sp.Text = mattabla(posi, 10)
                        textFalsoN1sp.BackColor = Color.White

                        textFalsoE1sp.Text = mattabla(posi, 11)
                        textFalsoE1sp.BackColor = Color.White

                        textFacEscala1sp.Text = mattabla(posi, 12)
                        textFacEscala1sp.BackColor = Color.White


                        If Trim(mattabla(posi, 13)) = "N" Then
                            comboLadPos1sp.SelectedIndex = 0
                            comboLadPos1sp.BackColor = Color.White
                        Else
                            comboLadPos1sp.SelectedIndex = 1
                            comboLadPos1sp.BackColor = Color.White
                        End If

                        If Trim(mattabla(posi, 14)) = "E" Then
                            comboLonPos1sp.SelectedIndex = 0
                            comboLonPos1sp.BackColor = Color.White
                        Else
                            comboLonPos1sp.SelectedIndex = 1
                            comboLonPos1sp.BackColor = Color.White
                        End If

                        If Trim(mattabla(posi, 15)) = "N" Then
                            comboDirecAcimut1sp.SelectedIndex = 0
                            comboDirecAcimut1sp.BackColor = Color.White
                        Else
                            comboDirecAcimut1sp.SelectedIndex = 1
                            comboDirecAcimut1sp.BackColor = Color.White
                        End If

                    End If

                    'lambert 2 paralelos
                    If ComboProyec.Text = "Lambert (2SP)" Then

                        ' The 2SP fields load here exactly as in the seven-parameter mode, with
                        ' the parallels from columns 16 and 17.
                        textZona2sp.Text = Trim(mattabla(posi, 5))
                        textZona2sp.BackColor = Color.White

                        If Trim(mattabla(posi, 2)) = "N" Then
                            comboLocalizacion2sp.SelectedIndex = 0
                            comboLocalizacion2sp.BackColor = Color.White
                        Else
                            comboLocalizacion2sp.SelectedIndex = 1
                            comboLocalizacion2sp.BackColor = Color.White
                        End If


                        textLadCentral2sp.Text = mattabla(posi, 6)
                        textLadCentral2sp.BackColor = Color.White

                        If Trim(mattabla(posi, 7)) = "N" Then
                            comboHemisferio2sp.SelectedIndex = 0
                            comboHemisferio2sp.BackColor = Color.White
                        Else
                            comboHemisferio2sp.SelectedIndex = 1
                            comboHemisferio2sp.BackColor = Color.White
                        End If


                        textLonCentral2sp.Text = mattabla(posi, 8)
                        textLonCentral2sp.BackColor = Color.White


                        If Trim(mattabla(posi, 9)) = "E" Then
                            comboLongitud2sp.SelectedIndex = 0
                            comboLongitud2sp.BackColor = Color.White
                        Else
                            comboLongitud2sp.SelectedIndex = 1
                            comboLongitud2sp.BackColor = Color.White
                        End If

                        textFalsoN2sp.Text = mattabla(posi, 10)
                        textFalsoN2sp.BackColor = Color.White

                        textFalsoE2sp.Text = mattabla(posi, 11)
                        textFalsoE2sp.BackColor = Color.White

                        textParalelo12sp.Text = mattabla(posi, 16)
                        textParalelo12sp.BackColor = Color.White

                        textParalelo22sp.Text = mattabla(posi, 17)
                        textParalelo22sp.BackColor = Color.White


                        If Trim(mattabla(posi, 13)) = "N" Then
                            comboLadPos2sp.SelectedIndex = 0
                            comboLadPos2sp.BackColor = Color.White
                        Else
                            comboLadPos2sp.SelectedIndex = 1
                            comboLadPos2sp.BackColor = Color.White
                        End If

                        If Trim(mattabla(posi, 14)) = "E" Then
                            comboLonPos2sp.SelectedIndex = 0
                            comboLonPos2sp.BackColor = Color.White
                        Else
                            comboLonPos2sp.SelectedIndex = 1
                            comboLonPos2sp.BackColor = Color.White
                        End If


                        If Trim(mattabla(posi, 15)) = "N" Then
                            comboDirecAcimut2sp.SelectedIndex = 0
                            comboDirecAcimut2sp.BackColor = Color.White
                        Else
                            comboDirecAcimut2sp.SelectedIndex = 1
                            comboDirecAcimut2sp.BackColor = Color.White
                        End If

                    End If

                End If


                'datum
                textDatum.Text = Trim(mattabla(posi, 18))
                ' The datum is shown trimmed and editable. The method selection below is derived
                ' from column 19, not fixed.
                textDatum.BackColor = Color.White

                ' The trimmed column 19 maps to comboMetodo: "Sin transformación" or Frase9 give
                ' 0, "Molodensky" gives 1. Text matching none of the three tests leaves the index
                ' set by rut_inicializarCombos.
                If Trim(mattabla(posi, 19)) = "Sin transformación" Or Trim(mattabla(posi, 19)) = Frase9 Then comboMetodo.SelectedIndex = 0
                If Trim(mattabla(posi, 19)) = "Molodensky" Then comboMetodo.SelectedIndex = 1
                ' Both "Siete parámetros" and Frase10 select index 2, the same entry the
                ' seven-parameter mode forces.
                If Trim(mattabla(posi, 19)) = "Siete parámetros" Or Trim(mattabla(posi, 19)) = Frase10 Then comboMetodo.SelectedIndex = 2

            End If
        End If

        ' The snapshot is taken only on the first call while datosInicialesGuardados is False, so
        ' it holds the state of the first display. Later calls leave it alone until the flag is
        ' cleared.
        If datosInicialesGuardados = False Then
            rut_guardarDatosIniciales()
            ' The flag is set only after rut_guardarDatosIniciales returns. If that call throws,
            ' the flag stays False and the next call tries the snapshot again.
            datosInicialesGuardados = True
        End If

    End Sub

#End Region

#End Region

End Class
