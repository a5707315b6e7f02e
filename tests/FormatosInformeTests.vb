''' <summary>Informe > Formatos personalizados (Form_seleccionCampos).</summary>
Public Class FormatosInformeTests

    ''' <summary>
    ''' Captions come from the Informe_seleccion section of the loaded language file, so the
    ''' expected messages follow whatever language the program started with.
    ''' </summary>
    Private Shared Function Texto(ByVal clave As String) As String
        Return CStr(leeretiqueta("Informe_seleccion", clave))
    End Function

    <Fact>
    Public Sub GuardarLoOfreceElInformeYEliminarLoQuita()
        Dim f = Iniciar(True)
        Dim formatos = Path.Combine(Carpeta, "Forms_Informes.ini")
        Dim ini As New CIniArray
        Dim inf = Abrir(Of Form_Informe)(Sub() f.ToolStripInforme.PerformClick())
        ' Each call reads the format combo again on the UI thread, so the Esperar calls below see
        ' the list as the report form rebuilds it after the selection dialog closes.
        Dim ofrecidos = Function() EnUI(Function() inf.comboFormatInforme.Items.Cast(Of String)().ToList())
        Try
            Dim sel = Abrir(Of Form_seleccionCampos)(Sub() inf.Button_nuevoFormato.PerformClick())
            EnUI(Sub()
                     sel.Button_quitarTodos.PerformClick()
                     sel.comboForms.Text = "Obra"
                     ' Field 23 is added before field 1, and the saved "campos" value "23,1" keeps
                     ' that order of adding.
                     For Each campo In {23, 1}
                         sel.gridopciones.CurrentCell = sel.gridopciones.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = CStr(campo)).Cells(0)
                         sel.Button_añadir.PerformClick()
                     Next
                     sel.combotipo.SelectedIndex = 2
                 End Sub)
            ' The click is posted rather than run through EnUI, so this thread stays free to close
            ' the message box that Guardar shows.
            sel.BeginInvoke(New Action(Sub() sel.Button_Guardar.PerformClick()))
            Assert.Equal(Texto("frase3"), CerrarMsgBox())
            ' The new format is stored as formato_2, and its "tipo" is the combotipo index chosen
            ' above (2).
            Assert.Equal({"Obra", "23,1", "2"}, {"nombre", "campos", "tipo"}.Select(Function(k) ini.IniGet(formatos, "formato_2", k, "")))
            EnUI(Sub() sel.Button_Salir.PerformClick())
            Esperar(Function() ofrecidos().Contains("Obra"))

            sel = Abrir(Of Form_seleccionCampos)(Sub() inf.Button_nuevoFormato.PerformClick())
            ' Index 1 is expected to be the Obra format saved above, since Obra must be gone from
            ' the list afterwards.
            EnUI(Sub() sel.comboForms.SelectedIndex = 1)
            sel.BeginInvoke(New Action(Sub() sel.Button_Eliminar.PerformClick()))
            ' Yes confirms the deletion; the total then dropping to "1" shows the format's entry
            ' left Forms_Informes.ini.
            Assert.Equal(Texto("frase8"), CerrarMsgBox(DialogResult.Yes))
            Esperar(Function() ini.IniGet(formatos, "General", "total", "") = "1")
            EnUI(Sub() sel.Button_Salir.PerformClick())
            Esperar(Function() Not ofrecidos().Contains("Obra"))
            ' Seven entries remain, so the deletion took out only the saved format.
            Assert.Equal(7, ofrecidos().Count)
        Finally
            EnUI(Sub() inf.Button_Salir.PerformClick())
            ' Starting again with the shipped files keeps this test's format changes out of later
            ' tests.
            Iniciar(True)
        End Try
    End Sub

End Class
