''' <summary>
''' Lets the user build named field layouts by moving fields between an available grid and an
''' ordered selected grid, then saves, overwrites or deletes them in Forms_Informes.ini next to the
''' executable. Field state lives in two 1-based arrays that the grids are always rebuilt from:
''' mat_txtOpciones flags which of 26 fields are taken, and mat_listaSelec with NcamposSelec holds
''' the chosen order. Saved layouts sit in sections formato_1..formato_N, counted by General/total,
''' and are mirrored in mat_existentes so that combo index k matches row k+1 and section
''' formato_k+1. Picking a combo entry reloads both grids from that mirror, and entry 0 is the fixed
''' default, which can be neither deleted nor saved over.
''' </summary>
Public Class Form_seleccionCampos
    ''' <summary>
    ''' Rows 1 to 26 hold one field each: column 0 is the display text, column 1 the field index,
    ''' and column 2 is "S" while the field sits in the selected list. Columns 0 and 1 are not
    ''' written in this class.
    ''' </summary>
    Public mat_txtOpciones(0 To 26, 0 To 2) As String
    ''' <summary>
    ''' Ordered selection using rows 1 to NcamposSelec, with text in column 0 and field index in
    ''' column 1. Grid row r shows array row r+1.
    ''' </summary>
    Public mat_listaSelec(0 To 26, 0 To 2) As String
    Public NcamposSelec As Integer = 0
    Dim frase0, frase1, frase2, frase3, frase4, frase5, frase6, frase7, _
        frase8, frase9, frase10, frase11 As String
    Dim modoTrabajo As String = ""
    Dim mINI As New CIniArray
    ''' <summary>
    ''' Copy of the saved layouts, with rows 1 to total holding name, comma-separated field indices,
    ''' section key and type.
    ''' </summary>
    Dim mat_existentes(0 To 50, 0 To 3) As String

#Region "llamar desde la pestaña de listados"

    Private Sub Form_seleccionCampos_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Texts must load first because the type combo items and the default entry's name come
        ' from them.
        rut_cargarIdioma()
        combotipo.Items.Clear()
        combotipo.Items.Add(frase9)
        combotipo.Items.Add(frase10)
        combotipo.Items.Add(frase11)
        combotipo.SelectedIndex = 0

        ' Filling comboForms here selects entry 0, which through its change event loads the
        ' default layout into both grids.
        rut_cargarlistaExistentes()
    End Sub
#End Region

#Region "rutinas botones"
    Private Sub Button_añadir_Click(sender As System.Object, e As System.EventArgs) Handles Button_añadir.Click
        Dim fila As Integer = 0
        If gridopciones.CurrentCell Is Nothing Then Exit Sub
        fila = gridopciones.CurrentCell.RowIndex
        Dim texto As String = gridopciones.Item(0, fila).Value
        ' Column 1 of the options grid holds the field's index, which is the key into
        ' mat_txtOpciones.
        Dim indice As Integer = gridopciones.Item(1, fila).Value
        ' Flagging the field drops it from the rebuilt options grid, and the new entry is appended
        ' at position NcamposSelec.
        mat_txtOpciones(indice, 2) = "S"
        llena_gridOpciones()
        NcamposSelec = NcamposSelec + 1
        mat_listaSelec(NcamposSelec, 0) = texto
        mat_listaSelec(NcamposSelec, 1) = Trim(Str(indice))
        llena_gridSeleccionados()
        Button_Guardar.Enabled = True
    End Sub

    Private Sub Button_quitar_Click(sender As System.Object, e As System.EventArgs) Handles Button_quitar.Click
        Dim fila As Integer = 0
        If NcamposSelec = 0 Then Exit Sub
        fila = gridSeleccionado.CurrentCell.RowIndex
        Dim texto As String = gridSeleccionado.Item(0, fila).Value
        Dim indice As Integer = gridSeleccionado.Item(1, fila).Value
        ' The grid row is 0-based and the list is 1-based, so row 0 clears list entry 1.
        mat_listaSelec(fila + 1, 0) = ""
        mat_listaSelec(fila + 1, 1) = ""
        ' Closes the gap left by the blanked entry before the grid is redrawn from the list.
        rut_reordenar_matListaSelec()
        llena_gridSeleccionados()
        ' Clearing the flag puts the field back into the options grid.
        mat_txtOpciones(indice, 2) = ""
        llena_gridOpciones()
        Button_Guardar.Enabled = True
    End Sub

    Private Sub Button_añadirTodos_Click(sender As System.Object, e As System.EventArgs) Handles Button_añadirTodos.Click
        Dim i As Integer = 1
        For i = 1 To 26

            ' The selection takes the options' natural order 1 to 26, replacing any previous
            ' order.
            mat_listaSelec(i, 0) = Trim(mat_txtOpciones(i, 0))
            mat_listaSelec(i, 1) = Trim(mat_txtOpciones(i, 1))
            mat_txtOpciones(i, 2) = "S"
        Next i
        llena_gridOpciones()

        NcamposSelec = 26
        llena_gridSeleccionados()
        Button_Guardar.Enabled = True
    End Sub

#End Region

#Region "rutinas"

    Private Sub Button_quitarTodos_Click(sender As System.Object, e As System.EventArgs) Handles Button_quitarTodos.Click
        ' Clears the flags so all 26 fields are listed again as available.
        inicializa_matOpciones()
        llena_gridOpciones()
        Dim i As Integer = 1
        For i = 1 To 26
            mat_txtOpciones(i, 2) = ""
        Next i
        NcamposSelec = 0
        For i = 1 To 26
            mat_listaSelec(i, 0) = ""
            mat_listaSelec(i, 1) = ""
        Next i
        llena_gridSeleccionados()
        Button_Guardar.Enabled = True
    End Sub

    Private Sub Button_subir_Click(sender As System.Object, e As System.EventArgs) Handles Button_subir.Click
        Dim fila As Integer = 0
        If gridSeleccionado.CurrentCell Is Nothing Then Exit Sub
        ' Converts the 0-based grid row into the 1-based list position.
        fila = gridSeleccionado.CurrentCell.RowIndex + 1
        ' The top entry cannot move up, and a list with fewer than two entries has nothing to
        ' swap.
        If fila = 1 Or NcamposSelec < 2 Then Exit Sub
        Dim texto As String = mat_listaSelec(fila, 0)
        Dim indice As Integer = mat_listaSelec(fila, 1)
        mat_listaSelec(fila, 0) = mat_listaSelec(fila - 1, 0)
        mat_listaSelec(fila, 1) = mat_listaSelec(fila - 1, 1)
        mat_listaSelec(fila - 1, 0) = texto
        mat_listaSelec(fila - 1, 1) = indice
        llena_gridSeleccionados()
        ' After the swap the entry sits at list position fila-1, which is grid row fila-2. For
        ' example, grid row 2 gives fila 3, swaps with entry 2, and reselects grid row 1.
        gridSeleccionado.Item(0, fila - 2).Selected = True
    End Sub

    Private Sub Button_bajar_Click(sender As System.Object, e As System.EventArgs) Handles Button_bajar.Click
        Dim fila As Integer = 0
        If gridSeleccionado.CurrentCell Is Nothing Then Exit Sub
        fila = gridSeleccionado.CurrentCell.RowIndex + 1
        ' The last entry cannot move down.
        If fila = NcamposSelec Then Exit Sub
        Dim texto As String = mat_listaSelec(fila, 0)
        Dim indice As Integer = mat_listaSelec(fila, 1)
        mat_listaSelec(fila, 0) = mat_listaSelec(fila + 1, 0)
        mat_listaSelec(fila, 1) = mat_listaSelec(fila + 1, 1)
        mat_listaSelec(fila + 1, 0) = texto
        mat_listaSelec(fila + 1, 1) = indice
        llena_gridSeleccionados()
        ' The entry moved to list position fila+1, which is grid row fila.
        gridSeleccionado.Item(0, fila).Selected = True
    End Sub

    Private Sub Button_Guardar_Click(sender As System.Object, e As System.EventArgs) Handles Button_Guardar.Click
        Dim contador As Integer
        Dim rutaDatos, archivoDatos As String
        Dim cadena As String = ""
        Dim miform As String
        Dim nombreform As String
        Dim existeNombre As Boolean = False
        Dim totalforms As Integer
        Dim etiqueta_nombre As String
        Dim texto As String = ""
        Dim item2 As String
        Dim indice As Integer
        Dim modo As String = ""
        Dim comparanombre As String = ""

        If NcamposSelec = 0 Then
            MsgBox(frase1, vbExclamation, frase0)
            Exit Sub
        End If
        rutaDatos = Application.StartupPath
        archivoDatos = rutaDatos + "\Forms_Informes.ini"
        indice = comboForms.SelectedIndex
        ' Section key of the combo's current entry. The name loop below replaces it when a saved
        ' name matches.
        etiqueta_nombre = mat_existentes(indice + 1, 2)
        ' la entrada "0" es el defecto 
        nombreform = Trim(comboForms.Text)
        totalforms = mINI.IniGet(archivoDatos, "General", "total", "0")
        For contador = 1 To totalforms
            comparanombre = mat_existentes(contador, 0)
            ' Entry 1 is always compared under the default name from frase6 and not under its
            ' stored name.
            If contador = 1 Then comparanombre = Trim(frase6)
            cadena = mat_existentes(contador, 1)
            texto = mat_existentes(contador, 2)
            ' The default name cannot be saved over, so the save stops with a message. This check
            ' sits inside the loop and therefore runs only when total is at least 1.
            If Trim(nombreform) = Trim(frase6) Then
                MsgBox(frase7, vbInformation, frase0)
                Exit Sub
            End If
            If Trim(comparanombre) = Trim(nombreform) Then
                existeNombre = True
                etiqueta_nombre = mat_existentes(contador, 2)
                ' Remembers the combo index of the matched entry so it can be selected again after
                ' the reload.
                indice = contador - 1
            End If
        Next

        If existeNombre = True Then
            ' modificar nombre existente
            cadena = ""
            For i As Integer = 1 To NcamposSelec
                If i = 1 Then
                    item2 = ""
                Else
                    item2 = ","
                End If
                ' Builds the field list in display order. Indices 3, 1 and 7 give "3,1,7".
                cadena = cadena + item2 + mat_listaSelec(i, 1)
            Next
            ' Writes to the section of the row whose name matched.
            mINI.IniWrite(archivoDatos, etiqueta_nombre, "campos", cadena)
            ' The type is the index of combotipo. Str adds a leading space, which Val ignores when
            ' it is read back.
            mINI.IniWrite(archivoDatos, etiqueta_nombre, "tipo", Str(combotipo.SelectedIndex))
            miform = frase5
            modo = "modificado"
        Else
            ' nuevo nombre
            totalforms = mINI.IniGet(archivoDatos, "General", "total", "0")
            ' New layouts always take the next section number, so formato_1..formato_N stay
            ' contiguous.
            totalforms = totalforms + 1
            mINI.IniWrite(archivoDatos, "General", "total", Str(totalforms))
            ' Trim converts the integer to text, so total 4 gives section formato_4.
            texto = "formato_" + Trim(totalforms)
            comparanombre = Trim(comboForms.Text)
            cadena = ""
            For contador = 1 To NcamposSelec
                If contador = 1 Then
                    item2 = ""
                Else
                    item2 = ","
                End If
                cadena = cadena + item2 + mat_listaSelec(contador, 1)
            Next
            mINI.IniWrite(archivoDatos, texto, "nombre", comparanombre)
            mINI.IniWrite(archivoDatos, texto, "campos", cadena)
            mINI.IniWrite(archivoDatos, texto, "tipo", Str(combotipo.SelectedIndex))
            miform = frase3
            modo = "nuevo"
        End If
        ' Reloading resets the combo to entry 0, so the saved entry is selected again afterwards,
        ' and that reloads the grids from the file.
        rut_cargarlistaExistentes()

        If modo = "modificado" Then comboForms.SelectedIndex = indice
        ' A new layout is always the last combo entry.
        If modo = "nuevo" Then comboForms.SelectedIndex = comboForms.Items.Count - 1
        MsgBox(miform, vbInformation, frase0)

    End Sub

    Private Sub Button_Eliminar_Click(sender As System.Object, e As System.EventArgs) Handles Button_Eliminar.Click
        Dim rutadatos, archivoDatos As String
        Dim contador, totalforms As Integer
        Dim nombre As String
        Dim cadena As String
        Dim tipo As String
        Dim clave, clave2 As String
        Dim etiqueta_nombre As String
        Dim indice As Integer

        rutadatos = Application.StartupPath
        archivoDatos = rutadatos + "\Forms_Informes.ini"

        totalforms = mINI.IniGet(archivoDatos, "General", "total", "0")
        indice = comboForms.SelectedIndex
        ' Combo index k maps to row k+1 in mat_existentes and therefore to section formato_k+1.
        etiqueta_nombre = mat_existentes(indice + 1, 2)
        ' la entrada "0" es el defecto 

        If indice = 0 Then
            Exit Sub
        Else
            If MsgBox(frase8, vbYesNo, frase0) = vbNo Then Exit Sub
            ' Position 9 skips the 8 characters of "formato_", so "formato_12" gives "12".
            nombre = Mid(etiqueta_nombre, 9, Len(etiqueta_nombre) - 8)
            ' Deleting the last layout only needs its keys blanked and the count reduced.
            If indice = totalforms - 1 Then
                ' eliminar el último form
                mINI.IniWrite(archivoDatos, etiqueta_nombre, "nombre", "")
                mINI.IniWrite(archivoDatos, etiqueta_nombre, "campos", "")
                mINI.IniWrite(archivoDatos, etiqueta_nombre, "tipo", "")

                totalforms = totalforms - 1
                mINI.IniWrite(archivoDatos, "General", "total", Str(totalforms))
            Else
                ' reordenar los forms
                clave = ""
                clave2 = ""

                ' Shifts each later section down by one so the numbering stays contiguous. With
                ' total 4 and index 1, formato_3 is copied into formato_2 and formato_4 into
                ' formato_3, then formato_4 is blanked.
                For contador = indice To totalforms - 2

                    clave = mat_existentes(contador + 1, 2)
                    clave2 = mat_existentes(contador + 2, 2)
                    nombre = mINI.IniGet(archivoDatos, clave2, "nombre", "0")
                    cadena = mINI.IniGet(archivoDatos, clave2, "campos", "0")
                    tipo = mINI.IniGet(archivoDatos, clave2, "tipo", "0")
                    mINI.IniWrite(archivoDatos, clave, "nombre", nombre)
                    mINI.IniWrite(archivoDatos, clave, "campos", cadena)
                    mINI.IniWrite(archivoDatos, clave, "tipo", tipo)
                Next
                ' clave2 holds the last section after the loop, and that section is now a
                ' duplicate.
                mINI.IniWrite(archivoDatos, clave2, "nombre", "")
                mINI.IniWrite(archivoDatos, clave2, "campos", "")
                mINI.IniWrite(archivoDatos, clave2, "tipo", "")

                totalforms = totalforms - 1
                mINI.IniWrite(archivoDatos, "General", "total", Str(totalforms))
            End If
            ' Rebuilds the combo from the renumbered sections and selects the default entry.
            rut_cargarlistaExistentes()
        End If
    End Sub
#End Region

#Region "rutinas menu"
    Private Sub Button_Salir_Click(sender As System.Object, e As System.EventArgs) Handles Button_Salir.Click
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub comboForms_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboForms.SelectedIndexChanged
        ' Every selection change reloads both grids from the chosen layout.
        rut_cargarformatoSelec()
        ' Entry 0 is the default layout and cannot be deleted.
        If comboForms.SelectedIndex = 0 Then
            Button_Eliminar.Enabled = False
        Else
            Button_Eliminar.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Resets only the flags, which makes all 26 fields available again.
    ''' </summary>
    Private Sub inicializa_matOpciones()
        For i As Integer = 1 To 26
            mat_txtOpciones(i, 2) = ""
        Next
    End Sub

    ''' <summary>
    ''' Clears the ordered selection and its count.
    ''' </summary>
    Private Sub inicializa_matlistaSelec()
        For i As Integer = 1 To 26
            mat_listaSelec(i, 0) = ""
            mat_listaSelec(i, 1) = ""
        Next
        NcamposSelec = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the options grid from every unflagged field, keeping index order.
    ''' </summary>
    Private Sub llena_gridOpciones()
        Dim j, i, columna, fila As Integer
        Dim longiListab As Integer = 0
        fila = -1
        ' The first pass counts the unflagged fields so the grid can be sized before the rows are
        ' written.
        For i = 1 To 26
            If Trim(mat_txtOpciones(i, 2)) = "" Then
                longiListab = longiListab + 1
            End If
        Next i
        gridopciones.RowCount = longiListab
        For i = 1 To 26
            If Trim(mat_txtOpciones(i, 2)) = "" Then
                fila = fila + 1
                columna = 0
                gridopciones.Item(columna, fila).Value = Trim(mat_txtOpciones(i, 0))
                columna = 1
                ' The index stored here is what Button_añadir_Click reads back.
                gridopciones.Item(columna, fila).Value = Trim(mat_txtOpciones(i, 1))
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Removes the first blank entry from the selection by shifting later entries up one place, and
    ''' reduces NcamposSelec by one.
    ''' </summary>
    Private Sub rut_reordenar_matListaSelec()
        ' With a single entry the blank can only be that entry, so the list simply empties.
        If NcamposSelec = 1 Then
            NcamposSelec = 0
            mat_listaSelec(1, 0) = ""
            mat_listaSelec(1, 1) = ""
            Exit Sub
        End If
        For i As Integer = 1 To NcamposSelec
            If mat_listaSelec(i, 0) = "" And mat_listaSelec(i, 1) = "" Then
                ' A blank last entry needs no shifting.
                If i = NcamposSelec Then
                    NcamposSelec = NcamposSelec - 1
                    mat_listaSelec(i, 0) = ""
                    mat_listaSelec(i, 1) = ""
                    Exit Sub
                End If
                ' For example, count 3 with entry 2 blank copies entry 3 into 2, blanks entry 3
                ' and leaves count 2.
                For j As Integer = i To NcamposSelec - 1
                    mat_listaSelec(j, 0) = mat_listaSelec(j + 1, 0)
                    mat_listaSelec(j, 1) = mat_listaSelec(j + 1, 1)
                Next j
                mat_listaSelec(NcamposSelec, 0) = ""
                mat_listaSelec(NcamposSelec, 1) = ""
                NcamposSelec = NcamposSelec - 1
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sizes the grid to NcamposSelec and writes entries in list order.
    ''' </summary>
    Private Sub llena_gridSeleccionados()
        Dim fila, columna, i, j As Integer
        Dim longiListab As Integer = 0
        fila = -1
        longiListab = NcamposSelec
        gridSeleccionado.RowCount = longiListab
        For i = 1 To longiListab
            ' Entries with blank text or index are skipped, and their grid rows stay empty.
            If Trim(mat_listaSelec(i, 0)) <> "" And Trim(mat_listaSelec(i, 1)) <> "" Then
                fila = fila + 1
                columna = 0
                gridSeleccionado.Item(columna, fila).Value = Trim(mat_listaSelec(i, 0))
                columna = 1
                gridSeleccionado.Item(columna, fila).Value = Trim(mat_listaSelec(i, 1))
            End If
        Next i
    End Sub

#End Region

#Region "rutinas especiales Fichero"

    Private Sub rut_cargarlistaExistentes()
        Dim rutadatos, archivoDatos As String
        Dim contador, totalforms As Integer
        Dim nombre As String
        Dim cadena As String
        Dim tipo As String
        Dim clave As String

        rutadatos = Application.StartupPath
        archivoDatos = rutadatos + "\Forms_Informes.ini"

        totalforms = mINI.IniGet(archivoDatos, "General", "total", "0")
        ' la entrada "0" es el defecto 

        If totalforms = 0 Then
            inicializa_matOpciones()
            llena_gridOpciones()
            Exit Sub
        End If
        comboForms.Items.Clear()
        For contador = 1 To totalforms
            clave = "formato_" + Trim(Str(contador))
            nombre = mINI.IniGet(archivoDatos, clave, "nombre", "0")
            ' Entry 1 is always shown under the default name, whatever name its section stores.
            If contador = 1 Then nombre = Trim(frase6)
            cadena = mINI.IniGet(archivoDatos, clave, "campos", "0")
            tipo = mINI.IniGet(archivoDatos, clave, "tipo", "0")

            ' cargar array datos--------------------------------------
            mat_existentes(contador, 0) = nombre
            mat_existentes(contador, 1) = cadena
            ' The section key is kept so later saves and deletes can address the section directly.
            mat_existentes(contador, 2) = clave
            mat_existentes(contador, 3) = tipo
            ' cargar combo nombre
            comboForms.Items.Add(nombre)
            ' Set after each addition. The first time it fires the change handler, which reads row
            ' 1, already filled at that point.
            comboForms.SelectedIndex = 0
        Next
    End Sub
    Private Sub rut_cargarformatoSelec()
        Dim contador As Integer = 0
        Dim cadena As String = ""
        Dim opciones() As String
        Dim totalopciones As Integer
        Dim indice As Integer
        Dim tipo As String = ""

        ' Rebuilds both grids from the stored field string of the selected layout.
        NcamposSelec = 0
        contador = comboForms.SelectedIndex
        ' The stored list is comma-separated, so "3,1,7" gives three selected fields in that
        ' order.
        cadena = mat_existentes(contador + 1, 1)
        opciones = Split(cadena, ",")
        totalopciones = opciones.Count
        tipo = mat_existentes(contador + 1, 3)
        ' inicializar el mat_txtopciones
        inicializa_matOpciones()

        For i As Integer = 1 To totalopciones
            ' An entry of "0", the fallback value, flags row 0, which the 1 to 26 grid loops never
            ' read.
            indice = Val(opciones(i - 1))
            mat_txtOpciones(indice, 2) = "S"
        Next i
        llena_gridOpciones()
        NcamposSelec = 0
        ' A field string starting with "0" means no fields, so the selected list stays empty.
        If opciones(0) <> "0" Then
            NcamposSelec = totalopciones
            For i As Integer = 0 To NcamposSelec - 1
                mat_listaSelec(i + 1, 0) = Trim(mat_txtOpciones(opciones(i), 0))
                mat_listaSelec(i + 1, 1) = Trim(mat_txtOpciones(opciones(i), 1))
            Next
        End If
        llena_gridSeleccionados()
        ' Restores the saved type. Val skips the leading space that Str wrote.
        combotipo.SelectedIndex = Val(tipo)
    End Sub
#End Region

#Region "rutina idioma"
    ''' <summary>
    ''' Loads the window captions and the message strings from the "Informe_seleccion" section
    ''' through leeretiqueta.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("Informe_seleccion", "me")

        lab1.Text = leeretiqueta("Informe_seleccion", "lab1")
        grupSeleccion.Text = leeretiqueta("Informe_seleccion", "grupSeleccion")
        lab2.Text = leeretiqueta("Informe_seleccion", "lab2")
        lab3.Text = leeretiqueta("Informe_seleccion", "lab3")
        Button_Salir.Text = leeretiqueta("Informe_seleccion", "Salir")

        frase0 = leeretiqueta("Informe_seleccion", "frase0")
        frase1 = leeretiqueta("Informe_seleccion", "frase1")
        frase2 = leeretiqueta("Informe_seleccion", "frase2")
        frase3 = leeretiqueta("Informe_seleccion", "frase3")
        frase4 = leeretiqueta("Informe_seleccion", "frase4")
        frase5 = leeretiqueta("Informe_seleccion", "frase5")
        frase6 = leeretiqueta("Informe_seleccion", "frase6")
        frase7 = leeretiqueta("Informe_seleccion", "frase7")
        frase8 = leeretiqueta("Informe_seleccion", "frase8")
        frase9 = leeretiqueta("Informe_seleccion", "frase9")
        frase10 = leeretiqueta("Informe_seleccion", "frase10")
        frase11 = leeretiqueta("Informe_seleccion", "frase11")
    End Sub

#End Region

End Class
