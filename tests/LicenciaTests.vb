''' <summary>
''' The licence key is not here: the program runs in DEMO, shows no licence data and extends none.
''' </summary>
Public Class LicenciaTests

    ''' <summary>
    ''' The section is passed in because these tests read captions from Form1, Clau and
    ''' Amplia_licencias.
    ''' </summary>
    Private Shared Function Texto(ByVal seccion As String, ByVal clave As String) As String
        Return CStr(leeretiqueta(seccion, clave))
    End Function

    <Fact>
    Public Sub SinLlaveArrancaEnDemoYSoloConectaSimulando()
        Dim f = Iniciar(True)
        Assert.EndsWith(" [DEMO]", EnUI(Function() f.Text))
        ' Clearing the title makes the next check prove that the connect attempt writes " [DEMO]"
        ' again, rather than passing on the old title.
        EnUI(Sub() f.Text = "")
        ' The click is posted so this thread can close the message, which is frase36 and frase37
        ' joined by CRLF.
        f.BeginInvoke(New Action(Sub() f.Toolconectar.PerformClick()))
        Assert.Equal(Texto("Form1", "frase36") & vbCrLf & Texto("Form1", "frase37"), CerrarMsgBox())
        Assert.EndsWith(" [DEMO]", EnUI(Function() f.Text))
        ' After the message neither the timer nor the GPS1 label is active, so the plain connect
        ' starts no reading without the key.
        Assert.False(EnUI(Function() f.Timer1.Enabled OrElse f.ToolStripLabel_GPS1.Visible))
    End Sub

    <Fact>
    Public Sub InformacionSinLlaveYReleer()
        Dim f = Iniciar()
        Dim lic = Abrir(Of Form_Licencias)(Sub() f.InformaciónLicenciasToolStripMenuItem.PerformClick())
        Try
            ' A second pass after Releer checks that reading again gives the same empty data as
            ' the first time.
            For vez = 1 To 2
                Assert.Equal("", EnUI(Function() lic.txtNdongle.Text))
                For Each caja In {lic.txtFechaCrane, lic.txtFechaBoat, lic.txtFechaCase}
                    ' With no key, each date box shows only this placeholder text.
                    Assert.Equal("   ver.0000", EnUI(Function() caja.Text))
                Next
                EnUI(Sub() lic.Button_Releer.PerformClick())
            Next
        Finally
            EnUI(Sub() lic.Button_Aceptar.PerformClick())
        End Try
    End Sub

    ''' <summary>Opens Ampliar licencias from the licence information, as a user does.</summary>
    Private Shared Sub AbrirAmpliacion(ByVal accion As Action(Of Form_ampliaciónLicencias))
        Dim f = Iniciar()
        Dim lic = Abrir(Of Form_Licencias)(Sub() f.InformaciónLicenciasToolStripMenuItem.PerformClick())
        Dim amp = Abrir(Of Form_ampliaciónLicencias)(Sub() lic.Button_Ampliar.PerformClick())
        Try
            ' The Finally closes the extension dialog, waits for the licence dialog to be visible
            ' again and then closes it, so a failing action still leaves no dialog open.
            accion(amp)
        Finally
            EnUI(Sub() amp.Button_Salir.PerformClick())
            Esperar(Function() lic.Visible)
            EnUI(Sub() lic.Button_Aceptar.PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub GenerarIDSinLlaveLoDiceYNoRellenaNada()
        AbrirAmpliacion(Sub(amp)
                            ' The click is posted so the "no key" message (Clau frase6) can be
                            ' closed here; afterwards the eight ID boxes must still be empty.
                            amp.BeginInvoke(New Action(Sub() amp.Button_GenerarID.PerformClick()))
                            Assert.Equal(Texto("Clau", "frase6"), CerrarMsgBox())
                            Assert.Equal("", EnUI(Function() String.Concat(amp.Textid1.Text, amp.Textid2.Text, amp.Textid3.Text, amp.Textid4.Text,
                                                                            amp.Textid5.Text, amp.Textid6.Text, amp.Textid7.Text, amp.Textid8.Text)))
                        End Sub)
    End Sub

    <Fact>
    Public Sub GenerarEscribeElFicheroDePeticion()
        Dim fichero = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".id")
        Try
            AbrirAmpliacion(Sub(amp)
                                ElegirFichero(Sub() amp.eligeFichID.PerformClick(), fichero)
                                ' The test waits until the chosen path reaches nomfichID, since
                                ' Generar writes to the name shown there.
                                Esperar(Function() amp.nomfichID.Text = fichero)
                                amp.BeginInvoke(New Action(Sub() amp.Button_GenerarFichero.PerformClick()))
                                ' The message is frase5, then the full path, then frase6.
                                Assert.Equal(Texto("Amplia_licencias", "frase5") & fichero & Texto("Amplia_licencias", "frase6"), CerrarMsgBox())
                                ' The file is expected to hold two lines, each made of four ID
                                ' boxes joined by hyphens.
                                Dim esperado = EnUI(Function() {String.Join("-", amp.Textid1.Text, amp.Textid2.Text, amp.Textid3.Text, amp.Textid4.Text),
                                                                String.Join("-", amp.Textid5.Text, amp.Textid6.Text, amp.Textid7.Text, amp.Textid8.Text)})
                                Assert.Equal(esperado, File.ReadAllLines(fichero))
                            End Sub)
        Finally
            File.Delete(fichero)
        End Try
    End Sub

    <Fact>
    Public Sub FicheroCLVRellenaLasCajasYAmpliarSinLlaveNoAmplia()
        Dim fichero = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".clv")
        ' Each line has four hyphen-separated parts, which fill the eight CLV boxes in order.
        File.WriteAllLines(fichero, {"xxxxxxx-yyyyyyy-zzzzzzz-wwwwww1", "xyxyxyxy-yzyzyzyz-zxzxzxzx-wxwxwxw2"})
        Try
            AbrirAmpliacion(Sub(amp)
                                ElegirFichero(Sub() amp.eligeFichCLV.PerformClick(), fichero)
                                ' The eighth box is the last one filled, so its text shows that
                                ' the whole file has been read.
                                Esperar(Function() amp.TextCLV8.Text <> "")
                                Assert.Equal("xxxxxxx yyyyyyy zzzzzzz wwwwww1 xyxyxyxy yzyzyzyz zxzxzxzx wxwxwxw2",
                                             EnUI(Function() String.Join(" ", amp.TextCLV1.Text, amp.TextCLV2.Text, amp.TextCLV3.Text, amp.TextCLV4.Text,
                                                                         amp.TextCLV5.Text, amp.TextCLV6.Text, amp.TextCLV7.Text, amp.TextCLV8.Text)))
                                amp.BeginInvoke(New Action(Sub() amp.Button_Ampliar.PerformClick()))
                                ' Ampliar without a key gives two messages in turn: Clau frase6,
                                ' then Amplia_licencias frase7.
                                Assert.Equal(Texto("Clau", "frase6"), CerrarMsgBox())
                                Assert.Equal(Texto("Amplia_licencias", "frase7"), CerrarMsgBox())
                            End Sub)
        Finally
            File.Delete(fichero)
        End Try
    End Sub

End Class
