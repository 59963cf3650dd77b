' Lets the user preview an image, store it as imagenpro.png in the startup folder, or delete that
' file. Load shows any stored copy and switches the texts to English when ingles is "SI". The
' select button only shows the chosen file; the save button writes whatever the picture box holds,
' then changes controls on the Entrada form. Errors on load and selection are swallowed silently.
Imports System.IO
Public Class ModoPro
    Private Sub ModoPro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.BringToFront()
            Dim imagenpro = IO.Path.Combine(Application.StartupPath, "imagenpro.png")
            If IO.File.Exists(imagenpro) Then
                ' Image.FromFile keeps the file locked until disposed, so a copy is shown and the
                ' original released, letting the save and reset buttons overwrite or delete the
                ' same file.
                Using imagenArchivo As Image = Image.FromFile(imagenpro)
                    PictureBox1.Image = New Bitmap(imagenArchivo)
                End Using
            End If
            ' Otherwise the form keeps its existing texts.
            If ingles = "SI" Then
                Text = "ModoPro ACTIVATED - License for company or organization mode"
                Label1.Text = "Through this form, you can customize the image that will appear with the protector's tips:"
                Label2.Text = "You can select any image format, whether PNG or GIF (transparency) is used." & vbNewLine & "* Recommended resolution for the image 400x300 pixels."
                KryptonButton1.Text = "Close"
                KryptonButton4.Text = "Reset initial image or no image"
                KryptonButton2.Text = "Select image ..."
                KryptonButton3.Text = "Save and set image"
            Else

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        Me.Close()
    End Sub

    Private Sub KryptonButton2_Click(sender As Object, e As EventArgs) Handles KryptonButton2.Click
        Try
            If ingles = "SI" Then
                OpenFileDialog1.Title = "Please select an image "
            Else
                OpenFileDialog1.Title = "Por favor, seleccione una imagen"
            End If
            OpenFileDialog1.InitialDirectory = "c:\users\"
            OpenFileDialog1.Filter = "JPEG|*.jpg|GIF (transparente)|*.gif|PNG|*.png|Bitmap|*.bmp"
            ' A cancelled dialog keeps the image shown so far.
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            PictureBox1.ImageLocation = OpenFileDialog1.FileName
            PictureBox1.Visible = True
        Catch ex As Exception

        End Try

    End Sub

    Private Sub KryptonButton3_Click(sender As Object, e As EventArgs) Handles KryptonButton3.Click
        Try
            Dim imagenpro As String = IO.Path.Combine(Application.StartupPath, "imagenpro.png")
            ' The image is always written as PNG, whatever the source format, replacing any
            ' earlier file; with no image shown, Image is Nothing and the Catch shows the error
            ' message.
            PictureBox1.Image.Save(imagenpro, System.Drawing.Imaging.ImageFormat.Png)
            If ingles = "SI" Then
                MsgBox("Image saved successfully.", MsgBoxStyle.Information, "SAVED")
            Else
                MsgBox("Imagen guardada correctamente.", MsgBoxStyle.Information, "GUARDADO CORRECTO")
            End If
            ' Reached only after the save and message succeed, since any exception jumps straight
            ' to the Catch.
            Entrada.Pcreditos.Visible = False
            Entrada.Bclave.Visible = False
            Entrada.Ktextbox.Height = 289
            Entrada.Bvalidar.Visible = False
            Entrada.Lclavepro.Visible = False
            Entrada.Tclavepro.Visible = False
        Catch ex As Exception
            If ingles = "SI" Then
                MsgBox("Image could not be saved.", MsgBoxStyle.Information, "ERROR")
            Else
                MsgBox("No se ha podido guardar la imagen.", MsgBoxStyle.Information, "ERROR DE GUARDADO")
            End If
        End Try

    End Sub

    Private Sub KryptonButton4_Click(sender As Object, e As EventArgs) Handles KryptonButton4.Click
        Try
            ' Same file as in load and save, built here by string concatenation.
            Dim imagenpro = Application.StartupPath + "\imagenpro.png"
            ' The display is cleared even when no stored file exists.
            PictureBox1.Image = Nothing
            ' The confirmation appears only when a file was actually deleted; otherwise the reset
            ' is silent.
            If IO.File.Exists(imagenpro) Then
                IO.File.Delete(imagenpro)
                If ingles = "SI" Then
                    MsgBox("Default image or no image has been set", MsgBoxStyle.Information, "DEFAULT")
                Else
                    MsgBox("Se ha establecido la imagen por defecto o sin imagen", MsgBoxStyle.Information, "POR DEFECTO")
                End If
            End If
        Catch ex As Exception
            If ingles = "SI" Then
                ' Err.Description holds the message of the exception just caught.
                MsgBox("An error occurred while setting the default image." & vbNewLine &
       Err.Description & vbNewLine &
       "Try deleting the manual mode image in the specified folder.", MsgBoxStyle.Exclamation, "ERROR")
            Else
                MsgBox("Se ha producido un error al establecer la imagen por defecto. " & vbNewLine &
       Err.Description & vbNewLine &
       "Pruebe a borrar la imagen modo manual en la carpeta especificada.", MsgBoxStyle.Exclamation, "ERROR")
            End If

        End Try
    End Sub
End Class
