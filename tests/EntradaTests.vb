Imports Coronavirus

''' <summary>Entrada as the program builds it: start, idle time and the ribbon's buttons.</summary>
Public Class EntradaTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts through Principal, which writes opciones.txt beside the program; the file
    ''' is removed afterwards.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(Programa("opciones.txt"))
    End Sub

    <Fact>
    Public Sub ElInicioMuestraLaCintaConSusPestanasYBotones()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         Assert.True(e.Visible)
                         ' The ribbon must hold exactly these three tabs, in this order.
                         Assert.Equal({"Principal", "Opciones", "Ayuda"}, e.KryptonRibbon1.RibbonTabs.Select(Function(t) t.Text))
                         ' Walks up from the item's control through its parents to the enclosing
                         ' TabPage and returns that page's title. An item with no TabPage above it
                         ' would end in a null reference.
                         Dim pestana = Function(item As Object)
                                           Dim c = Vista(item)
                                           While Not TypeOf c Is TabPage
                                               c = c.Parent
                                           End While
                                           Return c.Text
                                       End Function
                         Assert.Equal("Principal", pestana(e.KryptonRibbonGroupButton1))
                         Assert.Equal("Opciones", pestana(e.Ctiempoestablecido))
                         Assert.Equal("Ayuda", pestana(e.Hayuda))
                         ' The ribbon item's control must belong to the main form itself.
                         Assert.Same(e, Vista(e.Hayuda).FindForm())
                         Assert.Contains("Ayuda sobre el programa", Vista(e.Hayuda).Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ElInicioRestauraLasOpcionesGuardadas()
        EnLaInterfaz(Sub()
                         ' Fields traced by the assertions below: language EN, 5 minutes, block
                         ' SI, SIWINDOW, MiniSI (start minimised), 40 % visibility, then the FIN
                         ' terminator.
                         Dim e = Principal("EN;5;SI;SIWINDOW;MiniSI;40;FIN")
                         Assert.True(e.Kingles.Checked)
                         Assert.False(e.KEspanol.Checked)
                         ' The English language setting is applied at start, so the first tab
                         ' reads "Main".
                         Assert.Equal("Main", e.KryptonRibbonTab2.Text)
                         Assert.Equal(5D, e.Ctiempoestablecido.Value)
                         Assert.True(e.Kbloquear.Checked)
                         Assert.True(e.KVentanas.Checked)
                         Assert.True(e.Tminimizar.Checked)
                         Assert.Equal(FormWindowState.Minimized, e.WindowState)
                         Assert.Equal(40, e.Kporcentaje.Value)
                         ' haentrado is 1 once the saved options are restored; the option handlers
                         ' write opciones.txt only after this.
                         Assert.Equal(1, haentrado)
                     End Sub)
    End Sub

    <Fact>
    Public Sub BloquearYVentanasGuardanLaPrimeraLineaYConservanLasDemas()
        EnLaInterfaz(Sub()
                         ' A second line in the file must survive every rewrite of the first one.
                         Dim e = Principal(otras:="otra linea")
                         ' Kbloquear turns block from NO to SI; only the first line changes.
                         Pulsar(e.Kbloquear)
                         Assert.Equal({"ES;15;SI;NOWINDOW;MiniNO;100;FIN", "otra linea"}, Opciones())
                         Pulsar(e.KVentanas)
                         Assert.Equal("ES;15;SI;SIWINDOW;MiniNO;100;FIN", Opciones()(0))
                     End Sub)
    End Sub

    <Fact>
    Public Sub ElProtectorSaleTrasElTiempoInactivoYElRatonLoReinicia()
        EnLaInterfaz(Sub()
                         ' Idle setting of 1 and 40 % visibility.
                         Dim e = Principal("ES;1;NO;NOWINDOW;MiniNO;40;FIN")
                         ' Starting the idle count at 59 with a setting of 1 leaves it just short
                         ' of the threshold, so the 2.5 s wait is enough for the overlay to open.
                         tiempo = 59
                         Esperar(2500)
                         Dim saver = Application.OpenForms.OfType(Of frmMain)().Single()
                         ' Visibility 40 becomes opacity 0.4, compared to two decimal places.
                         Assert.Equal(0.4, saver.Opacity, 2)
                         Assert.Equal(1, mostrado)
                         ' While the overlay shows, mostrado is 1 and the idle timer is stopped.
                         Assert.False(e.TimerActivacion.Enabled)
                         saver.Close()
                         ' tiempo is set to 30 before the pointer moves, so reading 0 afterwards
                         ' proves the move reset it.
                         tiempo = 30
                         Cursor.Position = New Point(Cursor.Position.X + 7, Cursor.Position.Y + 5)
                         Esperar(100)
                         Assert.Equal(0, tiempo)
                     End Sub)
    End Sub

    <Fact>
    Public Sub IniciarAhoraMuestraElProtector()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         Pulsar(e.KryptonRibbonGroupButton1)
                         ' Exactly one overlay may open from the button.
                         Assert.Single(Application.OpenForms.OfType(Of frmMain)())
                     End Sub)
    End Sub

    <Fact>
    Public Sub ConsejosMuestraYOcultaLaLista()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         ' The same button shows the list with its two buttons, and a second click
                         ' hides all three.
                         Pulsar(e.KryptonRibbonGroupButton12)
                         Assert.True(e.KListboxConsejos.Visible AndAlso e.Bcerrarconsejos.Visible AndAlso e.Banade.Visible)
                         Pulsar(e.KryptonRibbonGroupButton12)
                         Assert.False(e.KListboxConsejos.Visible OrElse e.Bcerrarconsejos.Visible OrElse e.Banade.Visible)
                     End Sub)
    End Sub

    <Fact>
    Public Sub IniciarConWindowsEscribeYBorraLaEntradaRun()
        ' The per-user Run key of the registry. The test writes the real value and must delete it
        ' again before it ends.
        Const run = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run"
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         Pulsar(e.KryptonRibbonGroupButton13)
                         ' Checking the button stores the executable's path under the program's
                         ' value name.
                         Assert.Equal(Application.ExecutablePath, Microsoft.Win32.Registry.GetValue(run, "CoronaSaver", Nothing))
                         ' A new main form reads the registry and shows the button checked.
                         Assert.True(Principal().KryptonRibbonGroupButton13.Checked)
                         ' The default instance is the form Principal just built, so this click
                         ' unchecks and removes the value.
                         Pulsar(Coronavirus.My.MyProject.Forms.Entrada.KryptonRibbonGroupButton13)
                         Assert.Null(Microsoft.Win32.Registry.GetValue(run, "CoronaSaver", Nothing))
                     End Sub)
    End Sub

    <Fact>
    Public Sub CoordenadasMuestranLaPosicionDelRaton()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         Pulsar(e.KryptonRibbonGroupButton14)
                         Cursor.Position = New Point(321, 123)
                         ' The wait lets the form's timer copy the new pointer position into the
                         ' label, formatted "X: 321 Y: 123".
                         Esperar(100)
                         Assert.True(e.Panel1.Visible)
                         Assert.Equal("X: 321 Y: 123", e.Lposicion.Text)
                         Pulsar(e.KryptonRibbonGroupButton14)
                         Assert.False(e.Lposicion.Visible OrElse e.Panel1.Visible)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ElLogoAbreElPanelParaAnadirConsejos()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         Pulsar(e.PictureBox1)
                         Assert.True(e.PanelAnadir.Visible)
                     End Sub)
    End Sub

    <Fact>
    Public Sub LosEnlacesPreguntanYAbrenLaPaginaEnElNavegador()
        Dim carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "navegador" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(carpeta)
        Dim abierto = IO.Path.Combine(carpeta, "abierto.txt")
        For Each nombre In {"xdg-open", "navegador"}
            ' Writes two shell scripts that record their arguments in abierto.txt: one named as
            ' the system's opener and one to be passed as an explicit browser.
            IO.File.WriteAllText(IO.Path.Combine(carpeta, nombre), "#!/bin/sh" & vbLf & "echo ""$@"" > " & abierto & vbLf)
            Process.Start("chmod", "+x " & IO.Path.Combine(carpeta, nombre)).WaitForExit()
        Next
        ' Putting the folder first on PATH makes the program's launch find the recording script
        ' before any real opener.
        Environment.SetEnvironmentVariable("PATH", carpeta & ":" & Environment.GetEnvironmentVariable("PATH"))
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         ' Answering No must open nothing; the 500 ms wait leaves time for a
                         ' launch that should not happen.
                         Responder(DialogResult.No)
                         Pulsar(e.KryptonRibbonGroupButton6)
                         Esperar(500)
                         Assert.False(IO.File.Exists(abierto))
                         Dim preguntas = Responder(DialogResult.Yes)
                         Pulsar(e.KryptonRibbonGroupButton6)
                         ' The Yes case must show exactly one box, titled "Enlace externo".
                         Assert.Equal({"Enlace externo"}, preguntas)
                     End Sub)
        ' The script runs in its own process after the click returns, so this polls for up to 5 s
        ' until the file has content. It then returns the content trimmed, because echo adds a
        ' newline.
        Dim abiertaLaPagina = Function()
                                  Dim espera = Stopwatch.StartNew()
                                  While (Not IO.File.Exists(abierto) OrElse New IO.FileInfo(abierto).Length = 0) AndAlso espera.ElapsedMilliseconds < 5000
                                      Threading.Thread.Sleep(50)
                                  End While
                                  Return IO.File.ReadAllText(abierto).Trim()
                              End Function
        Assert.Equal("https://www.who.int/es/emergencies/diseases/novel-coronavirus-2019", abiertaLaPagina())
        ' Deleting the record keeps the second check from reading the first address.
        IO.File.Delete(abierto)
        ' The private method is called through reflection with an address and the path of the
        ' recording script as the browser; the script must receive that address.
        EnLaInterfaz(Sub() GetType(Entrada).GetMethod("NavigateWebURL", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                         Invoke(Coronavirus.My.MyProject.Forms.Entrada, {"https://www.cdc.gov/", IO.Path.Combine(carpeta, "navegador")}))
        Assert.Equal("https://www.cdc.gov/", abiertaLaPagina())
    End Sub

    <Fact>
    Public Sub ElIconoDeLaBandejaDevuelveLaVentana()
        EnLaInterfaz(Sub()
                         ' MiniSI starts the form minimised; double-clicking the tray icon must
                         ' bring it back to Normal.
                         Dim e = Principal("ES;15;NO;NOWINDOW;MiniSI;100;FIN")
                         Provocar(e.NotifyIcon1, "OnDoubleClick", EventArgs.Empty)
                         Esperar(300)
                         Assert.Equal(FormWindowState.Normal, e.WindowState)
                     End Sub)
    End Sub

End Class
