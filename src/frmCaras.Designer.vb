<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaras
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form invalida a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCaras))
        Me.pic_rostroV = New System.Windows.Forms.PictureBox()
        Me.Pic_visor = New System.Windows.Forms.PictureBox()
        Me.pic_rostroR = New System.Windows.Forms.PictureBox()
        Me.tmr_deteccion = New System.Windows.Forms.Timer(Me.components)
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.LConMascarilla = New System.Windows.Forms.Label()
        Me.KryptonButton2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonButton3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        CType(Me.pic_rostroV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_visor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_rostroR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic_rostroV
        '
        Me.pic_rostroV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pic_rostroV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_rostroV.Location = New System.Drawing.Point(309, 72)
        Me.pic_rostroV.Name = "pic_rostroV"
        Me.pic_rostroV.Size = New System.Drawing.Size(128, 129)
        Me.pic_rostroV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pic_rostroV.TabIndex = 27
        Me.pic_rostroV.TabStop = False
        '
        'Pic_visor
        '
        Me.Pic_visor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_visor.Location = New System.Drawing.Point(12, 50)
        Me.Pic_visor.Name = "Pic_visor"
        Me.Pic_visor.Size = New System.Drawing.Size(291, 253)
        Me.Pic_visor.TabIndex = 0
        Me.Pic_visor.TabStop = False
        '
        'pic_rostroR
        '
        Me.pic_rostroR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pic_rostroR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_rostroR.Location = New System.Drawing.Point(443, 72)
        Me.pic_rostroR.Name = "pic_rostroR"
        Me.pic_rostroR.Size = New System.Drawing.Size(128, 129)
        Me.pic_rostroR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pic_rostroR.TabIndex = 36
        Me.pic_rostroR.TabStop = False
        '
        'tmr_deteccion
        '
        '
        'KryptonButton1
        '
        Me.KryptonButton1.Location = New System.Drawing.Point(309, 207)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2013White
        Me.KryptonButton1.Size = New System.Drawing.Size(262, 60)
        Me.KryptonButton1.TabIndex = 37
        Me.KryptonButton1.Values.Image = CType(resources.GetObject("KryptonButton1.Values.Image"), System.Drawing.Image)
        Me.KryptonButton1.Values.Text = "Guardar Rostro SIN mascarilla"
        '
        'LConMascarilla
        '
        Me.LConMascarilla.AutoSize = True
        Me.LConMascarilla.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LConMascarilla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LConMascarilla.Location = New System.Drawing.Point(77, 306)
        Me.LConMascarilla.Name = "LConMascarilla"
        Me.LConMascarilla.Size = New System.Drawing.Size(173, 20)
        Me.LConMascarilla.TabIndex = 38
        Me.LConMascarilla.Text = "Sin rostro detectado"
        '
        'KryptonButton2
        '
        Me.KryptonButton2.Location = New System.Drawing.Point(309, 273)
        Me.KryptonButton2.Name = "KryptonButton2"
        Me.KryptonButton2.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2013White
        Me.KryptonButton2.Size = New System.Drawing.Size(262, 51)
        Me.KryptonButton2.TabIndex = 39
        Me.KryptonButton2.Values.Image = CType(resources.GetObject("KryptonButton2.Values.Image"), System.Drawing.Image)
        Me.KryptonButton2.Values.Text = "Guardar Rostro CON mascarilla"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(327, 165)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Escala de grises"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(465, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Captura manual"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(64, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(171, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Tiempo real de detección de rostro"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 43
        Me.PictureBox1.TabStop = False
        '
        'KryptonButton3
        '
        Me.KryptonButton3.Location = New System.Drawing.Point(521, 2)
        Me.KryptonButton3.Name = "KryptonButton3"
        Me.KryptonButton3.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2013White
        Me.KryptonButton3.Size = New System.Drawing.Size(67, 25)
        Me.KryptonButton3.TabIndex = 44
        Me.KryptonButton3.Values.Text = "Cerrar"
        '
        'frmCaras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(600, 336)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonButton3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.KryptonButton2)
        Me.Controls.Add(Me.LConMascarilla)
        Me.Controls.Add(Me.KryptonButton1)
        Me.Controls.Add(Me.pic_rostroR)
        Me.Controls.Add(Me.pic_rostroV)
        Me.Controls.Add(Me.Pic_visor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximumSize = New System.Drawing.Size(616, 375)
        Me.MinimumSize = New System.Drawing.Size(616, 375)
        Me.Name = "frmCaras"
        Me.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2013White
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "> Módulo de reconocimiento facial de CoronaSaver  ::"
        Me.TopMost = True
        CType(Me.pic_rostroV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_visor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_rostroR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Pic_visor As PictureBox
    Friend WithEvents pic_rostroV As PictureBox
    Friend WithEvents pic_rostroR As PictureBox
    Friend WithEvents tmr_deteccion As Timer
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents LConMascarilla As Label
    Friend WithEvents KryptonButton2 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents KryptonButton3 As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
