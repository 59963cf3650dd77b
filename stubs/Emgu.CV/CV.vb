' Stand-in for Emgu CV 2.x (namespace Emgu.CV), which no registry serves here: images backed by
' a Bitmap, Haar cascade face detection, eigenface recognition, and a camera stand-in that reads
' its frames from the folder named by the environment variable EMGU_CAMERA.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading.Tasks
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
            If GetType(TColor) Is GetType(Gray) Then mapa = DesdeGrises(Grises(mapa), bmp.Width, bmp.Height)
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
                ' Any interpolation other than cubic or nearest neighbour, CV_INTER_AREA included,
                ' is drawn bilinear here, whereas OpenCV's area mode averages all the source
                ' pixels that each output pixel covers.
                g.DrawImage(mapa, New Rectangle(0, 0, width, height), 0, 0, mapa.Width, mapa.Height, GraphicsUnit.Pixel, bordes)
            End Using
            Return New Image(Of TColor, TDepth)(nuevo, True)
        End Function

        Public Function Copy(roi As Rectangle) As Image(Of TColor, TDepth)
            Return New Image(Of TColor, TDepth)(mapa.Clone(roi, PixelFormat.Format24bppRgb), True)
        End Function

        ''' <summary>
        ''' A thickness below 1 still draws only an outline here, whereas Emgu CV fills the
        ''' rectangle when the thickness is less than 1.
        ''' </summary>
        Public Sub Draw(rect As Rectangle, color As Bgr, thickness As Integer)
            Using g = Graphics.FromImage(mapa), lapiz As New Pen(Drawing.Color.FromArgb(CInt(color.Red), CInt(color.Green), CInt(color.Blue)), thickness)
                g.DrawRectangle(lapiz, rect)
            End Using
        End Sub

        ''' <summary>Runs the cascade over the image; index 0 of the result holds the objects found.</summary>
        Public Function DetectHaarCascade(haarObj As HaarCascade, scaleFactor As Double, minNeighbors As Integer,
                                          flag As HAAR_DETECTION_TYPE, minSize As Size) As MCvAvgComp()()
            ' The flag argument is ignored in this stub, so a mode such as Canny pruning changes
            ' nothing, unlike Emgu CV, where OpenCV uses the flag to choose how the detection
            ' runs.
            Return New MCvAvgComp()() {haarObj.Detectar(Grises(mapa), mapa.Width, mapa.Height, scaleFactor, minNeighbors, minSize)}
        End Function

        ''' <summary>The luminance of each pixel, row after row.</summary>
        Friend Shared Function Grises(bmp As Bitmap) As Byte()
            Dim datos = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
            Dim bytes(datos.Stride * bmp.Height - 1) As Byte
            Marshal.Copy(datos.Scan0, bytes, 0, bytes.Length)
            bmp.UnlockBits(datos)
            Dim gris(bmp.Width * bmp.Height - 1) As Byte
            For y = 0 To bmp.Height - 1
                For x = 0 To bmp.Width - 1
                    Dim p = y * datos.Stride + x * 3
                    gris(y * bmp.Width + x) = CByte((114 * bytes(p) + 587 * bytes(p + 1) + 299 * bytes(p + 2) + 500) \ 1000)
                Next
            Next
            Return gris
        End Function

        Private Shared Function DesdeGrises(gris As Byte(), ancho As Integer, alto As Integer) As Bitmap
            Dim bmp As New Bitmap(ancho, alto, PixelFormat.Format24bppRgb)
            Dim datos = bmp.LockBits(New Rectangle(0, 0, ancho, alto), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
            Dim bytes(datos.Stride * alto - 1) As Byte
            For y = 0 To alto - 1
                For x = 0 To ancho - 1
                    Dim p = y * datos.Stride + x * 3
                    bytes(p) = gris(y * ancho + x)
                    bytes(p + 1) = bytes(p)
                    bytes(p + 2) = bytes(p)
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
        ' The cascade flattened into arrays: stages hold runs of weak classifiers, a weak classifier
        ' a run of tree nodes and of leaves, a feature up to three weighted rectangles.
        Private ReadOnly ancho, alto As Integer
        Private ReadOnly umbralEtapa, umbral, hojas, pesos As Double()
        Private ReadOnly primerDebil, primerNodo, primeraHoja, izquierda, derecha, rasgo As Integer()
        Private ReadOnly rects As Rectangle(), cuantos As Integer()

        Public Sub New(fileName As String)
            Dim umbralEtapa As New List(Of Double), primerDebil As New List(Of Integer)
            Dim primerNodo As New List(Of Integer), primeraHoja As New List(Of Integer)
            Dim izquierda As New List(Of Integer), derecha As New List(Of Integer), rasgo As New List(Of Integer)
            Dim umbral As New List(Of Double), hojas As New List(Of Double)
            Dim rects As New List(Of Rectangle), pesos As New List(Of Double), cuantos As New List(Of Integer)
            Dim doc As New XmlDocument
            doc.Load(fileName)
            Dim cascada = doc.DocumentElement.FirstChild
            While cascada.NodeType <> XmlNodeType.Element
                cascada = cascada.NextSibling
            End While
            ' Only the newer cascade XML layout, with width, height, stages, weakClassifiers and
            ' features elements, is read here, whereas Emgu CV 2.x loads cascades through OpenCV's
            ' older storage format.
            ancho = CInt(cascada("width").InnerText)
            alto = CInt(cascada("height").InnerText)
            For Each e In Elementos(cascada("stages"))
                umbralEtapa.Add(Numero(e("stageThreshold").InnerText))
                primerDebil.Add(primerNodo.Count)
                For Each w In Elementos(e("weakClassifiers"))
                    primerNodo.Add(izquierda.Count)
                    primeraHoja.Add(hojas.Count)
                    Dim nodos = Numeros(w("internalNodes").InnerText)
                    For i = 0 To nodos.Length - 1 Step 4
                        izquierda.Add(CInt(nodos(i)))
                        derecha.Add(CInt(nodos(i + 1)))
                        rasgo.Add(CInt(nodos(i + 2)))
                        umbral.Add(nodos(i + 3))
                    Next
                    hojas.AddRange(Numeros(w("leafValues").InnerText))
                Next
            Next
            primerDebil.Add(primerNodo.Count)
            For Each f In Elementos(cascada("features"))
                Dim partes = Elementos(f("rects")).Select(Function(r) Numeros(r.InnerText)).ToList()
                cuantos.Add(partes.Count)
                For k = 0 To 2
                    Dim v = If(k < partes.Count, partes(k), {0.0, 0, 0, 0, 0})
                    rects.Add(New Rectangle(CInt(v(0)), CInt(v(1)), CInt(v(2)), CInt(v(3))))
                    pesos.Add(v(4))
                Next
            Next
            Me.umbralEtapa = umbralEtapa.ToArray()
            Me.primerDebil = primerDebil.ToArray()
            Me.primerNodo = primerNodo.ToArray()
            Me.primeraHoja = primeraHoja.ToArray()
            Me.izquierda = izquierda.ToArray()
            Me.derecha = derecha.ToArray()
            Me.rasgo = rasgo.ToArray()
            Me.umbral = umbral.ToArray()
            Me.hojas = hojas.ToArray()
            Me.rects = rects.ToArray()
            Me.pesos = pesos.ToArray()
            Me.cuantos = cuantos.ToArray()
        End Sub

        Private Shared Function Elementos(nodo As XmlNode) As IEnumerable(Of XmlNode)
            Return nodo.ChildNodes.Cast(Of XmlNode)().Where(Function(n) n.NodeType = XmlNodeType.Element)
        End Function

        Private Shared Function Numero(texto As String) As Double
            Return Double.Parse(texto.Trim(), Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Numeros(texto As String) As Double()
            Return texto.Split({" "c, vbLf(0), vbCr(0), vbTab(0)}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Numero).ToArray()
        End Function

        ''' <summary>
        ''' Slides the cascade's window over the image shrunk by 1, scaleFactor, scaleFactor²...
        ''' and groups the windows that pass every stage.
        ''' </summary>
        Friend Function Detectar(gris As Byte(), anchoImg As Integer, altoImg As Integer, scaleFactor As Double, minNeighbors As Integer, minSize As Size) As MCvAvgComp()
            Dim escalas As New List(Of Double)
            Dim escala = 1.0
            Do While anchoImg / escala >= ancho AndAlso altoImg / escala >= alto
                If ancho * escala >= minSize.Width AndAlso alto * escala >= minSize.Height Then escalas.Add(escala)
                escala *= scaleFactor
            Loop
            ' The scales are searched side by side on the processor's cores, as OpenCV does.
            Dim porEscala(escalas.Count - 1) As List(Of Rectangle)
            Parallel.For(0, escalas.Count, Sub(i) porEscala(i) = Buscar(gris, anchoImg, altoImg, escalas(i)))
            ' With minNeighbors 0 the raw windows are still merged here, whereas OpenCV returns
            ' them ungrouped; and since Agrupar keeps groups of at least minNeighbors, a group of
            ' exactly minNeighbors windows survives here but would be dropped by OpenCV, which
            ' keeps only groups larger than the threshold.
            Return Agrupar(porEscala.SelectMany(Function(l) l).ToList(), minNeighbors, 0.2)
        End Function

        Private Function Buscar(gris As Byte(), anchoImg As Integer, altoImg As Integer, escala As Double) As List(Of Rectangle)
            Dim candidatos As New List(Of Rectangle)
            Dim w = CInt(Math.Floor(anchoImg / escala)), h = CInt(Math.Floor(altoImg / escala)), paso = w + 1
            Dim suma((w + 1) * (h + 1) - 1) As Integer, cuadrados((w + 1) * (h + 1) - 1) As Double
            Integrales(Reducir(gris, anchoImg, altoImg, w, h), w, h, suma, cuadrados)
            ' The rectangles' corners as offsets from the window's corner in the integral image.
            Dim esquinas(rects.Length * 4 - 1) As Integer
            For k = 0 To rects.Length - 1
                Dim r = rects(k)
                esquinas(4 * k) = r.Top * paso + r.Left
                esquinas(4 * k + 1) = r.Top * paso + r.Right
                esquinas(4 * k + 2) = r.Bottom * paso + r.Left
                esquinas(4 * k + 3) = r.Bottom * paso + r.Right
            Next
            Dim salto = If(escala > 2, 1, 2)
            For y = 0 To h - alto Step salto
                For x = 0 To w - ancho Step salto
                    If Acepta(suma, cuadrados, y * paso + x, paso, esquinas) Then
                        candidatos.Add(New Rectangle(CInt(Math.Round(x * escala)), CInt(Math.Round(y * escala)),
                                                     CInt(Math.Round(ancho * escala)), CInt(Math.Round(alto * escala))))
                    End If
                Next
            Next
            Return candidatos
        End Function

        Private Shared Function Reducir(gris As Byte(), anchoImg As Integer, altoImg As Integer, w As Integer, h As Integer) As Byte()
            ' Bilinear, in fixed point with 8 bits for the fraction.
            Dim salida(w * h - 1) As Byte
            Dim columnas(w - 1) As Integer, pesosX(w - 1) As Integer
            For x = 0 To w - 1
                Dim sx = Math.Min(anchoImg - 1.0, Math.Max(0.0, (x + 0.5) * anchoImg / w - 0.5))
                columnas(x) = Math.Min(anchoImg - 2, CInt(Math.Floor(sx)))
                pesosX(x) = CInt((sx - columnas(x)) * 256)
            Next
            For y = 0 To h - 1
                Dim sy = Math.Min(altoImg - 1.0, Math.Max(0.0, (y + 0.5) * altoImg / h - 0.5))
                Dim y0 = Math.Min(altoImg - 2, CInt(Math.Floor(sy))), ay = CInt((sy - y0) * 256)
                Dim f0 = y0 * anchoImg, f1 = f0 + anchoImg
                For x = 0 To w - 1
                    Dim c = columnas(x), ax = pesosX(x)
                    Dim arriba = gris(f0 + c) * (256 - ax) + gris(f0 + c + 1) * ax
                    Dim abajo = gris(f1 + c) * (256 - ax) + gris(f1 + c + 1) * ax
                    salida(y * w + x) = CByte((arriba * (256 - ay) + abajo * ay + 32768) >> 16)
                Next
            Next
            Return salida
        End Function

        Private Shared Sub Integrales(gris As Byte(), w As Integer, h As Integer, suma As Integer(), cuadrados As Double())
            Dim paso = w + 1
            For y = 1 To h
                Dim fila = 0, filaCuadrados = 0.0
                For x = 1 To w
                    Dim v As Integer = gris((y - 1) * w + x - 1)
                    fila += v
                    filaCuadrados += v * v
                    suma(y * paso + x) = suma((y - 1) * paso + x) + fila
                    cuadrados(y * paso + x) = cuadrados((y - 1) * paso + x) + filaCuadrados
                Next
            Next
        End Sub

        Private Function Acepta(suma As Integer(), cuadrados As Double(), b As Integer, paso As Integer, esquinas As Integer()) As Boolean
            ' Feature values are divided by the spread of the window less a one pixel border.
            Dim a0 = b + paso + 1, a1 = b + paso + ancho - 1, a2 = b + (alto - 1) * paso + 1, a3 = b + (alto - 1) * paso + ancho - 1
            Dim n = (ancho - 2) * (alto - 2)
            Dim s As Double = suma(a3) - suma(a1) - suma(a2) + suma(a0)
            Dim nf = n * (cuadrados(a3) - cuadrados(a1) - cuadrados(a2) + cuadrados(a0)) - s * s
            nf = If(nf > 0, Math.Sqrt(nf), 1.0)
            Dim umbralEtapa = Me.umbralEtapa, primerDebil = Me.primerDebil, primerNodo = Me.primerNodo, primeraHoja = Me.primeraHoja
            Dim izquierda = Me.izquierda, derecha = Me.derecha, rasgo = Me.rasgo, umbral = Me.umbral, hojas = Me.hojas
            Dim pesos = Me.pesos, cuantos = Me.cuantos
            For etapa = 0 To umbralEtapa.Length - 1
                Dim total = 0.0
                For d = primerDebil(etapa) To primerDebil(etapa + 1) - 1
                    Dim nodo = primerNodo(d)
                    Do
                        Dim f = rasgo(nodo), k = 3 * f, e = 12 * f
                        Dim valor = pesos(k) * (suma(b + esquinas(e + 3)) - suma(b + esquinas(e + 1)) - suma(b + esquinas(e + 2)) + suma(b + esquinas(e))) +
                                    pesos(k + 1) * (suma(b + esquinas(e + 7)) - suma(b + esquinas(e + 5)) - suma(b + esquinas(e + 6)) + suma(b + esquinas(e + 4)))
                        If cuantos(f) > 2 Then
                            valor += pesos(k + 2) * (suma(b + esquinas(e + 11)) - suma(b + esquinas(e + 9)) - suma(b + esquinas(e + 10)) + suma(b + esquinas(e + 8)))
                        End If
                        Dim siguiente = If(valor < umbral(nodo) * nf, izquierda(nodo), derecha(nodo))
                        If siguiente <= 0 Then
                            total += hojas(primeraHoja(d) - siguiente)
                            Exit Do
                        End If
                        nodo = primerNodo(d) + siguiente
                    Loop
                Next
                If total < umbralEtapa(etapa) Then Return False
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
            Return Image(Of Gray, Byte).Grises(img.Bitmap).Select(Function(b) CDbl(b)).ToArray()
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

        ''' <summary>
        ''' This is only the width of the first image file, read once in the constructor, whereas
        ''' Emgu CV asks the camera for its frame width; files later in the folder may have other
        ''' sizes.
        ''' </summary>
        Public ReadOnly Property Width As Integer

        ''' <summary>
        ''' Frames wrap back to the first file after the last one, so this stub never returns
        ''' Nothing, whereas Emgu CV returns Nothing when no frame can be grabbed.
        ''' </summary>
        Public Function QueryFrame() As Image(Of Bgr, Byte)
            Dim foto = fotos(siguiente)
            siguiente = (siguiente + 1) Mod fotos.Length
            Using bmp As New Bitmap(foto)
                Return New Image(Of Bgr, Byte)(bmp)
            End Using
        End Function
    End Class

End Namespace
