Imports System.Reflection

''' <summary>Graphics, crane, block and stake-out settings dialogs.</summary>
Public Class AjustesTests

    ''' <summary>
    ''' Reads the settings file in Carpeta on every call. The default is empty, so a key that was
    ''' never written compares as "".
    ''' </summary>
    Private Shared Function Ini(ByVal seccion As String, ByVal clave As String) As String
        Return New CIniArray().IniGet(Path.Combine(Carpeta, "BlocsCFG.ini"), seccion, clave, "")
    End Function

    <Fact>
    Public Sub GraficosAceptarGuardaYRedibujaCancelarNo()
        Dim f = PlanoTests.Iniciar()
        ' The current plan image is kept so a later NotSame can show that the plan was drawn again
        ' into a new image.
        Dim imagen = EnUI(Function() f.ventaplan.Image)
        Dim d = Abrir(Of Form_configGraficos)(Sub() f.ToolconfigGraficos.PerformClick())
        ' A grid by interval with the line count at 0, and the DXF texts shown.
        EnUI(Sub()
                 d.CheckGrid.Checked = True
                 d.intervalo.Checked = True
                 d.numfijo.Text = "0"
                 d.ComboGridintervalo.Text = "50"
                 d.CheckVerTextoFondo1.Checked = True
             End Sub)
        ' A grid that never ends would hold the UI thread, so the click is waited for with a limit.
        Assert.True(d.BeginInvoke(New Action(Sub() d.Button_Aceptar.PerformClick())).AsyncWaitHandle.WaitOne(20000))
        ' The keys are read in order and compared with the expected values one by one. Flags are
        ' stored as the lowercase text "true" or "false".
        Assert.Equal({"true", "false", "0", "50", "true"}, {"grid_mostrar", "grid_modo", "grid_lineasfijas", "grid_lineasintervalo", "fondo_vertexto1"}.Select(Function(k) Ini("Graficos", k)))
        Assert.NotSame(imagen, EnUI(Function() f.ventaplan.Image))
        Assert.True(Pintado(f, 1025, 2000))
        Assert.True(Pintado(f, 1010, 2040, 10))

        ' A new dialog is opened because the one above closed on Aceptar.
        d = Abrir(Of Form_configGraficos)(Sub() f.ToolconfigGraficos.PerformClick())
        EnUI(Sub()
                 d.CheckGrid.Checked = False
                 d.Button_Cancelar.PerformClick()
             End Sub)
        ' After Cancelar, both the file and oProyecto must still hold the value saved by Aceptar.
        Assert.Equal("true", Ini("Graficos", "grid_mostrar"))
        Assert.Equal("true", oProyecto.grid_mostrar)
    End Sub

    <Fact>
    Public Sub GraficosColorDeFondoSoloConAceptar()
        Dim f = Programa.Iniciar(True)
        Dim antes = oProyecto.color_fondo
        Dim d = Abrir(Of Form_configGraficos)(Sub() f.ToolconfigGraficos.PerformClick())
        EnUI(Sub()
                 ' Pressing the colour button changes the colour here; with Cancelar, oProyecto
                 ' must still hold the old colour.
                 d.colfondo.PerformClick()
                 d.Button_Cancelar.PerformClick()
             End Sub)
        Assert.Equal(antes, oProyecto.color_fondo)
        d = Abrir(Of Form_configGraficos)(Sub() f.ToolconfigGraficos.PerformClick())
        Dim nuevo = EnUI(Function()
                             d.colfondo.PerformClick()
                             ' The colour is taken from the button before Aceptar, because the
                             ' dialog closes on the click.
                             Dim c = d.colfondo.BackColor.ToArgb()
                             d.Button_Aceptar.PerformClick()
                             Return c
                         End Function)
        Assert.NotEqual(antes, nuevo)
        Assert.Equal(nuevo, oProyecto.color_fondo)
    End Sub

    <Fact>
    Public Sub GruaAsistenteHallaElCentroYAceptarGuardaLosPuntos()
        Dim f = Programa.Iniciar(True)
        Dim d = Abrir(Of Form_configGrua)(Sub() f.ToolconfigGrua.PerformClick())
        EnUI(Sub()
                 d.comboModalidad.SelectedIndex = 1
                 d.Button_Asistente.PerformClick()
                 d.Button_CalculaCentro.PerformClick()
             End Sub)
        ' Format follows the current culture, so the expected text has the same decimal separator
        ' that the dialog uses.
        Assert.Equal({Format(432167.486, "0.000"), Format(4585201.543, "0.000")}, EnUI(Function() {d.txtXcentroGrua.Text, d.txtYcentroGrua.Text}))

        ' Three points of the circle of radius 50 about (432100, 4585200).
        EnUI(Sub()
                 ' The points lie 50 east, 50 north and 50 west of (432100, 4585200), so each one
                 ' is at distance 50 from it and the centre found must be exactly that point.
                 d.txtXpunto1.Text = "432150" : d.txtYpunto1.Text = "4585200"
                 d.txtXpunto2.Text = "432100" : d.txtYpunto2.Text = "4585250"
                 d.txtXpunto3.Text = "432050" : d.txtYpunto3.Text = "4585200"
                 d.Button_CalculaCentro.PerformClick()
                 d.Button_Aceptar.PerformClick()
             End Sub)
        ' Val reads the stored text with a decimal point, so this also checks that the file holds
        ' numbers in that form.
        Assert.Equal({432100.0, 4585200.0, 432150.0, 4585250.0, 432050.0}, {"grua_Xcentro", "grua_Ycentro", "grua_Xpunto1", "grua_Ypunto2", "grua_Xpunto3"}.Select(Function(k) Val(Ini("Grua", k))))
        d = Abrir(Of Form_configGrua)(Sub() f.ToolconfigGrua.PerformClick())
        ' The reopened dialog loads point 1 back from the saved settings, shown with three
        ' decimals.
        Assert.Equal(Format(432150, "0.000"), EnUI(Function() d.txtXpunto1.Text))
        EnUI(Sub() d.Button_Cancelar.PerformClick())
    End Sub

    <Fact>
    Public Sub GruaVistaPreviaConDosGPSCuentaElLateralDelGPS2YCancelarNoGuarda()
        Dim f = Programa.Iniciar(True)
        Dim antes = (Ini("Grua", "grua_longitud"), oProyecto.grua_longitud)
        ' escalaGrua is a private instance field, so it is read through reflection.
        Dim escalaGrua = GetType(Form_configGrua).GetField("escalaGrua", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim d = Abrir(Of Form_configGrua)(Sub() f.ToolconfigGrua.PerformClick())
        Dim escalas = EnUI(Function()
                               d.txtLargoGrua.Text = "5" : d.txtAnchoGrua.Text = "10"
                               d.txtDistLateralTracking.Text = "0" : d.txtDistLateralGPS1.Text = "0"
                               Dim r As New List(Of Double)
                               For Each lateral In {"0", "8"}
                                   d.txtDistLateralGPS2.Text = lateral
                                   ' Setting the same index again raises no SelectedIndexChanged,
                                   ' so passing through 1 makes the change to 2 raise it and
                                   ' recompute the preview on each turn.
                                   d.comboModalidad.SelectedIndex = 1
                                   d.comboModalidad.SelectedIndex = 2
                                   r.Add(CDbl(escalaGrua.GetValue(d)))
                               Next
                               d.Button_Cancelar.PerformClick()
                               Return r
                           End Function)
        ' A GPS2 offset of 8 against a crane 10 wide gives the preview more to fit, so its scale
        ' must drop.
        Assert.True(escalas(1) < escalas(0))
        ' The file and the value in memory are compared together as a pair, and neither may change
        ' after Cancelar.
        Assert.Equal(antes, (Ini("Grua", "grua_longitud"), oProyecto.grua_longitud))
    End Sub

    ''' <summary>
    ''' A decimal comma in a crane box, typed ("12,5") or written by the dialog where the culture's
    ''' separator is a comma ("2,500"), keeps its decimals when the box loses focus.
    ''' </summary>
    <Fact>
    Public Sub GruaMedidasConComaConservanLosDecimales()
        Dim f = Programa.Iniciar(True)
        Dim cultura = Globalization.CultureInfo.CurrentCulture
        ' The culture flows from this thread into each call run on the UI thread.
        Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo("es-ES")
        ' Set before the dialog opens, so under es-ES the dialog writes it as "2,500" in its box.
        oProyecto.grua_seguridad = 2.5
        Try
            Dim d = Abrir(Of Form_configGrua)(Sub() f.ToolconfigGrua.PerformClick())
            EnUI(Sub()
                     ' Each move of focus makes the box before it lose focus: first the typed
                     ' "12,5" in txtLargoGrua, then the "2,500" written by the dialog in
                     ' txtDistaSegur.
                     d.txtLargoGrua.Focus()
                     d.txtLargoGrua.Text = "12,5"
                     d.txtDistaSegur.Focus()
                     d.txtAnchoGrua.Focus()
                     d.Button_Aceptar.PerformClick()
                 End Sub)
            Assert.Equal((12.5, 2.5), (oProyecto.grua_longitud, oProyecto.grua_seguridad))
        Finally
            ' The thread's culture is put back even if an assert fails, so later tests run under
            ' their own culture.
            Globalization.CultureInfo.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub BloqueAceptarGuardaYRedibujaCancelarNo()
        Dim f = PlanoTests.Iniciar()
        Dim imagen = EnUI(Function() f.ventaplan.Image)
        Dim d = Abrir(Of Form_configBloque)(Sub() f.ToolconfigBloque.PerformClick())
        EnUI(Sub()
                 ' The length is typed with a decimal point, which Val reads as 7.5 whatever the
                 ' culture.
                 d.txtLargo.Text = "7.5"
                 d.Button_Aceptar.PerformClick()
             End Sub)
        Assert.Equal(7.5, Val(Ini("Bloque", "puntosGPS_blocklargo")))
        Assert.NotSame(imagen, EnUI(Function() f.ventaplan.Image))
        d = Abrir(Of Form_configBloque)(Sub() f.ToolconfigBloque.PerformClick())
        EnUI(Sub()
                 d.txtLargo.Text = "9"
                 d.Button_Cancelar.PerformClick()
             End Sub)
        ' Cancelar must leave both the stored 7.5 and the value in oProyecto unchanged.
        Assert.Equal(7.5, Val(Ini("Bloque", "puntosGPS_blocklargo")))
        Assert.Equal(7.5, oProyecto.puntosGPS_blocklargo)
    End Sub

    <Fact>
    Public Sub ReplanteoAceptarGuardaYRedibujaCancelarNo()
        Dim f = PlanoTests.Iniciar()
        Dim imagen = EnUI(Function() f.ventaplan.Image)
        Dim d = Abrir(Of Form_configReplanteo)(Sub() f.ToolconfigReplanteo.PerformClick())
        EnUI(Sub()
                 ' Same check as for the block: Aceptar saves the value and redraws the plan, and
                 ' Cancelar below keeps both.
                 d.txtReplanTolerancia.Text = "0.25"
                 d.Button_Aceptar.PerformClick()
             End Sub)
        Assert.Equal(0.25, Val(Ini("Replanteo", "puntosReplanteo_tolerancia")))
        Assert.NotSame(imagen, EnUI(Function() f.ventaplan.Image))
        d = Abrir(Of Form_configReplanteo)(Sub() f.ToolconfigReplanteo.PerformClick())
        EnUI(Sub()
                 d.txtReplanTolerancia.Text = "0.5"
                 d.Button_Cancelar.PerformClick()
             End Sub)
        Assert.Equal(0.25, Val(Ini("Replanteo", "puntosReplanteo_tolerancia")))
        Assert.Equal(0.25, oProyecto.puntosReplanteo_tolerancia)
    End Sub

End Class
