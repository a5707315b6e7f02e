''' <summary>
''' Shows and edits the connection settings of two GPS receivers. Each receiver is reached either
''' over TCP/IP (address and port) or through a serial port (COM name and baud rate), and each also
''' has a mode choice. On load the form reads localized texts, fills the lists, and copies the
''' current values from oProyecto into the controls. On Accept it writes the controls back to
''' oProyecto and saves them to its configuration file. The LostFocus handlers check addresses and
''' ports as the user leaves each box and store one message per field, and Accept refuses to save
''' while any of those four messages is non-empty.
''' </summary>
Public Class Form_configComunicaciones
    'Varibales del idioma
    Dim txt1Combo, txt2Combo, txt3Combo As String
    ''' <summary>
    ''' frase0 titles the validation message boxes, frase1 is appended to address errors and frase2
    ''' to port errors.
    ''' </summary>
    Dim frase0, frase1, frase2 As String
    '-----------------------------------------------

    Dim mensaje_errorIP1 As String = ""
    Dim mensaje_errorIP2 As String = ""
    Dim mensaje_errorPort1 As String = ""
    Dim mensaje_errorPort2 As String = ""
    Private Sub Form_configComunicaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim txt1 As String = ""
        Dim i As Integer

        ' Copies the current xmin, ymin, escala, increx and increy into their ...ant counterparts
        ' before anything else on the form runs.
        xminant = xmin
        yminant = ymin
        escalaant = escala
        increxant = increx
        increyant = increy

        'Cargamos todos los parámetros de configuración para
        'la visualización de los diferentes mensajes
        rut_cargarIdioma()

        'carga en memoria los diferentes puertos serie que puede haber en el sistema.
        ComboGPS1_PuertoSerie.Items.Clear()
        ComboGPS2_PuertoSerie.Items.Clear()
        ' Offers COM1 to COM30 in both lists; Trim removes the leading space that Str puts before
        ' positive numbers, giving "COM1" rather than "COM 1".
        For i = 1 To 30
            txt1 = "COM" & Trim(Str(i))
            ComboGPS1_PuertoSerie.Items.Add(txt1)
            ComboGPS2_PuertoSerie.Items.Add(txt1)
        Next
        ' Index 0 (COM1) here and index 1 (9600 baud) below are defaults that the stored values
        ' assigned through Text further down then replace.
        ComboGPS1_PuertoSerie.SelectedIndex = 0
        ComboGPS2_PuertoSerie.SelectedIndex = 0

        'Cargamos en memoria las velocidades de los puertos serie
        ComboGPS1_Baudios.Items.Clear()
        ComboGPS2_Baudios.Items.Clear()
        ComboGPS1_Baudios.Items.Add("4800")
        ComboGPS2_Baudios.Items.Add("4800")
        ComboGPS1_Baudios.Items.Add("9600")
        ComboGPS2_Baudios.Items.Add("9600")
        ComboGPS1_Baudios.Items.Add("19200")
        ComboGPS2_Baudios.Items.Add("19200")
        ComboGPS1_Baudios.Items.Add("38400")
        ComboGPS2_Baudios.Items.Add("38400")
        ComboGPS1_Baudios.Items.Add("57600")
        ComboGPS2_Baudios.Items.Add("57600")
        ComboGPS1_Baudios.Items.Add("115200")
        ComboGPS2_Baudios.Items.Add("115200")
        ComboGPS1_Baudios.SelectedIndex = 1
        ComboGPS2_Baudios.SelectedIndex = 1

        ' txt1Combo to txt3Combo are filled only by rut_cargarIdioma, which runs earlier in this
        ' method; adding them before that call would add unset texts.
        comboGPS1Modo.Items.Clear()
        comboGPS1Modo.Items.Add(txt1Combo)
        comboGPS1Modo.Items.Add(txt2Combo)
        comboGPS1Modo.Items.Add(txt3Combo)

        comboGPS2Modo.Items.Clear()
        comboGPS2Modo.Items.Add(txt1Combo)
        comboGPS2Modo.Items.Add(txt2Combo)
        comboGPS2Modo.Items.Add(txt3Combo)


        'Recuperemos los datos de configuración de los dos antenas de GPS.
        txtGPS1_IP.Text = oProyecto.GPS1_IP
        txtGPS1_Puerto.Text = oProyecto.GPS1_PuertoTCP

        ComboGPS1_PuertoSerie.Text = oProyecto.GPS1_PuertoSerie
        ComboGPS1_Baudios.Text = oProyecto.GPS1_Baudios
        comboGPS1Modo.Text = oProyecto.GPS1_modo

        ' A stored type of "0" means TCP/IP and any other value selects serial. Checking a radio
        ' button raises its CheckedChanged handler when the state changes, which enables the
        ' matching controls.
        If oProyecto.GPS1_tipoConexion = "0" Then
            RadioButtonGPS1_Connect_TCPIP.Checked = True
        Else
            RadioButtonGPS1_Connect_Serial.Checked = True
        End If

        txtGPS2_IP.Text = oProyecto.GPS2_IP
        txtGPS2_Puerto.Text = oProyecto.GPS2_PuertoTCP

        ComboGPS2_PuertoSerie.Text = oProyecto.GPS2_PuertoSerie
        ComboGPS2_Baudios.Text = oProyecto.GPS2_Baudios
        comboGPS2Modo.Text = oProyecto.GPS2_modo

        If oProyecto.GPS2_tipoConexion = "0" Then
            RadioButtonGPS2_Connect_TCPIP.Checked = True
        Else
            RadioButtonGPS2_Connect_Serial.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing anything to oProyecto, so edits made on the form are discarded.
    ''' </summary>
    Private Sub Button_Cancelar_Click(sender As Object, e As EventArgs) Handles Button_Cancelar.Click
        Me.Hide()
        Close()
    End Sub

    Private Sub Button_Aceptar_Click(sender As Object, e As EventArgs) Handles Button_Aceptar.Click
        ' Checks the four stored messages in a fixed order and shows only the first non-empty one;
        ' nothing is saved until all of them are empty.
        If mensaje_errorIP1 <> "" Then
            MsgBox(mensaje_errorIP1, MsgBoxStyle.Information, frase0)
            Exit Sub
        End If

        If mensaje_errorIP2 <> "" Then
            MsgBox(mensaje_errorIP2, MsgBoxStyle.Information, frase0)
            Exit Sub
        End If

        If mensaje_errorPort1 <> "" Then
            MsgBox(mensaje_errorPort1, MsgBoxStyle.Information, frase0)
            Exit Sub
        End If

        If mensaje_errorPort2 <> "" Then
            MsgBox(mensaje_errorPort2, MsgBoxStyle.Information, frase0)
            Exit Sub
        End If

        'Guardamos en las variables de configuración
        'los datos introducidos sobre las comunicaciones.
        If RadioButtonGPS1_Connect_TCPIP.Checked = True Then
            ' Uses the same codes Load reads: "0" for TCP/IP, "1" for serial.
            oProyecto.GPS1_tipoConexion = "0"
        Else
            oProyecto.GPS1_tipoConexion = "1"
        End If

        ' Address, port and serial fields are all stored whatever type is selected, so the unused
        ' set keeps the values shown on the form.
        oProyecto.GPS1_IP = txtGPS1_IP.Text
        oProyecto.GPS1_PuertoTCP = txtGPS1_Puerto.Text

        oProyecto.GPS1_PuertoSerie = ComboGPS1_PuertoSerie.Text
        oProyecto.GPS1_Baudios = ComboGPS1_Baudios.Text
        oProyecto.GPS1_modo = comboGPS1Modo.Text

        If RadioButtonGPS2_Connect_TCPIP.Checked = True Then
            oProyecto.GPS2_tipoConexion = "0"
        Else
            oProyecto.GPS2_tipoConexion = "1"
        End If

        oProyecto.GPS2_IP = txtGPS2_IP.Text
        oProyecto.GPS2_PuertoTCP = txtGPS2_Puerto.Text

        oProyecto.GPS2_PuertoSerie = ComboGPS2_PuertoSerie.Text
        oProyecto.GPS2_Baudios = ComboGPS2_Baudios.Text
        oProyecto.GPS2_modo = comboGPS2Modo.Text

        'guardamos los parametros de configuración.
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)

        Me.Hide()
        Close()
    End Sub

    ''' <summary>
    ''' Reads each text from section "cfgComunicaciones" through leeretiqueta. Both GPS panels use
    ''' the same keys, so their labels match.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("cfgComunicaciones", "me")

        txt1Combo = leeretiqueta("cfgComunicaciones", "txt1Combo")
        txt2Combo = leeretiqueta("cfgComunicaciones", "txt2Combo")
        txt3Combo = leeretiqueta("cfgComunicaciones", "txt3Combo")

        labPuerto1.Text = leeretiqueta("cfgComunicaciones", "labPuerto")
        labPuertoSerie1.Text = leeretiqueta("cfgComunicaciones", "labPuertoSerie")
        labBaudios1.Text = leeretiqueta("cfgComunicaciones", "labBaudios")
        labModo1.Text = leeretiqueta("cfgComunicaciones", "labModo")

        labPuerto2.Text = leeretiqueta("cfgComunicaciones", "labPuerto")
        labPuertoSerie2.Text = leeretiqueta("cfgComunicaciones", "labPuertoSerie")
        labBaudios2.Text = leeretiqueta("cfgComunicaciones", "labBaudios")
        labModo2.Text = leeretiqueta("cfgComunicaciones", "labModo")


        Button_Aceptar.Text = leeretiqueta("cfgComunicaciones", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("cfgComunicaciones", "Cancelar")

        frase0 = leeretiqueta("cfgComunicaciones", "frase0")
        frase1 = leeretiqueta("cfgComunicaciones", "frase1")
        frase2 = leeretiqueta("cfgComunicaciones", "frase2")

    End Sub


    Private Sub txtGPS1_IP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGPS1_IP.LostFocus
        ' On failure the box turns pink and keeps a message prefixed with "GPS1 _ " for Accept to
        ' show; a valid address clears both. An empty box fails, since IP_ok rejects text shorter
        ' than 7 characters.
        If IP_ok(txtGPS1_IP.Text) = False Then
            txtGPS1_IP.BackColor = Color.LightPink
            mensaje_errorIP1 = "GPS1 _ " & frase1
            Exit Sub
        End If
        txtGPS1_IP.BackColor = Color.White
        mensaje_errorIP1 = ""
    End Sub

    Private Sub txtGPS2_IP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGPS2_IP.LostFocus
        ' Same check as for GPS1, stored in mensaje_errorIP2 with the "GPS2 _ " prefix.
        If IP_ok(txtGPS2_IP.Text) = False Then
            txtGPS2_IP.BackColor = Color.LightPink
            mensaje_errorIP2 = "GPS2 _ " & frase1
            Exit Sub
        End If
        txtGPS2_IP.BackColor = Color.White
        mensaje_errorIP2 = ""
    End Sub

    Private Sub txtGPS1_Puerto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGPS1_Puerto.LostFocus
        ' Val reads the leading number of the text, so empty or non-numeric text gives 0 and
        ' passes. Accepted values run from 0 to 65000: "8080" passes and "70000" fails.
        If Val(txtGPS1_Puerto.Text) < 0 Or Val(txtGPS1_Puerto.Text) > 65000 Then
            txtGPS1_Puerto.BackColor = Color.LightPink
            mensaje_errorPort1 = "GPS1 _ " & frase2
            Exit Sub
        End If
        txtGPS1_Puerto.BackColor = Color.White
        mensaje_errorPort1 = ""
    End Sub

    Private Sub txtGPS2_Puerto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGPS2_Puerto.LostFocus
        ' Same range check as for GPS1, stored in mensaje_errorPort2.
        If Val(txtGPS2_Puerto.Text) < 0 Or Val(txtGPS2_Puerto.Text) > 65000 Then
            txtGPS2_Puerto.BackColor = Color.LightPink
            mensaje_errorPort2 = "GPS2 _ " & frase2
            Exit Sub
        End If
        txtGPS2_Puerto.BackColor = Color.White
        mensaje_errorPort2 = ""
    End Sub

    Function IP_ok(ByVal strIP As String) As Boolean
        Dim Str As Integer
        Dim j As Integer
        Dim c As Integer = 0
        Dim nch As Integer
        Dim patrones() As String
        ' Primera verificación: la IP debe contener punto 
        ' y/o números
        For nch = 1 To Len(strIP)
            If Asc(Mid(strIP, nch, 1)) = 46 Or _
            (Asc(Mid(strIP, nch, 1)) >= 48 And Asc(Mid(strIP, nch, 1)) _
            <= 57) Then
                IP_ok = True
            Else
                IP_ok = False
                Exit Function
            End If
        Next
        ' Segunda verificación: la longitud debe estar entre
        ' 7 y 15 caracteres
        If Len(strIP) < 7 Or Len(strIP) > 15 Then
            IP_ok = False
            Exit Function
        End If
        ' Tercera verificación: debe haber 3 puntos
        Str = Len(strIP) - Len(Replace(strIP, ".", ""))
        If Str <> 3 Then
            IP_ok = False
            Exit Function
        End If
        ' Si llegamos hasta aquí, contamos los segmentos
        patrones = Split(strIP, ".")
        ' Str is 3 at this point, so j runs 0 to 3 over the four parts from Split.
        For j = 0 To Str
            If Not Trim(patrones(j)) = "" Then
                ' Si el número está vacío no se procesa
                If patrones(j) > -1 And patrones(j) < 256 Then
                    c = c + 1
                End If
            End If
        Next
        If c = 4 Then
            ' Si c = 4 quiere decir que hay cuatro números válidos
            ' o segmentos
            IP_ok = True
        Else
            IP_ok = False
        End If
    End Function

    ''' <summary>
    ''' Enables the address and port boxes for TCP/IP, or the serial port and baud lists otherwise;
    ''' the mode list stays enabled either way. Handling only the TCP/IP button covers both cases
    ''' because its Checked state decides both branches.
    ''' </summary>
    Private Sub RadioButtonGPS1_Connect_TCPIP_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonGPS1_Connect_TCPIP.CheckedChanged
        If RadioButtonGPS1_Connect_TCPIP.Checked = True Then
            Me.txtGPS1_IP.Enabled = True
            Me.txtGPS1_Puerto.Enabled = True
            Me.ComboGPS1_PuertoSerie.Enabled = False
            Me.ComboGPS1_Baudios.Enabled = False
        Else
            Me.txtGPS1_IP.Enabled = False
            Me.txtGPS1_Puerto.Enabled = False
            Me.ComboGPS1_PuertoSerie.Enabled = True
            Me.ComboGPS1_Baudios.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same as the GPS1 handler, applied to the second receiver's controls.
    ''' </summary>
    Private Sub RadioButtonGPS2_Connect_TCPIP_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonGPS2_Connect_TCPIP.CheckedChanged
        If RadioButtonGPS2_Connect_TCPIP.Checked = True Then
            Me.txtGPS2_IP.Enabled = True
            Me.txtGPS2_Puerto.Enabled = True
            Me.ComboGPS2_PuertoSerie.Enabled = False
            Me.ComboGPS2_Baudios.Enabled = False
        Else
            Me.txtGPS2_IP.Enabled = False
            Me.txtGPS2_Puerto.Enabled = False
            Me.ComboGPS2_PuertoSerie.Enabled = True
            Me.ComboGPS2_Baudios.Enabled = True
        End If
    End Sub


End Class
