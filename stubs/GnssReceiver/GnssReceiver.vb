' Stand-in for a GNSS receiver: sends once a second the NMEA lines of a fixed position, as a
' receiver does, so the program's TCP and serial links can be tried without one.
'   GnssReceiver <TCP port | serial port> <latitude> <longitude> <height> <quality> [satellites]
' A number as first argument listens on 127.0.0.1 at that port and serves each client that
' connects; any other text is the name of a serial port to write to (e.g. one end of a socat pty
' pair). Latitude and longitude in decimal degrees (negative south and west), height in metres
' (sent as the antenna altitude with a geoid separation of 0), quality the GGA fix quality (0 no
' fix, 1 autonomous, 2 DGPS, 4 RTK fixed, 5 RTK float), satellites 10 unless given. Each second:
' $GPGGA, $GPVTG and $GPGST, each with its uppercase *HH XOR checksum and a CRLF ending.
Module GnssReceiver

    Private ReadOnly inv As CultureInfo = CultureInfo.InvariantCulture
    Private latitud, longitud, altura As Double
    Private calidad As Integer
    Private satelites As Integer = 10

    Function Main(ByVal args() As String) As Integer
        If args.Length < 5 Then
            Console.Error.WriteLine("GnssReceiver <puerto TCP | puerto serie> <latitud> <longitud> <altura> <calidad> [satélites]")
            Return 2
        End If
        latitud = Double.Parse(args(1), inv)
        longitud = Double.Parse(args(2), inv)
        altura = Double.Parse(args(3), inv)
        calidad = Integer.Parse(args(4))
        If args.Length > 5 Then satelites = Integer.Parse(args(5))

        Dim puertoTCP As Integer
        If Integer.TryParse(args(0), puertoTCP) Then
            Dim escucha As New TcpListener(IPAddress.Loopback, puertoTCP)
            escucha.Start()
            Console.WriteLine("escuchando en 127.0.0.1:" & puertoTCP)
            Do
                Dim cliente As TcpClient = escucha.AcceptTcpClient()
                Dim hilo As New Thread(Sub() Emitir(cliente.GetStream()))
                hilo.IsBackground = True
                hilo.Start()
            Loop
        Else
            Dim destino As Stream
            Try
                Dim puerto As New SerialPort(args(0), 9600, Parity.None, 8, StopBits.One)
                puerto.Open()
                destino = puerto.BaseStream
            Catch ex As IOException When File.Exists(args(0))
                ' Mono's SerialPort cannot open a pseudo-terminal (no modem lines): write the
                ' device as a file.
                destino = New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            End Try
            Console.WriteLine("escribiendo en " & args(0))
            Emitir(destino)
        End If
        Return 0
    End Function

    ''' <summary>Writes the three lines each second until the other end goes away.</summary>
    Private Sub Emitir(ByVal destino As Stream)
        Try
            Do
                Dim hora As String = DateTime.UtcNow.ToString("HHmmss.ff", inv)
                Dim texto As String =
                    Sentencia("GPGGA," & hora & "," & Angulo(latitud, 2) & "," & If(latitud < 0, "S", "N") & "," &
                              Angulo(longitud, 3) & "," & If(longitud < 0, "W", "E") & "," & calidad & "," &
                              satelites.ToString("00") & ",0.9," & altura.ToString("0.000", inv) & ",M,0.000,M,,") &
                    Sentencia("GPVTG,0.00,T,0.00,M,0.000,N,0.000,K," & If(calidad = 0, "N", "A")) &
                    Sentencia("GPGST," & hora & ",0.010,0.015,0.010,0.0,0.012,0.010,0.020")
                Dim bytes() As Byte = Encoding.ASCII.GetBytes(texto)
                destino.Write(bytes, 0, bytes.Length)
                destino.Flush()
                Thread.Sleep(1000)
            Loop
        Catch ex As Exception
            destino.Close()
        End Try
    End Sub

    ''' <summary>Degrees as NMEA writes them: ddmm.mmmmmm (latitude) or dddmm.mmmmmm (longitude).</summary>
    Private Function Angulo(ByVal grados As Double, ByVal cifras As Integer) As String
        Dim minutos As Double = Math.Round(Math.Abs(grados) * 60, 6)
        Dim g As Integer = Math.Floor(minutos / 60)
        Return g.ToString(New String("0"c, cifras)) & (minutos - g * 60).ToString("00.000000", inv)
    End Function

    ''' <summary>"$", the body, "*", the XOR of the body's characters in two uppercase hex digits, CRLF.</summary>
    Private Function Sentencia(ByVal cuerpo As String) As String
        Dim suma As Integer = 0
        For Each c As Char In cuerpo
            suma = suma Xor AscW(c)
        Next
        Return "$" & cuerpo & "*" & suma.ToString("X2") & vbCrLf
    End Function

End Module
