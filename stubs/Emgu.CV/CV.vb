' Stand-in for Emgu CV 2.x (namespace Emgu.CV), which no registry serves here: images backed by
' a Bitmap, Haar cascade face detection, eigenface recognition, and a camera stand-in that reads
' its frames from the folder named by the environment variable EMGU_CAMERA.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml
Imports Emgu.CV.CvEnum
Imports Emgu.CV.Structure

Namespace Emgu.CV

    ''' <summary>
    ''' An image whose pixels are its own 24-bit Bitmap, so drawing on Bitmap changes the image.
    ''' A Gray image keeps the luminance in all three channels.
    ''' </summary>
    Public Class Image(Of TColor, TDepth)
        Private ReadOnly mapa As Bitmap

        Public Sub New(bmp As Bitmap)
            mapa = New Bitmap(bmp.Width, bmp.Height, PixelFormat.Format24bppRgb)
            Using g = Graphics.FromImage(mapa)
                g.DrawImage(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            If GetType(TColor) Is GetType(Gray) Then mapa = DesdeGrises(Grises(mapa))
        End Sub

        Private Sub New(bmp As Bitmap, propio As Boolean)
            mapa = bmp
        End Sub

        Public ReadOnly Property Bitmap As Bitmap
            Get
                Return mapa
            End Get
        End Property

        Public Function Convert(Of TOtherColor, TOtherDepth)() As Image(Of TOtherColor, TOtherDepth)
            Return New Image(Of TOtherColor, TOtherDepth)(mapa)
        End Function

        Public Function Resize(width As Integer, height As Integer, interpolationType As INTER) As Image(Of TColor, TDepth)
            Dim nuevo As New Bitmap(width, height, PixelFormat.Format24bppRgb)
            Using g = Graphics.FromImage(nuevo), bordes As New ImageAttributes
                bordes.SetWrapMode(WrapMode.TileFlipXY)
                g.InterpolationMode = If(interpolationType = INTER.CV_INTER_CUBIC, InterpolationMode.HighQualityBicubic,
                                         If(interpolationType = INTER.CV_INTER_NN, InterpolationMode.NearestNeighbor, InterpolationMode.Bilinear))
                g.DrawImage(mapa, New Rectangle(0, 0, width, height), 0, 0, mapa.Width, mapa.Height, GraphicsUnit.Pixel, bordes)
            End Using
            Return New Image(Of TColor, TDepth)(nuevo, True)
        End Function

        Public Function Copy(roi As Rectangle) As Image(Of TColor, TDepth)
            Return New Image(Of TColor, TDepth)(mapa.Clone(roi, PixelFormat.Format24bppRgb), True)
        End Function

        Public Sub Draw(rect As Rectangle, color As Bgr, thickness As Integer)
            Using g = Graphics.FromImage(mapa), lapiz As New Pen(Drawing.Color.FromArgb(CInt(color.Red), CInt(color.Green), CInt(color.Blue)), thickness)
                g.DrawRectangle(lapiz, rect)
            End Using
        End Sub

        ''' <summary>Runs the cascade over the image; index 0 of the result holds the objects found.</summary>
        Public Function DetectHaarCascade(haarObj As HaarCascade, scaleFactor As Double, minNeighbors As Integer,
                                          flag As HAAR_DETECTION_TYPE, minSize As Size) As MCvAvgComp()()
            Return New MCvAvgComp()() {haarObj.Detectar(Grises(mapa), scaleFactor, minNeighbors, minSize)}
        End Function

        Friend Shared Function Grises(bmp As Bitmap) As Byte(,)
            Dim datos = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
            Dim bytes(datos.Stride * bmp.Height - 1) As Byte
            Marshal.Copy(datos.Scan0, bytes, 0, bytes.Length)
            bmp.UnlockBits(datos)
            Dim gris(bmp.Height - 1, bmp.Width - 1) As Byte
            For y = 0 To bmp.Height - 1
                For x = 0 To bmp.Width - 1
                    Dim p = y * datos.Stride + x * 3
                    gris(y, x) = CByte(Math.Min(255, Math.Round(0.114 * bytes(p) + 0.587 * bytes(p + 1) + 0.299 * bytes(p + 2))))
                Next
            Next
            Return gris
        End Function

        Private Shared Function DesdeGrises(gris As Byte(,)) As Bitmap
            Dim alto = gris.GetLength(0), ancho = gris.GetLength(1)
            Dim bmp As New Bitmap(ancho, alto, PixelFormat.Format24bppRgb)
            Dim datos = bmp.LockBits(New Rectangle(0, 0, ancho, alto), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
            Dim bytes(datos.Stride * alto - 1) As Byte
            For y = 0 To alto - 1
                For x = 0 To ancho - 1
                    Dim p = y * datos.Stride + x * 3
                    bytes(p) = gris(y, x)
                    bytes(p + 1) = gris(y, x)
                    bytes(p + 2) = gris(y, x)
                Next
            Next
            Marshal.Copy(bytes, 0, datos.Scan0, bytes.Length)
            bmp.UnlockBits(datos)
            Return bmp
        End Function
    End Class

    ''' <summary>
    ''' An OpenCV cascade classifier (the XML format with stages, weak classifiers and Haar
    ''' features), run as OpenCV does: an image pyramid, integral images, variance-normalised
    ''' feature values and grouping of the raw detections.
    ''' </summary>
    Public Class HaarCascade
        Private Class Rasgo
            Public Rects As Rectangle()
            Public Pesos As Double()
        End Class

        Private Class Debil
            Public Izquierda, Derecha, Rasgos As Integer()
            Public Umbrales, Hojas As Double()
        End Class

        Private Class Etapa
            Public Umbral As Double
            Public Debiles As New List(Of Debil)
        End Class

        Private ReadOnly ancho, alto As Integer
        Private ReadOnly etapas As New List(Of Etapa)
        Private ReadOnly rasgos As New List(Of Rasgo)

        Public Sub New(fileName As String)
            Dim doc As New XmlDocument
            doc.Load(fileName)
            Dim cascada = doc.DocumentElement.FirstChild
            While cascada.NodeType <> XmlNodeType.Element
                cascada = cascada.NextSibling
            End While
            ancho = CInt(cascada("width").InnerText)
            alto = CInt(cascada("height").InnerText)
            For Each e As XmlNode In cascada("stages").ChildNodes
                If e.NodeType <> XmlNodeType.Element Then Continue For
                Dim etapa As New Etapa With {.Umbral = Numero(e("stageThreshold").InnerText)}
                For Each w As XmlNode In e("weakClassifiers").ChildNodes
                    If w.NodeType <> XmlNodeType.Element Then Continue For
                    Dim nodos = Numeros(w("internalNodes").InnerText)
                    Dim n = nodos.Length \ 4
                    Dim d As New Debil With {.Izquierda = New Integer(n - 1) {}, .Derecha = New Integer(n - 1) {},
                        .Rasgos = New Integer(n - 1) {}, .Umbrales = New Double(n - 1) {}, .Hojas = Numeros(w("leafValues").InnerText)}
                    For i = 0 To n - 1
                        d.Izquierda(i) = CInt(nodos(4 * i))
                        d.Derecha(i) = CInt(nodos(4 * i + 1))
                        d.Rasgos(i) = CInt(nodos(4 * i + 2))
                        d.Umbrales(i) = nodos(4 * i + 3)
                    Next
                    etapa.Debiles.Add(d)
                Next
                etapas.Add(etapa)
            Next
            For Each f As XmlNode In cascada("features").ChildNodes
                If f.NodeType <> XmlNodeType.Element Then Continue For
                Dim rects As New List(Of Rectangle), pesos As New List(Of Double)
                For Each r As XmlNode In f("rects").ChildNodes
                    If r.NodeType <> XmlNodeType.Element Then Continue For
                    Dim v = Numeros(r.InnerText)
                    rects.Add(New Rectangle(CInt(v(0)), CInt(v(1)), CInt(v(2)), CInt(v(3))))
                    pesos.Add(v(4))
                Next
                rasgos.Add(New Rasgo With {.Rects = rects.ToArray(), .Pesos = pesos.ToArray()})
            Next
        End Sub

        Private Shared Function Numero(texto As String) As Double
            Return Double.Parse(texto.Trim(), Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Numeros(texto As String) As Double()
            Return texto.Split({" "c, vbLf(0), vbCr(0), vbTab(0)}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Numero).ToArray()
        End Function

        Friend Function Detectar(gris As Byte(,), scaleFactor As Double, minNeighbors As Integer, minSize As Size) As MCvAvgComp()
            Dim altoImg = gris.GetLength(0), anchoImg = gris.GetLength(1)
            Dim candidatos As New List(Of Rectangle)
            Dim escala = 1.0
            Do While anchoImg / escala >= ancho AndAlso altoImg / escala >= alto
                If ancho * escala >= minSize.Width AndAlso alto * escala >= minSize.Height Then
                    Dim w = CInt(Math.Floor(anchoImg / escala)), h = CInt(Math.Floor(altoImg / escala))
                    Dim suma(h, w) As Long, cuadrados(h, w) As Double
                    Integrales(Reducir(gris, w, h), suma, cuadrados)
                    Dim paso = If(escala > 2, 1, 2)
                    For y = 0 To h - alto Step paso
                        For x = 0 To w - ancho Step paso
                            If Acepta(suma, cuadrados, x, y) Then
                                candidatos.Add(New Rectangle(CInt(Math.Round(x * escala)), CInt(Math.Round(y * escala)),
                                                             CInt(Math.Round(ancho * escala)), CInt(Math.Round(alto * escala))))
                            End If
                        Next
                    Next
                End If
                escala *= scaleFactor
            Loop
            Return Agrupar(candidatos, minNeighbors, 0.2)
        End Function

        Private Shared Function Reducir(gris As Byte(,), w As Integer, h As Integer) As Byte(,)
            Dim altoImg = gris.GetLength(0), anchoImg = gris.GetLength(1)
            Dim salida(h - 1, w - 1) As Byte
            Dim fx = anchoImg / w, fy = altoImg / h
            For y = 0 To h - 1
                Dim sy = Math.Min(altoImg - 1.0, Math.Max(0.0, (y + 0.5) * fy - 0.5))
                Dim y0 = CInt(Math.Floor(sy)), y1 = Math.Min(altoImg - 1, y0 + 1), ay = sy - y0
                For x = 0 To w - 1
                    Dim sx = Math.Min(anchoImg - 1.0, Math.Max(0.0, (x + 0.5) * fx - 0.5))
                    Dim x0 = CInt(Math.Floor(sx)), x1 = Math.Min(anchoImg - 1, x0 + 1), ax = sx - x0
                    Dim v = (gris(y0, x0) * (1 - ax) + gris(y0, x1) * ax) * (1 - ay) + (gris(y1, x0) * (1 - ax) + gris(y1, x1) * ax) * ay
                    salida(y, x) = CByte(Math.Round(v))
                Next
            Next
            Return salida
        End Function

        Private Shared Sub Integrales(gris As Byte(,), suma As Long(,), cuadrados As Double(,))
            For y = 1 To gris.GetLength(0)
                Dim fila As Long = 0, filaCuadrados As Double = 0
                For x = 1 To gris.GetLength(1)
                    Dim v As Long = gris(y - 1, x - 1)
                    fila += v
                    filaCuadrados += v * v
                    suma(y, x) = suma(y - 1, x) + fila
                    cuadrados(y, x) = cuadrados(y - 1, x) + filaCuadrados
                Next
            Next
        End Sub

        Private Function Acepta(suma As Long(,), cuadrados As Double(,), x As Integer, y As Integer) As Boolean
            ' Normalised by the standard deviation of the window less a one pixel border.
            Dim n = (ancho - 2) * (alto - 2)
            Dim s = CDbl(suma(y + alto - 1, x + ancho - 1) + suma(y + 1, x + 1) - suma(y + 1, x + ancho - 1) - suma(y + alto - 1, x + 1))
            Dim q = cuadrados(y + alto - 1, x + ancho - 1) + cuadrados(y + 1, x + 1) - cuadrados(y + 1, x + ancho - 1) - cuadrados(y + alto - 1, x + 1)
            Dim nf = n * q - s * s
            nf = If(nf > 0, Math.Sqrt(nf), 1.0)
            For Each etapa In etapas
                Dim total = 0.0
                For Each d In etapa.Debiles
                    Dim i = 0
                    Do
                        Dim f = rasgos(d.Rasgos(i))
                        Dim valor = 0.0
                        For k = 0 To f.Rects.Length - 1
                            Dim r = f.Rects(k)
                            valor += f.Pesos(k) * (suma(y + r.Bottom, x + r.Right) + suma(y + r.Top, x + r.Left) - suma(y + r.Top, x + r.Right) - suma(y + r.Bottom, x + r.Left))
                        Next
                        i = If(valor / nf < d.Umbrales(i), d.Izquierda(i), d.Derecha(i))
                    Loop While i > 0
                    total += d.Hojas(-i)
                Next
                If total < etapa.Umbral Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' Joins similar rectangles into one averaged rectangle, keeps those made of at least
        ''' minNeighbors detections, and drops one that lies inside a stronger one.
        ''' </summary>
        Private Shared Function Agrupar(rects As List(Of Rectangle), minNeighbors As Integer, eps As Double) As MCvAvgComp()
            Dim clase(rects.Count - 1) As Integer
            For i = 0 To rects.Count - 1
                clase(i) = i
            Next
            Dim raiz = Function(i As Integer)
                           While clase(i) <> i
                               i = clase(i)
                           End While
                           Return i
                       End Function
            For i = 0 To rects.Count - 1
                For j = i + 1 To rects.Count - 1
                    Dim a = rects(i), b = rects(j)
                    Dim delta = eps * (Math.Min(a.Width, b.Width) + Math.Min(a.Height, b.Height)) * 0.5
                    If Math.Abs(a.X - b.X) <= delta AndAlso Math.Abs(a.Y - b.Y) <= delta AndAlso
                       Math.Abs(a.Right - b.Right) <= delta AndAlso Math.Abs(a.Bottom - b.Bottom) <= delta Then
                        clase(raiz(i)) = raiz(j)
                    End If
                Next
            Next
            Dim grupos = Enumerable.Range(0, rects.Count).GroupBy(raiz).
                Select(Function(g) New MCvAvgComp With {.neighbors = g.Count(), .rect = New Rectangle(
                    CInt(Math.Round(g.Average(Function(k) rects(k).X))), CInt(Math.Round(g.Average(Function(k) rects(k).Y))),
                    CInt(Math.Round(g.Average(Function(k) rects(k).Width))), CInt(Math.Round(g.Average(Function(k) rects(k).Height))))}).
                Where(Function(c) c.neighbors >= minNeighbors).ToList()
            Return grupos.Where(Function(c) Not grupos.Any(Function(o)
                                     Dim dx = o.rect.Width * eps, dy = o.rect.Height * eps
                                     Return Not o.Equals(c) AndAlso c.rect.X >= o.rect.X - dx AndAlso c.rect.Y >= o.rect.Y - dy AndAlso
                                         c.rect.Right <= o.rect.Right + dx AndAlso c.rect.Bottom <= o.rect.Bottom + dy AndAlso
                                         (o.neighbors > Math.Max(3, c.neighbors) OrElse c.neighbors < 3)
                                 End Function)).ToArray()
        End Function
    End Class

    ''' <summary>
    ''' Eigenface recogniser: the training images' principal components, and the label of the
    ''' training image nearest in eigenspace when that distance is under the threshold.
    ''' </summary>
    Public Class EigenObjectRecognizer
        Private ReadOnly media As Double()
        Private ReadOnly eigenCaras As New List(Of Double())
        Private ReadOnly proyecciones As New List(Of Double())
        Private ReadOnly etiquetas As String()
        Private ReadOnly umbral As Double

        Public Sub New(images As Image(Of Gray, Byte)(), labels As String(), eigenDistanceThreshold As Double, ByRef termCrit As MCvTermCriteria)
            etiquetas = labels
            umbral = eigenDistanceThreshold
            Dim datos = images.Select(Function(i) Vector(i)).ToArray()
            Dim n = datos.Length, largo = datos(0).Length
            media = New Double(largo - 1) {}
            For Each d In datos
                For p = 0 To largo - 1
                    media(p) += d(p) / n
                Next
            Next
            Dim centrados = datos.Select(Function(d) d.Select(Function(v, p) v - media(p)).ToArray()).ToArray()
            ' The small n x n matrix of the centred images has the same non-zero eigenvalues as
            ' their covariance; its eigenvectors combine the images into the eigenfaces.
            Dim c(n - 1, n - 1) As Double
            For i = 0 To n - 1
                For j = 0 To n - 1
                    c(i, j) = Producto(centrados(i), centrados(j))
                Next
            Next
            Dim valores As Double() = Nothing, vectores As Double(,) = Nothing
            Jacobi(c, valores, vectores)
            For Each k In Enumerable.Range(0, n).OrderByDescending(Function(i) valores(i)).Take(termCrit.max_iter)
                If valores(k) <= 0.000001 * Math.Max(1.0, valores.Max()) Then Exit For
                Dim cara(largo - 1) As Double
                For i = 0 To n - 1
                    For p = 0 To largo - 1
                        cara(p) += vectores(i, k) * centrados(i)(p)
                    Next
                Next
                Dim norma = Math.Sqrt(Producto(cara, cara))
                eigenCaras.Add(cara.Select(Function(v) v / norma).ToArray())
            Next
            For Each d In datos
                proyecciones.Add(Proyectar(d))
            Next
        End Sub

        Public Function Recognize(image As Image(Of Gray, Byte)) As String
            Dim p = Proyectar(Vector(image))
            Dim mejor = -1, distancia = Double.MaxValue
            For i = 0 To proyecciones.Count - 1
                Dim d = Math.Sqrt(proyecciones(i).Select(Function(v, k) (v - p(k)) ^ 2).Sum())
                If d < distancia Then
                    distancia = d
                    mejor = i
                End If
            Next
            Return If(mejor >= 0 AndAlso (umbral <= 0 OrElse distancia < umbral), etiquetas(mejor), "")
        End Function

        Private Function Proyectar(d As Double()) As Double()
            Return eigenCaras.Select(Function(cara) d.Select(Function(v, p) (v - media(p)) * cara(p)).Sum()).ToArray()
        End Function

        Private Shared Function Vector(img As Image(Of Gray, Byte)) As Double()
            Return Image(Of Gray, Byte).Grises(img.Bitmap).Cast(Of Byte)().Select(Function(b) CDbl(b)).ToArray()
        End Function

        Private Shared Function Producto(a As Double(), b As Double()) As Double
            Dim s = 0.0
            For i = 0 To a.Length - 1
                s += a(i) * b(i)
            Next
            Return s
        End Function

        ''' <summary>Eigenvalues and eigenvectors (columns) of a symmetric matrix by Jacobi rotations.</summary>
        Private Shared Sub Jacobi(m As Double(,), ByRef valores As Double(), ByRef vectores As Double(,))
            Dim n = m.GetLength(0)
            Dim a = CType(m.Clone(), Double(,))
            vectores = New Double(n - 1, n - 1) {}
            For i = 0 To n - 1
                vectores(i, i) = 1
            Next
            For barrido = 1 To 100
                Dim fuera = 0.0
                For p = 0 To n - 1
                    For q = p + 1 To n - 1
                        fuera += a(p, q) ^ 2
                    Next
                Next
                If fuera < 0.000000000001 Then Exit For
                For p = 0 To n - 1
                    For q = p + 1 To n - 1
                        If a(p, q) = 0 Then Continue For
                        Dim theta = (a(q, q) - a(p, p)) / (2 * a(p, q))
                        Dim t = Math.Sign(theta + 0.0000000000001) / (Math.Abs(theta) + Math.Sqrt(theta * theta + 1))
                        Dim co = 1 / Math.Sqrt(t * t + 1), si = t * co
                        For k = 0 To n - 1
                            Dim akp = a(k, p), akq = a(k, q)
                            a(k, p) = co * akp - si * akq
                            a(k, q) = si * akp + co * akq
                        Next
                        For k = 0 To n - 1
                            Dim apk = a(p, k), aqk = a(q, k)
                            a(p, k) = co * apk - si * aqk
                            a(q, k) = si * apk + co * aqk
                        Next
                        For k = 0 To n - 1
                            Dim vkp = vectores(k, p), vkq = vectores(k, q)
                            vectores(k, p) = co * vkp - si * vkq
                            vectores(k, q) = si * vkp + co * vkq
                        Next
                    Next
                Next
            Next
            valores = New Double(n - 1) {}
            For i = 0 To n - 1
                valores(i) = a(i, i)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Camera stand-in: the image files of the folder named by EMGU_CAMERA, in name order, are its
    ''' frames, over and over. Without that folder or any image in it there is no camera.
    ''' </summary>
    Public Class Capture
        Private ReadOnly fotos As String()
        Private siguiente As Integer

        Public Sub New()
            Dim carpeta = Environment.GetEnvironmentVariable("EMGU_CAMERA")
            If String.IsNullOrEmpty(carpeta) OrElse Not Directory.Exists(carpeta) Then Throw New NullReferenceException("No camera found")
            fotos = Directory.GetFiles(carpeta).Where(Function(f) {".png", ".jpg", ".jpeg", ".bmp", ".gif"}.Contains(Path.GetExtension(f).ToLowerInvariant())).
                OrderBy(Function(f) f, StringComparer.Ordinal).ToArray()
            If fotos.Length = 0 Then Throw New NullReferenceException("No camera found")
            Using primera As New Bitmap(fotos(0))
                Width = primera.Width
            End Using
        End Sub

        Public ReadOnly Property Width As Integer

        Public Function QueryFrame() As Image(Of Bgr, Byte)
            Dim foto = fotos(siguiente)
            siguiente = (siguiente + 1) Mod fotos.Length
            Using bmp As New Bitmap(foto)
                Return New Image(Of Bgr, Byte)(bmp)
            End Using
        End Function
    End Class

End Namespace
