Imports Coronavirus
Imports Emgu.CV
Imports Emgu.CV.CvEnum
Imports Emgu.CV.Structure

''' <summary>Face window and mask check, through the Emgu CV stand-in and its camera stand-in.</summary>
Public Class CarasTests
    Implements IDisposable

    ''' <summary>
    ''' Folder of face samples that the recognition reads and writes; several tests overwrite files
    ''' here, so the constructor and Dispose guard its contents.
    ''' </summary>
    Private ReadOnly caras As String = IO.Path.Combine(Carpeta, "caras")
    ''' <summary>
    ''' Original bytes of cara0.bmp and cara1.bmp, keyed by file name, captured before each test and
    ''' written back in Dispose.
    ''' </summary>
    Private ReadOnly muestras As New Dictionary(Of String, Byte())

    ''' <summary>
    ''' xUnit builds a new instance for every test, so the samples are read fresh before each one;
    ''' if either file is missing, the constructor throws and the test never runs.
    ''' </summary>
    Public Sub New()
        For Each f In {"cara0.bmp", "cara1.bmp"}
            muestras(f) = IO.File.ReadAllBytes(IO.Path.Combine(caras, f))
        Next
    End Sub

    ''' <summary>
    ''' Restores the samples first, then removes the staged "mascarilla*" files and the "face*"
    ''' files a test may save. It also clears the camera variable that one test sets and deletes the
    ''' opciones.txt that Principal writes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In muestras.Keys
            IO.File.WriteAllBytes(IO.Path.Combine(caras, f), muestras(f))
        Next
        ' Two patterns need two listings, joined so one loop deletes both kinds.
        For Each f In IO.Directory.GetFiles(caras, "mascarilla*").Concat(IO.Directory.GetFiles(caras, "face*"))
            IO.File.Delete(f)
        Next
        Environment.SetEnvironmentVariable("EMGU_CAMERA", Nothing)
        IO.File.Delete(Programa("opciones.txt"))
    End Sub

    ''' <summary>
    ''' Loads a photo from the datos folder and returns a copy scaled to ancho by alto, 100x100 by
    ''' default. The copy is independent of the loaded bitmap, which Using releases on return.
    ''' </summary>
    Private Shared Function Foto(nombre As String, Optional ancho As Integer = 100, Optional alto As Integer = 100) As Bitmap
        Using b As New Bitmap(IO.Path.Combine(Carpeta, "datos", nombre))
            Return New Bitmap(b, ancho, alto)
        End Using
    End Function

    <Fact>
    Public Sub LaCascadaEncuentraLaCaraYNadaEnUnFondoLiso()
        Dim cascada As New HaarCascade(IO.Path.Combine(Carpeta, "haarcascade_frontalface_default.xml"))
        Dim gris = New Image(Of Bgr, Byte)(Foto("cara.jpg", 320, 240)).Convert(Of Gray, Byte)()
        ' Scale step 1.2, 10 neighbours, Canny pruning and a 10x10 minimum; the trailing (0) takes
        ' the detections of the first channel.
        Dim encontradas = gris.DetectHaarCascade(cascada, 1.2, 10, HAAR_DETECTION_TYPE.DO_CANNY_PRUNING, New Size(10, 10))(0)
        ' Exactly one face must be found; a second detection fails here.
        Dim cara = Assert.Single(encontradas).rect
        ' The centre of the box is X plus half the width. It must lie within 20 pixels of the
        ' middle of the 320-wide picture (160), and the vertical centre must lie between 90 and
        ' 135 of the 240 rows.
        Assert.InRange(cara.X + cara.Width \ 2, 140, 180)
        Assert.InRange(cara.Y + cara.Height \ 2, 90, 135)
        ' A uniform grey picture gives the cascade nothing to match, so any detection there is a
        ' false one.
        Dim liso As New Bitmap(320, 240)
        Graphics.FromImage(liso).Clear(Color.Gray)
        Assert.Empty(New Image(Of Gray, Byte)(liso).DetectHaarCascade(cascada, 1.2, 10, HAAR_DETECTION_TYPE.DO_CANNY_PRUNING, New Size(10, 10))(0))
    End Sub

    <Fact>
    Public Sub ElReconocimientoNombraCadaMuestra()
        ' Replaces both samples: cara0 with the bare face and cara1 with the masked one. The
        ' constructor kept the originals.
        Foto("cara.jpg").Save(IO.Path.Combine(caras, "cara0.bmp"), Imaging.ImageFormat.Bmp)
        Foto("mascarilla.jpg").Save(IO.Path.Combine(caras, "cara1.bmp"), Imaging.ImageFormat.Bmp)
        ' The label language follows ingles: Nothing gives the Spanish labels, and "SI" gives the
        ' English one.
        ingles = Nothing
        Assert.Equal("SIN Mascarilla", faceReconize(Foto("cara.jpg")))
        Assert.Equal("Con Mascarilla", faceReconize(Foto("mascarilla.jpg")))
        ingles = "SI"
        Assert.Equal("WITH mask", faceReconize(Foto("mascarilla.jpg")))
        ingles = Nothing
        ' Each face saved after a recognition takes a file of its own, with the image it is given.
        For Each nombre In {"cara.jpg", "mascarilla.jpg"}
            ' Each image is recognised before it is saved, so saveNewFace runs after a recognition
            ' as it does in the window.
            faceReconize(Foto(nombre))
            saveNewFace("SIN Mascarilla", Foto(nombre))
        Next
        ' Sorting by name puts the files in save order, so index 1 is expected to be the one saved
        ' from mascarilla.jpg. The pixel check shows the file holds the image passed in.
        Dim nuevas = IO.Directory.GetFiles(caras, "face*.bmp").OrderBy(Function(f) f).ToArray()
        Assert.Equal(2, nuevas.Length)
        Using guardada As New Bitmap(nuevas(1))
            Assert.Equal(Foto("mascarilla.jpg").GetPixel(50, 50), guardada.GetPixel(50, 50))
        End Using
    End Sub

    <Fact>
    Public Sub LaVentanaDeCarasNombraLaCaraYGuardaLaMuestra()
        ' A unique folder name, 32 hex digits from the Guid, keeps repeated runs from sharing a
        ' camera folder.
        Dim camara = IO.Path.Combine(IO.Path.GetTempPath(), "camara" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(camara)
        IO.File.Copy(IO.Path.Combine(Carpeta, "datos", "cara.jpg"), IO.Path.Combine(camara, "cara.jpg"))
        ' The window is expected to name the face in cara.jpg, the only picture in this folder.
        Environment.SetEnvironmentVariable("EMGU_CAMERA", camara)
        EnLaInterfaz(Sub()
                         Principal()
                         Dim f = Coronavirus.My.MyProject.Forms.frmCaras
                         f.Show()
                         ' Gives the window's timers 1.5 s to capture and recognise before the
                         ' label is read.
                         Esperar(1500)
                         Assert.Equal("SIN Mascarilla", f.LConMascarilla.Text)
                         Assert.NotNull(f.pic_rostroV.Image)
                         ' Saved as the sample with a mask, the face is named so once the window reloads.
                         Pulsar(f.KryptonButton2)
                         ' KryptonButton2 saves the face as the masked sample. After the wait, no
                         ' staged "mascarilla*" file remains and the reloaded samples name the
                         ' same face "Con Mascarilla".
                         Esperar(1000)
                         Assert.Empty(IO.Directory.GetFiles(caras, "mascarilla*"))
                         Assert.Equal("Con Mascarilla", f.LConMascarilla.Text)
                         ' A save that keeps failing, its file name taken by a folder, ends and detection goes on.
                         Dim guardada = IO.Path.Combine(caras, "mascarillacara0.bmp")
                         ' A folder at the save path makes each write fail. Detection must stay on
                         ' afterwards, and once the folder is gone the same click writes the file.
                         IO.Directory.CreateDirectory(guardada)
                         Pulsar(f.KryptonButton1)
                         Assert.True(f.tmr_deteccion.Enabled)
                         IO.Directory.Delete(guardada)
                         Pulsar(f.KryptonButton1)
                         Assert.True(IO.File.Exists(guardada))
                         f.Dispose()
                         ' The form was disposed, so My.Forms hands out a new default instance;
                         ' showing it takes the staged file into cara0.bmp.
                         Coronavirus.My.MyProject.Forms.frmCaras.Show()
                         Esperar(100)
                         Assert.False(IO.File.Exists(guardada))
                         Assert.NotEqual(muestras("cara0.bmp"), IO.File.ReadAllBytes(IO.Path.Combine(caras, "cara0.bmp")))
                         Coronavirus.My.MyProject.Forms.frmCaras.Dispose()
                     End Sub)
    End Sub

    <Fact>
    Public Sub AjusteFacialMueveLasMuestrasYAbreLaVentana()
        Dim guardadas As New Dictionary(Of String, Byte())
        For Each n In {"0", "1"}
            ' Sample "0" is staged from cara.jpg and sample "1" from mascarilla.jpg, each under a
            ' "mascarilla" prefix, while guardadas keeps the bytes expected under the final name.
            Foto(If(n = "0", "cara.jpg", "mascarilla.jpg")).Save(IO.Path.Combine(caras, "mascarillacara" & n & ".bmp"), Imaging.ImageFormat.Bmp)
            guardadas("cara" & n & ".bmp") = IO.File.ReadAllBytes(IO.Path.Combine(caras, "mascarillacara" & n & ".bmp"))
        Next
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         ' The answers go in order: Yes to the first box and OK to the second.
                         ' Exactly two boxes must appear.
                         Dim preguntas = Responder(DialogResult.Yes, DialogResult.OK)
                         Pulsar(e.KopcionesFace)
                         Assert.Equal(2, preguntas.Count)
                         For Each f In guardadas.Keys
                             Assert.Equal(guardadas(f), IO.File.ReadAllBytes(IO.Path.Combine(caras, f)))
                         Next
                         Assert.Empty(IO.Directory.GetFiles(caras, "mascarilla*"))
                         Dim ventana = Coronavirus.My.MyProject.Forms.frmCaras
                         Assert.True(ventana.Visible)
                         ' The window must open at this fixed size.
                         Assert.Equal(New Size(594, 374), ventana.Size)
                         ' Opened again with no cara0.bmp, the staged samples still take their places.
                         ventana.Hide()
                         ' Removing cara0.bmp and restaging both samples checks that the move
                         ' still happens when a target is missing; this time only one box is
                         ' answered.
                         IO.File.Delete(IO.Path.Combine(caras, "cara0.bmp"))
                         For Each f In guardadas.Keys
                             IO.File.WriteAllBytes(IO.Path.Combine(caras, "mascarilla" & f), guardadas(f))
                         Next
                         preguntas = Responder(DialogResult.Yes)
                         Pulsar(e.KopcionesFace)
                         Assert.Equal(1, preguntas.Count)
                         Assert.Equal(guardadas("cara0.bmp"), IO.File.ReadAllBytes(IO.Path.Combine(caras, "cara0.bmp")))
                         Assert.Empty(IO.Directory.GetFiles(caras, "mascarilla*"))
                         ventana.Dispose()
                     End Sub)
    End Sub

    <Fact>
    Public Sub ElProtectorCompruebaLaMascarillaConElReconocimiento()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         ' With recognition on, closing the overlay checks the face window's
                         ' label.
                         e.Kreconocimiento.Checked = True
                         For Each caso In {"Con Mascarilla", "SIN Mascarilla", "WITHOUT Mask"}
                             ingles = If(caso = "WITHOUT Mask", "SI", Nothing)
                             ' The label is set directly, so no camera is involved; only its text
                             ' decides the outcome.
                             Coronavirus.My.MyProject.Forms.frmCaras.LConMascarilla.Text = caso
                             Dim saver As New frmMain
                             saver.Show()
                             ' The answer timer is armed before the move, because the box that
                             ' follows is modal and would otherwise block the test.
                             Dim avisos = Responder(DialogResult.OK)
                             Provocar(saver, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                             Assert.True(saver.IsDisposed)
                             ' "Con Mascarilla" closes with no box. The other two cases show a
                             ' notice titled in the language that ingles selects, which is "SI"
                             ' only for "WITHOUT Mask".
                             Assert.Equal(If(caso = "Con Mascarilla", {}, If(ingles = "SI", {"SAFETY NOTICE"}, {"AVISO SEGURIDAD"})), avisos)
                         Next
                     End Sub)
    End Sub

End Class
