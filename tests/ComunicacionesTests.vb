Imports System.Reflection

''' <summary>Communication settings (Form_configComunicaciones).</summary>
Public Class ComunicacionesTests

    ''' <summary>
    ''' Reads one key of the Config section of BlocsCFG.ini in the test folder, passing an empty
    ''' default.
    ''' </summary>
    Private Shared Function Ini(ByVal clave As String) As String
        Return New CIniArray().IniGet(Path.Combine(Carpeta, "BlocsCFG.ini"), "Config", clave, "")
    End Function

    <Fact>
    Public Sub AceptarGuardaLosEnlacesYCancelarNo()
        Dim f = Iniciar(True)
        Dim d = Abrir(Of Form_configComunicaciones)(Sub() f.ToolconfigComunicaciones.PerformClick())
        ' All edits and Aceptar run in one UI-thread call, so the dialog saves exactly these
        ' values.
        EnUI(Sub()
                 d.RadioButtonGPS1_Connect_Serial.Checked = True
                 d.ComboGPS1_PuertoSerie.Text = "COM3"
                 d.ComboGPS1_Baudios.Text = "19200"
                 d.comboGPS1Modo.SelectedIndex = 2
                 d.txtGPS2_IP.Text = "127.0.0.1"
                 d.txtGPS2_Puerto.Text = "5017"
                 d.Button_Aceptar.PerformClick()
             End Sub)
        ' GPS1 on serial stores type 1 and GPS2, left on TCP/IP, stores 0; mode index 2 is stored
        ' as the txt3Combo label text, not as the number.
        Assert.Equal({"1", "COM3", "19200", CStr(leeretiqueta("cfgComunicaciones", "txt3Combo")), "0", "127.0.0.1", "5017"},
                     {"tipoConexion_GPS1", "PortSerie_GPS1", "Baudios_GPS1", "Modo_GPS1", "tipoConexion_GPS2", "IP_GPS2", "Port_GPS2"}.Select(Function(k) Ini(k)))
        Assert.Equal("RTK fijo", oProyecto.GPS1_modo)

        d = Abrir(Of Form_configComunicaciones)(Sub() f.ToolconfigComunicaciones.PerformClick())
        ' Reopening shows the stored choice: serial selected, port COM3, and the IP box disabled
        ' because the link is serial.
        Assert.Equal((True, "COM3", False), EnUI(Function() (d.RadioButtonGPS1_Connect_Serial.Checked, d.ComboGPS1_PuertoSerie.Text, d.txtGPS1_IP.Enabled)))
        EnUI(Sub()
                 d.ComboGPS1_Baudios.Text = "4800"
                 d.Button_Cancelar.PerformClick()
             End Sub)
        ' Cancelar drops the 4800 edit both in the file and in oProyecto.
        Assert.Equal("19200", Ini("Baudios_GPS1"))
        Assert.Equal("19200", oProyecto.GPS1_Baudios)
    End Sub

    ''' <summary>An address that is no IPv4 address, found when its box loses focus, stops Aceptar.</summary>
    <Fact>
    Public Sub UnaIPNoValidaNoSeGuarda()
        Dim f = Iniciar(True)
        Dim antes = Ini("IP_GPS1")
        Dim d = Abrir(Of Form_configComunicaciones)(Sub() f.ToolconfigComunicaciones.PerformClick())
        EnUI(Sub()
                 d.RadioButtonGPS1_Connect_TCPIP.Checked = True
                 d.txtGPS1_IP.Text = "10.0.300.1"
                 ' OnLostFocus is protected on Control, so reflection raises it to run the address
                 ' check without real focus; 300 is above the 255 an IPv4 octet allows.
                 GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d.txtGPS1_IP, {EventArgs.Empty})
             End Sub)
        ' Posted with BeginInvoke so this thread can read and close the message box while Aceptar
        ' waits on it.
        d.BeginInvoke(New Action(Sub() d.Button_Aceptar.PerformClick()))
        Assert.Equal("GPS1 _ " & CStr(leeretiqueta("cfgComunicaciones", "frase1")), CerrarMsgBox())
        Assert.True(EnUI(Function() d.Visible))
        Assert.Equal(antes, Ini("IP_GPS1"))
        EnUI(Sub() d.Button_Cancelar.PerformClick())
    End Sub

End Class
