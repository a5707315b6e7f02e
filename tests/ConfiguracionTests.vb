Imports System.IO.Compression

''' <summary>Import and export of the settings (.cfg) from the Archivo menu.</summary>
Public Class ConfiguracionTests

    ''' <summary>
    ''' The live settings file that import replaces and export reads.
    ''' </summary>
    Private ReadOnly ajustes As String = Path.Combine(Carpeta, "BlocsCFG.ini")

    <Fact>
    Public Sub ImportarCopiaLosAjustesYLosAplica()
        Dim f = Iniciar(True)
        ' Starting from a copy of the current settings makes the file acceptable as this
        ' program's; only the two keys written next differ.
        Dim cfg = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".cfg")
        Dim ini As New CIniArray
        File.Copy(ajustes, cfg)
        ini.IniWrite(cfg, "Grua", "grua_Modalidad", "1")
        ini.IniWrite(cfg, "Graficos", "orientacion_valorfijo", "45")
        Try
            ElegirFichero(Sub() f.ImportarConfiguraciónToolStripMenuItem.PerformClick(), cfg)
            Assert.Equal(CStr(leeretiqueta("Form1", "frase2")), Responder())
            Assert.Equal("1", ini.IniGet(ajustes, "Grua", "grua_Modalidad", ""))
            ' Crane mode 1 collapses row 5 to height 0; the rejection test sees 24 when nothing
            ' was applied.
            Assert.Equal(0.0F, EnUI(Function() f.TableLayout1.RowStyles(5).Height))
            Assert.Equal("45", EnUI(Function() f.Angrota.Text))
        Finally
            File.Delete(cfg)
            ' Iniciar(True) puts back the shipped data files, so the imported mode 1 is undone
            ' even when an assertion failed.
            Iniciar(True)
        End Try
    End Sub

    <Fact>
    Public Sub ImportarRechazaUnCfgDeOtroPrograma()
        Dim f = Iniciar(True)
        Dim antes = File.ReadAllBytes(ajustes)
        Dim cfg = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".cfg")
        ' programa=otro, where an exported file carries movimiento_Bloques, which is what gets
        ' this one refused.
        File.WriteAllText(cfg, "[Config]" & vbCrLf & "programa=otro" & vbCrLf & "[Grua]" & vbCrLf & "grua_Modalidad=1" & vbCrLf)
        Try
            ElegirFichero(Sub() f.ImportarConfiguraciónToolStripMenuItem.PerformClick(), cfg)
            Assert.NotEqual("", CStr(leeretiqueta("Form1", "frase3")))
            Assert.Equal(CStr(leeretiqueta("Form1", "frase3")), Responder())
            ' Refusal leaves the settings file byte-for-byte unchanged and the row at its height
            ' of 24.
            Assert.Equal(antes, File.ReadAllBytes(ajustes))
            Assert.Equal(24.0F, EnUI(Function() f.TableLayout1.RowStyles(5).Height))
        Finally
            File.Delete(cfg)
        End Try
    End Sub

    <Fact>
    Public Sub ExportarGuardaLosAjustesYUnZipDeLosFicherosCargados()
        ' A separate temporary folder, deleted with its contents in the Finally block.
        Dim destino = InicioTests.CarpetaTemporal()
        Try
            Dim f = InicioTests.IniciarConFicheros(destino)
            Dim cfg = Path.Combine(destino, "obra.cfg")
            ElegirFichero(Sub() f.ExportarConfiguraciónToolStripMenuItem.PerformClick(), cfg)
            Assert.Equal(CStr(leeretiqueta("Form1", "frase5")), Responder())
            Dim ini As New CIniArray
            Assert.Equal("movimiento_Bloques", ini.IniGet(cfg, "Config", "programa", ""))
            ' The exported settings keep the full path of the GPS points file in use.
            Assert.Equal(Path.Combine(destino, "vertidos.gps"), ini.IniGet(cfg, "Ficheros", "ultimoFich_puntosGPS", ""))
            ' The zip is written next to obra.cfg with the same base name.
            Using zip = ZipFile.OpenRead(Path.Combine(destino, "obra.zip"))
                ' Entry names are sorted so the check does not depend on the order inside the zip.
                Assert.Equal({"replanteo.asc", "vertidos.gps"}, zip.Entries.Select(Function(e) e.Name).OrderBy(Function(n) n))
            End Using
        Finally
            Iniciar(True)
            Directory.Delete(destino, True)
        End Try
    End Sub

End Class
