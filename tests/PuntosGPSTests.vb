''' <summary>Saving the position as a point (F4) into the .gps file.</summary>
Public Class PuntosGPSTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after each test, so a connected simulation leaves no timer ticking for the next
        ' one.
        PararTimer()
    End Sub

    ''' <summary>Pixels of the GPS point colour around the world point x, y on the plan's background.</summary>
    Private Function PixelesDelPunto(ByVal x As Double, ByVal y As Double) As Integer
        Dim px, py As Double
        conversion_coordenadas(x, y, px, py)
        ' Counts pixels that exactly match the project's GPS point colour in an 11×11 box around
        ' the point; only a change in that count matters.
        Dim tono = Drawing.Color.FromArgb(CInt(oProyecto.color_GPSNP)).ToArgb()
        Dim n = 0
        For i = CInt(px) - 5 To CInt(px) + 5
            For j = CInt(py) - 5 To CInt(py) + 5
                ' AndAlso makes GetPixel run only for pixels inside Bmp, so a point near an edge
                ' counts fewer pixels instead of throwing.
                If i >= 0 And j >= 0 And i < Bmp.Width And j < Bmp.Height AndAlso Bmp.GetPixel(i, j).ToArgb() = tono Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub F4ConectadoAnadeElPuntoAlFicheroYALaListaYLoDibuja()
        Dim f = Iniciar(True)
        Dim gps = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".gps")
        ConexionTests.ConectarSimulacion(f, ConexionTests.LogDePrueba(),
                                         Sub(d)
                                             ' The point file is a fresh temporary path; Responder
                                             ' then presses the first button of the program's
                                             ' message box that follows.
                                             ElegirFichero(Sub() d.eligePuntosGPS.PerformClick(), gps)
                                             Responder(1)
                                             EnUI(Sub()
                                                      oProyecto.grua_Modalidad = enumCraneMode.pluma
                                                      oProyecto.geo_checkConstante = 1
                                                      oProyecto.geo_Constante = -49.8
                                                  End Sub)
                                         End Sub)
        ' Centred on the receiver (F8), the plan shows where the point goes.
        EnUI(Sub() Tecla(f, Keys.F8))
        ' The view may move only after the key is handled, so the test waits until the target maps
        ' inside the plan's bitmap.
        Esperar(Function()
                    Dim px, py As Double
                    conversion_coordenadas(430887.46, 4581826.75, px, py)
                    Return px > 0 And py > 0 And px < Bmp.Width And py < Bmp.Height
                End Function)
        Dim antes = 0, lista = 0
        ' The baseline count, the list size and F4 share one UI call, so no redraw or other point
        ' can come in between.
        EnUI(Sub()
                 antes = PixelesDelPunto(430887.46, 4581826.75)
                 lista = alist4.Count
                 Tecla(f, Keys.F4)
             End Sub)

        ' The file's last line is the new point: 26 fields, its number first, then X, Y and the
        ' elevation the side panel shows.
        Dim campos = File.ReadAllLines(gps).Last().Split(","c)
        Assert.Equal(26, campos.Length)
        Assert.Equal(CStr(lista + 1), campos(0))
        Assert.InRange(Val(campos(1)), 430887.2, 430887.7)
        Assert.InRange(Val(campos(2)), 4581826.5, 4581827.0)
        Assert.Equal(f.tlp3_valElev.Text.Trim(), campos(3))
        Assert.Equal(2.51, Val(campos(3)), 3)
        EnUI(Sub()
                 Assert.Equal(lista + 1, alist4.Count)
                 Dim punto As regispuntosGPS = alist4(alist4.Count - 1)
                 ' The stored point, rounded to three decimals, must equal what the file holds.
                 Assert.Equal({Val(campos(1)), Val(campos(2)), Val(campos(3))}, {Math.Round(punto.coorx, 3), Math.Round(punto.coory, 3), Math.Round(punto.coorz, 3)})
                 Assert.True(PixelesDelPunto(punto.coorx, punto.coory) > antes)
                 Tecla(f, Keys.F1)
             End Sub)
    End Sub

End Class
