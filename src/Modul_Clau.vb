' Checks and maintains a licence stored on a Sentinel HASP dongle. leer gets two encrypted 50-byte
' blocks from the key's read/write file through mi_codigo_lectura, cuts fixed-width dates, a
' 13-character identifier and version codes out of them, and turns the dates into minute counts.
' comprovar_clau compares those counts with the current time from actualizar_fecha_hoy; on
' success, grabar_ultimouso stamps a new last-use time back through mi_codigo_grabacion, which
' pads each block with random characters and encrypts it on the key before storing it. Reads and
' writes log in through LoginDefault using the shared vendorCode and scope fields, and message
' texts come from the LLfrase fields that rut_cargarIdioma fills.
Imports Aladdin.HASP      ' necesita Aladdin.HASP
Imports System.Random 'para generar un aleatorio
Imports System.IO
Imports System.Text

Module Modul_clau

    ' ***************************************************************************
    ' ****************************    Variables    ******************************
    ' ***************************************************************************
    Private LLfrase0 As String = ""
    ''' <summary>
    ''' LLfrase0 to LLfrase12 hold message texts filled by rut_cargarIdioma. LLfrase0 is the title
    ''' of every message box; the others are the messages used by comparar, leer,
    ''' recupera_IdHasp_llave and mi_codigo_grabacion.
    ''' </summary>
    Private LLfrase1 As String = ""
    Private LLfrase2 As String
    Private LLfrase3 As String
    Private LLfrase4 As String
    Private LLfrase5 As String
    Private LLfrase6 As String
    Private LLfrase7 As String
    Private LLfrase8 As String
    Private LLfrase9 As String
    Private LLfrase10 As String
    Private LLfrase11 As String
    Private LLfrase12 As String
    ''' <summary>
    ''' Receives the full block-1 text that grabar_ultimouso assembles before writing it back.
    ''' </summary>
    Private cadenatextocompleta As String
    Private IdHasp As String

    ''' <summary>
    ''' Vendor code passed to every Login and GetInfo call; only keys that match it are reached.
    ''' </summary>
    Private vendorCode As String = "YOUR_HASP_VENDOR_CODE"
    ''' <summary>
    ''' Scope XML passed unchanged to Login and GetInfo.
    ''' </summary>
    Private scope As String = "<?xml version=""1.0"" encoding=""UTF-8"" ?><haspscope/>"
    ''' <summary>
    ''' GetInfo output format: a hasp_info root listing each key's id and type and each feature's
    ''' id. recupera_IdHasp_llave pulls the id attribute out of this text.
    ''' </summary>
    Private format As String = "<?xml version=""1.0"" encoding=""UTF-8"" ?><haspformat root=""hasp_info"">" & _
                       "    <hasp>" & _
                       "        <attribute name=""id"" />" & _
                       "        <attribute name=""type"" />" & _
                       "        <feature>" & _
                       "            <attribute name=""id"" />" & _
                       "        </feature>" & _
                       "    </hasp>" & _
                       "</haspformat>"


    ' ***************************************************************************
    ' ****************************    Procedimiento    ***************************
    ' ***************************************************************************

    Public Sub comprovar_clau(ByRef Bo_ok As String)
        ' Sets Bo_ok to "NoClau" when the key yields no identifier, "Bo" when the dates pass, and
        ' "NoBo" otherwise. The LLfrase messages that comparar picks are only filled once
        ' rut_cargarIdioma has run, and this method does not call it.
        Dim dia, mes, año, hora, minutos, segundos As Integer
        Dim cadenatextoleida As String = ""
        Dim versionCraneleido, versionBoatleido, versionCaseleido As String
        Dim Ndongle As String = ""
        Dim bueno As Boolean = False
        Dim numdiainicioleido, nummesinicioleido, numañoinicioleido, numdiafinalleido, nummesfinalleido, numañofinalleido As Integer
        Dim numdiaultimousoleido, nummesultimousoleido, numañoultimousoleido, numdiainicioactual, nummesinicioactual, numañoinicioactual As Integer
        Dim numhorainicioleido, numminutosinicioleido, numsegundosinicioleido As Integer
        Dim numhorafinalleido, numminutosfinalleido, numsegundosfinalleido As Integer
        Dim numhorafinalleidoCrane, numminutosfinalleidoCrane, numsegundosfinalleidoCrane As Integer
        Dim numhorafinalleidoBoat, numminutosfinalleidoBoat, numsegundosfinalleidoBoat As Integer
        Dim numhorafinalleidoCase, numminutosfinalleidoCase, numsegundosfinalleidoCase As Integer
        Dim numhorainicioactual, numminutosinicioactual, numsegundosinicioactual As Integer
        Dim numhorautlimousoleido, numminutosultimousoleido, numsegundosultimousoleido As Integer
        Dim numfechaactual, numfechainicio, numfechafinalDC, numfechafinalCrane, numfechafinalBoat, numfechafinalCase, numfechauso As Integer
        Dim frasteaï As String = ""
        Dim fechaini, fechaDC, fechaCrane, fechaBoat, fechaCase As String
        'leemos la fecha actual
        actualizar_fecha_hoy(numfechaactual, dia, mes, año, numhorainicioactual, numminutosinicioactual, numsegundosinicioactual)
        fechaCrane = "" : fechaBoat = "" : fechaCase = "" : fechaDC = "" : fechaini = ""
        Dim vCrane As String = "0000"
        Dim vBoat As String = "0000"
        Dim vCase As String = "0000"
        'leemos los datos de la llave y los pasamos a numero
        leer(cadenatextoleida, Ndongle, numfechainicio, numfechafinalDC, numfechauso, numfechafinalCrane, numfechafinalBoat, numfechafinalCase, fechaini, fechaDC, fechaCrane, fechaBoat, fechaCase, vCrane, vBoat, vCase)

        ' leer leaves Ndongle empty when both decrypted blocks are blank, including when GetInfo
        ' found no key.
        If Ndongle = "" Then
            Bo_ok = "NoClau"
        Else

            'comparamos las fechas; si están bien Bo_ok vale Bo y grabamos el último uso, sino devolvemos NoBo
            comparar(numfechainicio, numfechaactual, numfechauso, numfechafinalCrane, bueno, frasteaï)

            ' bueno comes from comparar, which received the Crane end date as the licence end. The
            ' DC, Boat and Case end dates read alongside it take no part in this decision.
            If bueno Then
                Bo_ok = "Bo"
                ' The last-use stamp only moves forward after a passing check. If the clock is
                ' later set back before that stamp, actual < last use and the next check returns
                ' "NoBo".
                grabar_ultimouso()
            Else
                Bo_ok = "NoBo"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the key's identifier, the start date, the DC/Crane/Boat/Case end dates as
    ''' "dd-mm-yyyy" strings, and the three 4-character version codes. It loads the language texts
    ''' first. The minute counts leer computes are discarded here.
    ''' </summary>
    Public Sub Obtener_FechasLicencia_clau(ByRef Ndongle As String, ByRef fini As String, ByRef fDC As String, ByRef fCrane As String, ByRef fBoat As String, ByRef fCase As String, ByRef vCrane As String, ByRef vBoat As String, ByRef vCase As String)
        Dim va As String = ""
        Dim nd As String = ""
        rut_cargarIdioma()
        Dim fechaini, fechaDC, fechaCrane, fechaBoat, fechaCase As String
        fechaCrane = "" : fechaBoat = "" : fechaCase = "" : fechaDC = "" : fechaini = ""
        Dim numdiainicioleido, nummesinicioleido, numañoinicioleido, numdiafinalleido, nummesfinalleido, numañofinalleido As Integer
        Dim numdiaultimousoleido, nummesultimousoleido, numañoultimousoleido, numdiainicioactual, nummesinicioactual, numañoinicioactual As Integer
        Dim numhorainicioleido, numminutosinicioleido, numsegundosinicioleido As Integer
        Dim numhorafinalleido, numminutosfinalleido, numsegundosfinalleido As Integer
        Dim numhorafinalleidoCrane, numminutosfinalleidoCrane, numsegundosfinalleidoCrane As Integer
        Dim numhorafinalleidoBoat, numminutosfinalleidoBoat, numsegundosfinalleidoBoat As Integer
        Dim numhorafinalleidoCase, numminutosfinalleidoCase, numsegundosfinalleidoCase As Integer
        Dim numhorainicioactual, numminutosinicioactual, numsegundosinicioactual As Integer
        Dim numhorautlimousoleido, numminutosultimousoleido, numsegundosultimousoleido As Integer
        Dim numfechaactual, numfechainicio, numfechafinalDC, numfechafinalCrane, numfechafinalBoat, numfechafinalCase, numfechauso As Integer

        'leemos los datos de la llave y los pasamos a numero
        Dim versionCraneleido As String = "0000"
        Dim versionBoatleido As String = "0000"
        Dim versionCaseleido As String = "0000"
        ' Version locals start as "0000", but leer only overwrites them when the key holds data,
        ' so a blank key reports "0000".
        leer(va, nd, numfechainicio, numfechafinalDC, numfechauso, numfechafinalCrane, numfechafinalBoat, numfechafinalCase, fechaini, fechaDC, fechaCrane, fechaBoat, fechaCase, versionCraneleido, versionBoatleido, versionCaseleido)
        Ndongle = nd
        fini = fechaini
        fDC = fechaDC
        fCrane = fechaCrane
        fBoat = fechaBoat
        fCase = fechaCase
        vCrane = versionCraneleido
        vBoat = versionBoatleido
        vCase = versionCaseleido
    End Sub

    'Rutina que comprueba que las fechas estan dentro del rango
    Private Sub comparar(ByVal numfechainicio As Integer, ByVal numfechaactual As Integer, ByVal numfechaultimouso As Integer, ByVal numfechafinal As Integer, ByRef bueno As Boolean, ByRef mensaje As String)

        '   ***************     Inici Procediment     ****************

        bueno = False
        ' The checks below run in order and each overwrites mensaje, so the last matching
        ' condition decides the message, and a passing range clears it.
        mensaje = ""

        ' A current time earlier than the start or the last recorded use suggests the clock was
        ' moved back. This only sets the message; the success test below does not look at the
        ' start date.
        If (((numfechaactual < numfechainicio) Or (numfechaactual < numfechaultimouso))) Then
            mensaje = LLfrase5
        End If

        ' A last-use value of 0 means the key had no readable usage data.
        If numfechaultimouso = 0 Then
            mensaje = LLfrase6
        End If

        ' An end value of 0 skips this message, but the success test below still needs actual <= 0
        ' in that case.
        If (numfechaactual > numfechafinal) And (numfechafinal <> 0) Then
            mensaje = LLfrase7
        End If

        ' Example: last use 1,084,358,000, now 1,084,358,310, end 1,084,400,000, so both bounds
        ' hold and bueno is True.
        If (numfechaactual >= numfechaultimouso) And (numfechaactual <= numfechafinal) Then
            mensaje = ""
            bueno = True
        End If
        ' Pumps the Windows Forms message queue before returning to the caller.
        System.Windows.Forms.Application.DoEvents()

        '   ***************     Final procediment     ****************
    End Sub
    ''' <summary>
    ''' Returns today's parts and a single minute count in which every month counts as 31 days. Day
    ''' 31 of one month still stays below day 1 of the next, so order is kept. Seconds are returned
    ''' but not counted.
    ''' </summary>
    Private Sub actualizar_fecha_hoy(ByRef numfechaactual As Integer, ByRef dia As Integer, ByRef mes As Integer, ByRef año As Integer, ByRef hora As Integer, ByRef minutos As Integer, ByRef segundos As Integer)

        '   ***************     Inici Procediment     ****************
        Dim numdiaent, nummesent, numañoent, numdiasnumero, numminutosnumero As Integer
        dia = DateTime.Now.Day
        mes = DateTime.Now.Month
        año = DateTime.Now.Year
        hora = DateTime.Now.Hour
        minutos = DateTime.Now.Minute
        segundos = DateTime.Now.Second
        ' Example: 2024-03-05 14:30 gives 2024*535680 + 3*44640 + 5*1440 + 14*60 + 30 =
        ' 1,084,358,310. Years below about 4008 stay within Integer range.
        numfechaactual = año * 12 * 31 * 24 * 60 + mes * 31 * 24 * 60 + dia * 24 * 60 + hora * 60 + minutos

        '   ***************     Final procediment     ****************
    End Sub

    ''' <summary>
    ''' Fills the two outputs with the decrypted payloads of the key file's two 50-byte blocks: 41
    ''' characters from the first and 30 from the second. The rest of each block is the random
    ''' filler that mi_codigo_grabacion writes.
    ''' </summary>
    Private Sub mi_codigo_lectura(ByVal hsp As Hasp, ByVal fileId As HaspFileId, ByRef cadenatextoleida_1 As String, ByRef cadenatextoleida_2 As String)

        '   ***************     Inici Procediment     ****************
        Dim feature As HaspFeature = HaspFeature.[Default]

        Dim hFile As HaspFile

        Dim cadenatextoleida As String
        Dim loginInfo As String = Nothing

        Dim status As HaspStatus
        Dim limit As Integer = 0
        Dim pos As Integer = 0
        Dim buffer(49) As Byte
        Dim buffer_1 As Byte()
        Dim mensaje As String() = New String(50) {}
        Dim i As Integer

        ' Check if demo dongle is available
        status = Hasp.GetInfo(scope, format, vendorCode, loginInfo)
        ' When no matching key is found, both outputs keep the values the caller passed in, which
        ' leer has set to "".
        If status <> HaspStatus.StatusOk Then

        Else

            ' hsp comes from LoginDefault and must be a logged-in object here.
            hFile = hsp.GetFile(HaspFileId.ReadWrite)

            For i = 1 To 2
                ' Block 1 sits at byte 0 and block 2 at byte 50, the same offsets
                ' mi_codigo_grabacion writes to.
                hFile.FilePos = pos + (i - 1) * 50
                status = hFile.Read(buffer, 0, buffer.Length)
                'Decrypt data that you have read
                cadenatextoleida = System.Text.Encoding.GetEncoding(1252).GetString(buffer)
                ' Decrypts the buffer in place, so the following decode sees plaintext; the decode
                ' above it sees the raw bytes.
                status = hsp.Decrypt(buffer)
                mensaje(i) = System.Text.Encoding.GetEncoding(1252).GetString(buffer)
            Next i
            cadenatextoleida = mensaje(1)
            ' Only the payload widths are kept: 41 characters for dates plus identifier, and 30
            ' for three 10-character product groups.
            cadenatextoleida_1 = Mid(cadenatextoleida, 1, 41)
            cadenatextoleida = mensaje(2)
            cadenatextoleida_2 = Mid(cadenatextoleida, 1, 30)
            ' status here holds the result of the second block's Decrypt.
            If status <> HaspStatus.StatusOk Then
                Return
            End If
        End If
        '   ***************     Final procediment     ****************
    End Sub


    ''' <summary>
    ''' Parses the key's two blocks into display strings ("dd-mm-yyyy"), version codes and minute
    ''' counts on the same scale as actualizar_fecha_hoy. ND returns the identifier, or "" when both
    ''' blocks are blank.
    ''' </summary>
    Private Sub leer(ByRef mensaje As String, ByRef ND As String, ByRef numfechainicio As Integer, ByRef numfechafinalDC As Integer, ByRef numfechauso As Integer, ByRef numfechafinalCrane As Integer, ByRef numfechafinalBoat As Integer, ByRef numfechafinalCase As Integer, ByRef fechaini As String, ByRef fechaDC As String, ByRef fechaCrane As String, ByRef fechaBoat As String, ByRef fechaCase As String, ByRef versionCrane As String, ByRef versionBoat As String, ByRef versionCase As String)

        '   ***************     Inici Procediment     ****************
        Dim numdiainicioleido, nummesinicioleido, numañoinicioleido, numdiafinalleido, nummesfinalleido, numañofinalleido As String
        Dim numdiaultimousoleido, nummesultimousoleido, numañoultimousoleido, numminutosultimousoleido As String
        Dim numhorainicioleido, numminutosinicioleido, numsegundosinicioleido As String
        Dim numdiafinalleidoCrane, nummesfinalleidoCrane, numdiafinalleidoBoat, nummesfinalleidoBoat, numdiafinalleidoCase, nummesfinalleidoCase As String
        Dim numhorautlimousoleido As String
        Dim cadenatextoleida As String
        Dim nombrerutina As String

        'obtenemos los datos de la LL
        ' Create Sentinel object for vendor code.
        Dim hsp As Hasp = LoginDefault()

        nombrerutina = "***** rutina leer *****"
        mensaje = ""
        Dim cadenatextoleida_1, cadenatextoleida_2 As String
        cadenatextoleida_1 = ""
        cadenatextoleida_2 = ""

        ' Only these three counts are reset; the Crane, Boat and Case counts keep the caller's
        ' values unless the key has data in block 1.
        numfechainicio = 0 : numfechafinalDC = 0 : numfechauso = 0
        mi_codigo_lectura(hsp, HaspFileId.ReadWrite, cadenatextoleida_1, cadenatextoleida_2)
        Dim versionCraneleido, versionBoatleido, versionCaseleido, añoCrane, añoBoat, añoCase As String
        ' Both blocks blank means no key was found or the key holds nothing, and the caller treats
        ' an empty ND as "NoClau".
        If (Trim(cadenatextoleida_1) = "") And (Trim(cadenatextoleida_2) = "") Then
            ND = ""
        Else

            'cadenatextoleida_1 = diaini(2) mesini(2) anyoini(4), diaDC mesDC anyoDC, dia mes anyo hora minutos del ultimo uso, ND(13)
            'cadenatextoleida_2 = Crane, Boat y Case: dia(2) mes(2) anyo(2) version(4)

            numdiainicioleido = Mid(cadenatextoleida_1, 1, 2)
            nummesinicioleido = Mid(cadenatextoleida_1, 3, 2)
            numañoinicioleido = Mid(cadenatextoleida_1, 5, 4)
            ' Example: a block starting "05032024" gives fechaini "05-03-2024".
            fechaini = numdiainicioleido & "-" & nummesinicioleido & "-" & numañoinicioleido

            ' Characters 9 to 16 hold the DC end date, and 17 to 28 hold last use as day, month,
            ' 4-digit year, hour and minute.
            numdiafinalleido = Mid(cadenatextoleida_1, 9, 2)
            nummesfinalleido = Mid(cadenatextoleida_1, 11, 2)
            numañofinalleido = Mid(cadenatextoleida_1, 13, 4)
            fechaDC = numdiafinalleido & "-" & nummesfinalleido & "-" & numañofinalleido

            numdiaultimousoleido = Mid(cadenatextoleida_1, 17, 2)
            nummesultimousoleido = Mid(cadenatextoleida_1, 19, 2)
            numañoultimousoleido = Mid(cadenatextoleida_1, 21, 4)
            numhorautlimousoleido = Mid(cadenatextoleida_1, 25, 2)
            numminutosultimousoleido = Mid(cadenatextoleida_1, 27, 2)
            ' Characters 29 to 41 hold the identifier, which is why mi_codigo_lectura keeps 41
            ' characters of block 1.
            ND = Mid(cadenatextoleida_1, 29, 13)

            numdiafinalleidoCrane = Mid(cadenatextoleida_2, 1, 2)
            nummesfinalleidoCrane = Mid(cadenatextoleida_2, 3, 2)
            añoCrane = Mid(cadenatextoleida_2, 5, 2)
            ' Product years are stored as two digits and prefixed with "20", so "25" becomes
            ' "2025".
            añoCrane = "20" & Trim(añoCrane)
            ' Each product group is 10 characters: day, month, year (2 each), then a 4-character
            ' version.
            versionCrane = Mid(cadenatextoleida_2, 7, 4)
            fechaCrane = numdiafinalleidoCrane & "-" & nummesfinalleidoCrane & "-" & añoCrane

            numdiafinalleidoBoat = Mid(cadenatextoleida_2, 11, 2)
            nummesfinalleidoBoat = Mid(cadenatextoleida_2, 13, 2)
            añoBoat = Mid(cadenatextoleida_2, 15, 2)
            añoBoat = "20" & Trim(añoBoat)
            versionBoat = Mid(cadenatextoleida_2, 17, 4)
            fechaBoat = numdiafinalleidoBoat & "-" & nummesfinalleidoBoat & "-" & añoBoat

            numdiafinalleidoCase = Mid(cadenatextoleida_2, 21, 2)
            nummesfinalleidoCase = Mid(cadenatextoleida_2, 23, 2)
            añoCase = Mid(cadenatextoleida_2, 25, 2)
            añoCase = "20" & Trim(añoCase)
            versionCase = Mid(cadenatextoleida_2, 27, 4)
            fechaCase = numdiafinalleidoCase & "-" & nummesfinalleidoCase & "-" & añoCase

            'pasamos las fechas de la LL a numero
            If cadenatextoleida_1 = "" Then
                ' Reached when block 2 has content but block 1 is empty; all counts then stay as
                ' they were.
                mensaje = LLfrase1
            Else
                ' Val turns non-numeric text into 0. The start count omits hour and minute, so it
                ' marks midnight at the start of that day.
                numfechainicio = Val(numañoinicioleido) * 12 * 31 * 24 * 60 + Val(nummesinicioleido) * 31 * 24 * 60 + Val(numdiainicioleido) * 24 * 60
                ' The extra 60*24 moves each end to the start of the following day, so the whole
                ' last day is allowed. End 05-03-2024 gives 1,084,356,000 + 1,440 = 1,084,357,440.
                numfechafinalDC = Val(numañofinalleido) * 12 * 31 * 24 * 60 + Val(nummesfinalleido) * 31 * 24 * 60 + Val(numdiafinalleido) * 24 * 60 + 60 * 24
                numfechauso = Val(numañoultimousoleido) * 12 * 31 * 24 * 60 + Val(nummesultimousoleido) * 31 * 24 * 60 + Val(numdiaultimousoleido) * 24 * 60 + Val(numhorautlimousoleido) * 60 + Val(numminutosultimousoleido)
                numfechafinalCrane = Val(añoCrane) * 12 * 31 * 24 * 60 + Val(nummesfinalleidoCrane) * 31 * 24 * 60 + Val(numdiafinalleidoCrane) * 24 * 60 + 60 * 24
                numfechafinalBoat = Val(añoBoat) * 12 * 31 * 24 * 60 + Val(nummesfinalleidoBoat) * 31 * 24 * 60 + Val(numdiafinalleidoBoat) * 24 * 60 + 60 * 24
                numfechafinalCase = Val(añoCase) * 12 * 31 * 24 * 60 + Val(nummesfinalleidoCase) * 31 * 24 * 60 + Val(numdiafinalleidoCase) * 24 * 60 + 60 * 24
            End If
        End If

        '   ***************     Final procediment     ****************
    End Sub


    ''' <summary>
    ''' Rewrites block 1 with the current day, month, year, hour and minute as the last use. It
    ''' keeps both stored dates and the identifier, and writes block 2 back unchanged.
    ''' </summary>
    Private Sub grabar_ultimouso()

        '   ***************     Inici Procediment     ****************
        Dim numdiaactual, nummesactual, numañodoactual, numhoraactual, numminutoactual, numsegundoactual As Integer

        'obtenemos los datos de la LL
        ' Create Sentinel object for vendor code.
        Dim hsp As Hasp = LoginDefault()

        Dim cadenatextocompleta_1, cadenatextocompleta_2, ND_A, ND_R As String
        cadenatextocompleta_1 = "" : cadenatextocompleta_2 = "" : ND_A = "" : ND_R = ""
        Dim numfechaactual, numdiainicioactual, nummesinicioactual, numañoinicioactual, numhorainicioactual, numminutosinicioactual, numsegundosinicioactual As Integer

        actualizar_fecha_hoy(numfechaactual, numdiaactual, nummesactual, numañodoactual, numhoraactual, numminutoactual, numsegundoactual)
        Dim x As String
        Dim Parametres As String

        Dim Auxs As String
        Dim Nas As String = Trim(Str(numdiaactual))
        Dim Nasf As String = Trim(Str(nummesactual))
        Dim Nasm As String = Trim(Str(numañodoactual))
        x = Nas
        Dim y As String = Nasf
        Dim z As String = Nasm
        ' Day, month, hour and minute are zero-padded to two characters so each field keeps its
        ' fixed position. The year is used as returned.
        If Len(x) < 2 Then
            x = "0" & x
        End If
        If Len(y) < 2 Then
            y = "0" & y
        End If
        Dim DatosRegistro As String
        Dim Nah As String = Trim(Str(numhoraactual))
        Dim Nam As String = Trim(Str(numminutoactual))

        Dim w As String = Nah
        Dim v As String = Nam
        If Len(w) < 2 Then
            w = "0" & w
        End If
        If Len(v) < 2 Then
            v = "0" & v
        End If
        ' Re-reads the key so the unchanged parts come from its current contents.
        mi_codigo_lectura(hsp, HaspFileId.ReadWrite, cadenatextocompleta_1, cadenatextocompleta_2)

        ' ND_A is the start and DC dates (characters 1 to 16) and ND_R is the identifier (29 to
        ' 41).
        ND_A = Mid(cadenatextocompleta_1, 1, 16)
        ND_R = Mid(cadenatextocompleta_1, 29, 13)
        '********************************************************************************
        'cadenatextocompleta = fechas inicial y DC (16), dia mes anyo hora minutos del ultimo uso, ND(13)

        cadenatextocompleta = ND_A & x & y & z & w & v & ND_R

        ' 16 + 2 + 2 + 4 + 2 + 2 + 13 = 41 characters. Example: 2024-03-05 14:07 inserts
        ' "050320241407" between the kept parts.
        cadenatextocompleta_1 = cadenatextocompleta
        Dim version As String = cadenatextocompleta_2
        ' Both blocks are rewritten with new random filler, so the 50-byte plaintext differs on
        ' each write even when the payload is unchanged.
        mi_codigo_grabacion(hsp, HaspFileId.ReadWrite, cadenatextocompleta_1, version)

        '   ***************     Final procediment     ****************
    End Sub
    ''' <summary>
    ''' Writes caller-supplied payloads to the key as they are. They must follow the 41- and
    ''' 30-character layouts that leer parses, because nothing here checks them.
    ''' </summary>
    Public Sub grabar_llave(ByVal cadenatextocompleta_1 As String, ByVal cadenatextocompleta_2 As String)

        '   ***************     Inici Procediment     ****************
        Dim ND_A, ND_R As String
        'obtenemos los datos de la LL
        ' Create Sentinel object for vendor code.
        Dim hsp As Hasp = LoginDefault()


        mi_codigo_grabacion(hsp, HaspFileId.ReadWrite, cadenatextocompleta_1, cadenatextocompleta_2)

        '   ***************     Final procediment     ****************
    End Sub


    ''' <summary>
    ''' Builds two 50-character blocks, each made of the payload followed by random filler. After
    ''' confirming the key, session and file through the LLfrase8 to LLfrase11 message paths, it
    ''' encrypts each block on the key and writes it at offset 0 or 50.
    ''' </summary>
    Private Sub mi_codigo_grabacion(ByVal hsp As Hasp, ByVal fileId As HaspFileId, ByVal cadenatextocompleta_1 As String, ByVal cadenatextocompleta_2 As String)

        '   ***************     Inici Procediment     ****************

        Dim generadoralazar As New System.Random
        Dim valoraleatorio As Integer

        Dim feature As HaspFeature = HaspFeature.[Default]

        Dim hFile As HaspFile


        Dim cadenatextoleida, cadenatextoaleatorio, cadenatextogrande As String
        Dim loginInfo As String = Nothing

        Dim status As HaspStatus
        Dim limit As Integer = 0
        Dim pos As Integer = 0
        Dim buffer(49) As Byte
        Dim buffer_1 As Byte()
        Dim mensaje_origen As String() = New String(2) {}
        Dim i, j As Integer


        For i = 1 To 2

            cadenatextoaleatorio = ""
            For j = 1 To 50
                ' Random.Next excludes its upper bound, so filler characters range from code 48 to
                ' 121, all single-byte ASCII.
                valoraleatorio = generadoralazar.Next(48, 122)
                cadenatextoaleatorio = cadenatextoaleatorio & Chr(valoraleatorio)
            Next j
            mensaje_origen(i) = cadenatextoaleatorio

        Next i

        cadenatextogrande = mensaje_origen(1)
        ' The Mid statement replaces at most as many characters as the payload has, so a shorter
        ' payload leaves filler after it, which leer would then parse as data.
        Mid(cadenatextogrande, 1, 41) = Mid(cadenatextocompleta_1, 1, 41)
        mensaje_origen(1) = cadenatextogrande
        cadenatextogrande = mensaje_origen(2)
        Mid(cadenatextogrande, 1, 30) = Mid(cadenatextocompleta_2, 1, 30)
        mensaje_origen(2) = cadenatextogrande
        ' Check if demo dongle is available
        status = Hasp.GetInfo(scope, format, vendorCode, loginInfo)
        ' GetInfo confirms that a key matching vendorCode is present before anything is written.
        If status <> HaspStatus.StatusOk Then
            MsgBox(LLfrase8, MsgBoxStyle.Exclamation, LLfrase0)
        Else

            ' Try to get session info
            status = hsp.GetSessionInfo(Hasp.SessionInfo, loginInfo)
            ' Session info is queried only as a check; loginInfo is overwritten and not read
            ' again.
            If status <> HaspStatus.StatusOk Then
                MsgBox(LLfrase9, MsgBoxStyle.Exclamation, LLfrase0)
            Else

                ' Get the file size

                status = hsp.GetFile(HaspFileId.ReadWrite).FileSize(limit)
                ' FileSize is fetched into limit, which nothing below compares against.
                If status <> HaspStatus.StatusOk Then
                    MsgBox(LLfrase10, MsgBoxStyle.Exclamation, LLfrase0)
                Else

                    ' Get the file instance
                    hFile = hsp.GetFile(HaspFileId.ReadWrite)

                    ' Check if we logged in
                    If Not hFile.IsLoggedIn() Then
                        MsgBox(LLfrase11, MsgBoxStyle.Exclamation, LLfrase0)
                    Else

                        ' Set the file position pointer
                        hFile.FilePos = pos

                        ' Write data
                        For i = 1 To 2
                            ' Same offsets that mi_codigo_lectura reads from.
                            hFile.FilePos = pos + (i - 1) * 50
                            cadenatextoleida = mensaje_origen(i)
                            ' ASCII encoding gives exactly one byte per character, so each buffer
                            ' is 50 bytes.
                            buffer = System.Text.Encoding.ASCII.GetBytes(cadenatextoleida)
                            'Encrypt data that you will write
                            status = hsp.Encrypt(buffer)
                            ' Encrypt works in place, so the bytes written are the key's
                            ' ciphertext, which mi_codigo_lectura must decrypt.
                            status = hFile.Write(buffer, 0, buffer.Length)
                            cadenatextoleida = System.Text.Encoding.GetEncoding(1252).GetString(buffer)
                        Next i

                        ' Check failure of last read/write operation
                        If status <> HaspStatus.StatusOk Then
                            ' Only the status of the second block's write reaches this check.
                            MsgBox(LLfrase12, MsgBoxStyle.Exclamation, LLfrase0)
                            Return
                        End If
                    End If
                End If
            End If
        End If
        '   ***************     Final procediment     ****************
    End Sub
    ''' <summary>
    ''' Logs into the default feature with vendorCode and scope. It returns the logged-in Hasp or
    ''' Nothing, and callers pass the result straight to the read and write routines.
    ''' </summary>
    Private Function LoginDefault() As Hasp
        Dim feature As HaspFeature = HaspFeature.Default
        Dim hsp As New Hasp(feature)
        Dim status As HaspStatus = hsp.Login(vendorCode, scope)
        ' The decision rests on IsLoggedIn rather than on the status returned by Login.
        If Not hsp.IsLoggedIn() Then
            Return Nothing
        Else
            Return hsp
        End If
    End Function

    ''' <summary>
    ''' Sets llaveok and, when a key is present, returns in respuestaID the id attribute found in
    ''' the GetInfo output. When no key is present, it shows LLfrase6 and leaves respuestaID as it
    ''' was.
    ''' </summary>
    Public Sub recupera_IdHasp_llave(ByRef respuestaID As String, ByRef llaveok As Boolean)
        Dim cadenatextoleida As String
        ' This local hides the module-level IdHasp, so the module field is not changed here.
        Dim IdHasp As String
        Dim loginInfo As String = Nothing
        Dim feature As HaspFeature = HaspFeature.[Default]
        Dim status As HaspStatus
        Dim limit As Integer = 0
        Dim pos As Integer = 0
        Dim buffer(49) As Byte
        Dim generadoralazar As New System.Random
        Dim posren As Integer

        status = Hasp.GetInfo(scope, format, vendorCode, loginInfo)
        If status <> HaspStatus.StatusOk Then
            MsgBox(LLfrase6, MsgBoxStyle.Critical, LLfrase0)
            llaveok = False
            Return
        End If
        llaveok = True
        IdHasp = ""
        cadenatextoleida = loginInfo
        ' InStr ignores case here. Adding 9 skips the 8 characters of "hasp id=" plus the opening
        ' quote, so for text like hasp id="123" the loop collects 123.
        posren = InStr(1, cadenatextoleida, "hasp id=", CompareMethod.Text)
        posren = posren + 9
        ' Copies characters until the closing quote of the id value.
        While Not (Mid(cadenatextoleida, posren, 1) = """")
            IdHasp = IdHasp & Mid(cadenatextoleida, posren, 1)
            posren = posren + 1
        End While
        While Not Mid(cadenatextoleida, posren, 1) = ">"
            posren = posren + 1
        End While
        respuestaID = IdHasp
    End Sub
    ''' <summary>
    ''' Fills LLfrase0 to LLfrase12 from the "Clau" entries through leeretiqueta. Any message shown
    ''' before this runs uses whatever the fields held before.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        LLfrase0 = leeretiqueta("Clau", "frase0")
        LLfrase1 = leeretiqueta("Clau", "frase1")
        LLfrase2 = leeretiqueta("Clau", "frase2")
        LLfrase3 = leeretiqueta("Clau", "frase3")
        LLfrase4 = leeretiqueta("Clau", "frase4")
        LLfrase5 = leeretiqueta("Clau", "frase5")
        LLfrase6 = leeretiqueta("Clau", "frase6")
        LLfrase7 = leeretiqueta("Clau", "frase7")
        LLfrase8 = leeretiqueta("Clau", "frase8")
        LLfrase9 = leeretiqueta("Clau", "frase9")
        LLfrase10 = leeretiqueta("Clau", "frase10")
        LLfrase11 = leeretiqueta("Clau", "frase11")
        LLfrase12 = leeretiqueta("Clau", "frase12")

    End Sub

End Module
