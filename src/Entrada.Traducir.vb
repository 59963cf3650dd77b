' Switches the Entrada form's interface to English. traducir sets a language flag, rewrites the
' captions of labels, ribbon tabs, groups and buttons, and replaces the contents of the tips list
' with English tips. The ribbon button captioned "Start CoronaSaver Now" opens a new frmMain
' window when it is clicked.
Partial Public Class Entrada
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

#Region "TRADUCIR"

    'ORACION PARA TRADUCCION
    Private Sub traducir()
        ' The flag holds the string "SI" rather than a Boolean, so any code that tests it has to
        ' compare against that exact text.
        ingles = "SI"
        ' ControlChars.Quote puts double quote marks around the sentence without having to double
        ' them inside the literal.
        Label1.Text = ControlChars.Quote + "Remember, upon the conduct of each depends the fate of all." + ControlChars.Quote
        ' The "> " prefix is part of the caption itself and is shown in front of the quote's
        ' attribution.
        Label2.Text = "> Alexander The Great"

        ' Tabs take a single Text caption, while the ribbon buttons and groups below take
        ' TextLine1, with TextLine2 for an optional second line.
        KryptonRibbonTab2.Text = "Main"
        KryptonRibbonTab3.Text = "Options"
        KryptonRibbonTab4.Text = "Help"

        Me.Text = "CoronaSaver - Screen Saver Against Coronavirus, ver 1.0 >screensaver-author.example"

        KryptonRibbonGroupButton1.TextLine1 = "Start CoronaSaver Now"
        KVentanas.TextLine1 = "Remember to open the windows every 1h"

        KventanaModo.TextLine1 = "Mode"
        Kbloquear.TextLine1 = "Lock Computer on return"
        ' These two captions are overwritten further down, where Kreconocimiento gets its final
        ' English text, so the later assignments decide what is shown.
        Kreconocimiento.TextLine1 = "Facial recognition"
        Kreconocimiento.TextLine2 = "In development (beta)"

        KryptonRibbonGroupButton13.TextLine1 = "Start with Windows"
        Tminimizar.TextLine1 = "Minimize"

        KryptonRibbonGroupButton14.TextLine1 = "Coordinates"
        KryptonRibbonGroupLabel2.TextLine1 = "Time to activate"
        ModoPro.TextLine1 = "Acquire Professional Mode"
        KryptonRibbonGroupButton5.TextLine1 = "They are already collaborating"
        KryptonRibbonGroupButton11.TextLine1 = "Collaborate with the author"
        KryptonRibbonGroupButton12.TextLine1 = "Tips"
        Hayuda.TextLine1 = "Help about the program"
        KryptonRibbonGroupButton10.TextLine1 = "Author blog"
        Kcreditos.TextLine1 = "Credits and licenses"

        KryptonRibbonGroup4.TextLine1 = "General help"
        KryptonRibbonGroup3.TextLine1 = "General sources of information"
        KryptonRibbonGroup1.TextLine1 = "Screen saver options"

        ' KEspanol is captioned in English like every other control here, because it is relabelled
        ' along with the rest of the interface.
        KEspanol.TextLine1 = "Spanish"

        Lclavepro.Text = "Key Pro:"
        Bclave.Text = "Enter the key provided by the author, to unlock the logo customization:"
        Bvalidar.Text = "validate password"
        Banade.Text = "Add an advice"
        ' Buttons take their caption through Text, so this whole sentence is shown on the button
        ' face.
        Bcerrarconsejos.Text = "Close the tips. If you set one of them, it is the one that will be displayed by default."
        Label3.Text = "Add advice:"
        KryptonButton1.Text = "Close"

        KryptonRibbonGroupLabel3.TextLine1 = "Percentage"

        'VACIAR TEXTO EXISTENTE
        KListboxConsejos.Items.Clear()

        'CONSEJOS
        KListboxConsejos.Items.Add("Wash your hands frequently and carefully. Use warm water and soap and rub your hands for at least 20 seconds. Work the lather to your wrists, between your fingers, and under your fingernails. You can also use an antibacterial and antiviral soap.Use hand sanitizer when you cannot wash your hands properly. Rewash your hands several times a day, especially after touching anything, including your phone or laptop.")
        ' The list was cleared just before the first tip was added. Repeated calls therefore leave
        ' exactly these twelve tips instead of appending duplicates, and the tips keep the order
        ' in which they are added.
        KListboxConsejos.Items.Add("Avoid touching your face.Avoid touching any part of your face or head, including your mouth, nose, and eyes. Also avoid biting your fingernails. This can give SARS-CoV-2 a chance to go from your hands into your body.")
        KListboxConsejos.Items.Add("Stop shaking hands and hugging people — for now.Similarly, avoid touching other people. Skin-to-skin contact can transmit SARS-CoV-2 from one person to another.")
        KListboxConsejos.Items.Add("Don’t share personal items.It’s also important not to share eating utensils and straws. Teach children to recognize their reusable cup, straw, and other dishes for their own use only.")
        KListboxConsejos.Items.Add("Cover your mouth and nose when you cough and sneeze.SARS-CoV-2 is found in high amounts in the nose and mouth. This means it can be carried by air droplets to other people when you cough, sneeze, or talk. It can also land on hard surfaces and stay there for up to 3 days.Use a tissue or sneeze into your elbow to keep your hands as clean as possible. Wash your hands carefully after you sneeze or cough, regardless.")
        KListboxConsejos.Items.Add("Clean and disinfect surfaces. Also, clean your phone, laptop, and anything else you use regularly several times a day.")
        KListboxConsejos.Items.Add("Take physical (social) distancing seriously.If you must go out for necessities, keep a distance of 6 feet (2 m) from other people. You can transmit the virus by speaking to someone in close contact to you.")
        KListboxConsejos.Items.Add("Do not gather in groups.Being in a group or gathering makes it more likely that you’ll be in close contact with someone. ")
        KListboxConsejos.Items.Add("Avoid eating or drinking in public places.")
        KListboxConsejos.Items.Add("Wash fresh groceries. Wash all produce under running water before eating or preparing.")
        KListboxConsejos.Items.Add("Wear a (homemade) mask.")
        KListboxConsejos.Items.Add("Self-quarantine if sick. Wear a mask and wash your hands as much as possible. If you need urgent medical care, wear a mask and let them know you may have COVID-19.")

        ' These values are assigned after the tip list, so they replace the beta captions set
        ' earlier on the same control.
        Kreconocimiento.TextLine1 = "Enable facial recognition"
        Kreconocimiento.TextLine2 = "Mask detection "

        KopcionesFace.TextLine1 = "Setup"
        KopcionesFace.TextLine2 = "Facial"

        ' The explanatory sentence goes in ToolTipTitle, the tooltip's heading, so it appears when
        ' the pointer hovers over the mode button.
        KventanaModo.ToolTipTitle = "If it is active, it also shows a message on the screen window mode.Something more visible but annoying."


    End Sub
    Private Sub KryptonRibbonGroupButton1_Click(sender As Object, e As EventArgs) Handles KryptonRibbonGroupButton1.Click
        ' A new frmMain is created on every click. Show opens it without blocking, so repeated
        ' clicks can open several instances while this form stays usable.
        Dim sa As New frmMain
        sa.Show()

    End Sub
#End Region
End Class
