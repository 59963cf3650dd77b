' Handles the Entrada form's ribbon and panel events for help, credits, external links, user tips
' and window-ventilation reminders. Each user-facing message picks English or Spanish by testing
' the shared ingles field against "SI". Link buttons ask for confirmation and pass a fixed URL to
' NavigateWebURL. The credits, help and professional-mode toggles share one panel, Pcreditos, and
' its Ktextbox: credits and help uncheck each other, and professional mode clears both when it
' shows the panel. The language switch rewrites the first line of opciones.txt, a timer drives the
' ventilation notice through the shared tiempoventanas counter, and most handlers discard any
' exception in an empty Catch.
Imports System.ComponentModel
Imports ComponentFactory.Krypton.Ribbon
Imports Emgu

Partial Public Class Entrada
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm


    ''' <summary>
    ''' Asks a Yes/No question in the current language and opens the Spanish health ministry site
    ''' only on Yes. Any exception, including one raised by NavigateWebURL, is swallowed so the form
    ''' keeps running.
    ''' </summary>
    Private Sub KryptonRibbonGroupButton9_Click(sender As Object, e As EventArgs) Handles KryptonRibbonGroupButton9.Click
        Try
            ' MsgBox returns a MsgBoxResult; storing it in a String turns it into text, and the
            ' comparison with vbYes below converts it back, so only the Yes button leads to
            ' navigation.
            Dim RESULTADOS As String
            If ingles = "SI" Then
                RESULTADOS = MsgBox("Do you want to open the website of the Spanish Ministry of Health?", MsgBoxStyle.YesNo, "External link")
            Else
                RESULTADOS = MsgBox("¿ Desea abrir la web del Ministerio de Sanidad de España? ", MsgBoxStyle.YesNo, "Enlace externo")
            End If
            If RESULTADOS = vbYes Then
                NavigateWebURL("https://www.mscbs.gob.es/", "default")
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same confirm-then-open pattern, here for the European disease-prevention centre's pandemic
    ''' page.
    ''' </summary>
    Private Sub KryptonRibbonGroupButton15_Click(sender As Object, e As EventArgs) Handles KryptonRibbonGroupButton15.Click
        Try
            Dim RESULTADOS As String
            If ingles = "SI" Then
                RESULTADOS = MsgBox("Do you want to open the website of the European Center for Disease Prevention and Control?", MsgBoxStyle.YesNo, "External link")
            Else
                RESULTADOS = MsgBox("¿ Desea abrir la web del European Centre for Disease Prevention and Control? ", MsgBoxStyle.YesNo, "Enlace externo")
            End If
            If RESULTADOS = vbYes Then
                NavigateWebURL("https://www.ecdc.europa.eu/en/covid-19-pandemic", "default")
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same confirm-then-open pattern for the vaccines page of the US disease-control agency; the
    ''' two prompts differ only in language.
    ''' </summary>
    Private Sub KryptonRibbonGroupButton16_Click(sender As Object, e As EventArgs) Handles KryptonRibbonGroupButton16.Click
        Try
            Dim RESULTADOS As String
            If ingles = "SI" Then
                RESULTADOS = MsgBox("Do you want to open the website of the Center for Disease Prevention and Control? ", MsgBoxStyle.YesNo, "External link")
            Else
                RESULTADOS = MsgBox("¿ Desea abrir la web del Centre for Disease Prevention and Control? ", MsgBoxStyle.YesNo, "Enlace externo")
            End If
            If RESULTADOS = vbYes Then
                NavigateWebURL("https://www.cdc.gov/coronavirus/2019-ncov/vaccines/index.html", "default")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same confirm-then-open pattern for the European Commission's page on vaccines.
    ''' </summary>
    Private Sub KryptonRibbonGroupButton17_Click(sender As Object, e As EventArgs) Handles KryptonRibbonGroupButton17.Click
        Try
            Dim RESULTADOS As String
            If ingles = "SI" Then
                RESULTADOS = MsgBox("Do you want to open the European Vaccine website?", MsgBoxStyle.YesNo, "External link")
            Else
                RESULTADOS = MsgBox("¿ Desea abrir la web Europea Sobre Vacunas? ", MsgBoxStyle.YesNo, "Enlace externo")
            End If
            If RESULTADOS = vbYes Then
                NavigateWebURL("https://ec.europa.eu/info/live-work-travel-eu/coronavirus-response/safe-covid-19-vaccines-europeans_en", "default")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Kingles_Click(sender As Object, e As EventArgs) Handles Kingles.Click
        Try
            ' The file is written only when haentrado is 1; otherwise the handler goes straight to
            ' the notice below without saving anything.
            If haentrado = 1 Then
                ' Setting both checks first makes the language prefix built below come out as
                ' "EN;".
                Kingles.Checked = True
                KEspanol.Checked = False
                Dim CADENAIDIOMA As String
                Dim LISTADO() As String
                Dim RUTAFILES As Object
                ' The settings file is expected beside the executable; a missing file makes
                ' ReadAllLines throw, and the Catch then skips both the save and the notice.
                RUTAFILES = Application.StartupPath & "\opciones.txt"
                LISTADO = System.IO.File.ReadAllLines(RUTAFILES)
                CADENAIDIOMA = ""

                If KEspanol.Checked = True Then
                    CADENAIDIOMA = "ES;"
                End If
                If Kingles.Checked = True Then
                    CADENAIDIOMA = "EN;"
                End If
                Dim CADENAMINI As String
                If Tminimizar.Checked = True Then
                    CADENAMINI = "MiniSI"
                Else
                    CADENAMINI = "MiniNO"
                End If
                Dim CADENABLO As Object
                CADENABLO = ""
                If Kbloquear.Checked = True Then
                    CADENABLO = "SI"
                Else
                    CADENABLO = "NO"
                End If
                Dim CADENAVENTANA As String
                CADENAVENTANA = ""
                If KVentanas.Checked = True Then
                    CADENAVENTANA = "SIWINDOW"
                Else
                    CADENAVENTANA = "NOWINDOW"
                End If
                ' Fields are joined with ";" in a fixed order: language, time, lock, window,
                ' minimize, percentage, then the "FIN" marker. For example, time 5, lock checked,
                ' window reminder off, minimize on and trackbar 70 produce
                ' "EN;5;SI;NOWINDOW;MiniSI;70;FIN".
                LISTADO(0) = CADENAIDIOMA & Ctiempoestablecido.Value & ";" & CADENABLO & ";" & CADENAVENTANA & ";" & CADENAMINI & ";" & Kporcentaje.TrackBar.Value & ";" & "FIN"
                System.IO.File.WriteAllLines(RUTAFILES, LISTADO)
            End If

            ' This notice is always in English and is shown even when haentrado is not 1 and
            ' nothing was saved.
            MsgBox("Hello!. CoronaSaver will be translated into English when the application starts again.", vbInformation, "NEXT START")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NotifyIcon1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseMove


    End Sub


    ''' <summary>
    ''' Counts ticks in tiempoventanas and raises a ventilation reminder once the count passes 3600
    ''' while the reminder option is on.
    ''' </summary>
    Private Sub TimerVentanas_Tick(sender As Object, e As EventArgs) Handles TimerVentanas.Tick
        ' The counter grows on every tick, even while KVentanas is unchecked. If the option is
        ' later turned on after more than 3600 ticks, the reminder fires on the very next tick.
        tiempoventanas += 1
        If KVentanas.Checked = True Then

            ' The test is strictly greater, so the first reminder comes on tick 3601. Resetting to
            ' 0 starts the next period of the same length.
            If tiempoventanas > 3600 Then
                tiempoventanas = 0
                ' When KventanaModo is checked, a blocking critical message box is shown first,
                ' and the tray balloon appears only after the user dismisses it.
                If KventanaModo.Checked = True Then

                    If ingles = "SI" Then
                        MsgBox("You need to open the window to ventilate.", MsgBoxStyle.Critical, "REMINDER NOTICE")
                    Else
                        MsgBox("Necesita abrir la ventana para ventilar.", MsgBoxStyle.Critical, "AVISO RECORDATORIO")
                    End If
                End If
                ' The tray tooltip and balloon text are always updated, whether or not the modal
                ' box was shown.
                If ingles = "SI" Then
                    ' NotifyIcon rejects tooltip text beyond its length limit, so these short
                    ' sentences keep the assignment from throwing in this handler, which has no
                    ' Try block.
                    NotifyIcon1.Text = "You need to open the window to ventilate."
                    NotifyIcon1.BalloonTipText = "CORONAVIRUS REMINDER - Open windows to ventilate"
                Else
                    NotifyIcon1.Text = "Necesita abrir la ventana para ventilar."
                    NotifyIcon1.BalloonTipText = "RECORDATORIO CORONAVIRUS - Abrir ventanas para ventilar"
                End If


                NotifyIcon1.BalloonTipTitle = "CORONAVIRUS Protector"

                ' The 1000 passed here is the requested balloon timeout in milliseconds.
                NotifyIcon1.ShowBalloonTip(1000)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the tips view by hiding the list and the buttons tied to it, and unchecks the ribbon
    ''' button that belongs to it.
    ''' </summary>
    Private Sub Bcerrarconsejos_Click(sender As Object, e As EventArgs) Handles Bcerrarconsejos.Click
        KListboxConsejos.Visible = False
        Bcerrarconsejos.Visible = False
        KryptonRibbonGroupButton12.Checked = False
        Banade.Visible = False

        ' Clearing the selection means the list reopens with nothing selected.
        KListboxConsejos.SelectedItems.Clear()
    End Sub

    Private Sub PictureBox1_MouseHover(sender As Object, e As EventArgs) Handles PictureBox1.MouseHover
        If ingles = "SI" Then
            ' This is a status hint only. The logo click itself opens the add panel.
            Lestado.Text = "Click on the logo to add tips."
        Else
            Lestado.Text = "Pulse sobre el logo para añadir consejos."
        End If


    End Sub

    ''' <summary>
    ''' Confirms the add-tip panel: the panel is hidden first, then the typed text is appended to
    ''' the tips list.
    ''' </summary>
    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        PanelAnadir.Visible = False
        ' Only an exactly empty string is rejected, so whitespace-only text and duplicates of
        ' existing tips are still added.
        If Tconsejo.Text <> "" Then
            KListboxConsejos.Items.Add(Tconsejo.Text)
        End If
        ' The box is cleared in every case, so the next opening of the panel starts empty.
        Tconsejo.Text = ""
    End Sub

    ''' <summary>
    ''' One handler serves both the add button and the logo click, so both paths open the same
    ''' add-tip panel.
    ''' </summary>
    Private Sub Banade_Click(sender As Object, e As EventArgs) Handles Banade.Click, PictureBox1.Click
        PanelAnadir.Visible = True
        ' BringToFront keeps the panel above the tips list and other controls that overlap it.
        PanelAnadir.BringToFront()
    End Sub

    ''' <summary>
    ''' Plays a sound and shows a thank-you message whenever the ribbon's application menu opens.
    ''' </summary>
    Private Sub KryptonRibbon1_AppButtonMenuOpened(sender As Object, e As EventArgs) Handles KryptonRibbon1.AppButtonMenuOpened
        Try
            ' The file name is appended directly to ruta, so ruta must already end with a path
            ' separator. Background mode lets the message box appear while the sound plays. A
            ' missing file throws, and the Catch then skips the message.
            My.Computer.Audio.Play(ruta & "Aplauso.wav", AudioPlayMode.Background)
            If ingles = "SI" Then
                MsgBox("Dedicated to all who with their efforts contribute to the fight against Coronavirus.", MsgBoxStyle.Information, "THANKS")
            Else
                MsgBox("Dedicado a todos que con su esfuezo contribuyen a la lucha contra el Coronavirus.", MsgBoxStyle.Information, "GRACIAS")
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the credits view. When checked, it fills Ktextbox with the license and credits text
    ''' in the current language and shows the shared panel; when unchecked, it hides the panel.
    ''' </summary>
    Private Sub Kcreditos_Click(sender As Object, e As EventArgs) Handles Kcreditos.Click
        If Kcreditos.Checked = True Then
            Pcreditos.Visible = True
            If ingles = "SI" Then
                Ktextbox.Text = "Date: 12-31-2020 ver.1.0 
CoronaSaver 2021 - The Coronavirus Fighting Screensaver for Windows 10
CoronaSaver 10, License and Notes.
Author: Juan Pérez Gómez -@juanperezgomez on twitter
autor@ ejemplo.example
www.ejemplo.example
Please, visit the website to see more contributions.

LICENSE 

CoronaSaver by Juan Pérez Gómez is under a Creative Commons License 
Attribution-NoDerivatives 3.0 Unported. CC BY-ND 3.0!
You are free to:
Share - copy, distribute, perform and publicly communicate the work
make commercial use of this work
Under the following conditions:
Attribution - You must acknowledge the credits of the work in the manner specified by the author 
or the licensor (but not in a way that suggests you have their endorsement or that they support your use of your work).
Sin Obras Derivadas — No se puede alterar, transformar o generar una obra derivada a partir de esta obra.
Entendiendo que Renuncia — Alguna de estas condiciones puede no aplicarse si se obtiene el permiso del titular de los derechos de autor 
Dominio Público — Cuando la obra o alguno de sus elementos se halle en el dominio público según la ley 
vigente aplicable, esta situación no quedará afectada por la licencia.
Otros derechos — Los derechos siguientes no quedan afectados por la licencia de ninguna manera:
Los derechos derivados de usos legítimos u otras limitaciones reconocidas por ley no se ven afectados por lo anterior. 
Los derechos morales del autor;
 Derechos que pueden ostentar otras personas sobre la propia obra o su uso,
como por ejemplo derechos de imagen o de privacidad.
Aviso — Al reutilizar o distribuir la obra, tiene que dejar muy en claro 
los términos de la licencia de esta obra. La mejor forma de hacerlo es enlazar a esta página.
- Detalles de la licencia pueden encontrarse:
http://creativecommons.org/licenses/by-nd/3.0/deed.es
Permisos que vayan más allá de lo cubierto por esta licencia pueden encontrarse en 
http://www.ejemplo.example/
Gracias por usarlo.

Por favor, consulta la web para nuevas actualizaciones. 
------------------------

 * IMPORTANTE, al leer esta licencia acepto la siguiente condición de RESPONSABILIDAD
 El autor no se hace responsable del uso de este software y de sus problemas derivados al instalarlo.
He analizado el programa y se encuentra en teoría 'libre' de virus. 
El usuario al descargarlo e instalarlo, e insertar las actualizaciones acepta estas condiciones.
EN CASO DE RECLAMACIÓN, PROCEDIMIENTO, QUERELLA, ARBITRAJE U OTRO PROCEDIMIENTO RELACIONADO, Y EN LA MEDIDA EN
QUE LA LEGISLACIÓN APLICABLE ASÍ LO PERMITA, EL AUTOR NO SERÁ RESPONSABLE DE LUCRO CESANTE, PÉRDIDA DE NEGOCIOS,
CONTRATOS, INGRESOS O AHORRO ANTICIPADO, NI DE PÉRDIDAS INDIRECTAS NI CONSECUENTES. REPITO 
ES RESPONSABILIDAD DEL USUARIO FINAL LOS DAÑOS Y PERJUICIOS QUE PUDIESEN SUFRIR USTED 
O TERCEROS POR CUALQUIER RESPONSABILIDAD DERIVADA DE ESTA LICENCIA u OBRA.
Creo que queda claro, y figura también el aviso a la hora de descargarlo de la web de
www.ejemplo.example

Más allá de esta dirección de descarga, que corresponde con la oficial, no doy soporte a aquellas direcciones 
que no corresponden con la original.
SOBRE TERCEROS y RECONOCIMIENTO.
CoronaSaver emplea Krypton Suite of .NET WinForms Controls
https://github.com/ComponentFactory/Krypton
Los controles Krypton Suite de .NET WinForms ahora están disponibles gratuitamente para su uso en proyectos personales o comerciales. 
Los Iconos y recursos son de caracter gratuito excepto la imagen en 3D que se encuentra licenciada y adquirida en envatoMarket. 
Adquirido el dia: 2020-12-28 UTC
Poseo el certificado adquirido en License Certificate.
y el documento de compra : VIDEO MEDIA (MULTI-USE) LICENSE."
            Else
                Ktextbox.Text = "Fecha: 31-12-2020 ver.1.0 
CoronaSaver 2021 – El protector de pantalla para la lucha del Coronavirus para Windows 10
Licencia y notas sobre CoronaSaver 10.
Autor: Juan Pérez Gómez
autor@ ejemplo.example
www.ejemplo.example
Visita la web para más ver más aportaciones.

LICENCIA

CoronaSaver por Juan Pérez Gómez se encuentra bajo una Licencia Creative Commons 
Atribución-SinDerivadas 3.0 Unported. CC BY-ND 3.0!
Usted es libre de:
Compartir - copiar, distribuir, ejecutar y comunicar públicamente la obra
hacer un uso comercial de esta obra
Bajo las condiciones siguientes:
Atribución — Debe reconocer los créditos de la obra de la manera especificada por el autor 
o el licenciante (pero no de una manera que sugiera que tiene su apoyo o que apoyan el uso que hace de su obra).
Sin Obras Derivadas — No se puede alterar, transformar o generar una obra derivada a partir de esta obra.
Entendiendo que Renuncia — Alguna de estas condiciones puede no aplicarse si se obtiene el permiso del titular de los derechos de autor 
Dominio Público — Cuando la obra o alguno de sus elementos se halle en el dominio público según la ley 
vigente aplicable, esta situación no quedará afectada por la licencia.
Otros derechos — Los derechos siguientes no quedan afectados por la licencia de ninguna manera:
Los derechos derivados de usos legítimos u otras limitaciones reconocidas por ley no se ven afectados por lo anterior. 
Los derechos morales del autor;
 Derechos que pueden ostentar otras personas sobre la propia obra o su uso,
como por ejemplo derechos de imagen o de privacidad.
Aviso — Al reutilizar o distribuir la obra, tiene que dejar muy en claro 
los términos de la licencia de esta obra. La mejor forma de hacerlo es enlazar a esta página.
- Detalles de la licencia pueden encontrarse:
http://creativecommons.org/licenses/by-nd/3.0/deed.es
Permisos que vayan más allá de lo cubierto por esta licencia pueden encontrarse en 
http://www.ejemplo.example/
Gracias por usarlo.

Por favor, consulta la web para nuevas actualizaciones. 
------------------------

 * IMPORTANTE, al leer esta licencia acepto la siguiente condición de RESPONSABILIDAD
 El autor no se hace responsable del uso de este software y de sus problemas derivados al instalarlo.
He analizado el programa y se encuentra en teoría 'libre' de virus. 
El usuario al descargarlo e instalarlo, e insertar las actualizaciones acepta estas condiciones.
EN CASO DE RECLAMACIÓN, PROCEDIMIENTO, QUERELLA, ARBITRAJE U OTRO PROCEDIMIENTO RELACIONADO, Y EN LA MEDIDA EN
QUE LA LEGISLACIÓN APLICABLE ASÍ LO PERMITA, EL AUTOR NO SERÁ RESPONSABLE DE LUCRO CESANTE, PÉRDIDA DE NEGOCIOS,
CONTRATOS, INGRESOS O AHORRO ANTICIPADO, NI DE PÉRDIDAS INDIRECTAS NI CONSECUENTES. REPITO 
ES RESPONSABILIDAD DEL USUARIO FINAL LOS DAÑOS Y PERJUICIOS QUE PUDIESEN SUFRIR USTED 
O TERCEROS POR CUALQUIER RESPONSABILIDAD DERIVADA DE ESTA LICENCIA u OBRA.
Creo que queda claro, y figura también el aviso a la hora de descargarlo de la web de
www.ejemplo.example

Más allá de esta dirección de descarga, que corresponde con la oficial, no doy soporte a aquellas direcciones 
que no corresponden con la original.
SOBRE TERCEROS y RECONOCIMIENTO.
CoronaSaver emplea Krypton Suite of .NET WinForms Controls
https://github.com/ComponentFactory/Krypton
Los controles Krypton Suite de .NET WinForms ahora están disponibles gratuitamente para su uso en proyectos personales o comerciales. 
Los Iconos y recursos son de caracter gratuito excepto la imagen en 3D que se encuentra licenciada y adquirida en envatoMarket. 
Adquirido el dia: 2020-12-28 UTC
Poseo el certificado adquirido en License Certificate.
y el documento de compra : VIDEO MEDIA (MULTI-USE) LICENSE."
            End If
            ' The professional-mode key button shares this panel, so it is hidden to keep it from
            ' showing under the credits.
            Bclave.Visible = False

            ' Credits, help and the unchecked professional mode all reset the text box to this
            ' same height.
            Ktextbox.Height = 289
            ' Unchecking help marks credits as the panel's only owner; the panel itself stays
            ' visible with the credits text.
            Hayuda.Checked = False
        Else
            ' Hiding the panel also hides the credits text, and Bclave is hidden again in case
            ' professional mode had shown it.
            Pcreditos.Visible = False
            Bclave.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the credits toggle for the general help text, using the same panel, text box and
    ''' height, and unchecking credits so the two never both appear checked.
    ''' </summary>
    Private Sub Hayuda_Click(sender As Object, e As EventArgs) Handles Hayuda.Click
        Try
            If Hayuda.Checked = True Then
                Pcreditos.Visible = True
                If ingles = "SI" Then
                    Ktextbox.Text = " HELP ABOUT CORONASAVER  ------------

This program allows you to display random messages on the screen after a period of inactivity that help and remember the related regulations to protect against the coronavirus. Messages can also be changed. You can set uptime.

It has extra options, machine or automatic session lock, window opening reminder, gels to use for keyboard inactivity, help and links related to vaccines and the fight against the virus.

It allows to be executed once by starting the system and being minimized in the taskbar in the form of an icon (systray)

The screen saver is dynamic, that is, it allows a certain degree of transparency to be displayed on the background, which is updated in real time. Most protectors, including those built into Windows, do not have this feature.

Note: Calculations could be made to be sent periodically and take advantage of the CPUs when the active screensaver is found in order to help the Coronavirus. The author is neither a doctor nor a virologist, but he could carry out and / or transfer these algorithms to be sent to a central server. In which case, collaboration with other developers could be increased."
                Else
                    Ktextbox.Text = " AYUDA GENERAL  ------------

Este programa permite mostrar en pantalla tras un tiempo de inactividad mensajes aleatorios que ayudan y recuerdan las normas relacionadas para protegerse contra el coronavirus. Los mensajes pueden también ser cambiados. Se puede establecer el tiempo de actividad. 

Posee opciones extra, bloqueo de máquina o sesión automático, recordatorio de apertura de ventanas, geles de uso por inactividad del teclado, ayudas y enlaces relacionados con las vacunas y en la lucha del virus.

Posibilita ejecutarse una vez arracando el sistema y ser minimizado en la barra de tareas en forma de icono (systray).

El protector de pantalla es dinámico, es decir, permite mostrar un cierto grado de transparencia sobre el fondo, que se actualiza en tiempo real. La mayoría de los protectores incluidos los que incorpora Windows no poseen esta característica.

Nota: Se podrían realizar cálculos para ser enviados de forma periódica y aprovechar las CPUs cuando se encuentre el protector de pantalla activo con fines de ayuda al Coronavirus. El autor no es ni médico ni virólogo, pero sí podría realizar y/o traspasar esos algoritmos para ser enviados al un servidor central. En cuyo caso se podria aumentar la colaboración con otros desarrolladores."
                End If
                Bclave.Visible = False
                Ktextbox.Height = 289
                ' Only the credits check mark is cleared here; the shared text box now holds the
                ' help text.
                Kcreditos.Checked = False
            Else
                Pcreditos.Visible = False
                Bclave.Visible = False
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When checked, writes the professional-mode explanation into Ktextbox, then either opens the
    ''' ModoPro form or shows the panel with the key button, depending on whether imagenpro.png
    ''' exists beside the executable.
    ''' </summary>
    Private Sub ModoPro_Click(sender As Object, e As EventArgs) Handles ModoPro.Click
        Try
            If ModoPro.Checked = True Then

                Dim RUTAFILES As Object
                RUTAFILES = Application.StartupPath & "\imagenpro.png"
                ' The explanation text is written before the file check, so Ktextbox is replaced
                ' even when the form opens instead of the panel.
                If ingles = "SI" Then
                    Ktextbox.Text = "In the professional mode, you can customize the logo that will appear when the screen saver is activated. 
