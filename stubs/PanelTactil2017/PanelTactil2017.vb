' Stand-in for the maker's PanelTactil2017 touch-panel library, which is not to be had: only the
' members that Almacenes calls, written from its callers.

''' <summary>A panel that lays out the touch buttons it is given, row by row.</summary>
Public Class PanelTactil
    Inherits UserControl

    Private Const AnchoBoton As Integer = 120
    Private Const AltoBoton As Integer = 50

    Public Sub New()
        AutoScroll = True
    End Sub

    Public Property ColorFondoPanel As Color
        Get
            Return BackColor
        End Get
        Set(ByVal value As Color)
            BackColor = value
        End Set
    End Property

    Public Property ColorLabelAccionPanel As Color

    Public Sub MostrarLista(ByVal objetos As List(Of Object))
        Controls.Clear()
        Dim columnas As Integer = Math.Max(1, Width \ AnchoBoton)
        For i As Integer = 0 To objetos.Count - 1
            Dim boton As ObjetoPanel = objetos(i)
            boton.SetBounds((i Mod columnas) * AnchoBoton, (i \ columnas) * AltoBoton, AnchoBoton - 4, AltoBoton - 4)
            Controls.Add(boton)
        Next
    End Sub
End Class

''' <summary>A touch button that carries a value and raises ClickBoton with itself when clicked.</summary>
Public Class ObjetoPanel
    Inherits Button

    Public Event ClickBoton(ByVal sender As Object, ByVal e As ObjetoPanel)

    Public Property Valor As Object
    ' The button has no label of its own: these keep what the form gives for it.
    Public Property VisibleLabel As Boolean
    Public Property ColorLetraLabel As Color
    Public Property AlineacionTextoLabel As ContentAlignment
    Public Property ModoTamañoImagenPictureBox As PictureBoxSizeMode

    Public Sub New()
        FlatStyle = FlatStyle.Flat
    End Sub

    Public Property TextoBoton As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    Public Property FuenteTextoBoton As Font
        Get
            Return Font
        End Get
        Set(ByVal value As Font)
            Font = value
        End Set
    End Property

    Public Property ColorBoton As Color
        Get
            Return BackColor
        End Get
        Set(ByVal value As Color)
            BackColor = value
        End Set
    End Property

    Public Property ColorMarcoBoton As Color
        Get
            Return FlatAppearance.BorderColor
        End Get
        Set(ByVal value As Color)
            FlatAppearance.BorderColor = value
        End Set
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        RaiseEvent ClickBoton(Me, Me)
    End Sub
End Class
