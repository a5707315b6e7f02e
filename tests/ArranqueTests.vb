Public Class ArranqueTests

    ''' <summary>
    ''' Started as a user starts it, the program opens its main window; with no licence key the
    ''' title carries the version and the DEMO mark. Its menus carry the texts of Idiomas/ES.ini.
    ''' </summary>
    <Fact>
    Public Sub ArrancaEnDemoConLosTextosDelIdioma()
        ' A fresh start first, which also puts back the shipped data files for the second one.
        Dim f = Programa.Iniciar(True)
        Dim esperado = New CIniArray().IniGet(Path.Combine(Carpeta, "Idiomas", "ES.ini"), "Form1", "ts0Archivo", "")
        Assert.NotEqual("", esperado)
        Assert.Equal(esperado, EnUI(Function() f.ToolStripDropArchivo.Text))

        Dim proceso = Process.Start(New ProcessStartInfo("mono", "NeptuneCrane.exe") With {.WorkingDirectory = Carpeta, .UseShellExecute = False})
        Dim titulo = ""
        Try
            Dim limite = DateTime.Now.AddSeconds(60)
            Do While Not titulo.Contains("[DEMO]") AndAlso DateTime.Now < limite
                Threading.Thread.Sleep(500)
                Dim xdotool = Process.Start(New ProcessStartInfo("xdotool", "search --name ""Neptune Crane v1\.0\.22\.0"" getwindowname %@") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                titulo = xdotool.StandardOutput.ReadToEnd().Trim()
                xdotool.WaitForExit()
            Loop
        Finally
            proceso.Kill()
        End Try
        Assert.EndsWith("v1.0.22.0 [DEMO]", titulo)
    End Sub

End Class
