Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

''' <summary>Connect and disconnect (F1): simulation replay, and receivers over TCP and serial (tried from cEquipo.Conectar, behind the licence check).</summary>
Public Class ConexionTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        PararTimer()
    End Sub

    ' GPS1 at 41°23.1'N 2°10.404'E, 52.31 m, RTK fixed with 12 satellites: UTM 31N (ETRS89)
    ' E 430887.46, N 4581826.75.
    Friend Const GGA As String = "$GPGGA,120500.00,4123.100000,N,00210.404000,E,4,12,0.9,52.310,M,0.000,M,1.0,0001*48"
    Friend Const VTG As String = "$GPVTG,0.00,T,0.00,M,0.000,N,0.000,K,A*23"
    Friend Const GST As String = "$GPGST,120500.00,0.010,0.015,0.010,0.0,0.012,0.010,0.020*55"

    ''' <summary>A replay log of two ticks of GPS1 holding GGA, VTG and GST.</summary>
    Friend Shared Function LogDePrueba() As String
        Dim fichero = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".log")
        Dim lineas As New List(Of String) From {"SOH,", "VERSION,1.0", "EOH,"}
        For Each t In {"13:05:00", "13:05:01"}
            lineas.Add(t & ",START,DATA")
            lineas.AddRange({GGA, VTG, GST}.Select(Function(s) t & ",RAWDATA,GPS1," & s))
        Next
        File.WriteAllLines(fichero, lineas)
        Return fichero
    End Function

    ''' <summary>Files dialog: antes, choose the log, tick the simulation, Aceptar; then F1 and wait for the fix.</summary>
    Friend Shared Sub ConectarSimulacion(ByVal f As Form1, ByVal log As String, Optional ByVal antes As Action(Of Form_configArchivos) = Nothing)
        Dim d = Abrir(Of Form_configArchivos)(Sub() f.ToolconfigArchivos.PerformClick())
        If antes IsNot Nothing Then antes(d)
        ElegirFichero(Sub() d.eligeFicheroLog.PerformClick(), log)
        EnUI(Sub()
                 d.CheckReproducirLog.Checked = True
                 d.Button_Aceptar.PerformClick()
                 Tecla(f, Keys.F1)
             End Sub)
        Esperar(Function() f.ToolStripLabel_GPS1.Text = "RTK,12")
    End Sub

    <Fact>
    Public Sub SimulacionF1ReproduceElLogYVuelveADesconectar()
        Dim f = Iniciar(True)
        ConectarSimulacion(f, LogDePrueba())
        EnUI(Sub()
                 Assert.True(f.ToolStripLabel_GPS1.Visible)
                 Assert.InRange(Double.Parse(f.tlp3_valX.Text), 430887.2, 430887.7)
                 Assert.InRange(Double.Parse(f.tlp3_valY.Text), 4581826.5, 4581827.0)
                 Tecla(f, Keys.F1)
                 Assert.False(f.Timer1.Enabled)
                 Assert.False(f.ToolStripLabel_GPS1.Visible)
                 Assert.Equal("--", f.tlp3_valX.Text.Trim())
             End Sub)
    End Sub

    ''' <summary>
    ''' In mode 2 (MOMA) a receiver farther from the crane centre than the crane's length plus 10
    ''' stops the link and says so: the replayed fix lies some 3.6 km from the default centre. The
    ''' mode is switched once the link runs, as the crane dialog is closed to a running link.
    ''' </summary>
    <Fact>
    Public Sub ModoMomaFueraDelAreaDesconecta()
        Dim f = Iniciar(True)
        ConectarSimulacion(f, LogDePrueba())
        EnUI(Sub() oProyecto.grua_Modalidad = enumCraneMode.pluma_planta)
        Assert.Equal(CStr(leeretiqueta("Form1", "frase32")), Responder())
        Assert.False(EnUI(Function() f.Timer1.Enabled))
    End Sub

    ''' <summary>The receiver stand-in at 41.385, 2.1734, 52.31 m with DGPS and 7 satellites.</summary>
    Private Function ArrancarEmisor(ByVal destino As String) As Process
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Carpeta, "GnssReceiver.exe") & """ " & destino & " 41.385 2.1734 52.31 2 7") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        p.StandardOutput.ReadLine()
        Return p
    End Function

    ''' <summary>Connects, follows the stand-in's fix, drops when parar ends the link, then cannot connect again.</summary>
    Private Sub SeguirEmisor(ByVal equipo As cEquipo, ByVal parar As Action)
        Iniciar()
        Assert.True(equipo.Conectar())
        Esperar(Function()
                    equipo.CopiarDatos()
                    Return equipo.Estado = GPS_DGPS
                End Function)
        Assert.Equal("4123.100000", equipo.Latitud_Str)
        Assert.Equal("00210.404000", equipo.Longitud_Str)
        Assert.Equal(7, equipo.Satelites)
        parar()
        Esperar(Function() equipo.EstadoConnexion = GPS_ESTADO_DESCONECTADO)
        Assert.Equal(CInt(cEquipo.e_estados.Desconectado), equipo.Estado)
        Assert.False(equipo.Conectar())
    End Sub

    <Fact>
    Public Sub ReceptorTcpSigueAlEmisorYCaeCuandoSeDetiene()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim emisor = ArrancarEmisor(puerto.ToString())
        Try
            SeguirEmisor(New cEquipo With {.IP = "127.0.0.1", .Puerto = puerto, .TipoComunicacion = COMUNICACION_RED}, AddressOf emisor.Kill)
        Finally
            If Not emisor.HasExited Then emisor.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ReceptorSerieSigueAlEmisorYCaeCuandoSeDetiene()
        Dim socat = Process.Start(New ProcessStartInfo("socat", "-d -d pty,raw,echo=0 pty,raw,echo=0") With {.UseShellExecute = False, .RedirectStandardError = True})
        Dim emisor As Process = Nothing
        Try
            Dim ptys = {socat.StandardError.ReadLine(), socat.StandardError.ReadLine()}.Select(Function(s) Regex.Match(s, "/dev/\S+").Value).ToArray()
            emisor = ArrancarEmisor(ptys(0))
            SeguirEmisor(New cEquipo With {.ComPort = ptys(1), .Baudrate = "9600", .TipoComunicacion = COMUNICACION_SERIE},
                         Sub()
                             emisor.Kill()
                             socat.Kill()
                         End Sub)
        Finally
            If emisor IsNot Nothing AndAlso Not emisor.HasExited Then emisor.Kill()
            If Not socat.HasExited Then socat.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ElBufferSoloAceptaLineasConSuChecksum()
        Dim b As New ClaseBufferDevice
        Dim ok As Boolean
        b.descomponer_enseñar_Datos(GGA, ok, "")
        Assert.True(ok)
        Assert.Equal("4", b.calidad_GGA)
        For Each mala In {GGA.Replace(",4,12,", ",5,12,"), GGA & vbCr, GGA.Substring(0, GGA.IndexOf("*"c))}
            ok = False
            b.descomponer_enseñar_Datos(mala, ok, "")
            Assert.False(ok)
        Next
        Assert.Equal("4", b.calidad_GGA)
    End Sub

End Class
