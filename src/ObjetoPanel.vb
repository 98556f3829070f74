''' <summary>
''' A tile control that shows either a button or a picture box above a caption label, with
''' properties that pass straight through to those child controls. MostrarBoton and MostrarImagen
''' swap which of the two is visible, but fall back to the button whenever no image is loaded, so
''' ImagenPictureBox must be set before either is chosen. Valor carries any object the caller
''' attaches. Clicks and mouse moves on the button or picture are re-raised as ClickBoton and
''' MouseMouveBoton, passing the tile itself so handlers can read Valor and the other properties.
''' </summary>
Public Class ObjetoPanel

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        cmdBoton.Top = 132
        cmdBoton.Left = 136
        ' The button takes the picture's designer size so swapping visibility between the two
        ' keeps the same footprint.
        cmdBoton.Height = picImagen.Height
        cmdBoton.Width = picImagen.Width
        '-- Tags Muerto
        cmdBoton.Tag = Chr(96)
        lblTexto.Tag = Chr(96)
        picImagen.Tag = Chr(96)

    End Sub

    '-- Parametros Personalizados
    Public Property Valor As Object = Nothing

    Public Property MostrarBoton As Boolean
        Get
            Return cmdBoton.Visible
        End Get
        Set(ByVal value As Boolean)
            ' The requested value is ignored while no image is loaded: for example, MostrarBoton =
            ' False with no image still leaves the button visible and the picture hidden.
            If picImagen.Image Is Nothing Then
                cmdBoton.Visible = True
                picImagen.Visible = False
            Else
                ' Button and picture are kept mutually exclusive, so exactly one of them shows.
                cmdBoton.Visible = value
                picImagen.Visible = Not value
            End If
        End Set
    End Property

    Public Property MostrarImagen As Boolean
        Get
            Return picImagen.Visible
        End Get
        Set(ByVal value As Boolean)
            ' Same fallback as MostrarBoton, with the opposite sense: MostrarImagen = True without
            ' an image still shows the button.
            If picImagen.Image Is Nothing Then
                cmdBoton.Visible = True
                picImagen.Visible = False
            Else
                cmdBoton.Visible = Not value
                picImagen.Visible = value
            End If
        End Set
    End Property

    Public Property ImagenPictureBox As Image
        Get
            Return picImagen.Image
        End Get
        Set(ByVal value As Image)
            ' Assigning an image does not change visibility by itself; set MostrarImagen or
            ' MostrarBoton afterwards for the picture to appear.
            picImagen.Image = value
        End Set
    End Property

    Public Property ColorPictureBox As Color
        Get
            Return picImagen.BackColor
        End Get
        Set(ByVal value As Color)
            picImagen.BackColor = value
        End Set
    End Property

    Public Property ImagenBoton As Image
        Get
            Return cmdBoton.Image
        End Get
        Set(ByVal value As Image)
            cmdBoton.Image = value
        End Set
    End Property

    Public Property ColorBoton As Color
        Get
            Return cmdBoton.BackColor
        End Get
        Set(ByVal value As Color)
            cmdBoton.BackColor = value
        End Set
    End Property

    Public Property ColorMarcoBoton As Color
        Get
            Return cmdBoton.FlatAppearance.BorderColor
        End Get
        Set(ByVal value As Color)
            cmdBoton.FlatAppearance.BorderColor = value
        End Set
    End Property

    Public Property TextoBoton As String
        Get
            Return cmdBoton.Text
        End Get
        Set(ByVal value As String)
            cmdBoton.Text = value
        End Set
    End Property

    Public Property FuenteTextoBoton As Font
        Get
            Return cmdBoton.Font
        End Get
        Set(ByVal value As Font)
            cmdBoton.Font = value
        End Set
    End Property
    Public Property ColorLetraBoton As Color
        Get
            Return cmdBoton.ForeColor
        End Get
        Set(ByVal value As Color)
            cmdBoton.ForeColor = value
        End Set
    End Property

    Public Property ModoTamañoImagenPictureBox As PictureBoxSizeMode
        Get
            Return picImagen.SizeMode
        End Get
        Set(ByVal value As PictureBoxSizeMode)
            picImagen.SizeMode = value
        End Set
    End Property

    Public Property FuenteLabel As Font
        Get
            Return lblTexto.Font
        End Get
        Set(ByVal value As Font)
            lblTexto.Font = value
        End Set
    End Property

    Public Property TextoLabel As String
        Get
            Return lblTexto.Text
        End Get
        Set(ByVal value As String)
            lblTexto.Text = value
        End Set
    End Property

    Public Property ColorLetraLabel As Color
        Get
            Return lblTexto.ForeColor
        End Get
        Set(ByVal value As Color)
            lblTexto.ForeColor = value
        End Set
    End Property

    Public Property ColorFondoLabel As Color
        Get
            Return lblTexto.BackColor
        End Get
        Set(ByVal value As Color)
            lblTexto.BackColor = value
        End Set
    End Property

    Public Property AlineacionTextoLabel As ContentAlignment
        Get
            Return lblTexto.TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            lblTexto.TextAlign = value
        End Set
    End Property

    Public Property VisibleLabel As Boolean
        Get
            Return lblTexto.Visible
        End Get
        Set(ByVal value As Boolean)
            lblTexto.Visible = value
            ' Hiding the caption lets the picture and button take the full height. Heights come
            ' from the current Me.Height and are not recomputed if the tile is resized later.
            If Not value Then
                picImagen.Height = Me.Height
                cmdBoton.Height = Me.Height
            Else
                ' With a tile 100 high and a label 20 high, the picture and button each become 80
                ' high.
                picImagen.Height = Me.Height - lblTexto.Height
                cmdBoton.Height = Me.Height - lblTexto.Height
            End If
        End Set
    End Property

    '-- Eventos Personalizados
    Public Event ClickBoton(sender As Object, contenedor As ObjetoPanel)
    ''' <summary>
    ''' The sender is the child control under the mouse, either cmdBoton or picImagen, while
    ''' contenedor is always this tile.
    ''' </summary>
    Public Event MouseMouveBoton(sender As Object, contenedor As ObjetoPanel)

    Private Sub cmdBoton_Click(sender As Object, e As EventArgs) Handles cmdBoton.Click
        RaiseEvent ClickBoton(sender, Me)
    End Sub

    ''' <summary>
    ''' A picture click raises the same event as a button click, so callers handle the tile alike
    ''' whichever child is showing.
    ''' </summary>
    Private Sub picImagen_Click(sender As Object, e As EventArgs) Handles picImagen.Click
        RaiseEvent ClickBoton(sender, Me)
    End Sub

    ''' <summary>
    ''' One handler serves both children, so hovering either raises MouseMouveBoton on every mouse
    ''' move.
    ''' </summary>
    Private Sub BotonesPersonalizados_MouseMove(sender As Object, e As MouseEventArgs) Handles cmdBoton.MouseMove, picImagen.MouseMove
        RaiseEvent MouseMouveBoton(sender, Me)
    End Sub

End Class
