''' <summary>
''' Shows an overlay that draws one tip from Entrada.KListboxConsejos with two images, then
''' dismisses itself on mouse movement or a key press. Mouse moves are counted in gTolerance, and
''' this form's Timer1 resets that count on every tick, so the count only measures moves since the
''' last tick. On dismissal the handlers stop Entrada.Timer1, leave Entrada.TimerActivacion enabled
''' and reset the shared tiempo and mostrado counters. The mouse path may also lock the workstation
''' once and warn about the mask. Paint picks its layout from the primary screen width.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Windows API call that locks the interactive session. It is reached only through the mouse
    ''' handler, when Kbloquear is checked and contadorbloqueo is still 0.
    ''' </summary>
    Public Declare Function LockWorkStation Lib "User32.dll" () As Long

    Public sDisplay() As String
    ''' <summary>
    ''' Counts MouseMove events since the last Timer1 tick. The mouse handler compares it with 4 and
    ''' 10 to tell a few stray moves from deliberate movement.
    ''' </summary>
    Private gTolerance As Integer

    ''' <summary>
    ''' InitializeComponent creates the designer controls, including PictureBox1, ImagenPro and
    ''' Timer1, which Paint and the timer handler use.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Dismisses the overlay based on how many moves arrived since the last Timer1 tick and, when
    ''' recognition is on, on the text frmCaras currently shows.
    ''' </summary>
    Private Sub frmMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' With no reset in between, the first move after a tick makes this 1, the fourth makes it
        ' 4, and so on.
        gTolerance = gTolerance + 1

        ' Trace with Kreconocimiento checked: moves 1 to 3 test the frmCaras label. Moves 4 to 10
        ' fail this test and also fail the ElseIf, so nothing happens. From move 11 the ElseIf
        ' closes the form whatever the label says. With Kreconocimiento unchecked, only the ElseIf
        ' applies, so the 11th move closes. If the label shows none of the four texts during moves
        ' 1 to 3, the form stays open.
        If Entrada.Kreconocimiento.Checked = True And gTolerance < 4 Then
            ' Both the Spanish and the English forms of the with-mask and without-mask results are
            ' accepted. Any other label text, such as an empty one, keeps the overlay up.
            If frmCaras.LConMascarilla.Text = "WITH mask" Or frmCaras.LConMascarilla.Text = "Con Mascarilla" Or frmCaras.LConMascarilla.Text = "SIN Mascarilla" Or frmCaras.LConMascarilla.Text = "WITHOUT Mask" Then
                ' Close does not leave the handler, so every step below still runs after the form
                ' starts closing.
                Me.Close()
                ' Entrada.Timer1 is stopped and TimerActivacion is restarted, which hands control
                ' back to Entrada's activation timer.
                Entrada.Timer1.Enabled = False
                Entrada.TimerActivacion.Enabled = True
                ''''****************BLOQUEO*******************
                If Entrada.Kbloquear.Checked = True Then
                    ' Clearing the checkbox makes the lock a one-time request. TimerActivacion is
                    ' paused while the lock happens.
                    Entrada.Kbloquear.Checked = False
                    tiempo = 0
                    Entrada.TimerActivacion.Enabled = False
                    ' contadorbloqueo acts as a latch. Once it is set to 1, nothing in this form
                    ' sets it back, so later dismissals do not lock again.
                    If contadorbloqueo = 0 Then
                        LockWorkStation()
                        contadorbloqueo = 1
                    End If
                    Entrada.Kbloquear.Checked = False
                    ' Whether or not a lock happened, TimerActivacion ends up enabled when this
                    ' block is left.
                    Entrada.TimerActivacion.Enabled = True
                End If

                ' Both shared counters restart from zero after every dismissal through this
                ' branch.
                mostrado = 0
                tiempo = 0
                ' Only the two without-mask texts lead to a warning. A with-mask result just
                ' closes the overlay.
                If frmCaras.LConMascarilla.Text = "SIN Mascarilla" Or frmCaras.LConMascarilla.Text = "WITHOUT Mask" Then
                    ' frmCaras is hidden before the modal MsgBox, so it is not left showing while
                    ' the box waits for the user.
                    frmCaras.Hide()
                    ' The language of the warning follows the shared ingles setting. Only the
                    ' exact value "SI" selects English.
                    If ingles = "SI" Then
                        MsgBox("Be careful, you don't wear the mask in front of the computer. Please put it on.", MsgBoxStyle.Exclamation, "SAFETY NOTICE")
                    Else
                        MsgBox("Ojo, no lleva la mascarilla delante del ordenador. Por favor, pongásela. Gracias.", MsgBoxStyle.Exclamation, "AVISO SEGURIDAD")
                    End If
                End If
            End If
        ElseIf gTolerance > 10 Then

            ' This fallback path does the same close, timer hand-off and one-time lock as the
            ' recognition path. It also always hides frmCaras and never shows a mask warning.
            frmCaras.Hide()
            Me.Close()
            Entrada.Timer1.Enabled = False
            Entrada.TimerActivacion.Enabled = True
            ''''****************BLOQUEO*******************
            If Entrada.Kbloquear.Checked = True Then
                Entrada.Kbloquear.Checked = False
                tiempo = 0
                Entrada.TimerActivacion.Enabled = False
                If contadorbloqueo = 0 Then
                    LockWorkStation()
                    contadorbloqueo = 1
                End If
                Entrada.Kbloquear.Checked = False
                Entrada.TimerActivacion.Enabled = True
            End If

            ' Both shared counters are reset here just as on the recognition path, so Entrada
            ' starts counting again from the same state.
            mostrado = 0
            tiempo = 0

        End If
        ' Lets pending window messages, including the close just requested, be processed before
        ' the handler returns.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Any key closes the overlay immediately, with no move count or recognition check. Unlike the
    ''' mouse path, it neither locks the station nor hides frmCaras.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Me.Close()
        Entrada.Timer1.Enabled = False

        ' This message is always in Spanish, because this handler does not check ingles.
        MsgBox("Ha tocado el teclado después de un tiempo inactivo, Por favor, aplíquese GEL desinfectante en las manos.", MsgBoxStyle.Exclamation, "APLICA MEDIDAS SEGURAS")
        tiempo = 0
        Entrada.TimerActivacion.Enabled = True
        mostrado = 0
    End Sub

    ''' <summary>
    ''' Redraws the tip text, its border and the image positions on every paint. The GDI objects
    ''' created below are disposed at the end of the handler.
    ''' </summary>
    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim imagenes As Object
        ' The image file is looked up next to the executable, and its contents are loaded only if
        ' the file exists.
        imagenes = IO.Path.Combine(Application.StartupPath, "imagenpro.png")
        Dim ancho As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim alto As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim Fuente As New Font("Arial", 24, FontStyle.Bold)
        Dim Fuentepeq As New Font("Arial", 16, FontStyle.Bold)
        Dim pincel2 As SolidBrush = New SolidBrush(Color.White)
        Dim stringFormat As New StringFormat(StringFormatFlags.FitBlackBox)
        Dim boligrafo2 As New Pen(Color.FromArgb(2078), 3.0F)
        stringFormat.Alignment = StringAlignment.Center

        ' A new Random is created on each paint, so the chosen tip can change on every repaint.
        Dim rRandom As New Random
        Dim nRandom As Integer

        ' Random.Next excludes its upper bound, so the index is always between 0 and Count - 1.
        ' The list must hold at least one item: with 0 items, Next(0, 0) returns 0 and Items(0)
        ' throws.
        nRandom = rRandom.Next(0, Entrada.KListboxConsejos.Items.Count)
        Dim sMensaje As String = Entrada.KListboxConsejos.Items(nRandom)

        Dim r As Integer
        ' A selected tip overrides the random one. SelectedIndex is -1 when nothing is selected,
        ' which keeps the random choice.
        r = Entrada.KListboxConsejos.SelectedIndex

        If r >= 0 Then
            sMensaje = Entrada.KListboxConsejos.Items(r)
        End If

        ' Layout is picked by exact primary screen width. A width matched by no block, such as
        ' 1536, draws no text or border and leaves the controls where they were. The 800 case uses
        ' the smaller 16-point font and a left margin of 20.
        If ancho = 800 Then
            ' Worked for 800x600: y = 600 / 2 - 50 = 250, height 250, x 20, width 780, so the box
            ' ends at x 800 and y 500. The / operator gives a Double, and that Double is rounded
            ' to an Integer here.
            Dim center_texto = New Rectangle(20, (alto / 2 - 50), 780, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuentepeq, pincel2, center_texto, stringFormat)

            ' Centres PictureBox1 horizontally and puts its bottom edge 100 pixels above
            ' mid-screen. For example, a 200-wide box at width 800 gets x = 400 - 100 = 300.
            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                ' Loaded once per overlay, from a copy in memory, so imagenpro.png is not kept
                ' open and repaints add no new bitmaps.
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ' Sending ImagenPro to the back lets other controls on the form draw over it.
                ImagenPro.SendToBack()
            End If
        End If


        ' This range also covers widths such as 1024 and 640. Each of those gets a 900-wide box
        ' starting at x 100, whatever the actual width.
        If ancho <= 1024 And ancho <> 800 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 900, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If


        ' 1280 is the only width that raises PictureBox1 by 80 instead of 100, so it sits 20
        ' pixels closer to the text.
        If ancho = 1280 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 1050, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 80))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If

        If ancho = 1366 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 1150, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If

        If ancho = 1440 Then
            Dim center_texto = New Rectangle(150, (alto / 2 - 50), 1100, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If


        If ancho = 1600 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 1400, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If

        If ancho = 1680 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 1500, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If

        ' Worked for 1920x1080: the box runs from x 100 to 1900 and from y 490 to 980. PictureBox1
        ' is centred at 960 - Width / 2, and ImagenPro's top is at y 640.
        If ancho = 1920 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 1800, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If

        If ancho = 2048 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 1900, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If

        If ancho = 2560 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 2300, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If


        If ancho = 2880 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 2600, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If

        If ancho = 3200 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 3000, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If


        If ancho = 3840 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 3600, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If


        If ancho = 4096 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 3850, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If


        If ancho = 5120 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 5000, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If

        If ancho = 6400 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 6200, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If

        If ancho = 7680 Then
            Dim center_texto = New Rectangle(100, (alto / 2 - 50), 7480, (alto / 2 - 50))
            e.Graphics.DrawRectangle(boligrafo2, center_texto)  'Border

            e.Graphics.DrawString(sMensaje, Fuente, pincel2, center_texto, stringFormat)

            PictureBox1.Location = New System.Drawing.Point(CInt(ancho / 2 - PictureBox1.Width / 2), CInt(alto / 2 - PictureBox1.Height - 100))

            If System.IO.File.Exists(imagenes) Then
                If ImagenPro.Image Is Nothing Then ImagenPro.Image = System.Drawing.Bitmap.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagenes)))
                ImagenPro.Location = New System.Drawing.Point(CInt(ancho / 2 - ImagenPro.Width / 2), CInt(alto / 2 + 100))
                ImagenPro.Visible = True
                ImagenPro.SendToBack()
            End If
        End If

        ' Fonts, brush, format and pen are created anew on each paint. Disposing them here
        ' releases their GDI handles before the next repaint.
        Fuente.Dispose()
        Fuentepeq.Dispose()
        pincel2.Dispose()
        stringFormat.Dispose()
        boligrafo2.Dispose()
    End Sub

    ''' <summary>
    ''' Each tick restarts the move count, so the 4 and 10 thresholds in the mouse handler apply
    ''' within one tick interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        gTolerance = 0
    End Sub


    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub
End Class
