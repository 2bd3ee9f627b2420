' Drives the touch-screen side of the stock form. Family buttons built from the familia table
' filter the product grid, Enter and F12 keys trigger searches and the accept action, and an
' on-screen keyboard types into whichever text box is held in controlTeclado. A family click goes
' through WhereCargarGrid_Buscar, which replaces the grid's data source, then hides the stock
' entry panel and shows the grid. Accepting a movement must first pass ComprobacionObligatorios;
' it then records the movement and reloads the grid before the selection is reset and the panel
' hidden. The inventory button writes an Inventario row, a Pedido row and a Parametros update, in
' that order, once its confirmation dialog returns OK.
Imports PanelTactil2017
Imports UtilidadesNet

Partial Class FrmAlmacenBase
    Inherits System.Windows.Forms.Form

    ' Variables Privadas
    Private conexion As ConexionNet
    ''' <summary>
    ''' Helper whose textoNumericoDosDecimales picks the character the keyboard types into the cost,
    ''' price and IVA boxes.
    ''' </summary>
    Private util As ComprobacionesNet
    Private lCodigoFam As Long
    ''' <summary>
    ''' Text box the on-screen keyboard writes into; while it is Nothing, every keyboard button
    ''' press is ignored.
    ''' </summary>
    Private controlTeclado As TextBox

    ''' <summary>Ventana para la Creación de Objeto en Panel Táctil de Secciones</summary>
    Private Sub Panel_Seccion(ByVal sender As Object, ByVal e As ObjetoPanel)
        Dim strCampoGrid As String
        ' A button with no value filters by the literal code "Sin Identificar", so only products
        ' stored under that code are shown.
        If e.Valor Is Nothing Then
            strCampoGrid = "Sin Identificar"
        Else
            Dim objValor As DatosCategoria = e.Valor
            strCampoGrid = objValor.Codigo
        End If

        Me.WhereCargarGrid_Buscar("CodFamilia", strCampoGrid)
        Me.CerrarPanelIstock()
        Me.AbrirGridBusquedas()
    End Sub

    ''' <summary>Ventana para la Creación de Objetos en Panel Táctil de Productos</summary>
    Private Sub CrearObjetos_Seccion()
        Dim intIndice As Integer = 0
        Dim c As New List(Of Object)
        ' Families are read sorted by description, so their buttons follow the leading ¿? button
        ' in alphabetical order.
        Dim objReg As DataTableReader = conexion.ConsultaBD_DataTableReader("Select * from familia  order by descripcion")

        'Boton ¿?
        Me.objpanel_Secc = New ObjetoPanel
        Me.objpanel_Secc.VisibleLabel = False
        Me.objpanel_Secc.AlineacionTextoLabel = ContentAlignment.MiddleCenter
        Me.objpanel_Secc.ColorLetraLabel = colorear.Obtenercolorletra
        Me.objpanel_Secc.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
        Me.objpanel_Secc.FuenteTextoBoton = New Font("Tahoma", 8)
        Me.objpanel_Secc.TextoBoton = "¿?"
        Me.objpanel_Secc.ColorMarcoBoton = colorear.ObtenercolorHijo
        Me.objpanel_Secc.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        ' Leaving Valor as Nothing is what makes Panel_ClickBoton filter by "Sin Identificar" for
        ' this button.
        Me.objpanel_Secc.Valor = Nothing
        AddHandler objpanel_Secc.ClickBoton, AddressOf Panel_ClickBoton
        c.Add(objpanel_Secc)
        intIndice = intIndice + 1

        Do While objReg.Read()
            ' A fresh ObjetoPanel is made for each row and the field is overwritten on each pass,
            ' so only the list c keeps every button, and the AddHandler below binds to the current
            ' instance.
            Me.objpanel_Secc = New ObjetoPanel
            Me.objpanel_Secc.VisibleLabel = False
            ' ColorBoton holds an integer ARGB value, and the outer FromArgb forces alpha to 255
            ' so the button is opaque: a stored 255 gives blue with alpha 0 from the inner call,
            ' then opaque blue. An empty column gives near-white 250,250,250.
            If objReg("ColorBoton").ToString.Length > 0 Then
                objpanel_Secc.ColorBoton = Color.FromArgb(255, Color.FromArgb(CInt(objReg("ColorBoton"))))
            Else
                objpanel_Secc.ColorBoton = Color.FromArgb(250, 250, 250)
            End If


            Me.objpanel_Secc.AlineacionTextoLabel = ContentAlignment.MiddleCenter
            Me.objpanel_Secc.ColorLetraLabel = colorear.Obtenercolorletra
            Me.objpanel_Secc.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
            Me.objpanel_Secc.FuenteTextoBoton = New Font("Tahoma", 8)
            Me.objpanel_Secc.TextoBoton = objReg("Descripcion")
            Me.objpanel_Secc.ColorMarcoBoton = colorear.ObtenercolorHijo
            Me.objpanel_Secc.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom

            ' The family code, description and colour string travel with the button as its Valor
            ' and come back to Panel_ClickBoton on a click.
            Dim obj As New DatosFamilia(objReg("CodFam").ToString, objReg("Descripcion").ToString, _
                                         objReg("ColorBoton").ToString)

            Me.objpanel_Secc.Valor = obj
            AddHandler objpanel_Secc.ClickBoton, AddressOf Panel_ClickBoton
            c.Add(objpanel_Secc)

            intIndice = intIndice + 1
        Loop

        ' The whole list, ¿? first, is handed to the panel in one call.
        Me.PanelFamilias.MostrarLista(c)
    End Sub

    ''' <summary>Ventana para la Creación de Objeto en Panel Táctil de Productos</summary>
    Private Sub Panel_ClickBoton(ByVal sender As Object, ByVal e As ObjetoPanel)
        Dim strCampoGrid As String
        If e.Valor Is Nothing Then
            strCampoGrid = "Sin Identificar"
        Else
            ' Buttons built by CrearObjetos_Seccion carry a DatosFamilia, so Codigo is that row's
            ' CodFam value.
            Dim objValor As DatosFamilia = e.Valor
            strCampoGrid = objValor.Codigo
        End If

        ' The grid is filtered by the family code before the stock panel is hidden and the grid is shown.
        Me.WhereCargarGrid_Buscar("CodFamilia", strCampoGrid)
        Me.CerrarPanelIstock()
        Me.AbrirGridBusquedas()
    End Sub


    Private Sub txtBuscarXCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscarXCodigo.KeyPress
        ' Enter arrives as character 13; the search then runs as if its button were clicked, with
        ' Nothing passed for the event args.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            btnBuscarCodigo_Click(sender, Nothing)
        End If
    End Sub

    Private Sub txtBuscarXNombre_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscarXNombre.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            btnBuscarNombre_Click(sender, Nothing)
        End If
    End Sub

    Private Sub AbrirGridBusquedas()
        grid_Almacen.Visible = True
        lblGrid.Visible = True
    End Sub

    ''' <summary>The grid shows the products whose campo equals valor.</summary>
    Private Sub WhereCargarGrid_Buscar(ByVal campo As String, ByVal valor As String)
        ' The value fills the ? placeholder as a query parameter, while campo is joined into the
        ' SQL text itself, so callers pass a fixed column name such as CodFamilia.
        grid_Almacen.DataSource = conexion.ConsultaBD_DataTable("SELECT * FROM Productos WHERE " & campo & " = ?", valor)
    End Sub

    ''' <summary>Records the stock movement, then reloads the grid.</summary>
    Private Sub ActualizarConsultaBDyDatagrid()
        ConfirmaOperacion()
        MuestraProductosSegunAlmacen()
    End Sub

    ''' <summary>Forgets the picked product and clears the grid selection.</summary>
    Private Sub ReiniciarSeleccion()
        idProducto = 0
        lblProductoSel.Text = ""
        grid_Almacen.ClearSelection()
    End Sub

    Private Sub txtObservaciones_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservaciones.KeyPress
        ' Enter in the notes box moves focus to Accept instead of adding text; a second Enter then
        ' accepts through btnAceptar_KeyPress.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            btnAceptar.Focus()
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Nothing happens unless the required fields pass. After that, the steps run in order:
        ' record the movement, reload the grid, clear the pick, hide the stock panel, and return
        ' focus to the name search.
        If ComprobacionObligatorios() = True Then
            ActualizarConsultaBDyDatagrid()
            ReiniciarSeleccion()
            CerrarPanelIstock()
            txtBuscarXNombre.Focus()
        End If
    End Sub

    Private Sub btnAceptar_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnAceptar.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            btnAceptar_Click(sender, Nothing)
        End If
    End Sub

    Private Sub CerrarPanelIstock()
        PanelIStock.Visible = False
        lblProductoSel.Visible = False
    End Sub


    Private Sub FrmAlmacenBase_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 acts as Accept whenever the form receives the key; Handled stops further processing
        ' of it.
        If e.KeyValue = Keys.F12 Then
            btnAceptar_Click(sender, Nothing)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The same F12 shortcut is attached directly to the four entry boxes, so it also works while
    ''' one of them has focus.
    ''' </summary>
    Private Sub txt_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtUnidades.KeyDown, txtObservaciones.KeyDown, txtPrecio.KeyDown, txtCoste.KeyDown
        If e.KeyValue = Keys.F12 Then
            btnAceptar_Click(sender, Nothing)
            e.Handled = True
        End If
    End Sub

    Private Sub btnAceptar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.GotFocus
        ' Together with the LostFocus handler below, the focus colour shows when the Accept button
        ' is the target of Enter.
        btnAceptar.BackColor = colorear.ObtenerColor_Foco
    End Sub


    ''' <summary>
    ''' Clears the four entry boxes and leaves the product selection alone.
    ''' </summary>
    Private Sub NuevoProducto()
        txtUnidades.Text = ""
        txtObservaciones.Text = ""
        txtCoste.Text = ""
        txtPrecio.Text = ""
    End Sub

    Private Sub btnAceptar_LostFocus(sender As Object, e As System.EventArgs) Handles btnAceptar.LostFocus
        btnAceptar.BackColor = colorear.ObtenercolorFondoBoton
    End Sub

    Private Sub bt_salir_Click(sender As System.Object, e As System.EventArgs) Handles bt_salir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every keyboard button, digits and letters alike, arrives here; what it types comes only from
    ''' its Tag.
    ''' </summary>
    Private Sub Teclado_Click(sender As System.Object, e As System.EventArgs) Handles bt_8.Click, Button24.Click, bt_9.Click, Button25.Click, bt_6.Click, Button26.Click, bt_5.Click, Button27.Click, bt_4.Click, Button28.Click, bt_1.Click, bt_2.Click, bt_3.Click, bt_7.Click, Button32.Click, bt_0.Click, Button33.Click, bt_ce.Click, Button11.Click, Button13.Click, Button10.Click, Button14.Click, Button9.Click, Button15.Click, Button16.Click, Button17.Click, Button5.Click, Button2.Click, Button21.Click, Button22.Click, Button34.Click, Button35.Click, Button36.Click, Button23.Click, Button29.Click, Button30.Click, Button31.Click, Button12.Click, Button8.Click, Button7.Click, Button6.Click, Button18.Click, Button19.Click, Button20.Click
        Me.EscribirTeclado(sender)
    End Sub


    Public Sub EscribirTeclado(ByVal tecla As Object)
        Dim iKeyAsc As Integer

        If Not controlTeclado Is Nothing Then

            ' When the whole text is selected (an empty box counts, since both lengths are 0), the
            ' next key replaces it instead of appending. The caret then moves to the end.
            If controlTeclado.SelectionLength = controlTeclado.Text.Length Then controlTeclado.Text = ""
            controlTeclado.SelectionStart = controlTeclado.Text.Length

            Dim boton As Button
            boton = CType(tecla, Button)

            ' Multi-character tags are commands: "No" is backspace (Keys.Back, 8) and "Sp" is
            ' space (Keys.Space, 32).
            If boton.Tag.Length > 1 Then
                If boton.Tag = "No" Then
                    iKeyAsc = Keys.Back
                ElseIf boton.Tag = "Sp" Then
                    iKeyAsc = Keys.Space
                End If
            Else

                Dim cKey As Char
                ' A single-character tag is the character to type. For the cost, price and IVA
                ' boxes, the helper returns the character to use instead, based on the box's
                ' current text.
                cKey = CType(boton.Tag, Char)
                Select Case controlTeclado.Name
                    Case "txtCoste", "txtPrecio", "IVA"
                        cKey = util.textoNumericoDosDecimales(CType(boton.Tag, Char), controlTeclado)
                End Select

                ' From here on the character's code is used, and Chr turns it back into a
                ' character when appending.
                iKeyAsc = Asc(cKey)
            End If

            ' Errors while editing the text are ignored until On Error GoTo 0 restores normal
            ' handling.
            On Error Resume Next
            ' Read-only boxes are never changed. Backspace drops the last character, so "12.5"
            ' becomes "12.", and it does nothing on empty text. Code 13 (Enter) is never appended.
            If Not controlTeclado.ReadOnly Then
                If iKeyAsc = Keys.Back And Len(controlTeclado.Text) > 0 Then
                    controlTeclado.Text = controlTeclado.Text.Substring(0, Len(controlTeclado.Text) - 1)
                ElseIf iKeyAsc <> Keys.Back And iKeyAsc <> Keys.Enter Then
                    controlTeclado.Text = controlTeclado.Text & Chr(iKeyAsc)
                End If
            End If
            On Error GoTo 0

        End If

    End Sub

    Private Sub cmdComenzarInventario_Click(sender As System.Object, e As System.EventArgs) Handles cmdComenzarInventario.Click
        Dim f As New frmAvisoInventario
        ' Nothing is written unless the confirmation dialog returns OK.
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim consulta As String
            ' The description embeds today's date in the current culture's short date format; the
            ' other values in both inserts are fixed literals.
            consulta = "INSERT INTO Inventario(CodInventario, Descripcion, Observaciones, GenerarInv, BorrarStock) VALUES(" & _
            10 & ",'Inventario " & Date.Now.ToShortDateString & "',' ', False, True)"

            ' The Inventario row, the Pedido row and the Parametros update are written by three
            ' separate calls, in this order.
            conexion.GrabacionBD(consulta)

            consulta = "INSERT INTO Pedido(Descripcion, CodTipoPedido, Tipo, FechaCreacion, Observaciones) VALUES('Inventario de Stock', 3, -1, '" & _
             Date.Now.ToShortDateString & "', '')"

            conexion.GrabacionBD(consulta)

            Dim sql As String
            sql = "Update Parametros"
            sql += " Set DetalleEstadoActualBaseDatos='" & "V1.0" & "'"
            Me.conexion.Update_BD_Local("Parametros", sql, "", False, "", False, "", "", "", -1)

            ' The entry boxes are cleared once the inventory has been started.
            Me.NuevoProducto()
        End If

    End Sub

    ''' <summary>
    ''' Read-only holder filled only through its constructor; Panel_Seccion reads Codigo from it.
    ''' </summary>
    Private Class DatosCategoria
        Private _codigo As String
        Private _descripcion As String
        Private _imagen As String

        Public Sub New(ByVal strCodigo As String, ByVal strDescripcion As String)
            _codigo = strCodigo
            _descripcion = strDescripcion
        End Sub

        Public ReadOnly Property Codigo As String
            Get
                Return _codigo
            End Get
        End Property

        Public ReadOnly Property Descripcion As String
            Get
                Return _descripcion
            End Get
        End Property

        Public ReadOnly Property Imagen As String
            Get
                Return _imagen
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Per-button payload built from one familia row and fixed at construction; Panel_ClickBoton
    ''' reads its Codigo to filter the grid.
    ''' </summary>
    Private Class DatosFamilia
        Private _codigo As String
        Private _descripcion As String
        Private _colorBoton As String
        Private _imagen As String

        Public Sub New(ByVal strCodigo As String, ByVal strDescripcion As String, ByVal strColorBoton As String)
            _codigo = strCodigo
            _descripcion = strDescripcion
            _colorBoton = strColorBoton
        End Sub

        Public ReadOnly Property Codigo As String
            Get
                Return _codigo
            End Get
        End Property

        Public ReadOnly Property Descripcion As String
            Get
                Return _descripcion
            End Get
        End Property

        Public ReadOnly Property ColorBoton As String
            Get
                Return _colorBoton
            End Get
        End Property

        Public ReadOnly Property Imagen As String
            Get
                Return _imagen
            End Get
        End Property
    End Class

End Class
