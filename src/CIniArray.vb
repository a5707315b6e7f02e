Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes INI files the way Windows' GetPrivateProfileString and
''' WritePrivateProfileString do: section and key names match ignoring case and surrounding
''' spaces, values are trimmed, and a missing file, section or key gives the default. Files are
''' Windows-1252 text.
''' </summary>
Public Class CIniArray

    Private Shared ReadOnly Codificacion As Encoding = Encoding.GetEncoding(1252)

    Public Function IniGet(ByVal sFileName As String, ByVal sSection As String, ByVal sKeyName As String, Optional ByVal sDefault As String = "") As String
        Dim lineas As List(Of String) = LeerLineas(sFileName)
        Dim pos As Integer = BuscarClave(lineas, sSection, sKeyName)
        If pos < 0 Then Return If(sDefault, "")
        Dim linea As String = lineas(pos)
        Return linea.Substring(linea.IndexOf("="c) + 1).Trim()
    End Function

    Public Sub IniWrite(ByVal sFileName As String, ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String)
        Dim lineas As List(Of String) = LeerLineas(sFileName)
        Dim nueva As String = sKeyName.Trim() & "=" & sValue
        Dim pos As Integer = BuscarClave(lineas, sSection, sKeyName)
        If pos >= 0 Then
            lineas(pos) = nueva
        Else
            Dim inicio As Integer = BuscarSeccion(lineas, sSection)
            If inicio < 0 Then
                lineas.Add("[" & sSection.Trim() & "]")
                lineas.Add(nueva)
            Else
                ' The key goes after the last non-blank line of its section.
                Dim fin As Integer = inicio
                For i As Integer = inicio + 1 To lineas.Count - 1
                    If EsSeccion(lineas(i)) Then Exit For
                    If lineas(i).Trim() <> "" Then fin = i
                Next
                lineas.Insert(fin + 1, nueva)
            End If
        End If
        ' Lines end in CRLF as Windows writes them, whatever the platform's own line end.
        File.WriteAllText(sFileName, String.Join(vbCrLf, lineas) & vbCrLf, Codificacion)
    End Sub

    Private Function LeerLineas(ByVal sFileName As String) As List(Of String)
        If File.Exists(sFileName) Then Return New List(Of String)(File.ReadAllLines(sFileName, Codificacion))
        Return New List(Of String)
    End Function

    Private Function EsSeccion(ByVal linea As String) As Boolean
        Dim t As String = linea.Trim()
        Return t.StartsWith("[") AndAlso t.Contains("]")
    End Function

    Private Function BuscarSeccion(ByVal lineas As List(Of String), ByVal sSection As String) As Integer
        For i As Integer = 0 To lineas.Count - 1
            If EsSeccion(lineas(i)) Then
                Dim t As String = lineas(i).Trim()
                If String.Equals(t.Substring(1, t.IndexOf("]"c) - 1).Trim(), sSection.Trim(), StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function

    Private Function BuscarClave(ByVal lineas As List(Of String), ByVal sSection As String, ByVal sKeyName As String) As Integer
        Dim inicio As Integer = BuscarSeccion(lineas, sSection)
        If inicio < 0 Then Return -1
        For i As Integer = inicio + 1 To lineas.Count - 1
            If EsSeccion(lineas(i)) Then Exit For
            Dim igual As Integer = lineas(i).IndexOf("="c)
            If igual > 0 AndAlso String.Equals(lineas(i).Substring(0, igual).Trim(), sKeyName.Trim(), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

End Class
