''' <summary>
''' Splits one NMEA-style sentence into its comma-separated fields after verifying its XOR checksum.
''' It keeps the latest GGA, VTG, GST, HDT and PTNL VGK values as strings, one set of fields per
''' sentence type. A caller passes each received line to descomponer_enseñar_Datos, which validates
''' it, cuts it into a local field array and picks the target set from the first six characters of
''' the line. GN talker variants go into the same fields as their GP counterparts. Each accepted
''' sentence also stores the whole line in the matching raw string and stamps the matching TimeStamp
''' with the current UTC time in Unix seconds. Values are overwritten in place, so each group shows
''' the most recently accepted sentence of its type, independently of the other groups, and nothing
''' is converted to numbers.
''' </summary>
Public Class ClaseBufferDevice

    Private DatosDisponibles As Boolean

    ' TimeStamp
    Private TimeStamp_GGA As Double = 0
    Private TimeStamp_VTG As Double = 0
    Private TimeStamp_GST As Double = 0
    Private TimeStamp_HDT As Double = 0
    Private TimeStamp_VGK As Double = 0
    ' Cadena NMEA
    Private RAW_GGA As String
    Private RAW_VTG As String
    Private RAW_GST As String
    Private RAW_HDT As String
    Private RAW_VGK As String

    Public ReadOnly Property Data_Ready As Boolean
        Get
            Return DatosDisponibles

        End Get
    End Property
    ''' <summary>
    ''' Each Time_Stamp_* value is 0 until a sentence of that type passes the checksum. After that
    ''' it holds seconds since the Unix epoch, with fractions, taken from the PC clock at parse time
    ''' rather than from the UTC field inside the sentence.
    ''' </summary>
    Public ReadOnly Property Time_Stamp_GGA As Double
        Get
            Return TimeStamp_GGA
        End Get
    End Property
    Public ReadOnly Property Time_Stamp_VTG As Double
        Get
            Return TimeStamp_VTG
        End Get
    End Property
    Public ReadOnly Property Time_Stamp_GST As Double
        Get
            Return TimeStamp_GST
        End Get
    End Property
    Public ReadOnly Property Time_Stamp_HDT As Double
        Get
            Return TimeStamp_HDT
        End Get
    End Property
    Public ReadOnly Property Time_Stamp_VGK As Double
        Get
            Return TimeStamp_VGK
        End Get
    End Property
    ''' <summary>
    ''' The raw strings hold the complete accepted line as it was passed in, including the leading
    ''' "$", the "*" and the checksum text. The parser overwrites them, and outside code may also
    ''' set them directly through these setters.
    ''' </summary>
    Public Property GGA_Str As String
        Get
            Return RAW_GGA
        End Get
        Set(value As String)
            RAW_GGA = value

        End Set
    End Property
    Public Property VTG_Str As String
        Get
            Return RAW_VTG
        End Get
        Set(value As String)
            RAW_VTG = value

        End Set
    End Property
    Public Property GST_Str As String
        Get
            Return RAW_GST
        End Get
        Set(value As String)
            RAW_GST = value
        End Set
    End Property
    Public Property HDT_Str As String
        Get
            Return RAW_HDT
        End Get
        Set(value As String)
            RAW_HDT = value
        End Set
    End Property
    Public Property VGK_Str As String
        Get
            Return RAW_VGK
        End Get
        Set(value As String)
            RAW_VGK = value
        End Set
    End Property
    ' DECLARACIÓN DE VARIABLES -------------------------------------------------------
    ' GGA
    Private TiempoGGA As Double
    ''' <summary>
    ''' Every field below holds the text found between two commas, with no number conversion. The
    ''' Message* fields hold the first field, which keeps the leading "$" (for example "$GPGGA").
    ''' The checksum* fields hold "*" followed by the hex digits.
    ''' </summary>
    Private MessageGGA As String
    Private UTCGGA As String
    Private LatitudGGA As String
    Private direcLatitudGGA As String
    Private LongitudGGA As String
    Private direcLongitudGGA As String
    Private calidadGGA As String
    Private nSatelitesGGA As String
    Private HDOPGGA As String
    Private hORTOGGA As String
    Private unidadhORTOGGA As String
    Private geoideGGA As String
    Private unidadgeoideGGA As String
    Private TypeGGA As String
    Private refEstacionGGA As String
    Private checksumGGA As String

    'GST
    Private MessageGST As String
    Private UTCGST As String
    Private rmsGST As String
    Private errorElipSemiMayorGST As String
    Private errorElipSemiMenorGST As String
    Private errorElipOrientaGST As String
    Private LatituderrorGST As String
    Private LongituderrorGST As String
    Private HerrorGST As String
    Private checksumGST As String

    'VTG
    Private MessageVTG As String
    Private trackVTG As String
    Private TtrackVTG As String
    Private trackMagneticVTG As String
    Private MtrackMagneticVTG As String
    Private speedVTG As String
    Private NspeedVTG As String
    Private speedOverGroundVTG As String
    Private KspeedVTG As String
    Private modeVTG As String
    Private checksumVTG As String

    'HDT
    Private MessageHDT As String
    Private HeadingHDT As String
    Private TrueNorthHDT As String
    Private checksumHDT As String

    'VGK
    Private MessageVGK As String
    Private UTCVGK As String
    Private dateVGK As String
    Private eastVGK As String
    Private northVGK As String
    Private upVGK As String
    Private gpsStatusVGK As String
    Private numSatVGK As String
    Private dopVGK As String
    Private MComponentVGK As String
    Private cheksumVGK As String

    ' PROPIEDADES GGA ----------------------------------------------------------------
    Public Property Message_GGA As String
        Get
            Return MessageGGA
        End Get
        Set(value As String)
            MessageGGA = value
        End Set
    End Property
    Public Property UTC_GGA As String
        Get
            Return UTCGGA
        End Get
        Set(value As String)
            UTCGGA = value
        End Set
    End Property
    Public Property Latitud_GGA As String
        Get
            Return LatitudGGA
        End Get
        Set(value As String)
            LatitudGGA = value
        End Set
    End Property
    Public Property direcLatitud_GGA As String
        Get
            Return direcLatitudGGA
        End Get
        Set(value As String)
            direcLatitudGGA = value
        End Set
    End Property
    Public Property Longitud_GGA As String
        Get
            Return LongitudGGA
        End Get
        Set(value As String)
            LongitudGGA = value
        End Set
    End Property
    Public Property direcLongitud_GGA As String
        Get
            Return direcLongitudGGA
        End Get
        Set(value As String)
            direcLongitudGGA = value
        End Set
    End Property
    Public Property calidad_GGA As String
        Get
            Return calidadGGA
        End Get
        Set(value As String)
            calidadGGA = value
        End Set
    End Property
    Public Property nSatelites_GGA As String
        Get
            Return nSatelitesGGA
        End Get
        Set(value As String)
            nSatelitesGGA = value
        End Set
    End Property
    Public Property HDOP_GGA As String
        Get
            Return HDOPGGA
        End Get
        Set(value As String)
            HDOPGGA = value
        End Set
    End Property
    Public Property hORTO_GGA As String
        Get
            Return hORTOGGA
        End Get
        Set(value As String)
            hORTOGGA = value
        End Set
    End Property
    Public Property unidadhORTO_GGA As String
        Get
            Return unidadhORTOGGA
        End Get
        Set(value As String)
            unidadhORTOGGA = value
        End Set
    End Property
    Public Property geoide_GGA As String
        Get
            Return geoideGGA
        End Get
        Set(value As String)
            geoideGGA = value
        End Set
    End Property
    Public Property unidadgeoide_GGA As String
        Get
            Return unidadgeoideGGA
        End Get
        Set(value As String)
            unidadgeoideGGA = value
        End Set
    End Property
    Public Property Type_GGA As String
        Get
            Return TypeGGA
        End Get
        Set(value As String)
            TypeGGA = value
        End Set
    End Property
    Public Property refEstacion_GGA As String
        Get
            Return refEstacionGGA
        End Get
        Set(value As String)
            refEstacionGGA = value
        End Set
    End Property
    Public Property checksum_GGA As String
        Get
            Return checksumGGA
        End Get
        Set(value As String)
            checksumGGA = value
        End Set
    End Property

    ' PROPIEDADES GST ----------------------------------------------------------------
    Public Property Message_GST As String
        Get
            Return MessageGST
        End Get
        Set(value As String)
            MessageGST = value
        End Set
    End Property
    Public Property UTC_GST As String
        Get
            Return UTCGST
        End Get
        Set(value As String)
            UTCGST = value
        End Set
    End Property
    Public Property rms_GST As String
        Get
            Return rmsGST
        End Get
        Set(value As String)
            rmsGST = value
        End Set
    End Property
    Public Property errorElipSemiMayor_GST As String
        Get
            Return errorElipSemiMayorGST
        End Get
        Set(value As String)
            errorElipSemiMayorGST = value
        End Set
    End Property
    Public Property errorElipSemiMenor_GST As String
        Get
            Return errorElipSemiMenorGST
        End Get
        Set(value As String)
            errorElipSemiMenorGST = value
        End Set
    End Property
    Public Property errorElipOrienta_GST As String
        Get
            Return errorElipOrientaGST
        End Get
        Set(value As String)
            errorElipOrientaGST = value
        End Set
    End Property
    Public Property Latituderror_GST As String
        Get
            Return LatituderrorGST
        End Get
        Set(value As String)
            LatituderrorGST = value
        End Set
    End Property
    Public Property Longituderror_GST As String
        Get
            Return LongituderrorGST
        End Get
        Set(value As String)
            LongituderrorGST = value
        End Set
    End Property
    Public Property Herror_GST As String
        Get
            Return HerrorGST
        End Get
        Set(value As String)
            HerrorGST = value
        End Set
    End Property
    Public Property checksum_GST As String
        Get
            Return checksumGST
        End Get
        Set(value As String)
            checksumGST = value
        End Set
    End Property

    ' PROPIEDADES VTG ----------------------------------------------------------------
    Public Property Message_VTG As String
        Get
            Return MessageVTG
        End Get
        Set(value As String)
            MessageVTG = value
        End Set
    End Property
    Public Property track_VTG As String
        Get
            Return trackVTG
        End Get
        Set(value As String)
            trackVTG = value
        End Set
    End Property
    Public Property Ttrack_VTG As String
        Get
            Return TtrackVTG
        End Get
        Set(value As String)
            TtrackVTG = value
        End Set
    End Property
    Public Property trackMagnetic_VTG As String
        Get
            Return trackMagneticVTG
        End Get
        Set(value As String)
            trackMagneticVTG = value
        End Set
    End Property
    Public Property MtrackMagnetic_VTG As String
        Get
            Return MtrackMagneticVTG
        End Get
        Set(value As String)
            MtrackMagneticVTG = value
        End Set
    End Property
    Public Property speed_VTG As String
        Get
            Return speedVTG
        End Get
        Set(value As String)
            speedVTG = value
        End Set
    End Property
    Public Property Nspeed_VTG As String
        Get
            Return NspeedVTG
        End Get
        Set(value As String)
            NspeedVTG = value
        End Set
    End Property
    Public Property speedOverGround_VTG As String
        Get
            Return speedOverGroundVTG
        End Get
        Set(value As String)
            speedOverGroundVTG = value
        End Set
    End Property
    Public Property Kspeed_VTG As String
        Get
            Return KspeedVTG
        End Get
        Set(value As String)
            KspeedVTG = value
        End Set
    End Property
    Public Property mode_VTG As String
        Get
            Return modeVTG
        End Get
        Set(value As String)
            modeVTG = value
        End Set
    End Property
    Public Property checksum_VTG As String
        Get
            Return checksumVTG
        End Get
        Set(value As String)
            checksumVTG = value
        End Set
    End Property

    ' PROPIEDADES HDT ----------------------------------------------------------------
    Public Property Message_HDT As String
        Get
            Return MessageHDT
        End Get
        Set(value As String)
            MessageHDT = value
        End Set
    End Property
    Public Property Heading_HDT As String
        Get
            Return HeadingHDT
        End Get
        Set(value As String)
            HeadingHDT = value
        End Set
    End Property
    Public Property TrueNorth_HDT As String
        Get
            Return TrueNorthHDT
        End Get
        Set(value As String)
            TrueNorthHDT = value
        End Set
    End Property
    Public Property checksum_HDT As String
        Get
            Return checksumHDT
        End Get
        Set(value As String)
            checksumHDT = value
        End Set
    End Property

    ' PROPIEDADES VGK ----------------------------------------------------------------
    Public Property Message_VGK As String
        Get
            Return MessageVGK
        End Get
        Set(value As String)
            MessageVGK = value
        End Set
    End Property
    Public Property UTC_VGK As String
        Get
            Return UTCVGK
        End Get
        Set(value As String)
            UTCVGK = value
        End Set
    End Property
    Public Property date_VGK As String
        Get
            Return dateVGK
        End Get
        Set(value As String)
            dateVGK = value
        End Set
    End Property
    Public Property east_VGK As String
        Get
            Return eastVGK
        End Get
        Set(value As String)
            eastVGK = value
        End Set
    End Property
    Public Property North_VGK As String
        Get
            Return northVGK
        End Get
        Set(value As String)
            northVGK = value
        End Set
    End Property
    Public Property Up_VGK As String
        Get
            Return upVGK
        End Get
        Set(value As String)
            upVGK = value
        End Set
    End Property
    Public Property GPS_Status_VGK As String
        Get
            Return gpsStatusVGK
        End Get
        Set(value As String)
            gpsStatusVGK = value
        End Set
    End Property
    Public Property NuMSat_VGK As String
        Get
            Return numSatVGK
        End Get
        Set(value As String)
            numSatVGK = value
        End Set
    End Property
    Public Property dop_VGK As String
        Get
            Return dopVGK
        End Get
        Set(value As String)
            dopVGK = value
        End Set
    End Property
    Public Property M_Component_VGK As String
        Get
            Return MComponentVGK
        End Get
        Set(value As String)
            MComponentVGK = value
        End Set
    End Property
    Public Property checksum_VGK As String
        Get
            Return cheksumVGK
        End Get
        Set(value As String)
            cheksumVGK = value
        End Set
    End Property

    'SUB-RUTINA DESCOMPONER DATOS---------------------------------
    'Este Módulo descompone el mensaje nmea de entrada en las diferentes partes del mismo
    Public Sub descomponer_enseñar_Datos(ByVal datos As String, ByRef bDatosOk As Boolean, ByRef sCadenaNMEA As String)
        ' On success, bDatosOk is set True and sCadenaNMEA gets a tag for the sentence type. If
        ' the checksum is missing or wrong, or the header is not handled, both ByRef arguments
        ' keep whatever the caller put in them, so the caller must reset them before each call. k
        ' counts the fields stored so far; Letras is filled from index 1, and index 0 stays empty.
        Dim k As Integer = 0
        Dim i As Integer  'Posición de la última coma encontrada
        Dim checksum As Integer = 0  'checksum del mensaje
        Dim d As Integer = 0  'Posición del carácter "*"
        Dim Buffer As String ' Cadena NMEA
        Dim Buffer_final As String  'cadena NMEA
        Dim checksum_antiguo As String  'checksum del mensaje
        Dim checksum_nuevo As String  'checksum calculado
        Dim Longitud As Integer  ' longitud cabecera
        ' Letras is local, so every call starts with all entries Nothing. Any index the line does
        ' not reach is still Nothing when it is copied to a property.
        Dim Letras(20) As String
        Dim TIPO_CABECERA As String
        Dim CABECERA_GRUPO_MEDIO As String
        Dim Cola_Checksum As String

        Buffer = datos
        i = 0  'posición de la última coma encontrada
        ' InStr is 1-based and returns 0 when there is no "*", so d is the position of the first
        ' asterisk; for "$GPHDT,123.4,T*31", d is 15.
        d = InStr(1, Buffer, "*", CompareMethod.Text) 'obtiene la posición donde empieza el checksum "*"
        ' A d of 0 (no asterisk) or 1 (asterisk first) leaves no room for a start character before
        ' the payload, so the line is dropped with nothing changed.
        If d < 2 Then
            Exit Sub        'termina la ejecución si no hay checksum tras el primer caracter
        End If
        ' Position 1 is skipped whatever character it holds, so the checksum covers positions 2 to
        ' d-1; in the example that is "GPHDT,123.4,T".
        Buffer_final = Mid(Buffer, 2, d - 2) 'cadena sin control sum ni primer caracter  $   - cadena mensaje nmea
        ' Using the full length as the count takes everything after "*" to the end of the string,
        ' so the line must end right after the hex digits. A trailing CR or LF stays in this text,
        ' and the comparison below then fails.
        checksum_antiguo = Mid(Buffer, d + 1, Len(Buffer)) 'el control CHECKSUM SERÁ LO QUE VIENE DESPUÉS DE *
        ' This is everything before "*", including the "$". The field split below scans this
        ' range, which in the example is "$GPHDT,123.4,T".
        CABECERA_GRUPO_MEDIO = Mid(Buffer, 1, d - 1) ' cadena hasta antes del "*"
        ' This is kept whole so it can become the last field, for example "*31".
        Cola_Checksum = Mid(Buffer, d, Len(Buffer)) ' "*" y checksum

        ' Calculo Checksum
        For Each c As Char In Buffer_final
            ' Convert.ToByte on a Char throws OverflowException for characters above code 255, so
            ' such a line raises an error instead of being dropped. For "GPHDT,123.4,T" the
            ' running XOR ends at 0x31.
            checksum = checksum Xor Convert.ToByte(c) 'hace una OR exclusivo desde el caracter II en la cadena NMEA hasta antes del "*" 
        Next
        ' X2 gives two uppercase hex digits, so 0x31 becomes "31" and 0x0A becomes "0A".
        checksum_nuevo = checksum.ToString("X2") 'formato checksum     

        ' Any mismatch ends the call with no field, raw string, timestamp or ByRef argument
        ' changed.
        If checksum_antiguo <> checksum_nuevo Then
            Exit Sub        'termina la ejecución si no son iguales los checksum
        End If

        ' Longitud limits the scan to the characters before "*"; in the example it is 14.
        Longitud = Len(CABECERA_GRUPO_MEDIO)

        ' número máximo de campos: uno más que comas, más el checksum
        Dim nCampos As Integer = CABECERA_GRUPO_MEDIO.Split(","c).Length + 1
        ' The field count is the number of commas plus one, and one more slot holds the checksum,
        ' so k ends exactly at nCampos. Letras is enlarged only when that exceeds its declared
        ' upper bound of 20. For example, a GGA line with 14 commas needs index 16 and fits
        ' without resizing.
        If nCampos > UBound(Letras) Then
            ReDim Preserve Letras(nCampos)
        End If

        ' Each character of the range is checked in turn; i marks the last comma seen (0 before
        ' any), so each field is the text from i+1 up to the current comma. In the example, the
        ' commas at 7 and 13 give "$GPHDT" and "123.4", and reaching position 14 gives "T".
        For m = 1 To Longitud
            If (Mid(Buffer, m, 1) = ",") Then
                'como , es el carácter separador, empiezo a guardar ahora cada campo
                k = k + 1
                ' The count m-1-i leaves out the comma itself. Two adjacent commas therefore give
                ' an empty string, so empty fields keep their positions.
                Letras(k) = Mid(Buffer, i + 1, m - 1 - i)
                'guardo la posición de la última coma
                i = m
            End If
            'recogemos el último campo entre la última coma y *
            If (m = Longitud) Then
                ' When the character just before "*" is a comma, both branches run at m =
                ' Longitud. The first stores the field before that comma, then this one stores an
                ' empty string, so a trailing empty field is still counted.
                k = k + 1
                Letras(k) = Mid(Buffer, i + 1, m - i)
                i = m
            End If
        Next

        'Una vez almacenados los campos separados en letras() procedemos a su recuperación y filtrado
        'Último campo: el checksum
        k = k + 1
        ' The checksum tail goes into the slot after the last data field, so its index depends on
        ' how many fields the line had. The cases below read it from a fixed index for each
        ' sentence type.
        Letras(k) = Cola_Checksum

        ' The dispatch uses the first six characters of the original line, so the header must
        ' start at position 1. "$PTNL," includes its comma to make up six characters.
        TIPO_CABECERA = Mid(datos, 1, 6)
        Select Case TIPO_CABECERA
            ' Letras(1) is the header itself, and indexes 2 to 15 are read in order as 14 data
            ' fields. A line with a different field count shifts the values, and the checksum tail
            ' lands at another index.
            Case "$GPGGA"

                RAW_GGA = Buffer
                Message_GGA = Letras(1)
                UTC_GGA = Letras(2)
                Latitud_GGA = Letras(3)
                direcLatitud_GGA = Letras(4)
                Longitud_GGA = Letras(5)
                direcLongitud_GGA = Letras(6)
                calidad_GGA = Letras(7)
                nSatelites_GGA = Letras(8)
                HDOP_GGA = Letras(9)
                hORTO_GGA = Letras(10)
                unidadhORTO_GGA = Letras(11)
                geoide_GGA = Letras(12)
                unidadgeoide_GGA = Letras(13)
                Type_GGA = Letras(14)
                refEstacion_GGA = Letras(15)
                checksum_GGA = Letras(16)
                TimeStamp_GGA = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                ' This reports the sentence type to the caller. The $GNGGA case below reports the
                ' same "$GPGGA" tag, so the two talkers cannot be told apart from this value.
                sCadenaNMEA = "$GPGGA"


            ' The mapping is the same as for $GPGGA and writes into the same properties, so
            ' whichever of the two arrived last is what the properties show.
            Case "$GNGGA"

                RAW_GGA = Buffer
                Message_GGA = Letras(1)
                UTC_GGA = Letras(2)
                Latitud_GGA = Letras(3)
                direcLatitud_GGA = Letras(4)
                Longitud_GGA = Letras(5)
                direcLongitud_GGA = Letras(6)
                calidad_GGA = Letras(7)
                nSatelites_GGA = Letras(8)
                HDOP_GGA = Letras(9)
                hORTO_GGA = Letras(10)
                unidadhORTO_GGA = Letras(11)
                geoide_GGA = Letras(12)
                unidadgeoide_GGA = Letras(13)
                Type_GGA = Letras(14)
                refEstacion_GGA = Letras(15)
                checksum_GGA = Letras(16)
                TimeStamp_GGA = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                sCadenaNMEA = "$GPGGA"

            ' VTG is handled only for the GP talker. A $GNVTG line passes the checksum but matches
            ' no case, so nothing is stored and both ByRef arguments stay untouched.
            Case "$GPVTG"
                RAW_VTG = Buffer
                Message_VTG = Letras(1)
                track_VTG = Letras(2)
                Ttrack_VTG = Letras(3)
                trackMagnetic_VTG = Letras(4)
                MtrackMagnetic_VTG = Letras(5)
                speed_VTG = Letras(6)
                Nspeed_VTG = Letras(7)
                speedOverGround_VTG = Letras(8)
                Kspeed_VTG = Letras(9)
                mode_VTG = Letras(10)
                ' Index 11 holds the checksum tail when the line has nine data fields after the
                ' header.
                checksum_VTG = Letras(11)
                TimeStamp_VTG = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                sCadenaNMEA = "$GPVTG"

            ' GST slots 2 to 9 hold eight data fields, so the checksum tail lands in slot 10.
            Case "$GPGST"

                RAW_GST = Buffer
                Message_GST = Letras(1)
                UTC_GST = Letras(2)
                rms_GST = Letras(3)
                errorElipSemiMayor_GST = Letras(4)
                errorElipSemiMenor_GST = Letras(5)
                errorElipOrienta_GST = Letras(6)
                Latituderror_GST = Letras(7)
                Longituderror_GST = Letras(8)
                Herror_GST = Letras(9)
                checksum_GST = Letras(10)
                TimeStamp_GST = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                sCadenaNMEA = "$GPGST"

            ' The mapping is the same as for $GPGST, and the reported tag is also "$GPGST".
            Case "$GNGST"

                RAW_GST = Buffer
                Message_GST = Letras(1)
                UTC_GST = Letras(2)
                rms_GST = Letras(3)
                errorElipSemiMayor_GST = Letras(4)
                errorElipSemiMenor_GST = Letras(5)
                errorElipOrienta_GST = Letras(6)
                Latituderror_GST = Letras(7)
                Longituderror_GST = Letras(8)
                Herror_GST = Letras(9)
                checksum_GST = Letras(10)
                TimeStamp_GST = GetUnixTimestamp(DateTime.UtcNow)

                bDatosOk = True
                sCadenaNMEA = "$GPGST"

            ' Traced with "$GPHDT,123.4,T*31", this case stores Message "$GPHDT", Heading "123.4",
            ' TrueNorth "T" and checksum "*31", and reports the tag "$GPHDT".
            Case "$GPHDT"

                RAW_HDT = Buffer
                Message_HDT = Letras(1)
                Heading_HDT = Letras(2)
                TrueNorth_HDT = Letras(3)
                checksum_HDT = Letras(4)
                TimeStamp_HDT = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                sCadenaNMEA = "$GPHDT"

            ' The GN heading line fills the same HDT fields and also reports "$GPHDT".
            Case "$GNHDT"

                RAW_HDT = Buffer
                Message_HDT = Letras(1)
                Heading_HDT = Letras(2)
                TrueNorth_HDT = Letras(3)
                checksum_HDT = Letras(4)
                TimeStamp_HDT = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                sCadenaNMEA = "$GPHDT"

            ' Only six characters are compared, so every proprietary "$PTNL," line reaches this
            ' case. Letras(1) is "$PTNL", and the message kind is in Letras(2).
            Case "$PTNL,"
                ' Other PTNL kinds pass the checksum but store nothing, and they leave bDatosOk
                ' and sCadenaNMEA unchanged.
                If Letras(2) = "VGK" Then
                    RAW_VGK = Buffer
                    ' This rejoins the first two fields, giving "$PTNL,VGK". The nine data fields
                    ' follow in slots 3 to 11, and the checksum tail is in slot 12.
                    Message_VGK = Letras(1) + "," + Letras(2)
                    UTC_VGK = Letras(3)
                    date_VGK = Letras(4)
                    east_VGK = Letras(5)
                    North_VGK = Letras(6)
                    Up_VGK = Letras(7)
                    GPS_Status_VGK = Letras(8)
                    NuMSat_VGK = Letras(9)
                    dop_VGK = Letras(10)
                    M_Component_VGK = Letras(11)
                    checksum_VGK = Letras(12)
                    TimeStamp_VGK = GetUnixTimestamp(DateTime.UtcNow)
                    bDatosOk = True
                    ' The tag reported for VGK is "$VGK", not the six-character header used for
                    ' matching.
                    sCadenaNMEA = "$VGK"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Subtracting two DateTime values ignores their Kind, so the result is Unix seconds only
    ''' because the caller passes DateTime.UtcNow. A value one minute after the epoch gives 60.0.
    ''' </summary>
    Private Function GetUnixTimestamp(ByVal currDate As DateTime) As Double

        Return (currDate - New DateTime(1970, 1, 1, 0, 0, 0, 0)).TotalSeconds
    End Function

End Class
