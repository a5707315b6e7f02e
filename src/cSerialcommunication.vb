Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' The serial link to a receiver. Like ClaseClienteSocket it reads on its own thread, raises
''' DatosRecibidos once per complete line, without its CR/LF, and ConexionTerminada when the
''' port is lost.
''' </summary>
Public Class cSerialcommunication

    Private puerto As SerialPort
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
        Catch ex As Exception
            puerto = Nothing
            Return False
        End Try
        hiloLectura = New Thread(AddressOf LeerPuerto)
        hiloLectura.IsBackground = True
        hiloLectura.Start(puerto)
        Return True
    End Function

    Public Sub ClosePort()
        Dim p As SerialPort = puerto
        puerto = Nothing
        If p IsNot Nothing Then
            Try
                p.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub LeerPuerto(ByVal estado As Object)
        Dim p As SerialPort = estado
        Dim nuevosDatos As String = ""
        Dim buffer(255) As Byte
        Try
            While p Is puerto
                Dim leidos As Integer = p.Read(buffer, 0, buffer.Length)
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
        If p Is puerto Then
            ClosePort()
            RaiseEvent ConexionTerminada()
        End If
    End Sub

End Class
