''' <summary>
''' cEquipo connects to a positioning receiver over either a TCP socket or a serial port, chosen by
''' TipoComunicacion, and sends every received text chunk to one shared ClaseBufferDevice. That
''' buffer exposes per-sentence strings and time stamps for GGA, VTG, GST, HDT and VGK. The caller
''' sets the connection fields, calls Conectar, and then polls CopiarDatos, which copies fresh
''' buffer values into the public fields and sets one freshness flag per sentence. The GGA quality
''' copied into Estado gates the other sentences. Desconectar and the ConexionTerminada handlers
''' reset Estado and the status text.
''' </summary>
Public Class cEquipo

    Private WithEvents socketCliente As New ClaseClienteSocket
    Private WithEvents puertoSerie As New cSerialcommunication
    ''' <summary>
    ''' Shared sink for both transports and for Cargar_NMEA_Buffer, and the only source CopiarDatos
    ''' reads from.
    ''' </summary>
    Private WithEvents oBuffer As New ClaseBufferDevice
    Public Event Datos_NMEA_Recibidos(ByVal datos As String)

    'Estado sin enlace
    Public Enum e_estados
        ''' <summary>
        ''' Same -1 that Estado takes on disconnect or when GGA goes stale.
        ''' </summary>
        Desconectado = -1
    End Enum

    'Conexión común
    Private m_TipoComunicacion As Integer '0= socket , 1 =puerto serie

    Property ComPort() As String
        Get
            Return m_ComPort
        End Get
        Set(ByVal value As String)
            m_ComPort = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text and handed to the serial object's BaudRate in Conectar, so any conversion
    ''' failure surfaces there and is caught by its handler.
    ''' </summary>
    Property Baudrate() As String
        Get
            Return m_Baudrate
        End Get
        Set(ByVal value As String)
            m_Baudrate = value
        End Set
    End Property
    ''' <summary>
    ''' Value 0 selects the socket in Conectar and Desconectar; any other value selects the serial
    ''' port.
    ''' </summary>
    Property TipoComunicacion() As Integer
        Get
            Return m_TipoComunicacion
        End Get
        Set(ByVal value As Integer)
            m_TipoComunicacion = value
        End Set
    End Property

    'Conexión Socket TCP
    Public IP As String
    ''' <summary>
    ''' Converted with CInt in Conectar; non-numeric text throws there, and Conectar then returns
    ''' False.
    ''' </summary>
    Public Puerto As String

    'Conexión Serial
    Private m_ComPort As String
    Private m_Baudrate As String

    'Conexión radio modem
    Public nombreSensor As String
    Public tipoSensor As String 'Tipo de equipo EG25...

    'comun
    Public EstadoConnexion As String = "Desconectado"


    'Público Símbolo 
    Public Posicion_Data As Boolean 'Indica si se está recibiendo información de posición
    ''' <summary>
    ''' Like Posicion_Data, these flags are set by CopiarDatos to True only while the matching
    ''' buffer stamp is at most 5 seconds older than TimeStamp_Current.
    ''' </summary>
    Public Rumbo_Data As Boolean
    Public Precision_Data As Boolean
    Public Heading_Data As Boolean
    Public VectorComponent_Data As Boolean
    ''' <summary>
    ''' Seconds since 1970-01-01 UTC, taken once per CopiarDatos call.
    ''' </summary>
    Public TimeStamp_Current As Double
    ''' <summary>
    ''' Stamp of the last GGA copied, so values are re-read only when the buffer holds a newer
    ''' sentence; the other TimeStamp_ fields work the same way.
    ''' </summary>
    Public TimeStamp_GGA As Double = 0
    Public TimeStamp_VTG As Double = 0
    Public TimeStamp_GST As Double = 0
    Public TimeStamp_HDT As Double = 0
    Public TimeStamp_VGK As Double = 0

    'Variables string enseñar NMEA
    Public GGA_NMEA As String = ""
    ''' <summary>
    ''' Raw NMEA ddmm.mmmm text, which CalculaGeoGrados turns into decimal degrees.
    ''' </summary>
    Public Latitud_Str As String = ""
    Public Longitud_Str As String = ""
    Public CotaMSL_Str As String = ""
    Public OndGeoide_Str As String = ""
    Public VTG_NMEA As String = ""
    Public GST_NMEA As String = ""
    Public HDT_NMEA As String = ""
    Public VGK_NMEA As String = ""

    'Público GGA - Cálculos internos
    Public GEO_Latitud As Double = 0
    Public GEO_Longitud As Double = 0
    Public GEO_CotaElipsoidal As Double = 0
    Public UTM_Este As Double = 0
    Public UTM_Norte As Double = 0
    Public UTM_CotaElipsoidal As Double = 0
    Public UTM_CotaOrtometrica As Double = 0
    Public Satelites As Integer = 0
    ''' <summary>
    ''' Holds -1 after disconnect or stale GGA, 0 when the GGA quality is zero, and otherwise the
    ''' quality value; the VTG, GST, HDT and VGK blocks zero their outputs when it is 0.
    ''' </summary>
    Public Estado As Integer = -1
    Public HDOP As Double = 0
    Public EdadCorrec As Double = 0

    '---VTG
    Public Velocidad_KmH As Double = 0
    Public Velocidad_Nudos As Double = 0
    Public Rumbo_NorteM As Double = 0
    Public Rumbo_NorteV As Double = 0

    '---GST
    Public Error_Latitud As Double = 0
    Public Error_Longitud As Double = 0
    Public Error_Cota As Double = 0
    ''' <summary>
    ''' Horizontal error, combined from the latitude and longitude errors in CopiarDatos.
    ''' </summary>
    Public Error_Hz As Double

    '---HDT
    Public Heading As Double = 0

    '---VGK
    Public eastVectorComponent As Double = 0
    Public northVectorComponent As Double = 0
    Public upVectorComponent As Double = 0
    Public gpsStatustVectorComponent As Double = 0
    Public numSatVectorComponent As Integer = 0
    Public dopVectorComponent As Double = 0


#Region "PROCEDIMIENTOS PÚBLICOS DEL OBJETO"

    ''' <summary>
    ''' Resets every freshness flag, then checks each sentence in order. The GGA block must run
    ''' first because it sets the Estado the later blocks test.
    ''' </summary>
    Public Sub CopiarDatos()

        'Reset variable indicator
        Posicion_Data = False 
        Rumbo_Data = False
        Precision_Data = False
        Heading_Data = False
        VectorComponent_Data = False

        'Control de existencia de datos del GGA
        Dim Flag_NewGGA As Boolean
        Dim Flag_NewGST As Boolean
        Dim Flag_NewHDT As Boolean
        Dim Flag_NewVGK As Boolean
        Dim Flag_NewVTG As Boolean


        ' A zero GGA stamp means no GGA has arrived yet, so the method leaves with every flag
        ' False and the values untouched.
        If oBuffer.Time_Stamp_GGA = 0 Then
            Exit Sub
        End If

        'Existencia de dato
        TimeStamp_Current = GetUnixTimestamp(DateTime.UtcNow)
        ' Example: now 1000.0 and stamp 994.5 give 5.5 > 5, so position counts as stale and Estado
        ' becomes -1.
        If TimeStamp_Current - oBuffer.Time_Stamp_GGA > 5 Then
            Posicion_Data = False
            Estado = -1
        Else
            Posicion_Data = True
            ' Strictly newer stamps only, so repeated polls between sentences do not redo the
            ' copy.
            If oBuffer.Time_Stamp_GGA > TimeStamp_GGA Then
                'Update dades al buffer
                Flag_NewGGA = True
                'GGA
                GGA_NMEA = oBuffer.GGA_Str
                TimeStamp_GGA = oBuffer.Time_Stamp_GGA
                Estado = Val(oBuffer.calidad_GGA)

                ' Quality zero means no fix, so all position-derived values are cleared, not left
                ' at their last fix.
                If Estado = 0 Then
                    'RESET Variables  
                    Latitud_Str = ""
                    Longitud_Str = ""
                    CotaMSL_Str = ""
                    OndGeoide_Str = ""
                    UTM_Este = 0
                    UTM_Norte = 0
                    UTM_CotaElipsoidal = 0
                    UTM_CotaOrtometrica = 0
                    GEO_Latitud = 0
                    GEO_Longitud = 0
                    GEO_CotaElipsoidal = 0
                    Satelites = 0
                    Estado = 0
                    HDOP = 0
                    EdadCorrec = 0
                Else
                    'Geográficas
                    Latitud_Str = oBuffer.Latitud_GGA
                    Longitud_Str = oBuffer.Longitud_GGA
                    ' Must follow the two string assignments above, because it reads Latitud_Str
                    ' and Longitud_Str.
                    CalculaGeoGrados()

                    CotaMSL_Str = oBuffer.hORTO_GGA
                    OndGeoide_Str = oBuffer.geoide_GGA
                    'Cota Elipsoidal
                    GEO_CotaElipsoidal = Val(CotaMSL_Str) + Val(OndGeoide_Str)
                    UTM_CotaElipsoidal = Val(CotaMSL_Str) + Val(OndGeoide_Str)
                    'Otras variables GGA
                    Satelites = Val(oBuffer.nSatelites_GGA)
                    HDOP = Val(oBuffer.HDOP_GGA)
                    EdadCorrec = Val(oBuffer.Type_GGA)

                    'Este y Norte.... no se usa.

                End If

            Else
                Flag_NewGGA = False
            End If
        End If


        ' A buffer stamp still at 0 gives a huge difference here, so a sentence that never arrived
        ' reads as stale.
        If TimeStamp_Current - oBuffer.Time_Stamp_VTG > 5 Then
            Rumbo_Data = False
        Else
            Rumbo_Data = True
            If oBuffer.Time_Stamp_VTG > TimeStamp_VTG Then
                'Update dades al buffer
                Flag_NewVTG = True
                'VTG
                VTG_NMEA = oBuffer.VTG_Str
                TimeStamp_VTG = oBuffer.Time_Stamp_VTG
                ' Estado here is whatever the GGA block left, including -1 when GGA is stale, and
                ' -1 takes the copy branch.
                If Estado = 0 Then  'si el indicador de calidad del GGA es cero, todo a cero
                    Velocidad_Nudos = 0
                    Velocidad_KmH = 0
                    Rumbo_NorteM = 0
                    Rumbo_NorteV = 0
                Else
                    Velocidad_Nudos = Val(oBuffer.speed_VTG)
                    Velocidad_KmH = Val(oBuffer.speedOverGround_VTG)
                    Rumbo_NorteM = Val(oBuffer.trackMagnetic_VTG)
                    Rumbo_NorteV = Val(oBuffer.track_VTG)
                End If
            Else
                Flag_NewVTG = False
            End If
        End If


        If TimeStamp_Current - oBuffer.Time_Stamp_GST > 5 Then
            Precision_Data = False
        Else
            Precision_Data = True
            If oBuffer.Time_Stamp_GST > TimeStamp_GST Then
                'Update dades al buffer
                Flag_NewGST = True

                'GST
                GST_NMEA = oBuffer.GST_Str
                TimeStamp_GST = oBuffer.Time_Stamp_GST
                If Estado = 0 Then 'si el indicador de calidad del GGA es cero, todo a cero
                    Error_Latitud = 0
                    Error_Longitud = 0
                    Error_Cota = 0
                    Error_Hz = 0
                Else
                    'Precisión
                    Error_Latitud = Val(oBuffer.Latituderror_GST)
                    Error_Longitud = Val(oBuffer.Longituderror_GST)
                    Error_Cota = Val(oBuffer.Herror_GST)
                    ' Root of the sum of squares, e.g. errors 0.03 and 0.04 give 0.05.
                    Error_Hz = (Error_Latitud ^ 2 + Error_Longitud ^ 2) ^ (1 / 2)
                End If


            Else
                Flag_NewGST = False
            End If
        End If


        If TimeStamp_Current - oBuffer.Time_Stamp_HDT > 5 Then
            Heading_Data = False
        Else
            Heading_Data = True
            If oBuffer.Time_Stamp_HDT > TimeStamp_HDT Then
                'Update dades al buffer
                Flag_NewHDT = True
                'HDT
                HDT_NMEA = oBuffer.HDT_Str
                TimeStamp_HDT = oBuffer.Time_Stamp_HDT
                If Estado = 0 Then  'si el indicador de calidad del GGA es cero, todo a cero
                    Heading = 0
                Else
                    Heading = Val(oBuffer.Heading_HDT)
                End If
            Else
                Flag_NewHDT = False
            End If
        End If

        If TimeStamp_Current - oBuffer.Time_Stamp_VGK > 5 Then
            VectorComponent_Data = False
        Else
            VectorComponent_Data = True
            If oBuffer.Time_Stamp_VGK > TimeStamp_VGK Then
                'Update dades al buffer
                Flag_NewVGK = True

                'VGK
                VGK_NMEA = oBuffer.VGK_Str
                TimeStamp_VGK = oBuffer.Time_Stamp_VGK
                If Estado = 0 Then
                    eastVectorComponent = 0
                    northVectorComponent = 0
                    upVectorComponent = 0
                    gpsStatustVectorComponent = 0
                    numSatVectorComponent = 0
                    dopVectorComponent = 0
                Else
                    ' Refreshes Heading from the buffer whenever HDT is fresh, even if its stamp
                    ' did not advance.
                    If Heading_Data Then Heading = Val(oBuffer.Heading_HDT)
                    eastVectorComponent = Val(oBuffer.east_VGK)
                    northVectorComponent = Val(oBuffer.North_VGK)
                    upVectorComponent = Val(oBuffer.Up_VGK)
                    gpsStatustVectorComponent = Val(oBuffer.GPS_Status_VGK)
                    numSatVectorComponent = Val(oBuffer.NuMSat_VGK)
                    dopVectorComponent = Val(oBuffer.dop_VGK)
                End If

            Else
                Flag_NewVGK = False
            End If
        End If


    End Sub

#End Region


#Region "PROCEDIMIENTOS PRIVADOS DEL OBJETO"

    ''' <summary>
    ''' Splits NMEA ddmm.mmmm at the two digits before the dot. For "4124.8963" the dot is at 5,
    ''' giving 41 + 24.8963/60 ≈ 41.41494. For "00210.1234" the dot is at 6, giving 2 + 10.1234/60 ≈
    ''' 2.16872. A dot before position 3, or none, makes Mid get a negative length and throw. The
    ''' result carries no hemisphere sign.
    ''' </summary>
    Private Sub CalculaGeoGrados()
        Dim Cuenta As Integer
        Cuenta = InStr(1, Latitud_Str, ".", vbTextCompare)
        GEO_Latitud = Val(Mid(Latitud_Str, 1, Cuenta - 3)) + Val(Mid(Latitud_Str, Cuenta - 2, Len(Latitud_Str))) / 60
        Cuenta = InStr(1, Longitud_Str, ".", vbTextCompare)
        GEO_Longitud = Val(Mid(Longitud_Str, 1, Cuenta - 3)) + Val(Mid(Longitud_Str, Cuenta - 2, Len(Longitud_Str))) / 60
    End Sub


    Private Function GetUnixTimestamp(currDate As DateTime) As Double
        ' DateTime subtraction ignores Kind, so this gives UTC seconds since the epoch with the
        ' fraction kept.
        Dim t As TimeSpan = currDate - New DateTime(1970, 1, 1, 0, 0, 0, 0)
        Return t.TotalSeconds
    End Function


#Region "ROUTINES CONNEXION EQUIPO FUNCTIONS"

    ''' <summary>
    ''' Sets the status to "Conectando..." before trying, and turns any exception, such as a bad
    ''' Puerto, into "Desconectado" and False.
    ''' </summary>
    Public Function Conectar() As Boolean

        Try

            If m_TipoComunicacion = 0 Then
                socketCliente.IP = IP
                socketCliente.Puerto = CInt(Puerto)
                EstadoConnexion = "Conectando..."
                If socketCliente.Conectar Then
                    EstadoConnexion = "Conectado"
                    Return True
                Else
                    EstadoConnexion = "Desconectado"
                    Return False
                End If
            Else
                'Poner a porta com en marxa...
                puertoSerie.PortName = m_ComPort
                puertoSerie.BaudRate = m_Baudrate
                EstadoConnexion = "Conectando..."
                If puertoSerie.OpenPort Then
                    EstadoConnexion = "Conectado"
                    Return True
                Else
                    EstadoConnexion = "Desconectado"
                    Return False
                End If

            End If
        Catch ex As Exception
            EstadoConnexion = "Desconectado"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True on every path, including after an exception, so callers cannot detect a failed
    ''' close. It clears the position, course and precision flags and sets Estado to -1.
    ''' </summary>
    Public Function Desconectar() As Boolean
        Try
            'Reset indicador estat posició
            Posicion_Data = False
            Rumbo_Data = False
            Precision_Data = False

            If m_TipoComunicacion = 0 Then
                socketCliente.Desconectar()
                Desconectar = True
                EstadoConnexion = "Desconectado"
                Estado = -1
            Else
                'Tancar port sèrie
                puertoSerie.ClosePort()
                Desconectar = True
                EstadoConnexion = "Desconectado"
                Estado = -1
            End If
        Catch ex As Exception
            Desconectar = True
            EstadoConnexion = "Desconectado"
            Estado = -1
        End Try

    End Function


    'Load NMEA string to Analysis
    Public Sub Cargar_NMEA_Buffer(ByVal datos As String)
        ' Feeds text into the buffer through the same call the transport handlers use, so
        ' CopiarDatos cannot tell where it came from. The two locals are passed in and then
        ' dropped.
        Dim flag_nanobis_encendido As Boolean
        Dim flad_tipo_calidad As String = ""
        oBuffer.descomponer_enseñar_Datos(datos, flag_nanobis_encendido, flad_tipo_calidad)
    End Sub
#End Region

#End Region



#Region "EVENTOS DEL OBJETO"

    ''' <summary>
    ''' Both transports feed the one buffer, so whichever is active delivers data to CopiarDatos the
    ''' same way.
    ''' </summary>
    Private Sub puertoSerie_DatosRecibidos(ByVal datos As String) Handles puertoSerie.DatosRecibidos
        Dim flag_nanobis_encendido As Boolean
        Dim flad_tipo_calidad As String = ""
        oBuffer.descomponer_enseñar_Datos(datos, flag_nanobis_encendido, flad_tipo_calidad)
    End Sub
    Private Sub socketCliente_DatosRecibidos(ByVal datos As String) Handles socketCliente.DatosRecibidos
        Dim flag_nanobis_encendido As Boolean
        Dim flad_tipo_calidad As String = ""
        oBuffer.descomponer_enseñar_Datos(datos, flag_nanobis_encendido, flad_tipo_calidad)
    End Sub

    ''' <summary>
    ''' Marks the link as lost with the same status, Estado and flags as Desconectar, without
    ''' closing anything; the serial handler below does the same.
    ''' </summary>
    Private Sub socketCliente_ConexionTerminada() Handles socketCliente.ConexionTerminada
        EstadoConnexion = "Desconectado"
        Estado = -1
        Posicion_Data = False
        Rumbo_Data = False
        Precision_Data = False
    End Sub
    Private Sub puertoSerie_ConexionTerminada() Handles puertoSerie.ConexionTerminada
        EstadoConnexion = "Desconectado"
        Estado = -1
        Posicion_Data = False
        Rumbo_Data = False
        Precision_Data = False
    End Sub
#End Region


End Class
