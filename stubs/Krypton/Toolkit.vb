' Stand-in for the Krypton Toolkit (ComponentFactory.Krypton.Toolkit), which no registry serves
' here. Plain Windows Forms controls with only the Krypton members that CoronaSaver uses; palette
' and style values are kept and not drawn.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace ComponentFactory.Krypton.Toolkit

    Public Enum PaletteMode
        ProfessionalSystem
        Office2010BlackDarkMode
        Office2013White
        SparkleBlue
    End Enum

    Public Enum PaletteBackStyle
        ButtonListItem
        PanelCustom3
    End Enum

    Public Enum PaletteBorderStyle
        ButtonStandalone
    End Enum

    Public Enum ButtonStyle
        Standalone
    End Enum

    Public Enum ButtonCheckState
        NotCheckButton
        Unchecked
        Checked
    End Enum

    Public Enum ButtonEnabled
        Container
        [True]
        [False]
    End Enum

    Public Class ContextMenuArgs
        Inherits CancelEventArgs
    End Class

    Public Class KryptonForm
        Inherits Form
        Public Property PaletteMode As PaletteMode
        Public Property GroupBackStyle As PaletteBackStyle

        ''' <summary>
        ''' As Windows Forms does, the minimum and maximum sizes grow with the form when it scales its
        ''' controls (AutoScaleMode Font), so that a fixed-size window keeps room for all of them.
        ''' </summary>
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            Dim menor = MinimumSize, mayor = MaximumSize
            MinimumSize = Size.Empty
            MaximumSize = Size.Empty
            MyBase.ScaleControl(factor, specified)
            Dim marco = Size - ClientSize
            Dim escalar = Function(medida As Size) If(medida.IsEmpty, medida, New Size(CInt((medida.Width - marco.Width) * factor.Width) + marco.Width, CInt((medida.Height - marco.Height) * factor.Height) + marco.Height))
            MaximumSize = escalar(mayor)
            MinimumSize = escalar(menor)
        End Sub
    End Class

    Public Class KryptonContextMenu
        Inherits Component
    End Class

    Public Class ButtonSpecAny
        Inherits Component
        Public Property Checked As ButtonCheckState
        Public Property ColorMap As Color
        Public Property Enabled As ButtonEnabled
        Public Property ImageTransparentColor As Color
        Public Property Text As String
        Public Property UniqueName As String
    End Class

    ''' <summary>Text and image of a KryptonButton; both show on the button itself.</summary>
    Public Class ButtonValues
        Private ReadOnly boton As ButtonBase
        Friend Sub New(owner As ButtonBase)
            boton = owner
        End Sub
        Public Property Text As String
            Get
                Return boton.Text
            End Get
            Set(value As String)
                boton.Text = value
            End Set
        End Property
        Public Property Image As Image
            Get
                Return boton.Image
            End Get
            Set(value As Image)
                boton.Image = value
            End Set
        End Property
    End Class

    Public Class KryptonButton
        Inherits Button
        Public Sub New()
            Values = New ButtonValues(Me)
            TextImageRelation = TextImageRelation.ImageBeforeText
            ' Krypton draws from its own palette, not from the form's colours.
            BackColor = SystemColors.Control
            ForeColor = SystemColors.ControlText
        End Sub
        Public ReadOnly Property Values As ButtonValues
        Public Property PaletteMode As PaletteMode
    End Class

    Public Class KryptonTextBox
        Inherits TextBox
        Public Property PaletteMode As PaletteMode
    End Class

    Public Class PaletteBack
        Public Property Color1 As Color
    End Class

    Public Class PaletteState
        Public ReadOnly Property Back As New PaletteBack
    End Class

    Public Class KryptonRichTextBox
        Inherits RichTextBox
        Public Property PaletteMode As PaletteMode
        Public ReadOnly Property StateNormal As New PaletteState
    End Class

    Public Class KryptonListBox
        Inherits ListBox
        Public Sub New()
            BackColor = SystemColors.Window
            ForeColor = SystemColors.WindowText
        End Sub
        Public Property PaletteMode As PaletteMode
        Public Property BackStyle As PaletteBackStyle
        Public Shadows Property BorderStyle As PaletteBorderStyle
        Public Property ItemStyle As ButtonStyle
    End Class

End Namespace
