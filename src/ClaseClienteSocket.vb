Imports System.Net.Sockets
Imports System.Threading
Imports System.Text
Imports System.IO
Public Class ClaseClienteSocket
    Private timerCounter As Integer
    ''' <summary>
    ''' Conectar checks this many times at 50 ms intervals, so it waits at most about 1.5 s (30 × 50
    ''' ms) for the connection.
    ''' </summary>
    Private VALOR_TIMEOUT As Integer = 30
    Private mensajesEnviarRecibir As Stream
    ' datos para la conexion TCP   
    Private ipServidor As String
    Private puertoServidor As String
    Private isConnected As Boolean
    ' Hilo para la creacion de socket 
    Private hiloConexionTCP As Thread
    Private clienteTCP As TcpClient
    ' Hilo para la recepcion de mensajes 
    Private hiloMensajeServidor As Thread
    ' EVENTOS
    Public Event ConexionTerminada()
    Public Event DatosRecibidos(ByVal datos As String)
    'PROPIEDAD

    Public Property IP() As String
        Get
            Return ipServidor
        End Get
        Set(ByVal value As String)
            ipServidor = value
        End Set
    End Property

    ''' <summary>
    ''' The port is kept in a String field and converted on each get and set.
    ''' </summary>
    Public Property Puerto() As Integer
        Get
            Return puertoServidor
        End Get
        Set(ByVal value As Integer)
            puertoServidor = value
        End Set
    End Property

    'Metodo para conectar al servidor

    Public Function Conectar() As Boolean
        isConnected = False
        'Inicializar el hiloConexionTCP
        hiloConexionTCP = New Thread(AddressOf CrearConexionTCP)
        hiloConexionTCP.IsBackground = True
        hiloConexionTCP.Start()
        'Retardar hasta que se establece la conexion
        'o salta el TimeOut
        timerCounter = 0
        While (timerCounter < VALOR_TIMEOUT)
            timerCounter += 1
            If isConnected = True Then
                timerCounter = VALOR_TIMEOUT
            End If
            Thread.Sleep(50)
        End While
        'Matar el hilo de la conexion si es que no hay conexion
        hiloConexionTCP.Abort()
        If Not isConnected AndAlso clienteTCP IsNot Nothing Then
            clienteTCP.Close()
        End If
        Return isConnected
    End Function
    'Este metodo se ejecuta en un hilo para no congelar el interfaz principal

    Private Sub CrearConexionTCP()
        Try
            clienteTCP = New TcpClient()
            clienteTCP.Connect(IP, Puerto)
            mensajesEnviarRecibir = clienteTCP.GetStream
            'Inicializar el hilo de recepcion de datos
            hiloMensajeServidor = New Thread(AddressOf LeerSocket)
            hiloMensajeServidor.Start()
            isConnected = True
        Catch ex As Exception
            isConnected = False
            If clienteTCP IsNot Nothing Then
                clienteTCP.Close()
            End If
        End Try
    End Sub
    'cierra todo

    Public Sub Desconectar()
        If clienteTCP IsNot Nothing Then
            clienteTCP.Close()
        End If
        If hiloMensajeServidor IsNot Nothing Then
            hiloMensajeServidor.Abort()
        End If
    End Sub
    'Enviar los datos introducidos en el interfaz hacia el servidor

    Public Sub EnviarDatos(ByVal Datos As String)
        Dim buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(Datos)
        If mensajesEnviarRecibir IsNot Nothing Then
            mensajesEnviarRecibir.Write(buffer, 0, buffer.Length)
        End If
    End Sub

    ''' <summary>
    ''' Runs on its own thread, so DatosRecibidos and ConexionTerminada are raised on that thread,
    ''' not the UI thread. Handlers that touch controls must marshal.
    ''' </summary>
    Private Sub LeerSocket()
        Dim nuevosDatos As String = ""
        While True
            Try
                'Esta es la llamada que se bloquea esperando datos
                Dim _buffer(100) As Byte
                Dim bytesRcv As Integer = mensajesEnviarRecibir.Read(_buffer, 0, _buffer.Length)
                'El servidor ha cerrado la conexion
                If bytesRcv = 0 Then
                    Exit While
                End If
                Dim textoRcv As String = System.Text.Encoding.ASCII.GetString(_buffer)
                ' An incomplete line stays in nuevosDatos until a later read completes it.
                nuevosDatos &= Mid(textoRcv, 1, bytesRcv)
                'Descomponer nuevosDatos en lineas terminadas en vbcrlf
                Dim pos1 As Integer = InStr(1, nuevosDatos, vbCrLf, CompareMethod.Text)
                ' Each complete line is raised without its CRLF. For example, "AB" & vbCrLf & "C"
                ' raises "AB" and keeps "C".
                While (pos1 <> 0)
                    Dim linea As String = Mid(nuevosDatos, 1, pos1 - 1)
                    ' True when the CRLF ends the text. For example, "AB" & vbCrLf has length 4
                    ' and pos1 = 3.
                    If pos1 + 1 >= nuevosDatos.Length Then
                        nuevosDatos = ""
                    Else
                        nuevosDatos = Mid(nuevosDatos, pos1 + 2, nuevosDatos.Length)
                    End If
                    RaiseEvent DatosRecibidos(linea)
                    pos1 = InStr(1, nuevosDatos, vbCrLf, CompareMethod.Text)
                End While
            Catch ex As Exception
                Exit While
            End Try
        End While
        'Disparamos el evento ConexionTerminada, para avisar que hemos
        'perdido la conexion
        RaiseEvent ConexionTerminada()
    End Sub
End Class
