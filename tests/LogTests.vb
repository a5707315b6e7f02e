''' <summary>Recording a log (Herramientas > LOG) and reading one back for replay (cSimula.Importar).</summary>
Public Class LogTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        PararTimer()
    End Sub

    ''' <summary>
    ''' The sentences are shared with ConexionTests, so the recorded lines can be compared with the
    ''' ones the replay sends.
    ''' </summary>
    Private Const GGA = ConexionTests.GGA, VTG = ConexionTests.VTG, GST = ConexionTests.GST

    <Fact>
    Public Sub GrabarConectadoEscribeCabeceraYBloquesQueImportarRelee()
        Dim f = Iniciar(True)
        ConexionTests.ConectarSimulacion(f, ConexionTests.LogDePrueba())
        Dim log = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".log")
        ' The hour is read before recording and again after it, so a recording that crosses an
        ' hour boundary still matches.
        Dim horas = {Date.Now.ToString("HH")}
        ElegirFichero(Sub() f.ToolStripGuardarFicheroLOG.PerformClick(), log)
        ' The test waits for two START blocks, so that at least one whole block has been written
        ' before recording stops.
        Esperar(Function() File.Exists(log) AndAlso File.ReadAllLines(log).Count(Function(l) l.EndsWith(",START,DATA")) >= 2)
        EnUI(Sub()
                 ' The second click on the menu item stops the recording.
                 f.ToolStripGuardarFicheroLOG.PerformClick()
                 Tecla(f, Keys.F1)
             End Sub)
        horas = {horas(0), Date.Now.ToString("HH")}

        Dim lineas = File.ReadAllLines(log)
        Assert.Equal("SOH,", lineas(0))
        ' Blocks begin after EOH. IndexOf gives -1 when EOH is missing, which makes i equal 0, so
        ' i > 1 shows that EOH was found after the SOH line.
        Dim i = Array.IndexOf(lineas, "EOH,") + 1
        Assert.True(i > 1)
        Dim t = lineas(i).Substring(0, 8)
        Assert.Matches("^\d\d:\d\d:\d\d$", t)
        Assert.Contains(t.Substring(0, 2), horas)
        ' Every line of a block carries the block's time: START first, then raw GGA, VTG and GST
        ' in that order.
        Assert.Equal({t & ",START,DATA", t & ",RAWDATA,GPS1," & GGA, t & ",RAWDATA,GPS1," & VTG, t & ",RAWDATA,GPS1," & GST},
                     lineas.Skip(i).Take(4).ToArray())
        ' The processed GPS1 DATA line is the eighth line of the block.
        Assert.StartsWith(t & ",DATA,GPS1,", lineas(i + 7))

        Dim s As New cSimula
        s.Importar(log)
        ' Lista is indexed from 1, so element 1 is the first block after the header.
        Dim e As cElemSimulacion = s.Lista(1)
        Assert.Equal({t, GGA, VTG, GST}, {e.Time_PC, e.GPS1_NMEA, e.VTG1_NMEA, e.GST1_NMEA})
    End Sub

    <Fact>
    Public Sub ImportarSaltaLaCabeceraYClasificaPorSensorYTipo()
        Dim log = Path.GetTempFileName()
        ' The block before EOH must be skipped, and a RAWDATA line with no sensor or a DATA line
        ' must not fill any raw field.
        File.WriteAllLines(log, {"SOH,", "12:00:00,START,DATA", "12:00:00,RAWDATA,GPS1," & VTG, "EOH,",
                                 "13:05:00,START,DATA", "13:05:00,RAWDATA,GPS1," & GST, "13:05:00,RAWDATA,GPS1," & GGA,
                                 "13:05:00,RAWDATA,GPS2," & VTG, "13:05:00,RAWDATA,,", "13:05:00,DATA,GPS1, 1.000, 2.000",
                                 "13:05:01,START,DATA", "13:05:01,RAWDATA,GPS2," & GGA})
        Dim s As New cSimula
        s.Importar(log)
        ' Only the two START blocks after EOH become elements.
        Assert.Equal(2, s.Lista.Count)
        Dim e As cElemSimulacion = s.Lista(1)
        ' GST arriving before GGA still lands in its own field; VTG1 stays Nothing, while
        ' GPS2_NMEA is expected to be "".
        Assert.Equal({"13:05:00", GGA, Nothing, GST, "", VTG}, {e.Time_PC, e.GPS1_NMEA, e.VTG1_NMEA, e.GST1_NMEA, e.GPS2_NMEA, e.VTG2_NMEA})
        ' The second block's GPS2 GGA goes to the second element, not to the first one.
        Assert.Equal(GGA, CType(s.Lista(2), cElemSimulacion).GPS2_NMEA)
    End Sub

End Class
