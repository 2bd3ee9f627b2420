Imports Almacenes.DeclaracionesGlobales

Partial Public Class FrmAlmacenBase
    Inherits System.Windows.Forms.Form

    Private Sub FrmAlmacenBase_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Iniciar()
    End Sub
    ''' <summary>
    ''' Iniciar runs from Load, after the constructor has already run lanzarPrincipal, so the shared
    ''' Inicio already holds this form's colour scheme when the panels and colours below read it.
    ''' </summary>
    Private Sub Iniciar()

        ' CrearObjetos_Seccion fills PanelFamilias and CargaFamilias fills PanelProveedor, and
        ' only then is the grid loaded. The panel background colours are set after both panels
        ' have been filled.
        CrearObjetos_Seccion()
        CargaFamilias()
        MuestraProductosSegunAlmacen()
        Me.txtBuscarXNombre.Focus()
        Me.PanelFamilias.ColorFondoPanel = Inicio.ObtenerColorPadre
        Me.PanelProveedor.ColorFondoPanel = Inicio.ObtenerColorPadre
        Me.PanelFamilias.ColorLabelAccionPanel = Inicio.ObtenerColorFondoBoton
        Me.PanelProveedor.ColorLabelAccionPanel = Inicio.ObtenerColorFondoBoton
        PanelTeclado.BackColor = Me.PanelFondo.BackColor


        ' Only type 4 shows the button that opens the inventory warning dialog. With any other
        ' value the button keeps the visibility it had.
        If tipoInventario = 4 Then 'Muestra panel para comenzar inventario
            cmdComenzarInventario.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Reloads the grid with a fixed query. ActualizarConsultaBDyDatagrid also calls this after
    ''' each saved movement, which replaces any search result the grid was showing.
    ''' </summary>
    Private Sub MuestraProductosSegunAlmacen()
        Dim sSQL As String = SIGVC.MS(3455)
        Dim dt As DataTable = BD.ConsultaBD_DataTable(sSQL)
        grid_Almacen.DataSource = dt
    End Sub
    ''' <summary>
    ''' RowIndex is -1 for the header row, so header clicks are ignored. A row click clears the
    ''' entry boxes, opens the stock panel and copies that row's name, cost and price into the form.
    ''' </summary>
    Private Sub grid_Almacen_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Almacen.CellClick
        If e.RowIndex > -1 Then
            NuevoProducto()
            Dim dgv As DataGridViewRow = grid_Almacen.Rows(e.RowIndex)
            Me.PanelIStock.Visible = True
            Me.lblProductoSel.Text = dgv.Cells(SIGVC.MS(3697)).Value
            Me.lblProductoSel.Visible = True
            txtUnidades.Focus()
            Me.txtCoste.text = dgv.Cells(SIGVC.MS(3290)).Value
            ' A DBNull price is shown as 0, so the price box is never left empty by a row pick.
            Me.txtPrecio.text = IIf(IsDBNull(dgv.Cells(SIGVC.MS(3710)).Value) = True, 0, dgv.Cells(SIGVC.MS(3710)).Value)
            ' idProducto is the shared module field read by ConfirmaOperacion and obtenerStock.
            ' ReiniciarSeleccion sets it back to 0.
            idProducto = dgv.Cells(SIGVC.MS(3723)).Value
        End If
    End Sub

