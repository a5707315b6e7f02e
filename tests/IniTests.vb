Public Class IniTests

    <Fact>
    Public Sub FaltaDevuelveElValorPorDefecto()
        Dim ini As New CIniArray
        Dim f = Path.GetTempFileName()
        File.WriteAllText(f, "[Config]" & vbCrLf & "idioma=Español" & vbCrLf)
        Assert.Equal("x", ini.IniGet(f, "Config", "otra", "x"))
        Assert.Equal("x", ini.IniGet(f, "Otra", "idioma", "x"))
        Assert.Equal("x", ini.IniGet(f & ".no", "Config", "idioma", "x"))
    End Sub

End Class
