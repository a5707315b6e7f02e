''' <summary>
''' The projection editor behind the geodesy dialog: viewing and changing a row, a new country, and
''' the user ellipsoids.
''' </summary>
Public Class EditorProyeccionTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit disposes each test's instance after the test, so dialogs left open by a failing test
    ''' are closed before the next one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarDialogos()
    End Sub

    ''' <summary>Record n of a Geoides table written by the editor, with record 1 holding the count.</summary>
    Private Shared Function Registro(Of T As Structure)(ByVal fichero As String, ByVal n As Integer) As T
        ' Boxed as ValueType because FileGet takes the record ByRef as a ValueType; Len(r) then
        ' gives the record size.
        Dim r As ValueType = Activator.CreateInstance(Of T)()
        Dim f = FreeFile()
        ' In Random mode each record is Len(r) bytes, so n is a 1-based record number.
        FileOpen(f, Path.Combine(Carpeta, "Geoides", fichero), OpenMode.Random, OpenAccess.Read, , Len(r))
        FileGet(f, r, n)
        FileClose(f)
        ' Unboxes the record read back into T.
        Return CType(r, T)
    End Function

    ''' <summary>
    ''' The geodesy dialog on the shipped row opens it read-only with its parameters; on a user row it
    ''' opens editable, a blank coordinate box is left blank, and a changed false northing saved over
    ''' the row is in Geodesica2.tab.
    ''' </summary>
    <Fact>
    Public Sub FilaOriginalSoloLecturaYFilaDeUsuarioSeGuarda()
        Dim f = Iniciar(True, AddressOf GeodesiaTests.PaisDeUsuario)
        Dim d = Abrir(Of Form_configGeodesia)(Sub() f.ToolconfigGeodesia.PerformClick())
        Dim e = Abrir(Of FormEditCalGeo)(Sub() d.EditProyec.PerformClick())
        EnUI(Sub()
                 Assert.False(e.Button_Guardar.Enabled)
                 Assert.True(e.textFalsoE.ReadOnly)
                 ' UTM zone 31 North parameters: central meridian 3 E, false easting 500000, scale
                 ' factor 0.9996.
                 Assert.Equal({"GRS80", "31 North", "3", "E", "500000", "0.9996"},
                              {e.comboElipL.Text, e.textZona.Text, e.textLonCentral.Text, e.comboLongitud.Text, e.textFalsoE.Text, e.textFacEscala.Text})
                 e.Button_Cancelar.PerformClick()
                 ' The last entry in the list is the user row opened next.
                 d.ComboPais.SelectedIndex = d.ComboPais.Items.Count - 1
             End Sub)

        e = Abrir(Of FormEditCalGeo)(Sub() d.EditProyec.PerformClick())
        ' The window needs real focus for the later Focus() calls to move focus and run the boxes'
        ' leave-time code.
        Xdotool("windowfocus --sync " & EnUI(Function() e.Handle.ToInt64()))
        Dim errores As New List(Of Exception)
        ' Collects exceptions reaching Application.ThreadException while focus leaves the blank
        ' box; the handler is removed once focus has moved.
        Dim anotar As New Threading.ThreadExceptionEventHandler(Sub(s, a) errores.Add(a.Exception))
        Dim latitud = ""
        EnUI(Sub()
                 Assert.True(e.Button_Guardar.Enabled)
                 Assert.False(e.textFalsoN.ReadOnly)
                 Assert.Equal("PT-TM06", e.textZona.Text.Trim())
                 AddHandler Application.ThreadException, anotar
                 e.TabControl.SelectedTab = e.pestaña2
                 latitud = e.textLadCentral.Text
                 ' Spaces only, then focus enters the box and leaves it, so its leave-time
                 ' handling meets a blank value.
                 e.textLadCentral.Text = "   "
                 e.textLadCentral.Focus()
                 e.textFalsoN.Focus()
             End Sub)
        ' Waited for outside EnUI so the UI thread can process the focus change.
        Esperar(Function() e.textFalsoN.Focused)
        EnUI(Sub()
                 RemoveHandler Application.ThreadException, anotar
                 Assert.Empty(errores)
                 ' The blank value is kept as typed, not replaced or rejected.
                 Assert.Equal("   ", e.textLadCentral.Text)
                 ' The latitude is restored before saving, so false northing is the only change.
                 e.textLadCentral.Text = latitud
                 e.textFalsoN.Text = "300000"
             End Sub)
        Abrir(Of FormMsgBox)(Sub() e.Button_Guardar.PerformClick())
        Responder(2)
        Assert.Equal(leeretiqueta("edit_CalGeo", "frase1"), CerrarMsgBox())
        Esperar(Function() Not e.Visible)
        ' The count in record 1 includes the header itself: one country plus the header gives 2.
        Assert.Equal("2", Registro(Of regisCalGeo)("Geodesica2.tab", 1).cgPais.Trim())
        Dim r = Registro(Of regisCalGeo)("Geodesica2.tab", 2)
        ' The new false northing is written over record 2; no record is added.
        Assert.Equal(("Portugal", "300000"), (r.cgPais.Trim(), r.cgFalsoNorte.Trim()))
    End Sub

    ''' <summary>
    ''' Nuevo país: a name, the editor in creation mode, Guardar appends the country to
    ''' Geodesica2.tab and the dialog lists and selects it; the same name again is refused.
    ''' </summary>
    <Fact>
    Public Sub PaisNuevoSeAnadeYNoSeRepite()
        Dim f = Iniciar(True)
        Dim d = Abrir(Of Form_configGeodesia)(Sub() f.ToolconfigGeodesia.PerformClick())
        Dim s = Abrir(Of FormSelec_1)(Sub() d.Button_NuevoPais.PerformClick())
        ' Aceptar with a name opens the editor in creation mode.
        Dim e = Abrir(Of FormEditCalGeo)(Sub()
                                              s.textentrada.Text = "Portugal"
                                              s.Button_Aceptar.PerformClick()
                                          End Sub)
        EnUI(Sub()
                 ' UTM zone 29 North: central meridian 9 W, false easting 500000, scale factor
                 ' 0.9996, datum ETRS89.
                 e.comboElipL.SelectedIndex = e.comboElipL.Items.IndexOf("GRS80")
                 e.textZona.Text = "29 North"
                 e.textLonCentral.Text = "9"
                 e.comboLongitud.SelectedIndex = e.comboLongitud.Items.IndexOf("W")
                 e.textLadCentral.Text = "0"
                 e.textFalsoE.Text = "500000"
                 e.textFalsoN.Text = "0"
                 e.textFacEscala.Text = "0.9996"
                 e.textDatum.Text = "ETRS89"
             End Sub)
        ' Posted with BeginInvoke so CerrarMsgBox can answer the confirmation shown by Guardar.
        e.BeginInvoke(New Action(Sub() e.Button_Guardar.PerformClick()))
        Assert.Equal(leeretiqueta("edit_CalGeo", "frase1"), CerrarMsgBox())
        Esperar(Function() Not e.Visible)
        Dim r = Registro(Of regisCalGeo)("Geodesica2.tab", 2)
        Assert.Equal(("2", "Portugal", "29 North"), (Registro(Of regisCalGeo)("Geodesica2.tab", 1).cgPais.Trim(), r.cgPais.Trim(), r.cgZona.Trim()))
        ' The new country is listed and selected, and the datum box shows zone and datum joined by
        ' a slash.
        EnUI(Sub() Assert.Equal({"Portugal", "29 North/ETRS89"}, {d.ComboPais.Text, d.ComboDatum.Text}))

        s = Abrir(Of FormSelec_1)(Sub() d.Button_NuevoPais.PerformClick())
        ' Spaces and lower case are still refused, so the name check ignores case and surrounding
        ' blanks.
        EnUI(Sub() s.textentrada.Text = " portugal ")
        s.BeginInvoke(New Action(Sub() s.Button_Aceptar.PerformClick()))
        Assert.Equal("Esta Región/Pais ya existe.", CerrarMsgBox())
        ' The file stays at two records, the header plus Portugal.
        Assert.Equal(2 * Len(r), New FileInfo(Path.Combine(Carpeta, "Geoides", "Geodesica2.tab")).Length)
    End Sub

    ''' <summary>
    ''' An ellipsoid added from the editor goes to Elipsoide2.tab and into the list; the list's
    ''' context menu deletes it, and refuses a shipped one.
    ''' </summary>
    <Fact>
    Public Sub ElipsoideSeAnadeYSeElimina()
        Dim f = Iniciar(True, AddressOf GeodesiaTests.PaisDeUsuario)
        Dim d = Abrir(Of Form_configGeodesia)(Sub() f.ToolconfigGeodesia.PerformClick())
        EnUI(Sub() d.ComboPais.SelectedIndex = d.ComboPais.Items.Count - 1)
        Dim e = Abrir(Of FormEditCalGeo)(Sub() d.EditProyec.PerformClick())
        Dim a = Abrir(Of FormAñadir_Elipso)(Sub() e.EditElipsoide.PerformClick())
        EnUI(Sub()
                 a.textNomElip.Text = "Hayford"
                 a.textAlocal.Text = "6378388"
                 ' Inverse flattening 297, so b = 6378388 * (1 - 1/297) = 6378388 - 21476.0539 =
                 ' 6356911.9461.
                 a.textachatalocal.Text = "297"
             End Sub)
        a.BeginInvoke(New Action(Sub() a.Button_Guardar.PerformClick()))
        CerrarMsgBox()
        Esperar(Function() Not a.Visible)
        Dim r = Registro(Of regisElipsoide)("Elipsoide2.tab", 2)
        ' The count goes to 2, and a is stored with b derived to four decimals.
        Assert.Equal(("2", "Hayford", "6378388", "6356911.9461"), (Registro(Of regisElipsoide)("Elipsoide2.tab", 1).ecgElipsoide.Trim(), r.ecgElipsoide.Trim(), r.ecgA.Trim(), r.ecgB.Trim()))
        Dim menu = EnUI(Function()
                            Assert.Equal("Hayford", e.comboElipL.Text)
                            ' The editor shows the semi-major axis with six decimals.
                            Assert.Equal("6378388.000000", e.textAlocal.Text)
                            Return e.comboElipL.ContextMenuStrip
                        End Function)
        Assert.Same(e.ContextMenuElip, menu)
        ' The same action is posted twice: first with Hayford selected, then with GRS80.
        Dim eliminar As Action = Sub() menu.Items("menuElipEliminar").PerformClick()
        e.BeginInvoke(eliminar)
        ' A question naming the ellipsoid is answered Yes, then frase8 confirms the deletion.
        Assert.Equal(leeretiqueta("edit_CalGeo", "frase7") & "Hayford", CerrarMsgBox(DialogResult.Yes))
        Assert.Equal(leeretiqueta("edit_CalGeo", "frase8"), CerrarMsgBox())
        ' The count drops back to 1, leaving only the header.
        Assert.Equal("1", Registro(Of regisElipsoide)("Elipsoide2.tab", 1).ecgElipsoide.Trim())
        EnUI(Sub()
                 Assert.DoesNotContain("Hayford", e.comboElipL.Items.Cast(Of String)().Select(Function(i) i.Trim()))
                 e.comboElipL.SelectedIndex = e.comboElipL.Items.IndexOf("GRS80")
             End Sub)
        e.BeginInvoke(eliminar)
        ' A shipped ellipsoid is refused with frase6 and stays selected.
        Assert.Equal(leeretiqueta("edit_CalGeo", "frase6"), CerrarMsgBox())
        EnUI(Sub() Assert.Equal("GRS80", e.comboElipL.Text))
    End Sub

End Class
