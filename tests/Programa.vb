Imports System.Threading
Imports System.Reflection

''' <summary>
''' Runs the program as it starts itself: My.MyApplication makes the main form, on one UI thread
''' that runs a message loop for the whole test run. Tests act on that thread through EnUI, and
''' open modal dialogs with Abrir, which returns once the dialog shows.
''' </summary>
Public Module Programa

    Private hiloUI As Thread
    Private ancla As Control
    Private originales As New Dictionary(Of String, Byte())
    Private principal As Form

    ''' <summary>The folder of the program and its data files.</summary>
    Public ReadOnly Property Carpeta As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        End Get
    End Property

    ''' <summary>
    ''' The main form, started as the program starts it. With nuevo, the shipped data files are
    ''' put back and a fresh main form is made; preparar, if given, runs after that and before the
    ''' program starts, so the fresh main form reads the data files as preparar leaves them.
    ''' </summary>
    Public Function Iniciar(Optional ByVal nuevo As Boolean = False, Optional ByVal preparar As Action = Nothing) As Form1
        If hiloUI Is Nothing Then
            ' Mono's file dialogs start in the desktop folder and refuse any name while it is missing.
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop, Environment.SpecialFolderOption.DoNotVerify))
            For Each f In New String() {"BlocsCFG.ini", "Forms_Informes.ini", "Idiomas/ES.ini"}
                originales(f) = File.ReadAllBytes(Path.Combine(Carpeta, f))
            Next
            ' Leaves them shipped for the next run too.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(s, e)
                                                                 Finalizar(True)
                                                                 Restaurar()
                                                             End Sub
            Dim listo As New ManualResetEvent(False)
            hiloUI = New Thread(Sub()
                                    ancla = New Control
                                    ancla.CreateControl()
                                    Dim h = ancla.Handle
                                    listo.Set()
                                    Application.Run()
                                End Sub)
            hiloUI.IsBackground = True
            hiloUI.SetApartmentState(ApartmentState.STA)
            hiloUI.Start()
            listo.WaitOne()
        End If
        If nuevo OrElse principal Is Nothing OrElse principal.IsDisposed Then
            CerrarDialogos()
            Finalizar()
            EnUI(Sub()
                     If principal IsNot Nothing AndAlso Not principal.IsDisposed Then
                         CType(principal, Form1).Timer1.Enabled = False
                         principal.Close()
                     End If
                 End Sub)
            Restaurar()
            If preparar IsNot Nothing Then preparar()
            EnUI(Sub()
                     EstadoInicial()
                     Dim app As New Global.Neptune_Crane.My.MyApplication
                     app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
                     principal = app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(app)
                     principal.Show()
                 End Sub)
            Esperar(Function() principal.Visible)
        End If
        Return principal
    End Function

    ''' <summary>
    ''' Finalizes the dialogs that earlier tests left behind while the form that owns them is still
    ''' open: under Mono a dialog that is disposed or finalized lays out its owner, which fails once
    ''' the owner is gone. At the end of the run, finalizar also disposes the hidden dialogs that
    ''' the program keeps as default instances.
    ''' </summary>
    Private Sub Finalizar(Optional ByVal alFinal As Boolean = False)
        If alFinal Then
            EnUI(Sub()
                     Dim formularios = Global.Neptune_Crane.My.MyProject.Forms
                     For Each campo In formularios.GetType().GetFields()
                         Dim x = TryCast(campo.GetValue(formularios), Form)
                         If x IsNot Nothing AndAlso x IsNot principal AndAlso Not x.Visible Then x.Dispose()
                     Next
                 End Sub)
        End If
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>Puts back the shipped settings, language and report-format files.</summary>
    Public Sub Restaurar()
        For Each par In originales
            File.WriteAllBytes(Path.Combine(Carpeta, par.Key), par.Value)
        Next
        For Each f In New String() {"Geoides/Geodesica2.tab", "Geoides/Elipsoide2.tab"}
            If File.Exists(Path.Combine(Carpeta, f)) Then File.Delete(Path.Combine(Carpeta, f))
        Next
    End Sub

    Public Sub EnUI(ByVal accion As Action)
        ancla.Invoke(accion)
    End Sub

    Public Function EnUI(Of T)(ByVal funcion As Func(Of T)) As T
        Return ancla.Invoke(funcion)
    End Function

    ''' <summary>
    ''' Starts accion on the UI thread without waiting for it, as a click that opens a modal dialog,
    ''' and returns the first open form of type T once it shows. A dialog of that type still closing
    ''' is waited for first, since the program shows some dialogs again as the same instance.
    ''' </summary>
    Public Function Abrir(Of T As Form)(ByVal accion As Action, Optional ByVal segundos As Integer = 20) As T
        Esperar(Function() Not Application.OpenForms.OfType(Of T)().Any(Function(f) f.Visible), segundos)
        ancla.BeginInvoke(accion)
        Dim dialogo As T = Nothing
        Esperar(Function()
                    dialogo = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                    Return dialogo IsNot Nothing
                End Function, segundos)
        Return dialogo
    End Function

    ''' <summary>Waits, letting the UI thread run, until condicion holds there.</summary>
    Public Sub Esperar(ByVal condicion As Func(Of Boolean), Optional ByVal segundos As Integer = 20)
        Dim limite = DateTime.Now.AddSeconds(segundos)
        Do
            If EnUI(condicion) Then Exit Sub
            If DateTime.Now > limite Then Throw New TimeoutException("la condición no se cumplió a tiempo")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Starts accion on the UI thread without waiting, as a click that opens a file dialog, then
    ''' answers that dialog: writes ruta as the file name and presses its Open/Save button.
    ''' </summary>
    Public Sub ElegirFichero(ByVal accion As Action, ByVal ruta As String)
        ancla.BeginInvoke(accion)
        Dim d As Form = Nothing
        Esperar(Function()
                    d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                    Return d IsNot Nothing
                End Function)
        ' The dialog may still be filling itself in when it shows, so the name is written again
        ' until the button closes it. The button is pressed without waiting, and not again while a
        ' press is still running or the dialog may still be closing after one, so that a message the
        ' dialog shows and no one answers ends in a timeout rather than a hang.
        Dim pulsando = False, pulsado = DateTime.MinValue
        Esperar(Function()
                    If Not d.Visible Then Return True
                    If pulsando OrElse DateTime.Now < pulsado.AddSeconds(1) Then Return False
                    pulsando = True
                    d.BeginInvoke(New Action(Sub()
                                                 Dim nombre = d.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First()
                                                 nombre.Text = ruta
                                                 d.Controls.OfType(Of Button)().First(Function(b) b.Visible AndAlso b.Top = nombre.Top).PerformClick()
                                                 pulsado = DateTime.Now
                                                 pulsando = False
                                             End Sub))
                    Return False
                End Function)
    End Sub

    ''' <summary>
    ''' Presses button number n (1..3) of the program's own message box once it shows, and returns
    ''' the message.
    ''' </summary>
    Public Function Responder(Optional ByVal n As Integer = 1) As String
        Dim m As FormMsgBox = Nothing
        Esperar(Function()
                    m = Application.OpenForms.OfType(Of FormMsgBox)().FirstOrDefault(Function(x) x.Visible)
                    Return m IsNot Nothing
                End Function)
        Return EnUI(Function()
                        CType(m.Controls.Find("boton" & n, True)(0), Button).PerformClick()
                        Return m.frase
                    End Function)
    End Function

    ''' <summary>
    ''' Whether anything other than the background is drawn on the plan within lado pixels of the
    ''' world point (x, y).
    ''' </summary>
    Public Function Pintado(ByVal f As Form1, ByVal x As Double, ByVal y As Double, Optional ByVal lado As Integer = 1) As Boolean
        Return EnUI(Function()
                        Dim px, py As Double
                        conversion_coordenadas(x, y, px, py)
                        Dim bmp = CType(f.ventaplan.Image, Bitmap)
                        Dim fondo = f.ventaplan.BackColor.ToArgb()
                        For i = Math.Max(0, CInt(px) - lado) To Math.Min(bmp.Width - 1, CInt(px) + lado)
                            For j = Math.Max(0, CInt(py) - lado) To Math.Min(bmp.Height - 1, CInt(py) + lado)
                                Dim c = bmp.GetPixel(i, j)
                                If c.A <> 0 And c.ToArgb() <> fondo Then Return True
                            Next
                        Next
                        Return False
                    End Function)
    End Function

    ''' <summary>Runs xdotool on the test display with the given arguments and waits for it.</summary>
    Public Sub Xdotool(ByVal argumentos As String)
        Using p = System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo("xdotool", argumentos) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub

    ''' <summary>
    ''' The screen point of pixel (px, py) of control c. When that point is off the screen, the form
    ''' is first moved so that it lies in the middle of the screen.
    ''' </summary>
    Public Function EnPantalla(ByVal c As Control, ByVal px As Integer, ByVal py As Integer) As Point
        Return EnUI(Function()
                        Dim pantalla = Screen.PrimaryScreen.Bounds
                        Dim p = c.PointToScreen(New Point(px, py))
                        pantalla.Inflate(-20, -20)
                        If Not pantalla.Contains(p) Then
                            Dim f = c.FindForm()
                            f.WindowState = FormWindowState.Normal
                            f.Location = New Point(f.Left + pantalla.Left + pantalla.Width \ 2 - p.X, f.Top + pantalla.Top + pantalla.Height \ 2 - p.Y)
                            Application.DoEvents()
                            p = c.PointToScreen(New Point(px, py))
                        End If
                        Return p
                    End Function)
    End Function

    ''' <summary>
    ''' The drawing state a fresh run starts with: nothing loaded, no view, no tool, no rotation, and
    ''' nothing drawn until the new form's Load allows it.
    ''' </summary>
    Private Sub EstadoInicial()
        PuedeDibujaFondo = False
        fondo1cargado = False : fondo2cargado = False : puntosGPScargado = False : puntosReplanteocargado = False
        alist1.Clear() : alist2.Clear() : alist3.Clear() : alist4.Clear()
        xmin = 0 : xmax = 0 : ymin = 0 : ymax = 0 : escala = 0 : zoom = 0 : accion = 0 : accionmom = 0
        coordenadaX_UTM = 0 : coordenadaY_UTM = 0
        angulogiroRad = 0 : incrementgiro = 0 : centradoGPSactivo = False
    End Sub

    ''' <summary>
    ''' Waits for a MsgBox (under Mono a MessageBoxForm), answers it with respuesta as its buttons do
    ''' and returns the message text.
    ''' </summary>
    Public Function CerrarMsgBox(Optional ByVal respuesta As DialogResult = DialogResult.OK) As String
        Dim m As Form = Nothing
        Esperar(Function()
                    m = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm")
                    Return m IsNot Nothing
                End Function)
        Return EnUI(Function()
                        Dim texto = CStr(m.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m))
                        m.DialogResult = respuesta
                        Return texto
                    End Function)
    End Function

    ''' <summary>Presses a key on form f as the keyboard does (its KeyDown). Run it on the UI thread.</summary>
    Public Sub Tecla(ByVal f As Form, ByVal k As Keys)
        f.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {New KeyEventArgs(k)})
    End Sub

    ''' <summary>Stops the main form's timer, so that a test that connected leaves nothing ticking (Mono hangs at exit otherwise).</summary>
    Public Sub PararTimer()
        If principal IsNot Nothing Then EnUI(Sub() CType(principal, Form1).Timer1.Enabled = False)
    End Sub

    ''' <summary>
    ''' Closes every open form but the main one, the last opened first, so that a test that stopped
    ''' halfway leaves no dialog for the next one to find.
    ''' </summary>
    Public Sub CerrarDialogos()
        EnUI(Sub()
                 For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot principal).Reverse().ToList()
                     f.Close()
                 Next
             End Sub)
    End Sub

End Module
