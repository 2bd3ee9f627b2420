Imports UtilidadesNet

''' <summary>What the host program sets before it opens the form.</summary>
Public Module Globales
    Public Conexion As String
    Public Directorio As String
    Public Fwk As String
    Public Directorio_FrameWork As String
    Public Idioma As String
    Public TraducirIdioma As IdiomasNet
    Public TamanyosBotones As New TamanyosBotonesNet
End Module

Public Enum TiposAlmacen
    Sincronizacion
    Ventas
    Almacenes
    Clientes
    Subcentrales
    StocksMin
    Centrales
    Comparadores
    Servidores
End Enum