#Region "Botones"
    ''' <summary>
    ''' The focused box becomes the on-screen keyboard target and has all its text selected, so the
    ''' first keyboard key replaces its text. LostFocus only restores the colour, so clicking a
    ''' keyboard button keeps the last box as the target.
    ''' </summary>
    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtUnidades.GotFocus, txtPrecio.GotFocus, txtCoste.GotFocus, txtObservaciones.GotFocus, txtBuscarXNombre.GotFocus, txtBuscarXCodigo.GotFocus
        controlTeclado = sender
        sender.BackColor = Inicio.ObtenerColor_Foco
        sender.SelectAll()
    End Sub

    Private Sub txt_LostFocus(sender As Object, e As EventArgs) Handles txtUnidades.LostFocus, txtPrecio.LostFocus, txtCoste.LostFocus, txtObservaciones.LostFocus, txtBuscarXNombre.LostFocus, txtBuscarXCodigo.LostFocus
        sender.BackColor = Inicio.ObtenercolorTextBox
    End Sub


    ''' <summary>
    ''' Builds two statements by concatenating the selected product, its label, tipoInventario,
    ''' cost, price, notes, date and units. sql is inserted and sql2 is applied as an update.
    ''' </summary>
    Private Sub ConfirmaOperacion()
        Dim consulta As String = SIGVC.MS(3776) & idProducto
        ' The units text is converted to Double here. ComprobacionObligatorios only checks that it
        ' is not empty, so non-numeric text throws before anything is written.
        Dim unidades_actuales As Double = txtUnidades.Text
        Dim sql As String = ""
        Dim sql2 As String = ""
        sql = sql & SIGVC.MS(3791) & idProducto & SIGVC.MS(3806)
        sql = sql & SIGVC.MS(3809) & lblProductoSel.Text & SIGVC.MS(3806)
        sql = sql & SIGVC.MS(3824) & tipoInventario & SIGVC.MS(3806)

        'Modificaciones a ejecutar según el tipo de inventario que se vaya a realizar
        Select Case tipoInventario
            ' Types 1, 3 and 5 read the current stock and add or subtract the units; type 4 writes
            ' the counted units directly. For example, with stock 10 and 3 units, type 1 gives 13,
            ' types 3 and 5 give 7, and type 4 gives 3. Any other type leaves only cost and price
            ' in sql2.
            Case 1 'Recepcion de curso
                sql2 = SIGVC.MS(3835) & (obtenerStock(idProducto) + unidades_actuales) & SIGVC.MS(3806)
            Case 3 'Retirada de producto
                sql2 = SIGVC.MS(3835) & (obtenerStock(idProducto) - unidades_actuales) & SIGVC.MS(3806)
            Case 4 'Comienzo de inventario
                sql2 = sql2 & SIGVC.MS(3848) & unidades_actuales & SIGVC.MS(3806)
            Case 5 'deterioro de producto (valores de coste y precio borrados)
                sql2 = sql2 & SIGVC.MS(3835) & (obtenerStock(idProducto) - unidades_actuales) & SIGVC.MS(3806)
        End Select


        sql = sql & SIGVC.MS(3861) & txtCoste.Text & SIGVC.MS(3806)
        sql = sql & SIGVC.MS(3874) & txtPrecio.Text & SIGVC.MS(3806)
        ' Empty notes are replaced by a fixed text, so the notes value is never blank.
        sql = sql & SIGVC.MS(3889) & IIf(txtObservaciones.Text = "", SIGVC.MS(3914), txtObservaciones.Text) & SIGVC.MS(3806)
        ' The date is written in the current culture's short format.
        sql = sql & SIGVC.MS(3917) & DateTime.Now.ToShortDateString & SIGVC.MS(3806)
        sql = sql & SIGVC.MS(3930) & unidades_actuales & SIGVC.MS(3806)

        sql2 = sql2 & SIGVC.MS(3949) & txtCoste.Text & SIGVC.MS(3806)
        sql2 = sql2 & SIGVC.MS(3874) & txtPrecio.Text & SIGVC.MS(3806)

        ' The insert runs before the update, and the update also receives consulta, which is built
        ' from idProducto.
        BD.Insert_BD_Local(SIGVC.MS(3962), sql, "", False, "")
        BD.Update_BD_Local(SIGVC.MS(3991), sql2, "", False, consulta, False, "", "", "", -1)

        ' The confirmation label stays visible until TmrConfirmacion first ticks; that tick hides
        ' it and stops the timer.
        TmrConfirmacion.Enabled = True
        lblConfirmacion.BackColor = Inicio.ObtenerColor_Resalto
        lblConfirmacion.Visible = True

    End Sub

    ''' <summary>
    ''' Reads only the first returned row. It returns 0 when there is no row or when the field is
    ''' DBNull.
    ''' </summary>
    Private Function obtenerStock(id_producto As Long) As Double

        obtenerStock = 0

        Dim sSQL As String = SIGVC.MS(4010) & id_producto
        Dim dtr As DataTableReader = BD.ConsultaBD_DataTableReader(sSQL)
        If dtr.Read() Then
            obtenerStock = IIf(IsDBNull(dtr.Item(SIGVC.MS(4095))), 0, dtr.Item(SIGVC.MS(4095)))
        End If

    End Function

    ''' <summary>
    ''' Every key first passes through util.textoNumericoDosDecimales. After that, Enter moves focus
    ''' through the chain units, cost, price and then notes; txtPrecio is handled in the Else
    ''' branch.
    ''' </summary>
    Private Sub txtDecimales_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnidades.KeyPress, txtCoste.KeyPress, txtPrecio.KeyPress
        e.KeyChar = util.textoNumericoDosDecimales(e.KeyChar, sender)
        'es un decimal
        If sender.name() = txtUnidades.Name Then
            Select Case e.KeyChar
                Case Convert.ToChar(Keys.Enter)
                    txtCoste.Focus()
            End Select
        ElseIf sender.name() = txtCoste.Name Then
            Select Case e.KeyChar
                Case Convert.ToChar(Keys.Enter)
                    txtPrecio.Focus()
            End Select
        Else
            Select Case e.KeyChar
                Case Convert.ToChar(Keys.Enter)
                    txtObservaciones.Focus()
            End Select

        End If
    End Sub

    ''' <summary>
    ''' The checks run in this order: product picked, then units, cost and price. Only the first
    ''' failure shows a message and focuses its box, or shows just a message when no product is
    ''' picked. Each check only tests for non-empty text.
    ''' </summary>
    Public Function ComprobacionObligatorios() As Boolean
        ComprobacionObligatorios = False
        If lblProductoSel.Text <> "" Then
            If txtUnidades.Text.Length > 0 Then
                If txtCoste.Text.Length > 0 Then
                    If txtPrecio.Text.Length > 0 Then
                        ComprobacionObligatorios = True
                    Else
                        MsgBox(SIGVC.MS(4115), MsgBoxStyle.Information, SIGVC.MS(4178))
                        Me.txtPrecio.Focus()
                    End If
                Else
                    MsgBox(SIGVC.MS(4203), MsgBoxStyle.Information, SIGVC.MS(4264))
                    txtCoste.Focus()
                End If
            Else
                MsgBox(SIGVC.MS(4287), MsgBoxStyle.Information, SIGVC.MS(4356))
                txtUnidades.Focus()
            End If
        Else
            MsgBox(SIGVC.MS(4385), MsgBoxStyle.Information)
        End If
    End Function


#End Region

    Private Sub TmrConfirmacion_Tick(sender As Object, e As EventArgs) Handles TmrConfirmacion.Tick
        TmrConfirmacion.Enabled = False
        lblConfirmacion.Visible = False
    End Sub
    ''' <summary>
    ''' The query starts from a base text and grows by column. The two text searches skip empty
    ''' input and double single quotes. The two id searches skip values below 0, and CLng throws on
    ''' non-numeric input. A column that matches no case keeps the base text, and the suffix is
    ''' always added.
    ''' </summary>
    Private Sub BuscaEnDatagrid(ByVal columna As String, parametro As Object)
        Dim strSQL As String = SIGVC.MS(4452)

        Select Case columna

            Case SIGVC.MS(3697)
                If parametro.ToString.Length > 0 Then
                    strSQL = strSQL + SIGVC.MS(5341) & parametro.ToString.Replace("'", "''") & SIGVC.MS(5400)
                End If
            Case SIGVC.MS(5294)
                If parametro.ToString.Length > 0 Then
                    strSQL = strSQL + SIGVC.MS(5405) & parametro.ToString.Replace("'", "''") & SIGVC.MS(5476) + _
                    SIGVC.MS(5479) & parametro.ToString.Replace("'", "''") & SIGVC.MS(5586)
                End If
            Case SIGVC.MS(5307)
                If CLng(parametro) > -1 Then
                    ' In this case the base text is replaced instead of extended.
                    strSQL = SIGVC.MS(5591) & parametro
                End If
            Case SIGVC.MS(5322)
                If CLng(parametro) > -1 Then
                    strSQL = strSQL + SIGVC.MS(6249) & parametro
                End If

        End Select
        strSQL = strSQL + SIGVC.MS(6302)

        grid_Almacen.DataSource = BD.ConsultaBD_DataTable(strSQL)
        grid_Almacen.ClearSelection()

    End Sub
    ''' <summary>
    ''' After a search the grid is shown and the stock panel hidden, so a row must be clicked again
    ''' before confirming.
    ''' </summary>
    Private Sub btnBuscarNombre_Click(sender As Object, e As EventArgs) Handles btnBuscarNombre.Click
        BuscaEnDatagrid(SIGVC.MS(3697), txtBuscarXNombre.Text)
        AbrirGridBusquedas()
        CerrarPanelIstock()
    End Sub
    Private Sub btnBuscarCodigo_Click(sender As Object, e As EventArgs) Handles btnBuscarCodigo.Click
        BuscaEnDatagrid(SIGVC.MS(5294), txtBuscarXCodigo.Text)
        AbrirGridBusquedas()
        CerrarPanelIstock()
    End Sub
    ''' <summary>
    ''' Fills PanelProveedor with a leading fixed button whose Valor is Nothing, then one button per
    ''' row. Every button goes to Panel_Seccion, which reads Valor as DatosCategoria.
    ''' </summary>
    Private Sub CargaFamilias()
        'Carga todas las familias en la base de datos
        Dim contador As Integer = 0 'Contador que permite hacer varias columnas y filas con el panel
        Dim lstObjetosPaneles As New List(Of Object)
        Dim Drfamilias As DataTableReader = BD.ConsultaBD_DataTableReader(SIGVC.MS(6363))
        objpanel_Prov = New PanelTactil2017.ObjetoPanel()
        objpanel_Prov.VisibleLabel = False
        objpanel_Prov.AlineacionTextoLabel = ContentAlignment.MiddleCenter
        objpanel_Prov.ColorLetraLabel = Inicio.Obtenercolorletra
        objpanel_Prov.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
        objpanel_Prov.FuenteTextoBoton = New Font(SIGVC.MS(690), 8)
        objpanel_Prov.ColorMarcoBoton = Inicio.ObtenercolorHijo
        objpanel_Prov.TextoBoton = SIGVC.MS(6521)
        ' Adding the anchor flags gives the same result as Or, because Top, Bottom, Left and Right
        ' are distinct bits.
        objpanel_Prov.Anchor = AnchorStyles.Bottom + AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top
        objpanel_Prov.ColorBoton = Color.FromArgb(250, 250, 250)
        objpanel_Prov.Valor = Nothing
        AddHandler objpanel_Prov.ClickBoton, AddressOf Panel_Seccion
        lstObjetosPaneles.Add(objpanel_Prov)
        contador = contador + 1
        While Drfamilias.Read
            objpanel_Prov = New PanelTactil2017.ObjetoPanel()
            objpanel_Prov.VisibleLabel = False
            objpanel_Prov.AlineacionTextoLabel = ContentAlignment.MiddleCenter
            objpanel_Prov.ColorLetraLabel = Inicio.Obtenercolorletra
            objpanel_Prov.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
            objpanel_Prov.FuenteTextoBoton = New Font(SIGVC.MS(690), 8)
            objpanel_Prov.TextoBoton = CType(Drfamilias.Item(SIGVC.MS(3697)), String)
            objpanel_Prov.ColorMarcoBoton = Inicio.ObtenercolorHijo
            objpanel_Prov.Anchor = AnchorStyles.Bottom + AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top
            objpanel_Prov.ColorBoton = Color.FromArgb(250, 250, 250)
            ' Codigo comes from one column and the description from another. Panel_Seccion filters
            ' the grid's CodFamilia by this Codigo.
            Dim obtar As New DatosCategoria(Drfamilias.Item(SIGVC.MS(5294)).ToString, Drfamilias.Item(SIGVC.MS(3697)).ToString)
            objpanel_Prov.Valor = obtar
            AddHandler objpanel_Prov.ClickBoton, AddressOf Panel_Seccion
            lstObjetosPaneles.Add(objpanel_Prov)
            contador = contador + 1
        End While
        PanelProveedor.MostrarLista(lstObjetosPaneles)
    End Sub
End Class
