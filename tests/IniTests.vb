''' <summary>The rules of CIniArray that settings, captions and report formats rest on.</summary>
Public Class IniTests

    ''' <summary>
    ''' Files are written and read as Windows-1252 so that "ñ" and accented values compare byte for
    ''' byte with what IniWrite stores.
    ''' </summary>
    Private ReadOnly w1252 As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)

    <Fact>
    Public Sub FaltaDevuelveElValorPorDefecto()
        Dim ini As New CIniArray
        Dim f = Path.GetTempFileName()
        File.WriteAllText(f, "[Config]" & vbCrLf & "idioma=Español" & vbCrLf)
        ' A missing key, a missing section and a missing file all give back the default.
        Assert.Equal("x", ini.IniGet(f, "Config", "otra", "x"))
        Assert.Equal("x", ini.IniGet(f, "Otra", "idioma", "x"))
        Assert.Equal("x", ini.IniGet(f & ".no", "Config", "idioma", "x"))
        ' A ComboBox takes the result, so a missing default still gives text.
        Assert.Equal("", ini.IniGet(f, "Config", "otra", Nothing))
        File.Delete(f)
    End Sub

    <Fact>
    Public Sub NombresSinMayusculasNiEspaciosYValoresRecortados()
        Dim ini As New CIniArray
        Dim f = Path.GetTempFileName()
        ' Spaces around the brackets, the key and the value, plus a mix of upper and lower case,
        ' exercise the matching rules.
        File.WriteAllText(f, " [ Ficheros ] " & vbCrLf & "  ultimoFich_puntosGPS  =  C:\datos\año.gps  " & vbCrLf, w1252)
        ' Section and key match ignoring case and surrounding spaces, and the value comes back
        ' trimmed.
        Assert.Equal("C:\datos\año.gps", ini.IniGet(f, "ficheros", " ULTIMOFICH_puntosGPS", ""))
        File.Delete(f)
    End Sub

    <Fact>
    Public Sub EscribirCreaLoQueFaltaYConservaLasDemasLineas()
        Dim ini As New CIniArray
        Dim f = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' Writing to a file that does not exist creates it with the section and the key, each line
        ' ending in CRLF.
        ini.IniWrite(f, "Config", "idioma", "Español")
        Assert.Equal("[Config]" & vbCrLf & "idioma=Español" & vbCrLf, File.ReadAllText(f, w1252))

        File.WriteAllText(f, "; notas" & vbCrLf & "[Config]" & vbCrLf & "Idioma=Inglés" & vbCrLf & vbCrLf &
                          "[Grua]" & vbCrLf & "grua_longitud=20" & vbCrLf, w1252)
        ' A lower-case section and a key with a leading space still find the existing "Idioma"
        ' line, which is replaced and rewritten with the trimmed name as given.
        ini.IniWrite(f, "config", " idioma", "Español")
        ' A new key goes at the end of its section, before the blank line that comes ahead of
        ' [Grua].
        ini.IniWrite(f, "Config", "Fichidioma", "ES.ini")
        ' A missing section is added at the end of the file; the comment line and the other
        ' sections stay as they were.
        ini.IniWrite(f, "Bloque", "puntosGPS_Bloque", "true")
        Assert.Equal("; notas" & vbCrLf & "[Config]" & vbCrLf & "idioma=Español" & vbCrLf & "Fichidioma=ES.ini" & vbCrLf & vbCrLf &
                     "[Grua]" & vbCrLf & "grua_longitud=20" & vbCrLf & "[Bloque]" & vbCrLf & "puntosGPS_Bloque=true" & vbCrLf,
                     File.ReadAllText(f, w1252))
        File.Delete(f)
    End Sub

End Class