Once the voluntary contribution by paypal (secure) has been made, a password will be sent to you to activate the customization options of your company or organization.
The incorporation of the company logo is possible, in several graphic formats, including transparencies."
                Else
                    Ktextbox.Text = "Gracias al modo profesional, se puede personalizar el logotipo que aparecerá cuando se activa el protector de pantalla. 
Una vez realizada la aportación voluntaria por paypal (seguro), se le enviará una clave para poder activar las opciones de personalización de su empresa u organización.
Se posibilita la incorporación del logotipo de empresa, en varios formatos gráficos, incluido las transparencias."
                End If
                ' The presence of this image file alone decides the branch; its content is not
                ' read here.
                If IO.File.Exists(RUTAFILES) Then
                    ' New ModoPro creates an instance of the form type, not the ribbon control
                    ' with the same name. Each click while checked opens another window.
                    Dim cliente As New ModoPro
                    cliente.Show()
                Else
                    ' Without the image, the panel shows the explanation with Bclave, and credits
                    ' and help are unchecked so the panel belongs to this mode.
                    Pcreditos.Visible = True
                    Bclave.Visible = True
                    Kcreditos.Checked = False
                    Hayuda.Checked = False
                End If
            Else
                ' Unchecking hides the panel and every key-entry control together, so none is left
                ' visible on its own.
                Pcreditos.Visible = False
                Bclave.Visible = False
                Ktextbox.Height = 289
                Bvalidar.Visible = False
                Lclavepro.Visible = False
                Tclavepro.Visible = False
            End If


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reveals the key-entry label, text box and validate button inside the panel shown by
    ''' professional mode.
    ''' </summary>
    Private Sub Bclave_Click(sender As Object, e As EventArgs) Handles Bclave.Click

        Bvalidar.Visible = True
        Lclavepro.Visible = True
        Tclavepro.Visible = True

    End Sub

    ''' <summary>
    ''' Compares the typed key and, on a match, makes the professional-mode ribbon control visible
    ''' and opens the ModoPro form. Otherwise it shows a message in the current language.
    ''' </summary>
    Private Sub Bvalidar_Click(sender As Object, e As EventArgs) Handles Bvalidar.Click
        Try
            ' The form instance is created before the comparison, but it is shown only on a match.
            Dim cliente As New ModoPro
            ' The comparison is an exact, case-sensitive match against a fixed literal, so leading
            ' or trailing spaces cause a mismatch.
            If Tclavepro.Text = "pro2021thanks" Then
                ModoPro.Visible = True
                cliente.Show()
            Else
                If ingles = "SI" Then
                    MsgBox("Wrong password, contact with the author", vbInformation, "VALIDATION NOTICE")
                Else
                    MsgBox("Clave errónea, contacte con el autor", vbInformation, "AVISO VALIDACION")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks whether the user wants to contribute and, only on Yes, passes a donation URL whose
    ''' query selects euro currency and the Spanish locale.
    ''' </summary>
    Private Sub KryptonRibbonGroupButton11_Click(sender As Object, e As EventArgs) Handles KryptonRibbonGroupButton11.Click
        Try
            Dim RESULTADOS As String
            If ingles = "SI" Then
                RESULTADOS = MsgBox("Do you want to collaborate with the author to improve CoronaSaver?", MsgBoxStyle.YesNo, "About Collaborating on RememberME Saver")
            Else
                RESULTADOS = MsgBox("¿ Desea colaborar con el autor para mejorar CoronaSaver ?", MsgBoxStyle.YesNo, "Sobre Colaborar en RememberME Saver.")
            End If
            If RESULTADOS = vbYes Then
                NavigateWebURL("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=YOUR_PAYPAL_BUSINESS_ID&lc=ES&item_name=Mejora%20de%20RememberME&currency_code=EUR&bn=PP-DonationsBF%3abtn_donateCC_LG%2egif%3aNonHosted", "default")

            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
