' Builds a form that opens against the global connection, styles, resizes and translates itself,
' then shows the given title. The constructor creates one ConexionNet and shares it through BD and
' conexion, and shares the ComprobacionesNet instance through util, before calling
' lanzarPrincipal. lanzarPrincipal fills the menu, applies colours, rescales from the starting
' size and translates, in that order.
Imports UtilidadesNet

Partial Public Class FrmAlmacenBase
    Inherits System.Windows.Forms.Form

    Dim ancho_Inicial As Double
    Dim alto_Inicial As Double

    Dim Colorear As UtilidadesNet.ColorearNet

    Dim Tipo As Integer


    Dim conn As UtilidadesNet.ConexionNet

    Dim Comprobaciones As New UtilidadesNet.ComprobacionesNet
    Dim Idioma As Long = -1

    Public Sub New(ByVal Tipo As Integer, ByVal ancho As Double, ByVal alto As Double, ByVal titulo As String)
        InitializeComponent()
        ' These sizes are the reference that lanzarPrincipal scales from, so they must be set
        ' before it is called.
        Me.ancho_Inicial = ancho
        Me.alto_Inicial = alto

        conn = New UtilidadesNet.ConexionNet(Globales.Conexion)
        BD = conn
        conexion = conn
        util = Comprobaciones
        Globales.Directorio_FrameWork = Globales.Directorio + Globales.Fwk

        lanzarPrincipal()
        Me.lblTitulo.Text = titulo

        ' Tipo is stored only after lanzarPrincipal, so none of the setup above can depend on it.
        Me.Tipo = Tipo
        Select Case Tipo

            Case TiposAlmacen.Sincronizacion
            Case TiposAlmacen.Ventas
            Case TiposAlmacen.Almacenes
            Case TiposAlmacen.Clientes
            Case TiposAlmacen.Subcentrales
            Case TiposAlmacen.StocksMin
            Case TiposAlmacen.Centrales
            Case TiposAlmacen.Comparadores
            Case TiposAlmacen.Servidores
        End Select
    End Sub

    Public Sub lanzarPrincipal()

        CompletarMenu()

        Colorear = New UtilidadesNet.ColorearNet(Globales.Conexion, Globales.Directorio, Globales.Fwk, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name + SIGVC.MS(666) + Me.GetType().ToString())
        Inicio = Colorear
        Colorear.ColorearFormulario(Me)

        ' Scales from the starting size to the current size, then makes the current size the new
        ' reference, so a later call scales from here.
        Globales.TamanyosBotones.CambiarTamaño(Me, Me.Width, Me.Height, ancho_Inicial, alto_Inicial, False)
        ancho_Inicial = Me.Width
        alto_Inicial = Me.Height

        TraducirFormulario()

    End Sub

    Private Sub TraducirFormulario()
        ' A new IdiomasNet replaces the global translator on each call that passes this check.
        If Globales.Idioma <> SIGVC.MS(669) Then
            Globales.TraducirIdioma = New UtilidadesNet.IdiomasNet
            Globales.TraducirIdioma.TraducirFormulario(Globales.Conexion, Me)

        End If
    End Sub

    Private Sub FrmAlmacenBase_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin

    End Sub

    Private Sub FrmAlmacenBase_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub

    Private Sub FrmAlmacenBase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub TmrIdiomas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrIdiomas.Tick
        ' The timer switches itself off on its first tick, so each enabling gives one tick.
        Me.TmrIdiomas.Enabled = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose runs even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
