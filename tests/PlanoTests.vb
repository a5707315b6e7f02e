''' <summary>Plan view: zoom, pan and rotation of the view over a loaded background.</summary>
Public Class PlanoTests

    ''' <summary>xmin, xmax, ymin, ymax and escala of the view.</summary>
    Private Shared Function Vista() As Double()
        Return EnUI(Function() New Double() {xmin, xmax, ymin, ymax, escala})
    End Function

    ''' <summary>The screen point of the world point (x, y) on the plan.</summary>
    Friend Shared Function Punto(ByVal f As Form1, ByVal x As Double, ByVal y As Double) As Point
        Dim px, py As Double
        EnUI(Sub() conversion_coordenadas(x, y, px, py))
        Return EnPantalla(f.ventaplan, CInt(px), CInt(py))
    End Function

    ''' <summary>
    ''' Moves the pointer onto the world point (x, y) of the plan and waits until the plan has seen
    ''' it, so that a click that follows reads that position.
    ''' </summary>
    Friend Shared Function Mover(ByVal f As Form1, ByVal x As Double, ByVal y As Double) As Point
        Dim p = Punto(f, x, y)
        Dim visto = Function() Math.Abs(coordenadax - x) < 2 / escala And Math.Abs(coordenaday - y) < 2 / escala
        ' The pointer comes from a few pixels away, and again if the plan missed the move.
        For intento = 1 To 4
            Xdotool($"mousemove {p.X + 10} {p.Y + 10} sleep 0.1 mousemove {p.X} {p.Y}")
            Try
                Esperar(visto, 3)
                Return p
            Catch ex As TimeoutException
            End Try
        Next
        Esperar(visto, 1)
        Return p
    End Function

    ''' <summary>A fresh program with the test background loaded, on screen, focused and fitted.</summary>
    Friend Shared Function Iniciar(Optional ByVal asc As String = Nothing) As Form1
        Dim f = Programa.Iniciar(True)
        ArchivosTests.Cargar(f, asc)
        EnPantalla(f.ventaplan, 0, 0)
        Xdotool("windowfocus --sync " & EnUI(Function() f.Handle.ToInt64()))
        EnUI(Sub() f.Toolzoomtot.PerformClick())
        Return f
    End Function

    <Fact>
    Public Sub ZoomMasMenosYTotal()
        Dim f = Iniciar()
        Dim v = Vista()
        Assert.Equal(1000, v(0), 6)
        EnUI(Sub() f.Toolzoommas.PerformClick())
        Dim w = Vista()
        Assert.Equal(2 * v(4), w(4), 6)
        Assert.Equal((v(0) + v(1)) / 2, (w(0) + w(1)) / 2, 6)
        EnUI(Sub() f.Toolzoommenos.PerformClick())
        EnUI(Sub() f.Toolzoommenos.PerformClick())
        Assert.Equal(v(4) / 2, Vista()(4), 6)
        EnUI(Sub() f.Toolzoomtot.PerformClick())
        Assert.Equal(v, Vista())
    End Sub

    <Fact>
    Public Sub ZoomVentanaYRueda()
        Dim f = Iniciar()
        Dim tolerancia = 2 / Vista()(4)
        EnUI(Sub() f.Toolzoomventana.PerformClick())
        Mover(f, 1020, 2010)
        Xdotool("click 1")
        Esperar(Function() accionmom = 2010)
        Mover(f, 1060, 2030)
        Xdotool("click 1")
        Esperar(Function() accionmom = 0)
        Dim w = Vista()
        Assert.InRange(w(0), 1020 - tolerancia, 1020 + tolerancia)
        Assert.InRange(w(1), 1060 - tolerancia, 1060 + tolerancia)
        Assert.InRange(w(2), 2010 - tolerancia, 2010 + tolerancia)

        ' The wheel doubles or halves the scale and keeps the point under the pointer in place.
        Dim p = Mover(f, 1040, 2020)
        Xdotool("click 4")
        Esperar(Function() escala > w(4) * 1.5)
        Assert.Equal(2 * w(4), Vista()(4), 6)
        Dim q = Punto(f, 1040, 2020)
        Assert.InRange(q.X, p.X - 1, p.X + 1)
        Assert.InRange(q.Y, p.Y - 1, p.Y + 1)
        Xdotool("click 5")
        Esperar(Function() escala < w(4) * 1.5)
        Assert.Equal(w(4), Vista()(4), 6)
    End Sub

    <Fact>
    Public Sub DesplazaConFlechasYBotonCentral()
        Dim f = Iniciar()
        Dim v = Vista()
        Mover(f, 1050, 2025)
        Xdotool("key Right")
        Esperar(Function() xmin <> v(0))
        Dim w = Vista()
        Assert.Equal(v(0) - 100 / v(4), w(0), 6)
        Assert.Equal(v(2), w(2), 6)
        ' A layer check box redraws without panning again.
        EnUI(Sub() f.tlp5checkGrid.Checked = Not f.tlp5checkGrid.Checked)
        Assert.Equal(w, Vista())

        Mover(f, 1040, 2020)
        Dim b = Punto(f, 1060, 2030)
        Xdotool("mousedown 2")
        Esperar(Function() accion = 1009)
        Xdotool($"mousemove {b.X} {b.Y} sleep 0.3 mouseup 2")
        Esperar(Function() accion = 0 And xmin <> w(0))
        Dim z = Vista()
        Dim tolerancia = 2 / w(4)
        Assert.InRange(z(0), w(0) - 20 - tolerancia, w(0) - 20 + tolerancia)
        Assert.InRange(z(2), w(2) - 10 - tolerancia, w(2) - 10 + tolerancia)
        Assert.Equal(w(4), z(4), 6)
        EnUI(Sub() f.tlp5checkGrid.Checked = Not f.tlp5checkGrid.Checked)
        Assert.Equal(z, Vista())
    End Sub

    <Fact>
    Public Sub Gira90Grados()
        Dim f = Iniciar()
        Dim v = Vista()
        EnUI(Sub() f.ToolIncrementGiro.PerformClick())
        Assert.Equal(-Math.PI / 2, EnUI(Function() angulogiroRad), 6)
        Assert.Equal("90", EnUI(Function() f.Angrota.Text))
        Assert.Equal(v, Vista())
        Assert.True(Pintado(f, 1075, 2025, 2))
    End Sub

End Class
