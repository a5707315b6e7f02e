' Part of the coordinate-system editing form that finds a UTM zone in the shared table mattabla,
' shows that row's parameters in the form's controls, and maintains the ellipsoid list. New
' ellipsoids come from the FormAñadir_Elipso dialog, which reports cancellation through vcadena1.
' User ellipsoids are deleted straight from the random-access file Elipsoide2.tab. After any
' change to that file, the handlers reload the ellipsoid table, refill the combo, and only then
' set comboElipL's selection. The code also shows an ellipsoid's two axis values and the inverse
' of (a-b)/a. A single keystroke filter, repeated for every translation, rotation and scale text
' box, lets through only numeric input.
Partial Public Class FormEditCalGeo
    Inherits System.Windows.Forms.Form

#Region "Buscar posición de sistema de coordenadas UTM en la matriz "
    ''' <summary>
    ''' Builds the search key from the zone and the hemisphere word, for example "30" and "N" give
    ''' "30 North". It then scans rows 1 to totmattabla for the first row whose column 1 is "UTM"
    ''' and whose trimmed column 5 equals the key. With no match, posicion is left as the caller
    ''' passed it, so the caller must set it first.
    ''' </summary>
    Private Sub rut_localizarValores_UTM(ByVal ssHuso As String, ByVal ssHemisferio As String, ByRef posicion As Integer)
        Dim elemento As Integer

        Dim ssHemisferioL As String = ""

        ' Any hemisphere other than N or S leaves ssHemisferioL empty, so the key ends in a space.
        ' Column 5 is trimmed before the compare, so such a key never matches.
        If Trim(ssHemisferio) = "N" Then ssHemisferioL = "North"
        If Trim(ssHemisferio) = "S" Then ssHemisferioL = "South"

        Dim ssBuscar As String = Trim(ssHuso) + " " + ssHemisferioL

        For elemento = 1 To totmattabla
            If Trim(mattabla(elemento, 1)) = "UTM" Then
                If Trim(mattabla(elemento, 5)) = ssBuscar Then
                    posicion = elemento
                    Return
                End If
            End If
        Next
    End Sub

