''' <summary>
''' Records a session log as comma-separated text lines appended to a file the user picks.
''' Grabar_Log toggles recording. On start it asks for a .log file name, queues a header of SOH,
''' version, GPS offsets, dimensions, block, geodesy and file-name records as cLogElement items,
''' then flushes them through SaveLog. On stop it only clears oProyecto.grabar and resets the
''' toolbar. Llista and Filename are the state these calls share. AddLogElement and SaveLog are
''' public, so elements can be queued and flushed at any time, but SaveLog writes only while
''' oProyecto.grabar is True.
''' </summary>
Public Class cLog

    Public Status As Boolean
    ''' <summary>
    ''' Target path for every write. It is empty after construction and is set by Grabar_Log from
    ''' the save dialog, so SaveLog and SaveLogHeader need Grabar_Log to have run first.
    ''' </summary>
    Public Filename As String
    ''' <summary>
    ''' Queue of cLogElement items in insertion order, indexed from 1 as a VB Collection; SaveLog
    ''' empties it as it writes.
    ''' </summary>
    Public Llista As New Collection
    ''' <summary>
    ''' Localized texts filled by rut_cargarIdioma. frase1 and frase2 label the dialog filters,
    ''' frase3 and frase0 go to the overwrite prompt, and frase4 and frase5 become the menu text
    ''' when recording starts and stops.
    ''' </summary>
    Dim frase0, frase1, frase2, frase3, frase4, frase5 As String
    Public Sub AddLogElement(ByVal oElemento As cLogElement)
        Llista.Add(oElemento)
    End Sub
    ''' <summary>
    ''' Appends SOH and a fixed VERSION,1.0 line straight to Filename, bypassing Llista and ignoring
    ''' oProyecto.grabar. FreeFile supplies a file number not already in use.
    ''' </summary>
    Public Sub SaveLogHeader()
        Dim nm As Integer, Verzio As String
        Verzio = "1.0"
        nm = FreeFile()
        FileOpen(nm, Filename, OpenMode.Append)
        PrintLine(nm, "SOH")
        PrintLine(nm, "VERSION," & Verzio)
        FileClose(nm)
    End Sub
    Public Sub SaveLog()
        ' A failing FileOpen or Print does not raise here; execution simply continues with the
        ' next line, so the caller gets no error.
        On Error Resume Next
        ' Writes nothing while recording is off; queued elements stay in Llista until a later call
        ' with grabar True.
        If oProyecto.grabar = False Then Exit Sub
        Err.Clear()
        Dim nm As Integer = FreeFile()
        FileOpen(nm, Filename, OpenMode.Append)
        Dim i As Integer
        Dim nr As Integer = Llista.Count
        ' The file was already opened in Append mode, which creates it if absent, so an empty
        ' queue just closes it.
        If nr = 0 Then
            FileClose(nm)
            Exit Sub
        End If
        ' Always reads and removes item 1, so the loop drains the queue front to back. nr is fixed
        ' before the loop, so each pass consumes exactly one element. Each line is Tipus, a comma,
        ' then Cadena, e.g. DXF1,plano.dxf.
        For i = 1 To nr
            Print(nm, Llista(1).Tipus + "," + Llista(1).Cadena + vbNewLine)
            Llista.Remove(1)
        Next
        FileClose(nm)
        If Err.Number <> 0 Then
            Exit Sub
        End If
    End Sub
    Public Sub New()
        Filename = ""
        Status = False
    End Sub
    ''' <summary>
    ''' Toggles recording: when oProyecto.grabar is False it starts a new log, otherwise it stops
    ''' recording.
    ''' </summary>
    Public Sub Grabar_Log()
        ' Texts are loaded first so the dialog filter and prompt use the current language.
        rut_cargarIdioma()
        If oProyecto.grabar = False Then
            oProyecto.nomfichLOG = ""
            Form1.dialogoguardaLog.CheckFileExists = False
            Form1.dialogoguardaLog.AddExtension = True
            Form1.dialogoguardaLog.FileName = ""
            Form1.dialogoguardaLog.InitialDirectory = oProyecto.ruta_ficherosLOG
            Form1.dialogoguardaLog.Filter = frase1 & "(.log)|*.log|" & frase2 & "(*.*)|*.*"
            If Form1.dialogoguardaLog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                oProyecto.nomfichLOG = Form1.dialogoguardaLog.FileName
                Dim ext As String = System.IO.Path.GetExtension(oProyecto.nomfichLOG)
                ' The extension check ignores case: run.LOG is kept as is, while run.txt becomes
                ' run.txt.log.
                If UCase(ext) <> ".LOG" Then
                    oProyecto.nomfichLOG = oProyecto.nomfichLOG & ".log"
                End If
                Filename = oProyecto.nomfichLOG
                Dim ficheroexiste As Boolean = System.IO.File.Exists(Filename)
                ' For an existing file, a prompt result of 7 deletes it so the log starts empty
                ' and 8 leaves without starting. Any other result keeps the file, so new lines go
                ' after its content.
                If ficheroexiste Then
                    Dim devuelve As Integer
                    mensaje(frase3, "ASC", frase0, devuelve)
                    If devuelve = 7 Then
                        My.Computer.FileSystem.DeleteFile(Filename)
                    End If
                    If devuelve = 8 Then Exit Sub
                End If
                ' grabar must be True before the header is flushed, because SaveLog returns at
                ' once while it is False.
                oProyecto.grabar = True
                Form1.ToolStripGuardarFicheroLOG.Text = frase4
                Form1.ToolGrabacion.Visible = True
                Dim oLogElement As cLogElement
                oLogElement = New cLogElement
                ' The header is queued in a fixed order from SOH to EOH and written in one flush
                ' at the end; SOH and EOH carry no Cadena.
                oLogElement.Tipus = "SOH"
                AddLogElement(oLogElement) ''' sólo 1 vez
                oLogElement = New cLogElement
                oLogElement.Tipus = "VERSION"
                oLogElement.Cadena = oProyecto.PGMversion
                AddLogElement(oLogElement) ''' sólo 1 vez
                Dim aaa, bbb, ccc, ddd, eee, fff, ggg, hhh, iii, jjj, kkk, lll, mmm As String
                ' Each distance is formatted to three decimals, so 1.5 gives 1.500 with the
                ' current culture's separator, then passed through rutpunto before joining. The
                ' third field of each OFF_ record is the literal 0.000.
                aaa = Format(oProyecto.grua_distlateralGPS1, "0.000")
                bbb = Format(oProyecto.grua_distfrontalGPS1, "0.000")
                rutpunto(aaa)
                rutpunto(bbb)
                oLogElement = New cLogElement
                oLogElement.Tipus = "OFF_GPS1"
                oLogElement.Cadena = aaa & "," & bbb & "," & "0.000"
                AddLogElement(oLogElement) ''' sólo 1 vez
                aaa = Format(oProyecto.grua_distlateralGPS2, "0.000")
                bbb = Format(oProyecto.grua_distfrontalGPS2, "0.000")
                rutpunto(aaa)
                rutpunto(bbb)
                oLogElement = New cLogElement
                oLogElement.Tipus = "OFF_GPS2"
                oLogElement.Cadena = aaa & "," & bbb & "," & "0.000"
                AddLogElement(oLogElement) ''' sólo 1 vez
                aaa = Format(oProyecto.grua_distlateralTracking, "0.000")
                bbb = Format(oProyecto.grua_distfrontalTracking, "0.000")
                rutpunto(aaa)
                rutpunto(bbb)
                oLogElement = New cLogElement
                oLogElement.Tipus = "OFF_TRACKING"
                oLogElement.Cadena = aaa & "," & bbb & "," & "0.000"
                AddLogElement(oLogElement) ''' sólo 1 vez
                aaa = Format(oProyecto.grua_anchura, "0.000")
                bbb = Format(oProyecto.grua_longitud, "0.000")
                rutpunto(aaa)
                rutpunto(bbb)
                oLogElement = New cLogElement
                oLogElement.Tipus = "DIM_GRUA"
                oLogElement.Cadena = aaa & "," & bbb
                AddLogElement(oLogElement) ''' sólo 1 vez
                aaa = Format(oProyecto.grua_Xcentro, "0.000")
                bbb = Format(oProyecto.grua_Ycentro, "0.000")
                rutpunto(aaa)
                rutpunto(bbb)
                ccc = Format(oProyecto.grua_Xpunto1, "0.000")
                ddd = Format(oProyecto.grua_Ypunto1, "0.000")
                rutpunto(ccc)
                rutpunto(ddd)
                eee = Format(oProyecto.grua_Xpunto2, "0.000")
                fff = Format(oProyecto.grua_Ypunto2, "0.000")
                rutpunto(eee)
                rutpunto(fff)
                ggg = Format(oProyecto.grua_Xpunto3, "0.000")
                hhh = Format(oProyecto.grua_Ypunto3, "0.000")
                rutpunto(ggg)
                rutpunto(hhh)
                oLogElement = New cLogElement
                oLogElement.Tipus = "CENT_GRUA"
                ' Eight fields: the centre X,Y followed by three X,Y point pairs.
                oLogElement.Cadena = aaa & "," & bbb & "," & ccc & "," & ddd & "," & eee & "," & fff & "," & ggg & "," & hhh
                AddLogElement(oLogElement) ''' sólo 1 vez
                aaa = Format(oProyecto.grua_seguridad, "0.000")
                rutpunto(aaa)
                oLogElement = New cLogElement
                oLogElement.Tipus = "DIST_SEGUR"
                oLogElement.Cadena = aaa
                AddLogElement(oLogElement)
                aaa = Format(oProyecto.puntosGPS_blocklargo, "0.000")
                bbb = Format(oProyecto.puntosGPS_blockancho, "0.000")
                rutpunto(aaa)
                rutpunto(bbb)
                ' Presentation is written as a whole number; the orientation field is 0 for type 1
                ' and the formatted angle for type 2.
                ccc = Format(oProyecto.puntosGPS_blockPresentacion, "0")
                If oProyecto.puntosGPS_blockTipoOienta = 1 Then ddd = "0"
                If oProyecto.puntosGPS_blockTipoOienta = 2 Then
                    ddd = Format(oProyecto.puntosGPS_blockOientagrados, "0.000")
                    rutpunto(ddd)
                End If
                oLogElement = New cLogElement
                oLogElement.Tipus = "BLOCK"
                oLogElement.Cadena = aaa & "," & bbb & "," & ccc & "," & ddd
                AddLogElement(oLogElement) ''' sólo 1 vez
                eee = oProyecto.geo_txtPais : fff = oProyecto.geo_txtProyeccion : mmm = oProyecto.geo_txtDatum
                oLogElement = New cLogElement
                oLogElement.Tipus = "GEODESIA"
                oLogElement.Cadena = eee & "," & fff & "," & mmm
                AddLogElement(oLogElement)
                ' GEOIDE holds EGM96 for geo_Geoide 1 and EGM08 for 2. With geo_Geoide 0 it holds
                ' either ninguno or the formatted constant, depending on geo_checkConstante.
                If oProyecto.geo_Geoide = 1 Then aaa = "EGM96"
                If oProyecto.geo_Geoide = 2 Then aaa = "EGM08"
                If oProyecto.geo_Geoide = 0 And oProyecto.geo_checkConstante = 0 Then aaa = "ninguno"
                If oProyecto.geo_Geoide = 0 And oProyecto.geo_checkConstante = 1 Then
                    aaa = Format(oProyecto.geo_Constante, "0.000")
                    rutpunto(aaa)
                End If
                oLogElement = New cLogElement
                oLogElement.Tipus = "GEOIDE"
                oLogElement.Cadena = aaa
                AddLogElement(oLogElement) ''' sólo 1 vez
                aaa = oProyecto.nomDXF_1
                oLogElement = New cLogElement
                oLogElement.Tipus = "DXF1"
                oLogElement.Cadena = aaa
                AddLogElement(oLogElement)
                aaa = oProyecto.nomDXF_2
                oLogElement = New cLogElement
                oLogElement.Tipus = "DXF2"
                oLogElement.Cadena = aaa
                AddLogElement(oLogElement)
                aaa = oProyecto.nomASC_puntosGPS
                oLogElement = New cLogElement
                oLogElement.Tipus = "GPSdata"
                oLogElement.Cadena = aaa
                AddLogElement(oLogElement)
                oLogElement = New cLogElement
                oLogElement.Tipus = "EOH"
                AddLogElement(oLogElement)
                ' Writes everything queued in Llista, header included, and leaves it empty.
                SaveLog()   ''' sólo 1 vez
            End If
        Else
            ' Stopping only clears the flag and updates the toolbar; Filename keeps its value and
            ' no closing record is written here.
            oProyecto.grabar = False
            Form1.ToolStripGuardarFicheroLOG.Text = frase5
            Form1.ToolGrabacion.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Reads the six texts from the log section through leeretiqueta. It runs on every Grabar_Log
    ''' call, so a language change shows on the next toggle.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        frase0 = leeretiqueta("log", "frase0")
        frase1 = leeretiqueta("log", "frase1")
        frase2 = leeretiqueta("log", "frase2")
        frase3 = leeretiqueta("log", "frase3")
        frase4 = leeretiqueta("log", "frase4")
        frase5 = leeretiqueta("log", "frase5")

    End Sub
End Class

''' <summary>
''' One log line: Tipus is written as the first comma field, and Cadena, which may itself hold
''' commas, follows it.
''' </summary>
Public Class cLogElement
    Public Tipus As String
    Public Cadena As String
End Class
