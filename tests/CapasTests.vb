''' <summary>Layer check boxes of the side panel (tlp5check*).</summary>
Public Class CapasTests

    <Fact>
    Public Sub OcultanYMuestranSuCapaYGuardanLaMarca()
        Dim f = PlanoTests.Iniciar(ArchivosTests.Replanteo())
        ' World points on the DXF's LINE, on stake-out point P2 and on the grid line y = 2000.
        Dim casos = New(Caja As CheckBox, Marca As Func(Of String), X As Double, Y As Double)() {
            (f.tlp5checkFondo1, Function() oProyecto.fondo1_mostrar, 1050, 2025),
            (f.tlp5checkPuntsReplanteo, Function() oProyecto.puntosReplanteo_mostrarPuntos, 1080, 2010),
            (f.tlp5checkGrid, Function() oProyecto.grid_mostrar, 1025, 2000)}
        For Each c In casos
            For Each marcada In {True, False, True}
                EnUI(Sub() c.Caja.Checked = marcada)
                Assert.Equal(If(marcada, "true", "False"), EnUI(c.Marca))
                Assert.Equal(marcada, Pintado(f, c.X, c.Y))
            Next
        Next
    End Sub

End Class
