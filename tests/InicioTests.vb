''' <summary>Start: captions from the language file and the last files of the previous session.</summary>
Public Class InicioTests

    ''' <summary>
    ''' Writes a GPS points file and a stake-out file in destino, names them in BlocsCFG.ini as the
    ''' last files used, and starts the program afresh.
    ''' </summary>
    Friend Shared Function IniciarConFicheros(ByVal destino As String) As Form1
        ' The action writes the files and settings before the start, so the program finds them
        ' when it reads the last files used.
        Return Iniciar(True, Sub()
                               Dim gps = Path.Combine(destino, "vertidos.gps")
                               ' A MODE 3 points file with one P record; the header lines come
                               ' before it, separated by a blank line.
                               File.WriteAllText(gps, "# VERSION,1.0.22.0" & vbCrLf & "# MODE, 3" & vbCrLf & vbCrLf &
                                   "P1,432160.000,4585200.000,2.500,01/02/2024,10:00:00,4,12,41.4,2.1,50.0,4,11,41.4,2.1,50.0,0.000,-8323200,3.200,2.100,1,P,,0.000,0.000,0.000" & vbCrLf)
                               Dim asc = Path.Combine(destino, "replanteo.asc")
                               ' The stake-out file holds two points, each with only a name and
                               ' three coordinates.
                               File.WriteAllText(asc, "R1,432150.000,4585190.000,2.000" & vbCrLf & "R2,432170.000,4585210.000,2.000" & vbCrLf)
                               Dim ini As New CIniArray
                               ' Full paths go under [Ficheros], so the files load from destino
                               ' wherever the temporary folder is.
                               ini.IniWrite(Path.Combine(Carpeta, "BlocsCFG.ini"), "Ficheros", "ultimoFich_puntosGPS", gps)
                               ini.IniWrite(Path.Combine(Carpeta, "BlocsCFG.ini"), "Ficheros", "ultimoFich_puntosReplanteo", asc)
                           End Sub)
    End Function

    ''' <summary>
    ''' A random name under the temp folder keeps runs apart, and the full path lets callers delete
    ''' the whole tree afterwards.
    ''' </summary>
    Friend Shared Function CarpetaTemporal() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    <Fact>
    Public Sub ArrancaConLosTextosDelIdiomaYLosUltimosFicheros()
        Dim destino = CarpetaTemporal()
        Try
            Dim f = IniciarConFicheros(destino)
            ' Captions are expected in Spanish, from the language the shipped settings name.
            Assert.Equal("Archivo", EnUI(Function() f.ToolStripDropArchivo.Text))
            Assert.Equal("Importar configuración", EnUI(Function() f.ImportarConfiguraciónToolStripMenuItem.Text))
            ' The counts match the files written: one GPS record and two stake-out records.
            Assert.Equal(1, alist4.Count)
            Assert.Equal(2, alist3.Count)
            ' Both checkboxes are enabled because each kind of file was loaded.
            Assert.True(EnUI(Function() f.tlp5checkPuntsGPS.Enabled AndAlso f.tlp5checkPuntsReplanteo.Enabled))
        Finally
            ' Starting again with the shipped settings comes first, then the folder those settings
            ' pointed at is removed.
            Iniciar(True)
            Directory.Delete(destino, True)
        End Try
    End Sub

End Class
