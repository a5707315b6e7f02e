''' <summary>Files dialog (Form_configArchivos): backgrounds and point files.</summary>
Public Class ArchivosTests

    ''' <summary>
    ''' Shared, so one folder per test run; the fresh GUID keeps runs apart, and every fixture of
    ''' this class lands here, including the Replanteo() file other test classes use.
    ''' </summary>
    Private Shared ReadOnly Carpeta As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "nc_archivos_" & Guid.NewGuid().ToString("N"))).FullName

    ''' <summary>A DXF with a LINE, a three-vertex LWPOLYLINE and a TEXT, in that order.</summary>
    Friend Shared Function Dxf() As String
        Dim ruta = Path.Combine(Carpeta, "plano.dxf")
        ' Group code and value on alternate lines: 0 starts an entity, 8 is the layer, 62 the
        ' colour, 10/20 and 11/21 are points, 90 the vertex count, 70 the flags and 1 the text.
        File.WriteAllText(ruta, String.Join(vbCrLf, "0", "SECTION", "2", "ENTITIES",
            "0", "LINE", "8", "L1", "62", "1", "10", "1000", "20", "2000", "11", "1100", "21", "2050",
            "0", "LWPOLYLINE", "8", "L2", "62", "3", "90", "3", "70", "0", "10", "1000", "20", "2050", "10", "1050", "20", "2050", "10", "1100", "20", "2000",
            "0", "TEXT", "8", "L3", "10", "1010", "20", "2040", "1", "12.5",
            "0", "ENDSEC", "0", "EOF") & vbCrLf)
        Return ruta
    End Function

    ''' <summary>A stake-out points file: P1 (1020, 2030) with a code and P2 (1080, 2010), off the DXF's lines.</summary>
    Friend Shared Function Replanteo() As String
        Dim ruta = Path.Combine(Carpeta, "replanteo.asc")
        ' Name, X, Y, a third value and an optional code: P1 carries the code EJE and P2 ends
        ' after its third value, so both row lengths are read.
        File.WriteAllText(ruta, "P1,1020,2030,5.5,EJE" & vbCrLf & "P2,1080,2010,6" & vbCrLf)
        Return ruta
    End Function

    ''' <summary>Loads the DXF of Dxf() and, when given, a stake-out points file through the dialog.</summary>
    Friend Shared Sub Cargar(ByVal f As Form1, Optional ByVal asc As String = Nothing)
        ' Files are chosen while the dialog is open and then Aceptar is pressed; waiting for it to
        ' hide lets callers check what the dialog applied.
        Dim d = Abrir(Of Form_configArchivos)(Sub() f.ToolconfigArchivos.PerformClick())
        ElegirFichero(Sub() d.eligeFondo1.PerformClick(), Dxf())
        If asc IsNot Nothing Then ElegirFichero(Sub() d.eligePuntosReplanteo.PerformClick(), asc)
        EnUI(Sub() d.Button_Aceptar.PerformClick())
        Esperar(Function() Not d.Visible)
    End Sub

    <Fact>
    Public Sub CargaFondoPuntosYCreaFicheroGPS()
        Dim f = Programa.Iniciar(True)
        Dim asc = Replanteo()
        ' nuevo.gps does not exist beforehand; the later wait for File.Exists after Responder(1)
        ' shows the dialog wrote it before Aceptar.
        Dim gps = Path.Combine(Carpeta, "nuevo.gps")
        Dim d = Abrir(Of Form_configArchivos)(Sub() f.ToolconfigArchivos.PerformClick())
        ElegirFichero(Sub() d.eligeFondo1.PerformClick(), Dxf())
        ElegirFichero(Sub() d.eligePuntosReplanteo.PerformClick(), asc)
        ElegirFichero(Sub() d.eligePuntosGPS.PerformClick(), gps)
        Responder(1)
        Esperar(Function() File.Exists(gps))
        EnUI(Sub() d.Button_Aceptar.PerformClick())
        Esperar(Function() Not d.Visible)

        ' VERSION then MODE is the header order that RechazaFicheroGPSConCabeceraErronea reverses
        ' to get its file refused.
        Dim lineas = File.ReadAllLines(gps)
        Assert.StartsWith("# VERSION,", lineas(0))
        Assert.StartsWith("# MODE,", lineas(1))
        Assert.True(EnUI(Function() f.tlp5checkFondo1.Enabled And f.tlp5checkPuntsReplanteo.Enabled And f.tlp5checkPuntsGPS.Enabled), "casillas")
        ' The LINE gives one recta, the LWPOLYLINE's vertices (1000,2050), (1050,2050),
        ' (1100,2000) give two, and the TEXT comes last as texto.
        Assert.Equal(New String() {"recta", "recta", "recta", "texto"}, alist1.Cast(Of regisfondo).Select(Function(r) r.ftipo).ToArray())
        Assert.Equal("12.5", alist1.Cast(Of regisfondo).Last().ftexto)
        Assert.Equal(2, alist3.Count)
        ' (1050,2025) lies on the LINE from (1000,2000) to (1100,2050): its slope is 0.5, so y =
        ' 2000 + 50 * 0.5.
        Assert.True(Pintado(f, 1050, 2025), "linea")
        ' (1075,2025) lies on the polyline's second segment from (1050,2050) to (1100,2000): its
        ' slope is -1, so y = 2050 - 25.
        Assert.True(Pintado(f, 1075, 2025), "polilinea")
        Assert.True(Pintado(f, 1080, 2010), "punto")
    End Sub

    ''' <summary>Cancelling the choice of another GPS points file keeps the one chosen before.</summary>
    <Fact>
    Public Sub CancelarOtroFicheroGPSConservaElElegido()
        Dim f = Programa.Iniciar(True)
        Dim gps = Path.Combine(Carpeta, "conservado.gps")
        Dim d = Abrir(Of Form_configArchivos)(Sub() f.ToolconfigArchivos.PerformClick())
        ElegirFichero(Sub() d.eligePuntosGPS.PerformClick(), gps)
        Responder(1)
        Esperar(Function() File.Exists(gps))
        ' Posted with BeginInvoke so this thread stays free to find and cancel the modal file
        ' chooser while the click is still running.
        d.BeginInvoke(New Action(Sub() d.eligePuntosGPS.PerformClick()))
        Dim dialogo As Form = Nothing
        Esperar(Function()
                    ' The chooser is found by its runtime type name among the visible open forms.
                    dialogo = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                    Return dialogo IsNot Nothing
                End Function)
        EnUI(Sub() dialogo.CancelButton.PerformClick())
        Esperar(Function() Not dialogo.Visible)
        EnUI(Sub() d.Button_Aceptar.PerformClick())
        Esperar(Function() Not d.Visible)
        Assert.Equal(gps, oProyecto.nomASC_puntosGPS)
    End Sub

    <Fact>
    Public Sub RechazaFicheroGPSConCabeceraErronea()
        Dim f = Programa.Iniciar(True)
        Dim gps = Path.Combine(Carpeta, "malo.gps")
        ' MODE comes before VERSION, the reverse of the header order of a newly created file.
        File.WriteAllText(gps, "# MODE, 1" & vbCrLf & "# VERSION,1.0" & vbCrLf & "A1,1000,2000,3" & vbCrLf)
        Dim d = Abrir(Of Form_configArchivos)(Sub() f.ToolconfigArchivos.PerformClick())
        ElegirFichero(Sub() d.eligePuntosGPS.PerformClick(), gps)
        Abrir(Of FormMsgBox)(Sub() d.Button_Aceptar.PerformClick())
        Responder(1)
        Esperar(Function() Not d.Visible)
        ' A refused file leaves the GPS points unloaded, alist4 empty and the side-panel check box
        ' disabled.
        Assert.False(puntosGPScargado)
        Assert.Equal(0, alist4.Count)
        Assert.False(EnUI(Function() f.tlp5checkPuntsGPS.Enabled))
    End Sub

    <Fact>
    Public Sub PolylineSinGrupo70GuardaSuUltimoTramo()
        Programa.Iniciar()
        Dim ruta = Path.Combine(Carpeta, "polilinea.dxf")
        ' The ten strings of one VERTEX on layer L4 at (x, y, 0).
        Dim vertice = Function(x As String, y As String) {"0", "VERTEX", "8", "L4", "10", x, "20", y, "30", "0"}
        ' POLYLINE with 66 = 1 and no group 70, then vertices (0,0), (10,0), (10,10) and SEQEND.
        File.WriteAllText(ruta, String.Join(vbCrLf, {"0", "SECTION", "2", "ENTITIES", "0", "POLYLINE", "8", "L4", "66", "1", "10", "0", "20", "0", "30", "0"}.
            Concat(vertice("0", "0")).Concat(vertice("10", "0")).Concat(vertice("10", "10")).
            Concat({"0", "SEQEND", "0", "ENDSEC", "0", "EOF"})) & vbCrLf)
        Dim lista As New ArrayList, capas(10) As String, n As Integer
        EnUI(Sub() cargar_fondoDXF_matcapas(ruta, lista, n, capas))
        ' Three vertices give two segments, and the last one, (10,0) to (10,10), must be kept; no
        ' closing segment back to (0,0) is expected.
        Assert.Equal({(0.0, 0.0, 10.0, 0.0), (10.0, 0.0, 10.0, 10.0)}, lista.Cast(Of regisfondo).Select(Function(r) (r.fx1, r.fy1, r.fx2, r.fy2)))
    End Sub

    <Fact>
    Public Sub TextoYMtextoGuardanSuTexto()
        Programa.Iniciar()
        Dim ruta = Path.Combine(Carpeta, "textos.dxf")
        File.WriteAllText(ruta, String.Join(vbCrLf, "0", "SECTION", "2", "ENTITIES", "0", "TEXT", "8", "L1", "10", "0", "20", "0", "1", "Muelle 3",
            "0", "MTEXT", "8", "L1", "10", "5", "20", "5", "1", "Zona B", "0", "ENDSEC", "0", "EOF") & vbCrLf)
        Dim lista As New ArrayList, capas(10) As String, n As Integer
        EnUI(Sub() cargar_fondoDXF_matcapas(ruta, lista, n, capas))
        ' TEXT and MTEXT both keep their group 1 string, in file order.
        Assert.Equal({"Muelle 3", "Zona B"}, lista.Cast(Of regisfondo).Select(Function(r) r.ftexto))
    End Sub

End Class
