Imports System.IO

''' <summary>
''' A recorded .log read back for replay: one cElemSimulacion per START line, holding the raw
''' sentences of that tick. Lista is 1-based, as Timer1_Tick indexes it.
''' </summary>
Public Class cSimula

    Public Lista As New Collection

    ''' <summary>
    ''' Skips the SOH…EOH header, starts an element at each "hh:mm:ss,START,DATA" line and files
    ''' each "hh:mm:ss,RAWDATA,sensor,sentence" line by sensor and sentence type. DATA lines are
    ''' not replayed.
    ''' </summary>
    Public Sub Importar(ByVal fichero As String)
        Dim elemento As cElemSimulacion = Nothing
        Dim cabecera As Boolean = False
        For Each linea As String In File.ReadAllLines(fichero)
            Dim campos() As String = linea.Split(","c)
            If campos(0) = "SOH" Then cabecera = True
            If campos(0) = "EOH" Then cabecera = False : Continue For
            If cabecera OrElse campos.Length < 3 Then Continue For
            If campos(1) = "START" Then
                elemento = New cElemSimulacion
                elemento.Time_PC = campos(0)
                Lista.Add(elemento)
            ElseIf campos(1) = "RAWDATA" AndAlso elemento IsNot Nothing AndAlso campos.Length > 3 Then
                Dim sentencia As String = linea.Substring(campos(0).Length + campos(1).Length + campos(2).Length + 3)
                Dim tipo As String = Mid(sentencia, 4, 3)
                If campos(2) = "GPS1" Then
                    If tipo = "GGA" Then elemento.GPS1_NMEA = sentencia
                    If tipo = "VTG" Then elemento.VTG1_NMEA = sentencia
                    If tipo = "GST" Then elemento.GST1_NMEA = sentencia
                Else
                    If tipo = "GGA" Then elemento.GPS2_NMEA = sentencia
                    If tipo = "VTG" Then elemento.VTG2_NMEA = sentencia
                    If tipo = "GST" Then elemento.GST2_NMEA = sentencia
                End If
            End If
        Next
    End Sub

End Class
