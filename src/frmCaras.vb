' Shows a live webcam view, marks each face found by a Haar cascade with the name returned by
' faceReconize, and saves the current face crop as a reference image with or without a mask. On
' load the form renames any previously saved mascarillacara0/1.bmp files to cara0/1.bmp, opens the
' camera and starts tmr_deteccion. Each tick raises vid_frame, which FrameGrabber handles by
' detecting, labelling and displaying the frame. The latest crop sits in pic_rostroV, and the save
' buttons write that image to disk. hecho counts saves, and Timer1 checks it to ask for a restart.
Imports System.IO
Imports System.Drawing.Imaging
Imports Emgu.CV
Imports Emgu.CV.Structure
Imports Emgu.CV.CvEnum



Public Class frmCaras

    ''' <summary>
    ''' Number of face images saved since the last reset; set to 0 on load and by Timer1 once it
    ''' reaches 2.
    ''' </summary>
    Dim hecho As Integer

    'Declarations for the face recognition
    Private capturez As Capture
    ''' <summary>
    ''' imagen, rostro and the haar_* fields are read only by reconocer, which crops the haar_w by
    ''' haar_h block at (haar_x, haar_y) out of imagen.
    ''' </summary>
    Dim imagen As Bitmap
    Dim rostro As Bitmap
    Dim currentFrame As Image(Of Bgr, Byte)
    Dim face As HaarCascade
    Dim eye As HaarCascade
    Dim result As Image(Of Gray, Byte)
    Dim TrainedFace As Image(Of Gray, Byte)
    Dim grayFrame As Image(Of Gray, Byte)
    ''' <summary>
    ''' One slot per detected face in the current frame, kept one entry ahead of the face counter t
    ''' and cleared after every frame.
    ''' </summary>
    Dim NamePersons As New List(Of String)
    Dim ContTrain, NumLabels, t As Integer
    Dim names, prsn_name As String
    Dim haar_h, haar_w, haar_x, haar_y As Integer

    ''' <summary>
    ''' Raised by tmr_deteccion on each tick with the capture object as sender; FrameGrabber handles
    ''' it.
    ''' </summary>
    Public Event vid_frame As EventHandler

    ''' <summary>
    ''' Promotes the previous session's saved captures to their final names: mascarillacara0.bmp
    ''' becomes cara0.bmp, and mascarillacara1.bmp becomes cara1.bmp.
    ''' </summary>
    Private Sub borradoinicial()
        Try
            Dim origen As String
            Dim destino As String

            origen = My.Application.Info.DirectoryPath & "\caras\" & "mascarillacara0.bmp"
            destino = My.Application.Info.DirectoryPath & "\caras\" & "cara0.bmp"

            If File.Exists(origen) Then
                ' File.Move throws when the destination exists, so the old cara file is deleted
                ' first.
                If File.Exists(destino) Then My.Computer.FileSystem.DeleteFile(destino) 'Elimina el existente para hacer el Move
                System.IO.File.Move(origen, destino)
            Else
            End If


            origen = My.Application.Info.DirectoryPath & "\caras\" & "mascarillacara1.bmp"
            destino = My.Application.Info.DirectoryPath & "\caras\" & "cara1.bmp"

            If File.Exists(origen) Then
                If File.Exists(destino) Then My.Computer.FileSystem.DeleteFile(destino) 'Elimina el existente para hacer el Move
                System.IO.File.Move(origen, destino)
            End If

        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Load runs borradoinicial before init_reco_facial, so any file renames are already done when
    ''' init_reco_facial is called.
    ''' </summary>
    Private Sub frmCaras_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Width = 594
        borradoinicial()
        hecho = 0

        If ingles = "SI" Then
            Me.Text = "CoronaSaver facial recognition module ::"
            Label3.Text = "Real time face detection"
            Label1.Text = "Grayscale"
            Label2.Text = "Capture"
            KryptonButton1.Text = "Save Face WITHOUT mask"
            KryptonButton2.Text = "Save Face WITH mask"
            LConMascarilla.Text = "No face detected"
        Else

        End If

        init_reco_facial() 'Inicializa la recogida de caras

        'Access the first camera in the list of connected cams in your PC
        Try
            ' Opens the default camera, and a first QueryFrame tests it; if either throws, the
            ' handler returns without starting tmr_deteccion, so no frames are ever processed.
            capturez = New Capture
            capturez.QueryFrame()
        Catch ex As System.Exception
            If ingles = "SI" Then
                MsgBox("No camera detected!", vbCritical)
            Else
                MsgBox("¡No se ha detectado ninguna cámara!", vbCritical)
            End If
            Exit Sub
        End Try

        Dim fg As Graphics
        Dim pointPosition As PointF

        ' A zero width means the camera gave no picture, so "Sin señal" is drawn at the default
        ' point (0,0) on the viewer.
        If capturez.Width > 0 Then
            face = New HaarCascade(My.Application.Info.DirectoryPath & "\haarcascade_frontalface_default.xml")
            ' At 50 ms the timer asks for at most about 20 frames per second.
            tmr_deteccion.Interval = 50
            tmr_deteccion.Start()
        Else
            If Pic_visor.Image Is Nothing Then Pic_visor.Image = New Bitmap(Pic_visor.Width, Pic_visor.Height)
            fg = Graphics.FromImage(Pic_visor.Image)
            fg.DrawString("Sin señal", New Font("Lucida console", 10), Brushes.DarkBlue, pointPosition)
        End If
    End Sub

    Private Sub tmr_deteccion_Tick(sender As Object, e As EventArgs) Handles tmr_deteccion.Tick
        RaiseEvent vid_frame(capturez, New EventArgs)
    End Sub

    ''' <summary>
    ''' Copies the face rectangle pixel by pixel into a new bitmap, shows it in pic_rostroV and
    ''' returns faceReconize's answer by assigning it to the function name; GetPixel throws if the
    ''' rectangle extends past imagen.
    ''' </summary>
    Function reconocer() As String
        Dim recorta_bmp As New Bitmap(haar_w, haar_h)

        For y As Integer = 0 To haar_h - 1
            For x As Integer = 0 To haar_w - 1
                Dim c As Color = imagen.GetPixel(x + haar_x, y + haar_y)
                recorta_bmp.SetPixel(x, y, c)
            Next x
        Next y
        rostro = recorta_bmp

        pic_rostroV.Image = rostro


        reconocer = faceReconize(rostro)

    End Function

    ''' <summary>
    ''' Runs once per tick: grab, shrink to 320x240, convert to gray, detect faces, crop and name
    ''' each one, then show the annotated frame.
    ''' </summary>
    Private Sub FrameGrabber(sender As Object, e As EventArgs) Handles Me.vid_frame
        Try

            init_reco_facial() 'Temporalmente, para ver si reconoce mejor las caras
            ' Seeds slot 0 so that the first face can write NamePersons(0). With two faces the
            ' list goes [""], then slot 0 is set and one added (2 items), then slot 1 is set and
            ' one added (3 items).
            NamePersons.Add("")

            'Get the current frame form capture device
            currentFrame = capturez.QueryFrame.Resize(320, 240, INTER.CV_INTER_CUBIC)

            'Convert it to Grayscale
            grayFrame = currentFrame.Convert(Of Gray, Byte)()

            'Face Detector
            Dim facesDetected As MCvAvgComp()() = grayFrame.DetectHaarCascade(face, 1.2, 10, HAAR_DETECTION_TYPE.DO_CANNY_PRUNING, New Size(10, 10))

            'Action for each element detected
            Dim f As MCvAvgComp
            If ingles = "SI" Then
                ' The label reads "no face" until a face is processed; with several faces it ends
                ' on the last one's name.
                LConMascarilla.Text = "no face detected"
            Else
                LConMascarilla.Text = "sin rostro detectado"
            End If

            ' facesDetected(0) holds the detections of the single gray channel.
            For Each f In facesDetected(0)
                Try
                    t = t + 1

                    'Draw the reconized face in the image
                    result = currentFrame.Copy(f.rect).Convert(Of Gray, Byte)().Resize(100, 100, INTER.CV_INTER_CUBIC)
                    currentFrame.Draw(f.rect, New Bgr(Color.AliceBlue), 1) 'Blue color
                    pic_rostroV.Image = result.Bitmap
                    prsn_name = faceReconize(result.Bitmap)

                    ' The inner Try makes a drawing error skip only the caption, so the name is
                    ' still stored below.
                    Try    'Si no reconoce la cara, prsn_name, es null
                        Dim nombre As String = prsn_name
                        With f.rect
                            Dim dg As Graphics = Graphics.FromImage(currentFrame.Bitmap)

                            If nombre = "" Then
                                If ingles = "SI" Then
                                    nombre = "unknown"
                                Else
                                    nombre = "desconocido"
                                End If
                            End If

                            LConMascarilla.Text = nombre

                            Dim letra As New Font("lucida console", 9)
                            ' The name is drawn 11 pixels above the rectangle's top edge, with the
                            ' coordinates at its top-left corner.
                            dg.DrawString(nombre, letra, Brushes.AliceBlue, New Point(.X, .Y - 11))
                            dg.DrawString("X:" & .X & " Y:" & .Y, letra, Brushes.AliceBlue, New PointF(.X, .Y))
                            letra.Dispose()
                            dg.Dispose()
                        End With
                    Catch ex As System.Exception
                    End Try

                    NamePersons(t - 1) = prsn_name
                    NamePersons.Add("")
                Catch ex As System.Exception
                End Try

            Next

            ' Resets the per-frame face counter so that the next frame starts writing at slot 0.
            t = 0

            'Names concatenation of persons recognized
            For nnn = 0 To facesDetected(0).Length - 1
                names = names & NamePersons(nnn) & ", "
            Next
            'Show the faces procesed and recognized
            Pic_visor.Image = currentFrame.Bitmap
            ' names is built and then emptied within the same frame, so nothing reads it between
            ' frames.
            names = ""
            'Clear the list(vector) of names
            NamePersons.Clear()

        Catch ex As System.Exception
        End Try

    End Sub

    ''' <summary>
    ''' Redraws the image unscaled into a new bitmap of the same size and writes that copy, always
    ''' in BMP format whatever the file name says.
    ''' </summary>
    Public Sub SaveImageCopy(ByVal filename As String, ByVal image As Image)
        Dim bmp As New Bitmap(image.Width, image.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.DrawImageUnscaled(image, Point.Empty)
        g.Dispose()
        bmp.Save(filename, ImageFormat.Bmp)
        bmp.Dispose()
    End Sub


    ''' <summary>
    ''' Saves the face without a mask as mascarillacara0.bmp; it becomes cara0.bmp on the next load.
    ''' </summary>
    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        'GUARDA CARA SIN MASCARILLA
        Try
            Dim archivo As String

            ' Stopping the timer keeps FrameGrabber from replacing pic_rostroV while it is copied
            ' and saved; every path restarts the timer.
            tmr_deteccion.Stop()
            If pic_rostroV.Image IsNot Nothing Then
                pic_rostroR.Image = pic_rostroV.Image
                archivo = IO.Path.Combine(My.Application.Info.DirectoryPath, "caras", "mascarillacara0.bmp")
                'si extistia el archivo lo borra
                If File.Exists(archivo) Then My.Computer.FileSystem.DeleteFile(archivo)
                SaveImageCopy(archivo, pic_rostroR.Image)
                hecho = hecho + 1
                tmr_deteccion.Start()
            Else
                If ingles = "SI" Then
                    MsgBox("A valid face pattern has not been recognized yet.", vbInformation, "WARNING")
                Else
                    MsgBox("Todavía no se ha reconocido un patrón de rostro válido.", vbInformation, "AVISO")
                End If
                tmr_deteccion.Start()
            End If
        Catch ex As System.Exception
            tmr_deteccion.Start()
            ' Tried once more; the retry's sender is Nothing, so a save that keeps failing ends here.
            If sender IsNot Nothing Then KryptonButton1_Click(Nothing, e)
        End Try

    End Sub

    ''' <summary>
    ''' Always returns 100x100, the same size as the crops in FrameGrabber; aspect ratio is not
    ''' kept.
    ''' </summary>
    Public Shared Function ResizeImage(InputImage As Image) As Image
        Return (New Bitmap(InputImage, New Size(100, 100)))
    End Function

    ''' <summary>
    ''' Saves the face with a mask as mascarillacara1.bmp, mirroring KryptonButton1_Click.
    ''' </summary>
    Private Sub KryptonButton2_Click(sender As Object, e As EventArgs) Handles KryptonButton2.Click
        'Guardar Rostro con mascarilla
        Try
            Dim archivo As String
            tmr_deteccion.Stop()

            If pic_rostroV.Image IsNot Nothing Then
                pic_rostroR.Image = pic_rostroV.Image
                archivo = IO.Path.Combine(My.Application.Info.DirectoryPath, "caras", "mascarillacara1.bmp")
                'si extistia el archivo lo borra
                If File.Exists(archivo) Then My.Computer.FileSystem.DeleteFile(archivo)
                SaveImageCopy(archivo, pic_rostroR.Image)
                hecho = hecho + 1
                tmr_deteccion.Start()

            Else
                If ingles = "SI" Then
                    MsgBox("A valid face pattern has not been recognized yet.", vbInformation, "WARNING")
                Else
                    MsgBox("Todavía no se ha reconocido un patrón de rostro válido.", vbInformation, "AVISO")
                End If
                tmr_deteccion.Start()
            End If
            ' Re-running the load handler renames the new file to cara1.bmp right away, reopens
            ' the camera and sets hecho back to 0.
            frmCaras_Load(sender, e)
        Catch ex As System.Exception
            tmr_deteccion.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Copies img into bm2 first, because img is both the drawing target and the source; it then
    ''' paints the copy back through the colour matrix. Returns False instead of throwing on any
    ''' error.
    ''' </summary>
    Private Function draw_adjusted_image(img As Image, cm As ColorMatrix) As Boolean
        Try
            Dim bm2 As Bitmap = New Bitmap(img)
            Dim r As Rectangle = New Rectangle(0, 0, img.Width, img.Height)
            Dim attr As ImageAttributes = New ImageAttributes()
            attr.SetColorMatrix(cm)
            Dim gr As Graphics = Graphics.FromImage(img)
            gr.DrawImage(bm2, r, 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, attr)
            gr.Dispose()
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function
    Public Sub grayscale(ByRef img As Image)
        Dim cm As ColorMatrix
        cm = New ColorMatrix(New Single()() {
            New Single() {0.299, 0.299, 0.299, 0, 0},
            New Single() {0.587, 0.587, 0.587, 0, 0},
            New Single() {0.114, 0.114, 0.114, 0, 0},
            New Single() {0, 0, 0, 1, 0},
            New Single() {0, 0, 0, 0, 1}
        })
    End Sub

    ''' <summary>
    ''' Once two saves are counted, it resets the counter before showing the message, so the message
    ''' appears once per pair.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            If hecho >= 2 Then
                hecho = 0
                If ingles = "SI" Then
                    MsgBox("Now, close the application and restart it again so that the settings are established." & vbCrLf & "Reopen it to check for perfect recognition", vbExclamation, "WARNING")
                Else
                    MsgBox("Ahora, cierre la aplicación y vuelve a arrancarla para que los ajustes queden establecidos." & vbCrLf & "Vuelva a abrirlo para comprobar el perfecto reconocimiento.", vbExclamation, "AVISO")
                End If
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub KryptonButton3_Click(sender As Object, e As EventArgs) Handles KryptonButton3.Click
        ' Hides the form instead of closing it, so the instance and its fields remain.
        Me.Hide()
    End Sub

End Class
