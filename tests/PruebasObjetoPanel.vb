''' <summary>
''' Cada uso del ObjetoPanel puesto en un formulario anfitrión mostrado, y las ramas de las que
''' depende.
''' </summary>
Public Class PruebasObjetoPanel
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each fact, so the form, panel and event lists start fresh
    ''' for every test and Dispose runs after it.
    ''' </summary>
    Private ReadOnly formulario As New Form()
    Private ReadOnly panel As New ObjetoPanel()
    ''' <summary>
    ''' Each entry is {sender, contenedor} as a handler received them, so tests can check which
    ''' inner control raised the event and which panel was passed.
    ''' </summary>
    Private ReadOnly clicks As New List(Of Object())
    Private ReadOnly movimientos As New List(Of Object())

    '-- Controles interiores, por su nombre
    Private ReadOnly Boton As Button = panel.Controls("cmdBoton")
    Private ReadOnly Imagen As PictureBox = panel.Controls("picImagen")
    Private ReadOnly Etiqueta As Label = panel.Controls("lblTexto")

    Sub New()
        formulario.Controls.Add(panel)
        AddHandler panel.ClickBoton, Sub(sender, contenedor) clicks.Add({sender, contenedor})
        AddHandler panel.MouseMouveBoton, Sub(sender, contenedor) movimientos.Add({sender, contenedor})
        ' Showing the form matters: Control.Visible reads true only when the whole parent chain is
        ' shown, so the visibility asserts depend on it.
        formulario.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the form also disposes its child controls, the panel and its inner controls
        ' included.
        formulario.Dispose()
    End Sub

    ' Levanta el evento desde el propio control interior, por su OnClick u OnMouseMove protegido.
    Private Shared Sub Levantar(control As Control, metodo As String, e As EventArgs)
        ' OnClick and OnMouseMove are protected members of Control, so reflection finds them by
        ' name; Invoke calls the actual control's version and fires its Click or MouseMove
        ' handlers as a real event would.
        GetType(Control).GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {e})
    End Sub

    Private Shared Function Movimiento() As MouseEventArgs
        ' No button pressed, zero clicks, position (2,2) inside the control, zero wheel delta.
        Return New MouseEventArgs(MouseButtons.None, 0, 2, 2, 0)
    End Function

    <Fact>
    Public Sub ConImagenElIndicadorEligeImagenOBoton()
        ' With an image assigned, MostrarImagen and MostrarBoton act as two ends of one switch:
        ' turning one on turns the other off.
        panel.ImagenPictureBox = New Bitmap(16, 20)

        panel.MostrarImagen = True
        Assert.True(Imagen.Visible)
        Assert.False(Boton.Visible)
        Assert.False(panel.MostrarBoton)

        panel.MostrarBoton = True
        Assert.True(Boton.Visible)
        Assert.False(Imagen.Visible)
        Assert.False(panel.MostrarImagen)
    End Sub

    <Fact>
    Public Sub SinImagenElBotonSeMuestraSiempre()
        ' With no image assigned, the button stays shown whatever is asked: MostrarImagen True
        ' still leaves it visible, and MostrarBoton False still reads back True.
        panel.MostrarImagen = True
        Assert.True(Boton.Visible)
        Assert.False(Imagen.Visible)

        panel.MostrarBoton = False
        Assert.True(panel.MostrarBoton)
        Assert.False(panel.MostrarImagen)
    End Sub

    <Fact>
    Public Sub CadaValorLlegaAlControlInterior()
        Dim imagenBoton As New Bitmap(4, 4)
        Using g As Graphics = Graphics.FromImage(imagenBoton)
            g.Clear(Color.Orange)
        End Using
        Dim fuenteBoton As New Font(FontFamily.GenericSansSerif, 11)
        Dim fuenteLabel As New Font(FontFamily.GenericSerif, 13)

        panel.TextoBoton = "Aceptar"
        panel.ImagenBoton = imagenBoton
        panel.ColorBoton = Color.Red
        panel.ColorMarcoBoton = Color.Blue
        panel.FuenteTextoBoton = fuenteBoton
        panel.ColorLetraBoton = Color.Green
        panel.ColorPictureBox = Color.Yellow
        panel.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
        panel.TextoLabel = "Sala"
        panel.FuenteLabel = fuenteLabel
        panel.ColorLetraLabel = Color.White
        panel.ColorFondoLabel = Color.Black
        panel.AlineacionTextoLabel = ContentAlignment.BottomRight

        Assert.Equal("Aceptar", Boton.Text)
        Assert.Same(imagenBoton, Boton.Image)
        Assert.Equal(Color.Red, Boton.BackColor)
        Assert.Equal(Color.Blue, Boton.FlatAppearance.BorderColor)
        Assert.Same(fuenteBoton, Boton.Font)
        Assert.Equal(Color.Green, Boton.ForeColor)
        Assert.Equal(Color.Yellow, Imagen.BackColor)
        Assert.Equal(PictureBoxSizeMode.StretchImage, Imagen.SizeMode)
        Assert.Equal("Sala", Etiqueta.Text)
        Assert.Same(fuenteLabel, Etiqueta.Font)
        Assert.Equal(Color.White, Etiqueta.ForeColor)
        Assert.Equal(Color.Black, Etiqueta.BackColor)
        Assert.Equal(ContentAlignment.BottomRight, Etiqueta.TextAlign)

        ' El botón dibuja su marco, su fondo y su imagen
        Dim dibujo As New Bitmap(Boton.Width, Boton.Height)
        Boton.DrawToBitmap(dibujo, New Rectangle(Point.Empty, Boton.Size))
        Assert.Equal(Color.Blue.ToArgb(), dibujo.GetPixel(0, 0).ToArgb())
        Assert.Equal(Color.Red.ToArgb(), dibujo.GetPixel(1, 1).ToArgb())
        Assert.Contains(Color.Orange.ToArgb(), From x In Enumerable.Range(0, dibujo.Width), y In Enumerable.Range(0, dibujo.Height) Select dibujo.GetPixel(x, y).ToArgb())
    End Sub

    <Fact>
    Public Sub OcultarYMostrarLaEtiquetaAjustaLaAltura()
        panel.VisibleLabel = False
        Assert.False(Etiqueta.Visible)
        ' With the label hidden, picture and button fill the whole panel height; once it is shown
        ' again, both shrink by exactly the label's height.
        Assert.Equal(panel.Height, Imagen.Height)
        Assert.Equal(panel.Height, Boton.Height)

        panel.VisibleLabel = True
        Assert.True(Etiqueta.Visible)
        Assert.Equal(panel.Height - Etiqueta.Height, Imagen.Height)
        Assert.Equal(panel.Height - Etiqueta.Height, Boton.Height)
    End Sub

    <Fact>
    Public Sub ClickEnElBotonLevantaClickBoton()
        panel.Valor = "sala 1"
        ' The panel is expected to forward the button's Click as ClickBoton, with the button as
        ' sender and the panel as contenedor carrying its Valor unchanged.
        Boton.PerformClick()

        Dim click = Assert.Single(clicks)
        Assert.Same(Boton, click(0))
        Assert.Same(panel, click(1))
        Assert.Equal("sala 1", CType(click(1), ObjetoPanel).Valor)
    End Sub

    <Fact>
    Public Sub ClickEnLaImagenLevantaYEnLaEtiquetaNada()
        ' The label goes first so that an empty list shows it forwards nothing, before the picture
        ' adds the single expected entry.
        Levantar(Etiqueta, "OnClick", EventArgs.Empty)
        Assert.Empty(clicks)

        Levantar(Imagen, "OnClick", EventArgs.Empty)
        Dim click = Assert.Single(clicks)
        Assert.Same(Imagen, click(0))
        Assert.Same(panel, click(1))
    End Sub

    <Fact>
    Public Sub MovimientoSobreElBotonLevantaMouseMouveBoton()
        ' A move over the button must arrive once, with the button as sender and the panel as
        ' contenedor.
        Levantar(Boton, "OnMouseMove", Movimiento())

        Dim evento = Assert.Single(movimientos)
        Assert.Same(Boton, evento(0))
        Assert.Same(panel, evento(1))
    End Sub

    <Fact>
    Public Sub MovimientoSobreLaImagenLevantaYSobreLaEtiquetaNada()
        ' As with clicks, the label raises nothing, and only the picture's move is recorded.
        Levantar(Etiqueta, "OnMouseMove", Movimiento())
        Assert.Empty(movimientos)

        Levantar(Imagen, "OnMouseMove", Movimiento())
        Dim evento = Assert.Single(movimientos)
        Assert.Same(Imagen, evento(0))
        Assert.Same(panel, evento(1))
    End Sub

End Class
