''' <summary>
''' Holds the program's settings as public fields and moves them between those fields and named
''' sections of an INI file through one CIniArray helper. LeerConfiguracion fills each field it
''' reads from the file, and GuardarConfiguracion writes them back under the same section and key
''' names. Numbers are parsed with Val on reading and fractional ones written with Str, so the
''' decimal point stays a period whatever the regional setting. CargarConfiguracion uses the
''' last-file fields and the crane mode, so they must be read first. It reopens the recorded point
''' and DXF files into shared lists, enables the matching Form1 checkboxes, and ends by calling
''' AplicarGeodesia. AplicarGeodesia turns the saved geodesy indexes and texts into projection,
''' ellipsoid, orientation and zone globals.
''' </summary>
Public Class cProyecto

    ''' <summary>
    ''' One helper instance serves both directions: every key below is read through its IniGet and
    ''' written through its IniWrite, always with the path passed in by the caller.
    ''' </summary>
    Dim mINI As New CIniArray

    ''' <summary>
    ''' Set when the object is built; neither LeerConfiguracion nor GuardarConfiguracion reads or
    ''' writes it.
    ''' </summary>
    Public PGMversion As String = "1.0.0.0"
    ''' <summary>
    ''' Language name and language file name, both kept in the Config section; when the keys are
    ''' absent they fall back to "Español" and "ES.ini".
    ''' </summary>
    Public idioma As String
    Public Fichidioma As String

    '_______________________________________________________________________________________
    Public GPS_mostrar As String
    ''' <summary>
    ''' Connection settings of the first GPS, all kept as text exactly as stored, port and baud
    ''' numbers included; defaults are connection type "0", TCP port "20000", baud "57600" and an
    ''' empty IP and serial port.
    ''' </summary>
    Public GPS1_tipoConexion, GPS1_IP, GPS1_PuertoTCP, GPS1_PuertoSerie, GPS1_Baudios, GPS1_modo As String
    ''' <summary>
    ''' Same settings for the second GPS, with the same defaults and keys ending in _GPS2 instead of
    ''' _GPS1.
    ''' </summary>
    Public GPS2_tipoConexion, GPS2_IP, GPS2_PuertoTCP, GPS2_PuertoSerie, GPS2_Baudios, GPS2_modo As String
    ''' <summary>
    ''' Folder the executable started from, taken once when the object is created.
    ''' </summary>
    Public direccionbase As String = Application.StartupPath
    ''' <summary>
    ''' Default settings path beside the executable; the read and write methods take their path as
    ''' an argument and don't consult this field themselves.
    ''' </summary>
    Public archivoini As String = direccionbase & "\BlocsCFG.ini"
    Public programa As String
    ''' <summary>
    ''' Working folders for stake-out points, GPS points and DXF backgrounds, stored in the Ficheros
    ''' section.
    ''' </summary>
    Public ruta_puntosReplanteo As String
    Public ruta_puntosGPS As String
    Public ruta_fondosDXF As String
    ''' <summary>
    ''' Last-opened files; CargarConfiguracion tries to reopen each one that is not empty and leaves
    ''' the empty ones alone.
    ''' </summary>
    Public ultimoFich_puntosReplanteo As String
    Public ultimoFich_puntosGPS As String
    Public ultimoFich_fondosDXF1 As String
    Public ultimoFich_fondosDXF2 As String


    ''' <summary>
    ''' The option and the margin are assigned straight from the INI text, so they go through
    ''' implicit conversion rather than Val, while the fixed value uses Val.
    ''' </summary>
    Public orientacion_opcion As Integer
    Public orientacion_valorfijo As Double
    Public orientacion_margen As Single
    ''' <summary>
    ''' Colours are stored as whole numbers and held as Double after Val; GuardarConfiguracion
    ''' passes them to IniWrite without Str.
    ''' </summary>
    Public color_fondo As Double
    Public color_rejilla As Double
    Public color_GPS1 As Double
    Public color_GPS2 As Double
    Public color_GPS3 As Double
    Public color_puntoGPS As Double
    Public color_Grua As Double
    Public grosorlinea_Grua As Integer
    Public color_Seguridad As Double
    Public grosorlinea_Seguridad As Integer
    Public color_Tracking As Double

    ''' <summary>
    ''' Display switches in this block are strings holding text such as "true" or "false", not
    ''' Boolean, and are written back as that same text.
    ''' </summary>
    Public grid_mostrar As String
    Public grid_modo As String
    ''' <summary>
    ''' Grid line count and interval are assigned straight from text, so "5" and "50" become 5 and
    ''' 50, but text that isn't a number raises a conversion error instead of becoming 0.
    ''' </summary>
    Public grid_lineasfijas As Integer
    Public grid_lineasintervalo As Integer
    Public fondo1_mostrar As String
    ''' <summary>
    ''' Integer visibility level of the first background, default 219 when the key is missing.
    ''' </summary>
    Public fondo_visibilidad1 As Integer
    Public fondo_vertexto1 As String
    Public fondo_modocolor1 As String
    Public color_trazofijo1 As Double
    Public fondo2_mostrar As String
    Public fondo_visibilidad2 As Integer
    Public fondo_vertexto2 As String
    Public fondo_modocolor2 As String
    Public color_trazofijo2 As Double
    Public puntosGPS_mostrarPuntos As String
    Public puntosGPS_mostrarBloques As String
    Public puntosGPS_cota As String
    Public puntosGPS_NP As String
    Public puntosGPS_Data As String
    Public puntosGPS_Bloque As String
    Public puntosGPS_modo As String

    ''' <summary>
    ''' Shape, size and orientation of the block drawn at GPS points, kept in the Bloque section;
    ''' lengths, radius and angle go through Val on reading and Str on writing.
    ''' </summary>
    Public puntosGPS_blockTipo As Integer
    Public puntosGPS_blocklargo As Double
    Public puntosGPS_blockancho As Double
    Public puntosGPS_blockradio As Double
    Public puntosGPS_blockTipoOienta As Integer
    Public puntosGPS_blockOientagrados As Double
    Public puntosGPS_blockPresentacion As Integer
    Public grosorlinea_Bloque As Integer

    Public color_GPSCota As Double
    Public color_GPSNP As Double
    Public color_GPSData As Double
    Public color_GPSBloque As Double

    ''' <summary>
    ''' Live stake-out state: the flags and the coordinates, azimuth, distance and differences down
    ''' to difY are neither loaded nor saved by the INI methods, so they start at their type
    ''' defaults every run.
    ''' </summary>
    Public puntosReplanteo__replanteando As Boolean
    Public puntosReplanteo_mostrarPuntos As String
    Public puntosReplanteo_puntoCapturado As Boolean
    Public puntosreplanteo_X As Double
    Public puntosreplanteo_Y As Double
    Public puntosreplanteo_acimut As Double
    Public puntosreplanteo_distancia As Double
    Public puntosreplanteo_difX As Double
    Public puntosreplanteo_difY As Double
    Public puntosReplanteo_vercota As String
    Public puntosReplanteo_verNP As String
    Public puntosReplanteo_verlineatracking As String
    ''' <summary>
    ''' Not loaded or saved by the INI methods either.
    ''' </summary>
    Public puntosReplanteo_NPunto As String
    Public puntosReplanteo_modo As String
    Public puntosReplanteo_ReplanPuntsGPS As String
    Public puntosReplanteo_ReplanentidadesFondo As String
    ''' <summary>
    ''' Tolerance read with Val, default 1, and saved with Str.
    ''' </summary>
    Public puntosReplanteo_tolerancia As Double
    Public puntosReplanteo_vertolerancia As String
    Public puntosReplanteo_verdiferenciales As String
    Public puntosReplanteo_verdistanciaacimut As String

    Public color_ReplanteoCota As Double
    Public color_ReplanteoNP As Double
    Public color_Replanteolineatracking As Double

    ''' <summary>
    ''' Names of the files in use; CargarConfiguracion copies the last-file paths into these before
    ''' testing and opening them.
    ''' </summary>
    Public nomDXF_1 As String
    Public nomDXF_2 As String
    Public nomASC_puntosReplanteo As String
    Public nomASC_puntosGPS As String

    ''' <summary>
    ''' Not loaded or saved by the INI methods.
    ''' </summary>
    Public paso_tiempo As Integer
    ''' <summary>
    ''' Geodesy choices kept as list positions: AplicarGeodesia uses geo_Pais, geo_Proyeccion and
    ''' geo_Datum to index the country, projection and datum lists, so each must fall inside its
    ''' list, and geo_Geoide is only mapped for 0, 1 and 2.
    ''' </summary>
    Public geo_Pais As Integer
    Public geo_Proyeccion As Integer
    Public geo_Datum As Integer
    Public geo_Geoide As Integer
    Public geo_checkConstante As Integer
    Public geo_Constante As Double
    ''' <summary>
    ''' Text forms of the country and datum; AplicarGeodesia matches geo_txtPais and geo_txtDatum
    ''' against table rows, the datum as two columns joined by a slash.
    ''' </summary>
    Public geo_txtPais As String
    Public geo_txtProyeccion As String
    Public geo_txtDatum As String
    ''' <summary>
    ''' Crane mode; CargarConfiguracion shows two extra rows of Form1.TableLayout1 when it is 3 and
    ''' collapses them for any other value.
    ''' </summary>
    Public grua_Modalidad As Integer
    ''' <summary>
    ''' Front and side offsets of each GPS and of the tracking point, read with Val and saved with
    ''' Str so negative defaults such as -0.1 survive the round trip.
    ''' </summary>
    Public grua_distfrontalGPS1 As Double
    Public grua_distlateralGPS1 As Double
    Public grua_distfrontalGPS2 As Double
    Public grua_distlateralGPS2 As Double
    Public grua_distfrontalTracking As Double
    Public grua_distlateralTracking As Double
    Public grua_anchura As Double
    Public grua_longitud As Double
    Public grua_seguridad As Double
    Public grua_ModoCentro As Integer
    ''' <summary>
    ''' Three reference points and a centre as X/Y pairs, each read with Val and written with Str;
    ''' the defaults apply only when the Grua section lacks the key.
    ''' </summary>
    Public grua_Xpunto1 As Double
    Public grua_Ypunto1 As Double
    Public grua_Xpunto2 As Double
    Public grua_Ypunto2 As Double
    Public grua_Xpunto3 As Double
    Public grua_Ypunto3 As Double
    Public grua_Xcentro As Double
    Public grua_Ycentro As Double

    ''' <summary>
    ''' Log folder and last log file, kept in the Ficheros section.
    ''' </summary>
    Public ruta_ficherosLOG As String
    Public ultimoFich_LOG As String
    Public nomfichLOG As String
    ''' <summary>
    ''' Neither grabar nor tablelayout1activado is stored in the INI file; they start as False and
    ''' True on every run.
    ''' </summary>
    Public grabar As Boolean = False
    Public tablelayout1activado As Boolean = True

    ''' <summary>
    ''' Only the simulation file path is persisted, under key ruta_ficheroSimulacion in section
    ''' Simulacion; the enable flag starts False each run.
    ''' </summary>
    Public Simulacion_Activada As Boolean = False
    Public Simulacion_Fichero As String

    '--------------------------------------
    Public Sub LeerConfiguracion(iniFile As String)
        '--------------------------------------
        GPS_mostrar = mINI.IniGet(iniFile, "Config", "GPS_mostrar", "true")
        ' The fourth argument of each IniGet call is the default text for that key; text fields
        ' keep the returned string exactly, with no trimming or validation.
        GPS1_tipoConexion = mINI.IniGet(iniFile, "Config", "tipoConexion_GPS1", "0")
        GPS1_IP = mINI.IniGet(iniFile, "Config", "IP_GPS1", "")
        GPS1_PuertoTCP = mINI.IniGet(iniFile, "Config", "Port_GPS1", "20000")
        GPS1_PuertoSerie = mINI.IniGet(iniFile, "Config", "PortSerie_GPS1", "")
        GPS1_Baudios = mINI.IniGet(iniFile, "Config", "Baudios_GPS1", "57600")
        GPS1_modo = mINI.IniGet(iniFile, "Config", "Modo_GPS1", "Autónomo")

        GPS2_tipoConexion = mINI.IniGet(iniFile, "Config", "tipoConexion_GPS2", "0")
        GPS2_IP = mINI.IniGet(iniFile, "Config", "IP_GPS2", "")
        GPS2_PuertoTCP = mINI.IniGet(iniFile, "Config", "Port_GPS2", "20000")
        GPS2_PuertoSerie = mINI.IniGet(iniFile, "Config", "PortSerie_GPS2", "")
        GPS2_Baudios = mINI.IniGet(iniFile, "Config", "Baudios_GPS2", "57600")
        GPS2_modo = mINI.IniGet(iniFile, "Config", "Modo_GPS2", "Autónomo")

        programa = mINI.IniGet(iniFile, "Config", "programa", "")
        idioma = mINI.IniGet(iniFile, "Config", "idioma", "Español")
        Fichidioma = mINI.IniGet(iniFile, "Config", "Fichidioma", "ES.ini")

        ' Val reads the leading number of the text and gives 0 when there is none, so damaged
        ' geodesy text becomes index 0 instead of raising an error.
        geo_Pais = Val(mINI.IniGet(iniFile, "Geodesia", "geo_Pais", "73"))
        geo_Proyeccion = Val(mINI.IniGet(iniFile, "Geodesia", "geo_Proyeccion", "0"))
        geo_Datum = Val(mINI.IniGet(iniFile, "Geodesia", "geo_Datum", "60"))
        geo_Geoide = Val(mINI.IniGet(iniFile, "Geodesia", "geo_Geoide", "0"))
        geo_checkConstante = Val(mINI.IniGet(iniFile, "Geodesia", "geo_checkConstante", "0"))
        geo_Constante = Val(mINI.IniGet(iniFile, "Geodesia", "geo_Constante", "0"))
        geo_txtPais = mINI.IniGet(iniFile, "Geodesia", "geo_txtPais", "UTM")
        geo_txtProyeccion = mINI.IniGet(iniFile, "Geodesia", "geo_txtProyeccion", "Transversal Mercator")
        geo_txtDatum = mINI.IniGet(iniFile, "Geodesia", "geo_txtDatum", "31 North/")

        ruta_puntosReplanteo = mINI.IniGet(iniFile, "Ficheros", "ruta_puntosReplanteo", "")
        ruta_puntosGPS = mINI.IniGet(iniFile, "Ficheros", "ruta_puntosGPS", "")
        ruta_fondosDXF = mINI.IniGet(iniFile, "Ficheros", "ruta_fondosDXF", "")

        ultimoFich_puntosReplanteo = mINI.IniGet(iniFile, "Ficheros", " ultimoFich_puntosReplanteo", "")
        ultimoFich_puntosGPS = mINI.IniGet(iniFile, "Ficheros", " ultimoFich_puntosGPS", "")
        ultimoFich_fondosDXF1 = mINI.IniGet(iniFile, "Ficheros", " ultimoFich_fondosDXF1", "")
        ultimoFich_fondosDXF2 = mINI.IniGet(iniFile, "Ficheros", " ultimoFich_fondosDXF2", "")

        puntosGPS_blockTipo = Val(mINI.IniGet(iniFile, "Bloque", "puntosGPS_blockTipo", "1"))
        ' Val always takes the period as the decimal separator, so "3.2" reads as 3.2 under any
        ' regional setting; GuardarConfiguracion writes these with Str, which also uses a period.
        puntosGPS_blocklargo = Val(mINI.IniGet(iniFile, "Bloque", "puntosGPS_blocklargo", "3.2"))
        puntosGPS_blockancho = Val(mINI.IniGet(iniFile, "Bloque", "puntosGPS_blockancho", "2.1"))
        puntosGPS_blockradio = Val(mINI.IniGet(iniFile, "Bloque", "puntosGPS_blockradio", "1.1"))
        puntosGPS_blockTipoOienta = Val(mINI.IniGet(iniFile, "Bloque", "puntosGPS_blockTipoOienta", "1"))
        puntosGPS_blockOientagrados = Val(mINI.IniGet(iniFile, "Bloque", "puntosGPS_blockOientagrados", "0"))
        puntosGPS_blockPresentacion = Val(mINI.IniGet(iniFile, "Bloque", "puntosGPS_blockPresentacion", "1"))
        puntosGPS_Bloque = mINI.IniGet(iniFile, "Bloque", "puntosGPS_Bloque", "true")
        color_GPSBloque = Val(mINI.IniGet(iniFile, "Bloque", "color_GPSBloque", "-8323200"))
        grosorlinea_Bloque = Val(mINI.IniGet(iniFile, "Bloque", "grosorlinea_Bloque", "2"))

        ' Unlike Val, this direct assignment to Integer and the one below to Single follow the
        ' current culture and raise an error when the text is not a number.
        orientacion_opcion = mINI.IniGet(iniFile, "Graficos", "orientacion_opcion", "0")
        orientacion_valorfijo = Val(mINI.IniGet(iniFile, "Graficos", "orientacion_valorfijo", "0"))
        orientacion_margen = mINI.IniGet(iniFile, "Graficos", "orientacion_margen", "5")
        color_fondo = Val(mINI.IniGet(iniFile, "Graficos", "color_fondo", "-16777216"))
        color_rejilla = Val(mINI.IniGet(iniFile, "Graficos", "color_rejilla", "-8355712"))
        '-----------------------------
        color_GPS1 = Val(mINI.IniGet(iniFile, "Graficos", "color_GPS1", "-16744448"))
        color_GPS2 = Val(mINI.IniGet(iniFile, "Graficos", "color_GPS2", "-65408"))
        color_GPS3 = Val(mINI.IniGet(iniFile, "Graficos", "color_GPS3", "0"))
        color_puntoGPS = Val(mINI.IniGet(iniFile, "Graficos", "color_puntoGPS", "0"))

        grid_mostrar = mINI.IniGet(iniFile, "Graficos", "grid_mostrar", "false")
        grid_modo = mINI.IniGet(iniFile, "Graficos", "grid_modo", "true")
        grid_lineasfijas = mINI.IniGet(iniFile, "Graficos", "grid_lineasfijas", "5")
        grid_lineasintervalo = mINI.IniGet(iniFile, "Graficos", "grid_lineasintervalo", "50")
        fondo1_mostrar = mINI.IniGet(iniFile, "Graficos", "fondo1_mostrar", "true")
        fondo_visibilidad1 = mINI.IniGet(iniFile, "Graficos", "fondo_visibilidad1 ", "219")
        fondo_vertexto1 = mINI.IniGet(iniFile, "Graficos", "fondo_vertexto1", "false")
        fondo_modocolor1 = mINI.IniGet(iniFile, "Graficos", "fondo_modocolor1", "true")
        color_trazofijo1 = Val(mINI.IniGet(iniFile, "Graficos", "color_trazofijo1", "-32768"))
        fondo2_mostrar = mINI.IniGet(iniFile, "Graficos", "fondo2_mostrar", "false")
        fondo_visibilidad2 = mINI.IniGet(iniFile, "Graficos", "fondo_visibilidad2 ", "219")
        fondo_vertexto2 = mINI.IniGet(iniFile, "Graficos", "fondo_vertexto2", "false")
        fondo_modocolor2 = mINI.IniGet(iniFile, "Graficos", "fondo_modocolor2", "true")
        color_trazofijo2 = Val(mINI.IniGet(iniFile, "Graficos", "color_trazofijo2", "-8323073"))

        puntosGPS_mostrarPuntos = mINI.IniGet(iniFile, "Graficos", "puntosGPS_mostrarPuntos", "true")
        puntosGPS_mostrarBloques = mINI.IniGet(iniFile, "Graficos", "puntosGPS_mostrarBloques", "true")
        puntosGPS_cota = mINI.IniGet(iniFile, "Graficos", "puntosGPS_cota", "false")
        puntosGPS_NP = mINI.IniGet(iniFile, "Graficos", "puntosGPS_NP", "true")
        puntosGPS_Data = mINI.IniGet(iniFile, "Graficos", "puntosGPS_data", "false")
        ' The GPS point mode stays as text, default "2".
        puntosGPS_modo = mINI.IniGet(iniFile, "Graficos", "puntosGPS_modo", "2")

        color_GPSCota = Val(mINI.IniGet(iniFile, "Graficos", "color_GPSCota", "-65536"))
        color_GPSNP = Val(mINI.IniGet(iniFile, "Graficos", "color_GPSNP", "-16744193"))
        color_GPSData = Val(mINI.IniGet(iniFile, "Graficos", "color_GPSData", "-32768"))

        color_Grua = Val(mINI.IniGet(iniFile, "Graficos", "color_Grua", "-16776961"))
        grosorlinea_Grua = Val(mINI.IniGet(iniFile, "Graficos", "grosorlinea_Grua", "2"))
        color_Seguridad = Val(mINI.IniGet(iniFile, "Graficos", "color_Seguridad", "-32704"))
        grosorlinea_Seguridad = Val(mINI.IniGet(iniFile, "Graficos", "grosorlinea_Seguridad", "1"))
        color_Tracking = Val(mINI.IniGet(iniFile, "Graficos", "color_Tracking", "-256"))

        puntosReplanteo_mostrarPuntos = mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_mostrarPuntos", "true")
        puntosReplanteo_vercota = mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_vercota", "false")
        puntosReplanteo_verNP = mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_verNP", "true")
        puntosReplanteo_verlineatracking = mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_verlineatracking", "true")
        puntosReplanteo_modo = mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_modo", "2")
        puntosReplanteo_ReplanPuntsGPS = mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_ReplanPuntsGPS", "false")
        puntosReplanteo_ReplanentidadesFondo = mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_ReplanentidadesFondo", "false")
        puntosReplanteo_tolerancia = Val(mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_tolerancia", "1"))
        puntosReplanteo_vertolerancia = mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_vertolerancia", "true")
        puntosReplanteo_verdiferenciales = mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_verdiferenciales", "true")
        puntosReplanteo_verdistanciaacimut = mINI.IniGet(iniFile, "Replanteo", "puntosReplanteo_verdistanciaacimut", "true")

        color_ReplanteoCota = Val(mINI.IniGet(iniFile, "Replanteo", "color_ReplanteoCota", "-16744193"))
        color_ReplanteoNP = Val(mINI.IniGet(iniFile, "Replanteo", "color_ReplanteoNP", "-16711681"))
        color_Replanteolineatracking = Val(mINI.IniGet(iniFile, "Replanteo", "color_Replanteolineatracking", "-32768"))

        '--------------------------------------------------------------------------
        grua_Modalidad = Val(mINI.IniGet(iniFile, "Grua", "grua_Modalidad", "3"))
        grua_distfrontalGPS1 = Val(mINI.IniGet(iniFile, "Grua", "grua_distfrontalGPS1", "0.5"))
        grua_distlateralGPS1 = Val(mINI.IniGet(iniFile, "Grua", "grua_distlateralGPS1", "-0.1"))
        grua_distfrontalGPS2 = Val(mINI.IniGet(iniFile, "Grua", "grua_distfrontalGPS2", "2"))
        grua_distlateralGPS2 = Val(mINI.IniGet(iniFile, "Grua", "grua_distlateralGPS2", "-0.1"))
        grua_distfrontalTracking = Val(mINI.IniGet(iniFile, "Grua", "grua_distfrontalTracking", "0.5"))
        grua_distlateralTracking = Val(mINI.IniGet(iniFile, "Grua", "grua_distlateralTracking", "0.1"))
        grua_anchura = Val(mINI.IniGet(iniFile, "Grua", "grua_anchura", "5"))
        grua_longitud = Val(mINI.IniGet(iniFile, "Grua", "grua_longitud", "20"))
        grua_seguridad = Val(mINI.IniGet(iniFile, "Grua", "grua_seguridad", "20"))
        grua_ModoCentro = Val(mINI.IniGet(iniFile, "Grua", "grua_ModoCentro", "2"))
        grua_Xpunto1 = Val(mINI.IniGet(iniFile, "Grua", "grua_Xpunto1", "432154.1"))
        grua_Ypunto1 = Val(mINI.IniGet(iniFile, "Grua", "grua_Ypunto1", "4585204.2"))
        grua_Xpunto2 = Val(mINI.IniGet(iniFile, "Grua", "grua_Xpunto2", "432155.3"))
        grua_Ypunto2 = Val(mINI.IniGet(iniFile, "Grua", "grua_Ypunto2", "4585195.4"))
        grua_Xpunto3 = Val(mINI.IniGet(iniFile, "Grua", "grua_Xpunto3", "432178.5"))
        grua_Ypunto3 = Val(mINI.IniGet(iniFile, "Grua", "grua_Ypunto3", "4585209.6"))
        grua_Xcentro = Val(mINI.IniGet(iniFile, "Grua", "grua_Xcentro", "432167.486"))
        grua_Ycentro = Val(mINI.IniGet(iniFile, "Grua", "grua_Ycentro", "4585201.543"))

        ' Log folder, last log file and simulation path are read last, after the crane settings.
        ruta_ficherosLOG = mINI.IniGet(iniFile, "Ficheros", "ruta_ficherosLOG", "")
        ultimoFich_LOG = mINI.IniGet(iniFile, "Ficheros", " ultimoFich_LOG", "")
        Simulacion_Fichero = mINI.IniGet(iniFile, "Simulacion", "ruta_ficheroSimulacion", "")

    End Sub
    '--------------------------------------
    Public Sub GuardarConfiguracion(iniFile As String)
        '--------------------------------------

        mINI.IniWrite(iniFile, "Config", "GPS_mostrar", GPS_mostrar)
        ' Writes the keys read above, section by section; text and whole-number fields are passed
        ' as they are and fractional ones through Str.
        mINI.IniWrite(iniFile, "Config", "tipoConexion_GPS1", GPS1_tipoConexion)
        mINI.IniWrite(iniFile, "Config", "IP_GPS1", GPS1_IP)
        mINI.IniWrite(iniFile, "Config", "Port_GPS1", GPS1_PuertoTCP)
        mINI.IniWrite(iniFile, "Config", "PortSerie_GPS1", GPS1_PuertoSerie)
        mINI.IniWrite(iniFile, "Config", "Baudios_GPS1", GPS1_Baudios)
        mINI.IniWrite(iniFile, "Config", "Modo_GPS1", GPS1_modo)

        mINI.IniWrite(iniFile, "Config", "tipoConexion_GPS2", GPS2_tipoConexion)
        mINI.IniWrite(iniFile, "Config", "IP_GPS2", GPS2_IP)
        mINI.IniWrite(iniFile, "Config", "Port_GPS2", GPS2_PuertoTCP)
        mINI.IniWrite(iniFile, "Config", "PortSerie_GPS2", GPS2_PuertoSerie)
        mINI.IniWrite(iniFile, "Config", "Baudios_GPS2", GPS2_Baudios)
        mINI.IniWrite(iniFile, "Config", "Modo_GPS2", GPS2_modo)

        mINI.IniWrite(iniFile, "Config", "programa", programa)
        mINI.IniWrite(iniFile, "Config", "idioma", idioma)
        mINI.IniWrite(iniFile, "Config", "Fichidioma", Fichidioma)

        mINI.IniWrite(iniFile, "Geodesia", "geo_Pais", geo_Pais)
        mINI.IniWrite(iniFile, "Geodesia", "geo_Proyeccion", geo_Proyeccion)
        mINI.IniWrite(iniFile, "Geodesia", "geo_Datum", geo_Datum)
        mINI.IniWrite(iniFile, "Geodesia", "geo_Geoide", geo_Geoide)
        mINI.IniWrite(iniFile, "Geodesia", "geo_checkConstante", geo_checkConstante)
        ' Str writes a period and adds a leading space for non-negative numbers, for example 0.5
        ' becomes " .5", which Val reads back as 0.5.
        mINI.IniWrite(iniFile, "Geodesia", "geo_Constante", Str(geo_Constante))
        mINI.IniWrite(iniFile, "Geodesia", "geo_txtPais", geo_txtPais)
        mINI.IniWrite(iniFile, "Geodesia", "geo_txtProyeccion", geo_txtProyeccion)
        mINI.IniWrite(iniFile, "Geodesia", "geo_txtDatum", geo_txtDatum)


        mINI.IniWrite(iniFile, "Ficheros", "ruta_puntosReplanteo", ruta_puntosReplanteo)
        mINI.IniWrite(iniFile, "Ficheros", "ruta_puntosGPS", ruta_puntosGPS)
        mINI.IniWrite(iniFile, "Ficheros", "ruta_fondosDXF", ruta_fondosDXF)

        mINI.IniWrite(iniFile, "Ficheros", "ultimoFich_puntosReplanteo", ultimoFich_puntosReplanteo)
        mINI.IniWrite(iniFile, "Ficheros", "ultimoFich_puntosGPS", ultimoFich_puntosGPS)
        mINI.IniWrite(iniFile, "Ficheros", "ultimoFich_fondosDXF1", ultimoFich_fondosDXF1)
        mINI.IniWrite(iniFile, "Ficheros", "ultimoFich_fondosDXF2", ultimoFich_fondosDXF2)

        mINI.IniWrite(iniFile, "Bloque", "puntosGPS_blockTipo", puntosGPS_blockTipo)
        mINI.IniWrite(iniFile, "Bloque", "puntosGPS_blocklargo", Str(puntosGPS_blocklargo))
        mINI.IniWrite(iniFile, "Bloque", "puntosGPS_blockancho", Str(puntosGPS_blockancho))
        mINI.IniWrite(iniFile, "Bloque", "puntosGPS_blockradio", Str(puntosGPS_blockradio))
        mINI.IniWrite(iniFile, "Bloque", "puntosGPS_blockTipoOienta", puntosGPS_blockTipoOienta)
        mINI.IniWrite(iniFile, "Bloque", "puntosGPS_blockOientagrados", Str(puntosGPS_blockOientagrados))
        mINI.IniWrite(iniFile, "Bloque", "puntosGPS_blockPresentacion", puntosGPS_blockPresentacion)
        mINI.IniWrite(iniFile, "Bloque", "puntosGPS_Bloque", puntosGPS_Bloque)
        mINI.IniWrite(iniFile, "Bloque", "color_GPSBloque", color_GPSBloque)
        mINI.IniWrite(iniFile, "Bloque", "grosorlinea_Bloque", grosorlinea_Bloque)


        ' Orientation option and fixed value go to Graficos; colour fields here are passed as
        ' Double without Str.
        mINI.IniWrite(iniFile, "Graficos", "orientacion_opcion", orientacion_opcion)
        mINI.IniWrite(iniFile, "Graficos", "orientacion_valorfijo", Str(orientacion_valorfijo))
        mINI.IniWrite(iniFile, "Graficos", "color_fondo", color_fondo)
        mINI.IniWrite(iniFile, "Graficos", "color_rejilla", color_rejilla)
        mINI.IniWrite(iniFile, "Graficos", "color_GPS1", color_GPS1)
        mINI.IniWrite(iniFile, "Graficos", "color_GPS2", color_GPS2)
        mINI.IniWrite(iniFile, "Graficos", "color_puntoGPS", color_puntoGPS)

        mINI.IniWrite(iniFile, "Graficos", "grid_mostrar", grid_mostrar)
        mINI.IniWrite(iniFile, "Graficos", "grid_modo", grid_modo)
        mINI.IniWrite(iniFile, "Graficos", "grid_lineasfijas", grid_lineasfijas)
        mINI.IniWrite(iniFile, "Graficos", "grid_lineasintervalo", grid_lineasintervalo)
        mINI.IniWrite(iniFile, "Graficos", "fondo1_mostrar", fondo1_mostrar)
        mINI.IniWrite(iniFile, "Graficos", "fondo_visibilidad1", fondo_visibilidad1)
        mINI.IniWrite(iniFile, "Graficos", "fondo_vertexto1", fondo_vertexto1)
        mINI.IniWrite(iniFile, "Graficos", "fondo_modocolor1", fondo_modocolor1)
        mINI.IniWrite(iniFile, "Graficos", "color_trazofijo1", color_trazofijo1)
        mINI.IniWrite(iniFile, "Graficos", "fondo2_mostrar", fondo2_mostrar)
        mINI.IniWrite(iniFile, "Graficos", "fondo_visibilidad2", fondo_visibilidad2)
        mINI.IniWrite(iniFile, "Graficos", "fondo_vertexto2", fondo_vertexto2)
        mINI.IniWrite(iniFile, "Graficos", "fondo_modocolor2", fondo_modocolor2)
        mINI.IniWrite(iniFile, "Graficos", "color_trazofijo2", color_trazofijo2)

        mINI.IniWrite(iniFile, "Graficos", "puntosGPS_mostrarPuntos", puntosGPS_mostrarPuntos)
        mINI.IniWrite(iniFile, "Graficos", "puntosGPS_mostrarBloques", puntosGPS_mostrarBloques)
        mINI.IniWrite(iniFile, "Graficos", "puntosGPS_cota", puntosGPS_cota)
        mINI.IniWrite(iniFile, "Graficos", "puntosGPS_NP", puntosGPS_NP)
        mINI.IniWrite(iniFile, "Graficos", "puntosGPS_Data", puntosGPS_Data)
        mINI.IniWrite(iniFile, "Graficos", "color_GPSCota", color_GPSCota)
        mINI.IniWrite(iniFile, "Graficos", "color_GPSNP", color_GPSNP)
        mINI.IniWrite(iniFile, "Graficos", "color_GPSData", color_GPSData)
        mINI.IniWrite(iniFile, "Graficos", "puntosGPS_modo", puntosGPS_modo)


        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_mostrarPuntos", puntosReplanteo_mostrarPuntos)
        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_vercota", puntosReplanteo_vercota)
        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_verNP", puntosReplanteo_verNP)
        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_verlineatracking", puntosReplanteo_verlineatracking)
        mINI.IniWrite(iniFile, "Replanteo", "color_ReplanteoCota", color_ReplanteoCota)
        mINI.IniWrite(iniFile, "Replanteo", "color_ReplanteoNP", color_ReplanteoNP)
        mINI.IniWrite(iniFile, "Replanteo", "color_Replanteolineatracking", color_Replanteolineatracking)
        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_modo", puntosReplanteo_modo)
        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_ReplanPuntsGPS", puntosReplanteo_ReplanPuntsGPS)
        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_ReplanentidadesFondo", puntosReplanteo_ReplanentidadesFondo)
        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_tolerancia", Str(puntosReplanteo_tolerancia))
        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_vertolerancia", puntosReplanteo_vertolerancia)
        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_verdiferenciales", puntosReplanteo_verdiferenciales)
        mINI.IniWrite(iniFile, "Replanteo", "puntosReplanteo_verdistanciaacimut", puntosReplanteo_verdistanciaacimut)

        ' Crane colour and line widths are written to Graficos, the section LeerConfiguracion
        ' reads them from, not to Grua.
        mINI.IniWrite(iniFile, "Graficos", "color_Grua", color_Grua)
        mINI.IniWrite(iniFile, "Graficos", "grosorlinea_Grua", grosorlinea_Grua)
        mINI.IniWrite(iniFile, "Graficos", "color_Seguridad", color_Seguridad)
        mINI.IniWrite(iniFile, "Graficos", "grosorlinea_Seguridad", grosorlinea_Seguridad)
        mINI.IniWrite(iniFile, "Graficos", "color_Tracking", color_Tracking)

        ' Mode and centre mode are written directly; every distance and coordinate goes through
        ' Str.
        mINI.IniWrite(iniFile, "Grua", "grua_Modalidad", grua_Modalidad)
        mINI.IniWrite(iniFile, "Grua", "grua_distfrontalGPS1", Str(grua_distfrontalGPS1))
        mINI.IniWrite(iniFile, "Grua", "grua_distlateralGPS1", Str(grua_distlateralGPS1))
        mINI.IniWrite(iniFile, "Grua", "grua_distfrontalGPS2", Str(grua_distfrontalGPS2))
        mINI.IniWrite(iniFile, "Grua", "grua_distlateralGPS2", Str(grua_distlateralGPS2))
        mINI.IniWrite(iniFile, "Grua", "grua_distfrontalTracking", Str(grua_distfrontalTracking))
        mINI.IniWrite(iniFile, "Grua", "grua_distlateralTracking", Str(grua_distlateralTracking))
        mINI.IniWrite(iniFile, "Grua", "grua_anchura", Str(grua_anchura))
        mINI.IniWrite(iniFile, "Grua", "grua_longitud", Str(grua_longitud))
        mINI.IniWrite(iniFile, "Grua", "grua_seguridad", Str(grua_seguridad))
        mINI.IniWrite(iniFile, "Grua", "grua_ModoCentro", grua_ModoCentro)
        mINI.IniWrite(iniFile, "Grua", "grua_Xpunto1", Str(grua_Xpunto1))
        mINI.IniWrite(iniFile, "Grua", "grua_Ypunto1", Str(grua_Ypunto1))
        mINI.IniWrite(iniFile, "Grua", "grua_Xpunto2", Str(grua_Xpunto2))
        mINI.IniWrite(iniFile, "Grua", "grua_Ypunto2", Str(grua_Ypunto2))
        mINI.IniWrite(iniFile, "Grua", "grua_Xpunto3", Str(grua_Xpunto3))
        mINI.IniWrite(iniFile, "Grua", "grua_Ypunto3", Str(grua_Ypunto3))
        mINI.IniWrite(iniFile, "Grua", "grua_Xcentro", Str(grua_Xcentro))
        mINI.IniWrite(iniFile, "Grua", "grua_Ycentro", Str(grua_Ycentro))

        ' Log paths share the Ficheros section with the point and DXF paths.
        mINI.IniWrite(iniFile, "Ficheros", "ruta_ficherosLOG", ruta_ficherosLOG)
        mINI.IniWrite(iniFile, "Ficheros", "ultimoFich_LOG", ultimoFich_LOG)

        mINI.IniWrite(iniFile, "Simulacion", "ruta_ficheroSimulacion", Simulacion_Fichero)

    End Sub
    '-------------------------------------------------
    Public Sub New()
        '--------------------------------------------------

    End Sub
    '-------------------------------------------------
    Public Sub CargarConfiguracion()
        '-------------------------------------------------

        Dim oMoviles As New cMoviles
        Dim oEquipo1 As New cEquipo
        Dim oEquipo2 As New cEquipo
        Dim respusuario As Integer
        Dim a As Integer
        Dim b As String
        Dim c As Boolean = False
        Dim moLCentral As Double
        ' Buffer of 2001 entries, indexes 0 to 2000, handed to both DXF loads together with BNE.
        Dim list(2000) As String
        Dim mivar As String
        Dim msgtitulo, msgFichero, msgerror1, msgerror2, msgerror3, msgerror4 As String
        Dim msg, msg1 As String
        Dim BNE As Integer

        ' mivar receives the status text from the point loaders; it starts empty so that an empty
        ' value after a load is taken as success.
        mivar = ""
        BNE = 0

        ' Message texts are fetched through leeretiqueta from section cfgArchivos before any file
        ' is touched.
        msgtitulo = leeretiqueta("cfgArchivos", "frase0")
        msgFichero = leeretiqueta("cfgArchivos", "frase16")
        msgerror1 = leeretiqueta("cfgArchivos", "frase17")
        msgerror2 = leeretiqueta("cfgArchivos", "frase18")
        msgerror3 = leeretiqueta("cfgArchivos", "frase19")
        msgerror4 = leeretiqueta("cfgArchivos", "frase20")

        ' All four display checkboxes start disabled; each is enabled again only when its own file
        ' loads.
        Form1.tlp5checkPuntsGPS.Enabled = False
        Form1.tlp5checkPuntsReplanteo.Enabled = False
        Form1.tlp5checkFondo1.Enabled = False
        Form1.tlp5checkFondo2.Enabled = False
        ' Mode 3 gives rows 5 and 6 fixed heights of 24 and 154 pixels; any other mode sets both
        ' to 0 so they take no space.
        If oProyecto.grua_Modalidad = 3 Then
            'grua calculada
            Form1.TableLayout1.RowStyles.Item(5).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles.Item(5).Height = 24
            Form1.TableLayout1.RowStyles.Item(6).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles.Item(6).Height = 154
        Else
            'grua fijada
            Form1.TableLayout1.RowStyles.Item(5).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles.Item(5).Height = 0

            Form1.TableLayout1.RowStyles.Item(6).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles.Item(6).Height = 0
        End If

        ' The path comes from this instance's last-file field but is stored on oProyecto, whose
        ' fields the rest of the method works with.
        oProyecto.nomASC_puntosReplanteo = ultimoFich_puntosReplanteo
        If oProyecto.nomASC_puntosReplanteo <> "" Then
            ' The shared list is cleared before the existence check, so a missing file leaves it
            ' empty as well.
            alist3.Clear()
            If System.IO.File.Exists(oProyecto.nomASC_puntosReplanteo) = False Then
                ' A missing file only sets c; the single warning is shown after all four files
                ' have been checked.
                c = True
            Else
                cargar_Replanteo_puntos(oProyecto.nomASC_puntosReplanteo, alist3, mivar)

                ' Any non-empty status skips the bounds, the loaded flag and the checkbox; only
                ' "vacio" and "inadecuado" raise a message.
                If mivar <> "" Then
                    If mivar = "vacio" Then
                        mensaje(msgerror2, "A", msgtitulo, respusuario)
                    End If
                    If mivar = "inadecuado" Then
                        mensaje(msgerror3, "A", msgtitulo, respusuario)
                    End If
                Else
                    ' Bounds of the loaded points go into the shared min and max variables.
                    hallar_minmaxPuntosReplanteo(alist3, xminpuntosReplanteo, yminpuntosReplanteo, xmaxpuntosReplanteo, ymaxpuntosReplanteo)
                    puntosReplanteocargado = True
                    oProyecto.ultimoFich_puntosReplanteo = oProyecto.nomASC_puntosReplanteo
                    Form1.tlp5checkPuntsReplanteo.Enabled = True

                End If
            End If
        End If

        ' GPS points follow the same steps as the stake-out points, but only the "inadecuado"
        ' status produces a message.
        oProyecto.nomASC_puntosGPS = ultimoFich_puntosGPS
        If oProyecto.nomASC_puntosGPS <> "" Then
            alist4.Clear()
            If System.IO.File.Exists(oProyecto.nomASC_puntosGPS) = False Then
                c = True
            Else

                cargar_GPS_puntos(oProyecto.nomASC_puntosGPS, alist4, mivar)

                If mivar <> "" Then
                    If mivar = "inadecuado" Then
                        mensaje(msgerror4, "A", msgtitulo, respusuario)
                    End If
                Else
                    hallar_minmaxPuntosGPS(alist4, xminpuntosGPS, yminpuntosGPS, xmaxpuntosGPS, ymaxpuntosGPS)

                    puntosGPScargado = True
                    oProyecto.ultimoFich_puntosGPS = oProyecto.nomASC_puntosGPS
                    Form1.tlp5checkPuntsGPS.Enabled = True

                End If
            End If
        End If


        ' Both background names are copied before either file is opened.
        oProyecto.nomDXF_1 = ultimoFich_fondosDXF1
        oProyecto.nomDXF_2 = ultimoFich_fondosDXF2

        If oProyecto.nomDXF_1 <> "" Then
            alist1.Clear()
            If System.IO.File.Exists(oProyecto.nomDXF_1) = False Then
                c = True
            Else
                ' No status is checked after the DXF load, so an existing file is always marked
                ' loaded and its checkbox enabled.
                cargar_fondoDXF_matcapas(oProyecto.nomDXF_1, alist1, BNE, list)

                hallar_minmaxDXF(alist1, xminDXF1, yminDXF1, xmaxDXF1, ymaxDXF1)

                fondo1cargado = True
                oProyecto.ultimoFich_fondosDXF1 = oProyecto.nomDXF_1
                Form1.tlp5checkFondo1.Enabled = True
            End If
        End If

        If oProyecto.nomDXF_2 <> "" Then
            alist2.Clear()
            If System.IO.File.Exists(oProyecto.nomDXF_2) = False Then
                c = True
            Else
                ' Second background uses the same buffer and BNE variable as the first.
                cargar_fondoDXF_matcapas(oProyecto.nomDXF_2, alist2, BNE, list)

                hallar_minmaxDXF(alist2, xminDXF2, yminDXF2, xmaxDXF2, ymaxDXF2)

                fondo2cargado = True
                oProyecto.ultimoFich_fondosDXF2 = oProyecto.nomDXF_2
                Form1.tlp5checkFondo2.Enabled = True

            End If
        End If

        ' One message covers every missing file, built from the file text and the first error text
        ' on separate lines.
        If c = True Then

            msg = msgFichero & vbCrLf & msgerror1

            mensaje(msg, "A", msgtitulo, respusuario)
        End If

        ' Geodesy is applied last, whatever happened while loading the files.
        AplicarGeodesia()

    End Sub
    ''' <summary>
    ''' Sets the projection globals from the geodesy tables for the chosen country, projection,
    ''' datum and geoid.
    ''' </summary>
    Public Sub AplicarGeodesia()
        Dim a As Integer
        Dim b As String
        Dim moLCentral As Double
        Dim msg1 As String
        b = ""
        Dim Nerr As Integer
        Dim X10, X11, V1, V2, V3 As String

        X10 = ""

        ' Refills mat_listaPaises, which geo_Pais then indexes.
        actualizar_ListaPaises(mat_listaPaises, Nerr)

        V2 = ""
        ' Takes columns 13 and 14 from the first row whose first column equals the chosen country
        ' name; with no match, LatitudPositiva and LongitudPositiva keep their previous values.
        For a = 1 To totmattabla
            V2 = Trim(mattabla(a, 1))
            If V2 = Trim(mat_listaPaises(geo_Pais)) Then
                LatitudPositiva = Trim(mattabla(a, 13))
                LongitudPositiva = Trim(mattabla(a, 14))
                Exit For
            End If
        Next a

        ' Each list depends on the previous choice: projections are listed for the country and
        ' datums for country and projection, so these calls must run in this order before each
        ' index is applied.
        X10 = Trim(mat_listaPaises(geo_Pais))
        actualizar_ListaProyecciones(mat_listaProyecciones, X10, geo_Pais)
        X11 = Trim(mat_listaProyecciones(geo_Proyeccion))

        actualizar_ListaDatums(mat_listaDatums, X10, X11, geo_Pais)
        V1 = Trim(mat_listaDatums(geo_Datum))

        ' Only 0, 1 and 2 are mapped; any other value leaves TipoGeoide as it was.
        If geo_Geoide = 0 Then
            TipoGeoide = "ninguno"
        End If
        If geo_Geoide = 1 Then
            TipoGeoide = "EGM96"
        End If
        If geo_Geoide = 2 Then
            TipoGeoide = "EGM08"
        End If

        ' Receives the country, projection and datum names.
        rut_halla_Metodo(X10, X11, V1)

        ' Receives only the country and datum names and is given the projection parameter globals
        ' to fill.
        rut_buscardatos_proyectada(X10, V1, tipoproyectadas, latcentragrad, latcentramin, latcentraseg, loncentragrad, loncentramin, loncentraseg, falsonorte, falsoeste, factorescala, paralelo1grad, paralelo1min, paralelo1seg, paralelo2grad, paralelo2min, paralelo2seg)
        ' The value left in b is matched against the first column of the ellipsoid table below.
        actualizar_valor_elipsoide(X10, X11, V1, b)

        ' The first row whose name equals b supplies the two factors from columns 2 and 3; with no
        ' match both keep their previous values.
        For a = 1 To totmattablaelipsoides
            If mattablaelipsoides(a, 1) = b Then
                facElipALocal = Val(mattablaelipsoides(a, 2))
                facElipBLocal = Val(mattablaelipsoides(a, 3))
                Exit For
            End If
        Next

        ' This lookup and the hemisphere one below match on geo_txtPais and on column 5, a slash
        ' and column 18, not on the indexes above, so changing only the indexes leaves their
        ' results unchanged; the default "31 North/" matches a row whose column 5 is "31 North"
        ' and column 18 is empty.
        For a = 1 To totmattabla
            V2 = Trim(mattabla(a, 1))
            V3 = Trim(mattabla(a, 5)) & "/" & Trim(mattabla(a, 18))
            If V2 = Trim(geo_txtPais) And V3 = Trim(geo_txtDatum) Then
                ' E sets E, O and W both set W, and any other letter leaves OrientaEW unchanged.
                If Trim(mattabla(a, 9)) = "E" Then
                    OrientaEW = "E"
                End If
                If Trim(mattabla(a, 9)) = "O" Or Trim(mattabla(a, 9)) = "W" Then
                    OrientaEW = "W"
                End If

                ' Only the first letter of column 2 counts; an empty column gives N, and letters
                ' other than N and S leave OrientaNS unchanged.
                msg1 = Trim(mattabla(a, 2))

                If msg1 <> "" Then
                    msg1 = Mid(msg1, 1, 1)
                End If

                If msg1 = "N" Or msg1 = "" Then
                    OrientaNS = "N"
                End If

                If msg1 = "S" Then
                    OrientaNS = "S"
                End If
                Exit For
            End If
        Next

        ' moLCentral is passed in to receive the central longitude for the chosen country,
        ' projection and datum.
        busca_LongitudCentral(X10, X11, V1, moLCentral)

        ' Six-degree zones counted from -180: for 3, (180 + 3) / 6 = 30.5, truncated to 30, plus 1
        ' gives 31; for -3, 177 / 6 = 29.5 gives 29 + 1 = 30.
        usocen = Math.Truncate((180 + moLCentral) / 6) + 1
        Huso1 = usocen

        ' Same row match as above; Hemi11 takes the first character of column 2, or N when that
        ' column is blank after trimming.
        For a = 1 To totmattabla
            V2 = Trim(mattabla(a, 1))
            V3 = Trim(mattabla(a, 5)) & "/" & Trim(mattabla(a, 18))
            If V2 = Trim(geo_txtPais) And V3 = Trim(geo_txtDatum) Then
                msg1 = Trim(mattabla(a, 2))
                If msg1 <> "" Then
                    Hemi11 = Mid(mattabla(a, 2), 1, 1)
                Else
                    Hemi11 = "N"
                End If

                Exit For
            End If
        Next

    End Sub
End Class
