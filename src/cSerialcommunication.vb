Imports System.IO
Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' The serial link to a receiver. Like ClaseClienteSocket it reads on its own thread, raises
''' DatosRecibidos once per complete line, without its CR/LF, and ConexionTerminada when the
''' port is lost.
''' </summary>
Public Class cSerialcommunication

    Private puerto As SerialPort
    Private flujo As Stream
    Private hiloLectura As Thread

    Public PortName As String
    Public BaudRate As Integer = 9600

    Public Event DatosRecibidos(ByVal datos As String)
    Public Event ConexionTerminada()

    ''' <summary>
    ''' True when the port is open and being read; False when it is missing or busy.
    ''' </summary>
    Public Function OpenPort() As Boolean
        ClosePort()
        Try
            puerto = New SerialPort(PortName, BaudRate, Parity.None, 8, StopBits.One)
            puerto.Open()
            flujo = puerto.BaseStream
        Catch ex As IOException When File.Exists(PortName)
            ' Mono's SerialPort cannot open a pseudo-terminal (such as one end of a socat pair),
            ' as it has no modem lines to set; the device is then read as a file.
            puerto = Nothing
            Try
                flujo = New FileStream(PortName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            Catch ex2 As Exception
                Return False
            End Try
        Catch ex As Exception
            puerto = Nothing
            Return False
        End Try
        hiloLectura = New Thread(AddressOf LeerPuerto)
        hiloLectura.IsBackground = True
        hiloLectura.Start(flujo)
        Return True
    End Function

    Public Sub ClosePort()
        Dim f As Stream = flujo
        flujo = Nothing
        Try
            If f IsNot Nothing Then f.Close()
            If puerto IsNot Nothing Then puerto.Close()
        Catch ex As Exception
        End Try
        puerto = Nothing
    End Sub

    Private Sub LeerPuerto(ByVal estado As Object)
        Dim f As Stream = estado
        Dim nuevosDatos As String = ""
        Dim buffer(255) As Byte
        Try
            While f Is flujo
                Dim leidos As Integer = f.Read(buffer, 0, buffer.Length)
                If leidos = 0 Then Exit While
                nuevosDatos &= System.Text.Encoding.ASCII.GetString(buffer, 0, leidos)
                Dim pos As Integer = nuevosDatos.IndexOf(vbCrLf)
                While pos >= 0
                    Dim linea As String = nuevosDatos.Substring(0, pos)
                    nuevosDatos = nuevosDatos.Substring(pos + 2)
                    RaiseEvent DatosRecibidos(linea)
                    pos = nuevosDatos.IndexOf(vbCrLf)
                End While
            End While
        Catch ex As Exception
        End Try
        ' A port closed by ClosePort ends quietly; any other end means the link was lost.
        If f Is flujo Then
            ClosePort()
            RaiseEvent ConexionTerminada()
        End If
    End Sub

End Class
