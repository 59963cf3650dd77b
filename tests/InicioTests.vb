Public Class InicioTests

    <Fact>
    Public Sub ElInicioMuestraLaCintaConSusPestanasYBotones()
        EnLaInterfaz(Sub()
                         Dim e = Principal()
                         Assert.True(e.Visible)
                         Assert.Equal({"Principal", "Opciones", "Ayuda"}, e.KryptonRibbon1.RibbonTabs.Select(Function(t) t.Text))
                         Dim pestana = Function(item As Object)
                                           Dim c = Vista(item)
                                           While Not TypeOf c Is TabPage
                                               c = c.Parent
                                           End While
                                           Return c.Text
                                       End Function
                         Assert.Equal("Principal", pestana(e.KryptonRibbonGroupButton1))
                         Assert.Equal("Opciones", pestana(e.Ctiempoestablecido))
                         Assert.Equal("Ayuda", pestana(e.Hayuda))
                         Assert.Same(e, Vista(e.Hayuda).FindForm())
                         Assert.Contains("Ayuda sobre el programa", Vista(e.Hayuda).Text)
                     End Sub)
    End Sub

End Class
