' Shows the point records held in the shared list alist4 in a grid and writes them out as a
' comma-separated .asc file or a Word .doc table. On load the form reads its texts through
' leeretiqueta and the project settings from oProyecto, and counts the P and R records. It then
' fills the type and format combos, and the header texts and widths for value slots 1..26. Each
' report format, fixed or read from Forms_Informes.ini, reduces to a point-type filter and an
' ordered list of slot numbers. rut_valoresPunto turns one record into the 26 slot strings, and
' both report writers pick their columns from those strings through that list.
Imports Microsoft.Office.Interop
Public Class Form_Informe

    ''' <summary>
    ''' Localized texts filled by rut_cargarIdioma. The code uses frase0 as the message caption,
    ''' frase1..frase3 as the comboTipo items, frase5..frase11 as the fixed report formats, and
    ''' frase12..frase27 as Word headings and dialog filter names.
    ''' </summary>
    Dim frase0 As String
    Dim frase1 As String
    Dim frase2 As String
    Dim frase3 As String
    Dim frase4 As String
    Dim frase5 As String
    Dim frase6 As String
    Dim frase7 As String
    Dim frase8 As String
    Dim frase9 As String
    Dim frase10 As String
    Dim frase11 As String
    Dim frase12 As String
    Dim frase13 As String
    Dim frase14 As String
    Dim frase15 As String
    Dim frase16 As String
    Dim frase17 As String
    Dim frase18 As String
    Dim frase19 As String
    Dim frase20 As String
    Dim frase21 As String
    Dim frase22 As String
    Dim frase23 As String
    Dim frase24 As String
    Dim frase25 As String
    Dim frase26 As String
    Dim frase27 As String
    Dim frase28 As String
    Dim frase29 As String

    ''' <summary>
    ''' Header texts for value slots 1..26. Load copies them into mat_txtCabecera, so fraseNCab
    ''' heads the value that rut_valoresPunto stores in mat(N).
    ''' </summary>
    Dim frase1Cab As String
    Dim frase2Cab As String
    Dim frase3Cab As String
    Dim frase4Cab As String
    Dim frase5Cab As String
    Dim frase6Cab As String
    Dim frase7Cab As String
    Dim frase8Cab As String
    Dim frase9Cab As String
    Dim frase10Cab As String
    Dim frase11Cab As String
    Dim frase12Cab As String
    Dim frase13Cab As String
    Dim frase14Cab As String
    Dim frase15Cab As String
    Dim frase16Cab As String
    Dim frase17Cab As String
    Dim frase18Cab As String
    Dim frase19Cab As String
    Dim frase20Cab As String
    Dim frase21Cab As String
    Dim frase22Cab As String
    Dim frase23Cab As String
    Dim frase24Cab As String
    Dim frase25Cab As String
    Dim frase26Cab As String

    ''' <summary>
    ''' Record counts by type, set by rut_determinacionTipoPuntos. rut_llenadoGrid uses them as the
    ''' grid row count when comboTipo filters to P or R.
    ''' </summary>
    Dim NpuntosP As Integer
    Dim NpuntosR As Integer


    Dim griddisponible As Boolean = False
    ''' <summary>
    ''' Index 0 is never filled. Slot i holds the header for mat(i) of rut_valoresPunto and is also
    ''' what Form_seleccionCampos offers as option i.
    ''' </summary>
    Dim mat_txtCabecera(26) As String
    ''' <summary>
    ''' Word column widths per value slot. They are indexed like mat_txtCabecera and read only by
    ''' the .doc report.
    ''' </summary>
    Dim mat_tamCabecera(26) As Integer
    ''' <summary>
    ''' Slot numbers of the chosen format, in output order, at positions 1..Ncampos. Positions past
    ''' Ncampos may keep numbers from an earlier choice, but every reader stops at Ncampos.
    ''' </summary>
    Dim mat_listacampos(26) As Integer
    Dim Ncampos As Integer = 0
    Dim mINI As New CIniArray
    ''' <summary>
    ''' Custom formats in rows 1..totalpersonalizados: column 0 is the name shown in the combo,
    ''' column 1 the comma-separated slot list, and column 2 the type code "0", "1" or "2". Row 0 is
    ''' unused, so at most 50 formats fit.
    ''' </summary>
    Dim mat_personalizados(50, 2) As String
    Dim totalpersonalizados As Integer

    ''' <summary>
    ''' The order of steps matters. Texts are loaded before any combo is filled, and the type counts
    ''' exist before comboTipo's selection fires the first grid fill.
    ''' </summary>
    Private Sub Form_Informe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pais As String
        Dim datum As String
        Dim proyeccion As String

        ' Every fraseN used below, including the comboTipo items and the header texts, is empty
        ' until this call has run.
        rut_cargarIdioma()

        pais = oProyecto.geo_txtPais
        proyeccion = oProyecto.geo_txtProyeccion
        datum = oProyecto.geo_txtDatum

        txtPais.Text = Trim(pais)
        txtProyeccion.Text = Trim(proyeccion)
        txtDatum.Text = Trim(datum)

        ' The crane and tracking values are shown with three decimals. The .doc report later
        ' copies these textbox texts into its headings.
        txtAnchoGrua.Text = Format(oProyecto.grua_anchura, "0.000")
        txtLargoGrua.Text = Format(oProyecto.grua_longitud, "0.000")
        txtDistFrontalTracking.Text = Format(oProyecto.grua_distfrontalTracking, "0.000")
        txtDistLateralTracking.Text = Format(oProyecto.grua_distlateralTracking, "0.000")

        ' NpuntosP and NpuntosR must be set here, because setting comboTipo.SelectedIndex below
        ' runs rut_llenadoGrid, which sizes the grid from them.
        rut_determinacionTipoPuntos()


        comboTipo.Items.Clear()
        comboTipo.Items.Add(frase1)
        comboTipo.Items.Add(frase2)
        comboTipo.Items.Add(frase3)
        ' Changing the index from -1 to 0 raises SelectedIndexChanged, so the grid is first filled
        ' here with all records.
        comboTipo.SelectedIndex = 0


        ' The fixed formats go in first, at indices 0..6. Custom formats are appended after them,
        ' which is what the SelectedIndex - 6 lookup in Button_generarInforme_Click relies on.
        rut_cargarlistaFijos()
        rut_cargarlistaPersonalizados()

        ' Slot i gets frase{i}Cab. The same numbering is used by mat_listacampos and by the mat
        ' array of rut_valoresPunto.
        mat_txtCabecera(1) = frase1Cab
        mat_txtCabecera(2) = frase2Cab
        mat_txtCabecera(3) = frase3Cab
        mat_txtCabecera(4) = frase4Cab
        mat_txtCabecera(5) = frase5Cab
        mat_txtCabecera(6) = frase6Cab
        mat_txtCabecera(7) = frase7Cab
        mat_txtCabecera(8) = frase8Cab
        mat_txtCabecera(9) = frase9Cab
        mat_txtCabecera(10) = frase10Cab
        mat_txtCabecera(11) = frase11Cab
        mat_txtCabecera(12) = frase12Cab
        mat_txtCabecera(13) = frase13Cab
        mat_txtCabecera(14) = frase14Cab
        mat_txtCabecera(15) = frase15Cab
        mat_txtCabecera(16) = frase16Cab
        mat_txtCabecera(17) = frase17Cab
        mat_txtCabecera(18) = frase18Cab
        mat_txtCabecera(19) = frase19Cab
        mat_txtCabecera(20) = frase20Cab
        mat_txtCabecera(21) = frase21Cab
        mat_txtCabecera(22) = frase22Cab
        mat_txtCabecera(23) = frase23Cab
        mat_txtCabecera(24) = frase24Cab
        mat_txtCabecera(25) = frase25Cab
        mat_txtCabecera(26) = frase26Cab


        ' Widths by slot: slot 1 gets 40, slots 2, 3, 5 and 6 get 50, slot 4 gets 40, and slots
        ' 7..26 get 60. A format using slots 1,2,3,4 therefore yields Word columns of 40, 50, 50
        ' and 40.
        mat_tamCabecera(1) = 40
        mat_tamCabecera(2) = 50
        mat_tamCabecera(3) = 50
        mat_tamCabecera(4) = 40
        mat_tamCabecera(5) = 50
        mat_tamCabecera(6) = 50
        mat_tamCabecera(7) = 60
        mat_tamCabecera(8) = 60
        mat_tamCabecera(9) = 60
        mat_tamCabecera(10) = 60
        mat_tamCabecera(11) = 60
        mat_tamCabecera(12) = 60
        mat_tamCabecera(13) = 60
        mat_tamCabecera(14) = 60
        mat_tamCabecera(15) = 60
        mat_tamCabecera(16) = 60
        mat_tamCabecera(17) = 60
        mat_tamCabecera(18) = 60
        mat_tamCabecera(19) = 60
        mat_tamCabecera(20) = 60
        mat_tamCabecera(21) = 60
        mat_tamCabecera(22) = 60
        mat_tamCabecera(23) = 60
        mat_tamCabecera(24) = 60
        mat_tamCabecera(25) = 60
        mat_tamCabecera(26) = 60


    End Sub

    ''' <summary>
    ''' Hides the form before closing it.
    ''' </summary>
    Private Sub Button_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Salir.Click
        Me.Hide()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Turns the chosen format into a type filter and a slot list, asks for a file name, and sends
    ''' the export to the .doc or .asc writer according to the file extension.
    ''' </summary>
    Private Sub Button_generarInforme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_generarInforme.Click
        Dim nomInformeTot As String
        Dim nomInforme As String = ""
        Dim cadena As String
        Dim formato As String = "0"
        Dim tipo As String = ""
        Dim Nlista As Integer
        Dim listaformato() As String

        ' Indices 0..6 are the fixed formats added by rut_cargarlistaFijos in that order. Any
        ' higher index is a custom format.
        Select Case comboFormatInforme.SelectedIndex
            Case 0
                tipo = "P"
                ' Case 0 exports slots 1..4, meaning the point name and coorx, coory and coorz,
                ' for P records only.
                Ncampos = 4
                mat_listacampos(1) = 1
                mat_listacampos(2) = 2
                mat_listacampos(3) = 3
                mat_listacampos(4) = 4
            Case 1
                tipo = "P"
                Ncampos = 6
                mat_listacampos(1) = 1
                mat_listacampos(2) = 2
                mat_listacampos(3) = 3
                mat_listacampos(4) = 4
                mat_listacampos(5) = 5
                mat_listacampos(6) = 6
            Case 2
                tipo = "P"
                Ncampos = 6
                mat_listacampos(1) = 1
                mat_listacampos(2) = 2
                mat_listacampos(3) = 3
                mat_listacampos(4) = 4
                mat_listacampos(5) = 7
                mat_listacampos(6) = 8
            ' Case 3 writes the name, the first receiver's latitude, longitude and elevation
            ' (slots 9, 10, 11), then its status text and satellite count (slots 7, 8).
            Case 3
                tipo = "P"
                Ncampos = 6
                mat_listacampos(1) = 1
                mat_listacampos(2) = 9
                mat_listacampos(3) = 10
                mat_listacampos(4) = 11
                mat_listacampos(5) = 7
                mat_listacampos(6) = 8
            ' The R formats use slots 23..26, which hold nomPuntReplan, difX, difY and distancia.
            ' Case 4 orders them as 1, 23, 26, 24, 25, so distancia comes before difX and difY.
            Case 4
                tipo = "R"
                Ncampos = 5
                mat_listacampos(1) = 1
                mat_listacampos(2) = 23
                mat_listacampos(3) = 26
                mat_listacampos(4) = 24
                mat_listacampos(5) = 25
            Case 5
                tipo = "R"
                Ncampos = 5
                mat_listacampos(1) = 1
                mat_listacampos(2) = 2
                mat_listacampos(3) = 3
                mat_listacampos(4) = 4
                mat_listacampos(5) = 23
            Case 6
                tipo = "R"
                Ncampos = 7
                mat_listacampos(1) = 1
                mat_listacampos(2) = 23
                mat_listacampos(3) = 26
                mat_listacampos(4) = 24
                mat_listacampos(5) = 25
                mat_listacampos(6) = 7
                mat_listacampos(7) = 8
            Case Is > 6
                ' Custom row k sits at combo index k + 6. For example, the first custom format at
                ' index 7 reads row 1.
                cadena = Trim(mat_personalizados(comboFormatInforme.SelectedIndex - 6, 1))
                ' A list such as "1,2,3,23" splits into four items, so Ncampos becomes 4 and
                ' positions 1..4 get those slot numbers.
                listaformato = Split(cadena, ",")
                Nlista = listaformato.Count
                formato = Trim(mat_personalizados(comboFormatInforme.SelectedIndex - 6, 2))
                ' Type code "0" means both P and R are accepted ("T" in rut_valoresPunto). Any
                ' other code leaves tipo empty, and then rut_valoresPunto accepts no record, so
                ' only the header is written.
                If formato = "0" Then tipo = "T"
                If formato = "1" Then tipo = "P"
                If formato = "2" Then tipo = "R"
                Ncampos = Nlista
                If Nlista > 0 Then
                    For i = 1 To Nlista
                        ' Val turns an item with no leading digits into 0, which points at the
                        ' slot 0 that is never filled. Positions run 1..Nlista while the Split
                        ' items run 0..Nlista-1.
                        mat_listacampos(i) = Val(listaformato(i - 1))
                    Next
                End If
        End Select

        ' Reset clears the previous file name and filter before the dialog is set up again.
        dialogoInforme.Reset()
        dialogoInforme.InitialDirectory = oProyecto.ruta_puntosGPS
        ' The Word filter comes first, so .doc is the default choice in the dialog.
        dialogoInforme.Filter = frase14 + " (.doc)|*.doc|" + frase13 + " (.asc)|*.asc"

        If dialogoInforme.ShowDialog = Windows.Forms.DialogResult.OK Then
            nomInformeTot = dialogoInforme.FileName
            nomInforme = System.IO.Path.GetExtension(nomInformeTot)

            ' The extension is compared in upper case, so .doc and .DOC both go to Word. A file
            ' with any other extension produces no report.
            If UCase(nomInforme) = ".DOC" Then
                rut_generaInforme_DOC(nomInformeTot, tipo, Ncampos, comboFormatInforme.Text, mat_listacampos, mat_txtCabecera, mat_tamCabecera)
            End If

            If UCase(nomInforme) = ".ASC" Then
                rut_generaInforme_ASC(nomInformeTot, tipo, Ncampos, comboFormatInforme.Text, mat_listacampos, mat_txtCabecera)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens Form_seleccionCampos with the 26 slot headers as options, then reloads the format
    ''' combo so it matches the ini file as it stands after the dialog closes.
    ''' </summary>
    Private Sub Button_nuevoFormato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_nuevoFormato.Click
        Dim i As Integer
        Dim NuevoFormatoInforme As New Form_seleccionCampos


        ' For each option, column 0 is the header text, column 1 the slot number as text (Trim
        ' drops the leading space Str adds, so 7 becomes "7") and column 2 is empty.
        For i = 1 To 26
            NuevoFormatoInforme.mat_txtOpciones(i, 0) = mat_txtCabecera(i)
            NuevoFormatoInforme.mat_txtOpciones(i, 1) = Trim(Str(i))
            NuevoFormatoInforme.mat_txtOpciones(i, 2) = ""
        Next

        ' The dialog is modal, so the reload below only runs after it closes.
        NuevoFormatoInforme.ShowDialog()

        ' Both lists are rebuilt in this order to keep custom formats starting at index 7.
        ' rut_cargarlistaFijos also resets the selection to the first fixed format.
        rut_cargarlistaFijos()
        rut_cargarlistaPersonalizados()

    End Sub


    ''' <summary>
    ''' Refills the grid with the records of the chosen type: 0 shows all, 1 shows only P and 2
    ''' shows only R.
    ''' </summary>
    Private Sub comboTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboTipo.SelectedIndexChanged
        rut_llenadoGrid()
        griddisponible = True

    End Sub

    ''' <summary>
    ''' Redraws the grid only after it has been filled once. An empty grid is left alone, since
    ''' rut_llenadoGrid sets the visibility itself when it next runs.
    ''' </summary>
    Private Sub checkListado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkListado.CheckedChanged
        If grid.RowCount <> 0 Then
            rut_llenadoGrid()
        End If
    End Sub

    ''' <summary>
    ''' Counts P and R records in alist4 without regard to case. Records of any other type count
    ''' toward neither, though they still appear when comboTipo shows all.
    ''' </summary>
    Private Sub rut_determinacionTipoPuntos()
        Dim PuntosGPS As New regispuntosGPS
        Dim i As Integer
        Dim tipo As String

        NpuntosP = 0
        NpuntosR = 0

        For i = 0 To alist4.Count - 1
            PuntosGPS = CType(alist4(i), regispuntosGPS)                  '  llenado del registro para el fichero contenidos en informe1
            tipo = PuntosGPS.tipo
            If UCase(tipo) = "P" Then NpuntosP = NpuntosP + 1
            If UCase(tipo) = "R" Then NpuntosR = NpuntosR + 1
        Next

    End Sub


    ''' <summary>
    ''' Writes one grid row per record that passes the comboTipo filter, in alist4 order. The grid
    ''' columns follow their own layout rather than the slot numbers of rut_valoresPunto; for
    ''' example, column 22 is nomPuntReplan and column 23 is distancia.
    ''' </summary>
    Private Sub rut_llenadoGrid()
        Dim PuntoGPS As New regispuntosGPS
        Dim imagenGPS As regispuntosGPS = Nothing
        Dim col As Integer
        Dim fil As Integer
        Dim texto As String = ""
        Dim texto2 As String = ""
        Dim colorbloque As Double
        Dim ancho As Double
        Dim largo As Double
        Dim fila As Integer = -1
        Dim i As Integer
        Dim presen As Integer
        Dim nombre As String = ""
        Dim nombrext As String = ""
        Dim tipo As String = ""
        Dim tipoactual As String
        Dim refrepl As String
        Dim fecha, hora As String
        Dim coorx, coory, coorz As Double
        Dim statgps1 As Integer
        Dim nsatgps1 As Integer
        Dim latgps1 As Double
        Dim longgps1 As Double
        Dim elevgps1 As Double
        Dim statgps2 As Integer
        Dim nsatgps2 As Integer
        Dim latgps2 As Double
        Dim longgps2 As Double
        Dim elevgps2 As Double
        Dim orien As Double
        Dim difX, difY, distancia As Double


        ' With no records the grid is left as it is.
        If alist4.Count = 0 Then Exit Sub

        ' Only the first record is checked. When its largo and ancho are both zero and its type is
        ' empty, frase4 is shown and the grid is not filled.
        imagenGPS = CType(alist4(0), regispuntosGPS)

        largo = imagenGPS.largo
        ancho = imagenGPS.ancho
        tipoactual = imagenGPS.tipo


        If largo = 0.0# And ancho = 0.0# And tipoactual = "" Then
            MsgBox(frase4, MsgBoxStyle.Information, frase0)
            Exit Sub
        End If

        ' Checked hides columns 9..11 (first receiver's latitude, longitude and elevation) and
        ' 14..21 (part of the second receiver's data, orientation, colour, size and presentation).
        ' Unchecked shows them again.
        If checkListado.Checked = True Then
            grid.Columns(9).Visible = False
            grid.Columns(10).Visible = False
            grid.Columns(11).Visible = False
            grid.Columns(14).Visible = False
            grid.Columns(15).Visible = False
            grid.Columns(16).Visible = False
            grid.Columns(17).Visible = False
            grid.Columns(18).Visible = False
            grid.Columns(19).Visible = False
            grid.Columns(20).Visible = False
            grid.Columns(21).Visible = False
        Else
            grid.Columns(9).Visible = True
            grid.Columns(10).Visible = True
            grid.Columns(11).Visible = True
            grid.Columns(14).Visible = True
            grid.Columns(15).Visible = True
            grid.Columns(16).Visible = True
            grid.Columns(17).Visible = True
            grid.Columns(18).Visible = True
            grid.Columns(19).Visible = True
            grid.Columns(20).Visible = True
            grid.Columns(21).Visible = True
        End If

        ' The row count must equal the number of records that pass the filter below, which is why
        ' it uses the same counts as rut_determinacionTipoPuntos.
        If comboTipo.SelectedIndex = 0 Then
            grid.RowCount = alist4.Count
        End If
        If comboTipo.SelectedIndex = 1 Then
            grid.RowCount = NpuntosP
        End If
        If comboTipo.SelectedIndex = 2 Then
            grid.RowCount = NpuntosR
        End If

        ' fila only advances for kept records. With filter P and records R, P, P, they land in
        ' rows 0 and 1.
        For i = 0 To alist4.Count - 1
            PuntoGPS = CType(alist4(i), regispuntosGPS)                  '  llenado del registro para el fichero contenidos en informe1
            nombre = PuntoGPS.npunto
            coorx = PuntoGPS.coorx
            coory = PuntoGPS.coory
            coorz = PuntoGPS.coorz
            fecha = PuntoGPS.fecha
            hora = PuntoGPS.hora
            statgps1 = PuntoGPS.estadoGPS1
            nsatgps1 = PuntoGPS.NsatelitesGPS1
            latgps1 = PuntoGPS.LatGPS1
            longgps1 = PuntoGPS.LongGPS1
            elevgps1 = PuntoGPS.ElevGPS1
            statgps2 = PuntoGPS.estadoGPS2
            nsatgps2 = PuntoGPS.NsatelitesGPS2
            latgps2 = PuntoGPS.LatGPS2
            longgps2 = PuntoGPS.LongGPS2
            elevgps2 = PuntoGPS.ElevGPS2
            orien = PuntoGPS.orientacion
            colorbloque = PuntoGPS.colorBloque
            largo = PuntoGPS.largo
            ancho = PuntoGPS.ancho
            presen = PuntoGPS.presentacion
            tipo = PuntoGPS.tipo
            difX = PuntoGPS.difX
            difY = PuntoGPS.difY
            distancia = PuntoGPS.distancia
            refrepl = PuntoGPS.nomPuntReplan


            ' The same case-insensitive tests as the counting, so the rows written always fit the
            ' RowCount set above.
            If comboTipo.SelectedIndex = 1 And UCase(tipo) <> "P" Then Continue For       '   si es igual a proyectar
            If comboTipo.SelectedIndex = 2 And UCase(tipo) <> "R" Then Continue For

            ' Status codes 0, 1, 2, 4 and 5 map to the texts shown in the grid.
            If statgps1 = 0 Then texto = "INVALID"
            If statgps1 = 1 Then texto = "AUTONOMOUS"
            If statgps1 = 2 Then texto = "DGPS"
            If statgps1 = 5 Then texto = "RTK_FLOAT"
            If statgps1 = 4 Then texto = "RTK"

            If statgps2 = 0 Then texto2 = "INVALID"
            If statgps2 = 1 Then texto2 = "AUTONOMOUS"
            If statgps2 = 2 Then texto2 = "DGPS"
            If statgps2 = 5 Then texto2 = "RTK_FLOAT"
            If statgps2 = 4 Then texto2 = "RTK"

            ' presentacion 1 is shown as contorno and 2 as solido.
            If presen = 1 Then nombrext = "contorno"
            If presen = 2 Then nombrext = "solido"

            fila = fila + 1

            fil = fila
            col = 0
            grid.Item(col, fil).Value = Trim(tipo)

            fil = fila
            col = 1
            grid.Item(col, fil).Value = Trim(nombre)

            fil = fila
            col = 2
            grid.Item(col, fil).Value = Format(coorx, "0.000")


            fil = fila
            col = 3
            grid.Item(col, fil).Value = Format(coory, "0.000")

            fil = fila
            col = 4
            grid.Item(col, fil).Value = Format(coorz, "0.000")

            fil = fila
            col = 5
            grid.Item(col, fil).Value = Trim(fecha)

            fil = fila
            col = 6
            grid.Item(col, fil).Value = Trim(hora)

            fil = fila
            col = 7
            grid.Item(col, fil).Value = Trim(texto)

            fil = fila
            col = 8
            grid.Item(col, fil).Value = Format(nsatgps1, "0")

            fil = fila
            col = 9
            grid.Item(col, fil).Value = Format(latgps1, "0000.00000000")

            fil = fila
            col = 10
            grid.Item(col, fil).Value = Format(longgps1, "0000.00000000")

            fil = fila
            col = 11
            grid.Item(col, fil).Value = Format(elevgps1, "0.000")

            ' The second receiver's columns 12..16 are filled only when oProyecto.grua_Modalidad
            ' is 3. Otherwise they are blanked, so a refill clears values left by an earlier fill.
            If oProyecto.grua_Modalidad <> 3 Then
                fil = fila
                col = 12
                grid.Item(col, fil).Value = ""

                fil = fila
                col = 13
                grid.Item(col, fil).Value = ""

                fil = fila
                col = 14
                grid.Item(col, fil).Value = ""

                fil = fila
                col = 15
                grid.Item(col, fil).Value = ""

                fil = fila
                col = 16
                grid.Item(col, fil).Value = ""
            Else
                fil = fila
                col = 12
                grid.Item(col, fil).Value = Trim(texto2)

                fil = fila
                col = 13
                grid.Item(col, fil).Value = Format(nsatgps2, "0")

                fil = fila
                col = 14
                grid.Item(col, fil).Value = Format(latgps2, "0000.00000000")

                fil = fila
                col = 15
                grid.Item(col, fil).Value = Format(longgps2, "0000.00000000")

                fil = fila
                col = 16
                grid.Item(col, fil).Value = Format(elevgps2, "0.000")
            End If

            fil = fila
            col = 17
            grid.Item(col, fil).Value = Format(orien, "0.000")


            fil = fila
            col = 18
            ' Column 18 shows a short mark drawn in the block's colour. The colour is converted
            ' from the stored Double to the Integer ARGB value that Color.FromArgb takes.
            grid.Item(col, fil).Value = "__"
            grid.Item(col, fil).Style.ForeColor = Color.FromArgb(colorbloque)
            grid.Item(col, fil).Style.SelectionForeColor = Color.FromArgb(colorbloque)

            fil = fila
            col = 19
            grid.Item(col, fil).Value = Format(largo, "0.000")

            fil = fila
            col = 20
            grid.Item(col, fil).Value = Format(ancho, "0.000")

            fil = fila
            col = 21
            grid.Item(col, fil).Value = Trim(nombrext)

            ' P records have no replanning data, so columns 22..25 are blanked. Any other type
            ' shows nomPuntReplan, distancia, difX and difY.
            If Trim(UCase(tipo)) = "P" Then        '    si es igual a proyectar
                fil = fila
                col = 22
                grid.Item(col, fil).Value = ""

                fil = fila
                col = 23
                grid.Item(col, fil).Value = ""

                fil = fila
                col = 24
                grid.Item(col, fil).Value = ""

                fil = fila
                col = 25
                grid.Item(col, fil).Value = ""
            Else
                fil = fila
                col = 22
                grid.Item(col, fil).Value = Trim(refrepl)

                fil = fila
                col = 23
                grid.Item(col, fil).Value = Format(distancia, "0.000")

                fil = fila
                col = 24
                grid.Item(col, fil).Value = Format(difX, "0.000")

                fil = fila
                col = 25
                grid.Item(col, fil).Value = Format(difY, "0.000")
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rebuilding the list clears any custom entries too, so rut_cargarlistaPersonalizados has to
    ''' be called after this each time.
    ''' </summary>
    Private Sub rut_cargarlistaFijos()
        comboFormatInforme.Items.Clear()
        comboFormatInforme.Items.Add(frase5)
        comboFormatInforme.Items.Add(frase6)
        comboFormatInforme.Items.Add(frase7)
        comboFormatInforme.Items.Add(frase8)
        comboFormatInforme.Items.Add(frase9)
        comboFormatInforme.Items.Add(frase10)
        comboFormatInforme.Items.Add(frase11)

        ' Selects the first fixed format, so rebuilding the list always returns the selection to
        ' index 0.
        comboFormatInforme.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Reads custom formats from Forms_Informes.ini in the program's start folder. It stores them
    ''' in mat_personalizados and appends their names to comboFormatInforme.
    ''' </summary>
    Private Sub rut_cargarlistaPersonalizados()
        Dim i As Integer
        Dim puente As String
        Dim path2 As String = System.Windows.Forms.Application.StartupPath
        Dim archini As String = path2 + "\Forms_Informes.ini"
        ' Section General, key total, gives how many formato_N sections to read. When the key is
        ' missing the default "0" is used.
        Dim total As Integer = mINI.IniGet(archini, "General", "total", "0")
        Dim seccion As String
        Dim camposForm As String
        Dim nombre As String
        Dim tipo As String
        Dim j As Integer


        ' With no sections, nothing is added and the stored formats stay as they are.
        If total = 0 Then Exit Sub

        totalpersonalizados = 0

        For i = 1 To total
            ' Trim removes the space Str puts before positive numbers, so i = 3 gives the section
            ' formato_3.
            seccion = "formato_" + Trim(Str(i))
            nombre = mINI.IniGet(archini, seccion, "nombre", "0")
            camposForm = mINI.IniGet(archini, seccion, "campos", "0")
            tipo = mINI.IniGet(archini, seccion, "tipo", "0")
            ' An entry whose name equals frase28 is skipped. Kept entries are packed into
            ' consecutive rows, so formats 1, 2, 3 with format 2 skipped fill rows 1 and 2.
            If Trim(nombre) <> Trim(frase28) Then
                totalpersonalizados = totalpersonalizados + 1
                mat_personalizados(totalpersonalizados, 0) = nombre
                mat_personalizados(totalpersonalizados, 1) = camposForm
                mat_personalizados(totalpersonalizados, 2) = tipo
            End If
        Next

        If totalpersonalizados = 0 Then
            Exit Sub
        Else
            ' Row j becomes combo item j + 6, the index Button_generarInforme_Click maps back to
            ' it.
            For j = 1 To totalpersonalizados
                puente = Trim(mat_personalizados(j, 0))
                comboFormatInforme.Items.Add(puente)
            Next
        End If

    End Sub


    ''' <summary>
    ''' Writes a comma-separated text file: one header line of the chosen slots' header texts, then
    ''' one line per record that rut_valoresPunto accepts, with the values in the same slot order.
    ''' </summary>
    Private Sub rut_generaInforme_ASC(ByVal nomInformeTot As String, ByVal tipoPunto As String, ByVal ncampos As Integer, ByVal txtTipoformato As String, ByVal matlista As System.Array, ByVal mattxtCabecera As System.Array)

        Dim PuntoGPS As New regispuntosGPS
        Dim fila As Integer
        Dim j As Integer
        Dim mat(26) As String
        Dim texto0 As String = ""
        Dim texto01 As String = ""
        Dim texto1 As String = ""
        Dim errad As Integer
        Dim num As Integer


        ' When comprobar_fichero_abierto returns True, the user gets frase29 through mensaje and
        ' no file is written.
        If comprobar_fichero_abierto(nomInformeTot) = True Then
            Cursor.Current = Windows.Forms.Cursors.Default
            mensaje(frase29, "A", frase0, errad)
            Exit Sub
        End If

        ' The label shows frase16 on a coloured background and the wait cursor is set until the
        ' export finishes.
        labInforme.Text = frase16
        labInforme.BackColor = System.Drawing.Color.SandyBrown
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor


        ' FreeFile gives an unused file number. Output mode creates the file or replaces its
        ' contents.
        num = FreeFile()
        FileOpen(num, nomInformeTot, OpenMode.Output)


        texto0 = ""
        texto1 = ""
        texto0 = ""

        ' The separator is empty before the first item and a comma before each later one. Headers
        ' A, B, C become the line A,B,C.
        For j = 1 To ncampos
            If j = 1 Then
                texto01 = ""
            Else
                texto01 = ","
            End If
            texto0 = texto0 + texto01 + mattxtCabecera(matlista(j))
        Next

        PrintLine(num, texto0)

        Dim lista1 As Integer = alist4.Count

        For fila = 0 To lista1 - 1
            PuntoGPS = CType(alist4(fila), regispuntosGPS)
            ' mat is refilled for each accepted record, and rows follow alist4 order.
            If rut_valoresPunto(PuntoGPS, tipoPunto, mat) Then

                texto0 = ""
                For j = 1 To ncampos
                    If j = 1 Then
                        texto01 = ""
                    Else
                        texto01 = ","
                    End If
                    ' matlista(j) selects the slot, so with list 1,23 each line is the name
                    ' followed by nomPuntReplan.
                    texto0 = texto0 + texto01 + mat(matlista(j))
                Next

                PrintLine(num, texto0)

            End If

        Next

        ' Closing the file number writes out and releases the file before the success message
        ' appears.
        FileClose(num)

        Cursor.Current = Windows.Forms.Cursors.Default

        MsgBox(frase22, MsgBoxStyle.Information, frase0)
        labInforme.Text = ""
        labInforme.BackColor = System.Drawing.Color.WhiteSmoke


    End Sub


    ''' <summary>
    ''' Reads one record into the value slots 1..26 that the ASCII and Word reports share. False
    ''' when the record's type does not pass the filter tipoPunto.
    ''' </summary>
    Private Function rut_valoresPunto(ByVal PuntoGPS As regispuntosGPS, ByVal tipoPunto As String, ByVal mat() As String) As Boolean

        Dim texto As String = ""
        Dim texto1 As String = ""
        Dim colorbloque As Double
        Dim ancho As Double
        Dim largo As Double
        Dim npu As Integer
        Dim presen As Integer
        Dim nombre As String = ""
        Dim nombrext As String = ""
        Dim tipo As String = ""
        Dim refrepl As String
        Dim fecha, hora As String
        Dim coorx, coory, coorz As Double
        Dim statgps1 As Integer
        Dim nsatgps1 As Integer
        Dim latgps1 As Double
        Dim longgps1 As Double
        Dim elevgps1 As Double
        Dim statgps2 As Integer
        Dim nsatgps2 As Integer
        Dim latgps2 As Double
        Dim longgps2 As Double
        Dim elevgps2 As Double
        Dim orien As Double
        Dim difX, difY, distancia As Double

        nombre = PuntoGPS.npunto
        coorx = PuntoGPS.coorx
        coory = PuntoGPS.coory
        coorz = PuntoGPS.coorz
        fecha = PuntoGPS.fecha
        hora = PuntoGPS.hora
        statgps1 = PuntoGPS.estadoGPS1
        nsatgps1 = PuntoGPS.NsatelitesGPS1
        latgps1 = PuntoGPS.LatGPS1
        longgps1 = PuntoGPS.LongGPS1
        elevgps1 = PuntoGPS.ElevGPS1
        statgps2 = PuntoGPS.estadoGPS2
        nsatgps2 = PuntoGPS.NsatelitesGPS2
        latgps2 = PuntoGPS.LatGPS2
        longgps2 = PuntoGPS.LongGPS2
        elevgps2 = PuntoGPS.ElevGPS2
        orien = PuntoGPS.orientacion
        colorbloque = PuntoGPS.colorBloque
        largo = PuntoGPS.largo
        ancho = PuntoGPS.ancho
        presen = PuntoGPS.presentacion
        tipo = PuntoGPS.tipo
        difX = PuntoGPS.difX
        difY = PuntoGPS.difY
        distancia = PuntoGPS.distancia
        refrepl = PuntoGPS.nomPuntReplan

        ' In VB, And binds tighter than Or, so this reads as ((P or T) and record is P) or ((R or
        ' T) and record is R). Filter "T" accepts both types, and a record of any other type is
        ' never accepted.
        If (tipoPunto = "P" Or tipoPunto = "T") And UCase(tipo) = "P" Or (tipoPunto = "R" Or tipoPunto = "T") And UCase(tipo) = "R" Then

            ' Status codes 0, 1, 2, 4 and 5 become these texts for both receivers, as in the grid.
            If statgps1 = 0 Then texto = "INVALID"
            If statgps1 = 1 Then texto = "AUTONOMOUS"
            If statgps1 = 2 Then texto = "DGPS"
            If statgps1 = 5 Then texto = "RTK_FLOAT"
            If statgps1 = 4 Then texto = "RTK"

            If statgps2 = 0 Then texto1 = "INVALID"
            If statgps2 = 1 Then texto1 = "AUTONOMOUS"
            If statgps2 = 2 Then texto1 = "DGPS"
            If statgps2 = 5 Then texto1 = "RTK_FLOAT"
            If statgps2 = 4 Then texto1 = "RTK"

            If presen = 1 Then nombrext = "contorno"
            If presen = 2 Then nombrext = "solido"

            ' Slot numbers are shared with mat_txtCabecera and mat_tamCabecera, and differ from
            ' the grid's column numbers. Slot 22 is the type, slot 23 nomPuntReplan, and slots
            ' 24..26 hold difX, difY and distancia.
            mat(1) = Trim(nombre)
            mat(2) = Format(coorx, "0.000")
            mat(3) = Format(coory, "0.000")
            mat(4) = Format(coorz, "0.000")
            mat(5) = Trim(fecha)
            mat(6) = Trim(hora)
            mat(7) = Trim(texto)
            mat(8) = Format(nsatgps1, "0")
            mat(9) = Format(latgps1, "0000.00000000")
            mat(10) = Format(longgps1, "0000.00000000")
            mat(11) = Format(elevgps1, "0.000")
            mat(12) = Trim(texto1)
            mat(13) = Format(nsatgps2, "0")
            mat(14) = Format(latgps2, "0000.00000000")
            mat(15) = Format(longgps2, "0000.00000000")
            mat(16) = Format(elevgps2, "0.000")
            mat(17) = Format(orien, "0.000")
            ' The colour is written as a plain integer, where the grid draws it as a coloured mark
            ' instead.
            mat(18) = Format(colorbloque, "0")
            mat(19) = Format(largo, "0.000")
            mat(20) = Format(ancho, "0.000")
            mat(21) = Trim(nombrext)
            mat(22) = Trim(tipo)
            mat(23) = Trim(refrepl)
            mat(24) = Format(difX, "0.000")
            mat(25) = Format(difY, "0.000")
            mat(26) = Format(distancia, "0.000")

            ' Each of the 26 strings is passed to rutpunto before the record is reported as
            ' accepted.
            For npu = 1 To 26
                rutpunto(mat(npu))
            Next
            ' Arrays are reference types, so the caller's mat holds the new values. On False the
            ' array is left untouched.
            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' The Word twin of rut_generaInforme_ASC: the same checks and rows, written under headings
    ''' that repeat what the form shows, as a table whose columns take the widths of matTamCabecera.
    ''' </summary>
    Private Sub rut_generaInforme_DOC(ByVal nomInformeTot As String, ByVal tipoPunto As String, ByVal ncampos As Integer, ByVal txtTipoformato As String, ByVal matlista As System.Array, ByVal mattxtCabecera As System.Array, ByVal matTamCabecera As System.Array)

        Dim PuntoGPS As New regispuntosGPS
        Dim fila As Integer
        Dim j As Integer
        Dim mat(26) As String
        Dim errad As Integer
        Dim filas As New List(Of String())
        Dim oWord As Word.Application
        Dim oDoc As Word.Document
        Dim oPara As Word.Paragraph
        Dim oTabla As Word.Table

        If comprobar_fichero_abierto(nomInformeTot) = True Then
            Cursor.Current = Windows.Forms.Cursors.Default
            mensaje(frase29, "A", frase0, errad)
            Exit Sub
        End If

        labInforme.Text = frase16
        labInforme.BackColor = System.Drawing.Color.SandyBrown
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' All accepted rows are collected before Word is started, so the row count is known when
        ' the table is created.
        For fila = 0 To alist4.Count - 1
            PuntoGPS = CType(alist4(fila), regispuntosGPS)
            If rut_valoresPunto(PuntoGPS, tipoPunto, mat) Then
                ' valores has positions 0..ncampos. Position 0 stays unused so that position j
                ' matches table column j.
                Dim valores(ncampos) As String
                For j = 1 To ncampos
                    valores(j) = mat(matlista(j))
                Next
                filas.Add(valores)
            End If
        Next

        ' Word runs hidden. The document is built, saved and closed, and Word quits without being
        ' shown.
        oWord = New Word.Application
        oWord.Visible = False
        oDoc = oWord.Documents.Add

        ' Title, format, then the geodesy, crane and tracking groups as the form shows them: a
        ' size above 10 marks a heading.
        Dim titulos() As String = {frase12, frase15 & " " & txtTipoformato,
            frase17, frase18 & " " & txtPais.Text, frase19 & " " & txtProyeccion.Text, frase20 & " " & txtDatum.Text,
            frase21, frase23 & " " & txtAnchoGrua.Text, frase24 & " " & txtLargoGrua.Text,
            frase25, frase26 & " " & txtDistFrontalTracking.Text, frase27 & " " & txtDistLateralTracking.Text}
        Dim tamaños() As Integer = {16, 11, 12, 10, 10, 10, 12, 10, 10, 12, 10, 10}
        For j = 0 To titulos.Length - 1
            oPara = oDoc.Paragraphs.Add
            ' Sizes above 10 are bold, and only the first paragraph, the title, is blue. For
            ' example, frase12 gets size 16, bold and blue, and frase18 with the country gets size
            ' 10, not bold and black. Each paragraph has 6 points of space after it.
            parametros_Doc(oPara, oDoc, titulos(j), "Arial", tamaños(j), "", If(tamaños(j) > 10, "negritasi", "negritano"), "subrayadono", If(j = 0, "azul", "negro"), 6)
            oPara.Range.InsertParagraphAfter()
        Next

        ' Row 1 holds the header texts; the records follow from row 2.
        oTabla = oDoc.Tables.Add(oDoc.Paragraphs.Add.Range, filas.Count + 1, ncampos)
        ' Word table cells and columns are 1-based, matching the 1-based positions of matlista.
        For j = 1 To ncampos
            oTabla.Cell(1, j).Range.Text = mattxtCabecera(matlista(j))
            oTabla.Cell(1, j).Range.Font.Bold = True
            ' Width comes from the slot's entry in matTamCabecera and is given in points, so slot
            ' 1 gives a 40-point column.
            oTabla.Columns(j).Width = matTamCabecera(matlista(j))
        Next
        ' Record fila goes to table row fila + 2, because row 1 holds the headers.
        For fila = 0 To filas.Count - 1
            For j = 1 To ncampos
                oTabla.Cell(fila + 2, j).Range.Text = filas(fila)(j)
            Next
        Next

        ' The document is saved under the name chosen in the dialog.
        oDoc.SaveAs(nomInformeTot)
        oDoc.Close()
        oWord.Quit()

        Cursor.Current = Windows.Forms.Cursors.Default

        MsgBox(frase22, MsgBoxStyle.Information, frase0)
        labInforme.Text = ""
        labInforme.BackColor = System.Drawing.Color.WhiteSmoke

    End Sub


    ''' <summary>
    ''' Fills a Word paragraph with text and formatting given as Spanish keywords. Only "Italic",
    ''' "negritasi" and "subrayadosi" turn italic, bold and underline on; any other value turns them
    ''' off.
    ''' </summary>
    Private Sub parametros_Doc(ByVal oPara2 As Word.Paragraph, ByVal oDoc As Word.Document, ByVal texto As String, ByVal fuente As String, ByVal tamaño As Integer, ByVal modelo As String, ByVal negrita As String, ByVal subrayado As String, ByVal color As String, ByVal espacioLF As Integer)
        oPara2.Range.Text = texto
        oPara2.Range.Font.Name = fuente
        oPara2.Range.Font.Size = tamaño
        If modelo = "Italic" Then oPara2.Range.Font.Italic = True Else oPara2.Range.Font.Italic = False
        If negrita = "negritasi" Then oPara2.Range.Font.Bold = True Else oPara2.Range.Font.Bold = False
        If subrayado = "subrayadosi" Then oPara2.Range.Font.Underline = True Else oPara2.Range.Font.Underline = False
        ' A colour name not listed here leaves the paragraph's font colour as it was.
        If color = "negro" Then oPara2.Range.Font.ColorIndex = Word.WdColorIndex.wdBlack
        If color = "rojo" Then oPara2.Range.Font.ColorIndex = Word.WdColorIndex.wdRed
        If color = "gris" Then oPara2.Range.Font.ColorIndex = Word.WdColorIndex.wdGray25
        If color = "amarillo" Then oPara2.Range.Font.ColorIndex = Word.WdColorIndex.wdYellow
        If color = "verde" Then oPara2.Range.Font.ColorIndex = Word.WdColorIndex.wdGreen
        If color = "azul" Then oPara2.Range.Font.ColorIndex = Word.WdColorIndex.wdBlue
        If color = "rosa" Then oPara2.Range.Font.ColorIndex = Word.WdColorIndex.wdPink
        ' Sets the space after the paragraph in points, taken from espacioLF.
        oPara2.Format.SpaceAfter = espacioLF
    End Sub


    ''' <summary>
    ''' Reads every visible text and every fraseN from the Informe and informe sections through
    ''' leeretiqueta. Load calls it before any of these strings is used.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("Informe", "me")
        grupGeodesia.Text = leeretiqueta("Informe", "grupGeodesia")
        lab1.Text = leeretiqueta("Informe", "lab1")
        lab2.Text = leeretiqueta("Informe", "lab2")
        lab3.Text = leeretiqueta("Informe", "lab3")
        grupDimensiones.Text = leeretiqueta("Informe", "grupDimensiones")
        lab4.Text = leeretiqueta("Informe", "lab4")
        lab5.Text = leeretiqueta("Informe", "lab5")
        grupTraking.Text = leeretiqueta("Informe", "grupTraking")
        lab6.Text = leeretiqueta("Informe", "lab6")
        lab7.Text = leeretiqueta("Informe", "lab7")
        grupInforme.Text = leeretiqueta("Informe", "grupInforme")
        lab8.Text = leeretiqueta("Informe", "lab8")
        checkListado.Text = leeretiqueta("Informe", "checkListado")
        Button_nuevoFormato.Text = leeretiqueta("Informe", "nuevoFormato")
        Button_generarInforme.Text = leeretiqueta("Informe", "generarInforme")

        Button_Salir.Text = leeretiqueta("Informe", "Salir")

        ' The grid headers are read by column number 0..25 and follow the grid's own column order,
        ' not the slot numbers.
        grid.Columns(0).HeaderText = leeretiqueta("informe", "grid_0")
        grid.Columns(1).HeaderText = leeretiqueta("informe", "grid_1")
        grid.Columns(2).HeaderText = leeretiqueta("informe", "grid_2")
        grid.Columns(3).HeaderText = leeretiqueta("informe", "grid_3")
        grid.Columns(4).HeaderText = leeretiqueta("informe", "grid_4")
        grid.Columns(5).HeaderText = leeretiqueta("informe", "grid_5")
        grid.Columns(6).HeaderText = leeretiqueta("informe", "grid_6")
        grid.Columns(7).HeaderText = leeretiqueta("informe", "grid_7")
        grid.Columns(8).HeaderText = leeretiqueta("informe", "grid_8")
        grid.Columns(9).HeaderText = leeretiqueta("informe", "grid_9")
        grid.Columns(10).HeaderText = leeretiqueta("informe", "grid_10")
        grid.Columns(11).HeaderText = leeretiqueta("informe", "grid_11")
        grid.Columns(12).HeaderText = leeretiqueta("informe", "grid_12")
        grid.Columns(13).HeaderText = leeretiqueta("informe", "grid_13")
        grid.Columns(14).HeaderText = leeretiqueta("informe", "grid_14")
        grid.Columns(15).HeaderText = leeretiqueta("informe", "grid_15")
        grid.Columns(16).HeaderText = leeretiqueta("informe", "grid_16")
        grid.Columns(17).HeaderText = leeretiqueta("informe", "grid_17")
        grid.Columns(18).HeaderText = leeretiqueta("informe", "grid_18")
        grid.Columns(19).HeaderText = leeretiqueta("informe", "grid_19")
        grid.Columns(20).HeaderText = leeretiqueta("informe", "grid_20")
        grid.Columns(21).HeaderText = leeretiqueta("informe", "grid_21")
        grid.Columns(22).HeaderText = leeretiqueta("informe", "grid_22")
        grid.Columns(23).HeaderText = leeretiqueta("informe", "grid_23")
        grid.Columns(24).HeaderText = leeretiqueta("informe", "grid_24")
        grid.Columns(25).HeaderText = leeretiqueta("informe", "grid_25")

        ' frase0..frase29 are read here. Several are used as message captions, combo items and
        ' Word headings elsewhere in the form.
        frase0 = leeretiqueta("informe", "frase0")
        frase1 = leeretiqueta("informe", "frase1")
        frase2 = leeretiqueta("informe", "frase2")
        frase3 = leeretiqueta("informe", "frase3")
        frase4 = leeretiqueta("informe", "frase4")
        frase5 = leeretiqueta("informe", "frase5")
        frase6 = leeretiqueta("informe", "frase6")
        frase7 = leeretiqueta("informe", "frase7")
        frase8 = leeretiqueta("informe", "frase8")
        frase9 = leeretiqueta("informe", "frase9")
        frase10 = leeretiqueta("informe", "frase10")
        frase11 = leeretiqueta("informe", "frase11")
        frase12 = leeretiqueta("informe", "frase12")
        frase13 = leeretiqueta("informe", "frase13")
        frase14 = leeretiqueta("informe", "frase14")
        frase15 = leeretiqueta("informe", "frase15")
        frase16 = leeretiqueta("informe", "frase16")
        frase17 = leeretiqueta("informe", "frase17")
        frase18 = leeretiqueta("informe", "frase18")
        frase19 = leeretiqueta("informe", "frase19")
        frase20 = leeretiqueta("informe", "frase20")
        frase21 = leeretiqueta("informe", "frase21")
        frase22 = leeretiqueta("informe", "frase22")
        frase23 = leeretiqueta("informe", "frase23")
        frase24 = leeretiqueta("informe", "frase24")
        frase25 = leeretiqueta("informe", "frase25")
        frase26 = leeretiqueta("informe", "frase26")
        frase27 = leeretiqueta("informe", "frase27")
        frase28 = leeretiqueta("informe", "frase28")
        frase29 = leeretiqueta("informe", "frase29")

        ' Header texts for slots 1..26, copied into mat_txtCabecera during Load.
        frase1Cab = leeretiqueta("informe", "frase1Cab")
        frase2Cab = leeretiqueta("informe", "frase2Cab")
        frase3Cab = leeretiqueta("informe", "frase3Cab")
        frase4Cab = leeretiqueta("informe", "frase4Cab")
        frase5Cab = leeretiqueta("informe", "frase5Cab")
        frase6Cab = leeretiqueta("informe", "frase6Cab")
        frase7Cab = leeretiqueta("informe", "frase7Cab")
        frase8Cab = leeretiqueta("informe", "frase8Cab")
        frase9Cab = leeretiqueta("informe", "frase9Cab")
        frase10Cab = leeretiqueta("informe", "frase10Cab")
        frase11Cab = leeretiqueta("informe", "frase11Cab")
        frase12Cab = leeretiqueta("informe", "frase12Cab")
        frase13Cab = leeretiqueta("informe", "frase13Cab")
        frase14Cab = leeretiqueta("informe", "frase14Cab")
        frase15Cab = leeretiqueta("informe", "frase15Cab")
        frase16Cab = leeretiqueta("informe", "frase16Cab")
        frase17Cab = leeretiqueta("informe", "frase17Cab")
        frase18Cab = leeretiqueta("informe", "frase18Cab")
        frase19Cab = leeretiqueta("informe", "frase19Cab")
        frase20Cab = leeretiqueta("informe", "frase20Cab")
        frase21Cab = leeretiqueta("informe", "frase21Cab")
        frase22Cab = leeretiqueta("informe", "frase22Cab")
        frase23Cab = leeretiqueta("informe", "frase23Cab")
        frase24Cab = leeretiqueta("informe", "frase24Cab")
        frase25Cab = leeretiqueta("informe", "frase25Cab")
        frase26Cab = leeretiqueta("informe", "frase26Cab")


    End Sub

End Class
