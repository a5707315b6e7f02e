Module Modul_variables

    'constantes valor Geoide en el ÑCampo "Config.geoide" del Cfg
    Public Const GEOIDE_NINGUNO = 0 ' Ni se muestra en la Grua
    Public Const GEOIDE_EGM96 = 1   ' es el Geoide que se selecciona en pantalla NEPTUNE Crane-->GPS-->Calibración
    Public Const GEOIDE_EGM08 = 2   ' no se usa actualmente

    'constantes valor Aplicar_Offset en los distintos ficheros
    Public Const GEOIDE_NO_APLICAR_OFFSET = 0
    Public Const GEOIDE_APLICAR_OFFSET = 1

    'constantes para definir el modo de funcionamiento de los GPS
    Public Const MODO_1_GPS = 1
    Public Const MODO_GPS_CENTRO = 2
    Public Const MODO_2_GPS = 3

    'constantes para definir estados del gps
    Public Const GPS_INVALID = 0
    Public Const GPS_AUTONOMOUS = 1
    Public Const GPS_DGPS = 2
    ''' <summary>
    ''' Status codes are not in quality order: RTK fixed is 4 and RTK float is 5. Compare them by
    ''' equality, not by size.
    ''' </summary>
    Public Const GPS_RTK_FLOAT = 5
    Public Const GPS_RTK = 4
    ''' <summary>
    ''' Display texts paired with the status codes above.
    ''' </summary>
    Public Const GPS_INVALID_str = "Inválido"
    Public Const GPS_AUTONOMOUS_str = "Autónomo"
    Public Const GPS_DGPS_str = "DGPS"
    Public Const GPS_RTK_FLOAT_str = "RTK Flotante"
    Public Const GPS_RTK_str = "RTK Fijo"

    'constantes para definir estados de conexión del gps
    Public Const GPS_ESTADO_CONECTADO = "Conectado"
    Public Const GPS_ESTADO_DESCONECTADO = "Desconectado"
    Public Const GPS_ESTADO_CONECTANDO = "Conectando..."

    'modalidad de la grúa (grua_Modalidad)
    Public Enum enumCraneMode
        pluma = 1
        pluma_planta = 2
        pluma_salto = 3
    End Enum

    'acción en curso sobre el plano (accionmom)
    Public Enum enumAccion
        ninguna = 0
    End Enum

    Public GPS1_ModoEstadoMinimo As Boolean
    Public GPS2_ModoEstadoMinimo As Boolean

    Public oProyecto As cProyecto
    Public oGrua As cGrua
    Public vcadena1 As String
    Public vcadena2 As String
    Public vcadena3 As String
    Public vcadena4 As String
    Public vcadena5 As String
    Public vcadena6 As String
    Public finalizar As Boolean
    Public vcadena22 As String
    Public vcadena33 As String
    Public vcadena44 As String
    Public vcadena55 As String
    Public vcadena66 As String
    Public vcadena77 As String
    Public vcadena88 As String
    Public vcadena222 As String
    Public vcadena333 As String
    Public vcadena444 As String
    Public vcadena555 As String
    Public vcadena666 As String
    Public vcadena777 As String
    Public vcadena888 As String

    Public oSimula As cSimula
    Public SimulacionContador As Double

    ''' <summary>
    ''' Declared with upper bound 5, so it holds six entries, indices 0 to 5.
    ''' </summary>
    Public tipodatosal(5) As String

    'VARIABLES QUE MUESTRAN LOS PUNTOS FIJOS EN LA PANTALLA DE TRABAJO
    Public xminfijo As Double
    Public yminfijo As Double
    Public xmaxfijo As Double
    Public ymaxfijo As Double

    'para determinar el tipo de comunicacion
    Public Const COMUNICACION_RED = 0
    Public Const COMUNICACION_SERIE = 1

    'Para marcar la lectura del fichero de test casos especiales
    'para saber que linea hemos leido en el momento de un error y poderla mandar en el logError
    Public numfichTest As Integer

    'constantes para definir el resultado que retorna acceso.vb
    Public Const ERROR_UNKNOWN = 0
    Public Const ERROR_COMPORT_ALREADY_OPEN = 1
    Public Const ERROR_COMPORT_NOT_EXIST = 2


End Module
