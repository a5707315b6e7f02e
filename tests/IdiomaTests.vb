''' <summary>Change language from the Idioma menu.</summary>
Public Class IdiomaTests

    <Fact>
    Public Sub OtroIdiomaRotulaLosMenusYQuedaGuardado()
        Dim fichero = Path.Combine(Carpeta, "Idiomas", "PR.ini")
        File.WriteAllText(fichero, "[idioma]" & vbCrLf & "lenguaje=Prueba" & vbCrLf & "[Form1]" & vbCrLf & "ts0Archivo=File" & vbCrLf)
        Try
            Dim f = Iniciar(True)
            EnUI(Sub() f.ToolStripIdioma.DropDownItems("Prueba").PerformClick())
            Assert.Equal("File", EnUI(Function() f.ToolStripDropArchivo.Text))
            Dim ini As New CIniArray
            Assert.Equal("Prueba", ini.IniGet(Path.Combine(Carpeta, "BlocsCFG.ini"), "Config", "idioma", ""))
            Assert.Equal("PR.ini", ini.IniGet(Path.Combine(Carpeta, "BlocsCFG.ini"), "Config", "Fichidioma", ""))
        Finally
            File.Delete(fichero)
            Iniciar(True)
        End Try
    End Sub

End Class
