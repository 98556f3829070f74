''' <summary>
''' Formulario anfitrión de ejemplo: tres ObjetoPanel y una línea en la salida por cada evento.
''' </summary>
Public Class FormularioEjemplo
    Inherits Form

    Sub New()
        Me.Text = "PanelTactil"
        ' Three panels, 160 pixels wide apart, sit side by side at left 0, 160 and 320 in the
        ' 480-wide client area, each with its own Valor.
        Me.ClientSize = New Size(480, 160)

        '-- Con imagen hecha en código
        Dim imagen As New Bitmap(16, 20)
        ' Using releases the Graphics once the fill is done; the bitmap itself is not disposed
        ' here because the panel receives it.
        Using g As Graphics = Graphics.FromImage(imagen)
            g.Clear(Color.SteelBlue)
        End Using
        Dim panelImagen As New ObjetoPanel()
        panelImagen.Valor = 1
        panelImagen.TextoLabel = "Imagen"
        panelImagen.ImagenPictureBox = imagen
        panelImagen.MostrarImagen = True
        Agregar(panelImagen, 0)

        '-- Sin imagen: se muestra el botón
        Dim panelBoton As New ObjetoPanel()
        panelBoton.Valor = 2
        panelBoton.TextoLabel = "Botón"
        panelBoton.TextoBoton = "Ir"
        panelBoton.MostrarBoton = True
        Agregar(panelBoton, 160)

        '-- Sin etiqueta
        Dim panelSinEtiqueta As New ObjetoPanel()
        panelSinEtiqueta.Valor = 3
        panelSinEtiqueta.TextoLabel = "Oculta"
        ' The third panel shows its button without any TextoBoton and hides its label, so the text
        ' "Oculta" is set but not displayed.
        panelSinEtiqueta.MostrarBoton = True
        panelSinEtiqueta.VisibleLabel = False
        Agregar(panelSinEtiqueta, 320)
    End Sub

    Private Sub Agregar(panel As ObjetoPanel, izquierda As Integer)
        panel.Left = izquierda
        ' Every panel sends both events to the same two handlers, which tell the panels apart by
        ' the Valor of contenedor.
        AddHandler panel.ClickBoton, AddressOf Panel_ClickBoton
        AddHandler panel.MouseMouveBoton, AddressOf Panel_MouseMouveBoton
        Me.Controls.Add(panel)
    End Sub

    '-- Eventos de los paneles
    Private Sub Panel_ClickBoton(sender As Object, contenedor As ObjetoPanel)
        ' sender is Object, so sender.Name is resolved by late binding at run time; it names the
        ' inner control that raised the event, while contenedor is the panel.
        Console.WriteLine("ClickBoton " & sender.Name & " " & contenedor.Valor)
    End Sub

    Private Sub Panel_MouseMouveBoton(sender As Object, contenedor As ObjetoPanel)
        Console.WriteLine("MouseMouveBoton " & sender.Name & " " & contenedor.Valor)
    End Sub

    ''' <summary>
    ''' Application.Run shows the form and blocks in its message loop until the form is closed.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New FormularioEjemplo())
    End Sub

End Class
