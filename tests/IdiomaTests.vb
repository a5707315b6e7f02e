''' <summary>Change language from the Idioma menu.</summary>
Public Class IdiomaTests

    ''' <summary>More language files than the menu once had room for (15) are all offered.</summary>
    <Fact>
    Public Sub OtroIdiomaRotulaLosMenusYQuedaGuardado()
        ' The menu is expected to show the "lenguaje" name "Prueba", and its ts0Archivo caption
        ' "File" changes a visible menu text.
        Dim fichero = Path.Combine(Carpeta, "Idiomas", "PR.ini")
        File.WriteAllText(fichero, "[idioma]" & vbCrLf & "lenguaje=Prueba" & vbCrLf & "[Form1]" & vbCrLf & "ts0Archivo=File" & vbCrLf)
        ' Fifteen more files, together with PR.ini, pass the old limit of 15.
        Dim otros = Enumerable.Range(1, 15).Select(Function(i) Path.Combine(Carpeta, "Idiomas", "P" & i & ".ini")).ToList()
        otros.ForEach(Sub(o) File.WriteAllText(o, "[idioma]" & vbCrLf & "lenguaje=" & Path.GetFileNameWithoutExtension(o) & vbCrLf))
        Try
            Dim f = Iniciar(True)
            ' The count of 17 includes the 16 files written here, so none is cut off.
            Assert.Equal(17, EnUI(Function() f.ToolStripIdioma.DropDownItems.Count))
            ' Menu items are keyed by the language name, not by the file name.
            EnUI(Sub() f.ToolStripIdioma.DropDownItems("Prueba").PerformClick())
            Assert.Equal("File", EnUI(Function() f.ToolStripDropArchivo.Text))
            Dim ini As New CIniArray
            Assert.Equal("Prueba", ini.IniGet(Path.Combine(Carpeta, "BlocsCFG.ini"), "Config", "idioma", ""))
            Assert.Equal("PR.ini", ini.IniGet(Path.Combine(Carpeta, "BlocsCFG.ini"), "Config", "Fichidioma", ""))
        Finally
            ' Removing the files and starting again leaves only the shipped languages for later
            ' tests.
            File.Delete(fichero)
            otros.ForEach(AddressOf File.Delete)
            Iniciar(True)
        End Try
    End Sub

End Class
