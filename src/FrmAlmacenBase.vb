' Holds the field declarations of a designer-generated Windows Forms form: grid column references,
' panel objects, a text box, a connection object, a coloring helper and numeric values.
Imports UtilidadesNet
Imports PanelTactil2017

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAlmacenBase
    Inherits System.Windows.Forms.Form

    Dim DeltaX As Double
    Dim DeltaY As Double

    Private objColorear As ColorearNet
    Private iColorForm As Integer

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Precio As DataGridViewTextBoxColumn
    Friend WithEvents CodProd As DataGridViewTextBoxColumn
    Friend WithEvents codigoExtra As DataGridViewTextBoxColumn

    Private miconexion As ConexionNet

    Private LCodIncidencia As Long
    ''' <summary>
    ''' Declared WithEvents, so any method with a Handles clause on this field is attached
    ''' automatically each time a panel object is assigned to it.
    ''' </summary>
    Friend WithEvents objpanel_Prov As ObjetoPanel
    Friend WithEvents objpanel_Secc As ObjetoPanel
    Dim txtBuscar As TextBox

End Class
