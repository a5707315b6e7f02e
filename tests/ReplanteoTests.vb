''' <summary>Stake-out with the simulation connected: pick a target on the plan, guidance and compass.</summary>
Public Class ReplanteoTests

    Private Shared ReadOnly Carpeta As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "nc_replanteo_" & Guid.NewGuid().ToString("N"))).FullName

    Private Shared Function Nmea(ByVal cuerpo As String) As String
        Dim x = 0
        For Each c In cuerpo
            x = x Xor AscW(c)
        Next
        Return "$" & cuerpo & "*" & x.ToString("X2")
    End Function

    ''' <summary>
    ''' A simulation log with both receivers fixed: GPS1 near (432172, 4585220) and GPS2 near
    ''' (432170, 4585210) in UTM 31N, the boom pointing north.
    ''' </summary>
    Private Shared Function Log() As String
        Dim ruta = Path.Combine(Carpeta, "grua.log")
        Dim lineas As New List(Of String) From {"SOH,", "EOH,"}
        For Each hora In {"10:00:00", "10:00:01"}
            lineas.Add(hora & ",START,DATA")
            For Each gps In {("GPS1", "4124.94028", "00211.30290"), ("GPS2", "4124.93487", "00211.30153")}
                lineas.Add(hora & ",RAWDATA," & gps.Item1 & "," & Nmea("GPGGA,100000.00," & gps.Item2 & ",N," & gps.Item3 & ",E,4,12,0.8,10.000,M,50.000,M,1.0,0000"))
                lineas.Add(hora & ",RAWDATA," & gps.Item1 & "," & Nmea("GPVTG,11.3,T,10.0,M,0.0,N,0.0,K,D"))
                lineas.Add(hora & ",RAWDATA," & gps.Item1 & "," & Nmea("GPGST,100000.00,0.01,0.01,0.01,0.0,0.01,0.01,0.02"))
            Next
        Next
        File.WriteAllLines(ruta, lineas)
        Return ruta
    End Function

    ''' <summary>
    ''' A fresh program with the stake-out points asc and the test DXF when asked, replaying the simulation log, connected (F1),
    ''' on screen and focused, once the crane's tracking point is known.
    ''' </summary>
    Friend Shared Function Conectar(Optional ByVal asc As String = Nothing, Optional ByVal dxf As Boolean = False) As Form1
        Dim f = Programa.Iniciar(True)
        Dim d = Abrir(Of Form_configArchivos)(Sub() f.ToolconfigArchivos.PerformClick())
        If dxf Then ElegirFichero(Sub() d.eligeFondo1.PerformClick(), ArchivosTests.Dxf())
        If asc IsNot Nothing Then ElegirFichero(Sub() d.eligePuntosReplanteo.PerformClick(), asc)
        ElegirFichero(Sub() d.eligeFicheroLog.PerformClick(), Log())
        EnUI(Sub()
                 d.CheckReproducirLog.Checked = True
                 d.Button_Aceptar.PerformClick()
             End Sub)
        Esperar(Function() Not d.Visible)
        EnPantalla(f.ventaplan, 0, 0)
        Xdotool("windowfocus --sync " & EnUI(Function() f.Handle.ToInt64()))
        EnUI(Sub() f.Toolconectar.PerformClick())
        Esperar(Function() oGrua.coordenadaX_tracking <> 0)
        Return f
    End Function

    <Fact>
    Public Sub ReplanteaUnPuntoElegidoEnElPlano()
        Dim asc = Path.Combine(Carpeta, "objetivos.asc")
        File.WriteAllText(asc, "S1,432200,4585250,3" & vbCrLf & "S2,432150,4585190,3" & vbCrLf & "S3,432240,4585290,3" & vbCrLf)
        Dim f = Conectar(asc)
        EnUI(Sub() f.ToolReplanteo.PerformClick())
        PlanoTests.Mover(f, 432200.5, 4585250.5)
        Xdotool("click 1")
        Esperar(Function() oProyecto.puntosReplanteo_puntoCapturado)
        Assert.Equal(("S1", 432200.0, 4585250.0), (oProyecto.puntosReplanteo_NPunto, oProyecto.puntosreplanteo_X, oProyecto.puntosreplanteo_Y))

        ' The compass panel takes half the width and is drawn on; the guidance line runs from the
        ' tracking point to the target.
        Esperar(Function() f.ventaBrujulaAprox.Image IsNot Nothing)
        EnUI(Sub()
                 Assert.Equal(f.ventaplan.Width, f.ventaBrujulaAprox.Width)
                 Dim brujula = CType(f.ventaBrujulaAprox.Image, Bitmap)
                 Assert.Contains(Enumerable.Range(0, brujula.Width), Function(i) brujula.GetPixel(i, brujula.Height \ 2).A <> 0)
             End Sub)
        Dim tx = oGrua.coordenadaX_tracking, ty = oGrua.coordenadaY_tracking
        Assert.True(Pintado(f, tx + (432200 - tx) * 0.75, ty + (4585250 - ty) * 0.75))

        ' The distance is the one from the tracking point the side panel shows to the target.
        Dim mostrado = EnUI(Function() {f.tlp2valX.Text, f.tlp2valY.Text}.Select(Function(t) Double.Parse(t.Trim())).ToArray())
        Assert.Equal(Math.Sqrt((mostrado(0) - 432200) ^ 2 + (mostrado(1) - 4585250) ^ 2), oProyecto.puntosreplanteo_distancia, 2)

        ' In mode 2 with GPS1 3 m right of the boom and the base centre 10 m west of it, the compass
        ' turns with the boom: the azimuth from the base centre to the tip, in gon.
        Dim centro = (oGrua.coordenadaX_GPS1 - 10, oGrua.coordenadaY_GPS1)
        EnUI(Sub()
                 oProyecto.grua_longitud = 30
                 oProyecto.grua_distlateralGPS1 = 3
                 oProyecto.grua_Xcentro = centro.Item1
                 oProyecto.grua_Ycentro = centro.Item2
                 oProyecto.grua_Modalidad = enumCraneMode.pluma_planta
             End Sub)
        Esperar(Function() oGrua.coordenadaX_centrobaseGrua = centro.Item1)
        Dim acimut = Math.Atan2(oGrua.coordenadaX_puntaGrua - centro.Item1, oGrua.coordenadaY_puntaGrua - centro.Item2) * 200 / Math.PI
        Assert.Equal((acimut + 400) Mod 400, oGrua.angEjegrua, 3)

        ' The three layout buttons: plan only, compass only, both halves.
        EnUI(Sub()
                 Dim ancho = f.Width - 18 - f.ventaplan.Left
                 f.ToolVentaIz.PerformClick()
                 Assert.Equal((ancho, 0), (f.ventaplan.Width, f.ventaBrujulaAprox.Width))
                 f.ToolVentaDe.PerformClick()
                 Assert.Equal((0, ancho), (f.ventaplan.Width, f.ventaBrujulaAprox.Width))
                 f.ToolVentaCen.PerformClick()
                 Assert.Equal((CInt(ancho / 2), CInt(ancho / 2)), (f.ventaplan.Width, f.ventaBrujulaAprox.Width))
                 f.Toolconectar.PerformClick()
             End Sub)
    End Sub

End Class
