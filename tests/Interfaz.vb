Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' work on one thread with a message loop, as the program runs: the forms' default
''' instances (My.Forms) belong to the thread that made them.
''' </summary>
Public Module Interfaz
    Private ReadOnly listo As New ManualResetEvent(False)
    Private puente As Control
    Private ReadOnly respuestas As New List(Of System.Windows.Forms.Timer)

    Public ReadOnly Property Carpeta As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)

    Private Sub Arrancar()
        Dim hilo As New Thread(Sub()
                                   puente = New Control()
                                   puente.CreateControl()
                                   Dim unused = puente.Handle
                                   listo.Set()
                                   Application.Run()
                               End Sub)
        hilo.SetApartmentState(ApartmentState.STA)
        hilo.IsBackground = True
        hilo.Start()
        listo.WaitOne()
    End Sub

    ''' <summary>Runs accion on the interface thread and rethrows what it throws.</summary>
    Public Sub EnLaInterfaz(accion As Action)
        SyncLock listo
            If puente Is Nothing Then Arrancar()
        End SyncLock
        Dim fallo As ExceptionDispatchInfo = Nothing
        puente.Invoke(Sub()
                          Try
                              accion()
                          Catch ex As Exception
                              fallo = ExceptionDispatchInfo.Capture(ex)
                          End Try
                      End Sub)
        fallo?.Throw()
    End Sub

    ''' <summary>
    ''' Lets the interface thread handle its messages and timers for the given time, in a modal
    ''' loop as the program's own (DoEvents under Mono never returns while a timer's work
    ''' outlasts its interval).
    ''' </summary>
    Public Sub Esperar(milisegundos As Integer)
        Using espera As New Form With {.ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual, .Location = New Point(-200, -200), .Size = New Size(1, 1)}
            Dim reloj As New System.Windows.Forms.Timer With {.Interval = milisegundos}
            AddHandler reloj.Tick, Sub() espera.Close()
            AddHandler espera.Shown, Sub() reloj.Start()
            espera.ShowDialog()
            reloj.Dispose()
        End Using
    End Sub

    ''' <summary>A click as the user makes it, on a control or on a ribbon item's control.</summary>
    Public Sub Pulsar(objeto As Object)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Vista(objeto), {EventArgs.Empty})
    End Sub

    ''' <summary>The Windows Forms control that shows a ribbon item (or the control itself).</summary>
    Public Function Vista(objeto As Object) As Control
        If TypeOf objeto Is Control Then Return DirectCast(objeto, Control)
        Return DirectCast(objeto.GetType().GetField("Control", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objeto), Control)
    End Function

    ''' <summary>A file beside the program, as the program finds it (Application.StartupPath).</summary>
    Public Function Programa(nombre As String) As String
        Return IO.Path.Combine(Application.StartupPath, nombre)
    End Function

    ''' <summary>
    ''' The main form as the program's start builds it, shown with the given first line of
    ''' opciones.txt; each call starts from a new form and a fresh state.
    ''' </summary>
    Public Function Principal(Optional opciones As String = "ES;15;NO;NOWINDOW;MiniNO;100;FIN", Optional otras As String = "") As Coronavirus.Entrada
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(v) v IsNot puente).ToList()
            f.Dispose()
        Next
        IO.File.WriteAllText(Programa("opciones.txt"), opciones & vbLf & otras)
        Coronavirus.Module1.haentrado = 0
        Coronavirus.Module1.tiempo = 0
        Coronavirus.Module1.mostrado = 0
        Coronavirus.Module1.contadorbloqueo = 0
        Coronavirus.Module1.ingles = Nothing
        Dim forms = Coronavirus.My.MyProject.Forms
        forms.Entrada = Nothing
        Dim e = forms.Entrada
        e.Show()
        Esperar(50)
        Return e
    End Function

    ''' <summary>The first line of opciones.txt and the ones after it.</summary>
    Public Function Opciones() As String()
        Return IO.File.ReadAllLines(Programa("opciones.txt"))
    End Function

    ''' <summary>
    ''' Answers the next message boxes, one answer each in turn, as the user would; returns the
    ''' titles of the boxes answered.
    ''' </summary>
    Public Function Responder(ParamArray respuesta As DialogResult()) As List(Of String)
        For Each anterior In respuestas
            anterior.Dispose()
        Next
        Dim textos As New List(Of String)
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 50}
        respuestas.Add(reloj)
        AddHandler reloj.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(v) v.GetType().Name = "MessageBoxForm").ToList()
                                       f.DialogResult = respuesta(textos.Count)
                                       textos.Add(f.Text)
                                       If textos.Count = respuesta.Length Then reloj.Stop()
                                   Next
                               End Sub
        reloj.Start()
        Return textos
    End Function

    ''' <summary>Raises one of a control's own events, as Windows Forms does (OnMouseMove, OnPaint...).</summary>
    Public Sub Provocar(objeto As Object, evento As String, argumentos As EventArgs)
        Dim metodo = objeto.GetType().GetMethod(evento, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {argumentos.GetType()}, Nothing)
        metodo.Invoke(objeto, {argumentos})
    End Sub
End Module
