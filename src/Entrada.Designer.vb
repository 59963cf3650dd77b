Partial Class Entrada
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Entrada))
        Me.KryptonContextMenu1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenu()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.KryptonRibbon1 = New ComponentFactory.Krypton.Ribbon.KryptonRibbon()
        Me.ButtonSpecAppMenu1 = New ComponentFactory.Krypton.Ribbon.ButtonSpecAppMenu()
        Me.KryptonRibbonTab2 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonTab()
        Me.KryptonRibbonGroup2 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroup()
        Me.KryptonRibbonGroupTriple1 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.KryptonRibbonGroupButton1 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupSeparator3 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator()
        Me.KryptonRibbonGroupTriple5 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.KVentanas = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KventanaModo = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupCheckBox()
        Me.KryptonRibbonGroupSeparator4 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator()
        Me.KryptonRibbonGroupTriple6 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.Kbloquear = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupSeparator5 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator()
        Me.KryptonRibbonGroupTriple7 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.Kreconocimiento = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KopcionesFace = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonTab3 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonTab()
        Me.KryptonRibbonGroup1 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroup()
        Me.KryptonRibbonGroupTriple2 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.KryptonRibbonGroupButton13 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.Tminimizar = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupButton14 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupSeparator1 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator()
        Me.KryptonRibbonGroupTriple3 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.KryptonRibbonGroupLabel1 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupLabel()
        Me.Ctiempoestablecido = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupNumericUpDown()
        Me.ButtonSpecAny3 = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KryptonRibbonGroupLabel2 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupLabel()
        Me.KryptonRibbonGroupSeparator2 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator()
        Me.KryptonRibbonGroupTriple4 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.KEspanol = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.Kingles = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupSeparator9 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator()
        Me.KryptonRibbonGroupTriple12 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.ModoPro = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupButton5 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupButton11 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroup5 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroup()
        Me.KryptonRibbonGroupTriple13 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.Kporcentaje = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTrackBar()
        Me.KryptonRibbonGroupLabel3 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupLabel()
        Me.KryptonRibbonTab4 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonTab()
        Me.KryptonRibbonGroup4 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroup()
        Me.KryptonRibbonGroupSeparator6 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator()
        Me.KryptonRibbonGroupTriple9 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.KryptonRibbonGroupButton12 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.Hayuda = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupButton10 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupSeparator7 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator()
        Me.KryptonRibbonGroupTriple11 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.Kcreditos = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupSeparator8 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator()
        Me.KryptonRibbonGroup3 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroup()
        Me.KryptonRibbonGroupTriple8 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.KryptonRibbonGroupButton6 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupButton7 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupButton9 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupTriple10 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple()
        Me.KryptonRibbonGroupButton15 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupButton16 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonGroupButton17 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton()
        Me.KryptonRibbonTab1 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonTab()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.Lestado = New System.Windows.Forms.ToolStripStatusLabel()
        Me.KryptonRibbonGroupNumericUpDown1 = New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupNumericUpDown()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ButtonSpecAny2 = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.TimerActivacion = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TimerRatonG = New System.Windows.Forms.Timer(Me.components)
        Me.Lposicion = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TimerVentanas = New System.Windows.Forms.Timer(Me.components)
        Me.KListboxConsejos = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.Banade = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Bcerrarconsejos = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PanelAnadir = New System.Windows.Forms.Panel()
        Me.Tconsejo = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Pcreditos = New System.Windows.Forms.Panel()
        Me.Bclave = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Ktextbox = New ComponentFactory.Krypton.Toolkit.KryptonRichTextBox()
        Me.Tclavepro = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.Lclavepro = New System.Windows.Forms.Label()
        Me.Bvalidar = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        CType(Me.KryptonRibbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAnadir.SuspendLayout()
        Me.Pcreditos.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'KryptonRibbon1
        '
        Me.KryptonRibbon1.InDesignHelperMode = True
        Me.KryptonRibbon1.Name = "KryptonRibbon1"
        Me.KryptonRibbon1.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.KryptonRibbon1.QATUserChange = False
        Me.KryptonRibbon1.RibbonAppButton.AppButtonImage = CType(resources.GetObject("KryptonRibbon1.RibbonAppButton.AppButtonImage"), System.Drawing.Image)
        Me.KryptonRibbon1.RibbonAppButton.AppButtonShowRecentDocs = False
        Me.KryptonRibbon1.RibbonAppButton.AppButtonSpecs.AddRange(New ComponentFactory.Krypton.Ribbon.ButtonSpecAppMenu() {Me.ButtonSpecAppMenu1})
        Me.KryptonRibbon1.RibbonAppButton.AppButtonText = ""
        Me.KryptonRibbon1.RibbonTabs.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonTab() {Me.KryptonRibbonTab2, Me.KryptonRibbonTab3, Me.KryptonRibbonTab4})
        Me.KryptonRibbon1.SelectedTab = Me.KryptonRibbonTab2
        Me.KryptonRibbon1.Size = New System.Drawing.Size(809, 115)
        Me.KryptonRibbon1.TabIndex = 2
        '
        'ButtonSpecAppMenu1
        '
        Me.ButtonSpecAppMenu1.Image = CType(resources.GetObject("ButtonSpecAppMenu1.Image"), System.Drawing.Image)
        Me.ButtonSpecAppMenu1.Text = "Ánimo, Feliz 2021"
        Me.ButtonSpecAppMenu1.UniqueName = "76BE7D9EEF39471AA5B099DE95F46D91"
        '
        'KryptonRibbonTab2
        '
        Me.KryptonRibbonTab2.Groups.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroup() {Me.KryptonRibbonGroup2})
        Me.KryptonRibbonTab2.Text = "Principal"
        '
        'KryptonRibbonGroup2
        '
        Me.KryptonRibbonGroup2.AllowCollapsed = False
        Me.KryptonRibbonGroup2.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupContainer() {Me.KryptonRibbonGroupTriple1, Me.KryptonRibbonGroupSeparator3, Me.KryptonRibbonGroupTriple5, Me.KryptonRibbonGroupSeparator4, Me.KryptonRibbonGroupTriple6, Me.KryptonRibbonGroupSeparator5, Me.KryptonRibbonGroupTriple7})
        Me.KryptonRibbonGroup2.Tag = ""
        '
        'KryptonRibbonGroupTriple1
        '
        Me.KryptonRibbonGroupTriple1.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.KryptonRibbonGroupButton1})
        Me.KryptonRibbonGroupTriple1.MinimumSize = ComponentFactory.Krypton.Ribbon.GroupItemSize.Large
        '
        'KryptonRibbonGroupButton1
        '
        Me.KryptonRibbonGroupButton1.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton1.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton1.ImageSmall = CType(resources.GetObject("KryptonRibbonGroupButton1.ImageSmall"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton1.TextLine1 = "  Iniciar protector de pantalla       "
        Me.KryptonRibbonGroupButton1.ToolTipTitle = "Inicia Manualmente el protector de pantalla"
        '
        'KryptonRibbonGroupTriple5
        '
        Me.KryptonRibbonGroupTriple5.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.KVentanas, Me.KventanaModo})
        '
        'KVentanas
        '
        Me.KVentanas.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.KVentanas.ImageLarge = CType(resources.GetObject("KVentanas.ImageLarge"), System.Drawing.Image)
        Me.KVentanas.ImageSmall = CType(resources.GetObject("KVentanas.ImageSmall"), System.Drawing.Image)
        Me.KVentanas.TextLine1 = "Recordar abrir las ventanas cada 1h"
        Me.KVentanas.ToolTipTitle = "Muestra en la parte inferior derecha a modo de notificaciones|recordatorios " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a cada hora sobre abrir/cerrar ventanas para ventilar espac" &
    "ios."
        '
        'KventanaModo
        '
        Me.KventanaModo.TextLine1 = "modo"
        Me.KventanaModo.ToolTipTitle = "Si se encuentra activo muestra tambien mensaje en pantalla modo ventana." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Algo más visible pero molesto."
        '
        'KryptonRibbonGroupTriple6
        '
        Me.KryptonRibbonGroupTriple6.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.Kbloquear})
        '
        'Kbloquear
        '
        Me.Kbloquear.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.Kbloquear.ImageLarge = CType(resources.GetObject("Kbloquear.ImageLarge"), System.Drawing.Image)
        Me.Kbloquear.ImageSmall = CType(resources.GetObject("Kbloquear.ImageSmall"), System.Drawing.Image)
        Me.Kbloquear.TextLine1 = "Bloquear equipo al regresar"
        Me.Kbloquear.ToolTipTitle = "Equivalente a la pulsación de Windows+L, permite ofrecer seguridad al retornar al" &
    " pc." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bloquea la sesión activa."
        '
        'KryptonRibbonGroupTriple7
        '
        Me.KryptonRibbonGroupTriple7.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.Kreconocimiento, Me.KopcionesFace})
        '
        'Kreconocimiento
        '
        Me.Kreconocimiento.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.Kreconocimiento.ImageLarge = CType(resources.GetObject("Kreconocimiento.ImageLarge"), System.Drawing.Image)
        Me.Kreconocimiento.ImageSmall = CType(resources.GetObject("Kreconocimiento.ImageSmall"), System.Drawing.Image)
        Me.Kreconocimiento.TextLine1 = "Activar Reconocimiento "
        Me.Kreconocimiento.TextLine2 = "Detecta la mascarilla "
        Me.Kreconocimiento.ToolTipTitle = "Reconoce si no llevas mascarilla delante del ordenador"
        '
        'KopcionesFace
        '
        Me.KopcionesFace.ImageLarge = CType(resources.GetObject("KopcionesFace.ImageLarge"), System.Drawing.Image)
        Me.KopcionesFace.TextLine1 = "Opciones"
        Me.KopcionesFace.TextLine2 = "Ajuste facial"
        '
        'KryptonRibbonTab3
        '
        Me.KryptonRibbonTab3.Groups.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroup() {Me.KryptonRibbonGroup1, Me.KryptonRibbonGroup5})
        Me.KryptonRibbonTab3.Text = "Opciones"
        '
        'KryptonRibbonGroup1
        '
        Me.KryptonRibbonGroup1.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupContainer() {Me.KryptonRibbonGroupTriple2, Me.KryptonRibbonGroupSeparator1, Me.KryptonRibbonGroupTriple3, Me.KryptonRibbonGroupSeparator2, Me.KryptonRibbonGroupTriple4, Me.KryptonRibbonGroupSeparator9, Me.KryptonRibbonGroupTriple12})
        Me.KryptonRibbonGroup1.TextLine1 = "Opciones del protector de pantalla"
        '
        'KryptonRibbonGroupTriple2
        '
        Me.KryptonRibbonGroupTriple2.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.KryptonRibbonGroupButton13, Me.Tminimizar, Me.KryptonRibbonGroupButton14})
        '
        'KryptonRibbonGroupButton13
        '
        Me.KryptonRibbonGroupButton13.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.KryptonRibbonGroupButton13.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton13.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton13.ImageSmall = CType(resources.GetObject("KryptonRibbonGroupButton13.ImageSmall"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton13.TextLine1 = "Iniciar con Windows"
        Me.KryptonRibbonGroupButton13.ToolTipTitle = "Si se encuentra pulsado, el programa cargará automaticamente al iniciarse windows" &
    "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Si lo vuelve a pulsar se desactiva de arracar al iniciar."
        '
        'Tminimizar
        '
        Me.Tminimizar.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.Tminimizar.ImageLarge = CType(resources.GetObject("Tminimizar.ImageLarge"), System.Drawing.Image)
        Me.Tminimizar.TextLine1 = "Minimizar"
        Me.Tminimizar.ToolTipTitle = "Minimizar al cargar windows"
        '
        'KryptonRibbonGroupButton14
        '
        Me.KryptonRibbonGroupButton14.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.KryptonRibbonGroupButton14.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton14.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton14.ImageSmall = CType(resources.GetObject("KryptonRibbonGroupButton14.ImageSmall"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton14.TextLine1 = " coordenadas"
        '
        'KryptonRibbonGroupTriple3
        '
        Me.KryptonRibbonGroupTriple3.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.KryptonRibbonGroupLabel1, Me.Ctiempoestablecido, Me.KryptonRibbonGroupLabel2})
        Me.KryptonRibbonGroupTriple3.MaximumSize = ComponentFactory.Krypton.Ribbon.GroupItemSize.Medium
        '
        'KryptonRibbonGroupLabel1
        '
        Me.KryptonRibbonGroupLabel1.TextLine1 = " "
        '
        'Ctiempoestablecido
        '
        Me.Ctiempoestablecido.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.ButtonSpecAny3})
        Me.Ctiempoestablecido.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.Ctiempoestablecido.MaximumSize = New System.Drawing.Size(60, 0)
        Me.Ctiempoestablecido.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Ctiempoestablecido.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Ctiempoestablecido.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'ButtonSpecAny3
        '
        Me.ButtonSpecAny3.Checked = ComponentFactory.Krypton.Toolkit.ButtonCheckState.Checked
        Me.ButtonSpecAny3.ColorMap = System.Drawing.Color.Black
        Me.ButtonSpecAny3.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.ButtonSpecAny3.ImageTransparentColor = System.Drawing.Color.Black
        Me.ButtonSpecAny3.Text = "Min"
        Me.ButtonSpecAny3.UniqueName = "E7F3E20C83104BFA5FA055F5D4700BBB"
        '
        'KryptonRibbonGroupLabel2
        '
        Me.KryptonRibbonGroupLabel2.TextLine1 = "Tiempo para activarse"
        '
        'KryptonRibbonGroupTriple4
        '
        Me.KryptonRibbonGroupTriple4.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.KEspanol, Me.Kingles})
        '
        'KEspanol
        '
        Me.KEspanol.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.KEspanol.Checked = True
        Me.KEspanol.ImageLarge = CType(resources.GetObject("KEspanol.ImageLarge"), System.Drawing.Image)
        Me.KEspanol.ImageSmall = CType(resources.GetObject("KEspanol.ImageSmall"), System.Drawing.Image)
        Me.KEspanol.TextLine1 = "Castellano"
        '
        'Kingles
        '
        Me.Kingles.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.Kingles.ImageLarge = CType(resources.GetObject("Kingles.ImageLarge"), System.Drawing.Image)
        Me.Kingles.ImageSmall = CType(resources.GetObject("Kingles.ImageSmall"), System.Drawing.Image)
        Me.Kingles.TextLine1 = "English"
        '
        'KryptonRibbonGroupTriple12
        '
        Me.KryptonRibbonGroupTriple12.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.ModoPro, Me.KryptonRibbonGroupButton5, Me.KryptonRibbonGroupButton11})
        '
        'ModoPro
        '
        Me.ModoPro.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.ModoPro.ImageLarge = CType(resources.GetObject("ModoPro.ImageLarge"), System.Drawing.Image)
        Me.ModoPro.ImageSmall = CType(resources.GetObject("ModoPro.ImageSmall"), System.Drawing.Image)
        Me.ModoPro.TextLine1 = "Adquirir Modo profesional"
        '
        'KryptonRibbonGroupButton5
        '
        Me.KryptonRibbonGroupButton5.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton5.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton5.ImageSmall = CType(resources.GetObject("KryptonRibbonGroupButton5.ImageSmall"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton5.TextLine1 = "Ya están colaborando en la lucha"
        '
        'KryptonRibbonGroupButton11
        '
        Me.KryptonRibbonGroupButton11.ImageSmall = CType(resources.GetObject("KryptonRibbonGroupButton11.ImageSmall"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton11.TextLine1 = "Colabore con el autor"
        '
        'KryptonRibbonGroup5
        '
        Me.KryptonRibbonGroup5.AllowCollapsed = False
        Me.KryptonRibbonGroup5.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupContainer() {Me.KryptonRibbonGroupTriple13})
        Me.KryptonRibbonGroup5.TextLine1 = "Transparencia"
        '
        'KryptonRibbonGroupTriple13
        '
        Me.KryptonRibbonGroupTriple13.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.Kporcentaje, Me.KryptonRibbonGroupLabel3})
        Me.KryptonRibbonGroupTriple13.MinimumSize = ComponentFactory.Krypton.Ribbon.GroupItemSize.Medium
        '
        'Kporcentaje
        '
        Me.Kporcentaje.Maximum = 100
        Me.Kporcentaje.MaximumLength = 55
        Me.Kporcentaje.Minimum = 10
        Me.Kporcentaje.MinimumLength = 55
        Me.Kporcentaje.Value = 100
        '
        'KryptonRibbonGroupLabel3
        '
        Me.KryptonRibbonGroupLabel3.TextLine1 = "Porcentaje"
        '
        'KryptonRibbonTab4
        '
        Me.KryptonRibbonTab4.Groups.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroup() {Me.KryptonRibbonGroup4, Me.KryptonRibbonGroup3})
        Me.KryptonRibbonTab4.Text = "Ayuda"
        '
        'KryptonRibbonGroup4
        '
        Me.KryptonRibbonGroup4.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupContainer() {Me.KryptonRibbonGroupSeparator6, Me.KryptonRibbonGroupTriple9, Me.KryptonRibbonGroupSeparator7, Me.KryptonRibbonGroupTriple11, Me.KryptonRibbonGroupSeparator8})
        Me.KryptonRibbonGroup4.TextLine1 = "Ayuda general"
        '
        'KryptonRibbonGroupTriple9
        '
        Me.KryptonRibbonGroupTriple9.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.KryptonRibbonGroupButton12, Me.Hayuda, Me.KryptonRibbonGroupButton10})
        '
        'KryptonRibbonGroupButton12
        '
        Me.KryptonRibbonGroupButton12.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.KryptonRibbonGroupButton12.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton12.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton12.TextLine1 = "Consejos "
        '
        'Hayuda
        '
        Me.Hayuda.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.Hayuda.ImageLarge = CType(resources.GetObject("Hayuda.ImageLarge"), System.Drawing.Image)
        Me.Hayuda.TextLine1 = "Ayuda sobre el programa"
        '
        'KryptonRibbonGroupButton10
        '
        Me.KryptonRibbonGroupButton10.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton10.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton10.TextLine1 = "Blog autor"
        '
        'KryptonRibbonGroupTriple11
        '
        Me.KryptonRibbonGroupTriple11.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.Kcreditos})
        '
        'Kcreditos
        '
        Me.Kcreditos.ButtonType = ComponentFactory.Krypton.Ribbon.GroupButtonType.Check
        Me.Kcreditos.ImageLarge = CType(resources.GetObject("Kcreditos.ImageLarge"), System.Drawing.Image)
        Me.Kcreditos.TextLine1 = "Créditos y licencias"
        '
        'KryptonRibbonGroup3
        '
        Me.KryptonRibbonGroup3.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupContainer() {Me.KryptonRibbonGroupTriple8, Me.KryptonRibbonGroupTriple10})
        Me.KryptonRibbonGroup3.TextLine1 = "Fuentes generales de información"
        '
        'KryptonRibbonGroupTriple8
        '
        Me.KryptonRibbonGroupTriple8.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.KryptonRibbonGroupButton6, Me.KryptonRibbonGroupButton7, Me.KryptonRibbonGroupButton9})
        '
        'KryptonRibbonGroupButton6
        '
        Me.KryptonRibbonGroupButton6.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton6.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton6.TextLine1 = "OMS"
        '
        'KryptonRibbonGroupButton7
        '
        Me.KryptonRibbonGroupButton7.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton7.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton7.TextLine1 = "GOB.es"
        '
        'KryptonRibbonGroupButton9
        '
        Me.KryptonRibbonGroupButton9.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton9.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton9.TextLine1 = "MSCBS"
        '
        'KryptonRibbonGroupTriple10
        '
        Me.KryptonRibbonGroupTriple10.Items.AddRange(New ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupItem() {Me.KryptonRibbonGroupButton15, Me.KryptonRibbonGroupButton16, Me.KryptonRibbonGroupButton17})
        '
        'KryptonRibbonGroupButton15
        '
        Me.KryptonRibbonGroupButton15.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton15.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton15.TextLine1 = "ECDC.Eu"
        '
        'KryptonRibbonGroupButton16
        '
        Me.KryptonRibbonGroupButton16.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton16.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton16.TextLine1 = "CDC"
        '
        'KryptonRibbonGroupButton17
        '
        Me.KryptonRibbonGroupButton17.ImageLarge = CType(resources.GetObject("KryptonRibbonGroupButton17.ImageLarge"), System.Drawing.Image)
        Me.KryptonRibbonGroupButton17.TextLine1 = "EC.eu"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton1, Me.Lestado})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 473)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(809, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.corona_morado1
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(32, 20)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton1"
        '
        'Lestado
        '
        Me.Lestado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Lestado.Name = "Lestado"
        Me.Lestado.Size = New System.Drawing.Size(12, 17)
        Me.Lestado.Text = "-"
        '
        'KryptonRibbonGroupNumericUpDown1
        '
        Me.KryptonRibbonGroupNumericUpDown1.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Doble clic para mostrar protector de Coronavirus." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.NotifyIcon1.Visible = True
        '
        'ButtonSpecAny2
        '
        Me.ButtonSpecAny2.Text = "Tiempo de activación"
        Me.ButtonSpecAny2.UniqueName = "C2275199B447450CAC99A51F699827DE"
        '
        'TimerActivacion
        '
        Me.TimerActivacion.Enabled = True
        Me.TimerActivacion.Interval = 1000
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(180, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(437, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = """ De la conducta de cada uno depende el destino de todos. """
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(440, 177)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "(Alejandro Magno)"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(586, 365)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 88)
        Me.Panel1.TabIndex = 8
        Me.Panel1.Visible = False
        '
        'TimerRatonG
        '
        Me.TimerRatonG.Enabled = True
        Me.TimerRatonG.Interval = 10
        '
        'Lposicion
        '
        Me.Lposicion.AutoSize = True
        Me.Lposicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lposicion.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lposicion.Location = New System.Drawing.Point(583, 349)
        Me.Lposicion.Name = "Lposicion"
        Me.Lposicion.Size = New System.Drawing.Size(77, 12)
        Me.Lposicion.TabIndex = 9
        Me.Lposicion.Text = "Posición del ratón"
        Me.Lposicion.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.Corona3d1
        Me.PictureBox1.Location = New System.Drawing.Point(255, 200)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(303, 273)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'TimerVentanas
        '
        Me.TimerVentanas.Enabled = True
        Me.TimerVentanas.Interval = 1000
        '
        'KListboxConsejos
        '
        Me.KListboxConsejos.BackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ButtonListItem
        Me.KListboxConsejos.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.KListboxConsejos.Items.AddRange(New Object() {"Ponte la mascarilla. Esta medida no te la puedes saltar...no te saltes la vida", "Mantén la distancia de seguridad. Esta medida no te la puedes saltar...no te saltes la vida.", "Saltarte la cuarentena puede acabar con tu mejor amigo en la UCI", "Extrema la precaución en cada reunión familiar para que no sea la última a la que a" &
        "cude tu abuela.", "No ventilar durante las visitas puede acabar con la vida de quien más quieres.", "Lávate las manos con frecuencia con agua y jabón o con un desinfectante de manos a" &
        " base de alcohol. Estas dos acciones matan el virus si está en tus manos.", "Al toser o estornudar, cúbrete la boca y la nariz con la parte interna de tu brazo.", "Usa pañuelos desechables y tíralos tras su uso.", "Evita tocarte los ojos, la nariz y la boca, ya que las manos facilitan su transmisión" &
        ".", "No viajes si no es imprescindible.", resources.GetString("KListboxConsejos.Items"), resources.GetString("KListboxConsejos.Items1"), "Además de cocinar bien los alimentos de origen animal, debes tener especial cuidado con" &
        " la manipulación de productos crudos a fin de evitar la contaminación cruzada.", "Si no te encuentras bien, quédate en casa.", "En caso de que tengas fiebre, tos o dificultad para respirar, busca atención médica.", "Usted puede infectarse al inhalar el virus si está cerca de una persona con COVID‑19 " &
        "o si, tras tocar una superficie contaminada, se toca los ojos, la nariz o la boca."})
        Me.KListboxConsejos.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.KListboxConsejos.Location = New System.Drawing.Point(23, 214)
        Me.KListboxConsejos.Name = "KListboxConsejos"
        Me.KListboxConsejos.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.KListboxConsejos.Size = New System.Drawing.Size(771, 235)
        Me.KListboxConsejos.TabIndex = 11
        Me.KListboxConsejos.Visible = False
        '
        'Banade
        '
        Me.Banade.Location = New System.Drawing.Point(23, 157)
        Me.Banade.Name = "Banade"
        Me.Banade.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.Banade.Size = New System.Drawing.Size(221, 51)
        Me.Banade.TabIndex = 13
        Me.Banade.Values.Image = My.Resources.Resources.shield_add
        Me.Banade.Values.Text = "Añade un consejo"
        Me.Banade.Visible = False
        '
        'Bcerrarconsejos
        '
        Me.Bcerrarconsejos.Location = New System.Drawing.Point(250, 157)
        Me.Bcerrarconsejos.Name = "Bcerrarconsejos"
        Me.Bcerrarconsejos.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.Bcerrarconsejos.Size = New System.Drawing.Size(547, 51)
        Me.Bcerrarconsejos.TabIndex = 14
        Me.Bcerrarconsejos.Values.Image = CType(resources.GetObject("Bcerrarconsejos.Values.Image"), System.Drawing.Image)
        Me.Bcerrarconsejos.Values.Text = "Cierra los consejos. Si establece uno de ellos es el que se mostrará por defecto." &
    ""
        Me.Bcerrarconsejos.Visible = False
        '
        'PanelAnadir
        '
        Me.PanelAnadir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAnadir.Controls.Add(Me.Tconsejo)
        Me.PanelAnadir.Controls.Add(Me.Label3)
        Me.PanelAnadir.Controls.Add(Me.KryptonButton1)
        Me.PanelAnadir.Location = New System.Drawing.Point(23, 214)
        Me.PanelAnadir.Name = "PanelAnadir"
        Me.PanelAnadir.Size = New System.Drawing.Size(771, 216)
        Me.PanelAnadir.TabIndex = 15
        Me.PanelAnadir.Visible = False
        '
        'Tconsejo
        '
        Me.Tconsejo.Location = New System.Drawing.Point(10, 40)
        Me.Tconsejo.Multiline = True
        Me.Tconsejo.Name = "Tconsejo"
        Me.Tconsejo.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.Tconsejo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Tconsejo.Size = New System.Drawing.Size(742, 159)
        Me.Tconsejo.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(15, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Añadir consejo :"
        '
        'KryptonButton1
        '
        Me.KryptonButton1.Location = New System.Drawing.Point(676, 10)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.KryptonButton1.Size = New System.Drawing.Size(90, 25)
        Me.KryptonButton1.TabIndex = 0
        Me.KryptonButton1.Values.Text = "cerrar"
        '
        'Pcreditos
        '
        Me.Pcreditos.Controls.Add(Me.Bclave)
        Me.Pcreditos.Controls.Add(Me.Ktextbox)
        Me.Pcreditos.Location = New System.Drawing.Point(16, 157)
        Me.Pcreditos.Name = "Pcreditos"
        Me.Pcreditos.Size = New System.Drawing.Size(781, 287)
        Me.Pcreditos.TabIndex = 16
        Me.Pcreditos.Visible = False
        '
        'Bclave
        '
        Me.Bclave.Location = New System.Drawing.Point(7, 241)
        Me.Bclave.Name = "Bclave"
        Me.Bclave.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.Bclave.Size = New System.Drawing.Size(771, 41)
        Me.Bclave.TabIndex = 1
        Me.Bclave.Values.Image = CType(resources.GetObject("Bclave.Values.Image"), System.Drawing.Image)
        Me.Bclave.Values.Text = "Introduzca la clave proporcionada por el autor, para desbloquear la personalizaci" &
    "ón del logo:"
        Me.Bclave.Visible = False
        '
        'Ktextbox
        '
        Me.Ktextbox.Location = New System.Drawing.Point(7, 3)
        Me.Ktextbox.Name = "Ktextbox"
        Me.Ktextbox.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.Ktextbox.ReadOnly = True
        Me.Ktextbox.Size = New System.Drawing.Size(771, 286)
        Me.Ktextbox.StateNormal.Back.Color1 = System.Drawing.Color.White
        Me.Ktextbox.TabIndex = 0
        Me.Ktextbox.Text = ""
        '
        'Tclavepro
        '
        Me.Tclavepro.Location = New System.Drawing.Point(198, 450)
        Me.Tclavepro.Name = "Tclavepro"
        Me.Tclavepro.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.Tclavepro.Size = New System.Drawing.Size(342, 20)
        Me.Tclavepro.TabIndex = 2
        Me.Tclavepro.Visible = False
        '
        'Lclavepro
        '
        Me.Lclavepro.AutoSize = True
        Me.Lclavepro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lclavepro.Location = New System.Drawing.Point(99, 452)
        Me.Lclavepro.Name = "Lclavepro"
        Me.Lclavepro.Size = New System.Drawing.Size(93, 13)
        Me.Lclavepro.TabIndex = 17
        Me.Lclavepro.Text = "Clave Modo PRO:"
        Me.Lclavepro.Visible = False
        '
        'Bvalidar
        '
        Me.Bvalidar.Location = New System.Drawing.Point(545, 449)
        Me.Bvalidar.Name = "Bvalidar"
        Me.Bvalidar.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.Bvalidar.Size = New System.Drawing.Size(108, 28)
        Me.Bvalidar.TabIndex = 18
        Me.Bvalidar.Values.Text = "validar clave"
        Me.Bvalidar.Visible = False
        '
        'Entrada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(809, 495)
        Me.Controls.Add(Me.Bvalidar)
        Me.Controls.Add(Me.Lclavepro)
        Me.Controls.Add(Me.Tclavepro)
        Me.Controls.Add(Me.Pcreditos)
        Me.Controls.Add(Me.PanelAnadir)
        Me.Controls.Add(Me.Bcerrarconsejos)
        Me.Controls.Add(Me.Banade)
        Me.Controls.Add(Me.KListboxConsejos)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Lposicion)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.KryptonRibbon1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(825, 534)
        Me.MinimumSize = New System.Drawing.Size(825, 534)
        Me.Name = "Entrada"
        Me.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CoronaSaver - Protector de pantalla contra el Coronavirus, ver 1.0 >autor.example"
        CType(Me.KryptonRibbon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAnadir.ResumeLayout(False)
        Me.PanelAnadir.PerformLayout()
        Me.Pcreditos.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
