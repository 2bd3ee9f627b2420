Imports UtilidadesNet

Public Module DeclaracionesGlobales
    ''' <summary>The kind of stock movement: 1 reception, 3 withdrawal, 4 start of inventory, 5 damage.</summary>
    Public tipoInventario As Integer
    Public idProducto As Long
    Public BD As ConexionNet
    ''' <summary>The colours of the open form.</summary>
    Public Inicio As ColorearNet
End Module
