Imports System.Reflection
Imports Coronavirus

''' <summary>Options, tips, overlay, window reminder, help and pro mode.</summary>
Public Class TrabajosTests
    Implements IDisposable

    ''' <summary>
    ''' Removes every file these tests can leave beside the program: the options, the saved pro
    ''' image and the copied sound.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(Programa("opciones.txt"))
        IO.File.Delete(Programa("imagenpro.png"))
        IO.File.Delete(Programa("Aplauso.wav"))
    End Sub

    ''' <summary>
    ''' Runs the overlay's OnPaint into a bitmap the size of the primary screen and returns it as
    ''' PNG bytes, so that two paintings can be compared byte for byte.
    ''' </summary>
    Private Shared Function Pintar(saver As frmMain) As Byte()
        Using bmp As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height), g = Graphics.FromImage(bmp), datos As New IO.MemoryStream
            Provocar(saver, "OnPaint", New PaintEventArgs(g, New Rectangle(Point.Empty, bmp.Size)))
            bmp.Save(datos, Imaging.ImageFormat.Png)
            Return datos.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub CadaOpcionGuardaLaPrimeraLineaYConservaLasDemas()
        EnLaInterfaz(Sub()
                         Dim e = Principal(otras:="otra linea")
                         ' Setting the value directly raises the change handler, which rewrites
                         ' only the first line of opciones.txt.
                         e.Ctiempoestablecido.Value = 7
                         Assert.Equal({"ES;7;NO;NOWINDOW;MiniNO;100;FIN", "otra linea"}, Opciones())
                         e.Kporcentaje.Value = 50
                         Assert.Equal("ES;7;NO;NOWINDOW;MiniNO;50;FIN", Opciones()(0))
                         ' The visibility change is also reported in the status label, with the
                         ' new percentage.
                         Assert.Equal("Cambia la visibilidad del protector de pantalla a: 50 %", e.Lestado.Text)
                         Pulsar(e.Tminimizar)
                         Assert.Equal("ES;7;NO;NOWINDOW;MiniSI;50;FIN", Opciones()(0))
                         ' The answer timer is armed before the click, because the language notice
                         ' is modal.
                         Dim avisos = Responder(DialogResult.OK)
                         Pulsar(e.Kingles)
                         ' English is saved as EN at once, but the tab text stays Spanish; the
                         ' notice title points to the next start.
                         Assert.Equal("EN;7;NO;NOWINDOW;MiniSI;50;FIN", Opciones()(0))
                         Assert.Equal({"NEXT START"}, avisos)
                         Assert.Equal("Principal", e.KryptonRibbonTab2.Text)
                         avisos = Responder(DialogResult.OK)
                         Pulsar(e.KEspanol)
                         ' Returning to Spanish saves ES and shows a different notice.
                         Assert.Equal("ES;7;NO;NOWINDOW;MiniSI;50;FIN", Opciones()(0))
                         Assert.Equal({"INFORMACION"}, avisos)
                     End Sub)
    End Sub

    <Fact>
    Public Sub NadaSeGuardaAntesDeRestaurarLasOpciones()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         ' With haentrado back at 0, none of the three changes below may reach the
                         ' file; the line keeps Principal's defaults.
                         haentrado = 0
                         e.Ctiempoestablecido.Value = 9
                         e.Kporcentaje.Value = 30
                         Pulsar(e.Tminimizar)
                         Assert.Equal("ES;15;NO;NOWINDOW;MiniNO;100;FIN", Opciones()(0))
                     End Sub)
    End Sub

    <Fact>
    Public Sub LosConsejosSeAnadenSeCierranYSeTraducen()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         ' The base count of the built-in tips, so the test does not depend on the
                         ' list's length.
                         Dim cuantos = e.KListboxConsejos.Items.Count
                         Pulsar(e.Banade)
                         Assert.True(e.PanelAnadir.Visible)
                         e.Tconsejo.Text = "Ventila la casa cada mañana."
                         ' Adding closes the panel and appends the text as the last item.
                         Pulsar(e.KryptonButton1)
                         Assert.False(e.PanelAnadir.Visible)
                         Assert.Equal(cuantos + 1, e.KListboxConsejos.Items.Count)
                         Assert.Equal("Ventila la casa cada mañana.", e.KListboxConsejos.Items(cuantos))
                         Pulsar(e.Banade)
                         ' A second add without typing new text must leave the count unchanged.
                         Pulsar(e.KryptonButton1)
                         Assert.Equal(cuantos + 1, e.KListboxConsejos.Items.Count)
                         Pulsar(e.KryptonRibbonGroupButton12)
                         e.KListboxConsejos.SelectedIndex = 2
                         ' Closing the tips hides the list and its buttons, unchecks the ribbon
                         ' button and clears the selection to -1.
                         Pulsar(e.Bcerrarconsejos)
                         Assert.False(e.KListboxConsejos.Visible OrElse e.Bcerrarconsejos.Visible OrElse e.Banade.Visible OrElse e.KryptonRibbonGroupButton12.Checked)
                         Assert.Equal(-1, e.KListboxConsejos.SelectedIndex)
                         ' An English start loads a different list: 12 tips, the first about
                         ' washing hands.
                         Dim ingles = Principal("EN;15;NO;NOWINDOW;MiniNO;100;FIN").KListboxConsejos.Items
                         Assert.Equal(12, ingles.Count)
                         Assert.StartsWith("Wash your hands", CStr(ingles(0)))
                     End Sub)
    End Sub

    <Fact>
    Public Sub ElProtectorPintaElConsejoElegido()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         e.KListboxConsejos.SelectedIndex = 3
                         Dim saver As New frmMain
                         saver.Show()
                         Dim elegido = Pintar(saver)
                         ' Painting the same tip three times must give identical bytes, so nothing
                         ' in a paint varies between calls; changing the selection must change the
                         ' picture.
                         Assert.Equal(elegido, Pintar(saver))
                         Assert.Equal(elegido, Pintar(saver))
                         e.KListboxConsejos.SelectedIndex = 4
                         Assert.NotEqual(elegido, Pintar(saver))
                     End Sub)
    End Sub

    ''' <summary>The overlay as the idle timer shows it, with its move count at zero.</summary>
    Private Shared Function Protector(e As Entrada) As frmMain
        ' The 200 ms wait lets the pointer events of the newly shown window arrive before the
        ' count is reset.
        Dim saver As New frmMain
        saver.Show()
        Esperar(200)
        ' The pointer's own moves over the new window are left out of the count.
        GetType(frmMain).GetField("gTolerance", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(saver, 0)
        ' mostrado 1 and a stopped idle timer match the state the idle path leaves while the
        ' overlay shows, as checked above; the saver's own timer runs instead.
        mostrado = 1
        tiempo = 99
        e.TimerActivacion.Enabled = False
        e.Timer1.Enabled = True
        Return saver
    End Function

    ''' <summary>After the overlay closes: the saver's timer is off, the idle count starts again.</summary>
    Private Shared Sub Reanudado(e As Entrada)
        ' After the overlay closes, the saver's timer is off, the idle timer is on and both
        ' counters are back at 0.
        Assert.False(e.Timer1.Enabled)
        Assert.True(e.TimerActivacion.Enabled)
        Assert.Equal(0, tiempo)
        Assert.Equal(0, mostrado)
    End Sub

    Private Shared Sub Mover(saver As frmMain, veces As Integer)
        For i = 1 To veces
            ' Each move uses a new point (i, i), so successive calls are never at the same
            ' position.
            Provocar(saver, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, i, i, 0))
        Next
    End Sub

    <Fact>
    Public Sub MasDeDiezMovimientosEnUnSegundoCierranElProtector()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         Dim saver = Protector(e)
                         Mover(saver, 10)
                         Assert.False(saver.IsDisposed)
                         ' Ten moves leave the overlay open and the eleventh closes it, so the
                         ' limit is more than ten.
                         Mover(saver, 1)
                         Assert.True(saver.IsDisposed)
                         Reanudado(e)
                     End Sub)
    End Sub

    <Fact>
    Public Sub AlRegresarBloqueaUnaVezYElProgramaSigue()
        EnLaInterfaz(Sub()
                         Dim e = Principal("ES;15;SI;NOWINDOW;MiniNO;100;FIN")
                         Assert.True(e.Kbloquear.Checked)
                         Dim saver = Protector(e)
                         Mover(saver, 11)
                         Assert.True(saver.IsDisposed)
                         ' Blocking runs once on return: the option is unchecked and
                         ' contadorbloqueo reaches 1.
                         Assert.False(e.Kbloquear.Checked)
                         Assert.Equal(1, contadorbloqueo)
                         Reanudado(e)
                     End Sub)
    End Sub

    <Fact>
    Public Sub UnaTeclaCierraElProtectorConElAvisoDelGel()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         Dim saver As New frmMain
                         saver.Show()
                         mostrado = 1
                         tiempo = 99
                         e.TimerActivacion.Enabled = False
                         Dim avisos = Responder(DialogResult.OK)
                         ' Any key closes the overlay after a notice titled "APLICA MEDIDAS
                         ' SEGURAS".
                         Provocar(saver, "OnKeyDown", New KeyEventArgs(Keys.A))
                         Assert.True(saver.IsDisposed)
                         Assert.Equal({"APLICA MEDIDAS SEGURAS"}, avisos)
                         Reanudado(e)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ElRecordatorioDeVentanasAvisaPasadaLaHora()
        ' The window reminder's private counter, read and set through reflection.
        Dim contador = GetType(Entrada).GetField("tiempoventanas", BindingFlags.NonPublic Or BindingFlags.Instance)
        EnLaInterfaz(Sub()
                         Dim e = Principal("EN;15;NO;SIWINDOW;MiniNO;100;FIN")
                         ' At 3600 with SIWINDOW, one tick shows the English reminder balloon and
                         ' resets the counter to 0.
                         contador.SetValue(e, 3600)
                         Provocar(e.TimerVentanas, "OnTick", EventArgs.Empty)
                         Assert.Equal("CORONAVIRUS REMINDER - Open windows to ventilate", e.NotifyIcon1.BalloonTipText)
                         Assert.Equal(0, contador.GetValue(e))
                         ' With Principal's default NOWINDOW, the same tick shows nothing and only
                         ' increments the counter, from 3600 to 3601.
                         e = Principal()
                         contador.SetValue(e, 3600)
                         Provocar(e.TimerVentanas, "OnTick", EventArgs.Empty)
                         Assert.Equal("", e.NotifyIcon1.BalloonTipText)
                         Assert.Equal(3601, contador.GetValue(e))
                     End Sub)
    End Sub

    <Fact>
    Public Sub AyudaYCreditosCompartenElPanel()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         ' Help and credits share one panel: each button replaces the text and
                         ' unchecks the other, and a second help click hides the panel.
                         Pulsar(e.Hayuda)
                         Assert.True(e.Pcreditos.Visible)
                         Assert.StartsWith(" AYUDA GENERAL", e.Ktextbox.Text)
                         Pulsar(e.Kcreditos)
                         Assert.Contains("LICENCIA", e.Ktextbox.Text)
                         Assert.False(e.Hayuda.Checked)
                         Pulsar(e.Hayuda)
                         Assert.False(e.Kcreditos.Checked)
                         Pulsar(e.Hayuda)
                         Assert.False(e.Pcreditos.Visible)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ElMenuDeLaAplicacionAplaudeYDedica()
        ' Copies the sound file beside the program before the click that uses it; Dispose deletes
        ' it.
        IO.File.Copy(IO.Path.Combine(Carpeta, "Aplauso.wav"), Programa("Aplauso.wav"), True)
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         Dim avisos = Responder(DialogResult.OK)
                         ' The application button's control sits in a private field named Boton,
                         ' and clicking it must show the "GRACIAS" box.
                         Pulsar(GetType(ComponentFactory.Krypton.Ribbon.RibbonAppButton).GetField("Boton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(e.KryptonRibbon1.RibbonAppButton))
                         Assert.Equal({"GRACIAS"}, avisos)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ElModoProPideLaClaveYUnaClaveErroneaNoLoAbre()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         ' Pro mode shows the panel with the key button; the key box and its
                         ' validate button appear only after Bclave.
                         Pulsar(e.ModoPro)
                         Assert.True(e.Pcreditos.Visible AndAlso e.Bclave.Visible)
                         Pulsar(e.Bclave)
                         Assert.True(e.Tclavepro.Visible AndAlso e.Bvalidar.Visible)
                         e.Tclavepro.Text = "no es la clave"
                         Dim avisos = Responder(DialogResult.OK)
                         Pulsar(e.Bvalidar)
                         Assert.Equal({"AVISO VALIDACION"}, avisos)
                         ' A wrong key shows the validation notice, and no pro window is opened.
                         Assert.Empty(Application.OpenForms.OfType(Of ModoPro)())
                     End Sub)
    End Sub

    <Fact>
    Public Sub LaVentanaProGuardaLaImagenQueMuestraElProtectorYLaRestablece()
        EnLaInterfaz(Sub()
                         Principal()
                         Dim pro As New ModoPro
                         pro.Show()
                         Dim imagen As New Bitmap(40, 30)
                         Graphics.FromImage(imagen).Clear(Color.Red)
                         pro.PictureBox1.Image = imagen
                         Dim avisos = Responder(DialogResult.OK)
                         Pulsar(pro.KryptonButton3)
                         Assert.Equal({"GUARDADO CORRECTO"}, avisos)
                         ' The saved file must begin with the four header bytes asserted.
                         Dim png = IO.File.ReadAllBytes(Programa("imagenpro.png"))
                         Assert.Equal({&H89, &H50, &H4E, &H47}, png.Take(4).Select(Function(b) CInt(b)))
                         Dim saver As New frmMain
                         saver.Show()
                         Pintar(saver)
                         Dim mostrada = saver.ImagenPro.Image
                         ' A second paint must keep the same Image instance, so the saved picture
                         ' is loaded once rather than on every paint.
                         Pintar(saver)
                         Assert.Same(mostrada, saver.ImagenPro.Image)
                         Assert.True(saver.ImagenPro.Visible)
                         ' Pixel (20,15) is the centre of the 40x30 picture, and it must still be
                         ' red.
                         Assert.Equal(Color.Red.ToArgb(), DirectCast(saver.ImagenPro.Image, Bitmap).GetPixel(20, 15).ToArgb())
                         saver.Close()
                         avisos = Responder(DialogResult.OK)
                         ' KryptonButton4 restores the default, reports "POR DEFECTO" and deletes
                         ' the saved image.
                         Pulsar(pro.KryptonButton4)
                         Assert.Equal({"POR DEFECTO"}, avisos)
                         Assert.False(IO.File.Exists(Programa("imagenpro.png")))
                     End Sub)
    End Sub

End Class
