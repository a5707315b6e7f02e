''' <summary>Measuring on the plan (Medir), with and without snapping (Capturar).</summary>
Public Class MedirTests

    ''' <summary>Clicks the two world points with the measuring tool on.</summary>
    Private Shared Sub Medir(ByVal f As Form1, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
        EnUI(Sub() f.ToolMedir.PerformClick())
        PlanoTests.Mover(f, x1, y1)
        Xdotool("click 1")
        ' The second point is clicked only once accionmom reads 2012, and Medir returns only at
        ' 1012, so Lecturas sees a finished measurement.
        Esperar(Function() accionmom = 2012)
        PlanoTests.Mover(f, x2, y2)
        Xdotool("click 1")
        Esperar(Function() accionmom = 1012)
    End Sub

    ''' <summary>dX, dY, azimuth and distance as ToolInfo1..4 show them.</summary>
    Private Shared Function Lecturas(ByVal f As Form1) As Double()
        ' Each reading is the text before its first space, so anything after the number is
        ' ignored.
        Return EnUI(Function() {f.ToolInfo1, f.ToolInfo2, f.ToolInfo3, f.ToolInfo4}.Select(Function(t) Double.Parse(t.Text.Split(" "c)(0))).ToArray())
    End Function

    <Fact>
    Public Sub DosClicsDanDiferenciasAcimutYDistancia()
        Dim f = PlanoTests.Iniciar()
        Medir(f, 1030, 2035, 1070, 2015)
        Dim l = Lecturas(f)
        ' Three pixels in world units: with escala 2 the tolerance is 1.5.
        Dim t = 3 / EnUI(Function() escala)
        Assert.InRange(l(0), 40 - t, 40 + t)
        Assert.InRange(l(1), -20 - t, -20 + t)
        ' From (1030, 2035) to (1070, 2015): dX 40, dY -20, distance √2000 ≈ 44.72, and atan2(40,
        ' -20) gives 116.565.
        Assert.InRange(l(2), 116.565 - 0.2, 116.565 + 0.2)
        Assert.InRange(l(3), Math.Sqrt(2000) - t, Math.Sqrt(2000) + t)
    End Sub

    <Fact>
    Public Sub CapturarAjustaLosClicsALosPuntosCargados()
        Dim f = PlanoTests.Iniciar(ArchivosTests.Replanteo())
        EnUI(Sub() f.ToolCaptura.PerformClick())
        Medir(f, 1020.5, 2030.5, 1079.5, 2010.5)
        ' Snapped to (1020, 2030) and (1080, 2010), the readings are exact: dX 60, dY -20, √4000 ≈
        ' 63.246, azimuth 108.435.
        Assert.Equal(New Double() {60, -20, 108.435, 63.246}, Lecturas(f))
        Assert.Equal(New Double() {1080, 2010}, EnUI(Function() New Double() {cxx2mom, cyy2mom}))
    End Sub

End Class
