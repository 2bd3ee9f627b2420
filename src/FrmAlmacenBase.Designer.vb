Partial Class FrmAlmacenBase
    Inherits System.Windows.Forms.Form

    Friend WithEvents TmrIdiomas As Windows.Forms.Timer
    Friend WithEvents grid_Almacen As System.Windows.Forms.DataGridView
    Friend WithEvents btnBuscarCodigo As System.Windows.Forms.Button
    Friend WithEvents btnBuscarNombre As System.Windows.Forms.Button
    Friend WithEvents txtBuscarXCodigo As System.Windows.Forms.TextBox
    Friend WithEvents lblCodBarras As System.Windows.Forms.Label
    Friend WithEvents txtBuscarXNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents lblGrid As System.Windows.Forms.Label
    Friend WithEvents lblUnidades As System.Windows.Forms.Label
    Friend WithEvents txtUnidades As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirmacion As System.Windows.Forms.Label
    Friend WithEvents PanelIStock As System.Windows.Forms.Panel
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCoste As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblProductoSel As System.Windows.Forms.Label
    Friend WithEvents TmrConfirmacion As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents PanelFamilias As PanelTactil2017.PanelTactil

    Friend WithEvents PanelProveedor As PanelTactil2017.PanelTactil
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_salir As System.Windows.Forms.Button
    Friend WithEvents PanelFondo As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PanelTeclado As System.Windows.Forms.Panel
    Friend WithEvents bt_8 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents bt_9 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents bt_6 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents bt_5 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TmrIdiomas = New System.Windows.Forms.Timer(Me.components)
        Me.TmrConfirmacion = New System.Windows.Forms.Timer(Me.components)
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.bt_salir = New System.Windows.Forms.Button()
        Me.PanelFondo = New System.Windows.Forms.Panel()
        Me.PanelFamilias = New PanelTactil2017.PanelTactil()
        Me.PanelProveedor = New PanelTactil2017.PanelTactil()
        Me.cmdComenzarInventario = New System.Windows.Forms.Button()
        Me.txtBuscarXNombre = New System.Windows.Forms.TextBox()
        Me.btnBuscarNombre = New System.Windows.Forms.Button()
        Me.txtBuscarXCodigo = New System.Windows.Forms.TextBox()
        Me.btnBuscarCodigo = New System.Windows.Forms.Button()
        Me.lblGrid = New System.Windows.Forms.Label()
        Me.grid_Almacen = New System.Windows.Forms.DataGridView()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coste = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigoExtra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblProductoSel = New System.Windows.Forms.Label()
        Me.lblConfirmacion = New System.Windows.Forms.Label()
        Me.PanelIStock = New System.Windows.Forms.Panel()
        Me.txtUnidades = New System.Windows.Forms.TextBox()
        Me.txtCoste = New System.Windows.Forms.TextBox()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.PanelTeclado = New System.Windows.Forms.Panel()
        Me.bt_1 = New System.Windows.Forms.Button()
        Me.bt_2 = New System.Windows.Forms.Button()
        Me.bt_3 = New System.Windows.Forms.Button()
        Me.bt_4 = New System.Windows.Forms.Button()
        Me.bt_5 = New System.Windows.Forms.Button()
        Me.bt_6 = New System.Windows.Forms.Button()
        Me.bt_7 = New System.Windows.Forms.Button()
        Me.bt_8 = New System.Windows.Forms.Button()
        Me.bt_9 = New System.Windows.Forms.Button()
        Me.bt_0 = New System.Windows.Forms.Button()
        Me.bt_ce = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        CType(Me.grid_Almacen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFondo.SuspendLayout()
        Me.PanelIStock.SuspendLayout()
        Me.SuspendLayout()
        '
        'TmrConfirmacion
        '
        Me.TmrConfirmacion.Interval = 2000
        '
        'lblTitulo
        '
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitulo.Size = New System.Drawing.Size(920, 40)
        Me.lblTitulo.Font = New System.Drawing.Font("Tahoma", 16)
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bt_salir
        '
        Me.bt_salir.Name = "bt_salir"
        Me.bt_salir.Location = New System.Drawing.Point(924, 2)
        Me.bt_salir.Size = New System.Drawing.Size(92, 36)
        Me.bt_salir.Text = "Salir"
        '
        'PanelFondo
        '
        Me.PanelFondo.Name = "PanelFondo"
        Me.PanelFondo.Location = New System.Drawing.Point(0, 40)
        Me.PanelFondo.Size = New System.Drawing.Size(1020, 690)
        '
        'PanelFamilias
        '
        Me.PanelFamilias.Name = "PanelFamilias"
        Me.PanelFamilias.Location = New System.Drawing.Point(4, 4)
        Me.PanelFamilias.Size = New System.Drawing.Size(250, 330)
        '
        'PanelProveedor
        '
        Me.PanelProveedor.Name = "PanelProveedor"
        Me.PanelProveedor.Location = New System.Drawing.Point(4, 338)
        Me.PanelProveedor.Size = New System.Drawing.Size(250, 300)
        '
        'cmdComenzarInventario
        '
        Me.cmdComenzarInventario.Name = "cmdComenzarInventario"
        Me.cmdComenzarInventario.Location = New System.Drawing.Point(4, 642)
        Me.cmdComenzarInventario.Size = New System.Drawing.Size(250, 40)
        Me.cmdComenzarInventario.Text = "Comenzar inventario"
        Me.cmdComenzarInventario.Visible = False
        '
        'txtBuscarXNombre
        '
        Me.txtBuscarXNombre.Name = "txtBuscarXNombre"
        Me.txtBuscarXNombre.Location = New System.Drawing.Point(260, 4)
        Me.txtBuscarXNombre.Size = New System.Drawing.Size(300, 30)
        '
        'btnBuscarNombre
        '
        Me.btnBuscarNombre.Name = "btnBuscarNombre"
        Me.btnBuscarNombre.Location = New System.Drawing.Point(564, 2)
        Me.btnBuscarNombre.Size = New System.Drawing.Size(120, 34)
        Me.btnBuscarNombre.Text = "Buscar nombre"
        '
        'txtBuscarXCodigo
        '
        Me.txtBuscarXCodigo.Name = "txtBuscarXCodigo"
        Me.txtBuscarXCodigo.Location = New System.Drawing.Point(690, 4)
        Me.txtBuscarXCodigo.Size = New System.Drawing.Size(200, 30)
        '
        'btnBuscarCodigo
        '
        Me.btnBuscarCodigo.Name = "btnBuscarCodigo"
        Me.btnBuscarCodigo.Location = New System.Drawing.Point(894, 2)
        Me.btnBuscarCodigo.Size = New System.Drawing.Size(120, 34)
        Me.btnBuscarCodigo.Text = "Buscar código"
        '
        'lblGrid
        '
        Me.lblGrid.Name = "lblGrid"
        Me.lblGrid.Location = New System.Drawing.Point(260, 40)
        Me.lblGrid.Size = New System.Drawing.Size(754, 20)
        Me.lblGrid.Text = "Productos"
        '
        'grid_Almacen
        '
        Me.grid_Almacen.Name = "grid_Almacen"
        Me.grid_Almacen.Location = New System.Drawing.Point(260, 60)
        Me.grid_Almacen.Size = New System.Drawing.Size(754, 260)
        Me.grid_Almacen.AutoGenerateColumns = False
        Me.grid_Almacen.AllowUserToAddRows = False
        Me.grid_Almacen.ReadOnly = True
        Me.grid_Almacen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_Almacen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Nombre, Me.Stock, Me.coste, Me.Precio, Me.CodProd, Me.codigoExtra})
        '
        'Nombre
        '
        Me.Nombre.Name = "Nombre"
        Me.Nombre.DataPropertyName = "Nombre"
        Me.Nombre.HeaderText = "Nombre"
        '
        'Stock
        '
        Me.Stock.Name = "Stock"
        Me.Stock.DataPropertyName = "Stock"
        Me.Stock.HeaderText = "Stock"
        '
        'coste
        '
        Me.coste.Name = "coste"
        Me.coste.DataPropertyName = "Coste"
        Me.coste.HeaderText = "Coste"
        '
        'Precio
        '
        Me.Precio.Name = "Precio"
        Me.Precio.DataPropertyName = "Precio"
        Me.Precio.HeaderText = "Precio"
        '
        'CodProd
        '
        Me.CodProd.Name = "CodProd"
        Me.CodProd.DataPropertyName = "CodProd"
        Me.CodProd.HeaderText = "CodProd"
        '
        'codigoExtra
        '
        Me.codigoExtra.Name = "codigoExtra"
        Me.codigoExtra.DataPropertyName = "CodigoExtra"
        Me.codigoExtra.HeaderText = "CodigoExtra"
        '
        'lblProductoSel
        '
        Me.lblProductoSel.Name = "lblProductoSel"
        Me.lblProductoSel.Location = New System.Drawing.Point(260, 324)
        Me.lblProductoSel.Size = New System.Drawing.Size(754, 26)
        Me.lblProductoSel.Visible = False
        '
        'lblConfirmacion
        '
        Me.lblConfirmacion.Name = "lblConfirmacion"
        Me.lblConfirmacion.Location = New System.Drawing.Point(260, 324)
        Me.lblConfirmacion.Size = New System.Drawing.Size(754, 26)
        Me.lblConfirmacion.Text = "Movimiento registrado"
        Me.lblConfirmacion.Visible = False
        '
        'PanelIStock
        '
        Me.PanelIStock.Name = "PanelIStock"
        Me.PanelIStock.Location = New System.Drawing.Point(260, 352)
        Me.PanelIStock.Size = New System.Drawing.Size(754, 90)
        Me.PanelIStock.Visible = False
        Me.PanelIStock.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtUnidades, Me.txtCoste, Me.txtPrecio, Me.txtObservaciones, Me.btnAceptar})
        '
        'txtUnidades
        '
        Me.txtUnidades.Name = "txtUnidades"
        Me.txtUnidades.Location = New System.Drawing.Point(4, 8)
        Me.txtUnidades.Size = New System.Drawing.Size(120, 30)
        '
        'txtCoste
        '
        Me.txtCoste.Name = "txtCoste"
        Me.txtCoste.Location = New System.Drawing.Point(128, 8)
        Me.txtCoste.Size = New System.Drawing.Size(120, 30)
        '
        'txtPrecio
        '
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Location = New System.Drawing.Point(252, 8)
        Me.txtPrecio.Size = New System.Drawing.Size(120, 30)
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Location = New System.Drawing.Point(376, 8)
        Me.txtObservaciones.Size = New System.Drawing.Size(250, 30)
        '
        'btnAceptar
        '
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Location = New System.Drawing.Point(632, 4)
        Me.btnAceptar.Size = New System.Drawing.Size(116, 80)
        Me.btnAceptar.Text = "Aceptar"
        '
        'PanelTeclado
        '
        Me.PanelTeclado.Name = "PanelTeclado"
        Me.PanelTeclado.Location = New System.Drawing.Point(260, 446)
        Me.PanelTeclado.Size = New System.Drawing.Size(754, 236)
        Me.PanelTeclado.Controls.AddRange(New System.Windows.Forms.Control() {Me.bt_1, Me.bt_2, Me.bt_3, Me.bt_4, Me.bt_5, Me.bt_6, Me.bt_7, Me.bt_8, Me.bt_9, Me.bt_0, Me.bt_ce, Me.Button2, Me.Button5, Me.Button6, Me.Button7, Me.Button8, Me.Button9, Me.Button10, Me.Button11, Me.Button12, Me.Button13, Me.Button14, Me.Button15, Me.Button16, Me.Button17, Me.Button18, Me.Button19, Me.Button20, Me.Button21, Me.Button22, Me.Button23, Me.Button24, Me.Button25, Me.Button26, Me.Button27, Me.Button28, Me.Button29, Me.Button30, Me.Button31, Me.Button32, Me.Button33, Me.Button34, Me.Button35, Me.Button36})
        '
        'FrmAlmacenBase
        '
        Me.Name = "FrmAlmacenBase"
        Me.Size = New System.Drawing.Size(1024, 768)
        Me.KeyPreview = True
        Me.PanelFondo.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelFamilias, Me.PanelProveedor, Me.cmdComenzarInventario, Me.txtBuscarXNombre, Me.btnBuscarNombre, Me.txtBuscarXCodigo, Me.btnBuscarCodigo, Me.lblGrid, Me.grid_Almacen, Me.lblProductoSel, Me.lblConfirmacion, Me.PanelIStock, Me.PanelTeclado})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTitulo, Me.bt_salir, Me.PanelFondo})
        CType(Me.grid_Almacen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFondo.ResumeLayout(False)
        Me.PanelIStock.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
