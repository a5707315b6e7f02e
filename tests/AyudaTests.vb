''' <summary>Ayuda > Acerca de.</summary>
Public Class AyudaTests

    <Fact>
    Public Sub AcercaDeMuestraElProductoYLaVersionDelPrograma()
        Dim f = Iniciar()
        Dim ayuda = Abrir(Of FormAyuda)(Sub() f.AcercaDeToolStripMenuItem.PerformClick())
        Assert.NotEqual("", EnUI(Function() ayuda.labProducto.Text))
        ' The version the program reports for itself, as its title does (under the test runner that is
        ' the entry assembly's).
        Assert.EndsWith(" " & oProyecto.PGMversion, EnUI(Function() ayuda.labVersion.Text))
        EnUI(Sub() ayuda.Button_Aceptar.PerformClick())
        Esperar(Function() Not ayuda.Visible)
    End Sub

End Class
