' Stand-in for the maker's UtilidadesNet library, which is not to be had: only the members that
' Almacenes calls, written from its callers. The database is MariaDB through MySqlConnector.
Imports MySqlConnector

''' <summary>Runs SQL on the database of a connection string; values are bound to "?".</summary>
Public Class ConexionNet
    Private ReadOnly cadena As String

    Public Sub New(ByVal cadena As String)
        Me.cadena = cadena
    End Sub

    Private Function Ejecutar(Of T)(ByVal sql As String, ByVal valores() As Object, ByVal accion As Func(Of MySqlCommand, T)) As T
        Using cn As New MySqlConnection(cadena), cmd As New MySqlCommand(sql, cn)
            For Each valor In valores
                cmd.Parameters.Add(New MySqlParameter With {.Value = valor})
            Next
            cn.Open()
            Return accion(cmd)
        End Using
    End Function

    Public Function ConsultaBD_DataTable(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Return Ejecutar(sql, valores, Function(cmd)
                                          Dim tabla As New DataTable
                                          Using lector = cmd.ExecuteReader()
                                              tabla.Load(lector)
                                          End Using
                                          Return tabla
                                      End Function)
    End Function

    Public Function ConsultaBD_DataTableReader(ByVal sql As String) As DataTableReader
        Return ConsultaBD_DataTable(sql).CreateDataReader()
    End Function

    ''' <summary>Runs an INSERT and returns the id it created.</summary>
    Public Function GrabacionBD(ByVal sql As String) As Long
        Return Ejecutar(sql, {}, Function(cmd)
                                     cmd.ExecuteNonQuery()
                                     Return cmd.LastInsertedId
                                 End Function)
    End Function

    Public Sub Insert_BD_Local(ByVal tabla As String, ByVal sql As String, ByVal texto1 As String, ByVal opcion As Boolean, ByVal texto2 As String)
        Ejecutar(sql, {}, Function(cmd) cmd.ExecuteNonQuery())
    End Sub

    ''' <summary>Runs sql, with " WHERE condicion" when one is given; returns the rows changed.</summary>
    Public Function Update_BD_Local(ByVal tabla As String, ByVal sql As String, ByVal texto1 As String, ByVal opcion1 As Boolean, ByVal condicion As String,
                                    ByVal opcion2 As Boolean, ByVal texto2 As String, ByVal texto3 As String, ByVal texto4 As String, ByVal numero As Integer) As Integer
        If condicion <> "" Then sql &= " WHERE " & condicion
        Return Ejecutar(sql, {}, Function(cmd) cmd.ExecuteNonQuery())
    End Function
End Class

''' <summary>The colours of one form, read from its row of the Colores table (0xRRGGBB, drawn opaque).</summary>
Public Class ColorearNet
    Private ReadOnly fila As DataRow

    Public Sub New(ByVal conexion As String, ByVal directorio As String, ByVal fwk As String, ByVal formulario As String)
        Dim tabla = New ConexionNet(conexion).ConsultaBD_DataTable("SELECT * FROM Colores WHERE Formulario = ?", formulario)
        If tabla.Rows.Count > 0 Then fila = tabla.Rows(0)
    End Sub

    Private Function Leer(ByVal columna As String) As Color
        If fila Is Nothing OrElse IsDBNull(fila(columna)) Then Return Color.Empty
        Return Color.FromArgb(255, Color.FromArgb(CInt(fila(columna))))
    End Function

    Public Function ObtenerColorPadre() As Color
        Return Leer("Padre")
    End Function

    Public Function ObtenercolorHijo() As Color
        Return Leer("Hijo")
    End Function

    Public Function Obtenercolorletra() As Color
        Return Leer("Letra")
    End Function

    Public Function ObtenercolorFondoBoton() As Color
        Return Leer("FondoBoton")
    End Function

    Public Function ObtenerColor_Foco() As Color
        Return Leer("Foco")
    End Function

    Public Function ObtenercolorTextBox() As Color
        Return Leer("TextBox")
    End Function

    Public Function ObtenerColor_Resalto() As Color
        Return Leer("Resalto")
    End Function

    ''' <summary>Colours the form and, one by one, its panels, buttons, boxes and text.</summary>
    Public Sub ColorearFormulario(ByVal control As Control)
        If TypeOf control Is Form Then
            control.BackColor = ObtenerColorPadre()
        ElseIf TypeOf control Is Button Then
            control.BackColor = ObtenercolorFondoBoton()
        ElseIf TypeOf control Is TextBox Then
            control.BackColor = ObtenercolorTextBox()
        ElseIf TypeOf control Is Panel Then
            control.BackColor = ObtenercolorHijo()
        End If
        control.ForeColor = Obtenercolorletra()
        For Each hijo As Control In control.Controls
            ColorearFormulario(hijo)
        Next
    End Sub
End Class

Public Class ComprobacionesNet
    ''' <summary>
    ''' The key itself when the box's text, with the key typed at the caret, stays a number with at
    ''' most two decimals; control keys pass. Any other key gives Chr(0).
    ''' </summary>
    Public Function textoNumericoDosDecimales(ByVal tecla As Char, ByVal caja As TextBox) As Char
        If Char.IsControl(tecla) Then Return tecla
        Dim texto = caja.Text.Remove(caja.SelectionStart, caja.SelectionLength).Insert(caja.SelectionStart, tecla)
        Dim separador = Text.RegularExpressions.Regex.Escape(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        If Text.RegularExpressions.Regex.IsMatch(texto, "^\d*(" & separador & "\d{0,2})?$") Then Return tecla
        Return Chr(0)
    End Function
End Class

Public Class IdiomasNet
    ''' <summary>Each control text found in the Traducciones table takes its translation.</summary>
    Public Sub TraducirFormulario(ByVal conexion As String, ByVal formulario As Form)
        Dim traducciones As New Dictionary(Of String, String)
        For Each fila As DataRow In New ConexionNet(conexion).ConsultaBD_DataTable("SELECT Texto, Traduccion FROM Traducciones").Rows
            traducciones(fila("Texto")) = fila("Traduccion")
        Next
        Traducir(formulario, traducciones)
    End Sub

    Private Sub Traducir(ByVal control As Control, ByVal traducciones As Dictionary(Of String, String))
        If traducciones.ContainsKey(control.Text) Then control.Text = traducciones(control.Text)
        For Each hijo As Control In control.Controls
            Traducir(hijo, traducciones)
        Next
    End Sub
End Class

Public Class TamanyosBotonesNet
    ''' <summary>Scales the bounds of every control of the form by ancho/anchoRef and alto/altoRef.</summary>
    Public Sub CambiarTamaño(ByVal formulario As Form, ByVal ancho As Double, ByVal alto As Double, ByVal anchoRef As Double, ByVal altoRef As Double, ByVal opcion As Boolean)
        Escalar(formulario, ancho / anchoRef, alto / altoRef)
    End Sub

    Private Sub Escalar(ByVal padre As Control, ByVal fx As Double, ByVal fy As Double)
        For Each control As Control In padre.Controls
            control.SetBounds(CInt(control.Left * fx), CInt(control.Top * fy), CInt(control.Width * fx), CInt(control.Height * fy))
            Escalar(control, fx, fy)
        Next
    End Sub
End Class