#End Region


    ''' <summary>
    ''' Copies columns 5 to 15 of row posi into the form and colours those controls LightGray. posi
    ''' must be a valid row, such as one found by rut_localizarValores_UTM, because nothing here
    ''' checks it.
    ''' </summary>
    Private Sub enseñardatos_UTM(ByVal posi As Integer)

        Huso1.BackColor = Color.White
        Hemi1.BackColor = Color.White

        '------------ ZONA HUSO---------------            
        textZona.Text = Trim(mattabla(posi, 5))
        textZona.BackColor = Color.LightGray

        '------LOCALIZACION APORTADA DESDE EL SISTEMA.           
        comboLocalizacion.Items.Clear()
        ' Each combo is cleared and given only the table's value, so index 0 is the single choice
        ' on offer.
        comboLocalizacion.Items.Add(Trim(mattabla(posi, 2)))
        comboLocalizacion.SelectedIndex = 0
        comboLocalizacion.BackColor = Color.LightGray

        '-----LATIGTUD DEL ORIGEN-------------
        textLadCentral.Text = mattabla(posi, 6)
        textLadCentral.BackColor = Color.LightGray

        '----- HEMISFERIO----------------
        comboHemisferio.Items.Clear()
        comboHemisferio.Items.Add(Trim(mattabla(posi, 7)))
        comboHemisferio.SelectedIndex = 0
        comboHemisferio.BackColor = Color.LightGray

        '-----LONGITUD DEL ORIGEN-------------
        textLonCentral.Text = mattabla(posi, 8)
        textLonCentral.BackColor = Color.LightGray

        '-----longit. relativa--------------
        Dim sscad As String = Trim(mattabla(posi, 9))
        ' A stored "O" is shown as "W". Any other value passes through unchanged, and column 14
        ' below gets the same treatment.
        If sscad = "O" Then sscad = "W"
        comboLongitud.Items.Clear()
        comboLongitud.Items.Add(sscad)
        comboLongitud.SelectedIndex = 0
        comboLongitud.BackColor = Color.LightGray

        '------NORTE FALSO DEL ORIGEN------------
        textFalsoN.Text = mattabla(posi, 10)
        textFalsoN.BackColor = Color.LightGray

        '-----ESTE FALSO DEL ORIGEN------------
        textFalsoE.Text = mattabla(posi, 11)
        textFalsoE.BackColor = Color.LightGray
        '-------FACTOR DE ESCALA-----------------
        textFacEscala.Text = mattabla(posi, 12)
        textFacEscala.BackColor = Color.LightGray

        '-----LADO POSITIVO LATITUD-------------
        comboLadPos.Items.Clear()
        comboLadPos.Items.Add(Trim(mattabla(posi, 13)))
        comboLadPos.SelectedIndex = 0
        comboLadPos.BackColor = Color.LightGray
        '-----LADO POSITIVO LONGITUD-------------

        sscad = Trim(mattabla(posi, 14))
        If sscad = "O" Then sscad = "W"
        comboLonPos.Items.Clear()
        comboLonPos.Items.Add(sscad)
        comboLonPos.SelectedIndex = 0
        comboLonPos.BackColor = Color.LightGray

        '-----DIRECCION DE ACIMUT-------------
        comboDirecAcimut.Items.Clear()
        comboDirecAcimut.Items.Add(Trim(mattabla(posi, 15)))
        comboDirecAcimut.SelectedIndex = 0
        comboDirecAcimut.BackColor = Color.LightGray

        ' The three Focus calls run in order, so focus ends on Huso1.
        textLonCentral.Focus()
        textLadCentral.Focus()
        Huso1.Focus()
    End Sub
#Region "añadir_Elipsoide"
    ''' <summary>
    ''' Shows the add dialog modally and stops if it set vcadena1 to "cancelar". Otherwise the table
    ''' is reloaded before the list is refilled, and the selection is set last, after the items
    ''' exist. An empty list gives Count - 1 = -1, which clears the selection.
    ''' </summary>
    Private Sub EditElipsoide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditElipsoide.Click
        FormAñadir_Elipso.ShowDialog()
        If vcadena1 = "cancelar" Then Return

        'actualiza tabla elipsoide
        cargar_tabla_elipsoides()
        'actualizalista desplegable
        rut_llenarlista_elipsoides()
        comboElipL.SelectedIndex = comboElipL.Items.Count - 1
    End Sub

    Private Sub EditElipsoide_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditElipsoide.MouseLeave

    End Sub

    Private Sub EditElipsoide_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EditElipsoide.MouseMove


    End Sub

    '---------------- rutina de buscar y enseñar  datosElipsoide-----------------------
    Private Sub buscarEnseñar_datosElipsoide()

        ' Takes the ellipsoid name from comboElipL and gets its two axis values as strings from
        ' rut_localizadatos_elipsoide. It shows both values to six decimals and shows the inverse
        ' of (a-b)/a. For example, a = 6378137 and b = 6356752.314245 give about 0.0033528107,
        ' displayed as "298.257224".
        Dim ssDesElip, ssEscuadra As String
        Dim auxsscodigo As String
        Dim contador As Integer
        Dim auxAc As Double
        ssDesElip = ""
        ssEscuadra = ""

        'buscar elipsoide
        auxsscodigo = Trim(comboElipL.Text)

        rut_localizadatos_elipsoide(auxsscodigo, ssDesElip, ssEscuadra, contador)

        'acciones----------------------------
        auxAc = (Val(ssDesElip) - Val(ssEscuadra)) / Val(ssDesElip)

        ' The zero test below checks the formatted boxes, not auxAc. The Double division above is
        ' done first, but its result is only used when both axes are nonzero.
        textAlocal.Text = Format(Val(ssDesElip), "0.000000")
        textBlocal.Text = Format(Val(ssEscuadra), "0.000000")
        If Not (Val(textAlocal.Text) = 0) And Not (Val(textBlocal.Text) = 0) Then

            textachatalocal.Text = Format(1 / auxAc, "0.000000")
            textachatalocal.BackColor = Color.LightGray
        Else
            ' When either axis is zero, the box shows "0.000000" rather than an inverse.
            textachatalocal.Text = Format(0, "0.000000")
            textachatalocal.BackColor = Color.LightGray
        End If

        Call rutpunto(textachatalocal.Text)
    End Sub
    ''' <summary>
    ''' Same flow as EditElipsoide_Click, started from the menu: dialog, cancel check, reload the
    ''' table, refill the list, select the last entry.
    ''' </summary>
    Private Sub menuElipAñadir_Click(sender As Object, e As EventArgs) Handles menuElipAñadir.Click
        FormAñadir_Elipso.ShowDialog()

        If vcadena1 = "cancelar" Then
            Return
        End If


        'actualiza tabla elipsoide
        cargar_tabla_elipsoides()

        'actualizalista desplegable
        rut_llenarlista_elipsoides()

        comboElipL.SelectedIndex = comboElipL.Items.Count - 1

    End Sub

    Private Sub menuElipEliminar_Click(sender As Object, e As EventArgs) Handles menuElipEliminar.Click
        Dim elemento, num_elipsoides, elipso, contador As Integer
        Dim ssElipsoi, ss_buscar As String
        Dim elipo_regis As regisElipsoide
        Dim longregistro, nfichero As Integer
        Dim n_elipsoides As Integer
        elipo_regis = New regisElipsoide
        elipso = comboElipL.SelectedIndex
        ' Only the user ellipsoids, listed after the built-in ones and the separator at index
        ' totmattablaelipsoidesori, can be deleted. Built-in ones get the warning in frase6, and the
        ' separator returns without any message.
        If elipso < totmattablaelipsoidesori Then
            'aviso que no puede Elimnar
            MsgBox(frase6, MsgBoxStyle.Information, "Atención")
        ElseIf elipso = totmattablaelipsoidesori Then
            Exit Sub
        ElseIf elipso > totmattablaelipsoidesori Then

            ' MsgBox returns the button pressed, and answering No leaves the file untouched.
            n_elipsoides = MsgBox(frase7 + comboElipL.Text, vbYesNo, "Atención")
            If n_elipsoides = vbNo Then Exit Sub
            ' In Random mode the record length comes from the regisElipsoide layout, so the file
            ' must have been written with this same structure.
            longregistro = Len(elipo_regis)
            nfichero = FreeFile()
            FileOpen(nfichero, oProyecto.direccionbase + "\Geoides\Elipsoide2.tab", OpenMode.Random, OpenAccess.ReadWrite, , longregistro)

            'si es el primer elemnto de la serie(numero de elipsoides almacenados)
            FileGet(nfichero, elipo_regis, 1)
            ' Record 1 holds, as text, the number of the last used record. Ellipsoids occupy
            ' records 2 to that number, so a value of 4 means three ellipsoids.
            num_elipsoides = Val(elipo_regis.ecgElipsoide)

            'si MEDIANTE LA DIRECCION DEL ELEMENTO BUSCADO (DADO POR EL DROPBOWLEN) NO COINCIDE VIA A LA LISTA YBUSCAMOS EN EL RESTO  DATOS DEL DROPBOWLEN.
            For elemento = 2 To num_elipsoides
                FileGet(nfichero, elipo_regis, elemento)
                ssElipsoi = Trim(elipo_regis.ecgElipsoide)
                'si la direccion elegida concuerda compara, el nombre
                ss_buscar = Trim(comboElipL.Text)
                If Len(ssElipsoi) > 1 Then
                    ' A name starting with Chr(0) comes from an unwritten record and is blanked so
                    ' it cannot match. Names of length 1 skip this test.
                    contador = Asc(Mid(ssElipsoi, 1, 1))
                    If contador = 0 Then ssElipsoi = ""
                End If
                If Trim(ssElipsoi) = Trim(ss_buscar) Then
                    ' A count of 2 means this was the only ellipsoid, so the header drops to "1"
                    ' and no data records remain.
                    If num_elipsoides = 2 Then
                        'solo hay un elipsoide(provinme de elimnar todos)
                        FileGet(nfichero, elipo_regis, 1)
                        elipo_regis.ecgElipsoide = "1"
                        FilePut(nfichero, elipo_regis, 1)
                    End If
                    If num_elipsoides > 2 Then
                        'hay mas de una elipsoides , hay que colocarlo al final
                        If num_elipsoides = elemento Then
                            ' si es el ultimo, borrar
                            FileGet(nfichero, elipo_regis, 1)
                            num_elipsoides = num_elipsoides - 1
                            elipo_regis.ecgElipsoide = Str(num_elipsoides)
                            FilePut(nfichero, elipo_regis, 1)
                        Else
                            ' Every later record moves down one slot. For example, with a count of
                            ' 5 and the match at record 3, record 4 goes to 3 and record 5 goes to
                            ' 4, and the count becomes 4. The old copy in record 5 stays in the
                            ' file but is no longer counted.
                            For contador = elemento + 1 To num_elipsoides
                                FileGet(nfichero, elipo_regis, contador)
                                FilePut(nfichero, elipo_regis, contador - 1)
                            Next

                            ' ahroa actualiza el contador en el primer registro y salimos
                            FileGet(nfichero, elipo_regis, 1)
                            num_elipsoides = num_elipsoides - 1
                            elipo_regis.ecgElipsoide = Str(num_elipsoides)
                            FilePut(nfichero, elipo_regis, 1)
                        End If
                    End If
                    'salir
                    FileClose(nfichero)
                    'actualiza tabla
                    cargar_tabla_elipsoides()
                    'actualizalista desp.
                    rut_llenarlista_elipsoides()
                    'se marca asi mismo para poder cambiarle el elipso
                    comboElipL.SelectedIndex = totmattablaelipsoidesori - 1
                    MsgBox(frase8, MsgBoxStyle.Information, "Atención")
                    Return

                End If
            Next

            'fin de lectura de registros de datos 
            FileClose(nfichero)
        End If


    End Sub

