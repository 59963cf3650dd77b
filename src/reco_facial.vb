Imports Emgu.CV
Imports Emgu.CV.CvEnum
Imports Emgu.CV.Structure
Imports Emgu.CV.UI

Imports System.IO 'Para trabajar con ficheros
Imports System.Text  'Para trabajar con cadenas de texto

Module reco_facial

    Public numLabels As Integer
    ''' <summary>
    ''' Shared state: init_reco_facial leaves it at 2 and saveNewFace counts on from it to the next
    ''' face file not yet saved.
    ''' </summary>
    Dim I As Integer


    'Directorio donde almacenamos las caras
    Public path_face As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "caras")
    'Imágenes de entrenamiento
    Public imagelist() As Image(Of Gray, Byte) = New Image(Of Gray, Byte)(0) {}

    'Imagen Descubierta (entrada)
    Public imagez As Image(Of Gray, Byte)
    'Array de nombres
    Public labellist() As String = New String(0) {}

    'Inicializacion
    Public Sub init_reco_facial()

        ' Index 0 holds the unmasked sample and index 1 the masked one, matching cara0.bmp and
        ' cara1.bmp.
        Dim etiq() As String = New String(1) {}
        Dim datos() As Image(Of Gray, Byte) = New Image(Of Gray, Byte)(1) {}
        I = 0

        Do While I <= 1
            If I >= 0 Then
                'Cargamos la imagen
                Dim img_cara As String = IO.Path.Combine(path_face, "cara" & I & ".bmp")
                ' New Bitmap throws when caraN.bmp is missing; nothing here catches it, and
                ' faceReconize calls this outside its Try, so the exception reaches its caller.
                Using img As Bitmap = New Bitmap(img_cara)
                    datos(I) = New Image(Of Gray, Byte)(img)
                End Using
                'Cargamos la etiqueta
                If I = 0 Then
                    If ingles = "SI" Then
                        etiq(0) = "WITHOUT Mask"
                    Else
                        etiq(0) = "SIN Mascarilla"
                    End If
                End If
                If I = 1 Then
                    If ingles = "SI" Then
                        etiq(1) = "WITH mask"
                    Else
                        etiq(1) = "Con Mascarilla"
                    End If
                End If
            End If
            I = I + 1
        Loop

        'Guardamos los datos
        imagelist = datos
        labellist = etiq
        ' Ends at 2; faceReconize passes it as the iteration limit of the training termination
        ' criteria.
        numLabels = I

    End Sub

    'Reconoce una cara a partir de un BMP
    Public Function faceReconize(bmp As Bitmap) As String

        'Inicializar elementos para reconocimiento
        init_reco_facial()
        imagez = New Image(Of Gray, Byte)(bmp)

        'Entrenamiento del discriminador.
        Dim eigenRecognizer As EigenObjectRecognizer = New EigenObjectRecognizer(imagelist, labellist, 3000, New MCvTermCriteria(numLabels, 0.001))

        'Reconociendo cara

        Dim tmp_name As String
        Try
            tmp_name = eigenRecognizer.Recognize(imagez)
        Catch ex As Exception
            ' Any exception from Recognize becomes this fixed text instead of propagating.
            tmp_name = "Desconocido"
        End Try


        Return tmp_name

    End Function

    Public Function GetIdPerson(name As String) As Integer

    End Function

    Public Sub saveNewFace(name As String, img As Bitmap)

        'Seleccionamos el número de cara
        Do
            I = I + 1
        Loop While File.Exists(IO.Path.Combine(path_face, "face" & I & ".bmp"))

        'Guardamos la imagen de la cara
        img.Save(IO.Path.Combine(path_face, "face" & I & ".bmp"))

        'Guardamos los datos de entrenamiento
        guardarDatos()
        cargarDatos()

    End Sub

    Public Sub guardarDatos()
        'Actualizamos localmente
        cargarDatos()


    End Sub

    Public Sub cargarDatos()

    End Sub

End Module
