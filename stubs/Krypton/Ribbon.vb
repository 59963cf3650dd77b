' Stand-in for the Krypton Ribbon (ComponentFactory.Krypton.Ribbon), which no registry serves
' here. The ribbon is a control docked at the top of its form: one tab page per ribbon tab, its
' groups laid out left to right, each group's items in columns, built from Windows Forms controls.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports ComponentFactory.Krypton.Toolkit

Namespace ComponentFactory.Krypton.Ribbon

    Public Enum GroupButtonType
        Push
        Check
    End Enum

    Public Enum GroupItemSize
        Small
        Medium
        Large
    End Enum

    ''' <summary>A collection that hands each added item on to the control that shows it.</summary>
    Public Class RibbonItems(Of T)
        Inherits Collection(Of T)
        Private ReadOnly alAnadir As Action(Of T)
        Friend Sub New(alAnadir As Action(Of T))
            Me.alAnadir = alAnadir
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            alAnadir(item)
        End Sub
        Public Sub AddRange(items As T())
            For Each elemento In items
                Add(elemento)
            Next
        End Sub
    End Class

    Public Class ButtonSpecAppMenu
        Inherits Component
        Public Property Image As Image
        Public Property Text As String
        Public Property UniqueName As String
    End Class

    Public Class RibbonAppButton
        Friend ReadOnly Boton As New Button With {.Dock = DockStyle.Left, .Width = 40, .FlatStyle = FlatStyle.Flat}
        ''' <summary>
        ''' Specs added here are kept in the collection but never shown, unlike Krypton, which lists
        ''' them as buttons on the application menu; AppButtonShowRecentDocs is likewise only stored
        ''' here.
        ''' </summary>
        Public ReadOnly Property AppButtonSpecs As New RibbonItems(Of ButtonSpecAppMenu)(Sub(b) Return)
        Public Property AppButtonShowRecentDocs As Boolean
        Public Property AppButtonImage As Image
            Get
                Return Boton.Image
            End Get
            Set(value As Image)
                Boton.Image = value
            End Set
        End Property
        Public Property AppButtonText As String
            Get
                Return Boton.Text
            End Get
            Set(value As String)
                Boton.Text = value
            End Set
        End Property
    End Class

    Public Class KryptonRibbon
        Inherits Control
        Implements ISupportInitialize

        Private Const Altura As Integer = 150
        Private ReadOnly pestanas As New TabControl With {.Dock = DockStyle.Fill}
        Public ReadOnly Property RibbonAppButton As New RibbonAppButton
        Public ReadOnly Property RibbonTabs As RibbonItems(Of KryptonRibbonTab)
        ''' <summary>
        ''' PaletteMode, InDesignHelperMode and QATUserChange are only stored in this stub, while in
        ''' Krypton PaletteMode changes how the ribbon is drawn.
        ''' </summary>
        Public Property PaletteMode As PaletteMode
        Public Property InDesignHelperMode As Boolean
        Public Property QATUserChange As Boolean
        ''' <summary>
        ''' In this stub the event fires on any click of the plain application button and no menu
        ''' opens, unlike Krypton, which raises it when its application menu actually opens.
        ''' </summary>
        Public Event AppButtonMenuOpened As EventHandler

        Public Sub New()
            Dock = DockStyle.Top
            BackColor = SystemColors.Control
            RibbonTabs = New RibbonItems(Of KryptonRibbonTab)(Sub(t) pestanas.TabPages.Add(t.Pagina))
            Controls.Add(pestanas)
            Controls.Add(RibbonAppButton.Boton)
            AddHandler RibbonAppButton.Boton.Click, Sub() RaiseEvent AppButtonMenuOpened(Me, EventArgs.Empty)
        End Sub

        Public Property SelectedTab As KryptonRibbonTab
            Get
                For Each pestana In RibbonTabs
                    If pestana.Pagina Is pestanas.SelectedTab Then Return pestana
                Next
                Return Nothing
            End Get
            Set(value As KryptonRibbonTab)
                pestanas.SelectedTab = value.Pagina
            End Set
        End Property

        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            MyBase.SetBoundsCore(x, y, width, Altura, specified)
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing here, whereas Krypton uses them to hold back layout
        ''' while the designer code sets properties, so here each change takes effect at once.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class KryptonRibbonTab
        Inherits Component
        Friend ReadOnly Pagina As New TabPage
        Private ReadOnly fila As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
        Public ReadOnly Property Groups As RibbonItems(Of KryptonRibbonGroup)

        Public Sub New()
            Pagina.Controls.Add(fila)
            Groups = New RibbonItems(Of KryptonRibbonGroup)(Sub(g) fila.Controls.Add(g.Control))
        End Sub

        Public Property Text As String
            Get
                Return Pagina.Text
            End Get
            Set(value As String)
                Pagina.Text = value
            End Set
        End Property
    End Class

    Public Class KryptonRibbonGroup
        Inherits Component
        Friend ReadOnly Control As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .WrapContents = False, .BorderStyle = BorderStyle.FixedSingle}
        Private ReadOnly fila As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False}
        Private ReadOnly titulo As New Label With {.AutoSize = True}
        Public ReadOnly Property Items As RibbonItems(Of KryptonRibbonGroupContainer)
        ''' <summary>
        ''' AllowCollapsed is only stored in this stub; the group never collapses, unlike Krypton,
        ''' which may shrink a group to a single button when the ribbon is narrow.
        ''' </summary>
        Public Property AllowCollapsed As Boolean
        Public Property Tag As Object

        Public Sub New()
            Control.Controls.Add(fila)
            Control.Controls.Add(titulo)
            Items = New RibbonItems(Of KryptonRibbonGroupContainer)(Sub(i) fila.Controls.Add(i.Control))
        End Sub

        Public Property TextLine1 As String
            Get
                Return titulo.Text
            End Get
            Set(value As String)
                titulo.Text = value
            End Set
        End Property
    End Class

    ''' <summary>Any part of a group; it is shown by the Windows Forms control it wraps.</summary>
    Public MustInherit Class KryptonRibbonGroupItem
        Inherits Component
        Friend Shared ReadOnly Ayudas As New ToolTip
        Friend ReadOnly Control As Control
        Private visto As Boolean = True
        Private ayuda As String

        Protected Sub New(control As Control)
            Me.Control = control
        End Sub

        Public Property Visible As Boolean
            Get
                Return visto
            End Get
            Set(value As Boolean)
                visto = value
                Control.Visible = value
            End Set
        End Property

        Public Property ToolTipTitle As String
            Get
                Return ayuda
            End Get
            Set(value As String)
                ayuda = value
                Ayudas.SetToolTip(Control, value)
            End Set
        End Property
    End Class

    Public MustInherit Class KryptonRibbonGroupContainer
        Inherits KryptonRibbonGroupItem
        Protected Sub New(control As Control)
            MyBase.New(control)
            ' Columns sit close together so that a tab's groups fit the ribbon's width.
            control.Margin = New Padding(1, 3, 1, 3)
        End Sub
    End Class

    Public Class KryptonRibbonGroupTriple
        Inherits KryptonRibbonGroupContainer
        Public ReadOnly Property Items As RibbonItems(Of KryptonRibbonGroupItem)
        ''' <summary>
        ''' MinimumSize and MaximumSize have no effect here: every item keeps the natural size of
        ''' its control, unlike Krypton, which picks large, medium or small from these limits and
        ''' the room left.
        ''' </summary>
        Public Property MinimumSize As GroupItemSize
        Public Property MaximumSize As GroupItemSize

        Public Sub New()
            MyBase.New(New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .WrapContents = False})
            Items = New RibbonItems(Of KryptonRibbonGroupItem)(Sub(i) Control.Controls.Add(i.Control))
        End Sub
    End Class

    Public Class KryptonRibbonGroupSeparator
        Inherits KryptonRibbonGroupContainer
        Public Sub New()
            MyBase.New(New Label With {.AutoSize = False, .Width = 2, .Height = 90, .BorderStyle = BorderStyle.Fixed3D})
        End Sub
    End Class

    ''' <summary>
    ''' A button showing TextLine1 over TextLine2 and its image. As a Check button a click toggles
    ''' Checked before Click fires, and the checked state shows as a pressed button.
    ''' </summary>
    Public Class KryptonRibbonGroupButton
        Inherits KryptonRibbonGroupItem
        Private ReadOnly boton As CheckBox
        Private tipo As GroupButtonType
        Private linea1, linea2 As String
        Private grande, pequena As Image
        Public Event Click As EventHandler
        ''' <summary>
        ''' This stub never raises DropDown and has no drop-down or split button type, unlike
        ''' Krypton, which raises it to fill the menu of such a button.
        ''' </summary>
        Public Event DropDown As EventHandler(Of ContextMenuArgs)

        Public Sub New()
            MyBase.New(New CheckBox With {.Appearance = Appearance.Button, .AutoCheck = False, .AutoSize = True,
                                          .FlatStyle = FlatStyle.Flat, .TextImageRelation = TextImageRelation.ImageBeforeText})
            boton = DirectCast(Control, CheckBox)
            AddHandler boton.CheckedChanged, Sub() boton.BackColor = If(boton.Checked, Color.LightSkyBlue, Color.Empty)
            AddHandler boton.Click, Sub() RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Public Property ButtonType As GroupButtonType
            Get
                Return tipo
            End Get
            Set(value As GroupButtonType)
                tipo = value
                boton.AutoCheck = (value = GroupButtonType.Check)
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return boton.Checked
            End Get
            Set(value As Boolean)
                boton.Checked = value
            End Set
        End Property

        Public Property TextLine1 As String
            Get
                Return linea1
            End Get
            Set(value As String)
                linea1 = value
                MostrarTexto()
            End Set
        End Property

        Public Property TextLine2 As String
            Get
                Return linea2
            End Get
            Set(value As String)
                linea2 = value
                MostrarTexto()
            End Set
        End Property

        Public Property ImageLarge As Image
            Get
                Return grande
            End Get
            Set(value As Image)
                grande = value
                boton.Image = If(grande, pequena)
            End Set
        End Property

        Public Property ImageSmall As Image
            Get
                Return pequena
            End Get
            Set(value As Image)
                pequena = value
                boton.Image = If(grande, pequena)
            End Set
        End Property

        Private Sub MostrarTexto()
            boton.Text = If(String.IsNullOrEmpty(linea2), linea1, linea1 & vbCrLf & linea2)
        End Sub
    End Class

    Public Class KryptonRibbonGroupCheckBox
        Inherits KryptonRibbonGroupItem
        Public Sub New()
            MyBase.New(New CheckBox With {.AutoSize = True})
        End Sub

        Public Property Checked As Boolean
            Get
                Return DirectCast(Control, CheckBox).Checked
            End Get
            Set(value As Boolean)
                DirectCast(Control, CheckBox).Checked = value
            End Set
        End Property

        Public Property TextLine1 As String
            Get
                Return Control.Text
            End Get
            Set(value As String)
                Control.Text = value
            End Set
        End Property
    End Class

    Public Class KryptonRibbonGroupLabel
        Inherits KryptonRibbonGroupItem
        Public Sub New()
            MyBase.New(New Label With {.AutoSize = True})
        End Sub

        Public Property TextLine1 As String
            Get
                Return Control.Text
            End Get
            Set(value As String)
                Control.Text = value
            End Set
        End Property
    End Class

    Public Class KryptonRibbonGroupNumericUpDown
        Inherits KryptonRibbonGroupItem
        Private ReadOnly numero As NumericUpDown
        ''' <summary>
        ''' ButtonSpecs and MaximumSize are only stored in this stub, so no extra buttons appear
        ''' beside the box and its width stays at 60, unlike Krypton, which shows the specs inside
        ''' the control.
        ''' </summary>
        Public ReadOnly Property ButtonSpecs As New List(Of ButtonSpecAny)
        Public Property MaximumSize As Size
        Public Event ValueChanged As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event PropertyChanged As PropertyChangedEventHandler

        Public Sub New()
            MyBase.New(New NumericUpDown With {.Width = 60})
            numero = DirectCast(Control, NumericUpDown)
            AddHandler numero.ValueChanged, Sub()
                                                RaiseEvent ValueChanged(Me, EventArgs.Empty)
                                                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Value"))
                                            End Sub
            AddHandler numero.KeyDown, Sub(s, e) RaiseEvent KeyDown(Me, e)
        End Sub

        Public Property Minimum As Decimal
            Get
                Return numero.Minimum
            End Get
            Set(value As Decimal)
                numero.Minimum = value
            End Set
        End Property

        Public Property Maximum As Decimal
            Get
                Return numero.Maximum
            End Get
            Set(value As Decimal)
                numero.Maximum = value
            End Set
        End Property

        Public Property Value As Decimal
            Get
                Return numero.Value
            End Get
            Set(value As Decimal)
                numero.Value = value
            End Set
        End Property

        Public Property TextAlign As HorizontalAlignment
            Get
                Return numero.TextAlign
            End Get
            Set(value As HorizontalAlignment)
                numero.TextAlign = value
            End Set
        End Property
    End Class

    Public Class KryptonRibbonGroupTrackBar
        Inherits KryptonRibbonGroupItem
        Public ReadOnly Property TrackBar As TrackBar
        Public Event ValueChanged As EventHandler

        Public Sub New()
            MyBase.New(New TrackBar With {.TickStyle = TickStyle.None, .AutoSize = False, .Height = 30})
            TrackBar = DirectCast(Control, TrackBar)
            AddHandler TrackBar.ValueChanged, Sub() RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Property Minimum As Integer
            Get
                Return TrackBar.Minimum
            End Get
            Set(value As Integer)
                TrackBar.Minimum = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return TrackBar.Maximum
            End Get
            Set(value As Integer)
                TrackBar.Maximum = value
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return TrackBar.Value
            End Get
            Set(value As Integer)
                TrackBar.Value = value
            End Set
        End Property

        ''' <summary>The track's length in pixels, kept between MinimumLength and MaximumLength.</summary>
        Public Property MinimumLength As Integer
            Get
                Return TrackBar.MinimumSize.Width
            End Get
            Set(value As Integer)
                TrackBar.MinimumSize = New Size(value, 0)
            End Set
        End Property

        Public Property MaximumLength As Integer
            Get
                Return TrackBar.MaximumSize.Width
            End Get
            Set(value As Integer)
                TrackBar.MaximumSize = New Size(value, 0)
            End Set
        End Property
    End Class

End Namespace
