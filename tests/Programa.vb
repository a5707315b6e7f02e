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
    ''' put back and a fresh main form is made.
    ''' </summary>
    Public Function Iniciar(Optional ByVal nuevo As Boolean = False) As Form1
        If hiloUI Is Nothing Then
            For Each f In New String() {"BlocsCFG.ini", "Forms_Informes.ini", "Idiomas/ES.ini"}
                originales(f) = File.ReadAllBytes(Path.Combine(Carpeta, f))
            Next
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
            EnUI(Sub()
                     If principal IsNot Nothing AndAlso Not principal.IsDisposed Then
                         CType(principal, Form1).Timer1.Enabled = False
                         principal.Close()
                     End If
                 End Sub)
            Restaurar()
            EnUI(Sub()
                     ' As when the program starts: a new form's first resize must not draw yet.
                     PuedeDibujaFondo = False
                     Dim app As New Global.Neptune_Crane.My.MyApplication
                     app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
                     principal = app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(app)
                     principal.Show()
                 End Sub)
            Esperar(Function() principal.Visible)
        End If
        Return principal
    End Function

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
    ''' and returns the first open form of type T once it shows.
    ''' </summary>
    Public Function Abrir(Of T As Form)(ByVal accion As Action, Optional ByVal segundos As Integer = 20) As T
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
    ''' As Iniciar(True), but preparar runs after the shipped files are put back and before the
    ''' program starts, so the fresh main form reads the data files as preparar leaves them.
    ''' </summary>
    Public Function IniciarTras(ByVal preparar As Action) As Form1
        Iniciar()
        EnUI(Sub()
                 CType(principal, Form1).Timer1.Enabled = False
                 principal.Close()
             End Sub)
        Restaurar()
        preparar()
        EnUI(Sub()
                 PuedeDibujaFondo = False
                 Dim app As New Global.Neptune_Crane.My.MyApplication
                 app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
                 principal = app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(app)
                 principal.Show()
             End Sub)
        Esperar(Function() principal.Visible)
        Return principal
    End Function

    ''' <summary>
    ''' Answers the open or save dialog that accion shows as a user does: types nombre into the
    ''' dialog's own name box and presses its OK button.
    ''' </summary>
    Public Sub ElegirFichero(ByVal dialogo As FileDialog, ByVal accion As Action, ByVal nombre As String)
        Dim campo = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialogo)
        ancla.BeginInvoke(accion)
        Esperar(Function() CType(campo("form"), Form).Visible)
        EnUI(Sub()
                 CType(campo("fileNameComboBox"), ComboBox).Text = nombre
                 CType(campo("openSaveButton"), Button).PerformClick()
             End Sub)
    End Sub

    ''' <summary>Waits for the program's own message box, presses its first button and returns its text.</summary>
    Public Function CerrarMensaje() As String
        Dim m As FormMsgBox = Nothing
        Esperar(Function()
                    m = Application.OpenForms.OfType(Of FormMsgBox)().FirstOrDefault(Function(f) f.Visible)
                    Return m IsNot Nothing
                End Function)
        Return EnUI(Function()
                        m.boton1.PerformClick()
                        Return m.frase
                    End Function)
    End Function

End Module