#End Region


    Private Sub textXde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textXde.Click

    End Sub
    Private Sub textYde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textYde.Click

    End Sub
    Private Sub textZde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textZde.Click

    End Sub
    Private Sub textRotXde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textRotXde.Click

    End Sub
    Private Sub textRotYde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textRotYde.Click

    End Sub

    Private Sub textRotZde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textRotZde.Click

    End Sub

    Private Sub textSde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textSde.Click

    End Sub

    Private Sub textRotXa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textRotXa.Click

    End Sub

    Private Sub textRotYa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textRotYa.Click

    End Sub

    Private Sub textRotZa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textRotZa.Click

    End Sub

    Private Sub textSa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textSa.Click

    End Sub

    '********************************************************************************
    '*                  rutinas que no dejan meter letras                           *
    '********************************************************************************
    Private Sub textXde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textXde.KeyPress
        ' Accepts digits, the sep character, control keys such as Backspace, "-" and "." and
        ' swallows every other key by setting Handled. For example, "5" is typed and "a" is
        ' ignored. Position and repetition are not checked, so text like "1-.-" can still be
        ' entered, and any later parsing must cope with it. Char.IsNumber also accepts numeric
        ' characters outside 0 to 9.
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub
    Private Sub textYde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textYde.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True

        End If
    End Sub
    Private Sub textZde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textZde.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If

    End Sub
    Private Sub textRotXde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textRotXde.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub
    Private Sub textRotYde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textRotYde.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub

    Private Sub textRotZde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textRotZde.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub
    Private Sub textSde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textSde.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same keystroke filter as the other boxes. Changing the accepted set means editing each of
    ''' the thirteen handlers.
    ''' </summary>
    Private Sub textXa_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textXa.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub
    Private Sub textYa_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textYa.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub
    Private Sub textZa_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textZa.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub

    Private Sub textRotXa_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textRotXa.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub
    Private Sub textRotYa_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textRotYa.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub

    Private Sub textRotZa_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textRotZa.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True

        End If
    End Sub
    Private Sub textSa_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textSa.KeyPress
        If (Not (Char.IsNumber(e.KeyChar) Or e.KeyChar.Equals(sep) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-" Or e.KeyChar = ".")) Then
            e.Handled = True
        End If
    End Sub

End Class
