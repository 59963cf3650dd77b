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

    ''' <summary>Lets the interface thread handle its messages and timers for the given time.</summary>
    Public Sub Esperar(milisegundos As Integer)
        Dim fin = Date.Now.AddMilliseconds(milisegundos)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While Date.Now < fin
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

    ''' <summary>The main form as the program's start builds it, shown; a new one for each test.</summary>
    Public Function Principal() As Coronavirus.Entrada
        Dim forms = Coronavirus.My.MyProject.Forms
        If forms.Entrada IsNot Nothing AndAlso forms.Entrada.Visible Then forms.Entrada.Dispose()
        forms.Entrada = Nothing
        Dim e = forms.Entrada
        e.Show()
        Esperar(50)
        Return e
    End Function
End Module
