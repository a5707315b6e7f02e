' Validates and saves a geodetic calibration edited on the form. The save handler checks required
' fields in three groups and stops at the first group with a gap. Unless AplicaOrigen is set, it
' may ask whether to create a new country record or overwrite the current one, and may open
' FormcambioZonaDatum so the user can change the zone or datum first. It then writes the record to
' the random-access file Geodesica2.tab, whose record 1 is a header holding the last used record
' number. If the ellipsoid is not in the original ellipsoid table, it is also stored in
' Elipsoide2.tab; both tables are then reloaded and the form closes.
Imports System.Windows.Forms
Imports System.IO.Compression
Partial Public Class FormEditCalGeo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Three flags collect missing input: sw1 for the ellipsoid name and its axes, sw2 for the
    ''' fields of the chosen projection, and sw3 for the datum and shift parameters. Only the first
    ''' flag that is set, in that order, gets a message, and the handler returns without writing
    ''' anything.
    ''' </summary>
    Private Sub Button_Guardar_Click(sender As System.Object, e As System.EventArgs) Handles Button_Guardar.Click
        Dim trzon, zona As String
        Dim n, di, col, r As Integer
        Dim resp, resp2, origen As Boolean
        ' regcg and regel are the records written to the two .tab files, and Len of each is used
        ' as the fixed record length when those files are opened in Random mode.
        Dim regcg As New regisCalGeo
        Dim regel As New regisElipsoide
        ' A single dialog instance serves every zone and datum prompt below; the branch conditions
        ' exclude each other, so at most one prompt is shown.
        Dim formbis As New FormcambioZonaDatum
        Dim sw1, sw2, sw3 As Boolean
        sw1 = False : sw2 = False : sw3 = False
        'CEROS
        If Trim(comboElipL.Text) = "" Then
            sw1 = True
        End If
       
        If Trim(textAlocal.Text) = "" Then
            sw1 = True
        End If

        If Trim(textBlocal.Text) = "" Then
            sw1 = True
        End If

        ' Projections are matched by exact combo text, so a projection name that matches none of
        ' the three skips these checks. Lambert (2SP) needs two standard parallels instead of a
        ' scale factor.
        If ComboProyec.Text = "Transversal Mercator" Then
            If Trim(textZona.Text) = "" Then
                sw2 = True
            End If
            If Trim(textLonCentral.Text) = "" Then
                sw2 = True
            End If
            If Trim(textLadCentral.Text) = "" Then
                sw2 = True
            End If
            If Trim(textFalsoE.Text) = "" Then
                sw2 = True
            End If
            If Trim(textFalsoN.Text) = "" Then
                sw2 = True
            End If
            If Trim(textFacEscala.Text) = "" Then
                sw2 = True
            End If
        End If

        If ComboProyec.Text = "Lambert (1SP)" Then
            If Trim(textZona1sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textLonCentral1sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textLadCentral1sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textFalsoE1sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textFalsoN1sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textFacEscala1sp.Text) = "" Then
                sw2 = True
            End If
        End If

        If ComboProyec.Text = "Lambert (2SP)" Then
            If Trim(textZona2sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textLonCentral2sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textLadCentral2sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textFalsoE2sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textFalsoN2sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textParalelo12sp.Text) = "" Then
                sw2 = True
            End If
            If Trim(textParalelo22sp.Text) = "" Then
                sw2 = True
            End If
        End If

        ' An empty datum is filled in only when the method is frase9: with "WGS84" for the WGS84
        ' ellipsoid, otherwise with frase9 itself. With any other method an empty datum counts as
        ' missing.
        If Trim(textDatum.Text) = "" Then
            If Trim(comboElipL.Text) = "WGS84" And Trim(comboMetodo.Text) = frase9 Then
                textDatum.Text = "WGS84"
            ElseIf Not Trim(comboElipL.Text) = "WGS84" And Trim(comboMetodo.Text) = frase9 Then
                textDatum.Text = frase9
            Else
                sw3 = True
            End If
            
        End If

        ' All six translation components are required for every method, while rotations and scale
        ' are checked only for "Siete parámetros".
        If Trim(textXde.Text) = "" Then
            sw3 = True
        End If
        If Trim(textYde.Text) = "" Then
            sw3 = True
        End If
        If Trim(textZde.Text) = "" Then
            sw3 = True
        End If
        If Trim(textXa.Text) = "" Then
            sw3 = True
        End If
        If Trim(textYa.Text) = "" Then
            sw3 = True
        End If
        If Trim(textZa.Text) = "" Then
            sw3 = True
        End If

        If comboMetodo.Text = "Siete parámetros" Then
            If Trim(textRotXde.Text) = "" Then
                sw3 = True
            End If
            If Trim(textRotYde.Text) = "" Then
                sw3 = True
            End If
            If Trim(textRotZde.Text) = "" Then
                sw3 = True
            End If
            If Trim(textSde.Text) = "" Then
                sw3 = True
            End If

            If Trim(textRotXa.Text) = "" Then
                sw3 = True
            End If
            If Trim(textRotYa.Text) = "" Then
                sw3 = True
            End If
            If Trim(textRotZa.Text) = "" Then
                sw3 = True
            End If
            If Trim(textSa.Text) = "" Then
                sw3 = True
            End If
        End If
        If sw1 = True Then
            MsgBox(frase2, MsgBoxStyle.Critical, frase0)
            Exit Sub
        End If

        If sw2 = True Then
            MsgBox(frase3, MsgBoxStyle.Critical, frase0)
            Exit Sub
        End If

        If sw3 = True Then
            MsgBox(frase4, MsgBoxStyle.Critical, frase0)
            Exit Sub
        End If


        ' When AplicaOrigen is True, no file is written and the form simply closes.
        If AplicaOrigen = False Then

            ' In the two creation modes there is no prompt, and TipoUso keeps its value, so the
            ' record is appended further down.
            If Not TipoUso = "creandopais" And Not TipoUso = "CreandoPais_7Param" Then
                zona = ""
                ' The zone is read from the text box group at the projection's list position 0, 1
                ' or 2; any other index leaves zona empty.
                If ComboProyec.SelectedIndex = 0 Then
                    zona = Trim(textZona.Text)
                End If
                If ComboProyec.SelectedIndex = 1 Then
                    zona = Trim(textZona1sp.Text)
                End If
                If ComboProyec.SelectedIndex = 2 Then
                    zona = Trim(textZona2sp.Text)
                End If
                ' mensaje shows frase5 and returns the user's choice in r, and only the values 6,
                ' 7 and 8 are acted on below.
                mensaje(frase5, "ASC", frase0, r)
                ' If the datum or zone differs from INIdatum or INIzona, r = 6 switches to
                ' appending a new record. r = 7 clears TipoUso, so record posi2 is overwritten,
                ' and r = 8 cancels the save.
                If Not Trim(textDatum.Text) = Trim(INIdatum) Or Not zona = Trim(INIzona) Then
                    If r = 6 Then
                        TipoUso = "creandopais"
                    End If
                    If r = 7 Then
                        TipoUso = ""
                    End If
                    If r = 8 Then
                        Exit Sub
                    End If
                Else
                    If r = 6 Then
                        ' With datum and zone unchanged, choice 6 asks rut_compruebaDiferencias
                        ' for the flags resp, resp2 and origen, and these decide whether the zone,
                        ' the datum or both may be edited in the dialog.
                        rut_compruebaDiferencias(resp, resp2, origen)
                        If resp = True And origen = False And resp2 = False Then
                            'Cambio de zona y dátum
                            formbis.rotulo = frase11
                            formbis.activaZona = True
                            formbis.txtZona = zona
                            formbis.activaDatum = True
                            formbis.txtDatum = textDatum.Text
                            formbis.ShowDialog()
                            ' If the dialog comes back with both zone and datum empty, the save is
                            ' cancelled.
                            If formbis.txtZona = "" And formbis.txtDatum = "" Then
                                Exit Sub
                            End If
                            ' ponZona writes the new zone into the selected projection's zone box,
                            ' which is the same box that fills cgZona later on.
                            ponZona(formbis.txtZona)
                            textDatum.Text = formbis.txtDatum
                        End If
                        If origen = True And resp2 = False Then
                            'cambio de dátum
                            formbis.rotulo = frase12
                            formbis.activaZona = False
                            formbis.txtZona = zona
                            formbis.activaDatum = True
                            formbis.txtDatum = textDatum.Text
                            formbis.ShowDialog()
                            If formbis.txtZona = "" And formbis.txtDatum = "" Then
                                Exit Sub
                            End If
                            ponZona(formbis.txtZona)
                            textDatum.Text = formbis.txtDatum
                        End If
                        If origen = False And resp2 = True Then
                            'cambio de zona
                            formbis.rotulo = frase13
                            formbis.activaZona = True
                            formbis.txtZona = zona
                            formbis.activaDatum = False
                            formbis.txtDatum = textDatum.Text
                            formbis.ShowDialog()
                            If formbis.txtZona = "" And formbis.txtDatum = "" Then
                                Exit Sub
                            End If
                            ponZona(formbis.txtZona)
                            textDatum.Text = formbis.txtDatum
                        End If
                        If origen = True And resp2 = True Then
                            formbis.rotulo = frase14
                            formbis.activaZona = True
                            formbis.txtZona = zona
                            formbis.activaDatum = True
                            formbis.txtDatum = textDatum.Text
                            formbis.ShowDialog()
                            If formbis.txtZona = "" And formbis.txtDatum = "" Then
                                Exit Sub
                            End If
                            ponZona(formbis.txtZona)
                            textDatum.Text = formbis.txtDatum
                        End If

                        ' TipoUso is set here even when none of the four dialog branches ran, so
                        ' choice 6 always appends a new record instead of overwriting.
                        TipoUso = "creandopais_modifi"
                    End If
                    If r = 7 Then
                        TipoUso = ""
                    End If
                    If r = 8 Then
                        Exit Sub
                    End If

                End If

            End If

            'Creando en directorio Geoides el fichero Geodesica2 si no existe

            trzon = Dir(oProyecto.direccionbase + "\Geoides\Geodesica2.tab", FileAttribute.Normal)
            ' Dir returns an empty string when the file is missing. The new file gets a header
            ' record whose cgPais is "1", so the first appended record lands at position 2.
            If trzon = "" Then
                n = Len(regcg)
                di = FreeFile()
                FileOpen(di, oProyecto.direccionbase + "\Geoides\Geodesica2.tab", OpenMode.Random, OpenAccess.ReadWrite, , n)
                regcg.cgPais = "1"
                FilePut(di, regcg, 1)
                FileClose(di)
            End If


            n = Len(regcg)
            di = FreeFile()
            FileOpen(di, oProyecto.direccionbase + "\Geoides\Geodesica2.tab", OpenMode.Random, OpenAccess.ReadWrite, , n)

            ' col holds the header's last used record number. For an edit, regcg is then reloaded
            ' from posi2, so fields not assigned below keep their stored values.
            FileGet(di, regcg, 1)
            col = Val(regcg.cgPais)
            If Not TipoUso = "creandopais" And Not TipoUso = "CreandoPais_7Param" And Not TipoUso = "creandopais_modifi" Then
                FileGet(di, regcg, posi2)
            End If

            regcg.cgPais = NombrePais
            regcg.cgElipsoide = comboElipL.Text
            regcg.cgProyeccion = ComboProyec.Text

            ' Only the selected projection's controls are copied. The UTM flag and zone number
            ' (huso) are stored only for Transversal Mercator.
            If ComboProyec.Text = "Transversal Mercator" Then
                If checkUTM.Checked = True Then
                    regcg.cgUTM = "si"
                    regcg.cgHUSO = Trim(Huso1.Text)
                Else
                    regcg.cgUTM = "no"
                    regcg.cgHUSO = Trim(Huso1.Text)
                End If
                regcg.cgZona = textZona.Text
                regcg.cgLocalizacion = comboLocalizacion.Text

                regcg.cgLonCentral = textLonCentral.Text
                regcg.cgLongitud = comboLongitud.Text
                regcg.cgLatCentral = textLadCentral.Text
                regcg.cgHemisferio = comboHemisferio.Text
                regcg.cgFalsoEste = textFalsoE.Text
                regcg.cgFalsoNorte = textFalsoN.Text
                regcg.cgFacEscala = textFacEscala.Text
                regcg.cgLonPositiva = comboLonPos.Text
                regcg.cgLatPositiva = comboLadPos.Text
                regcg.cgDirecAcimut = comboDirecAcimut.Text

            End If

            If ComboProyec.Text = "Lambert (1SP)" Then
                regcg.cgZona = textZona1sp.Text
                regcg.cgLocalizacion = comboLocalizacion1sp.Text
                regcg.cgLonCentral = textLonCentral1sp.Text
                regcg.cgLongitud = comboLongitud1sp.Text
                regcg.cgLatCentral = textLadCentral1sp.Text
                regcg.cgHemisferio = comboHemisferio1sp.Text
                regcg.cgFalsoEste = textFalsoE1sp.Text
                regcg.cgFalsoNorte = textFalsoN1sp.Text
                regcg.cgFacEscala = textFacEscala1sp.Text
                regcg.cgLonPositiva = comboLonPos1sp.Text
                regcg.cgLatPositiva = comboLadPos1sp.Text
                regcg.cgDirecAcimut = comboDirecAcimut1sp.Text
            End If

            ' Lambert (2SP) stores its two parallels and assigns no scale factor.
            If ComboProyec.Text = "Lambert (2SP)" Then
                regcg.cgZona = textZona2sp.Text
                regcg.cgLocalizacion = comboLocalizacion2sp.Text
                regcg.cgLonCentral = textLonCentral2sp.Text
                regcg.cgLongitud = comboLongitud2sp.Text
                regcg.cgLatCentral = textLadCentral2sp.Text
                regcg.cgHemisferio = comboHemisferio2sp.Text
                regcg.cgFalsoEste = textFalsoE2sp.Text
                regcg.cgFalsoNorte = textFalsoN2sp.Text
                regcg.cgLonPositiva = comboLonPos2sp.Text
                regcg.cgLatPositiva = comboLadPos2sp.Text
                regcg.cgDirecAcimut = comboDirecAcimut2sp.Text
                regcg.cgParalelo1 = textParalelo12sp.Text
                regcg.cgParalelo2 = textParalelo22sp.Text
            End If

            regcg.cgDDatum = textDatum.Text
            regcg.cgMetodo = comboMetodo.Text
            ' Every transformation value, rotations and scale included, is passed to rutpunto
            ' before the text box content goes into the record, whatever method is chosen.
            rutpunto(textXde.Text) : regcg.cgXdeWGS84 = textXde.Text
            rutpunto(textYde.Text) : regcg.cgYdeWGS84 = textYde.Text
            rutpunto(textZde.Text) : regcg.cgZdeWGS84 = textZde.Text
            rutpunto(textRotXde.Text) : regcg.cgRotXdeWGS84 = textRotXde.Text
            rutpunto(textRotYde.Text) : regcg.cgRotYdeWGS84 = textRotYde.Text
            rutpunto(textRotZde.Text) : regcg.cgRotZdeWGS84 = textRotZde.Text
            rutpunto(textSde.Text) : regcg.cgSdeWGS84 = textSde.Text

            rutpunto(textXa.Text) : regcg.cgXaWGS84 = textXa.Text
            rutpunto(textYa.Text) : regcg.cgYaWGS84 = textYa.Text
            rutpunto(textZa.Text) : regcg.cgZaWGS84 = textZa.Text
            rutpunto(textRotXa.Text) : regcg.cgRotXaWGS84 = textRotXa.Text
            rutpunto(textRotYa.Text) : regcg.cgRotYaWGS84 = textRotYa.Text
            rutpunto(textRotZa.Text) : regcg.cgRotZaWGS84 = textRotZa.Text
            rutpunto(textSa.Text) : regcg.cgSaWGS84 = textSa.Text

            ' Appending example: a header value of "3" gives col 4, so the record is written at 4
            ' and the header is rewritten with Str(4). Str adds a leading space, which Val ignores
            ' when the header is read back.
            If TipoUso = "creandopais" Or TipoUso = "CreandoPais_7Param" Or TipoUso = "creandopais_modifi" Then
                col = col + 1
                FilePut(di, regcg, col)
                FileGet(di, regcg, 1)
                regcg.cgPais = Str(col)
                FilePut(di, regcg, 1)
                FileClose(di)
            Else
                ' An edit overwrites record posi2 in place and leaves the header unchanged.
                FilePut(di, regcg, posi2)
            End If
            FileClose(di)


            'FIN CALIBRACION GEODESICA


            'CREANDO O ACTUALIZANBDO CALIBRACION

            Dim sevi As String = ""
            Dim rdmmm As String = ""
            Dim numcali As Integer = -1
            ' The ellipsoid is looked up by name. numcali stays -1 if it is not found, and values
            ' up to totmattablaelipsoidesori belong to the original table, which is never written
            ' here.
            rut_localizadatos_elipsoide(Trim(comboElipL.Text), sevi, rdmmm, numcali)

            If numcali <> -1 And numcali <= totmattablaelipsoidesori Then
                '  ya existe la calibracion en el elipsoide.
            ElseIf numcali = -1 Or numcali > totmattablaelipsoidesori Then
                'Creando en directorio Geoides el fichero Elipsoide2 si no existe
                trzon = Dir(oProyecto.direccionbase + "\Geoides\Elipsoide2.tab", FileAttribute.Normal)
                ' A missing Elipsoide2.tab is created with header record "1", following the same
                ' header scheme as Geodesica2.tab.
                If trzon = "" Then
                    n = Len(regel)
                    di = FreeFile()
                    FileOpen(di, oProyecto.direccionbase + "\Geoides\Elipsoide2.tab", OpenMode.Random, OpenAccess.ReadWrite, , n)
                    regel.ecgElipsoide = "1"
                    FilePut(di, regel, 1)
                    FileClose(di)
                End If
                n = Len(regel)
                di = FreeFile()
                FileOpen(di, oProyecto.direccionbase + "\Geoides\Elipsoide2.tab", OpenMode.Random, OpenAccess.ReadWrite, , n)

                FileGet(di, regel, 1)
                col = Val(regel.ecgElipsoide)

                ' A new ellipsoid is appended after the header's count, and the header's
                ' ecgElipsoide is then updated to the new record number.
                If numcali = -1 Then
                    regel.ecgElipsoide = Trim(comboElipL.Text)
                    regel.ecgA = Trim(textAlocal.Text)
                    regel.ecgB = Trim(textBlocal.Text)
                    col = col + 1
                    FilePut(di, regel, col)
                    regel.ecgElipsoide = Str(col)
                    FilePut(di, regel, 1)
                    FileClose(di)
                Else
                    If numcali > totmattablaelipsoidesori Then
                        ' User ellipsoids come after the original ones, offset by one for the
                        ' header. With totmattablaelipsoidesori 20 and numcali 22, record 3 is
                        ' rewritten with the current name and axes.
                        FileGet(di, regel, numcali - totmattablaelipsoidesori + 1)
                        regel.ecgElipsoide = Trim(comboElipL.Text)
                        regel.ecgA = Trim(textAlocal.Text)
                        regel.ecgB = Trim(textBlocal.Text)
                        FilePut(di, regel, numcali - totmattablaelipsoidesori + 1)
                        FileClose(di)
                    End If
                End If

            End If
            'FIN CREANDO O ACTUALIZANBDO CALIBRACION


            cargar_tabla() : cargar_tabla_elipsoides()

            MsgBox(frase1, MsgBoxStyle.Information, frase0)
        End If
        ' The form closes both after a save and when AplicaOrigen skipped the save.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Index 1 and index 2 go to the two Lambert zone boxes. Any other index, including -1 when
    ''' nothing is selected, writes to the Transversal Mercator box.
    ''' </summary>
    Private Sub ponZona(valor As String)
        If ComboProyec.SelectedIndex = 1 Then
            textZona1sp.Text = valor
        ElseIf ComboProyec.SelectedIndex = 2 Then
            textZona2sp.Text = valor
        Else
            textZona.Text = valor
        End If
    End Sub

End Class
