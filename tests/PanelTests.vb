''' <summary>Side panel folds and GPS centring.</summary>
Public Class PanelTests

    <Fact>
    Public Sub PliegaYDespliegaLasSecciones()
        Dim f = Programa.Iniciar(True)
        For Each s In {(f.botonTLP1traking, 2, 44), (f.botonTLP1gps1, 4, 154), (f.botonTLP1gps2, 6, 154), (f.botonTLP1capas, 8, 110)}
            For Each alto In {0, s.Item3}
                EnUI(Sub() s.Item1.PerformClick())
                Assert.Equal((CSng(alto), If(alto = 0, 3, 4)), EnUI(Function() (f.TableLayout1.RowStyles(s.Item2).Height, s.Item1.ImageIndex)))
            Next
        Next

        ' The information panel folds to a strip and the plan widens; the strip unfolds it. The
        ' window may still be settling to its maximized size, so the layout is waited for.
        EnUI(Sub() f.botonTLP1info.PerformClick())
        Esperar(Function() Not f.TableLayout1.Visible AndAlso f.reduccionInforma.Visible AndAlso f.ventaplan.Left = 23 AndAlso f.ventaplan.Width = f.Width - 18 - 23)
        EnUI(Sub() f.reduccionInforma.PerformClick())
        Esperar(Function() f.TableLayout1.Visible AndAlso Not f.reduccionInforma.Visible AndAlso f.ventaplan.Left = 170 AndAlso f.ventaplan.Width = f.Width - 18 - 170)
    End Sub

    <Fact>
    Public Sub CentradoGPSLlevaLaVistaALaPuntaDeLaGrua()
        ' The background lies far from the crane, so the view fitted to it leaves the crane out.
        Dim f = ReplanteoTests.Conectar(dxf:=True)
        Dim punta = Function()
                        Dim px, py As Double
                        conversion_coordenadas(oGrua.coordenadaX_puntaGrua, oGrua.coordenadaY_puntaGrua, px, py)
                        Return New PointF(CSng(px), CSng(py))
                    End Function
        Dim vista = EnUI(Function() f.ventaplan.ClientRectangle)
        Assert.False(vista.Contains(Point.Round(EnUI(punta))))
        EnUI(Sub() f.ToolcentradoGPS.PerformClick())
        Assert.True(centradoGPSactivo)
        Esperar(Function() vista.Contains(Point.Round(punta())))
        Dim p = EnUI(punta)
        Assert.InRange(p.X, vista.Width / 2 - 3, vista.Width / 2 + 3)
        Assert.InRange(p.Y, vista.Height / 2 - 6, vista.Height / 2 + 3)
        EnUI(Sub()
                 f.ToolcentradoGPS.PerformClick()
                 f.Toolconectar.PerformClick()
             End Sub)
        Assert.False(centradoGPSactivo)
    End Sub

End Class
