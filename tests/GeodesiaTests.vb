''' <summary>
''' Geodesy settings and the projection of a fix. The expected grid coordinates were computed apart
''' from the program: the WGS84 latitude and longitude taken to GRS80 through geocentric
''' coordinates, then projected with the Krüger series of the transverse Mercator to sixth order in n,
''' or with the Lambert conic conformal (2SP) formulas.
''' </summary>
Public Class GeodesiaTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarDialogos()
    End Sub

    ''' <summary>
    ''' Projects a fix as Timer1 does: latitude and longitude are the GGA fields (ddmm.mmmm and
    ''' dddmm.mmmm) read with Val.
    ''' </summary>
    Private Shared Function Proyectar(ByVal latitudGGA As String, ByVal longitudGGA As String) As Double()
        Return EnUI(Function()
                        Dim x, y, h, z, nn As Double
                        calcular_Proyectadas(Val(longitudGGA), Val(latitudGGA), 50, 0, x, y, h, z, nn)
                        Return New Double() {x, y}
                    End Function)
    End Function

    ''' <summary>Starts with the shipped files and selects a row of France, as the geodesy dialog's Aceptar does.</summary>
    Private Shared Sub Francia(ByVal proyeccion As Integer, ByVal txtProyeccion As String, ByVal datum As Integer, ByVal txtDatum As String)
        Iniciar(True)
        EnUI(Sub()
                 oProyecto.geo_Pais = 1 : oProyecto.geo_Proyeccion = proyeccion : oProyecto.geo_Datum = datum
                 oProyecto.geo_txtPais = "Francia" : oProyecto.geo_txtProyeccion = txtProyeccion : oProyecto.geo_txtDatum = txtDatum
                 oProyecto.AplicarGeodesia()
             End Sub)
    End Sub

    ''' <summary>
    ''' A user country as the projection editor stores it in Geoides/Geodesica2.tab: Portugal,
    ''' PT-TM06/ETRS89 (transverse Mercator on GRS80, origin 39º 40' 05.73" N 8º 07' 59.19" W,
    ''' scale 1, no false origin).
    ''' </summary>
    Friend Shared Sub PaisDeUsuario()
        Dim r As New regisCalGeo
        Dim n = FreeFile()
        FileOpen(n, Path.Combine(Carpeta, "Geoides", "Geodesica2.tab"), OpenMode.Random, OpenAccess.ReadWrite, , Len(r))
        r.cgPais = "2"
        FilePut(n, r, 1)
        With r
            .cgPais = "Portugal" : .cgLocalizacion = "N" : .cgProyeccion = "Transversal Mercator" : .cgElipsoide = "GRS80"
            .cgZona = "PT-TM06" : .cgLatCentral = "39º 40' 05.73000""" : .cgHemisferio = "N"
            .cgLonCentral = "08º 07' 59.19000""" : .cgLongitud = "W"
            .cgFalsoNorte = "0" : .cgFalsoEste = "0" : .cgFacEscala = "1" : .cgLatPositiva = "N" : .cgLonPositiva = "E"
            .cgDDatum = "ETRS89" : .cgMetodo = leeretiqueta("edit_CalGeo", "frase9")
            .cgXdeWGS84 = "0.000" : .cgYdeWGS84 = "0.000" : .cgZdeWGS84 = "0.000"
            .cgXaWGS84 = "0.000" : .cgYaWGS84 = "0.000" : .cgZaWGS84 = "0.000"
        End With
        FilePut(n, r, 2)
        FileClose(n)
    End Sub

    ''' <summary>
    ''' Geodesy dialog from Form1: Cancelar leaves the saved zone; another zone and Aceptar save it in
    ''' BlocsCFG.ini and a fix then projects into it (Madrid in UTM 30 North).
    ''' </summary>
    <Fact>
    Public Sub OtraZonaSeGuardaYProyectaEnElla()
        Dim ini As New CIniArray, cfg = Path.Combine(Carpeta, "BlocsCFG.ini")
        Dim f = Iniciar(True)
        Dim antes = ini.IniGet(cfg, "Geodesia", "geo_txtDatum", "")
        Dim d = Abrir(Of Form_configGeodesia)(Sub() f.ToolconfigGeodesia.PerformClick())
        EnUI(Sub()
                 Assert.Equal(antes, d.ComboDatum.Text)
                 d.ComboDatum.SelectedIndex = 1
                 d.Button_Cancelar.PerformClick()
             End Sub)
        Assert.Equal(antes, ini.IniGet(cfg, "Geodesia", "geo_txtDatum", ""))

        d = Abrir(Of Form_configGeodesia)(Sub() f.ToolconfigGeodesia.PerformClick())
        Dim zona = EnUI(Function()
                            Assert.Equal(antes, d.ComboDatum.Text)
                            d.ComboDatum.SelectedIndex = 1
                            d.Button_Aceptar.PerformClick()
                            Return d.ComboDatum.Text
                        End Function)
        Assert.Equal("30 North/ETRS89", zona)
        Assert.Equal(zona, ini.IniGet(cfg, "Geodesia", "geo_txtDatum", ""))
        Assert.Equal("1", ini.IniGet(cfg, "Geodesia", "geo_Datum", ""))
        Dim xy = Proyectar("4025.1234", "00342.5678")
        Assert.Equal(439811.6978, xy(0), 0.001)
        Assert.Equal(4474474.7134, xy(1), 0.001)
    End Sub

    ''' <summary>With the shipped tables and settings (Spain, UTM 31 North), a fix near Barcelona.</summary>
    <Fact>
    Public Sub UnaPosicionDaLaUTMCalculadaAparte()
        Iniciar(True)
        Dim xy = Proyectar("4123.4567", "00210.9876")
        Assert.Equal(431706.9399, xy(0), 0.001)
        Assert.Equal(4582479.0444, xy(1), 0.001)
    End Sub

    ''' <summary>France on Lambert-93, the Lambert (2SP) branch: a fix in Paris.</summary>
    <Fact>
    Public Sub Lambert93DeUnPunto()
        Francia(0, "Lambert (2SP)", 0, "Lambert-93/RGF93")
        Dim xy = Proyectar("4851.2345", "00220.6789")
        Assert.Equal(651912.4635, xy(0), 0.001)
        Assert.Equal(6861740.5425, xy(1), 0.001)
    End Sub

    ''' <summary>France in UTM 32 North: a longitude of two degree digits (47º 30' N 10º 30' E).</summary>
    <Fact>
    Public Sub LongitudDeDosCifrasDeGrado()
        Francia(1, "Transversal Mercator", 1, "32 North/RGF93")
        Dim xy = Proyectar("4730.0000", "01030.0000")
        Assert.Equal(612969.037, xy(0), 0.001)
        Assert.Equal(5261820.11, xy(1), 0.001)
    End Sub

    ''' <summary>
    ''' A user country chosen in the dialog is what the program projects into after it starts again
    ''' with the same files (Lisbon in PT-TM06).
    ''' </summary>
    <Fact>
    Public Sub PaisDeUsuarioElegidoProyectaTrasReiniciar()
        Dim f = Iniciar(True, AddressOf PaisDeUsuario)
        Dim d = Abrir(Of Form_configGeodesia)(Sub() f.ToolconfigGeodesia.PerformClick())
        EnUI(Sub()
                 d.ComboPais.SelectedIndex = d.ComboPais.Items.Count - 1
                 Assert.Equal("Portugal", d.ComboPais.Text)
                 d.Button_Aceptar.PerformClick()
             End Sub)
        Dim ficheros = {"BlocsCFG.ini", "Geoides/Geodesica2.tab"}.ToDictionary(Function(n) n, Function(n) File.ReadAllBytes(Path.Combine(Carpeta, n)))
        Iniciar(True, Sub()
                        For Each par In ficheros
                            File.WriteAllBytes(Path.Combine(Carpeta, par.Key), par.Value)
                        Next
                    End Sub)
        Dim xy = Proyectar("3842.5000", "00908.5000")
        Assert.Equal(-87726.3328, xy(0), 0.001)
        Assert.Equal(-106087.1216, xy(1), 0.001)
    End Sub

    ''' <summary>
    ''' With EGM96 chosen, the live height is the ellipsoidal height less the geoid height between
    ''' the four nodes around the fix. Each node of the test grid holds its column plus its row, so
    ''' at 41.385º N 2.1734º E (column 9.6936, row 195.46) the geoid height is 205.1536.
    ''' </summary>
    <Fact>
    Public Sub GeoideEGM96RestaLaOndulacionEntreLosNodosDelPunto()
        Dim geoide = Path.Combine(Carpeta, "Geoides", "EGM96.asc")
        File.WriteAllLines(geoide, Enumerable.Range(1, 200).Select(Function(fila) String.Join(" ", Enumerable.Range(fila + 1, 1441))))
        Try
            Dim f = Iniciar(True)
            Dim d = Abrir(Of Form_configGeodesia)(Sub() f.ToolconfigGeodesia.PerformClick())
            EnUI(Sub()
                     d.ComboGeoide.SelectedIndex = 1
                     d.Button_Aceptar.PerformClick()
                 End Sub)
            ' A rejected points file, chosen with the replay, must not keep the geoid height out.
            Dim malo = Path.Combine(Path.GetTempPath(), "malo.gps")
            File.WriteAllText(malo, "# MODE, 1" & vbCrLf)
            Dim a = Abrir(Of Form_configArchivos)(Sub() f.ToolconfigArchivos.PerformClick())
            ElegirFichero(Sub() a.eligePuntosGPS.PerformClick(), malo)
            ElegirFichero(Sub() a.eligeFicheroLog.PerformClick(), ConexionTests.LogDePrueba())
            EnUI(Sub() a.CheckReproducirLog.Checked = True)
            Abrir(Of FormMsgBox)(Sub() a.Button_Aceptar.PerformClick())
            Responder(1)
            Esperar(Function() Not a.Visible)
            EnUI(Sub() Tecla(f, Keys.F1))
            Esperar(Function() f.ToolStripLabel_GPS1.Text = "RTK,12")
            Dim elevacion = Double.Parse(EnUI(Function() f.tlp3_valElev.Text))
            EnUI(Sub() Tecla(f, Keys.F1))
            Assert.Equal(52.31 - 205.1536, elevacion, 3)
        Finally
            PararTimer()
            File.Delete(geoide)
        End Try
    End Sub

End Class
