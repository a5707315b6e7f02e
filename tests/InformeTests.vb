''' <summary>
''' Herramientas > Informe: the saved points in the grid, the type filter, and the reports written
''' as ASCII (.asc) and through Word (.doc).
''' </summary>
Public Class InformeTests
    Implements IDisposable

    Private ReadOnly carpeta As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly f As Form1

    ''' <summary>
    ''' Starts with a points file of the last session: two design points (P), one stake-out point
    ''' (R, in RTK float on both receivers) and one of another type, which no filter but "all" lists.
    ''' </summary>
    Public Sub New()
        Dim gps = Path.Combine(carpeta, "puntos.gps")
        File.WriteAllLines(gps, {"# VERSION,1.0.22.0", "# MODE, 1", "",
            "P1,100.500,200.250,3.000,01/02/2024,10:00:00,4,12,41.1,2.1,50.0,0,0,0,0,0,90.000,255,2.000,1.000,1,P,,0,0,0",
            "R1,101.000,201.000,4.000,01/02/2024,10:01:00,5,10,41.2,2.2,51.0,5,8,41.2,2.2,51.0,45.000,255,2.000,1.000,2,R,A7,0.100,0.200,0.300",
            "X1,104.000,204.000,7.000,01/02/2024,10:03:00,1,5,41.4,2.4,53.0,0,0,0,0,0,0.000,255,2.000,1.000,1,X,,0,0,0",
            "P2,102.000,202.000,5.000,01/02/2024,10:02:00,2,9,41.3,2.3,52.0,0,0,0,0,0,0.000,255,2.000,1.000,1,P,,0,0,0"})
        f = Iniciar(True, Sub() Call New CIniArray().IniWrite(Path.Combine(Programa.Carpeta, "BlocsCFG.ini"), "Ficheros", "ultimoFich_puntosGPS", gps))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Iniciar(True)
        Directory.Delete(carpeta, True)
    End Sub

    Private Shared Function Texto(ByVal clave As String) As String
        Return CStr(leeretiqueta("informe", clave))
    End Function

    Private Function AbrirInforme() As Form_Informe
        Return Abrir(Of Form_Informe)(Sub() f.ToolStripInforme.PerformClick())
    End Function

    ''' <summary>Chooses the format, generates the report into nombre and answers its end message.</summary>
    Private Function Generar(ByVal formato As Integer, ByVal nombre As String) As String()
        Dim inf = AbrirInforme()
        EnUI(Sub() inf.comboFormatInforme.SelectedIndex = formato)
        Dim fichero = Path.Combine(carpeta, nombre)
        ElegirFichero(Sub() inf.Button_generarInforme.PerformClick(), fichero)
        Assert.Equal(Texto("frase22"), CerrarMsgBox())
        Return File.ReadAllLines(fichero, Text.Encoding.GetEncoding(1252))
    End Function

    ''' <summary>Stores a custom format of type "0" (all points), which the format list offers at index 7.</summary>
    Private Shared Sub FormatoPropio(ByVal nombre As String, ByVal campos As String)
        Dim ini As New CIniArray
        Dim formatos = Path.Combine(Programa.Carpeta, "Forms_Informes.ini")
        ini.IniWrite(formatos, "General", "total", "2")
        ini.IniWrite(formatos, "formato_2", "nombre", nombre)
        ini.IniWrite(formatos, "formato_2", "campos", campos)
        ini.IniWrite(formatos, "formato_2", "tipo", "0")
    End Sub

    <Fact>
    Public Sub LaRejillaListaLosPuntosYElTipoLaFiltra()
        Dim inf = AbrirInforme()
        Dim nombres = Function() EnUI(Function() Enumerable.Range(0, inf.grid.RowCount).Select(Function(i) CStr(inf.grid.Item(1, i).Value)).ToArray())
        Try
            Assert.Equal({"P1", "R1", "X1", "P2"}, nombres())
            EnUI(Sub() inf.comboTipo.SelectedIndex = 1)
            Assert.Equal({"P1", "P2"}, nombres())
            EnUI(Sub() inf.comboTipo.SelectedIndex = 2)
            Assert.Equal({"R1"}, nombres())
            Assert.Equal("0.300", EnUI(Function() inf.grid.Item(23, 0).Value))
        Finally
            EnUI(Sub() inf.Button_Salir.PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub UnFormatoFijoEnAscTieneLaCabeceraYUnaLineaPorPunto()
        Dim cabecera = String.Join(",", Texto("frase1Cab"), Texto("frase2Cab"), Texto("frase3Cab"), Texto("frase4Cab"))
        Assert.Equal({cabecera, "P1,100.500,200.250,3.000", "P2,102.000,202.000,5.000"}, Generar(0, "informe.asc"))
    End Sub

    <Fact>
    Public Sub ElMismoFormatoEnDocPorWordTieneLosTitulosLaCabeceraYLosPuntos()
        Dim lineas = Generar(0, "informe.doc")
        Assert.Equal({Texto("frase12"), Texto("frase15") & " " & Texto("frase5"), Texto("frase17"), Texto("frase18") & " " & oProyecto.geo_txtPais.Trim()},
                     lineas.Take(4))
        Assert.Contains(Texto("frase23") & " " & Format(oProyecto.grua_anchura, "0.000"), lineas)
        Assert.Contains(Texto("frase27") & " " & Format(oProyecto.grua_distlateralTracking, "0.000"), lineas)
        Assert.Equal({String.Join(vbTab, Texto("frase1Cab"), Texto("frase2Cab"), Texto("frase3Cab"), Texto("frase4Cab")),
                      String.Join(vbTab, "P1", "100.500", "200.250", "3.000"),
                      String.Join(vbTab, "P2", "102.000", "202.000", "5.000")}, lineas.Skip(12))
    End Sub

    ''' <summary>RTK float (GGA quality 5) is named in the grid and in the export, for both receivers.</summary>
    <Fact>
    Public Sub ElEstadoRTKFlotanteSeNombra()
        EnUI(Sub() oProyecto.grua_Modalidad = 3)
        Dim inf = AbrirInforme()
        Assert.Equal({"RTK_FLOAT", "RTK_FLOAT"}, EnUI(Function() {CStr(inf.grid.Item(7, 1).Value), CStr(inf.grid.Item(12, 1).Value)}))
        EnUI(Sub() inf.Button_Salir.PerformClick())
        FormatoPropio("Estados", "1,7,12")
        Assert.Equal({"P1,RTK,INVALID", "R1,RTK_FLOAT,RTK_FLOAT", "P2,DGPS,INVALID"}, Generar(7, "estados.asc").Skip(1))
    End Sub

    ''' <summary>
    ''' The export filter: a stake-out format writes R records only, a custom format of type "0" (all)
    ''' writes P and R records; a record of any other type is never written.
    ''' </summary>
    <Fact>
    Public Sub ElTipoDelFormatoEligeLosPuntosExportados()
        Assert.Equal({"R1,A7,0.300,0.100,0.200"}, Generar(4, "replanteo.asc").Skip(1))
        FormatoPropio("Nombres", "1,22")
        Assert.Equal({"P1,P", "R1,R", "P2,P"}, Generar(7, "todos.asc").Skip(1))
    End Sub

    <Fact>
    Public Sub UnInformeAbiertoEnOtroProgramaNoSeSobrescribe()
        Dim fichero = Path.Combine(carpeta, "abierto.asc")
        Using abierto As New FileStream(fichero, FileMode.Create, FileAccess.ReadWrite, FileShare.None)
            Dim inf = AbrirInforme()
            ' The name exists, so the save dialog first asks whether to replace it.
            Dim reemplazar = Threading.Tasks.Task.Run(Function() CerrarMsgBox())
            ElegirFichero(Sub() inf.Button_generarInforme.PerformClick(), fichero)
            reemplazar.Wait()
            Assert.Equal(Texto("frase29"), Responder())
            Assert.Equal(0L, abierto.Length)
        End Using
    End Sub

End Class
