''' <summary>Close from Archivo > Salir.</summary>
Public Class CierreTests

    <Fact>
    Public Sub CerrarSinLicenciaNoReescribeLosAjustes()
        Dim f = Iniciar(True)
        Dim ajustes = Path.Combine(Carpeta, "BlocsCFG.ini")
        ' Raw bytes of the settings file before exit; comparing them afterwards catches any change
        ' made while closing.
        Dim antes = File.ReadAllBytes(ajustes)
        EnUI(Sub() f.SalirToolStripMenuItem.PerformClick())
        Esperar(Function() f.IsDisposed)
        Assert.Equal(antes, File.ReadAllBytes(ajustes))
    End Sub

End Class
